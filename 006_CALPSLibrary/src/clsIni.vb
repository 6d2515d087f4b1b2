Imports System.IO
Imports System.Text

''' <summary>
''' Reads and writes an INI file as the Windows profile-string functions do: sections and keys
''' are case-insensitive, a missing key gives the default, and each write is saved at once.
''' </summary>
Public Class clsIni
    ''' <summary>
    ''' Close sets this to Nothing. After that, reads see an empty file and writes return False.
    ''' </summary>
    Private mstrFile As String

    Public Sub New(ByVal FileName As String)
        mstrFile = FileName
    End Sub

    Public Function GetIniString(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String) As String
        Dim lines As List(Of String) = ReadLines()
        ' Nothing is passed for SectionEnd, because reading does not need where the section ends.
        Dim index As Integer = FindKey(lines, Section, Key, Nothing)
        If index < 0 Then Return DefaultValue
        ' The value is everything after the first "=", trimmed. For example, "JL = 131,JL001 "
        ' gives "131,JL001".
        Dim strValue As String = lines(index).Substring(lines(index).IndexOf("=") + 1).Trim()
        ' One pair of surrounding double quotes is removed, so a quoted value gives the text
        ' between the quotes. The length check keeps a lone quote character as it is.
        If strValue.Length >= 2 AndAlso strValue.StartsWith("""") AndAlso strValue.EndsWith("""") Then
            strValue = strValue.Substring(1, strValue.Length - 2)
        End If
        Return strValue
    End Function

    Public Function SetIniString(ByVal Section As String, ByVal Key As String, ByVal Value As String) As Boolean
        Try
            Dim lines As List(Of String) = ReadLines()
            Dim sectionEnd As Integer
            Dim index As Integer = FindKey(lines, Section, Key, sectionEnd)
            If index >= 0 Then
                ' The line is rewritten with the caller's spelling of the key, so writing "jl"
                ' replaces "JL=...".
                lines(index) = Key & "=" & Value
            ElseIf sectionEnd >= 0 Then
                ' The new key goes right after the section's last non-blank line, so a blank line
                ' before the next header stays in place.
                lines.Insert(sectionEnd, Key & "=" & Value)
            Else
                ' A section that does not exist yet is appended at the end of the file.
                lines.Add("[" & Section & "]")
                lines.Add(Key & "=" & Value)
            End If
            ' The whole file is rewritten with Encoding.Default, the same encoding ReadLines uses.
            ' Any failure while reading or writing returns False instead of throwing.
            File.WriteAllLines(mstrFile, lines, Encoding.Default)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub Close()
        mstrFile = Nothing
    End Sub

    Private Function ReadLines() As List(Of String)
        If mstrFile Is Nothing OrElse Not File.Exists(mstrFile) Then Return New List(Of String)
        Return New List(Of String)(File.ReadAllLines(mstrFile, Encoding.Default))
    End Function

    ''' <summary>
    ''' Returns the line of the key in the section, or -1. SectionEnd is the line after the
    ''' section's last entry, or -1 when there is no such section.
    ''' </summary>
    Private Function FindKey(ByVal lines As List(Of String), ByVal Section As String, ByVal Key As String, ByRef SectionEnd As Integer) As Integer
        Dim inSection As Boolean = False
        SectionEnd = -1
        ' A Nothing section or key matches nothing, and SectionEnd stays -1.
        If Section Is Nothing OrElse Key Is Nothing Then Return -1
        For i As Integer = 0 To lines.Count - 1
            Dim strLine As String = lines(i).Trim()
            If strLine.StartsWith("[") Then
                ' A header after the matched section ends the search, so only the first section
                ' with that name is looked at.
                If inSection Then Exit For
                ' Brackets and spaces are stripped and the name is compared ignoring case, so "[
                ' airline ]" matches "AIRLINE".
                inSection = String.Equals(strLine.TrimStart("["c).TrimEnd("]"c).Trim(), Section, StringComparison.OrdinalIgnoreCase)
                If inSection Then SectionEnd = i + 1
            ElseIf inSection AndAlso strLine.Length > 0 Then
                ' Every non-blank line inside the section, key or not, moves SectionEnd past it.
                ' Blank lines do not move it.
                SectionEnd = i + 1
                Dim pos As Integer = strLine.IndexOf("=")
                ' The key is the trimmed text before the first "=". A line without "=" is never a
                ' key.
                If pos >= 0 AndAlso String.Equals(strLine.Substring(0, pos).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then
                    Return i
                End If
            End If
        Next
        Return -1
    End Function
End Class
