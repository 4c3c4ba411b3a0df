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

End Class
