' Displays two caller-supplied DataTables, cooling calculations and cooling bins, in grids whose
' columns come from each table's own schema.
Imports Aldenor.Windows.Forms

Public Class frmPivEnergyModelingDiagnostic

    Public Sub Initialize(dtCoolingCalc As DataTable, dtCoolingBins As DataTable)
        SwDataGridView.FormatForReadOnlyTable(dgvCoolingCalculations, True, True, False)
        SwDataGridView.FormatForReadOnlyTable(dgvCoolingBins, True, True, False)
        ' Auto-generation is enabled before DataSource is set, so binding builds one column per
        ' table column.
        dgvCoolingCalculations.AutoGenerateColumns = True
        dgvCoolingBins.AutoGenerateColumns = True
        dgvCoolingCalculations.DataSource = dtCoolingCalc
        dgvCoolingBins.DataSource = dtCoolingBins
    End Sub
End Class
