''' <summary>
''' Reads the same INI files as IniReader in the form of the Windows profile call: with key
''' Nothing it gives the section's key names separated by Chr(0), otherwise the key's value.
''' Either way a missing section or key gives the default.
''' </summary>
Public Class INIAccess
    Public Shared Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
        Dim ini As New IniReader(INIPath)
        If KeyName Is Nothing Then
            Dim names() As String = ini.GetKeyNames(SectionName)
            If names Is Nothing Then Return DefaultValue
            Return String.Join(vbNullChar, names)
        End If
        Return ini.ReadString(SectionName, KeyName, DefaultValue)
    End Function
End Class
