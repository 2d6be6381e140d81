' Stand-in for the maker's Aldenor.Windows.Forms.SwDataGridView: grid set-up.
Namespace Aldenor.Windows.Forms

    Public Class SwDataGridView

        ''' <summary>
        ''' Makes the grid a read-only table: no editing, adding or deleting rows.
        ''' </summary>
        Public Shared Sub FormatForReadOnlyTable(ByVal grid As DataGridView, ByVal fullRowSelect As Boolean, ByVal autoSizeColumns As Boolean, ByVal multiSelect As Boolean)
            grid.ReadOnly = True
            grid.AllowUserToAddRows = False
            grid.AllowUserToDeleteRows = False
            If fullRowSelect Then grid.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            If autoSizeColumns Then grid.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            grid.MultiSelect = multiSelect
        End Sub

    End Class

End Namespace
