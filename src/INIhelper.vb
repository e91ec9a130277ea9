Imports System.IO
Imports System.Text

''' <summary>
''' Reads and writes the INI file the way the Windows calls GetPrivateProfileString and
''' WritePrivateProfileString do, in managed code. Section and key names match regardless of case.
''' </summary>
Public Class INIhelper
    Public iniFileName As String

    ''' <summary>
    ''' Puts the key's value into lpReturnedString, or lpDefault when the file, the section or the
    ''' key is missing, cut to nSize - 1 characters, and returns its length.
    ''' </summary>
    Public Shared Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim lines As List(Of String) = ReadLines(lpFileName)
        Dim sectionLine As Integer
        Dim keyLine As Integer = FindKey(lines, lpAppName, lpKeyName, sectionLine)
        Dim value As String = lpDefault

        If keyLine > -1 Then value = Mid(lines(keyLine), InStr(lines(keyLine), "=") + 1).Trim
        If value.Length > nSize - 1 Then value = value.Substring(0, Math.Max(nSize - 1, 0))
        lpReturnedString.Length = 0
        lpReturnedString.Append(value)
        Return value.Length
    End Function

    ''' <summary>
    ''' Creates the file, the section or the key as needed, or replaces the key's value. Every other
    ''' line stays as it was.
    ''' </summary>
    Public Shared Sub WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String)
        Dim lines As List(Of String) = ReadLines(lpFileName)
        Dim sectionLine As Integer
        Dim keyLine As Integer = FindKey(lines, lpAppName, lpKeyName, sectionLine)

        If keyLine > -1 Then
            lines(keyLine) = lpKeyName & "=" & lpString
        Else
            If sectionLine = -1 Then
                lines.Add("[" & lpAppName & "]")
                sectionLine = lines.Count - 1
            End If
            ' The new key goes after the section's last non-blank line.
            keyLine = sectionLine + 1
            Dim i As Integer = sectionLine + 1
            Do While i < lines.Count AndAlso Not lines(i).Trim.StartsWith("[")
                If lines(i).Trim <> "" Then keyLine = i + 1
                i += 1
            Loop
            lines.Insert(keyLine, lpKeyName & "=" & lpString)
        End If
        File.WriteAllLines(lpFileName, lines)
    End Sub

    Private Shared Function ReadLines(ByVal lpFileName As String) As List(Of String)
        If File.Exists(lpFileName) Then Return New List(Of String)(File.ReadAllLines(lpFileName))
        Return New List(Of String)
    End Function

    ''' <summary>
    ''' Returns the line of the key in the section, or -1; sectionLine gets the section's header
    ''' line, or -1.
    ''' </summary>
    Private Shared Function FindKey(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef sectionLine As Integer) As Integer
        Dim inSection As Boolean = False
        sectionLine = -1
        For i As Integer = 0 To lines.Count - 1
            Dim line As String = lines(i).Trim
            If line.StartsWith("[") Then
                inSection = String.Equals(line.Trim("["c, "]"c).Trim, section, StringComparison.OrdinalIgnoreCase)
                If inSection And sectionLine = -1 Then sectionLine = i
            ElseIf inSection AndAlso InStr(line, "=") > 0 AndAlso String.Equals(Mid(line, 1, InStr(line, "=") - 1).Trim, key, StringComparison.OrdinalIgnoreCase) Then
                Return i
            End If
        Next
        Return -1
    End Function
End Class
