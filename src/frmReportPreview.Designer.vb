<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReportPreview
  Inherits System.Windows.Forms.Form

  'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

  'Wird vom Windows Form-Designer benötigt.
  Private components As System.ComponentModel.IContainer

  'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReportPreview))
    Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
    Me.btnPrint = New System.Windows.Forms.Button()
    Me.btnPrintPreview = New System.Windows.Forms.Button()
    Me.btnPageSetup = New System.Windows.Forms.Button()
    Me.chkPipingImage = New System.Windows.Forms.CheckBox()
    Me.SuspendLayout()
    '
    'WebBrowser1
    '
    Me.WebBrowser1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
    Me.WebBrowser1.Location = New System.Drawing.Point(12, 41)
    Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
    Me.WebBrowser1.Name = "WebBrowser1"
    Me.WebBrowser1.Size = New System.Drawing.Size(672, 409)
    Me.WebBrowser1.TabIndex = 0
    '
    'btnPrint
    '
    Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnPrint.Location = New System.Drawing.Point(538, 12)
    Me.btnPrint.Name = "btnPrint"
    Me.btnPrint.Size = New System.Drawing.Size(146, 23)
    Me.btnPrint.TabIndex = 1
    Me.btnPrint.Text = "Print..."
    Me.btnPrint.UseVisualStyleBackColor = True
    '
    'btnPrintPreview
    '
    Me.btnPrintPreview.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnPrintPreview.Location = New System.Drawing.Point(386, 12)
    Me.btnPrintPreview.Name = "btnPrintPreview"
    Me.btnPrintPreview.Size = New System.Drawing.Size(146, 23)
    Me.btnPrintPreview.TabIndex = 2
    Me.btnPrintPreview.Text = "Print Preview..."
    Me.btnPrintPreview.UseVisualStyleBackColor = True
    '
    'btnPageSetup
    '
    Me.btnPageSetup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btnPageSetup.Location = New System.Drawing.Point(234, 12)
    Me.btnPageSetup.Name = "btnPageSetup"
    Me.btnPageSetup.Size = New System.Drawing.Size(146, 23)
    Me.btnPageSetup.TabIndex = 3
    Me.btnPageSetup.Text = "Page Setup..."
    Me.btnPageSetup.UseVisualStyleBackColor = True
    '
    'chkPipingImage
    '
    Me.chkPipingImage.AutoSize = True
    Me.chkPipingImage.Checked = True
    Me.chkPipingImage.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chkPipingImage.Location = New System.Drawing.Point(12, 16)
    Me.chkPipingImage.Name = "chkPipingImage"
    Me.chkPipingImage.Size = New System.Drawing.Size(181, 17)
    Me.chkPipingImage.TabIndex = 4
    Me.chkPipingImage.Text = "Include Piping Package Drawing"
    Me.chkPipingImage.UseVisualStyleBackColor = True
    '
    'frmReportPreview
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.ClientSize = New System.Drawing.Size(696, 462)
    Me.Controls.Add(Me.chkPipingImage)
    Me.Controls.Add(Me.btnPageSetup)
    Me.Controls.Add(Me.btnPrintPreview)
    Me.Controls.Add(Me.btnPrint)
    Me.Controls.Add(Me.WebBrowser1)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "frmReportPreview"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Print Preview"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents btnPrint As System.Windows.Forms.Button
  Public WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
  Friend WithEvents btnPrintPreview As System.Windows.Forms.Button
  Friend WithEvents btnPageSetup As System.Windows.Forms.Button
  Friend WithEvents chkPipingImage As System.Windows.Forms.CheckBox
End Class
