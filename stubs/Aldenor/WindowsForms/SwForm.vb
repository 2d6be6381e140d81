' Stand-in for the maker's Aldenor.Windows.Forms.SwForm: form helpers.
Namespace Aldenor.Windows.Forms

    Public Class SwForm

        ''' <summary>
        ''' Every control on the form at any depth, each container before its children.
        ''' </summary>
        Public Shared Function GetAllControls(ByVal parent As Control) As List(Of Control)
            Dim result As New List(Of Control)
            For Each ctrl As Control In parent.Controls
                result.Add(ctrl)
                result.AddRange(GetAllControls(ctrl))
            Next
            Return result
        End Function

        Public Shared Sub DoEvents()
            Application.DoEvents()
        End Sub

        Public Shared Sub SetAlwaysOnTop(ByVal form As Form, ByVal onTop As Boolean)
            form.TopMost = onTop
        End Sub

    End Class

End Namespace
