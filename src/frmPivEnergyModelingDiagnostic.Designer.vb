<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPivEnergyModelingDiagnostic
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.scCooling = New System.Windows.Forms.SplitContainer()
        Me.dgvCoolingCalculations = New System.Windows.Forms.DataGridView()
        Me.dgvCoolingBins = New System.Windows.Forms.DataGridView()
        Me.scCooling.Panel1.SuspendLayout()
        Me.scCooling.Panel2.SuspendLayout()
        Me.scCooling.SuspendLayout()
        CType(Me.dgvCoolingCalculations, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCoolingBins, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'scCooling
        '
        Me.scCooling.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scCooling.Location = New System.Drawing.Point(0, 0)
        Me.scCooling.Name = "scCooling"
        Me.scCooling.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scCooling.Panel1
        '
        Me.scCooling.Panel1.Controls.Add(Me.dgvCoolingCalculations)
        '
        'scCooling.Panel2
        '
        Me.scCooling.Panel2.Controls.Add(Me.dgvCoolingBins)
        Me.scCooling.Size = New System.Drawing.Size(730, 531)
        Me.scCooling.SplitterDistance = 253
        Me.scCooling.TabIndex = 0
        '
        'dgvCoolingCalculations
        '
        Me.dgvCoolingCalculations.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCoolingCalculations.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCoolingCalculations.Location = New System.Drawing.Point(0, 0)
        Me.dgvCoolingCalculations.Name = "dgvCoolingCalculations"
        Me.dgvCoolingCalculations.Size = New System.Drawing.Size(730, 253)
        Me.dgvCoolingCalculations.TabIndex = 0
        '
        'dgvCoolingBins
        '
        Me.dgvCoolingBins.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCoolingBins.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCoolingBins.Location = New System.Drawing.Point(0, 0)
        Me.dgvCoolingBins.Name = "dgvCoolingBins"
        Me.dgvCoolingBins.Size = New System.Drawing.Size(730, 274)
        Me.dgvCoolingBins.TabIndex = 1
        '
        'frmPivEnergyModelingDiagnostic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(730, 531)
        Me.Controls.Add(Me.scCooling)
        Me.Name = "frmPivEnergyModelingDiagnostic"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Diagnostic"
        Me.scCooling.Panel1.ResumeLayout(False)
        Me.scCooling.Panel2.ResumeLayout(False)
        Me.scCooling.ResumeLayout(False)
        CType(Me.dgvCoolingCalculations, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCoolingBins, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents scCooling As SplitContainer
    Friend WithEvents dgvCoolingCalculations As DataGridView
    Friend WithEvents dgvCoolingBins As DataGridView
End Class
