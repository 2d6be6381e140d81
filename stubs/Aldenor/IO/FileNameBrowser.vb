' Stand-in for the maker's Aldenor.IO.FileNameBrowser: a label, a file name box and a "..." button that opens an OpenFileDialog.
Namespace Aldenor.IO

    Public Class FileNameBrowser
        Inherits UserControl

        Private ReadOnly lblFileName As New Label()
        Private ReadOnly txtFileName As New TextBox()
        Private ReadOnly btnBrowse As New Button()

        Public Sub New()
            ' The fill control is added first so it is docked last, between the label and the button.
            txtFileName.Dock = DockStyle.Fill
            txtFileName.ReadOnly = True
            lblFileName.Dock = DockStyle.Left
            lblFileName.AutoSize = True
            lblFileName.TextAlign = ContentAlignment.MiddleLeft
            btnBrowse.Dock = DockStyle.Right
            btnBrowse.Width = 28
            btnBrowse.Text = "..."
            AddHandler btnBrowse.Click, AddressOf btnBrowse_Click
            Me.Controls.Add(txtFileName)
            Me.Controls.Add(lblFileName)
            Me.Controls.Add(btnBrowse)
        End Sub

        ''' <summary>The chosen file's full path ("" when none).</summary>
        Public Property FileName As String
            Get
                Return txtFileName.Text
            End Get
            Set(value As String)
                txtFileName.Text = SwFile.PlatformPath(value)
            End Set
        End Property

        ''' <summary>The folder the dialog opens in ("" uses the chosen file's folder).</summary>
        Public Property FolderName As String = String.Empty

        ''' <summary>Whether the file name can be typed in the box as well as chosen.</summary>
        Public Property AllowDirectEntry As Boolean
            Get
                Return Not txtFileName.ReadOnly
            End Get
            Set(value As Boolean)
                txtFileName.ReadOnly = Not value
            End Set
        End Property

        Public Property CheckFileExists As Boolean = True

        Public Property LabelText As String
            Get
                Return lblFileName.Text
            End Get
            Set(value As String)
                lblFileName.Text = value
            End Set
        End Property

        Public Property OpenDialogFilter As String = String.Empty

        Public Property OpenDialogTitle As String = String.Empty

        Private Sub btnBrowse_Click(sender As Object, e As EventArgs)
            Using dialog As New OpenFileDialog()
                dialog.Filter = OpenDialogFilter
                dialog.Title = OpenDialogTitle
                dialog.CheckFileExists = CheckFileExists
                If FolderName <> String.Empty Then
                    dialog.InitialDirectory = SwFile.PlatformPath(FolderName)
                ElseIf FileName <> String.Empty Then
                    dialog.InitialDirectory = SwFile.FileSpecPath(FileName, False)
                End If
                If dialog.ShowDialog(Me) = DialogResult.OK Then FileName = dialog.FileName
            End Using
        End Sub

    End Class

End Namespace
