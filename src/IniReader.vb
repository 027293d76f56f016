''' <summary>
''' Reads and writes an INI file the way a Windows profile file behaves: every call reads the file
''' again and every change writes it back, so several instances on one file always agree. Section
''' and key names match without regard to case. The file is kept in UTF-8, so the characters that
''' SimpleCrypt puts into playlist keys come back unchanged. A missing file reads as empty.
''' </summary>
Public Class IniReader
    Private ReadOnly FileName As String

    Public Sub New(ByVal file As String)
        FileName = file
    End Sub

    Public Function ReadString(ByVal section As String, ByVal key As String, ByVal defVal As String) As String
        Dim lines As List(Of String) = Load()
        Dim i As Integer = FindKey(lines, section, key)
        If i < 0 Then Return defVal
        Return ValueOf(lines(i))
    End Function

    Public Function ReadBoolean(ByVal section As String, ByVal key As String, ByVal defVal As Boolean) As Boolean
        Try
            Return CBool(ReadString(section, key, defVal))
        Catch ex As InvalidCastException
            Return defVal
        End Try
    End Function

    Public Function ReadInteger(ByVal section As String, ByVal key As String, ByVal defVal As Integer) As Integer
        Try
            Return CInt(ReadString(section, key, defVal))
        Catch ex As InvalidCastException
            Return defVal
        End Try
    End Function

    ''' <summary>
    ''' Creates the file, the section and the key as needed. Booleans and integers arrive here as
    ''' their text, "True", "False" or digits.
    ''' </summary>
    Public Sub Write(ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As List(Of String) = Load()
        Dim i As Integer = FindKey(lines, section, key)
        If i >= 0 Then
            lines(i) = key & "=" & value
        Else
            Dim s As Integer = FindSection(lines, section)
            If s < 0 Then
                lines.Add("[" & section & "]")
                lines.Add(key & "=" & value)
            Else
                lines.Insert(SectionEnd(lines, s), key & "=" & value)
            End If
        End If
        Save(lines)
    End Sub

    ''' <summary>
    ''' The section stays, and is still listed, after its last key is deleted.
    ''' </summary>
    Public Sub DeleteKey(ByVal section As String, ByVal key As String)
        Dim lines As List(Of String) = Load()
        Dim i As Integer = FindKey(lines, section, key)
        If i < 0 Then Exit Sub
        lines.RemoveAt(i)
        Save(lines)
    End Sub

    Public Sub DeleteSection(ByVal section As String)
        Dim lines As List(Of String) = Load()
        Dim s As Integer = FindSection(lines, section)
        If s < 0 Then Exit Sub
        lines.RemoveRange(s, SectionEnd(lines, s) - s)
        Save(lines)
    End Sub

    Public Function GetSectionNames() As String()
        Dim names As New List(Of String)
        For Each line As String In Load()
            If IsSection(line) Then names.Add(line.Trim().Trim("["c, "]"c))
        Next
        Return names.ToArray()
    End Function

    ''' <summary>
    ''' The key names of a section in file order, or Nothing when there is no such section.
    ''' </summary>
    Public Function GetKeyNames(ByVal section As String) As String()
        Dim lines As List(Of String) = Load()
        Dim s As Integer = FindSection(lines, section)
        If s < 0 Then Return Nothing
        Dim names As New List(Of String)
        For i As Integer = s + 1 To SectionEnd(lines, s) - 1
            If lines(i).Trim() <> "" Then names.Add(KeyOf(lines(i)))
        Next
        Return names.ToArray()
    End Function

    Private Function Load() As List(Of String)
        If Not IO.File.Exists(FileName) Then Return New List(Of String)
        Return New List(Of String)(IO.File.ReadAllLines(FileName, System.Text.Encoding.UTF8))
    End Function

    Private Sub Save(ByVal lines As List(Of String))
        IO.File.WriteAllLines(FileName, lines.ToArray(), System.Text.Encoding.UTF8)
    End Sub

    Private Shared Function IsSection(ByVal line As String) As Boolean
        Return line.Trim().StartsWith("[") And line.Trim().EndsWith("]")
    End Function

    Private Shared Function KeyOf(ByVal line As String) As String
        Dim p As Integer = line.IndexOf("="c)
        If p < 0 Then Return line.Trim()
        Return line.Substring(0, p).Trim()
    End Function

    Private Shared Function ValueOf(ByVal line As String) As String
        Dim p As Integer = line.IndexOf("="c)
        If p < 0 Then Return ""
        Return line.Substring(p + 1).Trim()
    End Function

    Private Shared Function FindSection(ByVal lines As List(Of String), ByVal section As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            If IsSection(lines(i)) AndAlso String.Equals(lines(i).Trim().Trim("["c, "]"c), section, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The index of the next section header after section line s, or the end of the file.
    ''' </summary>
    Private Shared Function SectionEnd(ByVal lines As List(Of String), ByVal s As Integer) As Integer
        Dim i As Integer = s + 1
        Do While i < lines.Count AndAlso Not IsSection(lines(i))
            i += 1
        Loop
        Return i
    End Function

    Private Shared Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String) As Integer
        Dim s As Integer = FindSection(lines, section)
        If s < 0 Then Return -1
        For i As Integer = s + 1 To SectionEnd(lines, s) - 1
            If lines(i).Trim() <> "" AndAlso String.Equals(KeyOf(lines(i)), key, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function
End Class
