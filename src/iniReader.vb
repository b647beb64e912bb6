Imports System.IO

''' <summary>
''' Reads and writes the key=value lines of an INI file, grouped by [section]. Every write
''' rewrites the file at once, so nothing has to be saved or closed afterwards.
''' </summary>
Public Class iniReader

    Private _filename As String

    Public Sub New(ByVal filename As String)
        _filename = filename
    End Sub

    ''' <summary>
    ''' The stored value, or defaultValue where the file, the section or the key is missing.
    ''' </summary>
    Public Function GetString(ByVal section As String, ByVal key As String, ByVal defaultValue As String) As String
        Dim lines As List(Of String) = readLines()
        Dim sectionEnd As Integer
        Dim index As Integer = findKey(lines, section, key, sectionEnd)
        If index < 0 Then Return defaultValue
        Return lines(index).Substring(lines(index).IndexOf("="c) + 1)
    End Function

    ''' <summary>
    ''' The stored True or False, or defaultValue where it is missing or is neither.
    ''' </summary>
    Public Function GetBoolean(ByVal section As String, ByVal key As String, ByVal defaultValue As Boolean) As Boolean
        Dim result As Boolean
        If Boolean.TryParse(GetString(section, key, String.Empty).Trim, result) Then Return result
        Return defaultValue
    End Function

    ''' <summary>
    ''' Replaces the key's value, or adds the key (and its section) where it is missing. The other
    ''' sections and keys of the file stay as they are.
    ''' </summary>
    Public Sub WriteString(ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As List(Of String) = readLines()
        Dim sectionEnd As Integer
        Dim index As Integer = findKey(lines, section, key, sectionEnd)
        Dim newLine As String = key & "=" & value

        If index >= 0 Then
            lines(index) = newLine
        ElseIf sectionEnd < 0 Then
            lines.Add("[" & section & "]")
            lines.Add(newLine)
        Else
            lines.Insert(sectionEnd, newLine)
        End If
        File.WriteAllLines(_filename, lines)
    End Sub

    Public Sub WriteBoolean(ByVal section As String, ByVal key As String, ByVal value As Boolean)
        WriteString(section, key, value.ToString)
    End Sub

    Private Function readLines() As List(Of String)
        If Not File.Exists(_filename) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(_filename))
    End Function

    ''' <summary>
    ''' Returns the index of the key's line, or -1. sectionEnd is the index just after the section's
    ''' last non-empty line, or -1 when the section is missing. Names are compared ignoring case.
    ''' </summary>
    Private Function findKey(lines As List(Of String), section As String, key As String, ByRef sectionEnd As Integer) As Integer
        Dim inSection As Boolean = False
        sectionEnd = -1

        For i As Integer = 0 To lines.Count - 1
            Dim line As String = lines(i).Trim
            If line.StartsWith("[") And line.EndsWith("]") Then
                inSection = String.Equals(line.Substring(1, line.Length - 2).Trim, section, StringComparison.OrdinalIgnoreCase)
                If inSection Then sectionEnd = i + 1
            ElseIf inSection And line <> String.Empty Then
                sectionEnd = i + 1
                Dim separator As Integer = line.IndexOf("="c)
                If separator > 0 AndAlso String.Equals(line.Substring(0, separator).Trim, key, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
            End If
        Next
        Return -1
    End Function

End Class
