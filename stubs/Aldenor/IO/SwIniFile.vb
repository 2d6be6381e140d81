' Stand-in for the maker's Aldenor.IO.SwIniFile: a plain text ini file ([Section] then Key=Value lines), read and written for real.
Imports System.Globalization

Namespace Aldenor.IO

    Public Class SwIniFile

        Public Sub New(ByVal fileName As String)
            Me.FileName = SwFile.PlatformPath(fileName)
        End Sub

        Public Property FileName As String

        ''' <summary>So the ini file can be used where a path is wanted.</summary>
        Public Shared Widening Operator CType(ByVal iniFile As SwIniFile) As String
            If iniFile Is Nothing Then Return Nothing
            Return iniFile.FileName
        End Operator

        ''' <summary>
        ''' The entry's text, or the default when the file, section or key is missing (sections and
        ''' keys ignore case). With writeIfMissing a missing entry is written with the default.
        ''' </summary>
        Public Function ReadEntry(ByVal section As String, ByVal key As String, ByVal defaultValue As String, ByVal writeIfMissing As Boolean) As String
            Dim lines As List(Of String) = ReadLines()
            Dim sectionLine As Integer, keyLine As Integer
            FindEntry(lines, section, key, sectionLine, keyLine)
            If keyLine < 0 Then
                If writeIfMissing Then WriteEntry(section, key, defaultValue)
                Return defaultValue
            End If
            Dim line As String = lines(keyLine)
            Return line.Substring(line.IndexOf("="c) + 1).Trim()
        End Function

        Public Function EntryExists(ByVal section As String, ByVal key As String) As Boolean
            Dim sectionLine As Integer, keyLine As Integer
            FindEntry(ReadLines(), section, key, sectionLine, keyLine)
            Return keyLine >= 0
        End Function

        ''' <summary>"true"/"false" in any case, or a number (non-zero is True); otherwise the default.</summary>
        Public Function ReadBoolean(ByVal section As String, ByVal key As String, ByVal defaultValue As Boolean) As Boolean
            Dim text As String = ReadEntry(section, key, String.Empty, False)
            Dim result As Boolean
            If Boolean.TryParse(text, result) Then Return result
            Dim number As Integer
            If Integer.TryParse(text, number) Then Return number <> 0
            Return defaultValue
        End Function

        Public Function ReadInteger(ByVal section As String, ByVal key As String, ByVal defaultValue As Integer) As Integer
            Dim result As Integer
            If Integer.TryParse(ReadEntry(section, key, String.Empty, False), NumberStyles.Any, CultureInfo.CurrentCulture, result) Then Return result
            Return defaultValue
        End Function

        Public Function ReadDouble(ByVal section As String, ByVal key As String, ByVal defaultValue As Double) As Double
            Dim result As Double
            If Double.TryParse(ReadEntry(section, key, String.Empty, False), NumberStyles.Any, CultureInfo.CurrentCulture, result) Then Return result
            Return defaultValue
        End Function

        Public Function ReadDate(ByVal section As String, ByVal key As String, ByVal defaultValue As Date) As Date
            Dim result As Date
            If Date.TryParse(ReadEntry(section, key, String.Empty, False), CultureInfo.CurrentCulture, DateTimeStyles.None, result) Then Return result
            Return defaultValue
        End Function

        ''' <summary>
        ''' Sets the entry, adding the section or key when missing, and rewrites the file (its folder
        ''' is created when missing). Returns "" or the error text.
        ''' </summary>
        Public Function WriteEntry(ByVal section As String, ByVal key As String, ByVal value As String) As String
            Try
                Dim lines As List(Of String) = ReadLines()
                Dim sectionLine As Integer, keyLine As Integer
                FindEntry(lines, section, key, sectionLine, keyLine)
                Dim newLine As String = key & "=" & value
                If keyLine >= 0 Then
                    lines(keyLine) = newLine
                ElseIf sectionLine >= 0 Then
                    ' After the section's last non-blank line.
                    Dim insertAt As Integer = sectionLine + 1
                    For index As Integer = sectionLine + 1 To lines.Count - 1
                        If IsSectionLine(lines(index)) Then Exit For
                        If lines(index).Trim() <> String.Empty Then insertAt = index + 1
                    Next
                    lines.Insert(insertAt, newLine)
                Else
                    If lines.Count > 0 AndAlso lines(lines.Count - 1).Trim() <> String.Empty Then lines.Add(String.Empty)
                    lines.Add("[" & section & "]")
                    lines.Add(newLine)
                End If
                Dim folder As String = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(FileName))
                System.IO.Directory.CreateDirectory(folder)
                System.IO.File.WriteAllLines(FileName, lines)
                Return String.Empty
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

        Private Function ReadLines() As List(Of String)
            If Not System.IO.File.Exists(FileName) Then Return New List(Of String)
            Return New List(Of String)(System.IO.File.ReadAllLines(FileName))
        End Function

        Private Shared Function IsSectionLine(ByVal line As String) As Boolean
            Dim trimmed As String = line.Trim()
            Return trimmed.StartsWith("[") AndAlso trimmed.EndsWith("]")
        End Function

        ''' <summary>Line numbers of the section header and of the key's line, -1 when not found.</summary>
        Private Shared Sub FindEntry(ByVal lines As List(Of String), ByVal section As String, ByVal key As String, ByRef sectionLine As Integer, ByRef keyLine As Integer)
            sectionLine = -1
            keyLine = -1
            Dim inSection As Boolean = False
            For index As Integer = 0 To lines.Count - 1
                Dim line As String = lines(index)
                If IsSectionLine(line) Then
                    If inSection Then Return
                    Dim name As String = line.Trim()
                    inSection = String.Equals(name.Substring(1, name.Length - 2).Trim(), section, StringComparison.OrdinalIgnoreCase)
                    If inSection Then sectionLine = index
                ElseIf inSection Then
                    Dim equalsAt As Integer = line.IndexOf("="c)
                    If equalsAt > 0 AndAlso String.Equals(line.Substring(0, equalsAt).Trim(), key, StringComparison.OrdinalIgnoreCase) Then
                        keyLine = index
                        Return
                    End If
                End If
            Next
        End Sub

    End Class

End Namespace
