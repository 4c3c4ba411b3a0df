' Stands in for Xceed.FileSystem (Xceed Zip for .NET): DiskFile names a file on disk, and
' FileSystemItem is a file or folder inside a zip archive, read and renamed through System.IO.Compression.
Namespace Global.Xceed.FileSystem

    Public Class DiskFile
        Friend ReadOnly FullName As String

        Public Sub New(ByVal fullName As String)
            Me.FullName = fullName
        End Sub
    End Class

    Public Class FileSystemItem
        Private ReadOnly ZipPath As String
        Private EntryName As String   ' its full name inside the archive; a folder's ends with "/"
        Private ReadOnly LastWrite As DateTime?   ' Nothing for a folder

        Friend Sub New(ByVal zipPath As String, ByVal entryName As String, ByVal lastWrite As DateTime?)
            Me.ZipPath = zipPath
            Me.EntryName = entryName
            Me.LastWrite = lastWrite
        End Sub

        ' The last part of its name inside the archive. Setting it renames the file's entry in the
        ' archive on disk: the data is copied to a new entry, with its time, and the old one is deleted.
        Public Property Name As String
            Get
                Dim s As String = EntryName.TrimEnd("/"c)
                Return s.Substring(s.LastIndexOf("/"c) + 1)
            End Get
            Set(ByVal value As String)
                Dim newName As String = EntryName.Substring(0, EntryName.LastIndexOf("/"c) + 1) & value
                Using z = ZipFile.Open(ZipPath, ZipArchiveMode.Update)
                    Dim old = z.GetEntry(EntryName)
                    Dim e = z.CreateEntry(newName)
                    e.LastWriteTime = old.LastWriteTime
                    Using r = old.Open(), w = e.Open()
                        r.CopyTo(w)
                    End Using
                    old.Delete()
                End Using
                EntryName = newName
            End Set
        End Property

        Public ReadOnly Property Attributes As FileAttributes
            Get
                Return If(EntryName.EndsWith("/"), FileAttributes.Directory, FileAttributes.Normal)
            End Get
        End Property

        ' A zip entry stores only its last-write time.
        Public ReadOnly Property HasCreationDateTime As Boolean = False
        Public ReadOnly Property CreationDateTime As DateTime
        Public ReadOnly Property HasLastAccessDateTime As Boolean = False
        Public ReadOnly Property LastAccessDateTime As DateTime

        Public ReadOnly Property HasLastWriteDateTime As Boolean
            Get
                Return LastWrite.HasValue
            End Get
        End Property

        Public ReadOnly Property LastWriteDateTime As DateTime
            Get
                Return LastWrite.GetValueOrDefault()
            End Get
        End Property
    End Class

End Namespace
