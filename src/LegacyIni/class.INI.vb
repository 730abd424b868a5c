Namespace LegacyIni
Class IniFileApi

    Private Declare Ansi Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Private Declare Ansi Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    ' kernel32 is not there under Mono, so the INI file is read and written here in managed code,
    ' in the same format: "[section]" lines, then "key=value" lines; names ignore case; ANSI (GBK).
    Private Shared ReadOnly FileEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(936)

    ''' <summary>The value of key in section, or defaultValue when the file, section or key is absent.</summary>
    Public Shared Function GetIni(path As String, section As String, key As String, defaultValue As String) As String
        If Not IO.File.Exists(path) Then Return defaultValue
        Dim inSection As Boolean = False
        For Each line As String In IO.File.ReadAllLines(path, FileEncoding)
            Dim text As String = line.Trim()
            If text.StartsWith("[") AndAlso text.EndsWith("]") Then
                inSection = String.Equals(text.Substring(1, text.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
            ElseIf inSection AndAlso text.Contains("=") Then
                Dim at As Integer = text.IndexOf("="c)
                If String.Equals(text.Substring(0, at).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return text.Substring(at + 1).Trim()
            End If
        Next
        Return defaultValue
    End Function

    ''' <summary>
    ''' Sets key in section to value, adding the file, section or key where absent. Returns 1, or 0
    ''' when the file cannot be read or written (a folder, say), as WritePrivateProfileString does.
    ''' </summary>
    Public Shared Function WriteIni(path As String, section As String, key As String, value As String) As Long
        Try
            Return WriteIniFile(path, section, key, value)
        Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
            Return 0
        End Try
    End Function

    Private Shared Function WriteIniFile(path As String, section As String, key As String, value As String) As Long
        Dim lines As New List(Of String)
        If IO.File.Exists(path) Then lines.AddRange(IO.File.ReadAllLines(path, FileEncoding))
        Dim sectionAt As Integer = -1
        Dim insertAt As Integer = -1
        For i As Integer = 0 To lines.Count - 1
            Dim text As String = lines(i).Trim()
            If text.StartsWith("[") AndAlso text.EndsWith("]") Then
                If sectionAt >= 0 Then Exit For
                If String.Equals(text.Substring(1, text.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase) Then
                    sectionAt = i
                    insertAt = i + 1
                End If
            ElseIf sectionAt >= 0 AndAlso text.Contains("=") Then
                If String.Equals(text.Substring(0, text.IndexOf("="c)).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                    lines(i) = key & "=" & value
                    IO.File.WriteAllLines(path, lines, FileEncoding)
                    Return 1
                End If
                insertAt = i + 1
            End If
        Next
        If sectionAt < 0 Then
            lines.Add("[" & section & "]")
            insertAt = lines.Count
        End If
        lines.Insert(insertAt, key & "=" & value)
        IO.File.WriteAllLines(path, lines, FileEncoding)
        Return 1
    End Function

End Class

End Namespace
