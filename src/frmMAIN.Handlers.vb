Option Explicit On

Imports System.Data.OleDb
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Partial Public Class frmMAIN

#Region " Constants / Variables "
	Friend MediaSearchString As String = ""
	Friend X As Long
	Friend Y As Long
#End Region

#Region " Sorting and Showing "
	''' <summary>
	''' The wait cursor set here before a sort is put back only by the MouseLeave handler below, so
	''' it stays until the mouse leaves the grid.
	''' </summary>
	Private Sub ugTitles_BeforeSortChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeSortChangeEventArgs) Handles ugTitles.BeforeSortChange
		Cursor = Cursors.WaitCursor
	End Sub
	Private Sub ugTitles_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugTitles.MouseLeave
		Cursor = Cursors.Default
	End Sub

	Private Sub cmSortATD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmSortATD.Click
		' Clearing the sorted columns first lets each SortIndicator assignment append its column
		' after the ones already set, so the assignment order is the sort priority: Artist, then
		' Title, then DiscID as the tie-breaker.
		ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
		ugTitles.DisplayLayout.Bands(0).Columns("Artist").SortIndicator = SortIndicator.Ascending
		ugTitles.DisplayLayout.Bands(0).Columns("Title").SortIndicator = SortIndicator.Ascending
		ugTitles.DisplayLayout.Bands(0).Columns("DiscID").SortIndicator = SortIndicator.Ascending
	End Sub

	Private Sub cmSortTAD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmSortTAD.Click
		ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
		' The same three columns as above, with Title as the primary key and Artist ahead of
		' DiscID.
		ugTitles.DisplayLayout.Bands(0).Columns("Title").SortIndicator = SortIndicator.Ascending
		ugTitles.DisplayLayout.Bands(0).Columns("Artist").SortIndicator = SortIndicator.Ascending
		ugTitles.DisplayLayout.Bands(0).Columns("DiscID").SortIndicator = SortIndicator.Ascending
	End Sub

	Private Sub cmSortD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmSortD.Click
		ugTitles.DisplayLayout.Bands(0).SortedColumns.Clear()
		' Sorting by DiscID alone; the Clear call drops any secondary keys left by the other two
		' sort commands.
		ugTitles.DisplayLayout.Bands(0).Columns("DiscID").SortIndicator = SortIndicator.Ascending
	End Sub

#End Region

