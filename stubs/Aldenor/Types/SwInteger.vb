' Stand-in for the maker's Aldenor.Types.SwInteger: integer parsing with a default.
Imports System.Globalization

Namespace Aldenor.Types

    Public Class SwInteger

        ''' <summary>
        ''' The whole number in the text, read with the named culture ("" is the invariant culture),
        ''' or the default.
        ''' </summary>
        Public Shared Function Parse(ByVal text As String, ByVal defaultValue As Integer, ByVal cultureName As String) As Integer
            Dim result As Integer
            If Integer.TryParse(If(text, String.Empty).Trim(), NumberStyles.Integer Or NumberStyles.AllowThousands, CultureInfo.GetCultureInfo(cultureName), result) Then Return result
            Return defaultValue
        End Function

    End Class

End Namespace
