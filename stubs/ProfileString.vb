' Stand-in for Windows' kernel32 GetPrivateProfileString and WritePrivateProfileString, which
' can't be had here: the same call forms, working on the .ini file's [Section] and Key=Value lines.
Imports System.IO
Imports System.Text

Module ProfileString

    Private ReadOnly IniEncoding As Encoding = New UTF8Encoding(False)

    ' Index of the Key=Value line of key in section, or -1; sectionEnd is where the section's
    ' lines end (-1 when the section is absent).
    Private Function Find_Key(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef sectionEnd As Integer) As Integer
        Dim inSection As Boolean = False
        sectionEnd = -1
        For i As Integer = 0 To lines.Count - 1
            Dim line As String = lines(i).Trim
            If line.StartsWith("[") AndAlso line.EndsWith("]") Then
                inSection = String.Equals(line.Substring(1, line.Length - 2).Trim, section, StringComparison.OrdinalIgnoreCase)
                If inSection Then sectionEnd = i + 1
            ElseIf inSection Then
                If line.Length > 0 Then sectionEnd = i + 1
                Dim pos As Integer = line.IndexOf("="c)
                If pos > 0 AndAlso String.Equals(line.Substring(0, pos).Trim, key, StringComparison.OrdinalIgnoreCase) Then Return i
            End If
        Next
        Return -1
    End Function

    Private Function Read_Lines(ByVal fileName As String) As List(Of String)
        If File.Exists(fileName) Then Return New List(Of String)(File.ReadAllLines(fileName, IniEncoding))
        Return New List(Of String)
    End Function

    ' Copies the value (or the default when the key is absent) into returned, cut to size - 1
    ' characters, and returns the number of characters copied.
    Public Function GetPrivateProfileString(ByVal section As String, ByVal key As String, ByVal defaultValue As String,
                                            ByVal returned As StringBuilder, ByVal size As Integer, ByVal fileName As String) As Integer
        Dim lines As List(Of String) = Read_Lines(fileName)
        Dim sectionEnd As Integer
        Dim index As Integer = Find_Key(lines, section, key, sectionEnd)
        Dim value As String = defaultValue
        If index >= 0 Then value = lines(index).Substring(lines(index).IndexOf("="c) + 1).Trim
        If value.Length > size - 1 Then value = value.Substring(0, Math.Max(size - 1, 0))
        returned.Length = 0
        returned.Append(value)
        Return value.Length
    End Function

    ' Writes Key=Value into section, creating the file, the section or the key as needed and
    ' keeping the other lines. Returns non-zero on success.
    Public Function WritePrivateProfileString(ByVal section As String, ByVal key As String, ByVal value As String, ByVal fileName As String) As Integer
        Try
            Dim lines As List(Of String) = Read_Lines(fileName)
            Dim sectionEnd As Integer
            Dim index As Integer = Find_Key(lines, section, key, sectionEnd)
            Dim line As String = key & "=" & value
            If index >= 0 Then
                lines(index) = line
            ElseIf sectionEnd >= 0 Then
                lines.Insert(sectionEnd, line)
            Else
                lines.Add("[" & section & "]")
                lines.Add(line)
            End If
            File.WriteAllLines(fileName, lines, IniEncoding)
            Return 1
        Catch ex As IOException
            Return 0
        End Try
    End Function

End Module
