Imports System.Windows.Forms

''' <summary>
''' The toolbar's Activate, About, Options, Help and web page buttons, each opened from the main
''' window as a user opens it, with the licence stand-in at hand and in trial mode.
''' </summary>
Public Class DialogTests
    Implements IClassFixture(Of LicenceServerFixture)

    Private ReadOnly Server As LicenceServerFixture
    ''' <summary>What the opener stand-in (stubs/bin/xdg-open) was asked to open, a line each.</summary>
    Private ReadOnly OpenedLog As String

    Public Sub New(ByVal Server As LicenceServerFixture)
        Me.Server = Server
        OpenedLog = Path.Combine(TestSupport.NewProgramState(), "Opened.txt")
    End Sub

    ''' <summary>Waits for the opener, a separate process, to have recorded Count requests.</summary>
    Private Function Opened(ByVal Count As Integer) As String()
        TestSupport.WaitFor(Function() File.Exists(OpenedLog) AndAlso File.ReadAllLines(OpenedLog).Length >= Count)
        Return If(File.Exists(OpenedLog), File.ReadAllLines(OpenedLog), {})
    End Function

    ''' <summary>Raises a link label's LinkClicked as a click on its link does.</summary>
    Private Sub ClickLink(ByVal Link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Link, {New LinkLabelLinkClickedEventArgs(Link.Links(0))})
    End Sub

    <Fact>
    Public Sub Activate_InTrialMode_AsksForNameAndKey_AndItsLinksOpenTheirPages()
        Server.Start("1.0.0")
        Dim Main As frmMAIN = TestSupport.OpenMain()
        Dim Seen As New List(Of Object), Links() As String = {}
        TestSupport.Answer(Sub(F)
                               Dim A As frmActivate = F
                               Seen.AddRange({A.txtName.Text, A.txtName.ReadOnly, A.txtKey.Text, A.txtKey.ReadOnly, A.lblNotLicensed.Visible, A.cmdActivate.Enabled, A.cmdRemoveLicense.Enabled})
                               ClickLink(A.llWebSite)
                               ' Each opener is a process of its own: one at a time keeps their order.
                               Opened(1)
                               ClickLink(A.llSLA)
                               Links = Opened(2)
                               TestSupport.Click(A, "Close")
                           End Sub)
        Main.cmdActivate.PerformClick()
        ' The main window is usable again once the dialog has gone.
        Assert.True(Main.Enabled)
        TestSupport.CloseMain()

        Assert.Equal({"License Activation"}, TestSupport.Shown)
        Assert.Equal(New Object() {"", False, "", False, True, True, False}, Seen)
        Assert.Equal({"http://www.Calletix.com/ProductRegistration.aspx?productid=GARRONO3", "http://www.Calletix.com/SoftwareLicenseAgreement.aspx"}, Links)
    End Sub

    ''' <summary>
    ''' The activation window as the toolbar opens it, but shown modeless so that the test can click
    ''' its buttons while the message boxes they open are answered.
    ''' </summary>
    Private Function ShowActivate() As frmActivate
        Dim A As New frmActivate
        A.Show()
        Application.DoEvents()
        Return A
    End Function

    <Fact>
    Public Sub Activate_RefusesAnEmptyOrWrongPairAtOnce_AndSendsNothing()
        ' With the stand-in stopped, any web call would end in "Activation failed" and a log.
        Server.Stop()
        Dim A As frmActivate = ShowActivate()
        TestSupport.Answer(TestSupport.Pressing("OK"), TestSupport.Pressing("OK"))
        TestSupport.Click(A, "Activate*")
        ' Val reads "123x4" as 123, below every key.
        A.txtName.Text = " Trial User "
        A.txtKey.Text = "123x4"
        TestSupport.Click(A, "Activate*")

        Assert.Equal(2, TestSupport.Shown.Count)
        For Each Box As String In TestSupport.Shown
            Assert.Contains("Activation Failed" & vbLf & vbLf & "Invalid registration information entered.", Box)
        Next
        Assert.False(A.txtProgress.Visible)
        Assert.Equal("", A.txtProgress.Text)
        Assert.True(A.Enabled)
        Assert.False(modWebServices.Licensed)
        A.Dispose()
    End Sub

    <Fact>
    Public Sub Activate_WhenLicensed_OffersOnlyRemoveLicense_WhichTheServiceRefuses()
        Server.Start("1.0.0")
        ' Test setup only: the licensed state, without a key.
        modWebServices.Licensed = True
        modWebServices.LicensedTo = "Test Licensee"
        Dim A As frmActivate = ShowActivate()
        Assert.Equal(New Object() {"Test Licensee", True, True, True, False, False, True}, New Object() {A.txtName.Text, A.txtName.ReadOnly, A.txtKey.ReadOnly, A.lblAlreadyActivated.Visible, A.llWebSite.Visible, A.cmdActivate.Enabled, A.cmdRemoveLicense.Enabled})

        TestSupport.Answer(TestSupport.Pressing("Yes"), TestSupport.Pressing("OK"))
        TestSupport.Click(A, "Remove License*")

        Assert.StartsWith("Confirm: ", TestSupport.Shown(0))
        Assert.StartsWith("Error: DeActivation failed", TestSupport.Shown(1))
        Assert.Contains("DeActivateLicenseV3 refused for Test Licensee", A.txtProgress.Text)
        Assert.True(modWebServices.Licensed)
        Assert.True(A.cmdRemoveLicense.Enabled AndAlso A.Enabled)
        A.Dispose()
    End Sub

    <Fact>
    Public Sub About_ShowsTheVersionAndTrialMode_ScrollsTheCredits_AndOpensTheWebSite()
        Dim Main As frmMAIN = TestSupport.OpenMain()
        Dim Version As String = "", Licensee As String = "", Credits As String = "", Tops As New List(Of Integer), Links() As String = {}, Seen As New List(Of Boolean)
        TestSupport.Answer(Sub(F)
                               Dim A As frmAbout = F
                               ' Mono draws no text in a label lower than its font; the link is on top.
                               Seen.AddRange({A.lblVersion.Height >= A.lblVersion.Font.Height, A.GetChildAtPoint(New System.Drawing.Point(A.hlLSwebsite.Left + 5, A.hlLSwebsite.Top + 5)) Is A.hlLSwebsite})
                               Version = A.lblVersion.Text
                               Licensee = A.lblLicensee.Text
                               Credits = A.txtCredits.Text
                               Tops.Add(A.txtCredits.Top)
                               TestSupport.WaitFor(Function() A.txtCredits.Top < Tops(0) - 3)
                               Tops.Add(A.txtCredits.Top)
                               ClickLink(A.hlLSwebsite)
                               Links = Opened(1)
                               TestSupport.Click(A, "OK")
                           End Sub)
        Main.cmdAbout.PerformClick()
        ' The main window is usable again once the dialog has gone.
        Assert.True(Main.Enabled)
        TestSupport.CloseMain()

        Dim Info As Reflection.AssemblyInformationalVersionAttribute = GetType(frmAbout).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyInformationalVersionAttribute), False)(0)
        Assert.Equal("Version " & Info.InformationalVersion, Version)
        Assert.Equal({True, True}, Seen)
        Assert.Equal("Trial Mode", Licensee)
        Assert.StartsWith("Developed by", Credits)
        Assert.True(Tops(1) < Tops(0) - 3)
        Assert.Equal({"http://www.Calletix.com"}, Links)
    End Sub

    <Fact>
    Public Sub Options_InTrialMode_KeepsAutoSaveOff_AndSavesTheTagOption()
        Dim Main As frmMAIN = TestSupport.OpenMain()
        Dim Seen As New List(Of Boolean)
        TestSupport.Answer(Sub(F)
                               Dim O As frmOptions = F
                               Seen.AddRange({O.lblTrialWarning.Visible, O.cbAutoSave.Enabled})
                               O.cbAutoWriteMP3IDTags.Checked = True
                               TestSupport.Click(O, "OK")
                           End Sub)
        Main.menuOptions.PerformClick()
        ' The main window is usable again once the dialog has gone.
        Assert.True(Main.Enabled)
        TestSupport.CloseMain()

        Assert.Equal({True, False}, Seen)
        GARRONO.My.MySettings.Default.Reload()
        Assert.True(GARRONO.My.MySettings.Default.AutoWriteMP3IDTags)
        Assert.False(GARRONO.My.MySettings.Default.AutoLoadAndSaveList)
    End Sub

    <Fact>
    Public Sub Options_WhenLicensed_TurnsAutoSaveOn()
        Dim Main As frmMAIN = TestSupport.OpenMain()
        ' Test setup only: the licensed state, without a key.
        modWebServices.Licensed = True
        modWebServices.LicensedTo = "Test Licensee"
        Dim Seen As New List(Of Boolean)
        TestSupport.Answer(Sub(F)
                               Dim O As frmOptions = F
                               Seen.AddRange({O.lblTrialWarning.Visible, O.cbAutoSave.Enabled})
                               O.cbAutoSave.Checked = True
                               TestSupport.Click(O, "OK")
                           End Sub)
        Main.menuOptions.PerformClick()
        ' The main window is usable again once the dialog has gone.
        Assert.True(Main.Enabled)
        TestSupport.CloseMain()

        Assert.Equal({False, True}, Seen)
        GARRONO.My.MySettings.Default.Reload()
        Assert.True(GARRONO.My.MySettings.Default.AutoLoadAndSaveList)
    End Sub

    <Fact>
    Public Sub HelpAndTheWebPageButton_OpenTheHelpFileBesideTheProgram_AndThePage()
        ' Under the test host the program's folder is the SDK's test host folder: the help file is
        ' put there for the test, as it stands beside the program when built.
        Dim Help As String = Path.Combine(Application.StartupPath, "help", "index.htm")
        Dim Placed As Boolean = Not Directory.Exists(Path.GetDirectoryName(Help))
        If Placed Then
            Directory.CreateDirectory(Path.GetDirectoryName(Help))
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "help", "index.htm"), Help)
        End If
        Dim Links() As String
        Try
            Dim Main As frmMAIN = TestSupport.OpenMain()
            Main.cmdHelp.PerformClick()
            Opened(1)
            Main.menuiCroons.PerformClick()
            Links = Opened(2)
            TestSupport.CloseMain()
            Assert.Equal(Help, Links(0))
            Assert.True(TestSupport.ExistsAsWritten(Links(0)), Links(0))
        Finally
            If Placed Then Directory.Delete(Path.GetDirectoryName(Help), True)
        End Try
        Assert.Equal("http://www.rensaTia.com", Links(1))
    End Sub

    <Fact>
    Public Sub VersionCheck_OpensTheWebSite_WhenTheDownloadIsAccepted()
        Server.Start("99.0.0")
        TestSupport.Answer(TestSupport.Pressing("Yes"))
        modWebServices.VersionCheck()

        Assert.StartsWith("New Version: ", TestSupport.Shown.Single())
        Assert.Equal({"http://www.Calletix.com"}, Opened(1))
    End Sub

End Class
