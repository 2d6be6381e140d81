' Stand-in for the maker's Aldenor.Types.SwEnum: enum parsing by name with a default.
Namespace Aldenor.Types

    Public Class SwEnum

        ''' <summary>The enum value named by the text (any case unless caseSensitive), or the default.</summary>
        Public Shared Function Parse(Of T As Structure)(ByVal text As String, ByVal defaultValue As T, Optional ByVal caseSensitive As Boolean = False) As T
            Dim result As T = Nothing
            If text IsNot Nothing AndAlso [Enum].TryParse(Of T)(text.Trim(), Not caseSensitive, result) Then Return result
            Return defaultValue
        End Function

    End Class

End Namespace
