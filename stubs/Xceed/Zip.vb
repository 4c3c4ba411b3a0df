' Stands in for Xceed.Zip (Xceed Zip for .NET): a zip archive's items, the QuickZip calls that
' extract and write archives, and the licence key holder, all on System.IO.Compression.
Namespace Global.Xceed.Zip

    Public Class ZipArchive
        Private ReadOnly ZipPath As String

        Public Sub New(ByVal zipFile As DiskFile)
            ZipPath = zipFile.FullName
        End Sub

        ' The files and folders in the archive, those of its folders too when recursive. A folder
        ' named only in the paths of its files is an item as well.
        Public Function GetItems(ByVal recursive As Boolean) As FileSystemItem()
            Dim items As New List(Of FileSystemItem)
            Dim folders As New HashSet(Of String)
            Using z = ZipFile.OpenRead(ZipPath)
                For Each e In z.Entries
                    Dim parts() As String = e.FullName.Split("/"c)
                    For i As Integer = 1 To If(recursive, parts.Length - 1, 1)
                        If i < parts.Length AndAlso folders.Add(String.Join("/", parts, 0, i) & "/") Then
                            items.Add(New FileSystemItem(ZipPath, String.Join("/", parts, 0, i) & "/", Nothing))
                        End If
                    Next
                    If e.Name <> "" AndAlso (recursive OrElse parts.Length = 1) Then
                        items.Add(New FileSystemItem(ZipPath, e.FullName, e.LastWriteTime.DateTime))
                    End If
                Next
            End Using
            Return items.ToArray()
        End Function
    End Class

    ' The Booleans mean the same in both calls. replaceExisting: a file (on Unzip) or entry (on Zip)
    ' of the same name is replaced, else it is kept and the new one skipped. recursive: the archive's
    ' folders (on Unzip) or a given folder's subfolders (on Zip) are taken too, else only the top
    ' level. preservePaths: a file keeps its folders (below destinationFolder, or inside the archive
    ' less the drive or root), else it goes in by its name alone.
    Public Class QuickZip

        ' Extracts the files whose names match one of the wildcard patterns ("*", "*.mp3", a file
        ' name; letter case ignored).
        Public Shared Sub Unzip(ByVal zipFileName As String, ByVal destinationFolder As String, ByVal replaceExisting As Boolean, ByVal recursive As Boolean, ByVal preservePaths As Boolean, ByVal ParamArray filesToUnzip() As String)
            Using z = ZipFile.OpenRead(zipFileName)
                For Each e In z.Entries
                    If e.Name = "" OrElse Not (recursive OrElse e.FullName = e.Name) OrElse Not Matches(e.Name, filesToUnzip) Then Continue For
                    Dim target As String = Path.Combine(destinationFolder, If(preservePaths, e.FullName, e.Name))
                    If File.Exists(target) AndAlso Not replaceExisting Then Continue For
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    e.ExtractToFile(target, True)
                Next
            End Using
        End Sub

        ' Writes the files into the archive, which is created if missing. A folder among them adds
        ' the files in it.
        Public Shared Sub Zip(ByVal zipFileName As String, ByVal replaceExisting As Boolean, ByVal recursive As Boolean, ByVal preservePaths As Boolean, ByVal ParamArray filesToZip() As String)
            Using z = ZipFile.Open(zipFileName, ZipArchiveMode.Update)
                For Each given In filesToZip
                    Dim files() As String = {given}
                    If Directory.Exists(given) Then files = Directory.GetFiles(given, "*", If(recursive, SearchOption.AllDirectories, SearchOption.TopDirectoryOnly))
                    For Each f In files
                        Dim full As String = Path.GetFullPath(f)
                        Dim name As String = If(preservePaths, full.Substring(Path.GetPathRoot(full).Length).Replace("\"c, "/"c), Path.GetFileName(full))
                        Dim old = z.GetEntry(name)
                        If old IsNot Nothing Then
                            If Not replaceExisting Then Continue For
                            old.Delete()
                        End If
                        z.CreateEntryFromFile(full, name)
                    Next
                Next
            End Using
        End Sub

        Private Shared Function Matches(ByVal name As String, ByVal patterns() As String) As Boolean
            For Each p In patterns
                If Regex.IsMatch(name, "^" & Regex.Escape(p).Replace("\*", ".*").Replace("\?", ".") & "$", RegexOptions.IgnoreCase) Then Return True
            Next
            Return False
        End Function
    End Class

    ' Holds the key the program sets at start; it unlocks nothing here.
    Public Class Licenser
        Public Shared Property LicenseKey As String
    End Class

End Namespace
