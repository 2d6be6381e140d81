' Stand-in for the maker's Aldenor.Types.SwString: string helpers.
Namespace Aldenor.Types

    Public Class SwString

        ''' <summary>A typed IIf: the first text when the condition holds, else the second.</summary>
        Public Shared Function IIf(ByVal condition As Boolean, ByVal truePart As String, ByVal falsePart As String) As String
            If condition Then Return truePart
            Return falsePart
        End Function

        ''' <summary>A SQL string literal: quoted, with single quotes doubled; Nothing gives NULL.</summary>
        Public Shared Function StrSql(ByVal value As String) As String
            If value Is Nothing Then Return "NULL"
            Return "'" & value.Replace("'", "''") & "'"
        End Function

        ''' <summary>Pads on the left with the pad character up to the length; Nothing counts as "".</summary>
        Public Shared Function StrPadLeft(ByVal value As String, ByVal totalLength As Integer, ByVal padCharacter As String) As String
            If value Is Nothing Then value = String.Empty
            Return value.PadLeft(totalLength, padCharacter(0))
        End Function

        ''' <summary>
        ''' HTML-encodes the text; optionally spaces become &amp;nbsp; (so they show) and line breaks
        ''' become &lt;br/&gt;.
        ''' </summary>
        Public Shared Function StrHtmlEncode(ByVal value As String, ByVal spacesToNbsp As Boolean, ByVal newLinesToBr As Boolean) As String
            Dim encoded As String = System.Net.WebUtility.HtmlEncode(value)
            If encoded Is Nothing Then Return String.Empty
            If spacesToNbsp Then encoded = encoded.Replace(" ", "&nbsp;")
            If newLinesToBr Then encoded = encoded.Replace(vbCrLf, "<br/>").Replace(vbLf, "<br/>").Replace(vbCr, "<br/>")
            Return encoded
        End Function

        ''' <summary>
        ''' Compares dotted version numbers part by part as numbers (missing or non-numeric parts
        ''' count as 0): 1 when versionB is newer than versionA, 0 when equal, -1 when older.
        ''' </summary>
        Public Shared Function StrVersionNumberCompare(ByVal versionA As String, ByVal versionB As String) As Integer
            Dim partsA() As String = If(versionA, String.Empty).Split("."c)
            Dim partsB() As String = If(versionB, String.Empty).Split("."c)
            For index As Integer = 0 To Math.Max(partsA.Length, partsB.Length) - 1
                Dim numberA As Long = 0, numberB As Long = 0
                If index < partsA.Length Then Long.TryParse(partsA(index).Trim(), numberA)
                If index < partsB.Length Then Long.TryParse(partsB(index).Trim(), numberB)
                If numberB > numberA Then Return 1
                If numberB < numberA Then Return -1
            Next
            Return 0
        End Function

    End Class

End Namespace
