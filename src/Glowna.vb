' Builds and runs batch SNS-HDR command lines from a list of image files, and keeps the form's
' settings in an XML file between sessions. Glowna_Load sets defaults and calls read_settings,
' which loads config.xml; save_settings rewrites the file on close, using the same element names.
' Files come in from the open dialog, drag-and-drop or a folder, and Add_List and CheckFolder fill
' Lista. licz_ile splits the list into sets of il_files.Value files. On every option change, sw
' rebuilds the switch string and previews it in tb_cmd. Button2_Click walks the sets in list order
' and runs SNS-HDR once per set, waiting for each run to finish.
Imports System.Xml
Imports System.Text

Public Class Glowna
    ''' <summary>
    ''' Quoted file paths separated by spaces, as they are passed on the SNS-HDR command line;
    ''' Button2_Click rebuilds it for each set.
    ''' </summary>
    Private nazwy As String
    ''' <summary>
    ''' Full path of SNS-HDR.exe wrapped in double quotes, or "" when none is known. Every reader
    ''' strips the quotes with Substring(1, Length - 2).
    ''' </summary>
    Private exe As String
    ''' <summary>
    ''' Full path of config.xml under LocalApplicationData, set in Glowna_Load before read_settings
    ''' runs.
    ''' </summary>
    Private conf As String
    ''' <summary>
    ''' Start folder for the file dialog, saved as PATH. It is taken from the first file of each
    ''' newly loaded batch.
    ''' </summary>
    Private path As String
    Private path_save As String
    ''' <summary>
    ''' FNPATH value as read from the config, still wrapped in quotes; tb_fn gets the unquoted text.
    ''' </summary>
    Private fn_str As String
    Private ee_path_str As String
    ''' <summary>
    ''' Number of complete sets, set by licz_ile; it sets the run count and the zero-pad width of
    ''' output names.
    ''' </summary>
    Private ile_razy As Integer
    ''' <summary>
    ''' True once path has been taken from the current batch. Each loader resets it to False
    ''' afterwards, so the next batch updates path again.
    ''' </summary>
    Private czy_path As Boolean
    Private pasek As Boolean
    ''' <summary>
    ''' Noise-reduction level read from the NR element, or 0 when that element is missing.
    ''' </summary>
    Private nr As Byte

    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="GetSystemMetrics", ExactSpelling:=True, CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
    Public Shared Function GetSystemMetrics(ByVal nIndex As Integer) As Integer
    End Function

    ''' <summary>
    ''' Left-pads amt with zeros to the digit count of dl. Example: ZeroPad(3, 12) gives "03" and
    ''' ZeroPad(7, 150) gives "007". If amt has more digits than dl, it is returned unchanged.
    ''' </summary>
    Private Function ZeroPad(ByVal amt As Integer, ByVal dl As Integer) As String
        Dim s As String
        s = amt.ToString()
        Dim ds As Integer
        ds = dl.ToString().Length

        If s.Length > ds Then
            Return s
        Else
            Return New String("0"c, ds - s.Length) + s
        End If
    End Function

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        OpenFile.InitialDirectory = path
        OpenFile.ShowDialog()
    End Sub

    Private Function GetFileName(ByVal PathString As String) As String
        Return System.IO.Path.GetFileName(PathString)
    End Function

    Private Function GetPath(ByVal PathString As String) As String
        Return System.IO.Path.GetDirectoryName(PathString)
    End Function

    Private Sub check_run()
        ' And does not short-circuit, so exe.Length is read even with an empty list. exe must
        ' never be Nothing, which is why Glowna_Load sets it to "" first.
        If Lista.Items.Count > 0 And exe.Length > 0 Then
            Button2.Enabled = True
        Else
            Button2.Enabled = False
        End If
    End Sub

    Private Sub licz_ile()
        Dim m As Integer
        Dim r As Integer

        ' Math.Floor returns a Double, which is narrowed to Integer here. Example: 10 files with
        ' il_files 3 gives m = 3 and r = 1, shown as "3 + 1".
        m = Math.Floor(Lista.Items.Count / il_files.Value)
        r = Lista.Items.Count - (m * il_files.Value)

        If r = 0 Then
            il_setow.Text = CStr(m)
        Else
            il_setow.Text = CStr(m) & " + " & CStr(r)
        End If

        ' Only full sets are counted. The r leftover files are shown in the label, but
        ' Button2_Click never processes them.
        ile_razy = m
    End Sub

    Private Sub read_settings()
        Dim reader As XmlReader
        Dim s As String
        ' With no config file, only the executable next to the application is looked for. The
        ' method then exits, so every other control keeps the defaults from Glowna_Load.
        If System.IO.File.Exists(conf) Then
            ' DataSet.ReadXml turns the child elements of the root Opcje into the columns of a
            ' single table with one row, so row 0 holds every setting.
            reader = XmlReader.Create(conf, New XmlReaderSettings())
        Else
            If System.IO.File.Exists(Application.StartupPath & "\SNS-HDR.exe") Then
                ToolTip1.SetToolTip(Button4, Application.StartupPath & "\SNS-HDR.exe")
                ' The stored path gets quotes added so that a folder with spaces survives the
                ' Shell command line; the next line removes them again for the tooltip and the
                ' version lookup.
                exe = """" & Application.StartupPath & "\SNS-HDR.exe" & """"
                s = exe.Substring(1, exe.Length - 2)
                ToolTip1.SetToolTip(Button4, s)
                snshdr_l.Text = "SNS-HDR v. " & FileVersionInfo.GetVersionInfo(s).FileVersion
                path = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
                Button1.Enabled = True
                Lista.AllowDrop = True
            Else
                ToolTip1.SetToolTip(Button4, "---")
                path = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
            End If
            Exit Sub
        End If

        Dim xmld As DataSet = New DataSet()
        xmld.ReadXml(reader)
        Dim configView As New DataView(xmld.Tables(0))
        Dim i As Integer

        ' A PATH that no longer exists as a folder falls back to My Pictures. If there is no PATH
        ' column, path keeps whatever value it had before.
        For i = 0 To xmld.Tables(0).Columns.Count - 1
            s = xmld.Tables(0).Columns(i).ColumnName
            If s = "PATH" Then
                Dim fe = FolderExists(CStr(configView(0).Item("PATH")))
                If (fe = True) Then
                    path = CStr(configView(0).Item("PATH"))
                Else
                    path = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
                End If
                Exit For
            End If
        Next
        s = ""
        For i = 0 To xmld.Tables(0).Columns.Count - 1
            s = xmld.Tables(0).Columns(i).ColumnName
            ' s keeps the last column name when NR is missing, which is why the check after the
            ' loop tests s instead of a flag.
            If s = "NR" Then
                nr = CByte(configView(0).Item("NR"))
                Noise.Value = nr
                Exit For
            End If
        Next
        If s <> "NR" Then
            nr = 0
            Noise.Value = nr
        End If

        s = configView(0).Item("EXE").ToString
        If s.Length > 0 Then
            ' EXE is saved with its surrounding quotes, so they are removed before File.Exists;
            ' the quoted form is kept in exe.
            s = s.Substring(1, s.Length - 2)
            If System.IO.File.Exists(s) Then
                exe = CStr(configView(0).Item("EXE"))
                ToolTip1.SetToolTip(Button4, exe)
                Button1.Enabled = True
                Lista.AllowDrop = True
            Else
                ' If the stored executable is gone, the copy next to the application is used. If
                ' that is missing too, exe stays "" and Button2 stays disabled.
                If System.IO.File.Exists(Application.StartupPath & "\SNS-HDR.exe") Then
                    ToolTip1.SetToolTip(Button4, Application.StartupPath & "\SNS-HDR.exe")
                    exe = """" & Application.StartupPath & "\SNS-HDR.exe" & """"
                    Button1.Enabled = True
                    Lista.AllowDrop = True
                Else
                    ToolTip1.SetToolTip(Button4, "---")
                End If
            End If
        Else
            If System.IO.File.Exists(Application.StartupPath & "\SNS-HDR.exe") Then
                ToolTip1.SetToolTip(Button4, Application.StartupPath & "\SNS-HDR.exe")
                exe = """" & Application.StartupPath & "\SNS-HDR.exe" & """"
                Button1.Enabled = True
                Lista.AllowDrop = True
            Else
                ToolTip1.SetToolTip(Button4, "---")
            End If
        End If

        Dim znaleziono As Boolean = False
        For i = 0 To xmld.Tables(0).Columns.Count - 1
            s = xmld.Tables(0).Columns(i).ColumnName
            If (s = "FN") Then
                If (tob(CStr(configView(0).Item("FN"))) = True) Then
                    o_default.Checked = True
                    znaleziono = True
                Else
                    o_user.Checked = True
                    znaleziono = True
                End If
                Exit For
            End If
        Next

        ' The flag is reset here, so only FNPATH decides the final check below. A missing or empty
        ' FNPATH forces o_default on, whatever FN said.
        znaleziono = False
        For i = 0 To xmld.Tables(0).Columns.Count - 1
            s = xmld.Tables(0).Columns(i).ColumnName
            If (s = "FNPATH") Then
                s = configView(0).Item("FNPATH").ToString
                If s.Length > 0 Then
                    ' Strips the quotes that save wrote around tb_fn.Text.
                    s = s.Substring(1, s.Length - 2)
                    fn_str = CStr(configView(0).Item("FNPATH"))
                    tb_fn.Text = s
                    znaleziono = True
                Else
                    fn_str = ""
                    znaleziono = False
                End If
                Exit For
            Else
                tb_fn.Text = ""
                fn_str = ""
                znaleziono = False
            End If
        Next

        If znaleziono = False Then
            o_default.Checked = True
        End If

        ' tob accepts only the exact text "True", which is what CStr of a Boolean writes in
        ' save_settings; any other value reads as False.
        da.Checked = tob(CStr(configView(0).Item("DA")))
        dd.Checked = tob(CStr(configView(0).Item("DD")))
        pm.Checked = tob(CStr(configView(0).Item("PM")))
        srgb.Checked = tob(CStr(configView(0).Item("SRGB")))
        ' Unknown FILE values leave Out at the "JPEG" set in Glowna_Load.
        Select Case configView(0).Item("FILE")
            Case "JPEG" : Out.Text = "JPEG"
            Case "TIFF8" : Out.Text = "TIFF 8bit"
            Case "TIFF16" : Out.Text = "TIFF 16bit"
        End Select

        ' SIZE is clamped to 1..4, so "0" becomes "1" and "7" becomes "4". A value that is not one
        ' of the digits 1 to 4 after clamping checks none of the radio buttons.
        s = CStr(configView(0).Item("SIZE"))
        If CDbl(s) < 1 Then
            s = "1"
        End If
        If configView(0).Item("SIZE") > 4 Then
            s = "4"
        End If
        Select Case s
            Case "1" : RadioButton1.Checked = True
            Case "2" : RadioButton2.Checked = True
            Case "3" : RadioButton3.Checked = True
            Case "4" : RadioButton4.Checked = True
        End Select

        ' PSET is saved in upper case by save, and the value is written straight back into
        ' Presets.Text.
        Presets.Text = CStr(configView(0).Item("PSET"))
        Select Case configView(0).Item("LANG")
            Case "PL" : Lang.Text = "Polski"
            Case "EN" : Lang.Text = "English"
        End Select
        ' Runs after every EXE branch, so the tooltip and version label show the unquoted path of
        ' whichever executable was chosen.
        If exe.Length > 0 Then
            s = exe.Substring(1, exe.Length - 2)
            ToolTip1.SetToolTip(Button4, s)
            snshdr_l.Text = "SNS-HDR v. " & FileVersionInfo.GetVersionInfo(s).FileVersion
        End If
        reader.Close()
    End Sub

    ''' <summary>
    ''' Appends FilePath to Lista only if it has a supported image extension; other files are
    ''' skipped without any message. The row number is the list count plus one at the moment the
    ''' file is added.
    ''' </summary>
    Public Sub Add_List(ByVal FilePath)
        Dim itemm As ListViewItem = New ListViewItem((Lista.Items.Count + 1).ToString)
        Dim ext As String
        ext = GetFileName(FilePath).ToLower
        ' Names shorter than three characters are compared whole. Example: "IMG_1.CR2" lowers to
        ' "img_1.cr2" and ends in "cr2".
        If ext.Length >= 3 Then
            ext = ext.Substring(ext.Length - 3, 3)
        End If

        Select Case ext
            Case "jpg", "jpe", "png", "tif", "exr", "hdr", _
                "arw", "cf2", "cr2", "crw", "dng", "erf", "fff", _
                "mef", "mrw", "nef", "orf", "pef", "raf", "raw", _
                "rw2", "sr2", "srw", "x3f"
                itemm.SubItems.Add(GetFileName(FilePath))
                itemm.SubItems.Add(FilePath)
                Lista.Items.Add(itemm)
                If Not czy_path Then
                    path = System.IO.Path.GetDirectoryName(FilePath)
                    czy_path = True
                End If
                nazwy = nazwy & """" & FilePath & """" & " "
                Exit Select
            Case Else
                ' Four-letter extensions are only tried after the three-letter match has failed.
                ' Example: "shot.jpeg" ends in "peg" and matches nothing above, but "jpeg" matches
                ' here.
                ext = GetFileName(FilePath).ToLower
                If ext.Length >= 4 Then
                    ext = ext.Substring(ext.Length - 4, 4)
                End If
                Select Case ext
                    Case "jpeg", "jfif", "tiff"
                        itemm.SubItems.Add(GetFileName(FilePath))
                        itemm.SubItems.Add(FilePath)
                        Lista.Items.Add(itemm)
                        If Not czy_path Then
                            path = System.IO.Path.GetDirectoryName(FilePath)
                            czy_path = True
                        End If
                        nazwy = nazwy & """" & FilePath & """" & " "
                        Exit Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Walks a folder recursively, depth-first: it adds the folder's own files first, then the
    ''' files of each subfolder. A path that is not a folder is handed to Add_List as a single file.
    ''' </summary>
    Public Sub CheckFolder(ByVal FilePath)
        Dim FileInDirInfo As System.IO.FileInfo
        Dim SubDirInfo As System.IO.DirectoryInfo
        If FolderExists(FilePath) Then
            Dim dirInfo As New System.IO.DirectoryInfo(FilePath)
            For Each FileInDirInfo In dirInfo.GetFiles("*")
                Add_List(FileInDirInfo.FullName)
            Next
            For Each SubDirInfo In dirInfo.GetDirectories("*")
                CheckFolder(SubDirInfo.FullName)
            Next
        Else
            Add_List(FilePath)
        End If
    End Sub

    Public Function FolderExists(ByVal FilePath As String) As Boolean
        ' Dir with the hidden and system attributes finds files but not folders. The result is
        ' True only when that finds nothing and the directory search finds something; when a file
        ' matches, the function returns its default False.
        If Len(Dir(FilePath, vbHidden + vbSystem)) = 0 Then
            FolderExists = Len(Dir(FilePath, vbDirectory + vbHidden + vbSystem)) <> 0
        End If
    End Function

    Private Function tob(ByVal co As String) As Boolean
        If co = "True" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Replaces the list with the chosen files. The dialog's own filter limits the types, so
    ''' Add_List's extension check is not applied here.
    ''' </summary>
    Private Sub OpenFile_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFile.FileOk
        czy_path = False
        Lista.Items.Clear()
        Dim sFileName As String
        Dim itemm As ListViewItem
        Dim licznik As Short = 0
        nazwy = ""
        For Each sFileName In OpenFile.FileNames
            itemm = New ListViewItem((licznik + 1).ToString)
            itemm.SubItems.Add(GetFileName(sFileName))
            itemm.SubItems.Add(sFileName)
            If Not czy_path Then
                path = System.IO.Path.GetDirectoryName(sFileName)
                czy_path = True
            End If
            Lista.Items.Add(itemm)
            nazwy = nazwy & """" & sFileName & """" & " "
            licznik += 1
        Next
        ' Trim removes the trailing space left by the last quoted name.
        nazwy = Trim(nazwy)
        If licznik > 0 Then
            Button2.Enabled = True
        End If
        czy_path = False
        licz_ile()
        check_run()
    End Sub

    Private Sub il_files_ValueChanged(sender As Object, e As System.EventArgs) Handles il_files.ValueChanged
        licz_ile()
    End Sub

    Private Sub Lista_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Lista.DragDrop
        Dim i As Integer
        ' Each dropped item may be a file or a folder; CheckFolder expands folders.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Dim sFileName As String() = CType(e.Data.GetData(DataFormats.FileDrop), String())
            Lista.Items.Clear()
            nazwy = ""
            czy_path = False
            For i = 0 To sFileName.Length - 1
                CheckFolder(sFileName(i))
            Next
            czy_path = False

            If Lista.Items.Count > 0 Then
                Button2.Enabled = True
            Else
                Button2.Enabled = False
            End If
        End If
        licz_ile()
        check_run()
    End Sub

    ''' <summary>
    ''' Accepts only file drops; for any other data, Effect stays at its default and the drop is
    ''' refused.
    ''' </summary>
    Private Sub Lista_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles Lista.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
        licz_ile()
        check_run()
    End Sub

    ''' <summary>
    ''' Builds the SNS-HDR switches from the controls. Alignment and deghosting add a flag when
    ''' cleared, while pm and srgb add one when checked. JPEG, size 1, Default preset and noise 0
    ''' add nothing. Example: dd cleared, TIFF 16bit, RadioButton3, Night, noise 2 gives " -dd
    ''' -tiff16 -x3 -night -n2".
    ''' </summary>
    Private Function sw(Optional count As Integer = 0, Optional show As Boolean = True) As String
        Dim s As String = ""

        'Core
        If da.Checked = False Then
            s = " -da"
        End If
        If dd.Checked = False Then
            s = s & " -dd"
        End If
        If pm.Checked Then
            s = s & " -pm"
        End If
        If srgb.Checked Then
            s = s & " -srgb"
        End If
        If Out.Text = "TIFF 8bit" Then
            s = s & " -tiff8"
        End If
        If Out.Text = "TIFF 16bit" Then
            s = s & " -tiff16"
        End If
        'Size
        If RadioButton2.Checked Then
            s = s & " -x2"
        End If
        If RadioButton3.Checked Then
            s = s & " -x3"
        End If
        If RadioButton4.Checked Then
            s = s & " -x4"
        End If
        'Set
        If Presets.Text = "Dramatic" Then
            s = s & " -dramatic"
        End If
        If Presets.Text = "Interior" Then
            s = s & " -interior"
        End If
        If Presets.Text = "LDR" Then
            s = s & " -ldr"
        End If
        If Presets.Text = "Natural" Then
            s = s & " -natural"
        End If
        If Presets.Text = "Neutral" Then
            s = s & " -neutral"
        End If
        If Presets.Text = "Night" Then
            s = s & " -night"
        End If
        If Presets.Text = "Soft" Then
            s = s & " -soft"
        End If
        'Noise
        If Noise.Value > 0 Then
            s = s & " -n" & CStr(Noise.Value)
        End If
        'Output
        If o_user.Checked = True Then
            If tb_fn.Text.Length > 0 Then
                s = s & " -o " & """" & tb_fn.Text.Trim
                ' count > 0 marks a real run: each set gets its own numbered output name. Example:
                ' tb_fn "out", count 3, ile_razy 12 gives -o "out_03"; the preview passes 0 and
                ' shows the name without a number.
                If count > 0 Then
                    s = s & "_" & ZeroPad(count, ile_razy)
                End If
                s = s & """"
            End If
        End If
        ' show is False during a batch run, so tb_cmd keeps the preview without a set number.
        If show = True Then
            tb_cmd.Text = "SNS-HDR.exe " & s.Trim
        End If
        Return s
    End Function

    ''' <summary>
    ''' Runs one SNS-HDR process per complete set. Set count takes the items at zero-based indices
    ''' (count - 1) * il_sets through count * il_sets - 1; for example, il_sets 3 and count 2 give
    ''' items 3, 4 and 5.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim count As Integer = 0
        Dim sw_s As String
        Dim il_sets As Integer
        Dim i As Integer
        il_sets = CInt(il_files.Value)

        postep.Minimum = 0
        ' The progress bar runs from 0 to the number of full sets, and is advanced to the current
        ' set number before that set starts.
        postep.Maximum = ile_razy

        For count = 1 To ile_razy
            nazwy = ""
            sw_s = sw(count, False)

            For i = 1 To il_sets
                ' The full path comes from the third column (SubItems index 2) of each row.
                nazwy = nazwy & """" & Lista.Items.Item(i + (count - 1) * il_sets - 1).SubItems.Item(2).Text.Trim & """" & " "
            Next

            ' exe already holds its quotes, so it is used as-is; the fallback builds a quoted
            ' default path next to the application.
            If Len(exe) > 0 Then
                sw_s = exe & " " & sw_s & " " & nazwy
            Else
                sw_s = """" & Application.StartupPath & "\SNS-HDR.exe""" & sw_s & " " & nazwy
            End If
            postep.Value = count
            prog.Text = CStr(count) & "/" & CStr(ile_razy)
            ' Wait = True blocks the UI thread until SNS-HDR exits, so sets run strictly one after
            ' another, and the status bar is painted here or not before the end: the first paint
            ' sizes the k/n label to its new text, the second draws it.
            StatusStrip1.Refresh()
            StatusStrip1.Refresh()
            Shell(sw_s, AppWinStyle.NormalNoFocus, True)
        Next
        ' Reached only after the last set has finished, because each Shell call waits for its
        ' process.
        postep.Value = 0
        prog.Text = ""
        MsgBox("Przetawarzanie zakończone", MsgBoxStyle.Information)
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim s As String
        s = exe
        ' With no executable chosen, the dialog opens in its default folder; otherwise it opens in
        ' the folder of the current exe.
        If s.Length = 0 Then
            s = ""
        Else
            s = System.IO.Path.GetDirectoryName(s.Substring(1, s.Length - 2))
        End If
        OpenHDR.InitialDirectory = s
        OpenHDR.ShowDialog()
    End Sub

    Private Sub OpenHDR_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenHDR.FileOk
        ' FileOk fires only for a confirmed choice, so exe is never just the two quotes here and
        ' the check below always passes.
        exe = """" & OpenHDR.FileName & """"
        If exe.Length > 0 Then
            Dim s As String
            s = exe.Substring(1, exe.Length - 2)
            ToolTip1.SetToolTip(Button4, s)
            snshdr_l.Text = "SNS-HDR v. " & FileVersionInfo.GetVersionInfo(s).FileVersion
        End If
        Button1.Enabled = True
        Lista.AllowDrop = True
        ' Choosing an executable may enable Button2 if files were already listed.
        check_run()
    End Sub

    ''' <summary>
    ''' Translates the displayed control texts into the codes that read_settings expects, for
    ''' example "TIFF 16bit" to TIFF16 and "English" to EN. Any language other than English is saved
    ''' as PL.
    ''' </summary>
    Private Sub save()
        Dim file_s, lang_s, pset_s As String

        Dim size_s As String = ""
        lang_s = ""
        file_s = ""
        pset_s = ""

        If Lang.Text = "English" Then
            lang_s = "EN"
        Else
            lang_s = "PL"
        End If

        If Out.Text = "JPEG" Then
            file_s = "JPEG"
        End If
        If Out.Text = "TIFF 8bit" Then
            file_s = "TIFF8"
        End If
        If Out.Text = "TIFF 16bit" Then
            file_s = "TIFF16"
        End If

        If Presets.Text = "Default" Then
            pset_s = "DEFAULT"
        End If
        If Presets.Text = "Dramatic" Then
            pset_s = "DRAMATIC"
        End If
        If Presets.Text = "Interior" Then
            pset_s = "INTERIOR"
        End If
        If Presets.Text = "LDR" Then
            pset_s = "LDR"
        End If
        If Presets.Text = "Natural" Then
            pset_s = "NATURAL"
        End If
        If Presets.Text = "Neutral" Then
            pset_s = "NEUTRAL"
        End If
        If Presets.Text = "Night" Then
            pset_s = "NIGHT"
        End If
        If Presets.Text = "Soft" Then
            pset_s = "SOFT"
        End If
        If RadioButton1.Checked Then
            size_s = "1"
        End If
        If RadioButton2.Checked Then
            size_s = "2"
        End If
        If RadioButton3.Checked Then
            size_s = "3"
        End If
        If RadioButton4.Checked Then
            size_s = "4"
        End If

        ' tb_fn text is wrapped in quotes here, and read_settings strips them from FNPATH.
        save_settings(exe, lang_s, da.Checked, dd.Checked, pm.Checked, srgb.Checked, file_s, CByte(size_s), pset_s, path, """" & tb_fn.Text.Trim & """", o_default.Checked, fn_str)
    End Sub

    ''' <summary>
    ''' Rewrites config.xml completely each time, with one child of Opcje per setting. The element
    ''' names must match the column names read_settings looks up.
    ''' </summary>
    Private Sub save_settings(ByVal exe_o As String, _
                            ByVal lang_o As String, _
                            ByVal da_o As Boolean, _
                            ByVal dd_o As Boolean, _
                            ByVal pm_o As Boolean, _
                            ByVal srgb_o As Boolean, _
                            ByVal file_o As String, _
                            ByVal size_o As Byte, _
                            ByVal pset_o As String, _
                            ByVal op_path As String, _
                            ByVal fname As String, _
                            ByVal fn As Boolean, _
                            ByVal fnpath As String)
        Dim xmlDoc As XmlTextWriter
        xmlDoc = New XmlTextWriter(conf, System.Text.Encoding.UTF8)
        ' zaczynamy dokument 
        xmlDoc.WriteStartDocument(True)
        ' set Formatting to indented for easy reading
        xmlDoc.Formatting = Formatting.Indented
        xmlDoc.Indentation = 2
        xmlDoc.WriteStartElement("Opcje")
        xmlDoc.WriteStartElement("EXE")
        xmlDoc.WriteString(exe_o) 'SNS-HDR path
        xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("LANG")
        xmlDoc.WriteString(lang_o)
        xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("DA")
        ' CStr of a Boolean writes "True" or "False", the exact texts that tob tests.
        xmlDoc.WriteString(CStr(da_o))
        xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("DD")
        xmlDoc.WriteString(CStr(dd_o))
        xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("PM")
        xmlDoc.WriteString(CStr(pm_o))
        xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("SRGB")
        xmlDoc.WriteString(CStr(srgb_o))
        xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("FILE")
        xmlDoc.WriteString(file_o)
        xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("SIZE")
        xmlDoc.WriteString(CStr(size_o))
        xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("PSET")
        xmlDoc.WriteString(pset_o)
        xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("PATH")
        xmlDoc.WriteString(op_path)
        xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("FN")
        xmlDoc.WriteString(CStr(fn))
        xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("FNPATH")
        xmlDoc.WriteString(fname)
        xmlDoc.WriteEndElement()
        xmlDoc.WriteStartElement("NR")
        ' NR is taken from the control directly, not from a parameter.
        xmlDoc.WriteString(CStr(Noise.Value))
        xmlDoc.WriteEndElement()
        xmlDoc.WriteEndElement()
        xmlDoc.WriteEndDocument()
        xmlDoc.Close()
    End Sub

    Private Sub Glowna_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are saved on every close, including a close through Button3.
        save()
    End Sub

    Private Sub Glowna_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' exe must be set before anything calls check_run or takes exe.Length, and this is the
        ' first code to run.
        exe = ""
        ' Fills the command preview before any control has been changed.
        sw(0, True)
        ' These defaults stay in place when config.xml is missing or lacks the matching element.
        Presets.Text = "Natural"
        Out.Text = "JPEG"
        Lang.Text = "Polski"
        Me.AllowDrop = True
        Lista.AllowDrop = True
        conf = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\SNS-HDR Lite Batch GUI\config.xml"

        ' The folder must exist so that save_settings can create config.xml on close.
        If Not System.IO.Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\SNS-HDR Lite Batch GUI") Then
            MkDir(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\SNS-HDR Lite Batch GUI")
        End If
        read_settings()
    End Sub

    Private Sub Out_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Out.SelectedIndexChanged
        sw(0, True)
    End Sub

    Private Sub da_CheckedChanged(sender As Object, e As EventArgs) Handles da.CheckedChanged
        sw(0, True)
    End Sub

    Private Sub dd_CheckedChanged(sender As Object, e As EventArgs) Handles dd.CheckedChanged
        sw(0, True)
    End Sub

    Private Sub pm_CheckedChanged(sender As Object, e As EventArgs) Handles pm.CheckedChanged
        sw(0, True)
    End Sub

    Private Sub srgb_CheckedChanged(sender As Object, e As EventArgs) Handles srgb.CheckedChanged
        sw(0, True)
    End Sub

    Private Sub Presets_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Presets.SelectedIndexChanged
        sw(0, True)
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        sw(0, True)
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        sw(0, True)
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton3.CheckedChanged
        sw(0, True)
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        sw(0, True)
    End Sub

    Private Sub OpenFolder_Click(sender As Object, e As EventArgs) Handles OpenFolder.Click
        OpenFolder_.ShowNewFolderButton = False
        Dim result As DialogResult
        result = OpenFolder_.ShowDialog()
        If (result = DialogResult.OK) Then
            Lista.Items.Clear()
            ' CheckFolder appends to the list, so it is cleared first to make the folder replace
            ' the previous batch.
            CheckFolder(OpenFolder_.SelectedPath)
            czy_path = False
            If Lista.Items.Count > 0 Then
                Button2.Enabled = True
            Else
                Button2.Enabled = False
            End If
        End If
        licz_ile()
        check_run()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Noise_Scroll(sender As Object, e As EventArgs) Handles Noise.Scroll
        ' Scroll updates only the label, while the number is being dragged; ValueChanged below
        ' also refreshes the command.
        NoiseV.Text = CStr(Noise.Value)
    End Sub

    Private Sub Noise_ValueChanged(sender As Object, e As EventArgs) Handles Noise.ValueChanged
        NoiseV.Text = CStr(Noise.Value)
        ' Also fires when read_settings sets Noise.Value, so a loaded NR appears in the preview.
        sw(0, True)
    End Sub

    Private Sub o_default_CheckedChanged(sender As Object, e As EventArgs) Handles o_default.CheckedChanged
        ' The text box is editable only for a custom name; sw ignores tb_fn unless o_user is
        ' checked.
        tb_fn.Enabled = Not o_default.Checked
        sw(0, True)
    End Sub

    Private Sub o_user_CheckedChanged(sender As Object, e As EventArgs) Handles o_user.CheckedChanged
        ' Both radio handlers read o_default, so the result is the same whichever of the pair
        ' raises the event.
        tb_fn.Enabled = Not o_default.Checked
        sw(0, True)
    End Sub

    Private Sub tb_fn_TextChanged(sender As Object, e As EventArgs) Handles tb_fn.TextChanged
        sw(0, True)
    End Sub

    Private Sub Lang_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Lang.SelectedIndexChanged
        ' Only the two listed languages are handled; any other Lang text leaves the captions
        ' unchanged. The two file filters list the same extensions that Add_List accepts.
        If Lang.Text = "Polski" Then
            'Ustawienia pliku wyjściowego'
            o_group.Text = "Nazwa pliku wynikowego"
            Label1.Text = "Profil"
            Label2.Text = "Format wyjściowy"
            GroupBox3.Text = "Zmiejszenie rozmiaru"
            GroupBox1.Text = "Opcje"
            da.Text = "Wyrównanie"
            dd.Text = "Usuwanie duszków"
            pm.Text = "Tryb panoramy"
            srgb.Text = "Konwersja do profilu koloru sRGB IEC61966-2.1"
            Lista.Columns(0).Text = "Lp."
            Lista.Columns(1).Text = "Nazwa pliku"
            Lista.Columns(2).Text = "Pełna nazwa"
            Button1.Text = "Wybierz plik(i)"
            Button3.Text = "Zamknij"
            Button2.Text = "&Wykonaj"
            Label4.Text = "Język"
            OpenFile.Filter = "Pliki obrazów|*.jpg; *.jpeg; *.jpe; *.jfif; *.png; *.tif; *.tiff; *.exr; *.hdr; *.arw; *.cf2; *.cr2; *.crw; *.dng; *.erf; *.fff; *.mef; *.mrw; *.nef; *.orf; *.pef; *.raf; *.raw; *.rw2; *.sr2; *.srw; *.x3f"
            o_default.Text = "Domyślna"
            o_user.Text = "Własna"
            noise_l.Text = "Redukcja szumów w plikach RAW:"
            OpenFolder.Text = "Otwórz katalog"
            Label3.Text = "Liczba plików w zestawie"
            Count_sets.Text = "Liczba zestawów"
        ElseIf Lang.Text = "English" Then
            o_default.Text = "Default"
            o_user.Text = "User"
            'Output file settings'
            o_group.Text = "Output file name"
            Label1.Text = "Preset"
            Label2.Text = "Output format"
            GroupBox3.Text = "Size reduction"
            GroupBox1.Text = "Options"
            da.Text = "Alignment"
            dd.Text = "Deghosting"
            pm.Text = "Panorama mode"
            srgb.Text = "Convert color profile to sRGB IEC61966-2.1"
            Lista.Columns(0).Text = "No."
            Lista.Columns(1).Text = "File name"
            Lista.Columns(2).Text = "Full name"
            Button1.Text = "Select file(s)"
            Button3.Text = "Close"
            Button2.Text = "&Process"
            Label4.Text = "Language"
            OpenFile.Filter = "Image files|*.jpg; *.jpeg; *.jpe; *.jfif; *.png; *.tif; *.tiff; *.exr; *.hdr; *.arw; *.cf2; *.cr2; *.crw; *.dng; *.erf; *.fff; *.mef; *.mrw; *.nef; *.orf; *.pef; *.raf; *.raw; *.rw2; *.sr2; *.srw; *.x3f"
            noise_l.Text = "Noise reduction in RAW:"
            OpenFolder.Text = "Open folder"
            Label3.Text = "Count files in set"
            Count_sets.Text = "Count sets"
        End If
    End Sub

    Private Sub Lista_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Lista.SelectedIndexChanged

    End Sub
End Class
