Imports System.IO
Imports System.Text

''' <summary>
''' Writes keys into an INI file the way Windows's WritePrivateProfileString does, in managed code.
''' </summary>
Public Class IniFile

    Private ReadOnly iniPath As String

    Public Sub New(path As String)
        iniPath = path
    End Sub

    ''' <summary>
    ''' A key that stands in its section gets the new value in place, a missing key is added at the
    ''' end of its section and a missing section at the end of the file, which is made if missing.
    ''' Section and key names match whatever their case; every other line stays as it was.
    ''' </summary>
    Public Sub putIniSettings(section As String, key As String, value As String)
        Dim lines As New List(Of String)
        If File.Exists(iniPath) Then lines.AddRange(File.ReadAllLines(iniPath, Encoding.Default))

        Dim insertAt As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            Dim line As String = lines(i).Trim()
            If line.StartsWith("[") AndAlso line.Contains("]") Then
                If insertAt >= 0 Then Exit For
                If String.Equals(line.Substring(1, line.IndexOf("]") - 1).Trim(), section, StringComparison.OrdinalIgnoreCase) Then insertAt = i + 1
            ElseIf insertAt >= 0 AndAlso line <> "" Then
                Dim eq As Integer = line.IndexOf("=")
                If eq > 0 AndAlso String.Equals(line.Substring(0, eq).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    lines(i) = line.Substring(0, eq).Trim() & "=" & value
                    WriteLines(lines)
                    Exit Sub
                End If
                insertAt = i + 1
            End If
        Next

        If insertAt < 0 Then
            lines.Add("[" & section & "]")
            insertAt = lines.Count
        End If
        lines.Insert(insertAt, key & "=" & value)
        WriteLines(lines)
    End Sub

    ' In the system's ANSI code page with CRLF and no byte order mark, as Windows writes INI files.
    Private Sub WriteLines(lines As List(Of String))
        File.WriteAllBytes(iniPath, Encoding.Default.GetBytes(String.Join(vbCrLf, lines) & vbCrLf))
    End Sub

End Class
