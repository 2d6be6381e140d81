<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDownloadLatestVersion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDownloadLatestVersion))
        Me.lblCurrentVersionText = New System.Windows.Forms.Label()
        Me.lblLatestVersionText = New System.Windows.Forms.Label()
        Me.lblCurrentVersion = New System.Windows.Forms.Label()
        Me.lblLatestVersion = New System.Windows.Forms.Label()
        Me.lblNewVersionExists = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.pbIcon = New System.Windows.Forms.PictureBox()
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCurrentVersionText
        '
        Me.lblCurrentVersionText.AutoSize = True
        Me.lblCurrentVersionText.Location = New System.Drawing.Point(78, 49)
        Me.lblCurrentVersionText.Name = "lblCurrentVersionText"
        Me.lblCurrentVersionText.Size = New System.Drawing.Size(82, 13)
        Me.lblCurrentVersionText.TabIndex = 0
        Me.lblCurrentVersionText.Text = "Current Version:"
        '
        'lblLatestVersionText
        '
        Me.lblLatestVersionText.AutoSize = True
        Me.lblLatestVersionText.Location = New System.Drawing.Point(83, 73)
        Me.lblLatestVersionText.Name = "lblLatestVersionText"
        Me.lblLatestVersionText.Size = New System.Drawing.Size(77, 13)
        Me.lblLatestVersionText.TabIndex = 1
        Me.lblLatestVersionText.Text = "Latest Version:"
        '
        'lblCurrentVersion
        '
        Me.lblCurrentVersion.AutoSize = True
        Me.lblCurrentVersion.Location = New System.Drawing.Point(166, 49)
        Me.lblCurrentVersion.Name = "lblCurrentVersion"
        Me.lblCurrentVersion.Size = New System.Drawing.Size(39, 13)
        Me.lblCurrentVersion.TabIndex = 2
        Me.lblCurrentVersion.Text = "Label1"
        '
        'lblLatestVersion
        '
        Me.lblLatestVersion.AutoSize = True
        Me.lblLatestVersion.Location = New System.Drawing.Point(166, 73)
        Me.lblLatestVersion.Name = "lblLatestVersion"
        Me.lblLatestVersion.Size = New System.Drawing.Size(39, 13)
        Me.lblLatestVersion.TabIndex = 3
        Me.lblLatestVersion.Text = "Label2"
        '
        'lblNewVersionExists
        '
        Me.lblNewVersionExists.AutoSize = True
        Me.lblNewVersionExists.Location = New System.Drawing.Point(15, 13)
        Me.lblNewVersionExists.Name = "lblNewVersionExists"
        Me.lblNewVersionExists.Size = New System.Drawing.Size(371, 13)
        Me.lblNewVersionExists.TabIndex = 4
        Me.lblNewVersionExists.Text = "There is an updated version of the PIV Modeling Tool available for download."
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(322, 127)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnDownload
        '
        Me.btnDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDownload.Location = New System.Drawing.Point(237, 127)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(79, 23)
        Me.btnDownload.TabIndex = 6
        Me.btnDownload.Text = "Download"
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'pbIcon
        '
        Me.pbIcon.Location = New System.Drawing.Point(18, 49)
        Me.pbIcon.Name = "pbIcon"
        Me.pbIcon.Size = New System.Drawing.Size(32, 32)
        Me.pbIcon.TabIndex = 7
        Me.pbIcon.TabStop = False
        '
        'frmDownloadLatestVersion
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(409, 162)
        Me.Controls.Add(Me.pbIcon)
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblNewVersionExists)
        Me.Controls.Add(Me.lblLatestVersion)
        Me.Controls.Add(Me.lblCurrentVersion)
        Me.Controls.Add(Me.lblLatestVersionText)
        Me.Controls.Add(Me.lblCurrentVersionText)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDownloadLatestVersion"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Download Latest Version"
        CType(Me.pbIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblCurrentVersionText As Label
    Friend WithEvents lblLatestVersionText As Label
    Friend WithEvents lblCurrentVersion As Label
    Friend WithEvents lblLatestVersion As Label
    Friend WithEvents lblNewVersionExists As Label
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnDownload As Button
    Friend WithEvents pbIcon As PictureBox
End Class
