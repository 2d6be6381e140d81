' Stand-in for the maker's Aldenor.Windows.Forms.SwListBoxItem: a list entry pairing display text with an integer value.
Namespace Aldenor.Windows.Forms

    Public Class SwListBoxItem
        Public Property DisplayText As String
        Public Property ValueInteger As Integer

        Public Sub New(ByVal displayText As String, ByVal valueInteger As Integer)
            Me.DisplayText = displayText
            Me.ValueInteger = valueInteger
        End Sub

        Public Overrides Function ToString() As String
            Return DisplayText
        End Function
    End Class

End Namespace
