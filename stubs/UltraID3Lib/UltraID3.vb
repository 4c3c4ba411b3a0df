' Stands in for UltraID3Lib (Hundred Miles Software): reads and writes the ID3v1 and ID3v2.3 tags
' of an MP3 file, through TagLibSharp.
Namespace Global.HundredMilesSoftware.UltraID3Lib

    Public Class UltraID3
        Private FilePath As String

        Public ReadOnly Property ID3v1Tag As New ID3v1Tag
        Public ReadOnly Property ID3v23Tag As New ID3v23Tag

        ' Loads both tags of the file; a tag the file lacks reads as empty strings.
        Public Sub Read(ByVal path As String)
            FilePath = path
            Using f = TagLib.File.Create(path)
                ID3v1Tag.Load(f.GetTag(TagLib.TagTypes.Id3v1, False))
                ID3v23Tag.Load(f.GetTag(TagLib.TagTypes.Id3v2, False))
            End Using
        End Sub

        ' Saves into the file read the tags whose WriteFlag is set; the file's other tags stay as they are.
        Public Sub Write()
            Using f = TagLib.File.Create(FilePath)
                If ID3v1Tag.WriteFlag Then ID3v1Tag.Store(f.GetTag(TagLib.TagTypes.Id3v1, True))
                If ID3v23Tag.WriteFlag Then ID3v23Tag.Store(f.GetTag(TagLib.TagTypes.Id3v2, True))
                f.Save()
            End Using
        End Sub
    End Class

    ' The fields both tag versions hold.
    Public MustInherit Class ID3Tag
        Public Property WriteFlag As Boolean
        Public Property Title As String = ""
        Public Property Artist As String = ""
        Public Property Album As String = ""
        Public Property Comments As String = ""

        Public MustOverride Sub SetTrackNum(ByVal trackNum As String)

        Friend Overridable Sub Load(ByVal tag As TagLib.Tag)
            Title = If(tag.Title, "")
            Album = If(tag.Album, "")
            Comments = If(tag.Comment, "")
        End Sub

        Friend Overridable Sub Store(ByVal tag As TagLib.Tag)
            tag.Title = Title
            tag.Album = Album
            tag.Comment = Comments
        End Sub
    End Class

    ' ID3v1: 30 characters a text field (longer text is cut when written) and a track byte.
    Public Class ID3v1Tag
        Inherits ID3Tag
        Private Track As UInteger

        Public Overrides Sub SetTrackNum(ByVal trackNum As String)
            Track = CUInt(Val(trackNum))
        End Sub

        Friend Overrides Sub Load(ByVal tag As TagLib.Tag)
            If tag Is Nothing Then Return
            MyBase.Load(tag)
            Artist = String.Join(";", tag.Performers)   ' TagLib splits the artist at ";"
            Track = tag.Track
        End Sub

        Friend Overrides Sub Store(ByVal tag As TagLib.Tag)
            MyBase.Store(tag)
            tag.Performers = {Artist}
            tag.Track = Track
        End Sub
    End Class

    ' ID3v2, written as version 2.3; the track number is kept as the text of its TRCK frame.
    Public Class ID3v23Tag
        Inherits ID3Tag

        Public ReadOnly Property TrackNum As New TrackNumFrame

        Public Overrides Sub SetTrackNum(ByVal trackNum As String)
            Me.TrackNum.Value = trackNum
        End Sub

        Friend Overrides Sub Load(ByVal tag As TagLib.Tag)
            If tag Is Nothing Then Return
            MyBase.Load(tag)
            Dim v2 As TagLib.Id3v2.Tag = tag
            Dim artistFrame = TagLib.Id3v2.TextInformationFrame.Get(v2, "TPE1", False)
            Artist = If(artistFrame Is Nothing, "", String.Join("/", artistFrame.Text))   ' TagLib splits a 2.3 artist at "/"
            TrackNum.Value = If(v2.GetTextAsString("TRCK"), "")
        End Sub

        Friend Overrides Sub Store(ByVal tag As TagLib.Tag)
            MyBase.Store(tag)
            Dim v2 As TagLib.Id3v2.Tag = tag
            v2.Version = 3
            v2.SetTextFrame("TPE1", Artist)
            v2.SetTextFrame("TRCK", TrackNum.Value)
        End Sub
    End Class

    Public Class TrackNumFrame
        Public Property Value As String = ""
    End Class

End Namespace
