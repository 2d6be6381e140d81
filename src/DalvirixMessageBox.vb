Imports Aldenor.Windows.Forms

''' <summary>
''' Message boxes with the program's title.
''' </summary>
Public Class DalvirixMessageBox
    Public Shared Sub ShowError(ByVal strMessage As String)
        ' The title comes from SwMessageBox.Title, so these boxes share that title.
        MessageBox.Show(strMessage, SwMessageBox.Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Public Shared Sub ShowMessage(ByVal strMessage As String)
        MessageBox.Show(strMessage, SwMessageBox.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Returns the button the user pressed. Callers choose the buttons and icon and branch on the
    ''' result.
    ''' </summary>
    Public Shared Function ShowConfirmMessage(ByVal strMessage As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon) As DialogResult
        Return MessageBox.Show(strMessage, SwMessageBox.Title, buttons, icon)
    End Function
End Class
