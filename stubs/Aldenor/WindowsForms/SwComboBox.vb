' Stand-in for the maker's Aldenor.Windows.Forms.SwComboBox: selecting SwListBoxItem entries by value.
Namespace Aldenor.Windows.Forms

    Public Class SwComboBox

        ''' <summary>
        ''' Selects the first SwListBoxItem whose ValueInteger equals value; with no match the
        ''' selection is left as it is.
        ''' </summary>
        Public Shared Sub SelectSwListBoxItemIntegerValue(ByVal combo As ComboBox, ByVal value As Integer)
            For i As Integer = 0 To combo.Items.Count - 1
                Dim item As SwListBoxItem = TryCast(combo.Items(i), SwListBoxItem)
                If item IsNot Nothing AndAlso item.ValueInteger = value Then
                    combo.SelectedIndex = i
                    Return
                End If
            Next
        End Sub

        ''' <summary>
        ''' The selected SwListBoxItem's ValueInteger, or -1 when nothing (or no SwListBoxItem) is
        ''' selected.
        ''' </summary>
        Public Shared Function GetSelectedSwListBoxItemIntegerValue(ByVal combo As ComboBox) As Integer
            Dim item As SwListBoxItem = TryCast(combo.SelectedItem, SwListBoxItem)
            If item Is Nothing Then Return -1
            Return item.ValueInteger
        End Function

    End Class

End Namespace
