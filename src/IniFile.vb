Imports System.IO
Imports System.Text

''' <summary>
''' Reads and writes one INI file of [Section] headers and Key=Value lines. Sections and keys
''' match without regard to case. Every WriteString rewrites the file at once, so nothing needs
''' flushing, and a file or key that is not there reads as the default.
''' </summary>
Public Class IniFile
    Public FileName As String

    Public Function ReadString(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String) As String
        Dim lines As List(Of String) = ReadLines()
        Dim i As Integer = FindKey(lines, Section, Key)
        If i < 0 Then Return DefaultValue
        Return lines(i).Substring(lines(i).IndexOf("=") + 1)
    End Function

    Public Sub WriteString(ByVal Section As String, ByVal Key As String, ByVal Value As String)
        Dim lines As List(Of String) = ReadLines()
        Dim i As Integer = FindKey(lines, Section, Key)
        If i >= 0 Then
            lines(i) = Key & "=" & Value
        Else
            i = FindSection(lines, Section)
            If i < 0 Then
                lines.Add("[" & Section & "]")
                i = lines.Count
            Else
                ' The new key goes after the last line of its section.
                i += 1
                Do While i < lines.Count AndAlso Not lines(i).TrimStart().StartsWith("[")
                    i += 1
                Loop
            End If
            lines.Insert(i, Key & "=" & Value)
        End If
        File.WriteAllLines(FileName, lines.ToArray(), Encoding.UTF8)
    End Sub

    Private Function ReadLines() As List(Of String)
        If Not File.Exists(FileName) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(FileName, Encoding.UTF8))
    End Function

    Private Shared Function FindSection(ByVal lines As List(Of String), ByVal Section As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            If String.Equals(lines(i).Trim(), "[" & Section & "]", StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Private Shared Function FindKey(ByVal lines As List(Of String), ByVal Section As String, ByVal Key As String) As Integer
        Dim i As Integer = FindSection(lines, Section)
        If i < 0 Then Return -1
        For i = i + 1 To lines.Count - 1
            If lines(i).TrimStart().StartsWith("[") Then Exit For
            Dim eq As Integer = lines(i).IndexOf("=")
            If eq >= 0 AndAlso String.Equals(lines(i).Substring(0, eq).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function
End Class
