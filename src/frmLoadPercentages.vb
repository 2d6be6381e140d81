' Edits five load-share percentages (outside air, skin, plug, people, lighting) in a dialog.
' Initialize must be called first: it keeps the caller's array, loads rounded values into the
' spinners and adjusts the largest one so the five sum to 100. Every spinner edit reruns
' Recalculate, which enables OK only when the total is exactly 100. OK writes the spinner values
' back into that same array, while Cancel leaves the array untouched.
Imports Aldenor.Data
Imports Aldenor.Types

Public Class frmLoadPercentages
    'Public properties
    Public Property percents() As Decimal()

    'Initialize inputs
    Public Function Initialize(ByVal decPercents As Decimal()) As String
        Dim strError As String = String.Empty
        ' The array reference is kept, not copied, so btnOK_Click's writes reach the caller's
        ' array.
        percents = decPercents
        nudOutsideAir.Value = SwMath.Round(percents(0), 0.1)
        nudSkin.Value = SwMath.Round(percents(1), 0.1)
        nudPlug.Value = SwMath.Round(percents(2), 0.1)
        nudPeople.Value = SwMath.Round(percents(3), 0.1)
        nudLighting.Value = SwMath.Round(percents(4), 0.1)

        'Sanity check (total should equal 100)
        Dim curSum = nudOutsideAir.Value + nudSkin.Value + nudPlug.Value + nudPeople.Value + nudLighting.Value
        If curSum <> 100 Then
            Dim remainder = 100 - curSum
            'Find the highest value and modify it
            Dim highest = nudOutsideAir
            ' The strict comparison keeps the first of tied values, so with 40, 40, 20, 0, 0
            ' outside air takes the remainder.
            For Each oNud In New NumericUpDown() {nudOutsideAir, nudSkin, nudPlug, nudPeople, nudLighting}
                If oNud.Value > highest.Value Then
                    highest = oNud
                End If
            Next
            ' For example, values summing to 99.9 leave a remainder of 0.1, which is added here.
            highest.Value += remainder
        End If
        Return strError
    End Function

    'Recalculate total
    Private Sub Recalculate() Handles nudSkin.ValueChanged, nudSkin.TextChanged,
        nudPlug.ValueChanged, nudPlug.TextChanged, nudPeople.ValueChanged, nudPeople.TextChanged,
        nudLighting.ValueChanged, nudLighting.TextChanged, nudOutsideAir.ValueChanged, nudOutsideAir.TextChanged
        ' Reads the text as typed: reading Value would commit and re-format a half-typed entry.
        Dim decTotal As Decimal = 0
        Dim decValue As Decimal
        For Each oNud In New NumericUpDown() {nudOutsideAir, nudSkin, nudPlug, nudPeople, nudLighting}
            ' Unparsable text adds nothing to the total.
            If Decimal.TryParse(oNud.Text, decValue) Then decTotal += decValue
        Next
        txtTotal.Text = decTotal.ToString("F1")
        btnOK.Enabled = (decTotal = 100)
    End Sub

    'Button clicks
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        percents(0) = nudOutsideAir.Value
        percents(1) = nudSkin.Value
        percents(2) = nudPlug.Value
        percents(3) = nudPeople.Value
        percents(4) = nudLighting.Value
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
