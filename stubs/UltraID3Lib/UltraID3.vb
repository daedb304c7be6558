' Replacement for the UltraID3Lib ID3 reader, which can't be had here. It reads for real through
' TagLibSharp: the ID3v2 title, artist, album and attached pictures, and the ID3v1 title, artist
' and album. Only the members that the program calls are here.
Public Class UltraID3
    Public Property ID3v23Tag As New ID3v23Tag
    Public Property ID3v1Tag As New ID3v1Tag

    ''' <summary>
    ''' Throws when TagLibSharp can't read the file. A tag the file doesn't have reads as empty.
    ''' </summary>
    Public Sub Read(ByVal my_File As String)
        Using my_Tags As TagLib.File = TagLib.File.Create(my_File)
            ID3v23Tag = New ID3v23Tag(my_Tags.GetTag(TagLib.TagTypes.Id3v2, False))
            ID3v1Tag = New ID3v1Tag(my_Tags.GetTag(TagLib.TagTypes.Id3v1, False))
        End Using
    End Sub
End Class

Public Class ID3v1Tag
    Public ReadOnly Property Title As String = ""
    Public ReadOnly Property Artist As String = ""
    Public ReadOnly Property Album As String = ""

    Friend Sub New(Optional ByVal my_Tag As TagLib.Tag = Nothing)
        If my_Tag Is Nothing Then Exit Sub
        Title = If(my_Tag.Title, "")
        Artist = If(my_Tag.FirstPerformer, "")
        Album = If(my_Tag.Album, "")
    End Sub
End Class

Public Class ID3v23Tag
    Inherits ID3v1Tag
    Public ReadOnly Property Frames As New ID3FrameCollection

    Friend Sub New(Optional ByVal my_Tag As TagLib.Tag = Nothing)
        MyBase.New(my_Tag)
        If my_Tag Is Nothing Then Exit Sub
        For Each my_Picture As TagLib.IPicture In my_Tag.Pictures
            Frames.Add(New ID3PictureFrame(New Drawing.Bitmap(New IO.MemoryStream(my_Picture.Data.Data))))
        Next
    End Sub
End Class

Public Enum MultipleInstanceFrameTypes
    AttachedPicture
End Enum

Public Class ID3FrameCollection
    Inherits List(Of ID3PictureFrame)

    ''' <summary>
    ''' Every frame read is an attached picture.
    ''' </summary>
    Public Function GetFrames(ByVal my_Type As MultipleInstanceFrameTypes) As ID3FrameCollection
        Return Me
    End Function
End Class

Public Class ID3PictureFrame
    Public ReadOnly Property Picture As Drawing.Bitmap

    Friend Sub New(ByVal my_Picture As Drawing.Bitmap)
        Picture = my_Picture
    End Sub
End Class
