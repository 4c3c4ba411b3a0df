Imports HundredMilesSoftware.UltraID3Lib
Imports System.IO

Partial Public Class frmMAIN

    ''' <summary>
    ''' Changes the string in place through ByRef. It raises the first character and any letter that
    ''' follows a space, '.', '_', '-' or '(' or the two letters "Mc", and leaves every other
    ''' character as it is. For example "mcdonald (live)" becomes "McDonald (Live)".
    ''' </summary>
    Private Sub AutoCapitalize(ByRef sC As String)
        'Assumes string is all Lower, and only capitalizes "^Word" or " Word" or ".Word" or "_Word" or "Mc Word" or "(Word" or "-Word"
        Dim pos As Integer

        ' An empty string skips the loop and is returned unchanged.
        For pos = 1 To Len(sC)
            If pos = 1 Then
                ' The Mid$ statement overwrites one character inside sC without changing its
                ' length.
                Mid$(sC, 1, 1) = UCase$(Mid$(sC, 1, 1))
            ElseIf (pos > 2 AndAlso Mid$(sC, pos - 2, 2) = "Mc") Or Mid$(sC, pos - 1, 1) = " " Or Mid$(sC, pos - 1, 1) = "." Or Mid$(sC, pos - 1, 1) = "_" Or Mid$(sC, pos - 1, 1) = "-" Or Mid$(sC, pos - 1, 1) = "(" Then
                ' At pos 2 the "Mc" test is skipped by AndAlso, so Mid$ never gets a start
                ' position below 1.
                Mid$(sC, pos, 1) = UCase$(Mid$(sC, pos, 1))
            End If
        Next
    End Sub

    ''' <summary>
    ''' StrConv lowers the whole string first and raises the start of each word, so mixed or
    ''' all-caps input is normalised before the AutoCapitalize pass raises letters after punctuation
    ''' again.
    ''' </summary>
    Private Sub ForcedAutoCapitalize(ByRef sC As String)
        'Doesn't assume all lower - Forced Proper Case  converts "Inner-City Blues" to "Inner-city Blues"
        sC = StrConv(sC, VbStrConv.ProperCase)
        AutoCapitalize(sC)
    End Sub

    ''' <summary>
    ''' Copies one grid row into the form-level working fields that the rename, tag, copy, move and
    ''' play routines read. With isSelectedRowIndex set, RowNum indexes the selected rows rather
    ''' than the whole grid, so AddToPlayFolder's index 0 means the first selected row.
    ''' </summary>
    Private Sub GetRowValues(ByVal RowNum As Integer, ByVal isSelectedRowIndex As Boolean)
        If isSelectedRowIndex Then
            sArtist = ugTitles.Selected.Rows(RowNum).Cells("Artist").Value
            sTitle = ugTitles.Selected.Rows(RowNum).Cells("Title").Value
            sDiscID = ugTitles.Selected.Rows(RowNum).Cells("DiscID").Value
            sFileName = ugTitles.Selected.Rows(RowNum).Cells("FileName").Value
            sFilePath = ugTitles.Selected.Rows(RowNum).Cells("FullPath").Value
            ' sOFilePath keeps the starting path, because RenameCurrentFile and
            ' ChangeCurrentFileType overwrite sFilePath.
            sOFilePath = ugTitles.Selected.Rows(RowNum).Cells("FullPath").Value
            bCP = ugTitles.Selected.Rows(RowNum).Cells("CP").Value
            TitleFormat = ugTitles.Selected.Rows(RowNum).Cells("iTitleFormat").Value
            FileType = ugTitles.Selected.Rows(RowNum).Cells("iFileType").Value
        Else
            sArtist = ugTitles.Rows(RowNum).Cells("Artist").Value
            sTitle = ugTitles.Rows(RowNum).Cells("Title").Value
            sDiscID = ugTitles.Rows(RowNum).Cells("DiscID").Value
            sFileName = ugTitles.Rows(RowNum).Cells("FileName").Value
            sFilePath = ugTitles.Rows(RowNum).Cells("FullPath").Value
            sOFilePath = ugTitles.Rows(RowNum).Cells("FullPath").Value
            bCP = ugTitles.Rows(RowNum).Cells("CP").Value
            TitleFormat = ugTitles.Rows(RowNum).Cells("iTitleFormat").Value
            FileType = ugTitles.Rows(RowNum).Cells("iFileType").Value
        End If

        ' Takes the last three characters of the path, lowercased, so "C:\Songs\Abba.MP3" gives
        ' "mp3". CopyCurrentFile and MoveCurrentFile rebuild destination names from this value.
        sEXT = LCase(Mid(sFilePath, Len(sFilePath) - 2, 3))
    End Sub

    ''' <summary>
    ''' Writes the working fields back to dtFiles, locating the row by its FilesID primary key each
    ''' time. Both the numeric codes and their display names are stored, so the text columns stay
    ''' consistent with iFileType and iTitleFormat.
    ''' </summary>
    Private Sub SaveRowValues(ByVal RowNum As Integer, ByVal isSelectedRowIndex As Boolean)
        Dim FilesID As Integer

        If isSelectedRowIndex Then FilesID = ugTitles.Selected.Rows(RowNum).Cells("FilesID").Value Else FilesID = ugTitles.Rows(RowNum).Cells("FilesID").Value
        ' Rows.Find needs a primary key on dtFiles and returns Nothing for an unknown FilesID, in
        ' which case setting Item raises an exception.
        dtFiles.Rows.Find(FilesID).Item("Artist") = sArtist
        dtFiles.Rows.Find(FilesID).Item("Title") = sTitle
        dtFiles.Rows.Find(FilesID).Item("DiscID") = sDiscID
        dtFiles.Rows.Find(FilesID).Item("FileName") = sFileName
        dtFiles.Rows.Find(FilesID).Item("FullPath") = sFilePath
        dtFiles.Rows.Find(FilesID).Item("CP") = bCP
        dtFiles.Rows.Find(FilesID).Item("TitleFormat") = TitleFormatName(TitleFormat)
        dtFiles.Rows.Find(FilesID).Item("FileType") = FileTypeName(FileType)
        dtFiles.Rows.Find(FilesID).Item("iFileType") = FileType
        dtFiles.Rows.Find(FilesID).Item("iTitleFormat") = TitleFormat
    End Sub

    ''' <summary>
    ''' Builds a file name without an extension from the three parts in the order the format names.
    ''' With Artist "Abba", Title "Waterloo" and DiscID "SC100-05", Standard gives "SC100-05 - Abba
    ''' - Waterloo" and Baltimore gives "Waterloo - Abba SC100-05".
    ''' </summary>
    Private Function AssembleFileName(ByVal Format As TitleFormats, ByVal Artist As String, ByVal Title As String, ByVal DiscID As String) As String

        Select Case Format

            Case TitleFormats.MP3G_Standard
                AssembleFileName = DiscID & " - " & Artist & " - " & Title

            Case TitleFormats.MP3G_DTA
                AssembleFileName = DiscID & " - " & Title & " - " & Artist

            Case TitleFormats.MP3G_Baltimore
                AssembleFileName = Title & " - " & Artist & " " & DiscID

            Case TitleFormats.MP3G_ATD
                AssembleFileName = Artist & " - " & Title & " - " & DiscID

            Case TitleFormats.MP3_AT
                AssembleFileName = Artist & " - " & Title

            Case TitleFormats.MP3_TA
                AssembleFileName = Title & " - " & Artist

            Case TitleFormats.MP3G_D_AT
                AssembleFileName = DiscID & " " & Artist & " - " & Title

            Case TitleFormats.MP3G_TAD
                AssembleFileName = Title & " - " & Artist & " - " & DiscID

            Case Else
                ' An unrecognised format produces an empty name, and RenameCurrentFile would then
                ' leave only the extension.
                AssembleFileName = "" ' ERROR

        End Select


    End Function

    ''' <summary>
    ''' Renames the current file within its own folder and keeps the original extension, lowercased.
    ''' On success it updates sFileName and sFilePath and clears bCP. On any exception it stores the
    ''' message in sError, returns False and leaves the working fields untouched.
    ''' </summary>
    Private Function RenameCurrentFile(ByVal NewName As String) As Boolean
        sError = ""

        Dim oFInfo As New System.IO.FileInfo(sFilePath)
        Dim sNewName As String = NewName & LCase(oFInfo.Extension)
        Dim sNewPath As String = oFInfo.DirectoryName & "\" & sNewName
        Dim S2 As String
        Dim sNewPath2 As String

        Try
            ' Mono's Rename refuses a file's own path, so a file whose name stays is not renamed.
            If FileType <> FileTypes.MP3GZIP AndAlso oFInfo.FullName = New System.IO.FileInfo(sNewPath).FullName Then GoTo Renamed
            Select Case FileType
                Case FileTypes.MP3G
                    ' An MP3+G song is a pair of files, so the mp3 is renamed first and the cdg
                    ' beside it second.
                    FileSystem.Rename(sFilePath, sNewPath)

                    S2 = sFilePath
                    ' The cdg path is made by overwriting the last three characters of the mp3
                    ' path, so "Song.mp3" becomes "Song.cdg".
                    Mid(S2, Len(S2) - 2, 3) = "cdg"

                    sNewPath2 = sNewPath
                    Mid(sNewPath2, Len(sNewPath2) - 2, 3) = "cdg"

                    Try
                        FileSystem.Rename(S2, sNewPath2)
                    Catch
                        ' The mp3 gets its old name back, so the pair stays together under the
                        ' working path.
                        FileSystem.Rename(sNewPath, sFilePath)
                        Throw
                    End Try
                Case FileTypes.MP3GZIP

                    ' Zip archives go through RenameZipFile with the bare new name. A False result
                    ' returns before the working fields change.
                    If Not RenameZipFile(sFilePath, NewName) Then Return False

                Case Else 'Other 
                    FileSystem.Rename(sFilePath, sNewPath)
            End Select
