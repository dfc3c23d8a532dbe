' Stand-in for kernel32's INI file functions (GetPrivateProfileInt, GetPrivateProfileString,
' WritePrivateProfileString, WritePrivateProfileSection), which Mono cannot load. The functions
' keep the names and parameter order of the Declares they replace and read and write the file
' itself, as UTF-8 text: section and key names match ignoring case, values are trimmed, a missing
' file, section or key gives the default, and a write replaces the key in place, adds a new key
' at the end of its section and a new section at the end of the file.
Imports System.Collections.Generic
Imports System.IO
Imports System.Text

Public Module Kernel32Ini

    Private ReadOnly IniEncoding As New UTF8Encoding(False)

    Public Function GetPrivateProfileInt(ByVal lpSectionName As String, ByVal lpKeyName As String,
                                         ByVal nDefault As Integer, ByVal lpFileName As String) As Integer
        Dim strValue As String = ReadValue(lpSectionName, lpKeyName, lpFileName)
        If strValue Is Nothing Then Return nDefault
        ' Like the API, only the leading signed digits count; a value without them reads as 0.
        Dim m = RegularExpressions.Regex.Match(strValue, "^[-+]?\d+")
        Dim iValue As Integer
        If m.Success AndAlso Integer.TryParse(m.Value, iValue) Then Return iValue
        Return 0
    End Function

    ''' <summary>
    ''' Puts the value (or lpDefault) in lpReturnedString, cut to nSize - 1 characters, and returns
    ''' the number of characters put there.
    ''' </summary>
    Public Function GetPrivateProfileString(ByVal lpSectionName As String, ByVal lpKeyName As String,
                                            ByVal lpDefault As String, ByRef lpReturnedString As String,
                                            ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim strValue As String = ReadValue(lpSectionName, lpKeyName, lpFileName)
        If strValue Is Nothing Then strValue = If(lpDefault, "").Trim()
        If nSize < 1 Then Return 0
        If strValue.Length > nSize - 1 Then strValue = strValue.Substring(0, nSize - 1)
        lpReturnedString = strValue
        Return strValue.Length
    End Function

    ''' <summary>
    ''' Returns 1 once the file is written and 0 when it cannot be.
    ''' </summary>
    Public Function WritePrivateProfileString(ByVal lpSectionName As String, ByVal lpKeyName As String,
                                              ByVal lpString As String, ByVal lpFileName As String) As Integer
        Return EditSection(lpFileName, lpSectionName,
            Sub(lines, iSection)
                Dim iEnd As Integer = SectionEnd(lines, iSection)
                Dim iKey As Integer = FindKey(lines, iSection, iEnd, lpKeyName)
                Dim strLine As String = lpKeyName & "=" & lpString
                If iKey >= 0 Then
                    lines(iKey) = strLine
                Else
                    ' Blank lines that close the section stay after the new key.
                    Do While iEnd > iSection + 1 AndAlso lines(iEnd - 1).Trim().Length = 0
                        iEnd -= 1
                    Loop
                    lines.Insert(iEnd, strLine)
                End If
            End Sub)
    End Function

    ''' <summary>
    ''' Replaces the body of the section with lpKeyName, key=value pairs separated by null
    ''' characters (the API's lpString).
    ''' </summary>
    Public Function WritePrivateProfileSection(ByVal lpSectionName As String, ByVal lpKeyName As String,
                                               ByVal lpFileName As String) As Integer
        Return EditSection(lpFileName, lpSectionName,
            Sub(lines, iSection)
                lines.RemoveRange(iSection + 1, SectionEnd(lines, iSection) - iSection - 1)
                lines.InsertRange(iSection + 1, If(lpKeyName, "").Split(New Char() {ChrW(0)}, StringSplitOptions.RemoveEmptyEntries))
            End Sub)
    End Function

    ' Reads the file, hands the lines and the section's header index (a missing section is added
    ' at the end) to edit, and writes the file back. Returns 1, or 0 when it cannot be written.
    Private Function EditSection(ByVal lpFileName As String, ByVal lpSectionName As String,
                                 ByVal edit As Action(Of List(Of String), Integer)) As Integer
        Try
            Dim lines As List(Of String) = ReadLines(lpFileName)
            Dim iSection As Integer = FindSection(lines, lpSectionName)
            If iSection < 0 Then
                lines.Add("[" & lpSectionName & "]")
                iSection = lines.Count - 1
            End If
            edit(lines, iSection)
            File.WriteAllLines(lpFileName, lines, IniEncoding)
            Return 1
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
            Return 0
        End Try
    End Function

    ' The trimmed value of the key, or Nothing when the file, section or key is missing.
    Private Function ReadValue(ByVal lpSectionName As String, ByVal lpKeyName As String, ByVal lpFileName As String) As String
        Dim lines As List(Of String) = ReadLines(lpFileName)
        Dim iSection As Integer = FindSection(lines, lpSectionName)
        If iSection < 0 Then Return Nothing
        Dim iKey As Integer = FindKey(lines, iSection, SectionEnd(lines, iSection), lpKeyName)
        If iKey < 0 Then Return Nothing
        Return lines(iKey).Substring(lines(iKey).IndexOf("="c) + 1).Trim()
    End Function

    Private Function ReadLines(ByVal lpFileName As String) As List(Of String)
        If File.Exists(lpFileName) Then Return New List(Of String)(File.ReadAllLines(lpFileName, IniEncoding))
        Return New List(Of String)
    End Function

    Private Function FindSection(ByVal lines As List(Of String), ByVal lpSectionName As String) As Integer
        For i As Integer = 0 To lines.Count - 1
            If String.Equals(lines(i).Trim(), "[" & lpSectionName & "]", StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ' The index of the next section's header, or the line count.
    Private Function SectionEnd(ByVal lines As List(Of String), ByVal iSection As Integer) As Integer
        Dim i As Integer = iSection + 1
        Do While i < lines.Count AndAlso Not lines(i).TrimStart().StartsWith("[")
            i += 1
        Loop
        Return i
    End Function

    Private Function FindKey(ByVal lines As List(Of String), ByVal iSection As Integer, ByVal iEnd As Integer, ByVal lpKeyName As String) As Integer
        For i As Integer = iSection + 1 To iEnd - 1
            Dim iEq As Integer = lines(i).IndexOf("="c)
            If iEq > 0 AndAlso String.Equals(lines(i).Substring(0, iEq).Trim(), lpKeyName, StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

End Module
