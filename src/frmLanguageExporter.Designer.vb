<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLanguageExporter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLanguageExporter))
        Me.cbxLanguage = New System.Windows.Forms.ComboBox()
        Me.cbxRegion = New System.Windows.Forms.ComboBox()
        Me.lblSelectLanguage = New System.Windows.Forms.Label()
        Me.lblSelectRegion = New System.Windows.Forms.Label()
        Me.btnExportLanguage = New System.Windows.Forms.Button()
        Me.btnImportLanguage = New System.Windows.Forms.Button()
        Me.pbImport = New System.Windows.Forms.ProgressBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.fnbImportFile = New Aldenor.IO.FileNameBrowser()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cbxLanguage
        '
        Me.cbxLanguage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLanguage.FormattingEnabled = True
        Me.cbxLanguage.Location = New System.Drawing.Point(104, 57)
        Me.cbxLanguage.Name = "cbxLanguage"
        Me.cbxLanguage.Size = New System.Drawing.Size(279, 21)
        Me.cbxLanguage.TabIndex = 9
        '
        'cbxRegion
        '
        Me.cbxRegion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxRegion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxRegion.FormattingEnabled = True
        Me.cbxRegion.Location = New System.Drawing.Point(104, 24)
        Me.cbxRegion.Name = "cbxRegion"
        Me.cbxRegion.Size = New System.Drawing.Size(279, 21)
        Me.cbxRegion.TabIndex = 8
        '
        'lblSelectLanguage
        '
        Me.lblSelectLanguage.AutoSize = True
        Me.lblSelectLanguage.Location = New System.Drawing.Point(10, 60)
        Me.lblSelectLanguage.Name = "lblSelectLanguage"
        Me.lblSelectLanguage.Size = New System.Drawing.Size(88, 13)
        Me.lblSelectLanguage.TabIndex = 7
        Me.lblSelectLanguage.Text = "Select Language"
        '
        'lblSelectRegion
        '
        Me.lblSelectRegion.AutoSize = True
        Me.lblSelectRegion.Location = New System.Drawing.Point(21, 27)
        Me.lblSelectRegion.Name = "lblSelectRegion"
        Me.lblSelectRegion.Size = New System.Drawing.Size(77, 13)
        Me.lblSelectRegion.TabIndex = 6
        Me.lblSelectRegion.Text = "Select Region:"
        '
        'btnExportLanguage
        '
        Me.btnExportLanguage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportLanguage.Location = New System.Drawing.Point(272, 84)
        Me.btnExportLanguage.Name = "btnExportLanguage"
        Me.btnExportLanguage.Size = New System.Drawing.Size(111, 23)
        Me.btnExportLanguage.TabIndex = 10
        Me.btnExportLanguage.Text = "Export Language"
        Me.btnExportLanguage.UseVisualStyleBackColor = True
        '
        'btnImportLanguage
        '
        Me.btnImportLanguage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnImportLanguage.Location = New System.Drawing.Point(254, 101)
        Me.btnImportLanguage.Name = "btnImportLanguage"
        Me.btnImportLanguage.Size = New System.Drawing.Size(111, 23)
        Me.btnImportLanguage.TabIndex = 11
        Me.btnImportLanguage.Text = "Import Language"
        Me.btnImportLanguage.UseVisualStyleBackColor = True
        '
        'pbImport
        '
        Me.pbImport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbImport.Location = New System.Drawing.Point(6, 76)
        Me.pbImport.Name = "pbImport"
        Me.pbImport.Size = New System.Drawing.Size(359, 19)
        Me.pbImport.TabIndex = 12
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.fnbImportFile)
        Me.GroupBox1.Controls.Add(Me.btnImportLanguage)
        Me.GroupBox1.Controls.Add(Me.pbImport)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 124)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(371, 130)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Importing Language"
        '
        'fnbImportFile
        '
        Me.fnbImportFile.AllowDirectEntry = False
        Me.fnbImportFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fnbImportFile.CheckFileExists = True
        Me.fnbImportFile.FileName = ""
        Me.fnbImportFile.FolderName = ""
        Me.fnbImportFile.LabelText = "File Name:"
        Me.fnbImportFile.Location = New System.Drawing.Point(6, 29)
        Me.fnbImportFile.Name = "fnbImportFile"
        Me.fnbImportFile.OpenDialogFilter = "CSV Files (*.csv)|*.csv|Excel 97-2003 (*.xls)|*.xls|Excel (*.xlsx)|*.xlsx"
        Me.fnbImportFile.OpenDialogTitle = "Select a File"
        Me.fnbImportFile.Size = New System.Drawing.Size(359, 24)
        Me.fnbImportFile.TabIndex = 13
        '
        'frmLanguageExporter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(395, 266)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnExportLanguage)
        Me.Controls.Add(Me.cbxLanguage)
        Me.Controls.Add(Me.cbxRegion)
        Me.Controls.Add(Me.lblSelectLanguage)
        Me.Controls.Add(Me.lblSelectRegion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLanguageExporter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manage Languages"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbxLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents cbxRegion As System.Windows.Forms.ComboBox
    Friend WithEvents lblSelectLanguage As System.Windows.Forms.Label
    Friend WithEvents lblSelectRegion As System.Windows.Forms.Label
    Friend WithEvents btnExportLanguage As System.Windows.Forms.Button
    Friend WithEvents btnImportLanguage As System.Windows.Forms.Button
    Friend WithEvents pbImport As System.Windows.Forms.ProgressBar
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents fnbImportFile As IO.FileNameBrowser
End Class
