' Shows a dialog whose text boxes mirror the customer information fields held on
' DalvirixGlobals.Current. Each box's name without its first three characters is used as the field
' key. Loading applies text translations and then fills the boxes from those fields. OK writes
' every box back and closes the dialog with OK, while Cancel closes it without writing anything.
' The field-name list uses the same name-to-key rule.
Imports Aldenor.Windows.Forms

Public Class frmCustomerInformation
    Public CurrentProject As DalvirixProject

    Public Sub Initialize()
        LoadCustomerFields()
    End Sub

    Public Sub InitializeForProject(ByVal prj As DalvirixProject)
        CurrentProject = prj

        LoadCustomerFields()
    End Sub

    Private Sub LoadCustomerFields()
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")

        For Each ctrl As Control In SwForm.GetAllControls(Me)
            ' Comparing exact types means controls of a type derived from TextBox are skipped.
            Select Case ctrl.GetType()
                Case GetType(TextBox)
                    Dim textBox As TextBox = CType(ctrl, TextBox)
                    ' Mid is 1-based, so a box named "txtCity" maps to the key "City".
                    Dim itemName As String = Mid(textBox.Name, 4)

                    textBox.Text = DalvirixGlobals.Current.CustomerInformationField(itemName)
            End Select
        Next
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim iniFile As String = DalvirixGlobals.Current.IniFile
        For Each ctrl As Control In SwForm.GetAllControls(Me)
            Select Case ctrl.GetType()
                Case GetType(TextBox)
                    Dim textBox As TextBox = CType(ctrl, TextBox)
                    Dim itemName As String = Mid(textBox.Name, 4)
                    ' Every box is written back, whether or not its text changed.
                    DalvirixGlobals.Current.CustomerInformationField(itemName) = textBox.Text
            End Select
        Next

        Me.DialogResult = DialogResult.OK
    End Sub

    Public Function GetCustomerInformationFieldNames() As List(Of String)
        Dim result As New List(Of String)

        For Each ctrl As Control In SwForm.GetAllControls(Me)
            Select Case ctrl.GetType()
                Case GetType(TextBox)
                    Dim textBox As TextBox = CType(ctrl, TextBox)
                    Dim itemName As String = Mid(textBox.Name, 4)
                    result.Add(itemName)
            End Select
        Next

        Return result
    End Function
End Class
