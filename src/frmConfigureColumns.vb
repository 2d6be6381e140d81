''' <summary>
''' Lets the user reorder, check and rename export columns in a checked list box that holds the
''' caller's own header objects. Initialize must run before the form is shown: it loads the arrow
''' images, takes the list and records each header's names. Name edits go straight into the headers.
''' OK copies the checked state and order back into the list, while any other close restores the
''' recorded names.
''' </summary>
Public Class frmConfigureColumns


    Public Property listCustomHeaders As New ExportColumnHeaderList
    ' The headers' names as they came in, put back unless the dialog ends with OK.
    Private listOriginalNames As New List(Of Tuple(Of ExportColumnHeader, String, Boolean))

    ''' <summary>
    ''' Always returns an empty string in this code.
    ''' </summary>
    Public Function Initialize(listColumnHeaders As ExportColumnHeaderList) As String
        Dim strMessage As String = String.Empty

        ' Texts are cleared so the buttons show only their images.
        btnUp.Text = String.Empty
        btnDown.Text = String.Empty

        ' we do it this way in order to avoid faults caused by the designer reading the gif resource from this file
        ' when the up and down images are referenced directly in the form's properties
        btnUp.Image = Image.FromFile(DalvirixGlobals.Current.ApplicationPath(True) & "Resources/UpArrow.gif")
        btnDown.Image = Image.FromFile(DalvirixGlobals.Current.ApplicationPath(True) & "Resources/DownArrow.gif")

        ' This is the caller's list, not a copy, so OK reorders it and sets Checked in place, and
        ' name edits change its headers directly until Cancel puts them back.
        listCustomHeaders = listColumnHeaders

        'Add the headers that are not hidden to the list
        For Each h As ExportColumnHeader In listCustomHeaders
            ' Every header's name state is saved, hidden ones included, so that a non-OK close can
            ' restore all of them.
            listOriginalNames.Add(Tuple.Create(h, h.CustomName, h.UseCustomName))
            If Not h.Hidden Then lbxColumns.Items.Add(h, h.Checked)
        Next

        EnableDisableControls()

        Return strMessage

    End Function

    ''' <summary>
    ''' Up needs a selection below the top row and Down one above the bottom row; with three items,
    ''' index 0 disables Up and index 2 disables Down.
    ''' </summary>
    Private Sub EnableDisableControls()
        txtCustomName.Enabled = lbxColumns.SelectedIndices.Count > 0
        chkUseCustomName.Enabled = lbxColumns.SelectedIndices.Count > 0

        btnUp.Enabled = lbxColumns.SelectedIndices.Count > 0 AndAlso (lbxColumns.SelectedIndex > 0)
        btnDown.Enabled = lbxColumns.SelectedIndices.Count > 0 AndAlso (lbxColumns.SelectedIndex < lbxColumns.Items.Count - 1)
    End Sub

    Private Sub lbxColumns_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lbxColumns.SelectedIndexChanged
        EnableDisableControls()
        ' Loading the selected header into the controls fires their change handlers, which only
        ' write the same values back to that header.
        If lbxColumns.SelectedIndices.Count > 0 Then
            Dim cch As ExportColumnHeader = CType(lbxColumns.SelectedItem, ExportColumnHeader)
            txtCustomName.Text = cch.CustomName
            chkUseCustomName.Checked = cch.UseCustomName
        Else
            txtCustomName.Text = String.Empty
            chkUseCustomName.Checked = False
        End If
    End Sub

    Private Sub txtCustomName_TextChanged() Handles txtCustomName.TextChanged
        If lbxColumns.SelectedIndices.Count > 0 Then
            CType(lbxColumns.Items(lbxColumns.SelectedIndex), ExportColumnHeader).CustomName = txtCustomName.Text
            ' Repaints the box so the row text, taken from ToString, shows the new name.
            lbxColumns.Refresh()
        End If
    End Sub

    Private Sub chkUseCustomName_CheckedChanged() Handles chkUseCustomName.CheckedChanged
        If lbxColumns.SelectedIndices.Count > 0 Then
            CType(lbxColumns.Items(lbxColumns.SelectedIndex), ExportColumnHeader).UseCustomName = chkUseCustomName.Checked
            lbxColumns.Refresh()
        End If
    End Sub


    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        MoveSelectedItem(-1)
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        MoveSelectedItem(1)
    End Sub

    Private Sub MoveSelectedItem(intDirection As Integer)
        ' Only the first selected index is used; the arrow buttons are disabled at the ends, so
        ' the target index stays inside the list.
        Dim intSelectedIndex As Integer = If(lbxColumns.SelectedIndices.Count = 0, -1, lbxColumns.SelectedIndices(0))

        If intSelectedIndex >= 0 Then
            'Reposition selected item
            Dim o As Object = lbxColumns.Items(intSelectedIndex)
            ' The item and its check state are captured before RemoveAt drops both. An item at
            ' index 2 moving up is reinserted at 1, then rechecked and reselected, and the
            ' reselection updates the button states.
            Dim chk As Boolean = lbxColumns.CheckedIndices.Contains(intSelectedIndex)
            lbxColumns.Items.RemoveAt(intSelectedIndex)
            lbxColumns.Items.Insert(intSelectedIndex + intDirection, o)
            lbxColumns.SetItemChecked(intSelectedIndex + intDirection, chk)
            lbxColumns.SetSelected(intSelectedIndex + intDirection, True)
        End If
    End Sub

    Private Sub CustomNameChanged(sender As Object, e As EventArgs) Handles txtCustomName.TextChanged, chkUseCustomName.CheckedChanged
    End Sub

    
    Private Sub btnSelectAll_Click(sender As Object, e As EventArgs) Handles btnSelectAll.Click
        For icnt As Integer = 0 To lbxColumns.Items.Count - 1
            lbxColumns.SetItemChecked(icnt, True)
        Next
    End Sub

    Private Sub btnDeselectAll_Click(sender As Object, e As EventArgs) Handles btnDeselectAll.Click
        For icnt As Integer = 0 To lbxColumns.Items.Count - 1
            lbxColumns.SetItemChecked(icnt, False)
        Next
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        'Update checked flags and order of listCustomHeaders
        Dim ch As ExportColumnHeader
        ' Walks the box in display order, moving each header to its box index in the caller's
        ' list. With list A, B, C, where B is hidden, and box order C, A, the result is C, A, B.
        ' Hidden headers end up after all visible ones, in their original relative order.
        For Each ch In lbxColumns.Items
            ch.Checked = lbxColumns.GetItemChecked( lbxColumns.Items.IndexOf(ch) )
            listCustomHeaders.Remove(ch)
            listCustomHeaders.Insert(lbxColumns.Items.IndexOf(ch), ch)
        Next

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Runs on every close, so Cancel, the title-bar button or any other non-OK result puts back
    ''' the names and flags saved in Initialize. Order and Checked change only on OK, so they need
    ''' no restore.
    ''' </summary>
    Private Sub frmConfigureColumns_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Me.DialogResult <> DialogResult.OK Then
            For Each t As Tuple(Of ExportColumnHeader, String, Boolean) In listOriginalNames
                t.Item1.CustomName = t.Item2
                t.Item1.UseCustomName = t.Item3
            Next
        End If
    End Sub

End Class