#Region " Menu.Options Handlers "
	Private Sub menuEditMode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuEditMode.Click
		' The mode flag is stored in settings before ModeChange runs, and the key, drag,
		' double-click and context-menu handlers below read the same flag each time they fire.
		My.Settings.EditMode = True
		ModeChange()
	End Sub
	Private Sub menuKJMode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles menuKJMode.Click
		My.Settings.EditMode = False
		ModeChange()
	End Sub

	' The View menu
	Private Sub menuViewCP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewCP.Click
		' The sender is read late-bound as the clicked menu item, so each View entry hides its
		' column exactly when the item is unchecked; every View handler below follows this pattern
		' with its own column name.
		ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden = Not sender.checked
	End Sub
	Private Sub menuViewFileName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewFileName.Click
		ugTitles.DisplayLayout.Bands(0).Columns("FileName").Hidden = Not sender.checked
	End Sub
	Private Sub menuViewDiscID_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewDiscID.Click
		ugTitles.DisplayLayout.Bands(0).Columns("DiscID").Hidden = Not sender.checked
	End Sub
	Private Sub menuViewArtist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewArtist.Click
		ugTitles.DisplayLayout.Bands(0).Columns("Artist").Hidden = Not sender.checked
	End Sub
	Private Sub menuViewTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewTitle.Click
		ugTitles.DisplayLayout.Bands(0).Columns("Title").Hidden = Not sender.checked
	End Sub
	Private Sub menuViewFileType_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewFileType.Click
		ugTitles.DisplayLayout.Bands(0).Columns("FileType").Hidden = Not sender.checked
	End Sub
	Private Sub menuViewTitleFormat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewTitleFormat.Click
		ugTitles.DisplayLayout.Bands(0).Columns("TitleFormat").Hidden = Not sender.checked
	End Sub
	Private Sub menuViewSize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewSize.Click
		ugTitles.DisplayLayout.Bands(0).Columns("Size").Hidden = Not sender.checked
	End Sub
	Private Sub menuViewFullPath_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuViewFullPath.Click
		ugTitles.DisplayLayout.Bands(0).Columns("FullPath").Hidden = Not sender.checked
	End Sub

	Private Sub menuFontSize12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFontSize12.Click
		' The size is saved before ChangeFontSize is called, and the five size items are kept
		' mutually exclusive by hand, so a new size item must be added to every one of these
		' handlers.
		My.Settings.FontSize = 12
		ChangeFontSize()
		menuFontSize12.Checked = True
		menuFontSize10.Checked = False
		menuFontSize8.Checked = False
		menuFontSize7.Checked = False
		menuFontSize6.Checked = False
	End Sub
	Private Sub menuFontSize10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFontSize10.Click
		My.Settings.FontSize = 10
		ChangeFontSize()
		menuFontSize12.Checked = False
		menuFontSize10.Checked = True
		menuFontSize8.Checked = False
		menuFontSize7.Checked = False
		menuFontSize6.Checked = False
	End Sub
	Private Sub menuFontSize8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFontSize8.Click
		My.Settings.FontSize = 8
		ChangeFontSize()
		menuFontSize12.Checked = False
		menuFontSize10.Checked = False
		menuFontSize8.Checked = True
		menuFontSize7.Checked = False
		menuFontSize6.Checked = False
	End Sub
	Private Sub menuFontSize7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFontSize7.Click
		My.Settings.FontSize = 7
		ChangeFontSize()
		menuFontSize12.Checked = False
		menuFontSize10.Checked = False
		menuFontSize8.Checked = False
		menuFontSize7.Checked = True
		menuFontSize6.Checked = False
	End Sub
	Private Sub menuFontSize6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuFontSize6.Click
		My.Settings.FontSize = 6
		ChangeFontSize()
		menuFontSize12.Checked = False
		menuFontSize10.Checked = False
		menuFontSize8.Checked = False
		menuFontSize7.Checked = False
		menuFontSize6.Checked = True
	End Sub

	Private Sub menuGridDefaultSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuGridDefaultSettings.Click
		' A reset forces edit mode, applies the grid defaults, then reloads the form settings, in
		' that order.
		My.Settings.EditMode = True
		ModeChange()
		SetGridDefaults()
		LoadFormSettings()
	End Sub

	Private Sub menuSearchFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuSearchFilter.Click
		Dim SF As New frmSearchFilter
		' Cancelled is read only after the modal dialog has closed, so its value at that moment
		' decides whether DupeSearch runs.
		SF.ShowDialog(Me)
		If Not Cancelled Then DupeSearch()
	End Sub

	Private Sub menuStopSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuStopSearch.Click
		' Every search input is cleared here (the text box, the built filter string, the saved
		' search text and the three search flags) before ShowData redraws, so no earlier filter
		' survives.
		txtSearch.Text = ""
		MediaSearchString = ""
		sSearchText = ""
		bSearchOn = False
		bDupSearch = False
		bDDupSearch = False
		ShowData()
	End Sub

	Private Sub menuTools_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuTools.Click
		' Items are enabled or disabled for the current selection before the menu appears; the X
		' offset is the screen mouse position less 40 and the form's left edge, and Y 0 puts the
		' menu at the top of the grid.
		SetContextMenu()
		cmPopUp.Show(ugTitles, New Point(MousePosition.X - 40 - Left, 0))
	End Sub

	Private Sub menuiCroons_Click(sender As Object, e As System.EventArgs) Handles menuiCroons.Click
		' The page opens through the shell in the default browser.
		Shell("cmd /C start http://www.rensaTia.com", AppWinStyle.Hide)
	End Sub


	Private Sub menuOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuOptions.Click
		Dim OP As New frmOptions
		OP.ShowDialog(Me)
	End Sub

	Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdHelp.Click
		' The help page path is built from the folder the program started in, so the help folder
		' must sit beside the executable.
		ShellOpen(Application.StartupPath & "\help\index.htm")
	End Sub

	Private Sub cmdAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbout.Click
		Dim ABT As New frmAbout
		ABT.ShowDialog(Me)
	End Sub

	Private Sub cmdActivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdActivate.Click
		Dim ActivateWnd As New frmActivate
		ActivateWnd.ShowDialog(Me)
	End Sub


