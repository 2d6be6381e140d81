' Stand-in for the maker's Aldenor.Windows.Forms.SwMessageBox: message boxes captioned with one application title.
Namespace Aldenor.Windows.Forms

    Public Class SwMessageBox
        Public Shared Property Title As String = String.Empty

        ''' <summary>An empty message shows nothing.</summary>
        Public Shared Sub ShowError(ByVal message As String)
            If message = String.Empty Then Return
            MessageBox.Show(message, Title, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        ''' <summary>An empty message shows nothing.</summary>
        Public Shared Sub ShowWarning(ByVal message As String)
            If message = String.Empty Then Return
            MessageBox.Show(message, Title, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Sub
    End Class

End Namespace
