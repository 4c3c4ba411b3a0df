Partial Public Class frmMAIN

    ''' <summary>
    ''' Marks every grid row's VisFlag True when it matches a neighbouring row and False otherwise,
    ''' after making sure all records are present and sorted, then calls ShowData. The match rule
    ''' comes from bDupSearch and bDDupSearch, which the duplicate dialog sets before this runs, and
    ''' Cancelled is polled once per row so the scan can stop part way.
    ''' </summary>
    Private Sub DupeSearch()

        ' Copies of the two search-mode flags, so the choice made in the dialog survives the call
        ' to menuStopSearch_Click.
        Dim sSB As Boolean, sDSB As Boolean

        panelProgress.Show()
        ProgressBar1.Value = 0

        ' When either condition holds, the stop-search handler runs first so the scan covers all
        ' records. The two flags are saved around that call and put back afterwards.
        If menuStopSearch.Visible = True Or MediaSearchString <> "" Then
            'first, just run the search to make sure to get all records
            lblMessage.Text = "Retrieving All Records..."
            lbl2.Text = ""
            panelProgress.Refresh()

            sSB = bDupSearch
            sDSB = bDDupSearch
            menuStopSearch_Click(Nothing, Nothing)
            bDupSearch = sSB
            bDDupSearch = sDSB
        End If


        ' Maximum is the last row index, so the bar is full when the loop sets Value to its final
        ' X. With 100 rows it runs from 0 to 99; with none it stays 0.
        ProgressBar1.Maximum = Math.Max(0, ugTitles.Rows.Count - 1)
        lblMessage.Text = "Sorting List..."
        lbl2.Text = ""
        panelProgress.Refresh()
        ' The scan compares each row only with the rows directly above and below it. Duplicates
        ' are therefore found only where this sort leaves matching rows next to each other; two
        ' equal songs split by a different row would both get False.
        cmSortATD_Click(Nothing, Nothing)
        ' Lets pending messages run so the sorted grid and the progress panel repaint before the
        ' long loop starts.
        Application.DoEvents()

        lblMessage.Text = "Scanning List..."
        lblMessage.Refresh()

        For X = 0 To ugTitles.Rows.Count - 1
            ' True selects the artist-and-title match. Any other state, including both flags
            ' False, falls to the Else branch, which also compares the disc maker's code.
            If bDupSearch = True Then
                'find duplicate titles with same artists
                Select Case X
                    ' The first row has no row before it. With a single row, X = 0 also equals
                    ' Rows.Count - 1, but Select Case takes the first matching Case, so it lands
                    ' here; the OrElse guard then sets False without reading Rows(1).
                    Case 0
                        If ugTitles.Rows.Count < 2 OrElse _
                                Not (ugTitles.Rows(X).Cells("Artist").Value = _
                                ugTitles.Rows(X + 1).Cells("Artist").Value And _
                                ugTitles.Rows(X).Cells("Title").Value = _
                                ugTitles.Rows(X + 1).Cells("Title").Value) Then
                            ugTitles.Rows(X).Cells("VisFlag").Value = False
                        Else
                            ugTitles.Rows(X).Cells("VisFlag").Value = True
                        End If
                    ' The last row has no row after it, so only the previous row is compared.
                    Case ugTitles.Rows.Count - 1
                        If Not (ugTitles.Rows(X).Cells("Artist").Value = _
                                ugTitles.Rows(X - 1).Cells("Artist").Value And _
                                ugTitles.Rows(X).Cells("Title").Value = _
                                ugTitles.Rows(X - 1).Cells("Title").Value) Then
                            ugTitles.Rows(X).Cells("VisFlag").Value = False
                        Else
                            ugTitles.Rows(X).Cells("VisFlag").Value = True
                        End If
                    ' Middle rows compare with both neighbours. And and Or evaluate every
                    ' comparison, which works because here X lies between 1 and Count - 2, so both
                    ' neighbours always exist.
                    Case Else
                        If Not ((ugTitles.Rows(X).Cells("Artist").Value = _
                                ugTitles.Rows(X - 1).Cells("Artist").Value And _
                                ugTitles.Rows(X).Cells("Title").Value = _
                                ugTitles.Rows(X - 1).Cells("Title").Value) Or _
                                (ugTitles.Rows(X).Cells("Artist").Value = _
                                ugTitles.Rows(X + 1).Cells("Artist").Value And _
                                ugTitles.Rows(X).Cells("Title").Value = _
                                ugTitles.Rows(X + 1).Cells("Title").Value)) Then
                            ugTitles.Rows(X).Cells("VisFlag").Value = False
                        Else
                            ugTitles.Rows(X).Cells("VisFlag").Value = True
                        End If
                End Select
            Else
                'find duplicate titles with same artist, title and disc manufacturer
                Select Case X
                    ' Same three cases as above, with the extra rule that the first two characters
                    ' of DiscID, as taken by Mid(value, 1, 2), must also agree. AB1234 and AB5678
                    ' both give AB and match, while AB1234 against XY1234 does not, even with
                    ' equal artist and title.
                    Case 0
                        If ugTitles.Rows.Count < 2 OrElse _
                                Not (ugTitles.Rows(X).Cells("Artist").Value = _
                                ugTitles.Rows(X + 1).Cells("Artist").Value And _
                                ugTitles.Rows(X).Cells("Title").Value = _
                                ugTitles.Rows(X + 1).Cells("Title").Value And _
                                Mid(ugTitles.Rows(X).Cells("DiscID").Value, 1, 2) = _
                                Mid(ugTitles.Rows(X + 1).Cells("DiscID").Value, 1, 2)) Then
                            ugTitles.Rows(X).Cells("VisFlag").Value = False
                        Else
                            ugTitles.Rows(X).Cells("VisFlag").Value = True
                        End If
                    Case ugTitles.Rows.Count - 1
                        If Not (ugTitles.Rows(X).Cells("Artist").Value = _
                                ugTitles.Rows(X - 1).Cells("Artist").Value And _
                                ugTitles.Rows(X).Cells("Title").Value = _
                                ugTitles.Rows(X - 1).Cells("Title").Value And _
                                Mid(ugTitles.Rows(X).Cells("DiscID").Value, 1, 2) = _
                                Mid(ugTitles.Rows(X - 1).Cells("DiscID").Value, 1, 2)) Then
                            ugTitles.Rows(X).Cells("VisFlag").Value = False
                        Else
                            ugTitles.Rows(X).Cells("VisFlag").Value = True
                        End If
                    Case Else
                        If Not ((ugTitles.Rows(X).Cells("Artist").Value = _
                                ugTitles.Rows(X - 1).Cells("Artist").Value And _
                                ugTitles.Rows(X).Cells("Title").Value = _
                                ugTitles.Rows(X - 1).Cells("Title").Value And _
                                Mid(ugTitles.Rows(X).Cells("DiscID").Value, 1, 2) = _
                                Mid(ugTitles.Rows(X - 1).Cells("DiscID").Value, 1, 2)) Or _
                                (ugTitles.Rows(X).Cells("Artist").Value = _
                                ugTitles.Rows(X + 1).Cells("Artist").Value And _
                                ugTitles.Rows(X).Cells("Title").Value = _
                                ugTitles.Rows(X + 1).Cells("Title").Value And _
                                Mid(ugTitles.Rows(X).Cells("DiscID").Value, 1, 2) = _
                                Mid(ugTitles.Rows(X + 1).Cells("DiscID").Value, 1, 2))) Then
                            ugTitles.Rows(X).Cells("VisFlag").Value = False
                        Else
                            ugTitles.Rows(X).Cells("VisFlag").Value = True
                        End If
                End Select
            End If
            ProgressBar1.Value = X
            ' Lets queued events run while the loop holds the UI thread, so the bar repaints and a
            ' change to Cancelled can be seen on the next line.
            Application.DoEvents()
            ' On cancel the loop exits before Update for the current row, and later rows keep
            ' whatever VisFlag they had before. ShowData below still runs on that partial result.
            If Cancelled = True Then Exit For
            ' Commits this row's VisFlag edit from the grid before moving to the next row.
            ugTitles.Rows(X).Update()
        Next X

        lblMessage.Text = "Loading Results..."
        lblMessage.Refresh()
        ' Reached after the scan finishes or is cancelled, with the VisFlag values just written.
        ShowData()
        panelProgress.Hide()

    End Sub

    ''' <summary>
    ''' Replays the last edit command by calling the same click handler the menu would. The handler
    ''' receives this call's sender and e, not the original menu item's. This method only reads
    ''' LastCommand and never changes it.
    ''' </summary>
    Private Sub RepeatCommand(ByVal sender As Object, ByVal e As System.EventArgs)
        ' FPTs.None means nothing has been recorded yet, so the user is told and no handler runs.
        If LastCommand = FPTs.None Then
            MsgBox("No previous command to repeat", MsgBoxStyle.Information, "Error")
            Exit Sub
        End If

        Select Case LastCommand
            Case FPTs.AppendText
                cmAppend_Click(sender, e)
            Case FPTs.ChangeArtist
                cmChangeArtist_Click(sender, e)
            Case FPTs.ChangeDiscID_1Dash
                cmChangeDiscIDLeft1_Click(sender, e)
            Case FPTs.ChangeDiscID_2Dash
                cmChangeDiscIDLeft2_Click(sender, e)
            Case FPTs.ChangeDiscID_Entire
                cmChangeDiscIDEntire_Click(sender, e)
            Case FPTs.ChangeTitle
                cmChangeTitle_Click(sender, e)
            Case FPTs.CommaAAddToArtist
                cmCommaAAddToArtist_Click(sender, e)
            Case FPTs.CommaAAddToTitle
                cmCommaAAddToTitle_Click(sender, e)
            Case FPTs.CommaADeleteFromArtist
                cmCommaARemoveFromArtist_Click(sender, e)
            Case FPTs.CommaADeleteFromTitle
                cmCommaARemoveFromTitle_Click(sender, e)
            Case FPTs.CommaFlipArtistReverse
                cmCommaFlipArtistReverse_Click(sender, e)
            Case FPTs.CommaFlipArtistStraight
                cmCommaFlipArtistToStraight_Click(sender, e)
            Case FPTs.CommaTheAddToArtist
                cmCommaTheAddToArtist_Click(sender, e)
            Case FPTs.CommaTheAddToTitle
                cmCommaTheAddToTitle_Click(sender, e)
            Case FPTs.CommaTheDeleteFromArtist
                cmCommaTheRemoveFromArtist_Click(sender, e)
            Case FPTs.CommaTheDeleteFromTitle
                cmCommaTheRemoveFromTitle_Click(sender, e)
            Case FPTs.CommitCPChanges
                cmCommitCP_Click(sender, e)
            ' Convert and Export both go to cmExportConvert_Click, so a repeat does not tell them
            ' apart.
            Case FPTs.Convert
                cmExportConvert_Click(sender, e)
            Case FPTs.Copy
                cmCopyFiles_Click(sender, e)
            Case FPTs.CorrectSingleDigitTracks
                cmCorrectSingleDigitTracks_Click(sender, e)
            Case FPTs.Delete
                cmDelete_Click(sender, e)
            Case FPTs.Edit
                cmEdit_Click(sender, e)
            Case FPTs.Export
                cmExportConvert_Click(sender, e)
            Case FPTs.FolderNameExtract
                cmFolderNameExtract_Click(sender, e)
            Case FPTs.ForceALLCAPSArtist
                cmForceALLCAPSArtist_Click(sender, e)
            Case FPTs.ForceALLCAPSTitle
                cmForceALLCAPSTitle_Click(sender, e)
            Case FPTs.ForceCapsArtist
                cmForceCapsArtist_Click(sender, e)
            Case FPTs.ForceCapsBoth
                cmForceCapsBoth_Click(sender, e)
            Case FPTs.ForceCapsTitle
                cmForceCapsTitle_Click(sender, e)
            Case FPTs.Move
                cmMoveFiles_Click(sender, e)
            Case FPTs.Play
                cmPlay_Click(sender, e)
            Case FPTs.Replace
                cmReplace_Click(sender, e)
            Case FPTs.ShiftLeft
                cmShiftLeft_Click(sender, e)
            Case FPTs.ShiftRight
                cmShiftRight_Click(sender, e)
            Case FPTs.SplitField
                cmSplit_Click(sender, e)
            ' Note the letter order: SwapAD maps to cmSwapDA_Click, and SwapTD below maps to
            ' cmSwapDT_Click.
            Case FPTs.SwapAD
                cmSwapDA_Click(sender, e)
            Case FPTs.SwapAT
                cmSwapAT_Click(sender, e)
            Case FPTs.SwapTD
                cmSwapDT_Click(sender, e)
            Case FPTs.Trim
                cmTrim_Click(sender, e)

            ' Any other recorded value gets a warning and nothing is run.
            Case Else
                MsgBox("Command not supported in repeat function", MsgBoxStyle.Exclamation, "Error")
        End Select
    End Sub

End Class
