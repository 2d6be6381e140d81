' Stand-in for the maker's Aldenor.Types.SwParameter and SwParameterCollection: name/value pairs, also read from "a=1|b=2" text.
Namespace Aldenor.Types

    Public Class SwParameter

        Public Sub New(ByVal parameterName As String, ByVal parameterValue As Object)
            Me.ParameterName = parameterName
            Me.ParameterValue = parameterValue
        End Sub

        Public Property ParameterName As String

        Public Property ParameterValue As Object

    End Class

    Public Class SwParameterCollection
        Inherits List(Of SwParameter)

        ''' <summary>
        ''' Splits the text into items on the item separator and each item into name and value on the
        ''' first value separator, e.g. ("EN=Sheet|FR=Feuille", "|", "=").
        ''' Empty items are skipped; an item without the value separator has the value "".
        ''' </summary>
        Public Shared Function FromString(ByVal text As String, ByVal itemSeparator As String, ByVal valueSeparator As String) As SwParameterCollection
            Dim result As New SwParameterCollection()
            If text Is Nothing Then Return result
            For Each item As String In text.Split(New String() {itemSeparator}, StringSplitOptions.RemoveEmptyEntries)
                Dim position As Integer = item.IndexOf(valueSeparator, StringComparison.Ordinal)
                If position < 0 Then
                    result.Add(New SwParameter(item, String.Empty))
                Else
                    result.Add(New SwParameter(item.Substring(0, position), item.Substring(position + valueSeparator.Length)))
                End If
            Next
            Return result
        End Function

    End Class

End Namespace
