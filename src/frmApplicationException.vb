''' <summary>
''' The dialog HandleException shows for an unhandled exception.
''' </summary>
Public Class frmApplicationException
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
