Imports System.Windows.Forms

''' <summary>
''' What the form tests share: a fresh program state in a folder of the test's own, the main window
''' as the program creates it, and answers to the dialogs that the program opens.
''' </summary>
Friend Module TestSupport

    ''' <summary>The title and text of every dialog answered, "Title: text" for a message box.</summary>
    Friend Shown As New List(Of String)
    Private ReadOnly Pending As New Queue(Of Action(Of Form))
    Private LastAnswered As Form
    Private OpenSince As Date
    Private Address As String
    Private WithEvents Answerer As New Timer With {.Interval = 100}

    ''' <summary>
    ''' A new, empty folder for one test; the program's temp folders, list file, old config file and
    ''' key file point into it, the settings are back at their defaults in trial mode, the licence
    ''' service's address is the stand-in's, and the opener stand-in records into Opened.txt there.
    ''' </summary>
    Friend Function NewProgramState() As String
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "garrono-tests", Guid.NewGuid().ToString("N"))
        modMain.PlayPath = Path.Combine(Dir, "TempPlay")
        modMain.ZipPath = Path.Combine(Dir, "TempZip")
        modMain.UnZipPath = Path.Combine(Dir, "TempUnZip")
        For Each Folder As String In {modMain.PlayPath, modMain.ZipPath, modMain.UnZipPath}
            Directory.CreateDirectory(Folder)
        Next
        modMain.ListXMLPath = Path.Combine(Dir, "ListXML.xml")
        modMain.ConfigPath = Path.Combine(Dir, "Config.cfg")
        modWebServices.KeyFilePath = Path.Combine(Dir, "GARRONO.key")
        modWebServices.Licensed = False
        modMain.dtFiles.Clear()
        modMain.Cancelled = False
        modMain.LastCommand = FPTs.AppendText
        modMain.bDupSearch = False
        modMain.bDDupSearch = False
        ' Mono's Reset reads back the values an earlier test saved: each setting gets its default, saved.
        For Each Setting As System.Configuration.SettingsProperty In GARRONO.My.MySettings.Default.Properties
            GARRONO.My.MySettings.Default(Setting.Name) = New System.Configuration.SettingsPropertyValue(Setting).PropertyValue
        Next
        GARRONO.My.MySettings.Default.Save()
        PointServiceAtStandIn()
        Environment.SetEnvironmentVariable("PATH", Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/bin")) & ":" & Environment.GetEnvironmentVariable("PATH"))
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", Path.Combine(Dir, "Opened.txt"))
        Shown.Clear()
        Pending.Clear()
        Return Dir
    End Function

    ''' <summary>
    ''' Under the test host Mono's settings provider doesn't read the tests' config, so the service
    ''' address that tests/App.config sets is handed to My.Settings here.
    ''' </summary>
    Friend Function PointServiceAtStandIn() As String
        ' Read once: resetting the settings empties the section that Mono has cached.
        If Address Is Nothing Then
            Dim Section As System.Configuration.ClientSettingsSection = System.Configuration.ConfigurationManager.GetSection("applicationSettings/GARRONO.My.MySettings")
            Address = Section.Settings.Get("KJ_File_Manager_com_privitrasystems_www_WebServices").Value.ValueXml.InnerText
        End If
        GARRONO.My.MySettings.Default("KJ_File_Manager_com_privitrasystems_www_WebServices") = Address
        Assert.StartsWith("http://127.0.0.1:", New com.calletix.WebServices().Url)
        Return Address
    End Function

    ''' <summary>The main window, created and loaded as the program's default instance.</summary>
    Friend Function OpenMain() As frmMAIN
        Dim Main As frmMAIN = GARRONO.My.MyProject.Forms.frmMAIN
        Main.Show()
        Application.DoEvents()
        Return Main
    End Function

    Friend Sub CloseMain()
        ' Mono leaves a dialog's owner disabled when the dialog disposes itself (as the program's
        ' dialogs do), and a disabled form ignores Close.
        GARRONO.My.MyProject.Forms.frmMAIN.Enabled = True
        GARRONO.My.MyProject.Forms.frmMAIN.Close()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Answers the next dialogs that open, one action each, in turn: an action gets the dialog
    ''' when it is the topmost modal form. A dialog that nothing answers is closed after five
    ''' seconds and recorded as "UNANSWERED".
    ''' </summary>
    Friend Sub Answer(ByVal ParamArray Actions() As Action(Of Form))
        For Each A As Action(Of Form) In Actions
            Pending.Enqueue(A)
        Next
        Answerer.Start()
    End Sub

    Private Sub Answerer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Answerer.Tick
        Dim Top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(F) F.Modal AndAlso F.Visible)
        If Top Is Nothing OrElse Top Is LastAnswered Then
            OpenSince = Now
            Return
        End If
        If Pending.Count > 0 Then
            Dim Text As Object = Top.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(Top)
            Shown.Add(Top.Text & If(Text Is Nothing, "", ": " & Text.ToString))
            LastAnswered = Top
            ' A dialog shown again later (the same form) is a new dialog to answer.
            AddHandler Top.VisibleChanged, Sub(Dialog, Args) If LastAnswered Is Dialog AndAlso Not DirectCast(Dialog, Form).Visible Then LastAnswered = Nothing
            Pending.Dequeue()(Top)
        ElseIf (Now - OpenSince).TotalSeconds > 5 Then
            Shown.Add("UNANSWERED " & Top.Text)
            Top.Close()
        End If
    End Sub

    ''' <summary>An answer that clicks the button with this text.</summary>
    Friend Function Pressing(ByVal ButtonText As String) As Action(Of Form)
        Return Sub(F) Click(F, ButtonText)
    End Function

    ''' <summary>An answer that types into an input box and presses OK.</summary>
    Friend Function Typing(ByVal Text As String) As Action(Of Form)
        Return Sub(F)
                   Controls(Of TextBox)(F).First().Text = Text
                   Click(F, "OK")
               End Sub
    End Function

    Friend Sub Click(ByVal Root As Control, ByVal ButtonText As String)
        Controls(Of Button)(Root).First(Function(B) B.Text.Replace("&", "") = ButtonText).PerformClick()
    End Sub

    ''' <summary>Every control of type T inside Root, depth first.</summary>
    Friend Function Controls(Of T As Control)(ByVal Root As Control) As List(Of T)
        Dim Found As New List(Of T)
        For Each C As Control In Root.Controls
            If TypeOf C Is T Then Found.Add(DirectCast(C, T))
            Found.AddRange(Controls(Of T)(C))
        Next
        Return Found
    End Function

    ''' <summary>Pumps the message loop until Done holds or five seconds pass.</summary>
    Friend Sub WaitFor(ByVal Done As Func(Of Boolean))
        Dim Until As Date = Now.AddSeconds(5)
        Do Until Done() OrElse Now > Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Whether this machine has a file by that very name: asked of `test -e`, as the desktop's opener
    ''' would look, since under MONO_IOMAP the test's own File.Exists would take backslashes for slashes.
    ''' </summary>
    Friend Function ExistsAsWritten(ByVal FilePath As String) As Boolean
        Using Test As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("test", "-e """ & FilePath & """") With {.UseShellExecute = False})
            Test.WaitForExit()
            Return Test.ExitCode = 0
        End Using
    End Function

    ''' <summary>A few MPEG frames: enough of an MP3 for the tag library.</summary>
    Friend Sub MakeMp3(ByVal FilePath As String)
        Dim Bytes(418 * 5 - 1) As Byte
        For I As Integer = 0 To 4
            Bytes(I * 418) = &HFF : Bytes(I * 418 + 1) = &HFB : Bytes(I * 418 + 2) = &H90
        Next
        File.WriteAllBytes(FilePath, Bytes)
    End Sub

End Module
