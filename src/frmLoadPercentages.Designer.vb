<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoadPercentages
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudOutsideAir = New System.Windows.Forms.NumericUpDown()
        Me.nudSkin = New System.Windows.Forms.NumericUpDown()
        Me.nudPlug = New System.Windows.Forms.NumericUpDown()
        Me.nudPeople = New System.Windows.Forms.NumericUpDown()
        Me.nudLighting = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.nudOutsideAir, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSkin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPlug, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPeople, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLighting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(209, 29)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Load Percentages"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(187, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(15, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "%"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(76, 54)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Outside Air"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(106, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Skin"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(106, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Plug"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(94, 132)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "People"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(90, 158)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Lighting"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(22, 193)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Total (must equal 100)"
        '
        'nudOutsideAir
        '
        Me.nudOutsideAir.DecimalPlaces = 1
        Me.nudOutsideAir.InterceptArrowKeys = False
        Me.nudOutsideAir.Location = New System.Drawing.Point(140, 52)
        Me.nudOutsideAir.Name = "nudOutsideAir"
        Me.nudOutsideAir.Size = New System.Drawing.Size(41, 20)
        Me.nudOutsideAir.TabIndex = 9
        Me.nudOutsideAir.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nudSkin
        '
        Me.nudSkin.DecimalPlaces = 1
        Me.nudSkin.Location = New System.Drawing.Point(140, 78)
        Me.nudSkin.Name = "nudSkin"
        Me.nudSkin.Size = New System.Drawing.Size(41, 20)
        Me.nudSkin.TabIndex = 10
        Me.nudSkin.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nudPlug
        '
        Me.nudPlug.DecimalPlaces = 1
        Me.nudPlug.Location = New System.Drawing.Point(140, 104)
        Me.nudPlug.Name = "nudPlug"
        Me.nudPlug.Size = New System.Drawing.Size(41, 20)
        Me.nudPlug.TabIndex = 11
        Me.nudPlug.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nudPeople
        '
        Me.nudPeople.DecimalPlaces = 1
        Me.nudPeople.Location = New System.Drawing.Point(140, 130)
        Me.nudPeople.Name = "nudPeople"
        Me.nudPeople.Size = New System.Drawing.Size(41, 20)
        Me.nudPeople.TabIndex = 12
        Me.nudPeople.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'nudLighting
        '
        Me.nudLighting.DecimalPlaces = 1
        Me.nudLighting.Location = New System.Drawing.Point(140, 156)
        Me.nudLighting.Name = "nudLighting"
        Me.nudLighting.Size = New System.Drawing.Size(41, 20)
        Me.nudLighting.TabIndex = 13
        Me.nudLighting.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(187, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "%"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(187, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "%"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(187, 137)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 13)
        Me.Label12.TabIndex = 16
        Me.Label12.Text = "%"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(187, 158)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 13)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "%"
        '
        'txtTotal
        '
        Me.txtTotal.Location = New System.Drawing.Point(140, 190)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(41, 20)
        Me.txtTotal.TabIndex = 18
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(187, 193)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 13)
        Me.Label14.TabIndex = 19
        Me.Label14.Text = "%"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(12, 226)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 20
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(146, 226)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 21
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmLoadPercentages
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(233, 266)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtTotal)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.nudLighting)
        Me.Controls.Add(Me.nudPeople)
        Me.Controls.Add(Me.nudPlug)
        Me.Controls.Add(Me.nudSkin)
        Me.Controls.Add(Me.nudOutsideAir)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmLoadPercentages"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Dalvirix SelectPro™"
        CType(Me.nudOutsideAir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSkin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPlug, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPeople, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLighting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents nudSkin As NumericUpDown
    Friend WithEvents nudPlug As NumericUpDown
    Friend WithEvents nudPeople As NumericUpDown
    Friend WithEvents nudLighting As NumericUpDown
    Public WithEvents nudOutsideAir As NumericUpDown
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents txtTotal As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents btnOK As Button
    Friend WithEvents btnCancel As Button
End Class
