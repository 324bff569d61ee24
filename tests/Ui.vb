<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the main window as the program itself makes it, with config.xml kept under a folder of
''' the test's own (Mono takes LocalApplicationData from XDG_DATA_HOME).
''' </summary>
Friend Module Ui
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    ''' <summary>A new empty folder under the temp folder.</summary>
    Function NewFolder() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "snshdr-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>The SNS-HDR.exe stand-in, built beside the tests.</summary>
    Function Stub() As String
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SNS-HDR.exe")
    End Function

    ''' <summary>Creates empty files of these names in folder and returns their full paths.</summary>
    Function Touch(folder As String, ParamArray names As String()) As String()
        Return names.Select(Function(n)
                                File.WriteAllText(Path.Combine(folder, n), "")
                                Return Path.Combine(folder, n)
                            End Function).ToArray()
    End Function

    ''' <summary>
    ''' Starts the program's main window through My.MyApplication.OnCreateMainForm and shows it, so
    ''' that Glowna_Load runs. home holds the config folder; a new one is made when none is given.
    ''' A window that a failed test left open is closed first, so that a new one is made.
    ''' </summary>
    Function Start(Optional home As String = Nothing) As Glowna
        For Each open In Application.OpenForms.OfType(Of Glowna).ToArray()
            open.Close()
        Next
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", If(home, NewFolder()))
        Dim app As New SnsHdrLiteBatch.My.MyApplication()
        GetType(SnsHdrLiteBatch.My.MyApplication).GetMethod("OnCreateMainForm", Hidden).Invoke(app, Nothing)
        Dim f As Glowna = CType(GetType(ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", Hidden).GetValue(app), Glowna)
        f.Show()
        Application.DoEvents()
        Return f
    End Function

    ''' <summary>The config.xml that the window started with this home uses.</summary>
    Function Config(home As String) As String
        Return Path.Combine(home, "SNS-HDR Lite Batch GUI", "config.xml")
    End Function

    ''' <summary>Calls one of the form's own private methods.</summary>
    Function Calls(f As Glowna, name As String, ParamArray args As Object()) As Object
        Return GetType(Glowna).GetMethod(name, Hidden Or BindingFlags.Public).Invoke(f, args)
    End Function

    ''' <summary>Reads one of the form's private fields.</summary>
    Function Field(f As Glowna, name As String) As Object
        Return GetType(Glowna).GetField(name, Hidden).GetValue(f)
    End Function

    ''' <summary>
    ''' Does act (a click that opens a dialog or a message box) and, once that window is open, lets
    ''' answer handle it as a user would.
    ''' </summary>
    Sub Answer(act As Action, answer As Action(Of Form))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each o As Form In Application.OpenForms
                                   If TypeOf o IsNot Glowna Then
                                       t.Stop()
                                       answer(o)
                                       Return
                                   End If
                               Next
                           End Sub
        t.Start()
        act()
        t.Dispose()
    End Sub

    ''' <summary>Presses the open dialog's OK or Open button.</summary>
    Sub Accept(dialog As Form)
        CType(dialog.AcceptButton, Button).PerformClick()
    End Sub

    ''' <summary>The dialog's text boxes and combo boxes, depth first, for typing into.</summary>
    Function Boxes(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(k) If(TypeOf k Is ComboBox OrElse TypeOf k Is TextBox, {k}, Boxes(k)))
    End Function

    ''' <summary>Picks files in the form's own file dialog, as a user types them in and presses Open.</summary>
    Sub Pick(f As Glowna, files As String())
        Answer(AddressOf f.Button1.PerformClick, Sub(dlg)
                                                     Boxes(dlg).ElementAt(1).Text = String.Join(" ", files.Select(Function(n) """" & n & """"))
                                                     Accept(dlg)
                                                 End Sub)
    End Sub

    ''' <summary>Points the form at the stand-in through Button4 and its OpenHDR dialog.</summary>
    Sub PointAtStub(f As Glowna)
        f.OpenHDR.FileName = Stub()
        Answer(AddressOf f.Button4.PerformClick, AddressOf Accept)
    End Sub

    ''' <summary>Presses Process with the working folder set to dir, closes the closing message, and returns the stand-in's log lines.</summary>
    Function Process(f As Glowna, dir As String) As String()
        Dim was As String = Directory.GetCurrentDirectory()
        Directory.SetCurrentDirectory(dir)
        Try
            Answer(AddressOf f.Button2.PerformClick, Sub(m) m.Close())
        Finally
            Directory.SetCurrentDirectory(was)
        End Try
        Dim log As String = Path.Combine(dir, "SNS-HDR.log")
        Return If(File.Exists(log), File.ReadAllLines(log), New String() {})
    End Function

    ''' <summary>The full paths in the list, in list order.</summary>
    Function Listed(f As Glowna) As String()
        Return f.Lista.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text).ToArray()
    End Function
End Module
