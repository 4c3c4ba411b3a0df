Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Data
Imports System.Collections.ObjectModel
Imports System.Text.RegularExpressions

Imports System.Xml.XPath

Imports Xceed.Zip

Imports Microsoft.Win32

Imports HundredMilesSoftware.UltraID3Lib


Partial Public Class frmMAIN


#Region " MAIN PROCEDURES "

    ''' <summary>
    ''' Chooses the grid source in priority order: a view of rows with VisFlag = 1 while either
    ''' duplicate-search flag is set, else a view filtered by MediaSearchString if it is non-empty,
    ''' else all of dtFiles.
    ''' </summary>
    Private Sub ShowData()
        If bDupSearch Or bDDupSearch Then
            dvSongs = New DataView(dtFiles, "VisFlag = 1", "", DataViewRowState.CurrentRows)

            ugTitles.DataSource = dvSongs
            ugTitles.DataBind()
        Else
            If MediaSearchString <> "" Then
                dvSongs = New DataView(dtFiles, MediaSearchString, "", DataViewRowState.CurrentRows)

                ugTitles.DataSource = dvSongs
                ugTitles.DataBind()
            Else
                ugTitles.DataSource = dtFiles
                ugTitles.DataBind()
            End If
        End If
        ' Run after every bind so that whichever source was chosen gets the same layout; these
        ' column keys must exist in the bound table or the lookup fails.
        ugTitles.DisplayLayout.Bands(0).Columns("iFileType").Hidden = True
        ugTitles.DisplayLayout.Bands(0).Columns("iTitleFormat").Hidden = True
        ugTitles.DisplayLayout.Bands(0).Columns("FilesID").Hidden = True
        ugTitles.DisplayLayout.Bands(0).Columns("VisFlag").Hidden = True
        ugTitles.DisplayLayout.Bands(0).Columns("CP").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox

        SetContextMenu()

        DisplayTotals()

        ' The stop button shows only while a duplicate-search view is bound.
        menuStopSearch.Visible = (bDupSearch Or bDDupSearch)
    End Sub


    ''' <summary>
    ''' Total counts every row in dtFiles while Visible counts the grid's rows after the view
    ''' filter, so with 50 rows of which 12 match MediaSearchString the bar reads Total: 50 and
    ''' Visible: 12.
    ''' </summary>
    Private Sub DisplayTotals()
        Me.lblTotal.Text = "Total: " & dtFiles.Count.ToString
        Me.lblSelected.Text = "Selected: " & ugTitles.Selected.Rows.Count
        Me.lblVisible.Text = "Visible: " & ugTitles.Rows.Count
    End Sub

    Private Sub ImportTitles()
        Dim iResult As Integer

        Dim frmImpTitles As New frmImportTitles
        ' Reset before the dialog so that only a cancel set during this dialog, or later during
        ' the walk, stops the import.
        Cancelled = False
        frmImpTitles.ShowDialog(Me)

        If Not Cancelled Then
            ' A 1-based VB Collection used as a queue: the head (index 1) is scanned and then
            ' removed, and subfolders are appended at the end, so folders are visited
            ' breadth-first.
            Dim colFileFolders As New Collection

            Dim diWalkDir As DirectoryInfo
            Dim diWalkFile As FileSystemInfo

            Dim iSongCount As Long = 0
            Dim iFileCount As Long = 0
            Dim iFolderCount As Long = 0
            Dim sFileName As String = ""
            Dim sCleanFileName As String = ""
            Dim sFileExt As String = ""

            Dim FRow As dsFiles.FilesRow
            Dim bCPChanged As Boolean = False
            Dim sZipResult As String = ""

            bSearchOn = False

            colBadFiles.Clear()
            lblMessage.Text = "Reading Files..."
            lbl2.Text = ""
            ProgressBar1.Value = 0
            panelProgress.BringToFront()
            panelProgress.Show()
            Application.DoEvents()

            ' The grid is moved onto dtBlankTable so it is not bound to dtFiles while rows are
            ' bulk-added; ShowData rebinds it at the end.
            ugTitles.BeginUpdate()
            ugTitles.DataSource = dtBlankTable
            ugTitles.EndUpdate()

            Application.DoEvents()

            ' With AppendToExisting set, the new rows are added after the rows already loaded;
            ' otherwise the earlier import is discarded.
            If Not AppendToExisting Then dtFiles.Clear()

            Application.DoEvents()

            ' Paired with EndLoadData after ExitLoops, which every exit path reaches: normal
            ' completion, cancel and the trial limit.
            dtFiles.BeginLoadData()
            Application.DoEvents()


            colFileFolders.Add(New DirectoryInfo(My.Settings.ImportPath))

            Do

                diWalkDir = colFileFolders(1)
                lblMessage.Text = "Reading Files..."
                lbl2.Text = diWalkDir.FullName
                lbl2.Refresh()
                ProgressBar1.Value = 0
                ' The maximum counts both files and subfolders, but Value only advances for files,
                ' so the bar stops short in folders that have subfolders. A folder whose listing
                ' can't be read is reported with the bad files and skipped.
                Try
                    ProgressBar1.Maximum = diWalkDir.GetFileSystemInfos.Length
                Catch
                    AddBadFile("Error reading folder", diWalkDir.FullName)
                    GoTo SkipThisFolder
                End Try
                panelProgress.Show()
                panelProgress.Refresh()
                Application.DoEvents()
                iFileCount = 0

                For Each diWalkFile In diWalkDir.GetFileSystemInfos
                    If TypeOf diWalkFile Is System.IO.DirectoryInfo And My.Settings.ImportSubFolders Then
                        colFileFolders.Add(diWalkFile)
                    End If
                    If TypeOf diWalkFile Is System.IO.FileInfo Then
                        iFileCount += 1
                        ' iFileCount restarts for each folder and drives the progress bar;
                        ' iSongCount runs across the whole import and includes files that are
                        ' later skipped.
                        iSongCount += 1

                        ProgressBar1.Value = iFileCount

                        Application.DoEvents()

                        ' Checked after DoEvents lets the form process a cancel; jumping to
                        ' ExitLoops keeps the rows already added.
                        If Cancelled Then GoTo ExitLoops

                        ' The extension is lowercased so matching ignores case; an unlisted
                        ' extension is skipped silently and is not recorded as a bad file.
                        sFileExt = LCase(diWalkFile.Extension)

                        Select Case sFileExt
                            Case ".avi" : FileType = FileTypes.AVI
                            Case ".bin" : FileType = FileTypes.BIN
                            Case ".dat" : FileType = FileTypes.DAT
                            Case ".divx" : FileType = FileTypes.DIVX
                            Case ".flac", ".ogg" : FileType = FileTypes.FLAC
                            Case ".flv" : FileType = FileTypes.FLV
                            Case ".gvi" : FileType = FileTypes.GVI
                            Case ".kar" : FileType = FileTypes.KAR
                            Case ".kfn" : FileType = FileTypes.KFN
                            Case ".kmf" : FileType = FileTypes.KMF
                            Case ".kok" : FileType = FileTypes.KOK
                            Case ".mid", ".mdi" : FileType = FileTypes.MID
                            Case ".mp3"
                                Dim sFC As String = diWalkFile.FullName
                                ' The Mid statement overwrites the last three characters, so
                                ' "C:\K\Song.mp3" becomes "C:\K\Song.cdg"; if that companion file
                                ' exists, the mp3 is typed MP3G instead of MP3.
                                Mid(sFC, Len(sFC) - 2, 3) = "cdg"
                                If File.Exists(sFC) Then
                                    FileType = FileTypes.MP3G
                                Else
                                    FileType = FileTypes.MP3
                                End If
                            Case ".mp4", ".m4v" : FileType = FileTypes.MP4
                            Case ".mpg", ".mpeg" : FileType = FileTypes.MPEG
                            Case ".m4a" : FileType = FileTypes.MP4A
                            Case ".ots" : FileType = FileTypes.OTS
                            Case ".ra", ".ram" : FileType = FileTypes.RA
                            Case ".vob" : FileType = FileTypes.VOB
                            Case ".wav" : FileType = FileTypes.WAV
                            Case ".wma" : FileType = FileTypes.WMA
                            Case ".wmv" : FileType = FileTypes.WMV
                            Case ".zip"

                                ' With TestZips on, a non-empty ZipTest result becomes the
                                ' bad-file reason, then the contents are renamed after the zip's
                                ' base name ("Song.zip" passes "Song"); with it off, every zip is
                                ' accepted unchecked.
                                If My.Settings.TestZips Then
                                    sZipResult = ZipTest(diWalkFile.FullName)

                                    If sZipResult <> "" Then
                                        AddBadFile(sZipResult, diWalkFile.FullName)
                                        GoTo SkipThisFile
                                    End If

                                    Try
                                        RenameZipFileContents(diWalkFile.FullName, Mid$(diWalkFile.Name, 1, diWalkFile.Name.Length - diWalkFile.Extension.Length))
                                    Catch
                                        AddBadFile("Error renaming files within zip file", diWalkFile.FullName)
                                        GoTo SkipThisFile
                                    End Try
                                End If

                                FileType = FileTypes.MP3GZIP
                            Case Else
                                GoTo SkipThisFile
                        End Select

                        Try
                            ' Since the read-only bit is known to be set, the Xor clears only that
                            ' bit. Any failure to read or write the attributes logs the file and
                            ' skips it.
                            If (GetAttr(diWalkFile.FullName) And FileAttribute.ReadOnly) = FileAttribute.ReadOnly Then
                                ' Remove Read-Only Attribute
                                SetAttr(diWalkFile.FullName, GetAttr(diWalkFile.FullName) Xor FileAttribute.ReadOnly)
                            End If
                        Catch
                            AddBadFile("Error accessing file attributes", diWalkFile.FullName)
                            GoTo SkipThisFile
                        End Try

                        ' Strips the extension, so "ABC01 - Artist - Title.mp3" gives "ABC01 -
                        ' Artist - Title"; sCleanFileName keeps this raw name before spacing and
                        ' format changes.
                        sFileName = Mid$(diWalkFile.Name, 1, diWalkFile.Name.Length - diWalkFile.Extension.Length)

                        sCleanFileName = sFileName

                        sFileName = RemoveExtraSpaces(sFileName)

                        sFileName = ParseSong(My.Settings.TitleFormat, sFileName)

                        ' With SafeNameOn off, the file on disk is renamed to the parsed name;
                        ' sFilePath must be set before RenameCurrentFile, and a False result logs
                        ' and skips the file.
                        If My.Settings.SafeNameOn = False Then
                            sFilePath = diWalkFile.FullName

                            If Not RenameCurrentFile(sFileName) Then
                                AddBadFile("Error Renaming File", diWalkFile.FullName)
                                GoTo SkipThisFile
                            End If
                        End If

                        FRow = dtFiles.NewFilesRow

                        ' In safe mode the disk is untouched: CP marks rows whose parsed name
                        ' differs from the current name, and FullPath keeps the current name so it
                        ' still points at the real file.
                        If My.Settings.SafeNameOn Then
                            If sFileName <> sCleanFileName Then
                                FRow.CP = True
                                bCPChanged = True
                            Else
                                FRow.CP = False
                            End If
                            FRow.FileName = sCleanFileName
                            FRow.FullPath = diWalkDir.FullName & "\" & sCleanFileName & diWalkFile.Extension
                        Else
                            FRow.CP = False
                            FRow.FileName = sFileName
                            FRow.FullPath = diWalkDir.FullName & "\" & sFileName & sFileExt
                        End If

                        ' DiscID, Artist and Title come from shared fields that are read only
                        ' after ParseSong has run for this file.
                        FRow.DiscID = sDiscID
                        FRow.Artist = sArtist
                        FRow.Title = sTitle
                        FRow.FileType = FileTypeName(FileType)
                        FRow.TitleFormat = TitleFormatName(My.Settings.TitleFormat)

                        ' Kilobytes, truncated: 5,000,000 bytes / 1024 = 4882.8, stored as 4882.
                        ' FileLen reads FullPath, so in rename mode it needs the new name to be
                        ' present on disk.
                        FRow.Size = Int(FileLen(FRow.FullPath) / 1024)
                        FRow.iFileType = FileType
                        FRow.iTitleFormat = My.Settings.TitleFormat

                        dtFiles.AddFilesRow(FRow)
                        ' Counts rows added across the whole import and is never reset per folder;
                        ' when unlicensed, the tenth row triggers the message and the walk stops,
                        ' keeping those ten rows.
                        iFolderCount += 1
                        If Not Licensed And iFolderCount >= 10 Then
                            MsgBox(10.ToString & " file trial mode limit." & vbCrLf & vbCrLf & _
                                    "Please activate the program" & vbCrLf & _
                                    " to unlock this limit.", _
                                     MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, "Trial Mode Limitation")
                            GoTo ExitLoops
                        End If
