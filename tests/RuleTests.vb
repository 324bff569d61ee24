''' <summary>The rules that the jobs rest on, each through the form's own code.</summary>
Public Class RuleTests

    <Fact>
    Public Sub ZeroPad_PadsToTheWidthOfTheSetCount()
        Dim f = Start()
        ' The pad width is the digit count of the second value: 3 of 12 gives "03", 7 of 150 gives
        ' "007", 10 of 10 stays "10", and 123 with 5 is not cut.
        Assert.Equal({"03", "007", "10", "123"}, {Calls(f, "ZeroPad", 3, 12), Calls(f, "ZeroPad", 7, 150), Calls(f, "ZeroPad", 10, 10), Calls(f, "ZeroPad", 123, 5)})
        f.Close()
    End Sub

    <Fact>
    Public Sub AddList_TakesImageEndingsOfThreeAndFourLettersInAnyCase()
        Dim f = Start()
        Dim taken = {"a.JPG", "b.Cr2", "c.x3f", "d.jpeg", "e.JFIF", "f.Tiff"}
        ' Only the six names in taken may be listed, in the order they were added; "h.peg",
        ' "i.iff", "g.txt" and the endingless "jp" are rejected.
        For Each n In taken.Concat({"g.txt", "h.peg", "i.iff", "jp"})
            Calls(f, "Add_List", "/photos/" & n)
        Next
        Assert.Equal(taken, f.Lista.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text))
        ' Rows are numbered only for accepted files, so the sixth one is numbered "6".
        Assert.Equal("6", f.Lista.Items(5).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub FolderExists_OnlyForFolders()
        Dim d = NewFolder()
        Dim f = Start()
        ' FolderExists is public and must be true for a folder, and false for a file or a missing
        ' path.
        Assert.Equal({True, False, False}, {f.FolderExists(d), f.FolderExists(Touch(d, "a.jpg")(0)), f.FolderExists(Path.Combine(d, "none"))})
        f.Close()
    End Sub

    <Fact>
    Public Sub LiczIle_CountsFullSetsOnly()
        Dim f = Start()
        Pick(f, Touch(NewFolder(), "1.jpg", "2.jpg"))
        ' Two files at 3 per set make no full set, so both are leftovers and ile_razy stays 0.
        f.il_files.Value = 3
        Assert.Equal("0 + 2", f.il_setow.Text)
        Assert.Equal(0, Field(f, "ile_razy"))
        f.Close()
    End Sub

    <Fact>
    Public Sub Process_SlicesTheListInOrderAndPadsTheSetNumber()
        Dim d = NewFolder()
        ' 31 files at 3 per set give 10 full sets, with one file left over, and ten sets make the
        ' set number two digits wide.
        Dim files = Touch(d, Enumerable.Range(1, 31).Select(Function(i) i & ".jpg").ToArray())
        Dim f = Start()
        PointAtStub(f)
        Pick(f, files)
        f.il_files.Value = 3
        f.o_user.Checked = True
        f.tb_fn.Text = "trip"
        Dim lines = Process(f, d)
        Assert.Equal(10, lines.Length)
        ' The first set is files 1 to 3, and the tenth is files 28 to 30, after skipping 27; file
        ' 31 is never passed.
        Assert.Equal("-da -natural -o trip_01 " & String.Join(" ", files.Take(3)), lines(0))
        Assert.Equal("-da -natural -o trip_10 " & String.Join(" ", files.Skip(27).Take(3)), lines(9))
        f.Close()
    End Sub

    <Fact>
    Public Sub Sw_FlagsOnlyWhatDiffersFromTheDefaults()
        Dim f = Start()
        ' With da checked, the Default preset and user naming with an empty name, no flag at all
        ' is expected, only the exe name and a space.
        f.da.Checked = True
        f.Presets.Text = "Default"
        f.o_user.Checked = True
        Assert.Equal("SNS-HDR.exe ", f.tb_cmd.Text)
        f.da.Checked = False
        f.dd.Checked = False
        Assert.Equal("SNS-HDR.exe -da -dd", f.tb_cmd.Text)
        f.dd.Checked = True
        f.da.Checked = True
        ' Each preset name maps to its lower-case flag.
        For Each pair In {"Dramatic -dramatic", "Interior -interior", "LDR -ldr", "Neutral -neutral", "Soft -soft"}
            f.Presets.Text = pair.Split(" "c)(0)
            Assert.Equal("SNS-HDR.exe " & pair.Split(" "c)(1), f.tb_cmd.Text)
        Next
        f.Presets.Text = "Default"
        f.Out.Text = "TIFF 8bit"
        f.RadioButton2.Checked = True
        ' TIFF 8bit gives -tiff8, and RadioButton2 and RadioButton4 give -x2 and -x4.
        Assert.Equal("SNS-HDR.exe -tiff8 -x2", f.tb_cmd.Text)
        f.RadioButton4.Checked = True
        Assert.Equal("SNS-HDR.exe -tiff8 -x4", f.tb_cmd.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReadSettings_FallsBackOnStaleOrOddValues()
        Dim home = NewFolder()
        Directory.CreateDirectory(Path.GetDirectoryName(Config(home)))
        ' A config with an exe path that does not exist, a PNG output, SIZE 9, an upper-case
        ' preset and a PATH that does not exist.
        File.WriteAllText(Config(home), "<Opcje><EXE>""/gone/SNS-HDR.exe""</EXE><LANG>PL</LANG><DA>False</DA><DD>True</DD>" &
            "<PM>False</PM><SRGB>False</SRGB><FILE>PNG</FILE><SIZE>9</SIZE><PSET>NATURAL</PSET><PATH>/gone</PATH>" &
            "<FN>False</FN><FNPATH></FNPATH></Opcje>")
        Dim f = Start(home)
        ' An exe that is not found clears the exe field and sets the tooltip to "---".
        Assert.Equal("", Field(f, "exe"))
        Assert.Equal("---", f.ToolTip1.GetToolTip(f.Button4))
        ' PNG is not kept and falls back to JPEG, while SIZE 9 ends on RadioButton4, and Noise and
        ' the naming choice keep their defaults.
        Assert.Equal("JPEG", f.Out.Text)
        Assert.True(f.RadioButton4.Checked)
        Assert.Equal(0, f.Noise.Value)
        Assert.True(f.o_default.Checked)
        ' The folder that does not exist is replaced by My Pictures.
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.MyPictures), Field(f, "path"))
        Assert.Equal("SNS-HDR.exe -da -x4 -natural", f.tb_cmd.Text)
        f.Close()
    End Sub
End Class
