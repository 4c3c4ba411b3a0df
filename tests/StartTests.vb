' Runs the program's start and checks what the main window shows and what gets saved. The first
' test calls modMain.Main itself and uses a timer to inspect and close the window from inside the
' message loop that Main runs. The second test writes an old-style config file before opening the
' window, then checks which of its entries became settings.
Imports System.Windows.Forms

Public Class StartTests

    <Fact>
    Public Sub SubMain_LoadsTheMainWindowInTrialMode_AndClosingSavesTheSettings()
        TestSupport.NewProgramState()
        Dim SplashSeen As Boolean, Columns As New List(Of String), CPStyle As Infragistics.Win.UltraWinGrid.ColumnStyle, Total As String = ""
        Dim Main As frmMAIN = GARRONO.My.MyProject.Forms.frmMAIN, Loaded As Boolean
        AddHandler Main.Shown, Sub() Loaded = True
        ' Each tick runs on the UI thread inside Main's loop, but does nothing until Shown has set
        ' Loaded, so the checks see a fully loaded window.
        Dim Closer As New Timer With {.Interval = 200}
        AddHandler Closer.Tick, Sub()
                                    If Not Loaded Then Return
                                    Closer.Stop()
                                    SplashSeen = Application.OpenForms.OfType(Of frmSplash).Any()
                                    ' FilesID is read too but left out of the expected list, so it
                                    ' must stay hidden.
                                    For Each Column As String In {"CP", "FileName", "DiscID", "Artist", "Title", "FileType", "TitleFormat", "Size", "FullPath", "FilesID"}
                                        If Not Main.ugTitles.DisplayLayout.Bands(0).Columns(Column).Hidden Then Columns.Add(Column)
                                    Next
                                    CPStyle = Main.ugTitles.DisplayLayout.Bands(0).Columns("CP").Style
                                    Total = Main.lblTotal.Text
                                    ' The width is changed just before closing, so finding 123
                                    ' after Reload shows that closing saved the settings.
                                    Main.ugTitles.DisplayLayout.Bands(0).Columns("Artist").Width = 123
                                    Main.Close()
                                End Sub
        Closer.Start()

        ' This returns only once the timer has closed the main window.
        modMain.Main()

        Assert.True(SplashSeen)
        Assert.Equal({"CP", "FileName", "DiscID", "Artist", "Title", "FileType", "TitleFormat", "Size", "FullPath"}, Columns)
        Assert.Equal(Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox, CPStyle)
        Assert.Equal("Total: 0", Total)
        Assert.False(modWebServices.Licensed)
        GARRONO.My.MySettings.Default.Reload()
        Assert.True(GARRONO.My.MySettings.Default.SettingsUpgraded)
        Assert.Equal(123, GARRONO.My.MySettings.Default.cwArtist)
    End Sub

    <Fact>
    Public Sub TheOldConfigFile_IsReadOnceIntoTheSettings_AndRenamed()
        TestSupport.NewProgramState()
        ' "NoSuchSetting" has no matching setting and "wide" isn't a number, so cwTitle must stay
        ' at its default of 200. EditMode=False must turn on hosting mode.
        File.WriteAllLines(modMain.ConfigPath, {"FontSize=10", "EditMode=False", "NoSuchSetting=1", "cwTitle=wide"})

        Dim Main As frmMAIN = TestSupport.OpenMain()
        Assert.Equal(10, Main.ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints)
        Assert.True(Main.menuKJMode.Checked)
        Assert.Equal(200, GARRONO.My.MySettings.Default.cwTitle)
        Assert.False(File.Exists(modMain.ConfigPath))
        Assert.True(File.Exists(modMain.ConfigPath & ".old"))
        ' The splash closes itself.
        TestSupport.WaitFor(Function() Not Application.OpenForms.OfType(Of frmSplash).Any())
        Assert.False(Application.OpenForms.OfType(Of frmSplash).Any())
        TestSupport.CloseMain()
    End Sub

End Class
