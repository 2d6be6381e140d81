' Stand-in for the maker's Aldenor.Types.SwMath: rounding to a multiple of an increment.
Namespace Aldenor.Types

    Public Class SwMath

        ''' <summary>
        ''' Rounds to the nearest multiple of the increment (halves away from zero), e.g. (12.345, 0.1)
        ''' gives 12.3, as a Decimal.
        ''' </summary>
        Public Shared Function Round(ByVal value As Double, ByVal increment As Double) As Decimal
            Dim stepSize As Decimal = CDec(increment)
            Return Math.Round(CDec(value) / stepSize, MidpointRounding.AwayFromZero) * stepSize
        End Function

    End Class

End Namespace
