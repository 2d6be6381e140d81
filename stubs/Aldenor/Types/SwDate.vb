' Stand-in for the maker's Aldenor.Types.SwDate: an "empty" date (Date.MinValue) and date helpers.
Imports System.Globalization

Namespace Aldenor.Types

    Public Class SwDate

        Public Shared ReadOnly Property EmptyDate As Date
            Get
                Return Date.MinValue
            End Get
        End Property

        Public Shared Function IsEmptyDate(ByVal value As Date) As Boolean
            Return value = EmptyDate
        End Function

        Public Shared Function IsNotEmptyDate(ByVal value As Date) As Boolean
            Return value <> EmptyDate
        End Function

        ''' <summary>True when the first date is earlier than the second.</summary>
        Public Shared Function IsBefore(ByVal value As Date, ByVal compareTo As Date) As Boolean
            Return value < compareTo
        End Function

        ''' <summary>The date in the text (invariant, then the current culture), or EmptyDate.</summary>
        Public Shared Function Parse(ByVal text As String) As Date
            Dim result As Date
            If Date.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.None, result) Then Return result
            If Date.TryParse(text, CultureInfo.CurrentCulture, DateTimeStyles.None, result) Then Return result
            Return EmptyDate
        End Function

    End Class

End Namespace
