#Region " Imports "

Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Drawing.Image
Imports System.Drawing.Graphics
Imports Xceed.Zip
Imports Xceed.FileSystem
Imports Infragistics.Win.UltraWinGrid

Imports HundredMilesSoftware.UltraID3Lib

#End Region 'Imports

Partial Public Class frmMAIN

#Region " Form Handles "

    ''' <summary>
    ''' Shows the splash form first and calls DoEvents so it can paint before the slower startup
    ''' work. ShowData runs before LoadFormSettings because LoadFormSettings looks up grid columns
    ''' by key in Bands(0), so the grid must already have those columns. ModeChange then applies the
    ''' selection mode for the saved edit or hosting setting.
    ''' </summary>
    Private Sub FormMAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim f As New frmSplash : f.Show()

        txtSearch.Text = ""

        MediaSearchString = ""

        Application.DoEvents()

        ' Hiding the panel raises panelProgress_VisibleChanged, which resets the cursor and
        ' re-enables the toolbar and grid before any work starts.
        panelProgress.Visible = False

        'Set Xceed's license key
        Xceed.Zip.Licenser.LicenseKey = "YOUR-XCEED-ZIP-LICENSE-KEY"

        KeyCheckV3()

        LoadSettings()

        ShowData()

        LoadFormSettings()


        ModeChange()

        ClearTempFolders()

        ' VB's And does not short-circuit, so File.Exists is checked even when the list is
        ' unlicensed or auto-load is off. The result is the same either way.
        If Licensed And My.Settings.AutoLoadAndSaveList And File.Exists(ListXMLPath) Then

            lblMessage.Text = "Loading List..."
            lbl2.Text = "Please wait..."
            ProgressBar1.Value = 0
            ' The marquee style is used because ReadXml reports no progress. Hiding the panel
            ' later switches the bar back to Continuous.
            ProgressBar1.Style = ProgressBarStyle.Marquee
            panelProgress.Show()

            Application.DoEvents()

            ' BeginLoadData turns off notifications, index upkeep and constraints while rows are
            ' read, and EndLoadData turns them back on. Rows are appended to whatever dtFiles
            ' already holds.
            dtFiles.BeginLoadData()
            Dim xmlSettings As New System.Xml.XmlReaderSettings()
            ' DTDs are ignored and there is no resolver, so reading the list file never fetches
            ' external entities or other resources.
            xmlSettings.DtdProcessing = System.Xml.DtdProcessing.Ignore
            xmlSettings.XmlResolver = Nothing
            Using reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(ListXMLPath, xmlSettings)
                dtFiles.ReadXml(reader)
            End Using
            dtFiles.EndLoadData()

            panelProgress.Hide()

            DisplayTotals()


        End If
    End Sub
    ''' <summary>
    ''' Keyboard shortcuts for the whole form. F3 opens the search filter and stops, so no other key
    ''' test runs for it.
    ''' </summary>
    Private Sub frmMAIN_KeyDown(ByVal sender As Object, _
            ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.F3 Then

            menuSearchFilter_Click(sender, e)

            e.Handled = True

            Exit Sub
        End If

        ' In VB, = binds tighter than And, so this reads as Control held together with KeyCode
        ' equal to A.
        If e.Control And e.KeyCode = Keys.A Then

            cmSelectAll_Click(Nothing, Nothing)

            e.Handled = True

        End If
        ' Escape clears in two steps. The first press empties a non-empty search box, which starts a
        ' new search through its text-change handling. A press with the box already empty runs
        ' DoMediaSearch to clear the selected rows.
        If e.KeyCode = Keys.Escape Then
            If txtSearch.Text <> "" Then
                ' If a Search is in ugTitles, Clear the TxtSearch Edit box
                ' which will start the Search and refresh ugTitles and clear the Selected Rows 
                txtSearch.Text = ""
            Else
                ' If no search in progress,Clear any Selected Rows
                DoMediaSearch(False, False, False)
            End If

            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Saves the song list and then the layout. Settings are saved even if writing the list fails,
    ''' because any exception is caught and shown.
    ''' </summary>
    Private Sub frmMAIN_FormClosing(ByVal sender As Object, _
                ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        'Save list
        If Licensed And My.Settings.AutoLoadAndSaveList Then

            lblMessage.Text = "Saving List..."
            lbl2.Text = "Please wait..."
            ProgressBar1.Value = 0
            ProgressBar1.Style = ProgressBarStyle.Marquee
            panelProgress.Show()

            Application.DoEvents()

            Try
                ' The list is written beside the old file first, and the old file is deleted and
                ' replaced only once the new one is complete.
                dtFiles.WriteXml(ListXMLPath & ".new")

                If File.Exists(ListXMLPath) Then
                    Kill(ListXMLPath)
                End If

                Application.DoEvents()

                Rename(ListXMLPath & ".new", ListXMLPath)

                panelProgress.Hide()

            Catch ex As Exception
                MsgBox("The list could not be saved." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Saving List")
            End Try
        End If

        ' SaveFormSettings fills My.Settings from the grid, so it must run before My.Settings.Save
        ' persists the values.
        SaveFormSettings()

        My.Settings.Save()

        ' Application.Exit closes the open forms again, with ApplicationExitCall as the reason; Mono
        ' raises this handler for that close too, so only the first close calls it.
        If e.CloseReason <> CloseReason.ApplicationExitCall Then Application.Exit()

    End Sub
    ''' <summary>
    ''' Keeps the progress panel centred over the grid. For example, a grid 800 wide and a panel 300
    ''' wide give Left = 400 - 150 = 250. Vertically the toolbar height is added to the grid height
    ''' before halving.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        panelProgress.Left = (ugTitles.Width / 2) - (panelProgress.Width / 2)

        panelProgress.Top = (ugTitles.Height + ToolStrip1.Height) / 2 - (panelProgress.Height / 2)

        'Display text on Toolbar buttons based on window size
        If WindowState = FormWindowState.Maximized Then
            menuOpenFolder.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuViewGrid.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuMode.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            cmSort.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuSearchFilter.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuStopSearch.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuTools.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            menuiCroons.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        Else
            menuOpenFolder.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuViewGrid.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuMode.DisplayStyle = ToolStripItemDisplayStyle.Image
            cmSort.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuSearchFilter.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuStopSearch.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuTools.DisplayStyle = ToolStripItemDisplayStyle.Image
            menuiCroons.DisplayStyle = ToolStripItemDisplayStyle.Image
        End If

    End Sub
    ''' <summary>
    ''' Showing or hiding the progress panel is the single switch for busy mode. Callers only call
    ''' Show or Hide, and this handler sets the cursor, enables or disables the controls, and resets
    ''' the Cancelled flag.
    ''' </summary>
    Private Sub panelProgress_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelProgress.VisibleChanged
        If panelProgress.Visible Then
            ' Cancelled is cleared each time the panel appears, so a cancel from an earlier
            ' operation cannot stop a new one.
            Cancelled = False
            Me.Cursor = Cursors.WaitCursor
            ToolStrip1.Enabled = False
            ugTitles.Enabled = False

            ' The form shows a wait cursor, but the panel keeps an arrow so the cancel button
            ' still looks clickable.
            panelProgress.Cursor = Cursors.Arrow
            cmdCancelProgress.Enabled = True

        Else
            lblMessage.Text = ""
            lbl2.Text = ""
            Me.Cursor = Cursors.Default
            ToolStrip1.Enabled = True
            ugTitles.Enabled = True
            panelProgress.Cursor = Cursors.Default
            ' Resets the bar to Continuous so the next caller does not inherit marquee mode from a
            ' load or save.
            ProgressBar1.Style = ProgressBarStyle.Continuous
        End If
    End Sub
    ''' <summary>
    ''' Only sets the shared Cancelled flag; the running operation stops only when it checks that
    ''' flag. Refresh repaints the label at once, because the UI thread may be busy. Disabling the
    ''' button makes one click the only click until the panel is shown again.
    ''' </summary>
    Private Sub cmdCancelProgress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelProgress.Click
        lblMessage.Text = "Cancelling..."
        lblMessage.Refresh()
        Cancelled = True
        cmdCancelProgress.Enabled = False

    End Sub
#End Region 'Form Handles

#Region " Setting "

    Public Sub SaveFormSettings()

        ' A minimized window is treated as maximized, so the minimized bounds are never stored.
        ' The last normal size and position stay in the settings.
        If Me.WindowState = FormWindowState.Maximized Or _
            Me.WindowState = FormWindowState.Minimized Then
            My.Settings.WindowMaximized = True
        Else
            My.Settings.WindowMaximized = False

            My.Settings.WindowHeight = Me.Height
            My.Settings.WindowWidth = Me.Width

            My.Settings.WindowTop = Me.Top
            My.Settings.WindowLeft = Me.Left

        End If

        ' Widths, header VisiblePosition values and visibility are stored per column under fixed
        ' keys. Visibility is stored as the inverse of Hidden.
        My.Settings.cwCP = ugTitles.DisplayLayout.Bands(0).Columns("CP").Width
        My.Settings.cwFileName = ugTitles.DisplayLayout.Bands(0).Columns("FileName").Width
        My.Settings.cwDiscID = ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Width
        My.Settings.cwArtist = ugTitles.DisplayLayout.Bands(0).Columns("Artist").Width
        My.Settings.cwTitle = ugTitles.DisplayLayout.Bands(0).Columns("Title").Width
        My.Settings.cwFileType = ugTitles.DisplayLayout.Bands(0).Columns("FileType").Width
        My.Settings.cwTitleFormat = ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Width
        My.Settings.cwSize = ugTitles.DisplayLayout.Bands(0).Columns("Size").Width
        My.Settings.cwFullPath = ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Width

        My.Settings.ciCP = ugTitles.DisplayLayout.Bands(0).Columns("CP").Header.VisiblePosition
        My.Settings.ciFileName = ugTitles.DisplayLayout.Bands(0).Columns("FileName").Header.VisiblePosition
        My.Settings.ciDiscID = ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Header.VisiblePosition
        My.Settings.ciArtist = ugTitles.DisplayLayout.Bands(0).Columns("Artist").Header.VisiblePosition
        My.Settings.ciTitle = ugTitles.DisplayLayout.Bands(0).Columns("Title").Header.VisiblePosition
        My.Settings.ciFileType = ugTitles.DisplayLayout.Bands(0).Columns("FileType").Header.VisiblePosition
        My.Settings.ciTitleFormat = ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Header.VisiblePosition
        My.Settings.ciSize = ugTitles.DisplayLayout.Bands(0).Columns("Size").Header.VisiblePosition
        My.Settings.ciFullPath = ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Header.VisiblePosition

        My.Settings.cvCP = Not ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden
        My.Settings.cvFileName = Not ugTitles.DisplayLayout.Bands(0).Columns("FileName").Hidden
        My.Settings.cvDiscID = Not ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Hidden
        My.Settings.cvArtist = Not ugTitles.DisplayLayout.Bands(0).Columns("Artist").Hidden
        My.Settings.cvTitle = Not ugTitles.DisplayLayout.Bands(0).Columns("Title").Hidden
        My.Settings.cvFileType = Not ugTitles.DisplayLayout.Bands(0).Columns("FileType").Hidden
        My.Settings.cvTitleFormat = Not ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Hidden
        My.Settings.cvSize = Not ugTitles.DisplayLayout.Bands(0).Columns("Size").Hidden
        My.Settings.cvFullPath = Not ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Hidden

        My.Settings.FontSize = ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints

        ' Up to three sort levels are saved in order. An unused level gets an empty key, and
        ' LoadFormSettings skips empty keys, so the indicator left with it has no effect.
        If ugTitles.DisplayLayout.Bands(0).SortedColumns.Count > 0 Then
            My.Settings.SortedColumn1 = ugTitles.DisplayLayout.Bands(0).SortedColumns(0).Key
            My.Settings.SortedColumn1Indicator = ugTitles.DisplayLayout.Bands(0).SortedColumns(0).SortIndicator
        Else
            My.Settings.SortedColumn1 = ""
        End If

        If ugTitles.DisplayLayout.Bands(0).SortedColumns.Count > 1 Then
            My.Settings.SortedColumn2 = ugTitles.DisplayLayout.Bands(0).SortedColumns(1).Key
            My.Settings.SortedColumn2Indicator = ugTitles.DisplayLayout.Bands(0).SortedColumns(1).SortIndicator
        Else
            My.Settings.SortedColumn2 = ""
        End If

        If ugTitles.DisplayLayout.Bands(0).SortedColumns.Count > 2 Then
            My.Settings.SortedColumn3 = ugTitles.DisplayLayout.Bands(0).SortedColumns(2).Key
            My.Settings.SortedColumn3Indicator = ugTitles.DisplayLayout.Bands(0).SortedColumns(2).SortIndicator
        Else
            My.Settings.SortedColumn3 = ""
        End If


    End Sub
    ''' <summary>
    ''' Restores what SaveFormSettings stored: window state and bounds, column widths, visibility
    ''' and order, font size, and sort order. The grid must already hold all nine columns, because
    ''' each is looked up by key. The saved bounds are applied whether or not the window opens
    ''' maximized.
    ''' </summary>
    Public Sub LoadFormSettings()

        Dim iFontSize As Single

        If My.Settings.WindowMaximized Then
            Me.WindowState = FormWindowState.Maximized
        Else
            Me.WindowState = FormWindowState.Normal

        End If

        Me.Height = My.Settings.WindowHeight
        Me.Width = My.Settings.WindowWidth
        Me.Left = My.Settings.WindowLeft
        Me.Top = My.Settings.WindowTop

        ugTitles.DisplayLayout.Bands(0).Columns("CP").Width = My.Settings.cwCP
        ugTitles.DisplayLayout.Bands(0).Columns("FileName").Width = My.Settings.cwFileName
        ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Width = My.Settings.cwDiscID
        ugTitles.DisplayLayout.Bands(0).Columns("Artist").Width = My.Settings.cwArtist
        ugTitles.DisplayLayout.Bands(0).Columns("Title").Width = My.Settings.cwTitle
        ugTitles.DisplayLayout.Bands(0).Columns("FileType").Width = My.Settings.cwFileType
        ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Width = My.Settings.cwTitleFormat
        ugTitles.DisplayLayout.Bands(0).Columns("Size").Width = My.Settings.cwSize
        ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Width = My.Settings.cwFullPath

        ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden = Not My.Settings.cvCP
        ugTitles.DisplayLayout.Bands(0).Columns("FileName").Hidden = Not My.Settings.cvFileName
        ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Hidden = Not My.Settings.cvDiscID
        ugTitles.DisplayLayout.Bands(0).Columns("Artist").Hidden = Not My.Settings.cvArtist
        ugTitles.DisplayLayout.Bands(0).Columns("Title").Hidden = Not My.Settings.cvTitle
        ugTitles.DisplayLayout.Bands(0).Columns("FileType").Hidden = Not My.Settings.cvFileType
        ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Hidden = Not My.Settings.cvTitleFormat
        ugTitles.DisplayLayout.Bands(0).Columns("Size").Hidden = Not My.Settings.cvSize
        ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Hidden = Not My.Settings.cvFullPath

        ' The View menu checks are set from the same settings, so they match the columns that are
        ' hidden.
        menuViewCP.Checked = My.Settings.cvCP
        menuViewFileName.Checked = My.Settings.cvFileName
        menuViewDiscID.Checked = My.Settings.cvDiscID
        menuViewArtist.Checked = My.Settings.cvArtist
        menuViewTitle.Checked = My.Settings.cvTitle
        menuViewFileType.Checked = My.Settings.cvFileType
        menuViewTitleFormat.Checked = My.Settings.cvTitleFormat
        menuViewSize.Checked = My.Settings.cvSize
        menuViewFullPath.Checked = My.Settings.cvFullPath

        ' Positions are assigned in ascending order. A column stored at 0 is placed before one
        ' stored at 1, and so on, so each later assignment lands in the right slot. For example,
        ' ciArtist = 0 and ciTitle = 1 put Artist first and Title second. A stored position
        ' outside 0 to 8 is never applied, and that column keeps its current place.
        For X = 0 To 8
            If My.Settings.ciCP = X Then ugTitles.DisplayLayout.Bands(0).Columns("CP").Header.VisiblePosition = X
            If My.Settings.ciFileName = X Then ugTitles.DisplayLayout.Bands(0).Columns("FileName").Header.VisiblePosition = X
            If My.Settings.ciDiscID = X Then ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Header.VisiblePosition = X
            If My.Settings.ciArtist = X Then ugTitles.DisplayLayout.Bands(0).Columns("Artist").Header.VisiblePosition = X
            If My.Settings.ciTitle = X Then ugTitles.DisplayLayout.Bands(0).Columns("Title").Header.VisiblePosition = X
            If My.Settings.ciFileType = X Then ugTitles.DisplayLayout.Bands(0).Columns("FileType").Header.VisiblePosition = X
            If My.Settings.ciTitleFormat = X Then ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Header.VisiblePosition = X
            If My.Settings.ciSize = X Then ugTitles.DisplayLayout.Bands(0).Columns("Size").Header.VisiblePosition = X
            If My.Settings.ciFullPath = X Then ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Header.VisiblePosition = X
        Next

        'FontSize
        iFontSize = My.Settings.FontSize

        ' Only 6, 7, 8, 10 and 12 points match a menu item.
        If iFontSize = 12 Then
            menuFontSize12.Checked = True
            menuFontSize10.Checked = False
            menuFontSize8.Checked = False
            menuFontSize7.Checked = False
            menuFontSize6.Checked = False

        ElseIf iFontSize = 10 Then
            menuFontSize12.Checked = False
            menuFontSize10.Checked = True
            menuFontSize8.Checked = False
            menuFontSize7.Checked = False
            menuFontSize6.Checked = False

        ElseIf iFontSize = 8 Then
            menuFontSize12.Checked = False
            menuFontSize10.Checked = False
            menuFontSize8.Checked = True
            menuFontSize7.Checked = False
            menuFontSize6.Checked = False

        ElseIf iFontSize = 7 Then
            menuFontSize12.Checked = False
            menuFontSize10.Checked = False
            menuFontSize8.Checked = False
            menuFontSize7.Checked = True
            menuFontSize6.Checked = False

        ElseIf iFontSize = 6 Then
            menuFontSize12.Checked = False
            menuFontSize10.Checked = False
            menuFontSize8.Checked = False
            menuFontSize7.Checked = False
            menuFontSize6.Checked = True

        Else
            ' Any other stored size, such as 9, falls back to 8. The setting is rewritten to 8
            ' before ChangeFontSize reads it.
            menuFontSize12.Checked = False
            menuFontSize10.Checked = False
            menuFontSize8.Checked = True
            menuFontSize7.Checked = False
            menuFontSize6.Checked = False

            My.Settings.FontSize = 8
        End If
        ChangeFontSize()

        'Sort the grid
        ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()

        If My.Settings.SortedColumn1 <> "" Then _
            ugTitles.DisplayLayout.Bands(0).Columns(My.Settings.SortedColumn1).SortIndicator = My.Settings.SortedColumn1Indicator

        If My.Settings.SortedColumn2 <> "" Then _
            ugTitles.DisplayLayout.Bands(0).Columns(My.Settings.SortedColumn2).SortIndicator = My.Settings.SortedColumn2Indicator

        If My.Settings.SortedColumn3 <> "" Then _
            ugTitles.DisplayLayout.Bands(0).Columns(My.Settings.SortedColumn3).SortIndicator = My.Settings.SortedColumn3Indicator


    End Sub
    ''' <summary>
    ''' Applies My.Settings.FontSize to the grid's cells and headers. The search controls get one
    ''' point more, and the search box gets one and a half times the size. For example, a size of 8
    ''' gives 9-point search buttons and a 12-point Arial search box.
    ''' </summary>
    Friend Sub ChangeFontSize()

        ulSearch.Appearance.FontData.SizeInPoints = My.Settings.FontSize + 1
        cmdArtistSearchOnly.Appearance.FontData.SizeInPoints = My.Settings.FontSize + 1
        cmdTitleSearchOnly.Appearance.FontData.SizeInPoints = My.Settings.FontSize + 1
        cmdDiscIDSearchOnly.Appearance.FontData.SizeInPoints = My.Settings.FontSize + 1
        txtSearch.Font = New Font("Arial", My.Settings.FontSize * 1.5) 'allow room for undercuts

        ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints = My.Settings.FontSize

        ugTitles.DisplayLayout.Override.HeaderAppearance.FontData.SizeInPoints = My.Settings.FontSize

    End Sub
#End Region 'Setting

#Region " Edit Mode "

    ''' <summary>
    ''' Edit mode allows extended multi-row selection and Select All. Hosting mode uses
    ''' ExtendedAutoDrag so rows can be dragged out. It also disables the Select All menu item.
    ''' </summary>
    Private Sub ModeChange()
        If My.Settings.EditMode Then
            menuMode.Image = menuEditMode.Image
            menuEditMode.Checked = True
            menuKJMode.Checked = False
            cmSelectAll.Enabled = True
            ugTitles.DisplayLayout.Override.SelectTypeRow = SelectType.Extended

        Else
            menuMode.Image = menuKJMode.Image
            menuEditMode.Checked = False
            menuKJMode.Checked = True
            ' When leaving edit mode with several rows selected, the selection collapses to the
            ' active row.
            If ugTitles.Selected.Rows.Count > 1 Then

                ugTitles.Selected.Rows.Clear()

                ugTitles.ActiveRow.Selected = True

            End If
            cmSelectAll.Enabled = False
            ugTitles.DisplayLayout.Override.SelectTypeRow = SelectType.ExtendedAutoDrag

        End If

    End Sub
#End Region 'Edit Mode

#Region " Toolbar "

    ''' <summary>
    ''' Focus goes back to the grid after any toolbar click, so arrow keys and the form's shortcuts
    ''' act on the grid rows.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        'When Toolbar item is clicked set focus to ugTitles 
        ugTitles.Focus()
    End Sub
    Private Sub menuOpenFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuOpenFolder.Click

        ImportTitles()

    End Sub
    ''' <summary>
    ''' Only the CP item's check is re-synced here from the grid; the other View checks are set in
    ''' LoadFormSettings.
    ''' </summary>
    Private Sub menuViewGrid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuViewGrid.Click
        menuViewCP.Checked = Not ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden

    End Sub
    ''' <summary>
    ''' Clearing first and then adding Artist before Title makes Artist the primary sort, with Title
    ''' breaking ties between songs by the same artist.
    ''' </summary>
    Private Sub cmSortAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSortAT.Click
        ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
        ugTitles.DisplayLayout.Bands(0).Columns("Artist").SortIndicator = SortIndicator.Ascending
        ugTitles.DisplayLayout.Bands(0).Columns("Title").SortIndicator = SortIndicator.Ascending


    End Sub
    ''' <summary>
    ''' The same as the artist sort with the order reversed: Title is the primary sort, and Artist
    ''' orders songs that share a title.
    ''' </summary>
    Private Sub cmSortTA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSortTA.Click
        ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
        ugTitles.DisplayLayout.Bands(0).Columns("Title").SortIndicator = SortIndicator.Ascending
        ugTitles.DisplayLayout.Bands(0).Columns("Artist").SortIndicator = SortIndicator.Ascending

    End Sub
#End Region 'Toolbar


End Class 'frmMAIN
