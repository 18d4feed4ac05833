' Stand-in for the Windows DLL kernel32, which is not to be had here: the calls the program makes,
' written in Visual Basic.
Imports System.IO

Public Module Kernel32

    ''' <summary>
    ''' The current count of the high-resolution counter; returns non-zero on success.
    ''' </summary>
    Public Function QueryPerformanceCounter(ByRef lpPerformanceCount As Long) As Integer
        lpPerformanceCount = Stopwatch.GetTimestamp()
        Return 1
    End Function

    ''' <summary>
    ''' Counts per second of the high-resolution counter; returns non-zero on success.
    ''' </summary>
    Public Function QueryPerformanceFrequency(ByRef lpFrequency As Long) As Integer
        lpFrequency = Stopwatch.Frequency
        Return 1
    End Function

    ''' <summary>
    ''' Writes key=value into the section of an INI-style file, creating the file, section or key that
    ''' is missing and replacing a key's value in place; every other line stays. Returns 0 when the
    ''' file cannot be written, non-zero otherwise.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        Try
            Dim lines As New List(Of String)
            If File.Exists(lpFileName) Then lines.AddRange(File.ReadAllLines(lpFileName))
            Dim section As Integer = SectionLine(lines, lpApplicationName)
            If section < 0 Then
                lines.Add("[" & lpApplicationName & "]")
                section = lines.Count - 1
            End If
            Dim lastEntry As Integer
            Dim key As Integer = KeyLine(lines, section, lpKeyName, lastEntry)
            If key >= 0 Then
                lines(key) = lpKeyName & "=" & lpString
            Else
                lines.Insert(lastEntry + 1, lpKeyName & "=" & lpString)
            End If
            File.WriteAllLines(lpFileName, lines)
            Return 1
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads a key's value from the section of an INI-style file, names compared without regard to
    ''' case and spaces around "=" dropped; the default when the file, section or key is missing. At
    ''' most nSize - 1 characters come back in lpReturnedString; returns how many.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByRef lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim value As String = If(lpDefault, "")
        If File.Exists(lpFileName) Then
            Dim lines As String() = File.ReadAllLines(lpFileName)
            Dim section As Integer = SectionLine(lines, lpApplicationName)
            Dim key As Integer = If(section < 0, -1, KeyLine(lines, section, lpKeyName, Nothing))
            If key >= 0 Then value = lines(key).Substring(lines(key).IndexOf("="c) + 1).Trim()
        End If
        If value.Length > nSize - 1 Then value = value.Substring(0, nSize - 1)
        lpReturnedString = value
        Return value.Length
    End Function

    ''' <summary>
    ''' The index of the line "[section]", or -1.
    ''' </summary>
    Private Function SectionLine(ByVal lines As IList(Of String), ByVal section As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            If String.Equals(lines(i).Trim(), "[" & section & "]", StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The index of the key's line in the section whose header is at line section, or -1; lastEntry
    ''' is the section's last line that is not blank.
    ''' </summary>
    Private Function KeyLine(ByVal lines As IList(Of String), ByVal section As Integer, ByVal key As String, ByRef lastEntry As Integer) As Integer
        lastEntry = section
        For i As Integer = section + 1 To lines.Count - 1
            Dim line As String = lines(i).Trim()
            If line.StartsWith("[") Then Exit For
            Dim equals As Integer = line.IndexOf("="c)
            If equals > 0 AndAlso String.Equals(line.Substring(0, equals).Trim(), key, StringComparison.OrdinalIgnoreCase) Then Return i
            If line <> "" Then lastEntry = i
        Next
        Return -1
    End Function

End Module
