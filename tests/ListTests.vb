Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid

''' <summary>
''' The list in the main window: the search box and its field buttons, the duplicate finder,
''' the sorts, the View menu, edit and hosting mode, and the layout kept from one start to the next.
''' </summary>
Public Class ListTests

    Private Const WM_KEYDOWN As Integer = &H100, WM_CHAR As Integer = &H102
    Private Const WM_LBUTTONDOWN As Integer = &H201, WM_LBUTTONUP As Integer = &H202

    Private Shared Sub AddSong(ByVal DiscID As String, ByVal Artist As String, ByVal Title As String)
        Dim Row As dsFiles.FilesRow = modMain.dtFiles.NewFilesRow
        Row.FileName = DiscID & " - " & Artist & " - " & Title
        Row.FullPath = "\songs\" & Row.FileName & ".mp3"
        Row.DiscID = DiscID
        Row.Artist = Artist
        Row.Title = Title
        Row.FileType = "MP3"
        Row.TitleFormat = "DiscID - Artist - Title"
        Row.Size = 1
        Row.iFileType = FileTypes.MP3
        Row.iTitleFormat = 0
        Row.CP = False
        modMain.dtFiles.AddFilesRow(Row)
    End Sub

    ''' <summary>A fresh program state with these songs (DiscID, Artist, Title each), and the main window.</summary>
    Private Shared Function OpenWith(ByVal ParamArray Songs()() As String) As frmMAIN
        TestSupport.NewProgramState()
        For Each Song As String() In Songs
            AddSong(Song(0), Song(1), Song(2))
        Next
        Return TestSupport.OpenMain()
    End Function

    ''' <summary>A window message handed to the control's window procedure, as the message loop does.</summary>
    Private Shared Sub Deliver(ByVal Target As Control, ByVal Msg As Integer, ByVal WParam As Integer, ByVal LParam As Integer)
        Dim M As Message = Message.Create(Target.Handle, Msg, New IntPtr(WParam), New IntPtr(LParam))
        GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Target, New Object() {M})
        Application.DoEvents()
    End Sub

    ''' <summary>A key pressed in the control that has the focus: its key-down message, then the
    ''' character it types, if it types one. The form sees the key first (KeyPreview).</summary>
    Private Shared Sub Press(ByVal Target As Control, ByVal Key As Keys, Optional ByVal Typed As Integer = 0)
        Deliver(Target, WM_KEYDOWN, Key, 0)
        If Typed <> 0 Then Deliver(Target, WM_CHAR, Typed, 0)
    End Sub

    Private Shared Sub Type(ByVal Target As Control, ByVal Text As String)
        For Each C As Char In Text
            Deliver(Target, WM_CHAR, AscW(C), 0)
        Next
    End Sub

    ''' <summary>A left click at a point of the control (the middle if none is given).</summary>
    Private Shared Sub ClickOn(ByVal Target As Control, Optional ByVal At As Drawing.Point? = Nothing)
        Dim P As Drawing.Point = If(At, New Drawing.Point(Target.Width \ 2, Target.Height \ 2))
        Deliver(Target, WM_LBUTTONDOWN, 1, P.Y << 16 Or P.X)
        Deliver(Target, WM_LBUTTONUP, 0, P.Y << 16 Or P.X)
    End Sub

    ''' <summary>The DataGridView the grid stand-in shows its rows in: what the keys and the mouse reach.</summary>
    Private Shared Function ListView(ByVal Main As frmMAIN) As DataGridView
        Return Main.ugTitles.Controls.OfType(Of DataGridView)().Single()
    End Function

    ''' <summary>The rows in display order, one column's values.</summary>
    Private Shared Function Shown(ByVal Main As frmMAIN, ByVal Column As String) As String()
        Return Enumerable.Range(0, Main.ugTitles.Rows.Count).Select(Function(I) CStr(Main.ugTitles.Rows(I).Cells(Column).Value)).ToArray()
    End Function

    ''' <summary>Whether the cell (row -1: the header) shows anything inside its borders but its back colour.</summary>
    Private Shared Function DrawsText(ByVal View As DataGridView, ByVal Column As String, ByVal Row As Integer) As Boolean
        Dim Cell As Drawing.Rectangle = View.GetCellDisplayRectangle(View.Columns(Column).Index, Row, False)
        Using Shot As New Drawing.Bitmap(View.Width, View.Height)
            View.DrawToBitmap(Shot, New Drawing.Rectangle(0, 0, View.Width, View.Height))
            Dim Back As Drawing.Color = Shot.GetPixel(Cell.Left + 1, Cell.Top + 1)
            Return Enumerable.Range(Cell.Left + 2, Cell.Width - 4).Any(Function(X) Enumerable.Range(Cell.Top + 2, Cell.Height - 4).Any(Function(Y) Shot.GetPixel(X, Y) <> Back))
        End Using
    End Function

    Private Shared Function Totals(ByVal Main As frmMAIN) As String
        Return Main.lblTotal.Text & ", " & Main.lblVisible.Text & ", " & Main.lblSelected.Text
    End Function

    Private Shared ReadOnly GridColumns As String() = {"CP", "FileName", "DiscID", "Artist", "Title", "FileType", "TitleFormat", "Size", "FullPath"}

    ''' <summary>The band's columns in their visible order.</summary>
    Private Shared Function ColumnOrder(ByVal Main As frmMAIN) As String()
        Return GridColumns.OrderBy(Function(C) Main.ugTitles.DisplayLayout.Bands(0).Columns(C).Header.VisiblePosition).ToArray()
    End Function

    <Fact>
    Public Sub Search_TypedWordsAndEnterFilterTheList_TheButtonsSearchOneField_EscapeShowsAllAgain()
        Dim Main As frmMAIN = OpenWith({"SC1001", "ABBA", "Waterloo"}, {"SC1002", "Spandau Ballet", "Gold"},
                                       {"GOLD01", "Queen", "Don't Stop Me Now"}, {"PH2001", "Goldfrapp", "Ooh La La"})
        Main.txtSearch.Focus()

        Type(Main.txtSearch, "gold")
        Press(Main.txtSearch, Keys.Enter, 13)
        Assert.Equal({"GOLD01", "PH2001", "SC1002"}, Shown(Main, "DiscID").OrderBy(Function(D) D))
        Assert.Equal("Total: 4, Visible: 3, Selected: 0", Totals(Main))

        ClickOn(Main.cmdTitleSearchOnly)
        Assert.Equal({"Gold"}, Shown(Main, "Title"))
        ClickOn(Main.cmdArtistSearchOnly)
        Assert.Equal({"Goldfrapp"}, Shown(Main, "Artist"))
        ClickOn(Main.cmdDiscIDSearchOnly)
        Assert.Equal({"GOLD01"}, Shown(Main, "DiscID"))

        Main.txtSearch.Clear()
        Type(Main.txtSearch, "abba water")
        Press(Main.txtSearch, Keys.Enter, 13)
        Assert.Equal({"SC1001"}, Shown(Main, "DiscID"))

        Main.txtSearch.Clear()
        Type(Main.txtSearch, "don't")
        Press(Main.txtSearch, Keys.Enter, 13)
        Assert.Equal({"GOLD01"}, Shown(Main, "DiscID"))
        Main.ugTitles.Rows(0).Selected = True
        Assert.Equal("Total: 4, Visible: 1, Selected: 1", Totals(Main))

        Press(Main.txtSearch, Keys.Escape, 27)
        Assert.Equal("", Main.txtSearch.Text)
        Assert.Equal("Total: 4, Visible: 4, Selected: 0", Totals(Main))
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub SearchFilter_EveryWordMustMatchInOneOfTheChosenFields_QuotesDoubled_EmptyBoxClears()
        Dim Main As frmMAIN = OpenWith({"SC1001", "ABBA", "Waterloo"}, {"SC1002", "ABBA", "Gold"})
        Main.txtSearch.Text = "abba gold"
        Press(Main.txtSearch, Keys.Enter, 13)
        Assert.Equal("(Title LIKE '%abba%' OR Artist LIKE '%abba%' OR DiscID LIKE '%abba%') AND (Title LIKE '%gold%' OR Artist LIKE '%gold%' OR DiscID LIKE '%gold%')", Main.MediaSearchString)
        Assert.Equal({"SC1002"}, Shown(Main, "DiscID"))
        ClickOn(Main.cmdArtistSearchOnly)
        Assert.Equal("(Artist LIKE '%abba%') AND (Artist LIKE '%gold%')", Main.MediaSearchString)
        Assert.Empty(Shown(Main, "DiscID"))

        Main.txtSearch.Text = "it's"
        ClickOn(Main.cmdTitleSearchOnly)
        Assert.Equal("Title LIKE '%it''s%'", Main.MediaSearchString)
        Main.txtSearch.Text = "1001"
        ClickOn(Main.cmdDiscIDSearchOnly)
        Assert.Equal("DiscID LIKE '%1001%'", Main.MediaSearchString)
        Assert.Equal({"SC1001"}, Shown(Main, "DiscID"))

        ' A single space, or an empty box, shows every row.
        Main.txtSearch.Text = " "
        Press(Main.txtSearch, Keys.Enter, 13)
        Assert.Equal("", Main.MediaSearchString)
        Assert.Equal(2, Main.ugTitles.Rows.Count)

        ' From the list, Escape goes in two steps: the first empties the box, the next clears the filter.
        Main.txtSearch.Text = "water"
        Press(Main.txtSearch, Keys.Enter, 13)
        Assert.Equal(1, Main.ugTitles.Rows.Count)
        Press(ListView(Main), Keys.Escape)
        Assert.Equal("", Main.txtSearch.Text)
        Assert.Equal(1, Main.ugTitles.Rows.Count)
        Press(ListView(Main), Keys.Escape)
        Assert.Equal(2, Main.ugTitles.Rows.Count)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub DuplicateFinder_F3ShowsOnlyTheDuplicateRows_StopSearchShowsEveryRowAgain()
        Dim Main As frmMAIN = OpenWith({"SC01", "ABBA", "Waterloo"}, {"PH01", "Cher", "Believe"}, {"SC02", "ABBA", "Waterloo"}, {"SC03", "Toto", "Africa"})
        TestSupport.Answer(TestSupport.Pressing("OK"))
        Press(ListView(Main), Keys.F3)
        Assert.Equal({"Duplicate Finder"}, TestSupport.Shown)
        Assert.Equal({"SC01", "SC02"}, Shown(Main, "DiscID"))
        Assert.Equal("Total: 4, Visible: 2, Selected: 0", Totals(Main))
        Assert.True(Main.menuStopSearch.Visible)

        Main.menuStopSearch.PerformClick()
        Assert.Equal("Total: 4, Visible: 4, Selected: 0", Totals(Main))
        Assert.False(Main.menuStopSearch.Visible)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub DuplicateScan_ComparesEachRowWithTheRowsBesideIt_FirstMiddleAndLast_TheSecondKindAlsoByDiscMaker()
        ' In Artist, Title, DiscID order: a pair at the top, a pair in the middle from two makers,
        ' and a pair at the bottom, with single songs between.
        Dim Main As frmMAIN = OpenWith({"PH04", "Enya", "Orinoco Flow"}, {"SC03", "Cher", "Believe"}, {"SC01", "ABBA", "Waterloo"},
                                       {"PH01", "Blondie", "Call Me"}, {"PH02", "Cher", "Believe"}, {"SC04", "Dido", "Thank You"},
                                       {"PH03", "Enya", "Orinoco Flow"}, {"SC02", "ABBA", "Waterloo"})
        ' A search in force is dropped first, so the scan covers every row.
        Main.txtSearch.Text = "waterloo"
        Press(Main.txtSearch, Keys.Enter, 13)
        TestSupport.Answer(TestSupport.Pressing("OK"))
        Main.menuSearchFilter.PerformClick()
        Assert.Equal({"SC01", "SC02", "PH02", "SC03", "PH03", "PH04"}, Shown(Main, "DiscID"))
        Assert.Equal("", Main.txtSearch.Text)

        TestSupport.Answer(Sub(F)
                               DirectCast(F, frmSearchFilter).rbDDup.Checked = True
                               TestSupport.Click(F, "OK")
                           End Sub)
        Main.menuSearchFilter.PerformClick()
        Assert.Equal({"SC01", "SC02", "PH03", "PH04"}, Shown(Main, "DiscID"))
        Assert.Equal("Total: 8, Visible: 4, Selected: 0", Totals(Main))
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub DuplicateFinder_RefusesWhenNothingIsLoaded_CancelLeavesTheList()
        Dim Main As frmMAIN = OpenWith()
        ' OK is pressed once the answer is given: the message box it opens is answered in turn.
        TestSupport.Answer(Sub(F) F.BeginInvoke(Sub() TestSupport.Click(F, "OK")), TestSupport.Pressing("OK"), TestSupport.Pressing("Cancel"))
        Main.menuSearchFilter.PerformClick()
        Assert.Equal({"Duplicate Finder", "Error: No files loaded.  Import files first.", "Duplicate Finder"}, TestSupport.Shown)
        Assert.False(Main.menuStopSearch.Visible)
        Assert.Equal("Total: 0, Visible: 0, Selected: 0", Totals(Main))
        TestSupport.CloseMain()
    End Sub

    ''' <summary>The middle of a column's header in the DataGridView.</summary>
    Private Shared Function HeaderOf(ByVal Main As frmMAIN, ByVal Column As String) As Drawing.Point
        Dim R As Drawing.Rectangle = ListView(Main).GetCellDisplayRectangle(ListView(Main).Columns(Column).Index, -1, False)
        Return New Drawing.Point(R.X + R.Width \ 2, R.Y + R.Height \ 2)
    End Function

    ''' <summary>A point on a row of the DataGridView.</summary>
    Private Shared Function RowAt(ByVal Main As frmMAIN, ByVal Index As Integer) As Drawing.Point
        Dim R As Drawing.Rectangle = ListView(Main).GetRowDisplayRectangle(Index, False)
        Return New Drawing.Point(R.X + 40, R.Y + R.Height \ 2)
    End Function

    Private Shared Function SortedBy(ByVal Main As frmMAIN) As String()
        Dim Sorted As SortedColumnsCollection = Main.ugTitles.DisplayLayout.Bands(0).SortedColumns
        Return Enumerable.Range(0, Sorted.Count).Select(Function(I) Sorted(I).Key & If(Sorted(I).SortIndicator = SortIndicator.Descending, " desc", "")).ToArray()
    End Function

    <Fact>
    Public Sub Sorting_AHeaderClickSortsByThatColumn_TheSortMenuSortsByTwoOrThreeColumns()
        Dim Main As frmMAIN = OpenWith({"SC02", "Cher", "Believe"}, {"PH01", "ABBA", "Waterloo"}, {"SC01", "ABBA", "Waterloo"},
                                       {"AA01", "ABBA", "Chiquitita"}, {"ZZ01", "Blondie", "Believe"})
        ClickOn(ListView(Main), HeaderOf(Main, "DiscID"))
        Assert.Equal({"DiscID"}, SortedBy(Main))
        Assert.Equal({"AA01", "PH01", "SC01", "SC02", "ZZ01"}, Shown(Main, "DiscID"))
        ClickOn(ListView(Main), HeaderOf(Main, "DiscID"))
        Assert.Equal({"ZZ01", "SC02", "SC01", "PH01", "AA01"}, Shown(Main, "DiscID"))

        ' Rows alike in the sorted columns keep their order: SC01 stays before PH01 until DiscID sorts too.
        Main.cmSortAT.PerformClick()
        Assert.Equal({"Artist", "Title"}, SortedBy(Main))
        Assert.Equal({"AA01", "SC01", "PH01", "ZZ01", "SC02"}, Shown(Main, "DiscID"))
        Main.cmSortATD.PerformClick()
        Assert.Equal({"Artist", "Title", "DiscID"}, SortedBy(Main))
        Assert.Equal({"AA01", "PH01", "SC01", "ZZ01", "SC02"}, Shown(Main, "DiscID"))
        Main.cmSortD.PerformClick()
        Assert.Equal({"DiscID"}, SortedBy(Main))
        Assert.Equal({"AA01", "PH01", "SC01", "SC02", "ZZ01"}, Shown(Main, "DiscID"))
        Main.cmSortTA.PerformClick()
        Assert.Equal({"Title", "Artist"}, SortedBy(Main))
        Assert.Equal({"ZZ01", "SC02", "AA01", "PH01", "SC01"}, Shown(Main, "DiscID"))
        Main.cmSortTAD.PerformClick()
        Assert.Equal({"Title", "Artist", "DiscID"}, SortedBy(Main))
        Assert.Equal({"ZZ01", "SC02", "AA01", "PH01", "SC01"}, Shown(Main, "DiscID"))
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub View_EachColumnHidesAndShowsAgain_FiveFontSizes_DefaultGridSettingsPutTheGridBack()
        Dim Main As frmMAIN = OpenWith({"SC01", "ABBA", "Waterloo"})
        Dim Band As UltraGridBand = Main.ugTitles.DisplayLayout.Bands(0)
        Dim Items As ToolStripMenuItem() = {Main.menuViewCP, Main.menuViewFileName, Main.menuViewDiscID, Main.menuViewArtist, Main.menuViewTitle,
                                            Main.menuViewFileType, Main.menuViewTitleFormat, Main.menuViewSize, Main.menuViewFullPath}
        For I As Integer = 0 To 8
            Items(I).PerformClick()
            Assert.True(Band.Columns(GridColumns(I)).Hidden, GridColumns(I))
            Assert.False(ListView(Main).Columns(GridColumns(I)).Visible)
            Items(I).PerformClick()
            Assert.False(Band.Columns(GridColumns(I)).Hidden, GridColumns(I))
            Assert.True(Items(I).Checked)
        Next

        Dim Sizes As ToolStripMenuItem() = {Main.menuFontSize12, Main.menuFontSize10, Main.menuFontSize8, Main.menuFontSize7, Main.menuFontSize6}
        For Each Size As Integer In {12, 10, 8, 7, 6}
            Dim Item As ToolStripMenuItem = Sizes.Single(Function(S) S.Text.StartsWith(Size.ToString))
            Item.PerformClick()
            Assert.Equal(Size, Main.ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints)
            Assert.Equal(Size, Main.ugTitles.DisplayLayout.Override.HeaderAppearance.FontData.SizeInPoints)
            Assert.Equal(Size + 1, Main.cmdArtistSearchOnly.Appearance.FontData.SizeInPoints)
            Assert.Equal(Size * 1.5F, Main.txtSearch.Font.SizeInPoints)
            Assert.Equal({Item}, Sizes.Where(Function(S) S.Checked))
            Assert.True(DrawsText(ListView(Main), "FileName", -1), Size & " pt header")
            Assert.True(DrawsText(ListView(Main), "FileName", 0), Size & " pt row")
        Next

        ListView(Main).Columns("Artist").Width = 321
        ListView(Main).Columns("FullPath").DisplayIndex = 0
        Main.menuViewTitle.PerformClick()
        Main.menuKJMode.PerformClick()
        Main.menuGridDefaultSettings.PerformClick()
        Assert.Equal(200, Band.Columns("Artist").Width)
        Assert.Equal(GridColumns, ColumnOrder(Main))
        Assert.False(Band.Columns("Title").Hidden)
        Assert.True(Main.menuViewTitle.Checked)
        Assert.Equal(8, Main.ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints)
        Assert.True(Main.menuFontSize8.Checked)
        Assert.True(Main.menuEditMode.Checked)
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Modes_EditModeSelectsAll_HostingModeKeepsTheActiveRowAndHasNoSelectAll()
        Dim Main As frmMAIN = OpenWith({"SC01", "ABBA", "Waterloo"}, {"SC02", "Cher", "Believe"}, {"SC03", "Toto", "Africa"})
        Assert.True(Main.menuEditMode.Checked)
        Assert.Equal(SelectType.Extended, Main.ugTitles.DisplayLayout.Override.SelectTypeRow)
        Main.cmSelectAll.PerformClick()
        Assert.Equal("Total: 3, Visible: 3, Selected: 3", Totals(Main))

        ' Rows selected by Select All alone: the first of them is the active row.
        Main.menuKJMode.PerformClick()
        Assert.Equal({"SC01"}, Enumerable.Range(0, Main.ugTitles.Selected.Rows.Count).Select(Function(I) CStr(Main.ugTitles.Selected.Rows(I).Cells("DiscID").Value)))
        Assert.True(Main.menuKJMode.Checked)
        Assert.False(Main.menuEditMode.Checked)
        Assert.False(Main.cmSelectAll.Enabled)
        Assert.Equal(SelectType.ExtendedAutoDrag, Main.ugTitles.DisplayLayout.Override.SelectTypeRow)
        Assert.False(GARRONO.My.MySettings.Default.EditMode)

        Main.menuEditMode.PerformClick()
        Assert.True(Main.cmSelectAll.Enabled)
        Assert.Equal(SelectType.Extended, Main.ugTitles.DisplayLayout.Override.SelectTypeRow)
        ClickOn(ListView(Main), RowAt(Main, 2))
        ' Ctrl can't ride on a key message here (Mono reads it from the keyboard): the form's
        ' KeyDown, which KeyPreview gives it first, is raised as the key would raise it.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main, New Object() {New KeyEventArgs(Keys.Control Or Keys.A)})
        Assert.Equal("Total: 3, Visible: 3, Selected: 3", Totals(Main))
        Main.menuKJMode.PerformClick()
        Assert.Equal("Total: 3, Visible: 3, Selected: 1", Totals(Main))
        Assert.True(Main.ugTitles.Rows(2).Selected)
        TestSupport.CloseMain()
    End Sub

    ''' <summary>The enabled items of the context menu, as the Tools button shows it.</summary>
    Private Shared Function ToolsMenu(ByVal Main As frmMAIN) As String()
        Main.menuTools.PerformClick()
        Dim Enabled As String() = Main.cmPopUp.Items.OfType(Of ToolStripMenuItem).Where(Function(I) I.Enabled).Select(Function(I) I.Name).ToArray()
        Main.cmPopUp.Close()
        Return Enabled
    End Function

    <Fact>
    Public Sub ContextMenu_FollowsTheRowsAndTheSelection_PlayAndEditForOneRow_SelectAllInEditMode()
        Dim Main As frmMAIN = OpenWith()
        Dim All As String() = Main.cmPopUp.Items.OfType(Of ToolStripMenuItem).Select(Function(I) I.Name).ToArray()
        Assert.Empty(ToolsMenu(Main))
        AddSong("SC01", "ABBA", "Waterloo")
        AddSong("SC02", "Cher", "Believe")
        Assert.Equal({"cmSelectAll"}, ToolsMenu(Main))
        Main.ugTitles.Rows(0).Selected = True
        Assert.Equal(All, ToolsMenu(Main))
        Main.ugTitles.Rows(1).Selected = True
        Assert.Equal(All.Except({"cmPlay", "cmEdit"}), ToolsMenu(Main))
        Main.menuKJMode.PerformClick()
        Assert.Equal(All.Except({"cmSelectAll"}), ToolsMenu(Main))
        Main.ugTitles.Selected.Rows.Clear()
        Assert.Empty(ToolsMenu(Main))
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Layout_TheWindowAndTheColumnsAsLeftAtClose_ComeBackAtTheNextStart()
        Dim Main As frmMAIN = OpenWith({"SC01", "ABBA", "Waterloo"}, {"PH01", "Cher", "Believe"})
        Main.WindowState = FormWindowState.Normal
        Main.SetBounds(40, 30, 600, 400)
        ' A column's edge and a header dragged with the mouse.
        ListView(Main).Columns("Artist").Width = 150
        ListView(Main).Columns("Title").DisplayIndex = ListView(Main).Columns("FileName").DisplayIndex
        Main.menuViewSize.PerformClick()
        Main.menuFontSize10.PerformClick()
        Main.cmSortTAD.PerformClick()
        Dim Order As String() = ColumnOrder(Main)
        Assert.NotEqual(GridColumns, Order)
        TestSupport.CloseMain()

        GARRONO.My.MySettings.Default.Reload()
        Main = TestSupport.OpenMain()
        ' Mono centres the window after the form's Load, where the place is put back, so only the
        ' size comes back here; the place is in the saved settings.
        Assert.Equal({40, 30}, {GARRONO.My.MySettings.Default.WindowLeft, GARRONO.My.MySettings.Default.WindowTop})
        Assert.False(GARRONO.My.MySettings.Default.WindowMaximized)
        Assert.Equal(FormWindowState.Normal, Main.WindowState)
        Assert.Equal(New Drawing.Size(600, 400), Main.Size)
        Assert.Equal(150, Main.ugTitles.DisplayLayout.Bands(0).Columns("Artist").Width)
        Assert.Equal(Order, ColumnOrder(Main))
        Assert.True(Main.ugTitles.DisplayLayout.Bands(0).Columns("Size").Hidden)
        Assert.False(Main.menuViewSize.Checked)
        Assert.Equal(10, Main.ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints)
        Assert.True(Main.menuFontSize10.Checked)
        Assert.Equal({"Title", "Artist", "DiscID"}, SortedBy(Main))
        Assert.Equal({"PH01", "SC01"}, Shown(Main, "DiscID"))
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub Layout_AnOddFontSizeFallsBackTo8_ADescendingSortComesBack()
        TestSupport.NewProgramState()
        ' A size no menu item offers, as an old config file may give.
        GARRONO.My.MySettings.Default.FontSize = 9
        GARRONO.My.MySettings.Default.Save()
        Dim Main As frmMAIN = TestSupport.OpenMain()
        Assert.Equal(8, Main.ugTitles.DisplayLayout.Override.CellAppearance.FontData.SizeInPoints)
        Assert.True(Main.menuFontSize8.Checked)
        ClickOn(ListView(Main), HeaderOf(Main, "DiscID"))
        ClickOn(ListView(Main), HeaderOf(Main, "DiscID"))
        TestSupport.CloseMain()

        Main = TestSupport.OpenMain()
        Assert.Equal({"DiscID desc"}, SortedBy(Main))
        TestSupport.CloseMain()
    End Sub

    <Fact>
    Public Sub TheList_IsSavedAtCloseAndLoadedAtStart_OnlyWhenLicensedAndAskedFor()
        TestSupport.NewProgramState()
        AddSong("SC01", "ABBA", "Waterloo")
        AddSong("PH01", "Cher", "Believe")
        ' Asked for in an earlier run (the start reads the saved settings anew).
        GARRONO.My.MySettings.Default.AutoLoadAndSaveList = True
        GARRONO.My.MySettings.Default.Save()
        ' Unlicensed: nothing is written.
        TestSupport.OpenMain()
        TestSupport.CloseMain()
        Assert.False(File.Exists(modMain.ListXMLPath))

        ' Licensed: the stand-in licence server confirms no key, so the test sets the flag.
        TestSupport.OpenMain()
        modWebServices.Licensed = True
        TestSupport.CloseMain()
        Assert.True(File.Exists(modMain.ListXMLPath))

        ' Unlicensed, the list file is not read.
        modMain.dtFiles.Clear()
        Assert.Equal("Total: 0, Visible: 0, Selected: 0", Totals(TestSupport.OpenMain()))
        TestSupport.CloseMain()

        ' Licensed, it is: the flag is set once the start's key check has put it False (the
        ' layout, the search box's font with it, is applied after the check).
        Dim Main As frmMAIN = GARRONO.My.MyProject.Forms.frmMAIN
        AddHandler Main.txtSearch.FontChanged, Sub() modWebServices.Licensed = True
        TestSupport.OpenMain()
        Assert.Equal("Total: 2, Visible: 2, Selected: 0", Totals(Main))
        Assert.Equal({"Waterloo", "Believe"}, Shown(Main, "Title"))

        ' Licensed but not asked for: nothing is written.
        File.Delete(modMain.ListXMLPath)
        GARRONO.My.MySettings.Default.AutoLoadAndSaveList = False
        TestSupport.CloseMain()
        Assert.False(File.Exists(modMain.ListXMLPath))
    End Sub

End Class