#End Region

#Region " Search "
	''' <summary>
	''' Builds MediaSearchString from the words in the search box and the chosen columns, then
	''' always calls ShowData, whether a filter was built or cleared.
	''' </summary>
	Friend Sub DoMediaSearch(ByVal SearchTitle As Boolean, ByVal SearchArtist As Boolean, ByVal SearchDiscID As Boolean)
		Dim sStrings() As String
		Dim I As Integer

		' A search box holding nothing or a single space, or a call with all three flags False,
		' clears the filter instead; the key handler uses the all-False call to reset the grid.
		If txtSearch.Text <> " " And txtSearch.Text <> "" And (SearchArtist Or SearchTitle Or SearchDiscID) Then
			MediaSearchString = ""
			' Single quotes are doubled so a word such as don't stays inside its quoted LIKE
			' literal as don''t, and LIKE's wildcards and brackets are bracketed so that "100%"
			' looks for "100[%]"; splitting on single spaces means a double space gives an empty
			' word and the pattern '%%'.
			sStrings = EscapeLikeText(txtSearch.Text).Split(CChar(" "))
			' Each word becomes one clause; searching "abba gold" on Title and Artist gives (Title
			' LIKE '%abba%' OR Artist LIKE '%abba%') AND (Title LIKE '%gold%' OR Artist LIKE
			' '%gold%'), so every word must match in some chosen column.
			For I = sStrings.GetLowerBound(0) To sStrings.GetUpperBound(0)
				' Parentheses are added only when there are two or more words, since a single word
				' needs no grouping against an AND.
				If sStrings.GetUpperBound(0) > 0 Then MediaSearchString &= "("
				If SearchTitle Then MediaSearchString &= "Title LIKE '%" & sStrings(I) & "%'"
				If SearchArtist Then
					' An OR is written only when a Title clause came before it, so an Artist-only
					' search starts with its LIKE clause.
					If SearchTitle Then MediaSearchString &= " OR "
					MediaSearchString &= "Artist LIKE '%" & sStrings(I) & "%'"
				End If
				If SearchDiscID Then
					' The same rule for DiscID: the joining OR appears only if a Title or Artist
					' clause is already in this word's group.
					If SearchTitle Or SearchArtist Then MediaSearchString &= " OR "
					MediaSearchString &= "DiscID LIKE '%" & sStrings(I) & "%'"
				End If
				If sStrings.GetUpperBound(0) > 0 Then MediaSearchString &= ")"
				' AND joins consecutive word groups and is skipped after the last word, so the
				' string never ends with a dangling operator.
				If sStrings.GetUpperBound(0) > 0 And I < sStrings.GetUpperBound(0) Then MediaSearchString &= " AND "
			Next
		Else
			MediaSearchString = ""
		End If

		ShowData()

	End Sub

#End Region

