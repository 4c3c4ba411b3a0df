Imports Xceed.FileSystem
Imports Infragistics.Win.UltraWinGrid
Imports System.Windows.Forms
Imports Infragistics.Shared
Imports Infragistics.Win
Imports System.IO
Imports Infragistics.Win.UltraWinEditors

Partial Public Class frmMAIN

    ''' <summary>
    ''' Each selected grid row is processed against Selected.Rows(0): at the end of every pass that
    ''' row is either deleted or deselected, so the next pass finds the next file at index 0.
    ''' Operation settings are gathered once before the loop, and per-row values are read after
    ''' GetRowValues(0, True). Per-file failures go to colBadFiles through AddBadFile and are
    ''' reported together after the loop.
    ''' </summary>
    Private Sub ProcessFiles(ByVal ProgressMessage As String, ByVal PT As FPTs)
        Dim AT As String
        Dim MovingFieldOutString As String
        Dim MovingFieldDestinationString As String
        Dim CharTemp As String
        Dim FieldTemp As Integer
        Dim MoveTemp As String
        Dim BadFileMessage As String
        ' LastCommand is recorded before any prompt, so it is set even when the user cancels the
        ' prompt that follows.
        LastCommand = PT
        ' Both dialogs are created up front; only the SplitField and MoveField cases show them.
        Dim FSplitFields As New frmFieldSplitter
        Dim FMoveFieldFields As New frmFieldMover

        ' CharTemp stays empty unless SplitField picks a separator. An empty separator gives
        ' CharTemp.Length zero, which the split arithmetic relies on in character-count mode.
        CharTemp = ""

        ' The failure list is emptied so the report at the end covers only this run.
        colBadFiles.Clear()
        ' Cancelled is read after each dialog closes and again inside the row loop after DoEvents,
        ' so it must start False.
        Cancelled = False
        ' S has several roles. It holds the prompt answer, either the new field text or the
        ' destination folder, and is reused as scratch space in the per-row AppendText, Replace
        ' and Trim cases.
        S = ""

        ' This first phase only collects parameters. Every Exit Sub in it leaves before the
        ' progress panel is shown and before any file is touched.
        Select Case PT
            Case FPTs.AppendText
                Dim FAppend As New frmAppend
                FAppend.ShowDialog(Me)
                If Cancelled = True Then
                    Exit Sub
                End If

            Case FPTs.ChangeArtist
                ' InputBox returns an empty string on Cancel, so a cancelled prompt and a blank
                ' answer both abort the run. A field therefore cannot be set to empty this way.
                S = Trim(InputBox("Change Artist Field in selected file(s) to what?", "Change Field"))
                If S = "" Then
                    Exit Sub
                End If

            Case FPTs.ChangeDiscID_1Dash
                ' The answer replaces only the text before the first dash; the dash and everything
                ' after it are kept.
                S = Trim(InputBox("Change DiscID up to dash #1 in selected file(s) to what?", "Change DiscID"))
                If S = "" Then
                    Exit Sub
                End If

            Case FPTs.ChangeDiscID_2Dash
                ' The answer replaces everything before the second dash, so it may contain a dash
                ' of its own.
                S = Trim(InputBox("Change DiscID up to dash #2 in selected file(s) to what?", "Change DiscID"))
                If S = "" Then
                    Exit Sub
                End If

            Case FPTs.ChangeDiscID_Entire
                S = Trim(InputBox("Change DiscID Field in selected file(s) to what?", "Change Field"))
                If S = "" Then
                    Exit Sub
                End If

            Case FPTs.ChangeTitle
                S = Trim(InputBox("Change Title Field in selected file(s) to what?", "Change Field"))
                If S = "" Then
                    Exit Sub
                End If

            Case FPTs.Copy, FPTs.Move
' Jump target used to prompt again when a drive root is picked.
FolderPrompt:

                If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
                S = FolderBrowserDialog1.SelectedPath

                ' A selected path shorter than four characters, such as C:\ with its three
                ' characters, is treated as a drive root. C:\K, at four characters, passes.
                If Len(S) < 4 Then
                    MsgBox("Can not copy to the root of a drive.  Please select a folder.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "File System Limitation")
                    GoTo FolderPrompt
                Else
                    ' The accepted folder is kept in the setting that matches the operation,
                    ' CopyPath or MovePath.
                    If PT = FPTs.Copy Then
                        My.Settings.CopyPath = FolderBrowserDialog1.SelectedPath
                    Else
                        My.Settings.MovePath = FolderBrowserDialog1.SelectedPath
                    End If

                End If
            Case FPTs.FolderNameExtract

                Dim FFolderExtract As New frmFolderNameExtract

                FFolderExtract.ShowDialog(Me)
                If Cancelled = True Then
                    Exit Sub
                End If

            Case FPTs.MoveField
                ' MoveField needs an OK result from its dialog. Its settings, FM_ddlMoveField,
                ' FM_ddlDestinationField and FM_ddlAppendInsert, are read for every row.
                If FMoveFieldFields.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If

                If Cancelled = True Then
                    Exit Sub
                End If
            Case FPTs.Replace

                Dim FReplace As New frmReplace

                FReplace.ShowDialog(Me)

                If Cancelled = True Then
                    Exit Sub
                End If
            Case FPTs.SplitField
                ' SplitField also needs OK. SplitField, DestinationField, AppendInsert,
                ' SplitCharacterNum, FromTheLeftRight and CutContentsFrom are read for every row.
                If FSplitFields.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then
                    Exit Sub
                End If

                ' SplitCharacter 0 splits at a space and 1 at a dash. Value 2 means a plain
                ' character count, so the separator is empty.
                Select Case SplitCharacter
                    Case 0
                        CharTemp = " "
                    Case 1
                        CharTemp = "-"
                    Case 2
                        CharTemp = ""
                End Select

            Case FPTs.Trim
                Dim FTrim As New frmTrim

                FTrim.ShowDialog(Me)

                If Cancelled = True Then
                    Exit Sub
                End If
        End Select


        ' The maximum is count minus one because the bar value is set to the loop index X, which
        ' runs from 0 to count minus one.
        ProgressBar1.Maximum = ugTitles.Selected.Rows.Count - 1
        lblMessage.Text = ProgressMessage
        lbl2.Text = ""
        ProgressBar1.Value = 0
        panelProgress.Show()
        ' DoEvents lets the progress panel paint before the first file is processed.
        Application.DoEvents()

        ' The row count is captured once, so the loop runs a fixed number of times even though the
        ' selection shrinks on every pass.
        Dim SelectedRowCount = ugTitles.Selected.Rows.Count - 1
        For X = 0 To SelectedRowCount
            ' This snapshot of the selection size lets SkipFile tell whether the current row has
            ' already been removed, as Delete and Move do.
            Dim iSelectedRowCount As Integer = ugTitles.Selected.Rows.Count

            GetRowValues(0, True)

            ' After a failed helper call, AddBadFile is passed whatever sError holds, so it is
            ' cleared for each file.
            sError = ""

            ' A missing file is recorded as a failure, and no operation runs on it. The row is
            ' still deselected at SkipFile.
            If File.Exists(sFilePath) = False Then
                sError = "File does not exist"
                AddBadFile(sError, sOFilePath)
            Else
                Select Case PT
                    Case FPTs.AppendText
                        ' The field to extend is picked by its name as chosen in the append
                        ' dialog.
                        Select Case sAppendField
                            Case "Artist"
                                S = sArtist
                            Case "Title"
                                S = sTitle
                            Case "DiscID"
                                S = sDiscID
                        End Select

                        ' Example: with bAppendEnd True, title "Hello" and sAppendText " (Live)",
                        ' the title becomes "Hello (Live)". With bAppendEnd False it becomes "
                        ' (Live)Hello".
                        If bAppendEnd Then
                            S = S + sAppendText
                        Else
                            S = sAppendText + S
                        End If

                        Select Case sAppendField
                            Case "Artist"
                                sArtist = S
                            Case "Title"
                                sTitle = S
                            Case "DiscID"
                                sDiscID = S
                        End Select

                    Case FPTs.ChangeArtist
                        sArtist = S

                    Case FPTs.ChangeDiscID_1Dash, FPTs.ChangeDiscID_2Dash
                        Dim iDash As Integer
                        Dim iFoundDash As Integer
                        Dim i As Integer

                        ' iDash is the number of the dash that marks the end of the replaced
                        ' prefix.
                        If PT = FPTs.ChangeDiscID_1Dash Then
                            iDash = 1
                        Else
                            iDash = 2
                        End If

                        iFoundDash = 0
                        ' The scan stops on the iDash-th dash, leaving i at that dash's position.
                        ' If the loop runs out, iFoundDash stays below iDash.
                        For i = 1 To sDiscID.Length
                            If Mid(sDiscID, i, 1) = "-" Then
                                iFoundDash += 1
                                If iFoundDash = iDash Then
                                    Exit For
                                End If
                            End If
                        Next

                        ' When there are too few dashes the file is reported, and SkipFile is
                        ' reached without any rename.
                        If iFoundDash < iDash Then
                            sError = "DiscID doesn't contain " + iDash.ToString + " dashes.  DiscID Not Changed."
                            AddBadFile(sError, sOFilePath)
                            GoTo SkipFile
                        Else
                            ' Example for one dash: DiscID "SC8123-05" with S "SF" finds the dash
                            ' at i=7, and Mid(…, 7, 3) is "-05", giving "SF-05". For two dashes,
                            ' "AB-12-03" with S "XY-99" finds i=6 and gives "XY-99-03".
                            sDiscID = S + Mid(sDiscID, i, sDiscID.Length - (i - 1))
                        End If

                    Case FPTs.ChangeDiscID_Entire
                        sDiscID = S
                    Case FPTs.ChangeTitle
                        sTitle = S
                    Case FPTs.CommaFlipArtistReverse
                        sArtist = CommaFlipReverseFirstTwoWords(sArtist)
                    Case FPTs.CommaFlipArtistStraight
                        sArtist = CommaFlipEntireArtist(sArtist)
                    Case FPTs.CommaTheAddToArtist
                        ' The suffix is added without checking for an existing one, so running
                        ' this twice adds ", The" twice.
                        sArtist = sArtist + ", The"
                    Case FPTs.CommaTheAddToTitle
                        sTitle = sTitle + ", The"
                    Case FPTs.CommaTheDeleteFromArtist
                        ' The length check keeps Mid's start position at 1 or more. Example:
                        ' "Beatles, The" has 12 characters, Mid(…, 8, 5) is ", The", and the
                        ' compare ignores case, so the result is "Beatles".
                        If sArtist.Length >= 5 Then
                            If LCase(Mid(sArtist, sArtist.Length - 4, 5)) = ", the" Then
                                sArtist = Mid(sArtist, 1, sArtist.Length - 5)
                            End If
                        End If
                    Case FPTs.CommaTheDeleteFromTitle
                        If sTitle.Length >= 5 Then
                            If LCase(Mid(sTitle, sTitle.Length - 4, 5)) = ", the" Then
                                sTitle = Mid(sTitle, 1, sTitle.Length - 5)
                            End If
                        End If
                    Case FPTs.CommaAAddToArtist
                        sArtist = sArtist + ", A"
                    Case FPTs.CommaAAddToTitle
                        sTitle = sTitle + ", A"
                    Case FPTs.CommaADeleteFromArtist
                        ' This is the same pattern with the three-character suffix ", a". For
                        ' instance, "Day In The Life, A" loses its last three characters.
                        If sArtist.Length >= 3 Then
                            If LCase(Mid(sArtist, sArtist.Length - 2, 3)) = ", a" Then
                                sArtist = Mid(sArtist, 1, sArtist.Length - 3)
                            End If
                        End If
                    Case FPTs.CommaADeleteFromTitle
                        If sTitle.Length >= 3 Then
                            If LCase(Mid(sTitle, sTitle.Length - 2, 3)) = ", a" Then
                                sTitle = Mid(sTitle, 1, sTitle.Length - 3)
                            End If
                        End If
                    Case FPTs.Convert
                        ' When ExportCommaFlip is set, the fields are cleaned before the new name
                        ' is built, so the cleaned text is what ends up in the file name.
                        If My.Settings.ExportCommaFlip Then
                            sArtist = GBCleanArtist(sArtist)
                            sTitle = GBCleanTitle(sTitle)
                        End If

                        ' A rename happens only when the row's title format differs from
                        ' ExportTitleFormat, or when the current name differs from what its own
                        ' format would assemble. Because Or is not short-circuiting,
                        ' AssembleFileName is called in both cases.
                        If (TitleFormat = My.Settings.ExportTitleFormat) = False Or sFileName <> AssembleFileName(TitleFormat, sArtist, sTitle, sDiscID) Then
                            ' The row's format and saved values change only after the rename
                            ' succeeds. A failure is reported, and the container change below is
                            ' skipped.
                            If RenameCurrentFile(AssembleFileName(My.Settings.ExportTitleFormat, sArtist, sTitle, sDiscID)) = True Then
                                TitleFormat = My.Settings.ExportTitleFormat
                                SaveRowValues(0, True)
                            Else
                                AddBadFile(sError, sOFilePath)
                                GoTo SkipFile
                            End If

                            ' The CP cell is cleared only after a successful rename, since the
                            ' failure branch jumps past it.
                            ugTitles.Selected.Rows(0).Cells.Item("CP").Value = False
                        End If

                        ' Only MP3G and MP3GZIP files can change type, and only when their type
                        ' differs from the ExportFileType setting compared as an integer.
                        If (FileType = FileTypes.MP3GZIP) Or (FileType = FileTypes.MP3G) Then
                            If CInt(FileType) <> My.Settings.ExportFileType Then
                                If ChangeCurrentFileType(My.Settings.ExportFileType, True) = True Then
                                    SaveRowValues(0, True)
                                Else
                                    AddBadFile(sError, sOFilePath)
                                    GoTo SkipFile
                                End If

                            End If

                        End If

                    Case FPTs.Copy
                        Try
                            ' Copy leaves the row's fields unchanged. Copy is in neither list at
                            ' the end of the loop, so the row is only deselected.
                            CopyCurrentFile(S, "")
                        Catch ex As Exception
                            sError = ex.Message
                            AddBadFile(sError, sOFilePath)
                            GoTo SkipFile
                        End Try
                    Case FPTs.CorrectSingleDigitTracks
                        ' Example: DiscID "SC8123-5" has a dash in its second-to-last place, so it
                        ' becomes "SC8123" + "-0" + "5", which is "SC8123-05". The length check
                        ' keeps Mid's start position valid.
                        If sDiscID.Length > 2 Then
                            If Mid(sDiscID, sDiscID.Length - 1, 1) = "-" Then
                                sDiscID = Mid(sDiscID, 1, sDiscID.Length - 2) + "-0" + Mid(sDiscID, sDiscID.Length, 1)
                            End If
                        End If

                    Case FPTs.Delete
                        Dim CDGPath As String
                        BadFileMessage = sOFilePath

                        Try
                            ' The main file is deleted first. If that throws, the companion delete
                            ' is not attempted, and the file is reported.
                            System.IO.File.Delete(sFilePath)

                            ' For MP3G files the last three characters of the path are overwritten
                            ' in place with "cdg", so "song.mp3" becomes "song.cdg", and that file
                            ' is deleted too.
                            If FileType = FileTypes.MP3G Then
                                CDGPath = sFilePath
                                Mid(CDGPath, Len(CDGPath) - 2, 3) = "cdg"
                                Mid(BadFileMessage, Len(BadFileMessage) - 2, 3) = "cdg"
                                System.IO.File.Delete(CDGPath)
                            End If
                        Catch ex As Exception
                            sError = ex.Message
                            AddBadFile(sError, sOFilePath)
                            GoTo SkipFile
                        End Try
                    Case FPTs.Export
                        If My.Settings.ExportCommaFlip Then
                            sArtist = GBCleanArtist(sArtist)
                            sTitle = GBCleanTitle(sTitle)
                        End If

                        ' The export name is built in ExportTitleFormat. The copy is made in
                        ' ExportPath under that name, and sFilePath then holds the path
                        ' CopyCurrentFile returns, so the type change below sees the copy's path.
                        sNewFileName = AssembleFileName(My.Settings.ExportTitleFormat, sArtist, sTitle, sDiscID)

                        Try
                            sFilePath = CopyCurrentFile(My.Settings.ExportPath, sNewFileName)
                        Catch ex As Exception
                            sError = ex.Message
                            AddBadFile(sError, sOFilePath)
                            GoTo SkipFile
                        End Try

                        ' These fields now describe the exported copy. Export is in neither list
                        ' at the end of the loop, so they are not saved back to the row.
                        TitleFormat = My.Settings.ExportTitleFormat
                        sOldFileName = sFileName
                        sFileName = sNewFileName


                        If (FileType = FileTypes.MP3GZIP) Or (FileType = FileTypes.MP3G) Then
                            If CInt(FileType) <> My.Settings.ExportFileType Then
                                If ChangeCurrentFileType(My.Settings.ExportFileType, True) = False Then
                                    AddBadFile(sError, sOFilePath)
                                    GoTo SkipFile
                                End If
                            End If


                        End If

                    Case FPTs.FolderNameExtract
                        Dim oInfo As FileInfo

                        AT = ""

                        oInfo = New FileInfo(sFilePath)

                        Try

                            ' iFolderExtractFolder 0 takes the containing folder, 1 its parent and
                            ' 2 the grandparent. For D:\Music\Pop\Disc1\song.mp3 these are
                            ' "Disc1", "Pop" and "Music". A path too near the root leaves Parent
                            ' as Nothing, and the resulting exception is reported as a failure.
                            If iFolderExtractFolder = 0 Then
                                AT = oInfo.Directory.Name
                            ElseIf iFolderExtractFolder = 1 Then
                                AT = oInfo.Directory.Parent.Name
                            ElseIf iFolderExtractFolder = 2 Then
                                AT = oInfo.Directory.Parent.Parent.Name
                            End If
                        Catch ex As Exception
                            sError = ex.Message
                            AddBadFile(sError, sOFilePath)
                            GoTo SkipFile
                        End Try

                        Select Case sFolderExtractField
                            Case "Artist"
                                sArtist = AT
                            Case "DiscID"
                                sDiscID = AT
                            ' AppendDiscID prefixes the folder name and a dash, so "Disc1" and
                            ' DiscID "03" give "Disc1-03".
                            Case "AppendDiscID"
                                sDiscID = AT + "-" + sDiscID
                        End Select
                    Case FPTs.ForceALLCAPSArtist
                        sArtist = UCase(sArtist)
                    Case FPTs.ForceALLCAPSTitle
                        sTitle = UCase(sTitle)
                    Case FPTs.ForceCapsArtist
                        ForcedAutoCapitalize(sArtist)
                    Case FPTs.ForceCapsBoth
                        ForcedAutoCapitalize(sArtist)
                        ForcedAutoCapitalize(sTitle)
                    Case FPTs.ForceCapsTitle
                        ForcedAutoCapitalize(sTitle)
                    Case FPTs.ForceLowerCaseArtist
                        sArtist = LCase(sArtist)
                    Case FPTs.ForceLowerCaseTitle
                        sTitle = LCase(sTitle)
                    Case FPTs.MP3IDTagsRead
                        Try
                            ' Tags are read only for MP3 and MP3G. Other types jump to SkipFile
                            ' without being reported and without a rename.
                            If FileType = FileTypes.MP3 Or FileType = FileTypes.MP3G Then
                                ReadMP3IDTag(sFilePath)
                            Else
                                GoTo SkipFile
                            End If
                        Catch ex As Exception
                            sError = ex.Message
                            AddBadFile(sError, sOFilePath)
                            GoTo SkipFile
                        End Try
                    Case FPTs.MP3IDTagsWrite
                        Try
                            Select Case FileType
                                ' Plain MP3 and MP3G files are tagged in place.
                                Case FileTypes.MP3, FileTypes.MP3G
                                    WriteMP3IDTag(sFilePath)
                                Case FileTypes.MP3GZIP
                                    ' A zipped track is first renamed to its own current name,
                                    ' then unpacked. The extracted MP3 is tagged, and the zip at
                                    ' sFilePath is rebuilt from the .mp3 and .cdg named sFileName
                                    ' in UnZipPath. MP3IDTagsWrite is in neither list at the end
                                    ' of the loop, so the row is not renamed afterwards.
                                    RenameCurrentFile(sFileName)
                                    UnZipFile(sFilePath)
                                    WriteMP3IDTag(GetMP3FileInUnzipPath)
                                    ' FileList(1) declares two elements, indexes 0 and 1, one for
                                    ' each file packed back into the zip.
                                    Dim FileList(1) As String
                                    FileList(0) = UnZipPath + "\" + sFileName + ".mp3"
                                    FileList(1) = UnZipPath + "\" + sFileName + ".cdg"
                                    CreateZipFile(sFilePath, True, FileList)
                                Case Else
                                    GoTo SkipFile
                            End Select
                        Catch ex As Exception
                            sError = ex.Message
                            AddBadFile(sError, sOFilePath)
                            GoTo SkipFile
                        End Try
                    Case FPTs.Move
                        Try
                            ' On success the row is deleted from the grid at the end of the pass.
                            MoveCurrentFile(S)
                        Catch ex As Exception
                            sError = ex.Message
                            AddBadFile(sError, sOFilePath)
                            GoTo SkipFile
                        End Try

                    Case FPTs.MoveField
                        '****************************************************************************
                        'Move Field Tool
                        '****************************************************************************
                        Select Case FM_ddlMoveField
                            ' The source field is 0 for artist, 1 for title and 2 for DiscID. It
                            ' is cleared at once, so if the same field is also the destination it
                            ' starts empty.
                            Case 0
                                MovingFieldOutString = sArtist
                                sArtist = ""
                            Case 1
                                MovingFieldOutString = sTitle
                                sTitle = ""
                            Case 2
                                MovingFieldOutString = sDiscID
                                sDiscID = ""
                            Case Else
                                Exit Sub
                        End Select

                        MovingFieldOutString = Trim(MovingFieldOutString)

                        ' The destination field is read only after the source has been cleared.
                        Select Case FM_ddlDestinationField
                            Case 0
                                MovingFieldDestinationString = sArtist
                            Case 1
                                MovingFieldDestinationString = sTitle
                            Case 2
                                MovingFieldDestinationString = sDiscID
                            Case Else
                                Exit Sub
                        End Select

                        ' Mode 0 replaces the destination, 1 appends, 2 appends with a space, 3
                        ' prepends and 4 prepends with a space. Example: title "Yesterday" moved
                        ' into artist "Beatles" with mode 2 gives artist "Beatles Yesterday" and
                        ' an empty title.
                        Select Case FM_ddlAppendInsert
                            Case 0
                                MovingFieldDestinationString = MovingFieldOutString
                            Case 1
                                MovingFieldDestinationString = MovingFieldDestinationString + MovingFieldOutString
                            Case 2
                                MovingFieldDestinationString = MovingFieldDestinationString + " " + MovingFieldOutString
                            Case 3
                                MovingFieldDestinationString = MovingFieldOutString + MovingFieldDestinationString
                            Case 4
                                MovingFieldDestinationString = MovingFieldOutString + " " + MovingFieldDestinationString
                            Case Else
                                Exit Sub
                        End Select

                        Select Case FM_ddlDestinationField
                            Case 0
                                sArtist = MovingFieldDestinationString
                            Case 1
                                sTitle = MovingFieldDestinationString
                            Case 2
                                sDiscID = MovingFieldDestinationString
                            Case Else
                                Exit Sub
                        End Select

                        ' DiscID is always upper-cased after a move, whichever fields took part.
                        sDiscID = UCase(sDiscID)
                    Case FPTs.Replace
                        ' iReplaceField uses the same 0/1/2 field order as the other tools.
                        Select Case iReplaceField
                            Case 0
                                S = sArtist
                            Case 1
                                S = sTitle
                            Case 2
                                S = sDiscID
                        End Select

                        ' String.Replace matches case-sensitively and replaces every occurrence.
                        ' The result is then trimmed, so a replacement at either end leaves no
                        ' stray spaces.
                        S = S.Replace(sReplaceText, sReplaceWith)

                        S = Trim(S)

                        Select Case iReplaceField
                            Case 0
                                sArtist = S
                            Case 1
                                sTitle = S
                            Case 2
                                sDiscID = S
                        End Select

                    Case FPTs.ShiftLeft
                        ' The values are taken from the grid cells rather than from the s fields,
                        ' so no field is overwritten before it is read. Artist goes to DiscID,
                        ' Title to Artist and DiscID to Title.
                        sDiscID = ugTitles.Selected.Rows(0).Cells.Item("Artist").Value
                        sArtist = ugTitles.Selected.Rows(0).Cells.Item("Title").Value
                        sTitle = ugTitles.Selected.Rows(0).Cells.Item("DiscID").Value
                        ' The new title is proper-cased, and the new DiscID is upper-cased.
                        sTitle = StrConv(sTitle, vbProperCase)
                        ForcedAutoCapitalize(sTitle)
                        sDiscID = UCase(sDiscID)
                    Case FPTs.ShiftRight
                        ' Title goes to DiscID, DiscID to Artist and Artist to Title. The new
                        ' artist is proper-cased.
                        sDiscID = ugTitles.Selected.Rows(0).Cells.Item("Title").Value
                        sArtist = ugTitles.Selected.Rows(0).Cells.Item("DiscID").Value
                        sTitle = ugTitles.Selected.Rows(0).Cells.Item("Artist").Value
                        sArtist = StrConv(sArtist, vbProperCase)
                        ForcedAutoCapitalize(sArtist)
                        sDiscID = UCase(sDiscID)
                    Case FPTs.SplitField
                        '****************************************************************************
                        'This is the Split Fields Tool
                        '****************************************************************************
                        Select Case SplitField
                            Case 0
                                MovingFieldOutString = sArtist
                            Case 1
                                MovingFieldOutString = sTitle
                            Case 2
                                MovingFieldOutString = sDiscID
                            Case Else
                                Exit Sub
                        End Select

                        ' In count mode FieldTemp becomes the split point. From the left it is
                        ' N+1, where N is SplitCharacterNum; from the right it is length minus N.
                        ' A field no longer than N+1 is skipped without being reported.
                        If SplitCharacter = 2 Then
                            '****************************************************************************
                            'character count designation
                            '****************************************************************************
                            If MovingFieldOutString.Length <= SplitCharacterNum + 1 Then
                                GoTo SkipFile
                            End If

                            If FromTheLeftRight = 0 Then
                                FieldTemp = SplitCharacterNum + 1
                            Else
                                FieldTemp = MovingFieldOutString.Length - SplitCharacterNum
                            End If

                        Else
                            '****************************************************************************
                            'Not specific encharacter count...
                            '****************************************************************************
                            Dim iTimes As Integer = 0
                            ' In separator mode the field is scanned one character at a time. From
                            ' the left, position Y is tested; from the right, position length+1-Y.
                            ' Each match of CharTemp is counted.
                            For Y = 1 To MovingFieldOutString.Length
                                If FromTheLeftRight = 0 Then
                                    '****************************************************************************
                                    'moving the from the left and searching for character specified instances
                                    '****************************************************************************
                                    If Mid(MovingFieldOutString, Y, CharTemp.Length) = CharTemp Then
                                        iTimes = iTimes + 1
                                    End If
                                Else
                                    '****************************************************************************
                                    'right
                                    '****************************************************************************
                                    If Mid(MovingFieldOutString, MovingFieldOutString.Length + 1 - Y, CharTemp.Length) = CharTemp Then
                                        iTimes = iTimes + 1
                                    End If
                                End If

                                ' SplitCharacterNum is zero-based, so 0 stops at the first
                                ' separator found in the chosen direction. FieldTemp is set to
                                ' that separator's position.
                                If iTimes = SplitCharacterNum + 1 Then
                                    '****************************************************************************
                                    'character specified instance found
                                    '****************************************************************************
                                    If FromTheLeftRight = 0 Then
                                        FieldTemp = Y
                                        Exit For
                                    Else
                                        FieldTemp = MovingFieldOutString.Length + 1 - Y
                                        Exit For
                                    End If
                                End If
                            Next

                            ' A field with fewer separators than asked for is skipped without
                            ' being reported.
                            If iTimes < SplitCharacterNum + 1 Then
                                '****************************************************************************
                                'this file doesn't contain the same number of characters found with all others
                                '****************************************************************************
                                GoTo SkipFile
                            End If

                        End If


                        ' With CutContentsFrom 0 the text before the split point is moved out, and
                        ' with 1 the text after it. The separator itself is dropped. Example:
                        ' "AB-CD-EF" split at the first dash from the left (FieldTemp 3) gives
                        ' "AB" and "CD-EF"; from the right (FieldTemp 6) it gives "AB-CD" and
                        ' "EF".
                        If CutContentsFrom = 0 Then
                            '****************************************************************************
                            'only if we found the character in question
                            '****************************************************************************
                            If SplitCharacter = 2 Then
                                ' In count mode CharTemp is empty, so FieldTemp is shifted back
                                ' one to end the cut part before the split point. Example:
                                ' "ABCDEF" with N=2 from the left has FieldTemp 3. Mid(…, 1, 2) is
                                ' "AB", and the remainder is Mid(…, 3, 4), "CDEF".
                                FieldTemp = FieldTemp - 1
                            End If

                            MoveTemp = Mid(MovingFieldOutString, 1, FieldTemp - CharTemp.Length)


                            If SplitCharacter = 2 Then
                                FieldTemp = FieldTemp + 1
                            End If

                            MovingFieldOutString = Mid(MovingFieldOutString, FieldTemp + CharTemp.Length, MovingFieldOutString.Length - (FieldTemp + CharTemp.Length) + 1)
                        Else
                            ' This is the mirror adjustment in count mode when the part after the
                            ' split point is the one moved out.
                            If SplitCharacter = 2 Then
                                FieldTemp = FieldTemp + 1
                            End If
                            MoveTemp = Mid(MovingFieldOutString, FieldTemp + CharTemp.Length, MovingFieldOutString.Length - (FieldTemp + CharTemp.Length) + 1)
                            If SplitCharacter = 2 Then
                                FieldTemp = FieldTemp - 1
                            End If

                            MovingFieldOutString = Mid(MovingFieldOutString, 1, FieldTemp - CharTemp.Length)

                        End If

                        MoveTemp = Trim(MoveTemp)
                        MovingFieldOutString = Trim(MovingFieldOutString)

                        ' The remainder is written back to the source field before the destination
                        ' is read, so a destination equal to the source sees the shortened text.
                        Select Case SplitField
                            Case 0
                                sArtist = MovingFieldOutString
                            Case 1
                                sTitle = MovingFieldOutString
                            Case 2
                                sDiscID = MovingFieldOutString
                            Case Else
                                Exit Sub
                        End Select

                        Select Case DestinationField
                            Case 0
                                MovingFieldDestinationString = sArtist
                            Case 1
                                MovingFieldDestinationString = sTitle
                            Case 2
                                MovingFieldDestinationString = sDiscID
                            Case Else
                                Exit Sub
                        End Select


                        ' These modes match the Move Field tool. Mode 5 leaves the destination
                        ' alone, so the cut fragment is simply discarded.
                        Select Case AppendInsert
                            Case 0
                                MovingFieldDestinationString = MoveTemp
                            Case 1
                                MovingFieldDestinationString = MovingFieldDestinationString + MoveTemp
                            Case 2
                                MovingFieldDestinationString = MovingFieldDestinationString + " " + MoveTemp
                            Case 3
                                MovingFieldDestinationString = MoveTemp + MovingFieldDestinationString
                            Case 4
                                MovingFieldDestinationString = MoveTemp + " " + MovingFieldDestinationString
                            Case 5
                            Case Else
                                Exit Sub
                        End Select


                        If AppendInsert <> 5 Then
                            Select Case DestinationField
                                Case 0
                                    sArtist = MovingFieldDestinationString
                                Case 1
                                    sTitle = MovingFieldDestinationString
                                Case 2
                                    sDiscID = MovingFieldDestinationString
                                Case Else
                                    Exit Sub
                            End Select
                        End If

                        ' DiscID is upper-cased after every split.
                        sDiscID = UCase(sDiscID)
                    Case FPTs.SwapAD
                        ' Artist and DiscID are exchanged through the grid cells. The new artist
                        ' is proper-cased, and the new DiscID is upper-cased.
                        sDiscID = ugTitles.Selected.Rows(0).Cells.Item("Artist").Value
                        sArtist = ugTitles.Selected.Rows(0).Cells.Item("DiscID").Value
                        sArtist = StrConv(sArtist, vbProperCase)
                        AutoCapitalize(sArtist)
                        sDiscID = UCase(sDiscID)
                    Case FPTs.SwapAT
                        ' Artist and title are exchanged with no change of case.
                        sArtist = ugTitles.Selected.Rows(0).Cells.Item("Title").Value
                        sTitle = ugTitles.Selected.Rows(0).Cells.Item("Artist").Value
                    Case FPTs.SwapTD
                        ' Title and DiscID are exchanged. The new title is proper-cased, and the
                        ' new DiscID is upper-cased.
                        sDiscID = ugTitles.Selected.Rows(0).Cells.Item("Title").Value
                        sTitle = ugTitles.Selected.Rows(0).Cells.Item("DiscID").Value
                        sTitle = StrConv(sTitle, vbProperCase)
                        AutoCapitalize(sTitle)
                        sDiscID = UCase(sDiscID)

                    Case FPTs.Trim

                        Select Case iTrimField
                            Case 0
                                S = sArtist
                            Case 1
                                S = sTitle
                            Case 2
                                S = sDiscID
                        End Select

                        If bTrimFirst = True Then
                            ' bTrimFirst removes iTrimNumCharacters from the start, otherwise from
                            ' the end. Example: "01 Hello" with 3 becomes Mid(…, 4, 5), "Hello".
                            ' The result is trimmed afterwards. Cutting more characters than the
                            ' field holds leaves it empty.
                            S = Mid(S, iTrimNumCharacters + 1, Math.Max(0, Len(S) - iTrimNumCharacters))
                        Else
                            S = Mid(S, 1, Math.Max(0, Len(S) - iTrimNumCharacters))
                        End If

                        S = Trim(S)

                        Select Case iTrimField
                            Case 0
                                sArtist = S
                            Case 1
                                sTitle = S
                            Case 2
                                sDiscID = S
                        End Select

                End Select

                ' The progress label shows the current file name, and the bar advances to the loop
                ' index.
                lbl2.Text = sFileName
                ProgressBar1.Value = X


                ' DoEvents lets a Cancel click be handled. The check runs after the edit but
                ' before the rename and save, so the current row's change is not written. Rows
                ' that jumped to SkipFile do not poll for cancellation here.
                Application.DoEvents()
                If Cancelled = True Then
                    panelProgress.Hide()
                    Exit Sub
                End If


                ' Field-editing operations take effect by renaming the file to the name assembled
                ' in the row's TitleFormat from the edited fields, then saving the row.
                ' MP3IDTagsRead is in this list, so whatever fields the tag read leaves set are
                ' applied to the name.
                Select Case PT
                    Case FPTs.AppendText, FPTs.ChangeArtist, FPTs.ChangeDiscID_Entire, _
                        FPTs.ChangeDiscID_1Dash, FPTs.ChangeDiscID_2Dash, FPTs.ChangeTitle, _
                        FPTs.CommaAAddToArtist, FPTs.CommaAAddToTitle, FPTs.CommaADeleteFromArtist, _
                        FPTs.CommaADeleteFromTitle, FPTs.CommaFlipArtistStraight, FPTs.CommaFlipArtistReverse, _
                        FPTs.CommaTheAddToArtist, FPTs.CommaTheAddToTitle, FPTs.CommaTheDeleteFromArtist, _
                        FPTs.CommaTheDeleteFromTitle, FPTs.CommitCPChanges, FPTs.CorrectSingleDigitTracks, _
                        FPTs.FolderNameExtract, FPTs.ForceCapsArtist, FPTs.ForceCapsBoth, FPTs.ForceCapsTitle, _
                        FPTs.ForceALLCAPSArtist, FPTs.ForceALLCAPSTitle, FPTs.ForceLowerCaseArtist, _
                        FPTs.ForceLowerCaseTitle, FPTs.MoveField, FPTs.MP3IDTagsRead, FPTs.Replace, _
                        FPTs.ShiftLeft, FPTs.ShiftRight, FPTs.SplitField, FPTs.SwapAT, FPTs.SwapAD, _
                        FPTs.SwapTD, FPTs.Trim
                        If RenameCurrentFile(AssembleFileName(TitleFormat, sArtist, sTitle, sDiscID)) = True Then
                            SaveRowValues(0, True)
                            If My.Settings.AutoWriteMP3IDTags And (FileType = FileTypes.MP3 Or FileType = FileTypes.MP3G) Then WriteMP3IDTag(sFilePath)
                        Else
                            AddBadFile(sError, sOFilePath)
                        End If
                    ' Delete(False) removes the row without the grid's delete prompt. This shrinks
                    ' the selection, which SkipFile detects.
                    Case FPTs.Delete, FPTs.Move
                        ugTitles.Selected.Rows(0).Delete(False)
                End Select

            End If
SkipFile:
            ' If the selection size is unchanged, row 0 is still the current row and is deselected
            ' so the next pass moves on. Example: with three rows selected, a successful Move
            ' drops the count to two, so nothing is deselected.
            If iSelectedRowCount = ugTitles.Selected.Rows.Count Then
                ugTitles.Selected.Rows(0).Selected = False
            End If


            ' Totals are refreshed after every file, including skipped ones.
            DisplayTotals()
        Next

        panelProgress.Hide()

        ' The list is offered only when some file failed. Any answer other than No opens
        ' frmBadFiles, and bMoveBadFiles is read after that dialog closes to decide whether to
        ' call MoveBadFiles.
        If colBadFiles.Count > 0 Then
            If MsgBox("There were problems encountered with " + colBadFiles.Count.ToString + " file(s)." + vbLf + vbLf + "Would you like to see the list of problem file(s) and the associated error(s)?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "Error(s) Encountered") <> MsgBoxResult.No Then
                Dim BadFiles As New frmBadFiles
                BadFiles.ShowDialog(Me)
                If bMoveBadFiles = True Then
                    MoveBadFiles()
                End If
            End If
        End If
    End Sub
End Class
