''' <summary>One test for each job of the main window (shared/JOBS.md), in the jobs' order.</summary>
Public Class JobTests

    <Fact>
    Public Sub Start_OpensWithDefaults()
        ' A fresh home means Start points XDG_DATA_HOME at an empty folder, so the window starts
        ' with no config.xml and shows its defaults.
        Dim home = NewFolder()
        Dim f = Start(home)
        ' The config folder must exist right after start, before anything has been saved.
        Assert.True(Directory.Exists(Path.GetDirectoryName(Config(home))))
        Assert.Equal("Polski", f.Lang.Text)
        Assert.Equal("Zamknij", f.Button3.Text)
        Assert.Equal("Natural", f.Presets.Text)
        Assert.Equal("JPEG", f.Out.Text)
        Assert.True(f.RadioButton1.Checked)
        Assert.Equal(0, f.Noise.Value)
        Assert.True(f.o_default.Checked)
        ' The preview for the default settings already carries -da and -natural.
        Assert.Equal("SNS-HDR.exe -da -natural", f.tb_cmd.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub PointAtExe_ShowsItsVersion()
        Dim f = Start()
        PointAtStub(f)
        Assert.Equal("SNS-HDR v. 1.0.0.0", f.snshdr_l.Text)
        Assert.Equal(Stub(), f.ToolTip1.GetToolTip(f.Button4))
        ' Once an exe is set, picking files through Button1 and dropping onto the list must both
        ' be possible.
        Assert.True(f.Button1.Enabled)
        Assert.True(f.Lista.AllowDrop)
        f.Close()
    End Sub

    <Fact>
    Public Sub PickFiles_ReplacesTheList()
        Dim d = NewFolder()
        Dim files = Touch(d, "a.jpg", "b.jpg", "c.jpg")
        Dim f = Start()
        Pick(f, files)
        ' The second pick must replace the first, keep the order the files were typed in (c before
        ' a), and renumber the rows from 1.
        Pick(f, {files(2), files(0)})
        Assert.Equal({files(2), files(0)}, Listed(f))
        Assert.Equal({"1", "2"}, f.Lista.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        Assert.Equal("2", f.il_setow.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub OpenFolder_ListsItsImagesWithSubfolders()
        Dim first = NewFolder()
        Touch(first, "old.jpg")
        Dim d = NewFolder()
        Directory.CreateDirectory(Path.Combine(d, "sub"))
        Dim files = Touch(d, "a.jpg", "notes.txt", "sub/b.TIFF")
        Dim f = Start()
        ' Opens two folders in turn, each through the real dialog with SelectedPath preset, so the
        ' second folder's list has to replace the first.
        For Each folder In {first, d}
            f.OpenFolder_.SelectedPath = folder
            Answer(AddressOf f.OpenFolder.PerformClick, AddressOf Accept)
        Next
        ' notes.txt must be skipped and sub/b.TIFF found in the subfolder despite its upper-case
        ' ending; sorting keeps the check free of walk order.
        Assert.Equal({files(0), files(2)}, Listed(f).OrderBy(Function(n) n))
        Assert.Equal("2", f.il_setow.Text)
        ' The private path field must hold the folder opened last.
        Assert.Equal(d, Field(f, "path"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Drop_ReplacesTheListWithFilesAndFolders()
        Dim d = NewFolder()
        Dim files = Touch(d, "a.NEF", "b.txt")
        Dim inner = Path.Combine(d, "inner")
        Directory.CreateDirectory(inner)
        Dim deep = Touch(inner, "c.jpeg")
        Dim f = Start()
        ' files(0) is listed before the drop and dropped again, so it appears once only if the
        ' drop replaces the list rather than adding to it.
        Calls(f, "Add_List", files(0))
        Dim drop As New DataObject(DataFormats.FileDrop, New String() {files(0), files(1), inner})
        ' OnDragDrop is protected on Control, so it is invoked by reflection on the list, with the
        ' paths in FileDrop format, in place of a mouse drop.
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f.Lista, {New DragEventArgs(drop, 0, 0, 0, DragDropEffects.All, DragDropEffects.All)})
        ' b.txt must be skipped, a.NEF kept, and the dropped folder walked to find c.jpeg.
        Assert.Equal({files(0), deep(0)}, Listed(f).OrderBy(Function(n) n))
        Assert.Equal("2", f.il_setow.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub FilesPerSet_ShowsSetsAndLeftovers()
        Dim f = Start()
        Pick(f, Touch(NewFolder(), "1.jpg", "2.jpg", "3.jpg", "4.jpg", "5.jpg"))
        ' With five files and 2 per set, there are two full sets and one file left over, shown as
        ' "2 + 1"; with 5 per set there is one set and no leftover part.
        f.il_files.Value = 2
        Assert.Equal("2 + 1", f.il_setow.Text)
        f.il_files.Value = 5
        Assert.Equal("1", f.il_setow.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Options_ShowInThePreview()
        Dim f = Start()
        ' Traced flags: dd unchecked gives -dd, pm -pm, srgb -srgb, TIFF 16bit -tiff16,
        ' RadioButton3 -x3, Night -night, Noise 4 -n4, and " trip " is trimmed and quoted after
        ' -o; da checked adds nothing.
        f.da.Checked = True
        f.dd.Checked = False
        f.pm.Checked = True
        f.srgb.Checked = True
        f.Out.Text = "TIFF 16bit"
        f.RadioButton3.Checked = True
        f.Presets.Text = "Night"
        f.Noise.Value = 4
        f.o_user.Checked = True
        f.tb_fn.Text = " trip "
        Assert.Equal("SNS-HDR.exe -dd -pm -srgb -tiff16 -x3 -night -n4 -o ""trip""", f.tb_cmd.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Process_RunsTheExeOncePerFullSet()
        Dim d = NewFolder()
        Dim files = Touch(d, "1.jpg", "2.jpg", "3.jpg", "4.jpg", "5.jpg")
        Dim f = Start()
        PointAtStub(f)
        Pick(f, files)
        ' Five files at 2 per set make two runs, so files(4) is never passed, and the one-digit
        ' set count gives the suffixes _1 and _2.
        f.il_files.Value = 2
        f.o_user.Checked = True
        f.tb_fn.Text = "trip"
        Assert.Equal({"-da -natural -o trip_1 " & files(0) & " " & files(1),
                      "-da -natural -o trip_2 " & files(2) & " " & files(3)}, Process(f, d))
        ' The progress bar's maximum must equal the set count, and the prog label must be empty
        ' after the run.
        Assert.Equal(2, f.postep.Maximum)
        Assert.Equal("", f.prog.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub Language_SwitchesLabelsColumnsAndFilter()
        Dim f = Start()
        f.Lang.Text = "English"
        Assert.Equal({"Close", "&Process", "File name"}, {f.Button3.Text, f.Button2.Text, f.Lista.Columns(1).Text})
        ' The open dialog's filter has to change with the language as well as the labels and
        ' column headers.
        Assert.StartsWith("Image files|*.jpg;", f.OpenFile.Filter)
        f.Lang.Text = "Polski"
        Assert.Equal({"Zamknij", "&Wykonaj", "Nazwa pliku"}, {f.Button3.Text, f.Button2.Text, f.Lista.Columns(1).Text})
        Assert.StartsWith("Pliki obrazów|*.jpg;", f.OpenFile.Filter)
        f.Close()
    End Sub

    <Fact>
    Public Sub Settings_AreReadBackOnTheNextStart()
        Dim home = NewFolder()
        Dim d = NewFolder()
        Dim f = Start(home)
        PointAtStub(f)
        Pick(f, Touch(d, "a.jpg"))
        f.Lang.Text = "English"
        f.da.Checked = True
        f.dd.Checked = False
        f.pm.Checked = True
        f.srgb.Checked = True
        f.Out.Text = "TIFF 8bit"
        f.RadioButton2.Checked = True
        f.Presets.Text = "Dramatic"
        f.Noise.Value = 5
        f.o_user.Checked = True
        f.tb_fn.Text = "trip"
        ' The preview is kept so it can be compared after the window is reopened with the same
        ' home.
        Dim preview = f.tb_cmd.Text
        ' Closing writes config.xml under home, and Start(home) below reads it back.
        f.Close()
        f = Start(home)
        Assert.Equal("SNS-HDR v. 1.0.0.0", f.snshdr_l.Text)
        Assert.Equal("English", f.Lang.Text)
        Assert.Equal("Dramatic", f.Presets.Text)
        Assert.Equal("TIFF 8bit", f.Out.Text)
        Assert.True(f.RadioButton2.Checked)
        Assert.Equal(5, f.Noise.Value)
        Assert.True(f.o_user.Checked)
        Assert.Equal("trip", f.tb_fn.Text)
        Assert.Equal(preview, f.tb_cmd.Text)
        ' path must be the folder of the file that was picked.
        Assert.Equal(d, Field(f, "path"))
        f.Close()
    End Sub

    <Fact>
    Public Sub EscOrClose_ClosesAndSaves()
        Dim home = NewFolder()
        Dim f = Start(home)
        ' ProcessDialogKey is protected, so it is invoked by reflection to hand the form an Escape
        ' key as the form itself would receive it.
        GetType(Form).GetMethod("ProcessDialogKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {Keys.Escape})
        Assert.True(f.IsDisposed)
        ' The config written on closing must hold <NR>0</NR>.
        Assert.Contains("<NR>0</NR>", File.ReadAllText(Config(home)))
    End Sub
End Class