#Region " Events "
	Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
		Select Case e.KeyChar
			' Enter with text searches all three columns; Enter on an empty box goes through the
			' clearing branch of DoMediaSearch and shows the unfiltered grid.
			Case ChrW(Keys.Enter)
				If txtSearch.Text <> "" Then
					DoMediaSearch(True, True, True)
				Else
					DoMediaSearch(False, False, False)
				End If
				e.Handled = True
			' Escape works in two steps: the first press only empties the box, and a second press
			' on an empty box clears the filter.
			Case ChrW(Keys.Escape)
				If txtSearch.Text <> "" Then
					txtSearch.Text = ""
				Else
					DoMediaSearch(False, False, False)
				End If
				' Marking the key handled keeps the text box from processing Enter or Escape any
				' further.
				e.Handled = True
		End Select
	End Sub

	Private Sub cmdTitleSearchOnly_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdTitleSearchOnly.Click
		DoMediaSearch(True, False, False)
	End Sub

	Private Sub cmdArtistSearchOnly_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdArtistSearchOnly.Click
		DoMediaSearch(False, True, False)
	End Sub

	Private Sub cmdDiscIDSearchOnly_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDiscIDSearchOnly.Click
		DoMediaSearch(False, False, True)
	End Sub

	Private Sub ugTitles_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ugTitles.KeyDown
		' Edit mode maps keys to the edit, play, delete and bulk commands; the other mode exposes
		' only the two play actions, so nothing that changes files is reachable by keyboard there.
		If My.Settings.EditMode Then
			Select Case e.KeyCode
				' The handlers are called directly with the key event's arguments, which works
				' because they only accept a plain EventArgs.
				Case Keys.Enter : cmEdit_Click(sender, e)    ' Do Edit
				Case Keys.P, Keys.MediaPlayPause : cmPlay_Click(sender, e)    ' Play
				Case Keys.Delete : cmDelete_Click(sender, e)    ' Delete Row
				Case Keys.K : KJPlay()
				' S runs the same Title/Artist swap as the context menu entry, with the same
				' caption and operation code.
				Case Keys.S : ProcessFiles("Swapping Title and Artist...", FPTs.SwapAT)
				' F4 goes to RepeatCommand; the Play and Edit handlers set LastCommand, which
				' names the last command run.
				Case Keys.F4 : RepeatCommand(sender, e)
			End Select
		Else
			Select Case e.KeyCode
				Case Keys.Enter, Keys.P, Keys.MediaPlayPause : cmPlay_Click(sender, e)
				Case Keys.K : KJPlay()
			End Select
		End If
	End Sub

	Private Sub ugTitles_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugTitles.MouseEnter
		' Focus moves to the grid as soon as the mouse enters it, so the key shortcuts work
		' without a click first.
		ugTitles.Focus()
	End Sub

	' Determine if the right mouse button was clicked on the grid.  If not, the context menu will show up in the upper left corner of the (focused) form.
	Private Sub ugTitles_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ugTitles.MouseDown
		' The context menu is prepared only for a right press at least 14 pixels in from the
		' grid's right edge and at least 53 pixels below its top, both measured from the screen
		' mouse position less the form's position.
		If ugTitles.Width - (sender.mouseposition.x - Left) >= 14 Then
			If (MousePosition.Y - (ugTitles.Top + Top)) >= 53 Then
				If e.Button = Windows.Forms.MouseButtons.Right Then
					SetContextMenu()
				End If
			End If
		End If
	End Sub

	Private Sub ugTitles_SelectionDrag(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ugTitles.SelectionDrag
		' Dragging a selection only starts a drag-drop outside edit mode, and the one path from
		' AddToPlayFolder is offered as a file drop with the Link effect.
		If Not My.Settings.EditMode Then
			Dim files() As String = New String() {AddToPlayFolder("")}
			ugTitles.DoDragDrop(New DataObject(DataFormats.FileDrop, files), DragDropEffects.Link)
		End If
	End Sub

	Private Sub ugTitles_DoubleClickRow(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles ugTitles.DoubleClickRow
		' Double-clicking a row opens the edit dialog only in edit mode; in the other mode it does
		' nothing.
		If My.Settings.EditMode Then
			cmEdit_Click(sender, e)
		End If
	End Sub

	Private Sub ugTitles_AfterSelectChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.AfterSelectChangeEventArgs) Handles ugTitles.AfterSelectChange
		' Totals are recalculated on every selection change, so they always reflect the current
		' selection.
		DisplayTotals()
	End Sub


#End Region

#Region " Context Menus "

	Private Sub cmPlay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmPlay.Click
		' An empty path from AddToPlayFolder means nothing is played; otherwise the shell opens
		' the file with its associated program.
		Dim FullPath As String : FullPath = AddToPlayFolder("")
		If FullPath <> "" Then ShellOpen(FullPath)
		' LastCommand is set to Play whether or not a file was started, so F4 repeats Play either
		' way.
		LastCommand = FPTs.Play
	End Sub

	Private Sub cmEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmEdit.Click
		Dim NewName As String

		' The selected row's values are loaded into shared fields before the dialog opens; once it
		' closes, AssembleFileName builds the new name from TitleFormat, sArtist, sTitle and
		' sDiscID.
		GetRowValues(0, True)
		Dim EFW As New frmEditFile
		EFW.ShowDialog(Me)
		If Not Cancelled Then
			NewName = AssembleFileName(TitleFormat, sArtist, sTitle, sDiscID)
			' The row is saved back to the grid only when the file rename succeeds, so the grid
			' never shows a name the file on disk does not have.
			If RenameCurrentFile(NewName) Then
				SaveRowValues(0, True)
				If My.Settings.AutoWriteMP3IDTags And (FileType = FileTypes.MP3 Or FileType = FileTypes.MP3G) Then WriteMP3IDTag(sFilePath)
			Else
				MsgBox("There was a problem renaming the file.  Check the file and try again.", MsgBoxStyle.Critical, Title:="File Access Problem")
			End If
			' LastCommand becomes Edit after any confirmed dialog, including one whose rename
			' failed.
			LastCommand = FPTs.Edit
		End If
	End Sub

	Private Sub cmChangeArtist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmChangeArtist.Click
		' Each bulk command here hands ProcessFiles a progress caption and the FPTs code of the
		' operation; the handlers differ only in those two arguments.
		ProcessFiles("Renaming Artist Fields...", FPTs.ChangeArtist)
	End Sub

	Private Sub cmChangeTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmChangeTitle.Click
		ProcessFiles("Renaming Title Fields...", FPTs.ChangeTitle)
	End Sub

	Private Sub cmChangeDiscIDLeft1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmChangeDiscIDLeft1.Click
		' The three DiscID commands share one caption and are told apart only by their FPTs code.
		ProcessFiles("Changing DiscIDs...", FPTs.ChangeDiscID_1Dash)
	End Sub

	Private Sub cmChangeDiscIDLeft2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmChangeDiscIDLeft2.Click
		ProcessFiles("Changing DiscIDs...", FPTs.ChangeDiscID_2Dash)
	End Sub

	Private Sub cmChangeDiscIDEntire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmChangeDiscIDEntire.Click
		ProcessFiles("Changing DiscIDs...", FPTs.ChangeDiscID_Entire)
	End Sub

	Private Sub cmSwapDA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmSwapDA.Click
		ProcessFiles("Swapping DiscID and Artist...", FPTs.SwapAD)
	End Sub

	Private Sub cmSwapDT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmSwapDT.Click
		ProcessFiles("Swapping DiscID and Title...", FPTs.SwapTD)
	End Sub

	Private Sub cmSwapAT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmSwapAT.Click
		ProcessFiles("Swapping Title and Artist...", FPTs.SwapAT)
	End Sub

	Private Sub cmShiftLeft_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmShiftLeft.Click
		ProcessFiles("Shifting Fields Left...", FPTs.ShiftLeft)
	End Sub

	Private Sub cmShiftRight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmShiftRight.Click
		ProcessFiles("Shifting Fields Right...", FPTs.ShiftRight)
	End Sub

	Private Sub cmSplit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmSplit.Click
		ProcessFiles("Splitting Fields...", FPTs.SplitField)
	End Sub

	Private Sub cmMoveField_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmMoveField.Click
		ProcessFiles("Moving Fields...", FPTs.MoveField)
	End Sub

	Private Sub cmAppend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmAppend.Click
		ProcessFiles("Appending...", FPTs.AppendText)
	End Sub

	Private Sub cmCommaFlipArtistToStraight_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCommaFlipArtistToStraight.Click
		ProcessFiles("Comma Flipping Artists...", FPTs.CommaFlipArtistStraight)
	End Sub

	Private Sub cmCommaFlipArtistReverse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCommaFlipArtistReverse.Click
		ProcessFiles("Comma Flipping Artists...", FPTs.CommaFlipArtistReverse)
	End Sub

	Private Sub cmCommaTheAddToArtist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCommaTheAddToArtist.Click
		ProcessFiles("Adding ', The' To Artist", FPTs.CommaTheAddToArtist)
	End Sub

	Private Sub cmCommaTheAddToTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCommaTheAddToTitle.Click
		ProcessFiles("Adding ', The' To Title", FPTs.CommaTheAddToTitle)
	End Sub

	Private Sub cmCommaTheRemoveFromArtist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCommaTheRemoveFromArtist.Click
		ProcessFiles("Removing ', The' From Artist", FPTs.CommaTheDeleteFromArtist)
	End Sub

	Private Sub cmCommaTheRemoveFromTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCommaTheRemoveFromTitle.Click
		ProcessFiles("Removing ', The' From Title", FPTs.CommaTheDeleteFromTitle)
	End Sub

	Private Sub cmCommaAAddToArtist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCommaAAddToArtist.Click
		ProcessFiles("Adding ', A' To Artist", FPTs.CommaAAddToArtist)
	End Sub

	Private Sub cmCommaAAddToTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCommaAAddToTitle.Click
		ProcessFiles("Adding ', A' To Title", FPTs.CommaAAddToTitle)
	End Sub

	Private Sub cmCommaARemoveFromArtist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCommaARemoveFromArtist.Click
		ProcessFiles("Removing ', A' From Artist", FPTs.CommaADeleteFromArtist)
	End Sub

	Private Sub cmCommaARemoveFromTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCommaARemoveFromTitle.Click
		ProcessFiles("Removing ', A' From Title", FPTs.CommaADeleteFromTitle)
	End Sub

	Private Sub cmCorrectSingleDigitTracks_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCorrectSingleDigitTracks.Click
		ProcessFiles("Correcting Single Digit Tracks...", FPTs.CorrectSingleDigitTracks)
	End Sub

	Private Sub cmFolderNameExtract_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmFolderNameExtract.Click
		ProcessFiles("Extracting Folder Names...", FPTs.FolderNameExtract)
	End Sub

	Private Sub cmForceCapsArtist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmForceCapsArtist.Click
		' Artist, Title and Both each have their own operation code, though the three share a
		' caption.
		ProcessFiles("Forcing Auto-Caps...", FPTs.ForceCapsArtist)
	End Sub

	Private Sub cmForceCapsTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmForceCapsTitle.Click
		ProcessFiles("Forcing Auto-Caps...", FPTs.ForceCapsTitle)
	End Sub

	Private Sub cmForceCapsBoth_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmForceCapsBoth.Click
		ProcessFiles("Forcing Auto-Caps...", FPTs.ForceCapsBoth)
	End Sub

	Private Sub cmForceALLCAPSArtist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmForceALLCAPSArtist.Click
		ProcessFiles("Forcing ALL-CAPS...", FPTs.ForceALLCAPSArtist)
	End Sub

	Private Sub cmForceALLCAPSTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmForceALLCAPSTitle.Click
		ProcessFiles("Forcing ALL-CAPS...", FPTs.ForceALLCAPSTitle)
	End Sub

	Private Sub cmForceLowerCaseArtist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmForceLowerCaseArtist.Click
		ProcessFiles("Forcing to all lower case...", FPTs.ForceLowerCaseArtist)
	End Sub

	Private Sub cmForceLowerCaseTitle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmForceLowerCaseTitle.Click
		ProcessFiles("Forcing to all lower case...", FPTs.ForceLowerCaseTitle)
	End Sub

#Region "TEXT"
	Private Sub cmReplace_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmReplace.Click
		ProcessFiles("Replacing Text...", FPTs.Replace)
	End Sub

	Private Sub cmTrim_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmTrim.Click
		ProcessFiles("Trimming Text...", FPTs.Trim)
	End Sub
#End Region

#Region " MP3 ID Tags "
	Private Sub cmMP3IDTagsWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmMP3IDTagsWrite.Click
		ProcessFiles("Writing MP3 ID Tags...", FPTs.MP3IDTagsWrite)
	End Sub

	Private Sub cmMP3IDTagsRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmMP3IDTagsRead.Click
		ProcessFiles("Reading MP3 ID Tags...", FPTs.MP3IDTagsRead)
	End Sub
#End Region

	Private Sub cmCommitCP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCommitCP.Click
		' Committing CP changes is started like the other bulk commands, through ProcessFiles with
		' its own operation code.
		ProcessFiles("Committing CP Changes...", FPTs.CommitCPChanges)
	End Sub

#Region " Disc Mgmt "
	Private Sub cmCopyFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmCopyFiles.Click
		ProcessFiles("Copying Files...", FPTs.Copy)
	End Sub

	Private Sub cmMoveFiles_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmMoveFiles.Click
		ProcessFiles("Moving Files...", FPTs.Move)
	End Sub

	Private Sub cmDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmDelete.Click
		' Only an explicit Yes lets the delete go ahead; the Delete key in edit mode reaches this
		' same confirmation.
		If MsgBox("Are you sure you want to DELETE the selected file(s)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirm") = MsgBoxResult.No Then Exit Sub
		ProcessFiles("Deleting Files...", FPTs.Delete)
	End Sub

	Private Sub cmExportConvert_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmExportConvert.Click
		My.Forms.frmExport.ShowDialog(Me)
		' After the export dialog is confirmed, the stored Export setting chooses between
		' exporting and converting the selected files.
		If Not Cancelled Then
			If My.Settings.Export Then
				ProcessFiles("Exporting Files...", FPTs.Export)
			Else
				ProcessFiles("Converting Files...", FPTs.Convert)
			End If
		End If
	End Sub

#End Region

	Private Sub cmSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmSelectAll.Click
		' Rows.All is cast to an UltraGridRow array so the whole row set can be added to the
		' selection in one call.
		ugTitles.Selected.Rows.AddRange(DirectCast(ugTitles.Rows.All, UltraGridRow()))
	End Sub

#End Region

#Region "  Helpers "
	''' <summary>
	''' Enables context menu items from the row and selection counts; it runs before the menu is
	''' shown from the Tools menu and on a right press inside the grid.
	''' </summary>
	Private Sub SetContextMenu()
		' With no rows or no selected rows every item is disabled, and on an empty selection
		' Select All is enabled again only in edit mode.
		If ugTitles.Rows.Count = 0 Then
			For Each Item As ToolStripItem In cmPopUp.Items
				Item.Enabled = False
			Next
		Else
			If ugTitles.Selected.Rows.Count = 0 Then
				For Each Item As ToolStripItem In cmPopUp.Items
					Item.Enabled = False
				Next
				cmSelectAll.Enabled = My.Settings.EditMode
			Else
				' A single selected row enables every item, while a multi-row selection disables
				' Play and Edit, which handle only one file at a time.
				If ugTitles.Selected.Rows.Count = 1 Then
					For Each Item As ToolStripItem In cmPopUp.Items
						Item.Enabled = True
					Next
				Else
					For Each Item As ToolStripItem In cmPopUp.Items
						Item.Enabled = True
					Next
					cmPlay.Enabled = False
					cmEdit.Enabled = False
				End If
				' Select All follows the mode flag for any non-empty selection, so it is
				' unavailable outside edit mode.
				cmSelectAll.Enabled = My.Settings.EditMode
			End If
		End If
	End Sub

#End Region

End Class
