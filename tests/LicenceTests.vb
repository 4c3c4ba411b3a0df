''' <summary>
''' The licence stand-in (stubs/LicenceServer), started on the port of the service address in the
''' tests' config (tests/App.config) and killed at the end.
''' </summary>
Public Class LicenceServerFixture
    Implements IDisposable

    Private Server As Process
    Private ReadOnly Address As String

    Public Sub New()
        Address = TestSupport.PointServiceAtStandIn()
    End Sub

    ''' <summary>
    ''' Starts the stand-in, answering VersionCheck with Version, in place of any running one.
    ''' </summary>
    Public Sub Start(ByVal Version As String)
        [Stop]()
        Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LicenceServer.exe") & """ " & New Uri(Address).Port & " " & Version)
        Info.UseShellExecute = False
        Info.RedirectStandardOutput = True
        Server = Process.Start(Info)
        ' Its first line says it is listening.
        Server.StandardOutput.ReadLine()
    End Sub

    Public Sub [Stop]()
        If Server Is Nothing Then Return
        Server.Kill()
        Server.WaitForExit()
        Server = Nothing
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
    End Sub
End Class

Public Class LicenceTests
    Implements IClassFixture(Of LicenceServerFixture)

    Private ReadOnly Server As LicenceServerFixture

    Public Sub New(ByVal Server As LicenceServerFixture)
        Me.Server = Server
    End Sub

    ''' <summary>
    ''' Runs VersionCheck and returns the titles of the message boxes it showed; a timer closes each
    ''' one, which answers it as No.
    ''' </summary>
    Private Function BoxesShownByVersionCheck() As List(Of String)
        Dim Shown As New List(Of String)
        Dim Timer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler Timer.Tick, Sub()
                                   For Each Box As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
                                       Shown.Add(Box.Text)
                                       Box.Close()
                                   Next
                               End Sub
        Timer.Start()
        modWebServices.VersionCheck()
        Timer.Dispose()
        Return Shown
    End Function

    <Fact>
    Public Sub VersionCheck_OffersTheDownload_WhenTheServiceHasANewerVersion()
        Server.Start("99.0.0")
        Assert.Contains("New Version", BoxesShownByVersionCheck())
    End Sub

    <Fact>
    Public Sub VersionCheck_SaysNothing_ForThisVersionOrWhenTheServiceCantBeReached()
        ' Application.ProductVersion, as GARRONO reads it, is its informational version.
        Dim Info As Reflection.AssemblyInformationalVersionAttribute = GetType(modWebServices).Assembly.GetCustomAttributes(GetType(Reflection.AssemblyInformationalVersionAttribute), False)(0)
        Server.Start(Info.InformationalVersion)
        Assert.Empty(BoxesShownByVersionCheck())

        Server.Stop()
        Assert.Empty(BoxesShownByVersionCheck())
    End Sub

    <Fact>
    Public Sub KeyCheckV3_StaysInTrialMode_WithoutAValidKeyFile()
        Server.Start("1.0.0")
        modWebServices.KeyFilePath = Path.Combine(Path.GetTempPath(), "GARRONO-test.key")
        Try
            File.Delete(modWebServices.KeyFilePath)
            modWebServices.Licensed = True
            modWebServices.KeyCheckV3()
            Assert.False(modWebServices.Licensed)

            ' A key file whose name and key don't belong together.
            Assert.True(modWebServices.CreateKey("Trial User", 1, Now.AddYears(1).ToBinary))
            Assert.False(modWebServices.IsKeyFileValid())
            modWebServices.Licensed = True
            modWebServices.KeyCheckV3()
            Assert.False(modWebServices.Licensed)
        Finally
            File.Delete(modWebServices.KeyFilePath)
        End Try
    End Sub

    <Fact>
    Public Sub ValidateKey_RejectsAnEmptyNameAndAWrongKey()
        Assert.False(modWebServices.ValidateKey("", 100000))
        Assert.False(modWebServices.ValidateKey("Trial User", 1))
    End Sub

End Class
