''' <summary>
''' The ID3v1 tag of an MP3 file: the last 128 bytes, starting "TAG", with fixed-width Latin-1
''' fields. A file without a tag gives empty fields. Track is the ID3v1.1 track byte, kept in the
''' last two bytes of the comment. Update writes the fields back, replacing the old tag or adding
''' one at the end of the file.
''' </summary>
Public Class MP3ID3v1
    Public Enum FrameTypes
        Title
        Artist
        Album
        Year
        Comment
        Track
    End Enum

    Private Shared ReadOnly Latin1 As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
    ' Offset and width of each text field inside the tag, in FrameTypes order.
    Private Shared ReadOnly Offsets() As Integer = {3, 33, 63, 93, 97}
    Private Shared ReadOnly Widths() As Integer = {30, 30, 30, 4, 30}
    Private ReadOnly FileName As String
    Private ReadOnly Tag(127) As Byte
    Private HasTag As Boolean

    ''' <summary>
    ''' Throws when the file cannot be opened, for example while it is still being written.
    ''' </summary>
    Public Sub New(ByVal file As String)
        FileName = file
        Using stream As New IO.FileStream(file, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)
            If stream.Length >= 128 Then
                stream.Seek(-128, IO.SeekOrigin.End)
                stream.Read(Tag, 0, 128)
                HasTag = Latin1.GetString(Tag, 0, 3) = "TAG"
            End If
        End Using
        If Not HasTag Then
            Array.Clear(Tag, 0, 128)
            Latin1.GetBytes("TAG").CopyTo(Tag, 0)
            Tag(127) = 255
        End If
    End Sub

    Default Public Property Item(ByVal frame As FrameTypes) As String
        Get
            If Not HasTag Then Return ""
            If frame = FrameTypes.Track Then
                If Tag(125) = 0 And Tag(126) <> 0 Then Return CStr(Tag(126))
                Return ""
            End If
            Dim width As Integer = Widths(frame)
            ' An ID3v1.1 tag holds the track, so its comment is only 28 bytes wide.
            If frame = FrameTypes.Comment And Tag(125) = 0 Then width = 28
            Return Latin1.GetString(Tag, Offsets(frame), width)
        End Get
        Set(ByVal value As String)
            HasTag = True
            If frame = FrameTypes.Track Then
                Dim track As Integer = 0
                If IsNumeric(value) Then track = CInt(value)
                Tag(125) = 0
                Tag(126) = CByte(Math.Max(0, Math.Min(255, track)))
                Exit Property
            End If
            Dim width As Integer = Widths(frame)
            If frame = FrameTypes.Comment Then width = 28
            Array.Clear(Tag, Offsets(frame), width)
            Dim bytes() As Byte = Latin1.GetBytes(value)
            Array.Copy(bytes, 0, Tag, Offsets(frame), Math.Min(bytes.Length, width))
        End Set
    End Property

    Public Sub Update()
        Using stream As New IO.FileStream(FileName, IO.FileMode.Open, IO.FileAccess.ReadWrite)
            Dim oldTag(2) As Byte
            If stream.Length >= 128 Then
                stream.Seek(-128, IO.SeekOrigin.End)
                stream.Read(oldTag, 0, 3)
            End If
            If Latin1.GetString(oldTag) = "TAG" Then
                stream.Seek(-128, IO.SeekOrigin.End)
            Else
                stream.Seek(0, IO.SeekOrigin.End)
            End If
            stream.Write(Tag, 0, 128)
        End Using
    End Sub
End Class