Renamed:

            ' Because sNewPath keeps the original extension, sFilePath points at the zip, the mp3
            ' or the other file as appropriate.
            sFileName = NewName
            sFilePath = sNewPath
            bCP = False
            Return True

        Catch ex As Exception
            sError = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes Title and Artist to both ID3v1 and ID3v2.3 tags and clears the comments. The ID3v1
    ''' values pass through TrimTo30 because that tag version holds 30-character text fields. Plain
    ''' MP3 files get no album or track.
    ''' </summary>
    Private Sub WriteMP3IDTag(ByVal FileToTag As String)
        Dim ID3 As New UltraID3()
        ID3.Read(FileToTag)
        ID3.ID3v1Tag.WriteFlag = True
        ID3.ID3v23Tag.WriteFlag = True
        ID3.ID3v1Tag.Title = TrimTo30(sTitle)
        ID3.ID3v1Tag.Artist = TrimTo30(sArtist)
        ID3.ID3v23Tag.Title = sTitle
        ID3.ID3v23Tag.Artist = sArtist
        ID3.ID3v1Tag.Comments = ""
        ID3.ID3v23Tag.Comments = ""

        If FileType <> FileTypes.MP3 Then
            ' A DiscID whose third-from-last character is "-" is split into album and track. For
            ' example "SC100-05" (length 8) gives track "05" and album "SC100". Shorter or
            ' unhyphenated IDs are stored whole as the album.
            If sDiscID.Length > 3 Then
                If Mid(sDiscID, sDiscID.Length - 2, 1) = "-" Then
                    ID3.ID3v1Tag.SetTrackNum(Mid(sDiscID, sDiscID.Length - 1, 2))
                    ID3.ID3v23Tag.SetTrackNum(Mid(sDiscID, sDiscID.Length - 1, 2))
                    ID3.ID3v23Tag.Album = Mid(sDiscID, 1, sDiscID.Length - 3)
                    ID3.ID3v1Tag.Album = Mid(sDiscID, 1, sDiscID.Length - 3)
                Else
                    ID3.ID3v23Tag.Album = sDiscID
                    ID3.ID3v1Tag.Album = sDiscID
                End If
            Else
                ID3.ID3v23Tag.Album = sDiscID
                ID3.ID3v1Tag.Album = sDiscID
            End If
        End If
        ID3.Write()
    End Sub

    ''' <summary>
    ''' Fills sArtist, sTitle and sDiscID from the file's tags, preferring ID3v2.3 and falling back
    ''' to ID3v1. A field is replaced only when a tag holds non-blank text, so values already loaded
    ''' from the grid survive empty tags.
    ''' </summary>
    Private Sub ReadMP3IDTag(ByVal FileToRead As String)
        Dim ID3 As New UltraID3()
        ID3.Read(FileToRead)

        If FileType = FileTypes.MP3G Or FileType = FileTypes.MP3 Then
            If Trim(ID3.ID3v23Tag.Artist).Length > 0 Then
                sArtist = ID3.ID3v23Tag.Artist
            ElseIf Trim(ID3.ID3v1Tag.Artist).Length > 0 Then
                sArtist = ID3.ID3v1Tag.Artist
            End If

            If Trim(ID3.ID3v23Tag.Title).Length > 0 Then
                sTitle = ID3.ID3v23Tag.Title
            ElseIf Trim(ID3.ID3v1Tag.Title).Length > 0 Then
                sTitle = ID3.ID3v1Tag.Title
            End If

            If Trim(ID3.ID3v23Tag.Album).Length > 0 Then
                sDiscID = ID3.ID3v23Tag.Album
            ElseIf Trim(ID3.ID3v1Tag.Album).Length > 0 Then
                sDiscID = ID3.ID3v1Tag.Album
            End If
        End If

        ' This reverses WriteMP3IDTag's split. Album "SC100" with track "5" becomes "SC100-05",
        ' and a two-character track is appended as it is.
        If FileType = FileTypes.MP3G And sDiscID.Length > 0 Then
            If Trim(ID3.ID3v23Tag.TrackNum.Value).Length > 0 Then
                If Trim(ID3.ID3v23Tag.TrackNum.Value).Length = 1 Then
                    sDiscID = sDiscID & "-0" & Trim(ID3.ID3v23Tag.TrackNum.Value)
                Else
                    sDiscID = sDiscID & "-" & Trim(ID3.ID3v23Tag.TrackNum.Value)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Converts between a loose mp3/cdg pair and a zip of the pair, both kept in the file's own
    ''' folder. Exceptions set sError and return False. When the type already matches, the function
    ''' ends without a Return and yields the default False.
    ''' </summary>
    Private Function ChangeCurrentFileType(ByVal NewType As FileTypes, ByVal DeleteOriginalFile As Boolean) As Boolean

        If FileType <> NewType Then

            Try
                Select Case FileType

                    Case FileTypes.MP3G
                        Select Case NewType
                            Case FileTypes.MP3GZIP
                                Dim oFInfo As New System.IO.FileInfo(sFilePath)

                                ' The zip is named after sFileName, so the mp3 and cdg inside must
                                ' carry that same base name.
                                Dim NewFileName As String = oFInfo.DirectoryName & "\" & sFileName & ".zip"

                                Dim FilesToZip(1) As String
                                FilesToZip(0) = oFInfo.DirectoryName & "\" & sFileName & ".mp3"
                                FilesToZip(1) = oFInfo.DirectoryName & "\" & sFileName & ".cdg"

                                If CreateZipFile(NewFileName, True, FilesToZip) Then
                                    ' The originals are deleted only when the zip was created and
                                    ' the caller asked for deletion.
                                    If DeleteOriginalFile Then
                                        File.Delete(FilesToZip(0))
                                        File.Delete(FilesToZip(1))
                                    End If
                                Else
                                    sError = "Error creating zip file"
                                    Return False
                                End If

                                sFilePath = NewFileName

                        End Select

                    Case FileTypes.MP3GZIP
                        Select Case NewType
                            Case FileTypes.MP3G
                                Dim oFInfo As New System.IO.FileInfo(sFilePath)

                                ' The entries are first renamed after sFileName, whatever they
                                ' were called (sOldFileName is set by Export only).
                                RenameZipFileContents(sFilePath, sFileName)

                                ' The archive is extracted beside itself. The extracted pair is
                                ' then renamed from sOldFileName to sFileName.
                                UnZipMP3GToPath(sFilePath, oFInfo.DirectoryName)
                                Try
                                    ' A rename failure here is ignored, for example when the
                                    ' extracted names already match sFileName.
                                    My.Computer.FileSystem.RenameFile(oFInfo.DirectoryName & "\" & sOldFileName & ".mp3", sFileName & ".mp3")
                                    My.Computer.FileSystem.RenameFile(oFInfo.DirectoryName & "\" & sOldFileName & ".cdg", sFileName & ".cdg")
                                Catch ex As Exception
                                End Try

                                If DeleteOriginalFile Then File.Delete(sFilePath)

                                ' From here on the working path is the mp3 half of the pair.
                                sFilePath = oFInfo.DirectoryName & "\" & sFileName & ".mp3"
                        End Select

                    Case Else
                        Return False
                End Select

            Catch ex As Exception
                sError = ex.Message
                Return False
            End Try
            ' Reached after every handled case, so FileType is switched only once no exception has
            ' been raised.
            FileType = NewType
            Return True
        End If
    End Function

    ''' <summary>
    ''' Copies the current song into DestPath, overwriting any existing files, under NewName or by
    ''' default under sFileName. It returns the full destination path, which for MP3+G is the mp3
    ''' half.
    ''' </summary>
    Private Function CopyCurrentFile(ByVal DestPath As String, Optional ByVal NewName As String = "") As String
        If NewName = "" Then NewName = sFileName

        Select Case FileType
            Case FileTypes.MP3G

                File.Copy(sFilePath, DestPath & "\" & NewName & ".mp3", True)
                S2 = sFilePath
                Mid(S2, Len(S2) - 2, 3) = "cdg"
                File.Copy(S2, DestPath & "\" & NewName & ".cdg", True)
                Return DestPath & "\" & NewName & ".mp3"
            Case Else
                ' The extension comes from sEXT, so GetRowValues must have run for this row first.
                File.Copy(sFilePath, DestPath & "\" & NewName & "." & sEXT, True)
                Return DestPath & "\" & NewName & "." & sEXT
        End Select
    End Function

    ''' <summary>
    ''' Moves the current song into DestPath under its current name and returns the new path.
    ''' sFilePath is not updated. File.Move raises an exception if the destination file already
    ''' exists.
    ''' </summary>
    Private Function MoveCurrentFile(ByVal DestPath As String) As String

        Select Case FileType
            Case FileTypes.MP3G

                File.Move(sFilePath, DestPath & "\" & sFileName & ".mp3")
                S2 = sFilePath
                Mid(S2, Len(S2) - 2, 3) = "cdg"
                File.Move(S2, DestPath & "\" & sFileName & ".cdg")
                Return DestPath & "\" & sFileName & ".mp3"
            Case Else
                File.Move(sFilePath, DestPath & "\" & sFileName & "." & sEXT)
                Return DestPath & "\" & sFileName & "." & sEXT
        End Select

    End Function

    ''' <summary>
    ''' Puts a playable copy of the first selected song into PlayPath and returns the path of its
    ''' audio file. It returns an empty string when unzipping, moving or copying fails. The source
    ''' file is copied or extracted and never moved.
    ''' </summary>
    Private Function AddToPlayFolder(Optional ByVal SingerName As String = "") As String
        GetRowValues(0, True)
        'File is already named correctly
        Dim sResults As String = ""
        Dim sFileEXT As String = ""
        Dim sPlayFileName As String = ""

        If SingerName <> "" Then
            'build a name based on Singer ~ Title - Artist [DiscID]
            SingerName = SingerName & " ~ "
            ' For example singer "Ann", Title "Waterloo", Artist "Abba" and DiscID "SC100-05" give
            ' "Ann ~ Waterloo - Abba [SC]". Only the first two DiscID characters are used.
            sPlayFileName = SingerName & sTitle & " - " & sArtist
            If sDiscID.Length > 1 Then sPlayFileName += " [" & Mid$(sDiscID, 1, 2) & "]"

        Else
            'Play as is
            sPlayFileName = sFileName
        End If

        If FileType = FileTypes.MP3GZIP Then

            ' The entries are renamed after the song's file name before extraction.
            RenameZipFileContents(sFilePath, sFileName)

            If UnZipFile(sFilePath) Then ' Good UnZip

                Dim diArr As DirectoryInfo = New DirectoryInfo(UnZipPath)
                Dim ri As FileInfo
                For Each ri In diArr.GetFiles
                    Try
                        ' Any earlier play file with the same name is removed first, because
                        ' File.Move does not overwrite. Failures here are ignored.
                        Kill(PlayPath & "\" & sPlayFileName & ri.Extension)
                    Catch ex As Exception
                    End Try

                    Try
                        File.Move(UnZipPath & "\" & ri.Name, PlayPath & "\" & sPlayFileName & ri.Extension)
                    Catch ex As Exception
                        MsgBox("Problem moving file to the play folder.", MsgBoxStyle.Exclamation, "Play Aborted")
                        Return ""
                    End Try
                    ' The audio file's extension is kept so that the returned path names the mp3
                    ' or wma rather than the cdg.
                    If LCase(ri.Extension) = ".mp3" Or LCase(ri.Extension) = ".wma" Then sFileEXT = ri.Extension

                Next
            Else
                MsgBox("Problem Unzipping file.", MsgBoxStyle.Exclamation, "Play Aborted")
                Return ""
            End If
        Else

            Try
                Dim oFInfo As New System.IO.FileInfo(sFilePath)
                sFileEXT = oFInfo.Extension
                File.Copy(sFilePath, PlayPath & "\" & sPlayFileName & sFileEXT, True)
                If FileType = FileTypes.MP3G Then
                    Dim sCDGPath As String = sFilePath
                    ' Here the last four characters ".mp3" are replaced with ".cdg".
                    Mid(sCDGPath, Len(sCDGPath) - 3, 4) = ".cdg"
                    File.Copy(sCDGPath, PlayPath & "\" & sPlayFileName & ".cdg", True)
                End If
            Catch ex As Exception
                MsgBox("Problem copying file to the play folder.", MsgBoxStyle.Exclamation, "Play Aborted")
                Return ""
            End Try
        End If

        sResults = PlayPath & "\" & sPlayFileName & sFileEXT
        ' Title and artist are blanked only on the singer-named copy, never on the library file.
        If LCase(sFileEXT) = ".mp3" And SingerName <> "" Then
            Dim ID3 As New UltraID3()
            ID3.Read(sResults)
            ID3.ID3v1Tag.WriteFlag = True
            ID3.ID3v23Tag.WriteFlag = True
            ID3.ID3v23Tag.Title = ""
            ID3.ID3v23Tag.Artist = ""
            ID3.ID3v1Tag.Title = ""
            ID3.ID3v1Tag.Artist = ""
            ID3.Write()
        End If

        Return sResults
    End Function

    ''' <summary>
    ''' Asks for a singer, stages the song through AddToPlayFolder and opens the result with its
    ''' associated player. InputBox returns an empty string for Cancel as well as for empty input,
    ''' and both end the routine.
    ''' </summary>
    Private Sub KJPlay()
        Dim sSinger As String = InputBox("Singer's Name", "KJ Play")
        If sSinger = "" Then Exit Sub

        Dim sPlayFile As String = AddToPlayFolder(sSinger)
        If sPlayFile <> "" Then
            ShellOpen(sPlayFile)
        End If
    End Sub

    ''' <summary>
    ''' Gives the display label that SaveRowValues stores in the TitleFormat column. Unknown codes
    ''' show as "ERROR".
    ''' </summary>
    Private Function TitleFormatName(ByVal TitleFormat As TitleFormats) As String

        Select Case TitleFormat
            Case Is = TitleFormats.MP3G_Standard
                Return "Standard"
            Case Is = TitleFormats.MP3G_DTA
                Return "D - T - A"
            Case Is = TitleFormats.MP3G_Baltimore
                Return "Baltimore"
            Case Is = TitleFormats.MP3G_ATD
                Return "A - T - D"
            Case Is = TitleFormats.MP3_AT
                Return "A - T"
            Case Is = TitleFormats.MP3_TA
                Return "T - A"
            Case Is = TitleFormats.MP3G_D_AT
                Return "D A - T"
            Case Is = TitleFormats.MP3G_TAD
                Return "T - A - D"
            Case Else
                Return "ERROR"
        End Select
    End Function

    ''' <summary>
    ''' Gives the display label that SaveRowValues stores in the FileType column. FLAC is labelled
    ''' "FLAC/OGG", and unknown codes return "ERROR".
    ''' </summary>
    Private Function FileTypeName(ByVal FType As FileTypes) As String
        Select Case FType
            Case Is = FileTypes.AVI
                Return "AVI Video"
            Case Is = FileTypes.BIN
                Return "BIN"
            Case Is = FileTypes.DAT
                Return "DAT"
            Case Is = FileTypes.DIVX
                Return "DIVX"
            Case Is = FileTypes.FLAC
                Return "FLAC/OGG"
            Case Is = FileTypes.FLV
                Return "FLV"
            Case Is = FileTypes.GVI
                Return "GVI"
            Case Is = FileTypes.KAR
                Return "KAR"
            Case Is = FileTypes.KFN
                Return "KFN"
            Case Is = FileTypes.KMF
                Return "KMF"
            Case Is = FileTypes.KOK
                Return "KOK"
            Case Is = FileTypes.MID
                Return "MIDI"
            Case Is = FileTypes.MP3G
                Return "MP3+G"
            Case Is = FileTypes.MP3GZIP
                Return "MP3+G Zip"
            Case Is = FileTypes.MP3
                Return "MP3 Audio"
            Case Is = FileTypes.MP4A
                Return "MP4 Audio"
            Case Is = FileTypes.MP4
                Return "MP4 Video"
            Case Is = FileTypes.MPEG
                Return "MPEG Video"
            Case Is = FileTypes.OTS
                Return "OTS"
            Case Is = FileTypes.RA
                Return "Real Audio"
            Case Is = FileTypes.VOB
                Return "VOB"
            Case Is = FileTypes.WAV
                Return "WAV Audio"
            Case Is = FileTypes.WMA
                Return "WMA Audio"
            Case Is = FileTypes.WMV
                Return "WMV Video"

            Case Else
                Return "ERROR"
        End Select
    End Function

    ''' <summary>
    ''' Queues a file for MoveBadFiles. For an mp3 it also queues the cdg of the same base name, so
    ''' a song pair is set aside together even though only one half failed.
    ''' </summary>
    Private Sub AddBadFile(ByVal ErrorMessage As String, ByVal FullPath As String)
        'For MOVEFILES
        Dim oFInfo As New System.IO.FileInfo(FullPath)

        Dim oBadFile As New BadFile
        oBadFile.Path = FullPath
        oBadFile.Name = oFInfo.Name
        oBadFile.ErrorMessage = ErrorMessage
        colBadFiles.Add(oBadFile)

        'CDG of MP3 File

        If LCase(oFInfo.Extension) = ".mp3" Then
            Dim S2 As String = oFInfo.FullName
            Mid(S2, Len(S2) - 2, 3) = "cdg"

            Dim oBadFile2 As New BadFile
            oBadFile2.Path = S2
            ' Strips the four characters ".mp3" from the name, so "Song.mp3" becomes "Song.cdg".
            oBadFile2.Name = Mid(oFInfo.Name, 1, oFInfo.Name.Length - 4) & ".cdg"
            oBadFile2.ErrorMessage = "CDG file of the matching MP3"
            colBadFiles.Add(oBadFile2)
        End If

    End Sub

    ''' <summary>
    ''' Does nothing unless sMoveBadFilesPath is set. Otherwise it moves every queued file there and
    ''' then drops grid rows whose files no longer exist. Finally it refreshes the totals and
    ''' reports how many moves succeeded.
    ''' </summary>
    Friend Sub MoveBadFiles()
        If sMoveBadFilesPath <> "" Then
            lblMessage.Text = "Moving Files..."
            lbl2.Text = ""

            ProgressBar1.Maximum = colBadFiles.Count
            ProgressBar1.Value = 0

            panelProgress.Show()
            Dim count As Integer = 0
            S = ""

            For Each ABadFile As BadFile In colBadFiles
                count += 1
                ProgressBar1.Value = count
                lbl2.Text = ABadFile.Name
                ' Lets the label and progress bar repaint during the loop.
                Application.DoEvents()
                Try
                    ' AllDialogs shows the system file dialogs, including overwrite prompts. With
                    ' ThrowException, cancelling raises an exception, so a cancelled move is not counted.
                    My.Computer.FileSystem.MoveFile(ABadFile.Path, sMoveBadFilesPath & "\" & ABadFile.Name, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.ThrowException)
                Catch ex As Exception
                    ' A failed move is taken off the count, so the final message reports only the
                    ' files that moved.
                    count -= 1
                End Try

            Next

            lblMessage.Text = "Scanning grid for removed files..."
            Dim Cnt As Integer = ugTitles.Rows.Count - 1

            ProgressBar1.Value = 0
            ProgressBar1.Maximum = Cnt + 1
            ' The loop walks backwards so that deleting a row does not shift the rows still to be
            ' checked. An empty grid gives Cnt = -1 and skips the loop.
            For Rnum As Integer = Cnt To 0 Step -1
                ProgressBar1.Value = Cnt - Rnum
                ProgressBar1.Refresh()
                If Not File.Exists(ugTitles.Rows(Rnum).Cells("FullPath").Value) Then
                    ' The False argument deletes the row without a confirmation prompt.
                    ugTitles.Rows(Rnum).Delete(False)
                End If
            Next

            panelProgress.Hide()

            DisplayTotals()

            MsgBox(count.ToString & " files moved", MsgBoxStyle.Information, "Finished Moving")
        End If
    End Sub

End Class
