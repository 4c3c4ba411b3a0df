Imports System.IO
Imports Xceed
Imports Xceed.Zip
Imports Xceed.FileSystem

Module modZip
    ''' <summary>
    ''' Checks one song archive and returns the error report, which is empty when the archive
    ''' passes. Each entry is checked for a repeated extension, a CDG track and timestamps before
    ''' 1985; directories count as errors, and an archive with no CDG adds one more. Old timestamps
    ''' are repaired only when no other error was found: the archive is unzipped, the files are
    ''' stamped with the current time, and they are rezipped over the original.
    ''' </summary>
    Friend Function ZipTest(ByVal ZipFilePath As String) As String
        Dim S As String = ""
        Dim errCnt As Integer = 0
        Dim sExt As String = ""
        Dim sFExts As String = ""
        Dim bHasCDG As Boolean = False
        Dim bSetFileDates As Boolean = False  'THis variable is set if any zip file has files with time stamps before 1985

        Try

            Dim z As ZipArchive = New ZipArchive(New DiskFile(ZipFilePath))
            Dim FSI As FileSystemItem

            For Each FSI In z.GetItems(True)
                If (FSI.Attributes And FileAttributes.Directory) <> FileAttributes.Directory Then
                    'CHECK FOR DUPLICATE EXTENSIONS

                    sExt = LCase(Right(FSI.Name, 4))       'GRAB ONLY THE EXTENSION
                    ' sExt holds the last four characters, so "a.mp3" gives ".mp3". sFExts
                    ' collects these space-separated, and a later "b.MP3" is found by InStr and
                    ' reported as a duplicate.
                    If Len(sFExts) >= Len(sExt) Then                       'MAKE SURE FIELD IS AT LEAST AS LONG AS EXTNESION
                        If InStr(sFExts, sExt) <> 0 Then                  'CHECK IF EXTENSION IS ALREADY IN FIELD, IF SO REPORT ERROR
                            errCnt = errCnt + 1
                            S = S & "Error #" & errCnt.ToString & " - Zip contains 2 or more files with the same extension." & vbCrLf
                        Else
                            sFExts = sFExts & sExt & " "  'NOT IN FIELD SO ADD IT TO THE FIELD
                        End If
                    Else   'FIELD IS SHORTER THAN EXTNESION SO CAN'T BE IN THE FIELD SO ADD TO IT
                        sFExts = sFExts & sExt & " "
                    End If

                    If sExt = ".cdg" Then bHasCDG = True

                    ' Each of the three timestamps is checked only when the entry has it.
                    If FSI.HasCreationDateTime AndAlso FSI.CreationDateTime < New DateTime(1985, 1, 1) Then
                        bSetFileDates = True
                    End If
                    If FSI.HasLastAccessDateTime AndAlso FSI.LastAccessDateTime < New DateTime(1985, 1, 1) Then
                        bSetFileDates = True
                    End If
                    If FSI.HasLastWriteDateTime AndAlso FSI.LastWriteDateTime < New DateTime(1985, 1, 1) Then
                        bSetFileDates = True
                    End If
                Else
                    errCnt = errCnt + 1
                    S = S & "Error #" & errCnt.ToString & " - Zip contains subdirectory." & vbCrLf
                End If
            Next

            If Not bHasCDG Then
                errCnt = errCnt + 1
                S = S & "Error #" & errCnt.ToString & " - Zip does not contain a CDG file." & vbCrLf
            End If
        Catch ex As Exception
            ' An exception's text also makes S non-empty, which blocks the timestamp repair below.
            S = S & ex.ToString & vbCrLf
        End Try

        If bSetFileDates Then
            If S = "" Then
                If UnZipFile(ZipFilePath) Then
                    Dim DI As New DirectoryInfo(UnZipPath)
                    Dim FI As FileSystemInfo         'USED TO HOLD THE TOP LEVEL FOLDers from the directory
                    ' Slot 0 takes the .mp3 or .wma file and slot 1 takes the .cdg file; these two
                    ' paths are the only files put back in the archive.
                    Dim sPArray(1) As String

                    For Each FI In DI.GetFileSystemInfos
                        If TypeOf FI Is FileInfo Then
                            FI.CreationTime = Now
                            FI.LastAccessTime = Now
                            FI.LastWriteTime = Now
                            If LCase(FI.Extension) = ".mp3" Or LCase(FI.Extension) = ".wma" Then sPArray(0) = FI.FullName
                            If LCase(FI.Extension) = ".cdg" Then sPArray(1) = FI.FullName
                        End If
                    Next

                    ' CreateZipFile deletes the original archive first, then writes the two files
                    ' to the same path; a slot left empty is left out.
                    If Not CreateZipFile(ZipFilePath, True, sPArray.Where(Function(P) P IsNot Nothing).ToArray()) Then
                        errCnt = errCnt + 1
                        S = S & "Error #" & errCnt.ToString & " - Zip failed to rezip for timestamp error fix." & vbCrLf
                    End If
                Else
                    errCnt = errCnt + 1
                    S = S & "Error #" & errCnt.ToString & " - Zip failed to unzip for timestamp error fix." & vbCrLf
                End If
            Else
                errCnt = errCnt + 1
                S = S & "Error #" & errCnt.ToString & " - Zip contains file(s) with invalid DateStamps.  Could not fix because other errors exist.  Fix other errors and retest to fix this issue." & vbCrLf
            End If

        End If

        Return S
    End Function

    ''' <summary>
    ''' Empties UnZipPath, then extracts the whole archive into it, and returns False if UnZipPath
    ''' can't be emptied, the archive is missing or extraction throws. Read-only flags are cleared
    ''' before the delete and again after extracting, so the next clear can delete these files.
    ''' </summary>
    Friend Function UnZipFile(ByVal ZipFilePath As String) As Boolean
        Dim FI As FileInfo
        Dim DI As New DirectoryInfo(UnZipPath)
        Dim FA As FileInfo() = DI.GetFiles("*.*", SearchOption.TopDirectoryOnly)

        For Each FI In FA
            SetAttr(FI.FullName, GetAttr(FI.FullName) And Not FileAttribute.ReadOnly)
        Next

        If DI.GetFiles.GetLength(0) > 0 Then
            Try : Kill(UnZipPath & "\*.*") : Catch ex As Exception : Return False : End Try
        End If

        FI = New FileInfo(ZipFilePath)  'IF ZIP FILE IS NOt FOund exit
        If Not FI.Exists Then Return False

        Try
            Xceed.Zip.QuickZip.Unzip(ZipFilePath, UnZipPath, True, True, False, "*")
        Catch ex As Exception
            Return False
        End Try

        FA = DI.GetFiles("*.*", SearchOption.TopDirectoryOnly)
        For Each FI In FA
            SetAttr(FI.FullName, GetAttr(FI.FullName) And Not FileAttribute.ReadOnly)
        Next

        Return True

    End Function

    ''' <summary>
    ''' Extracts in two passes, .mp3 entries and then .cdg entries, into the given folder without
    ''' emptying it first. If the second pass throws, files from the first pass stay and False is
    ''' returned.
    ''' </summary>
    Friend Function UnZipMP3GToPath(ByVal ZipFilePath As String, ByVal PathToUnzipTo As String) As Boolean
        Dim FI As FileInfo
        FI = New FileInfo(ZipFilePath)
        If Not FI.Exists Then Return False

        Try
            Xceed.Zip.QuickZip.Unzip(ZipFilePath, PathToUnzipTo, True, False, False, "*.mp3")
            Xceed.Zip.QuickZip.Unzip(ZipFilePath, PathToUnzipTo, True, False, False, "*.cdg")
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Friend Function UnZipSpecificFile(ByVal ZipFileFullPath As String, ByVal FileToExtract As String, ByVal DestinationFolder As String) As Boolean
        Try
            Xceed.Zip.QuickZip.Unzip(ZipFileFullPath, DestinationFolder, True, True, False, FileToExtract)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Any existing file at the target is deleted first, so the result holds only FilesToAdd; a
    ''' failed delete is ignored and the call continues.
    ''' </summary>
    Friend Function CreateZipFile(ByVal ZipFileFullPath As String, ByVal OverwriteExisting As Boolean, ByVal FilesToAdd() As String) As Boolean
        'CREATES A ZIP FILE FROM THE GIVEN FILES AND DOES NOT INCLUDE ANY SUBDIRECTORIES
        Try
            If File.Exists(ZipFileFullPath) Then Kill(ZipFileFullPath)  'DELETE THE INPUT FILE IF IT EXISTS
        Catch ex As Exception
            'THIS EXCEPTION SHOULD ACTUALLY BE 'KILL NOT FOUND EXCEPTION
        End Try

        Try
            Xceed.Zip.QuickZip.Zip(ZipFileFullPath, OverwriteExisting, False, False, FilesToAdd)
            Application.DoEvents()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Renames the archive to NewName in its own folder with the extension lowercased, then renames
    ''' the entries inside, so "Old.ZIP" with "Artist - Title" becomes "Artist - Title.zip". Returns
    ''' False if either step throws.
    ''' </summary>
    Friend Function RenameZipFile(ByVal FilePath As String, ByVal NewName As String) As Boolean
        Dim FI As New FileInfo(FilePath)
        Dim NewPath As String = FI.DirectoryName & "\" & NewName & LCase(FI.Extension)

        Try
            ' The file rename is skipped when the path is unchanged, but the entries are still
            ' renamed.
            If FI.FullName <> New FileInfo(NewPath).FullName Then Rename(FilePath, NewPath)

            Return RenameZipFileContents(NewPath, NewName)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Friend Function RenameZipFileContents(ByVal FilePath As String, ByVal NewName As String) As Boolean
        'RENAME FILES INSIDE ZIP
        Try
            Dim z As ZipArchive = New ZipArchive(New DiskFile(FilePath))
            Dim FSI As FileSystemItem
            Dim DotPos As Integer
            Dim FileExtension As String

            For Each FSI In z.GetItems(True)
                If FSI.Attributes <> FileAttributes.Directory Then
                    ' Scans back to the last dot. With no dot the loop ends at 0, and a dot only
                    ' at position 1 also gives no extension, so ".hidden" is renamed to NewName
                    ' alone.
                    For DotPos = FSI.Name.Length To 1 Step -1
                        If Mid(FSI.Name, DotPos, 1) = "." Then Exit For
                    Next
                    If DotPos > 1 Then FileExtension = LCase(Mid(FSI.Name, DotPos)) Else FileExtension = ""
                    ' For example, "track01.MP3" with NewName "Song" becomes "Song.mp3"; a name
                    ' that already matches is left untouched.
                    If FSI.Name <> NewName & FileExtension Then
                        ' When the names differ only in letter case, the entry passes through a
                        ' name with "!" before the extension, so each step changes it to a
                        ' different name.
                        If UCase(FSI.Name) = UCase(NewName & FileExtension) Then
                            FSI.Name = NewName & "!" & FileExtension
                            FSI.Name = NewName & FileExtension
                        Else
                            FSI.Name = NewName & FileExtension
                        End If
                    End If
                End If
            Next

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns the first .mp3 at the top of UnZipPath, or an empty string when there is none or the
    ''' folder can't be read.
    ''' </summary>
    Friend Function GetMP3FileInUnzipPath() As String
        Try
            Dim DI As New DirectoryInfo(UnZipPath)
            Dim FI As FileInfo() = DI.GetFiles("*.mp3", SearchOption.TopDirectoryOnly)

            Return FI(0).FullName
        Catch ex As Exception
            Return ""
        End Try

    End Function
End Module
