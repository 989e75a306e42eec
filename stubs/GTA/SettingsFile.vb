' Stand-in for the script host's settings file: reads an ini file ([CATEGORY] headers, Name=Value
' lines) as it is when opened.
Public Class SettingsFile
    Private ReadOnly Values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Shared Function Open(path As String) As SettingsFile
        Dim file As New SettingsFile
        If Not IO.File.Exists(path) Then Return file
        Dim category = ""
        For Each line In IO.File.ReadAllLines(path)
            line = line.Trim()
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                category = line.Substring(1, line.Length - 2).Trim()
            ElseIf line.Contains("=") Then
                Dim i = line.IndexOf("="c)
                file.Values(category & "|" & line.Substring(0, i).Trim()) = line.Substring(i + 1).Trim()
            End If
        Next
        Return file
    End Function

    Public Function GetValueString(name As String, category As String, defaultValue As String) As String
        Dim value As String = Nothing
        Return If(Values.TryGetValue(category & "|" & name, value), value, defaultValue)
    End Function

    Public Function GetValueKey(name As String, category As String, defaultValue As Keys) As Keys
        Dim key As Keys
        Return If([Enum].TryParse(GetValueString(name, category, ""), True, key), key, defaultValue)
    End Function
End Class