SkipThisFile:
                    End If
                Next diWalkFile
SkipThisFolder:
                ' Drops the folder just scanned from the head of the queue; the loop ends once no
                ' queued folders remain.
                colFileFolders.Remove(1)

            Loop While colFileFolders.Count > 0
ExitLoops:
            panelProgress.Show()
            lblMessage.Text = "Cleaning Up..."
            lbl2.Text = ""
            panelProgress.Refresh()
            dtFiles.EndLoadData()
            Application.DoEvents()
            lblMessage.Text = "Loading Data into Grid..."
            panelProgress.Refresh()

            ' Clearing the search flags makes ShowData bind the full table or the
            ' MediaSearchString view rather than the VisFlag view.
            bSearchOn = False
            bDupSearch = False
            bDDupSearch = False

            ShowData()

            ' The CP column is shown only if some row was flagged during this import, and the same
            ' flag is stored in cvCP before the settings are saved.
            ugTitles.DisplayLayout.Bands(0).Columns("CP").Hidden = Not bCPChanged

            My.Settings.cvCP = bCPChanged

            SaveFormSettings()

            panelProgress.Hide()

            ' colBadFiles is filled by AddBadFile during the walk; after the list dialog closes,
            ' bMoveBadFiles decides whether MoveBadFiles runs.
            If colBadFiles.Count > 0 Then
                iResult = MsgBox("Import Process Complete" & vbLf & vbLf & colBadFiles.Count & " files failed processing and were not imported.  Would you like to see a list of them?", MsgBoxStyle.ApplicationModal Or MsgBoxStyle.YesNo Or MsgBoxStyle.Information, Nothing)

                If iResult = MsgBoxResult.Yes Then
                    Dim frmBF As New frmBadFiles
                    frmBF.ShowDialog(Me)
                    If bMoveBadFiles Then MoveBadFiles()
                End If
            End If

        End If
    End Sub


    ''' <summary>
    ''' Returns how many separators the name contains, stores their 1-based positions in the shared
    ''' iSP array and sets sSeparator. " - " wins with any count, then " -- " with any count, and
    ''' otherwise every single hyphen counts; a name with no hyphen returns 0 and leaves both shared
    ''' fields unchanged.
    ''' </summary>
    Private Function FormatCheck(ByVal FileName As String) As Integer
        Dim i As Integer

        If InStr(FileName, "-") = 0 Then
            FormatCheck = 0
            Exit Function
        End If

        Dim sp As Integer
        sp = 0

        'MATCH " - "
        For i = 1 To Len(FileName) - 3
            ' For "A - B - C" the matches start at 2 and 6, so iSP(1)=2, iSP(2)=6 and the result
            ' is 2.
            If Mid(FileName, i, 3) = " - " Then
                sp = sp + 1
                iSP(sp) = i
            End If
        Next i

        If sp > 0 Then
            sSeparator = " - "
            FormatCheck = sp
            Exit Function
        End If

        'MATCH " -- "
        sp = 0
        For i = 1 To Len(FileName) - 4
            If Mid(FileName, i, 4) = " -- " Then
                sp = sp + 1
                iSP(sp) = i
            End If
        Next i

        If sp > 0 Then
            sSeparator = " -- "
            FormatCheck = sp
            Exit Function
        End If

        'MATCH "-"
        sp = 0
        ' The loop stops one character short of the end, so a name whose only hyphen is its last
        ' character returns 0. "ABC-Artist-Title" gives iSP(1)=4, iSP(2)=11 and returns 2.
        For i = 1 To Len(FileName) - 1
            If Mid(FileName, i, 1) = "-" Then
                sp = sp + 1
                iSP(sp) = i
            End If
        Next i
        sSeparator = "-"
        FormatCheck = sp

    End Function

#End Region
End Class
