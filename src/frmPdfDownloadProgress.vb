' Shows a progress form while one PDF is downloaded from the configured server into the local PDF
' folder. The caller first sets the entry through Initialize and then calls DownloadFile.
' DownloadFile builds the URL from the server setting, region and language, and file name, and
' passes DownloadFile_Progress as the callback. The Cancel button and the callback share the Abort
' flag. The form closes itself once the download returns.
Imports Aldenor.IO
Imports Aldenor.Net
Imports Aldenor.Windows.Forms

Public Class frmPdfDownloadProgress

#Region "Properties"

    Private mvarFileToDownLoad As String
    Private mvarFileSize As Integer
    ''' <summary>
    ''' Set only by the Cancel button, then read by the progress callback and by the cleanup after
    ''' the download.
    ''' </summary>
    Private mvarAbort As Boolean
    Private mvarPdfFile As PdfFileListEntry
    Public Property FileSize As Integer
        Get
            Return mvarFileSize
        End Get
        Set
            mvarFileSize = Value
        End Set
    End Property

    Public Property FileToDownLoad As String
        Get
            Return mvarFileToDownLoad
        End Get
        Set
            mvarFileToDownLoad = Value
        End Set
    End Property

    Public Property Abort As Boolean
        Get
            Return mvarAbort
        End Get
        Set
            mvarAbort = Value
        End Set
    End Property

    Public Property PdfFile As PdfFileListEntry
        Get
            Return mvarPdfFile
        End Get
        Set
            mvarPdfFile = Value
        End Set
    End Property
#End Region

    Public Sub Initialize(pdfFile As PdfFileListEntry)
        Me.PdfFile = pdfFile
        DalvirixTextTranslations.LoadTextTranslationsForControl(Me, "")
    End Sub

    Public Sub DownloadFile()
        lblPdfDownloadStatus.Text += " ..."
        pbStatus.Maximum = CInt(PdfFile.PdfFileSize)

        Dim fileToDownload As String = SwFile.AppSetting("DalvirixPdfServerUrl", "") & "/Pdf Files/" & DalvirixGlobals.Current.RegionAndLanguage & "/" & PdfFile.PdfFileName
        Dim fileSaveAs As String = PdfFile.LocalFileFullPath
        SwDirectory.DirectoryEnsureExists(DalvirixGlobals.Current.PdfFilesFolder)
        ' The download call runs synchronously, so the form has to process its messages first to
        ' show the updated status text.
        SwForm.DoEvents()
        Dim status As String = SwNet.DownloadBinaryFile(fileToDownload, fileSaveAs, AddressOf DownloadFile_Progress, DalvirixGlobals.Current.GetProxy)

        ' A cancelled or failed download deletes the partial file it wrote; an earlier copy that it
        ' never reached (its date unchanged) stays. A failure is shown.
        If Not status = String.Empty Then
            If Abort OrElse SwFile.FileGetLastWriteTime(fileSaveAs) <> PdfFile.PdfFileDateLocal Then
                SwFile.FileDelete(fileSaveAs, False, "")
            End If
            If Not Abort Then SwMessageBox.ShowError(status)
        End If
        Close()
    End Sub

    Private Function DownloadFile_Progress(intBytesRead As Integer) As String
        ' A ProgressBar throws if Value exceeds Maximum, so if 1200 bytes arrive for a listed size
        ' of 1000, the bar stays at its last value.
        If pbStatus.Maximum >= intBytesRead Then
            pbStatus.Value = intBytesRead
        End If
        ' Pumping messages here lets a Cancel click be handled while the download is running.
        SwForm.DoEvents()
        If Abort Then
            Return ("abort")
        Else
            Return String.Empty
        End If
    End Function

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Setting Abort before closing makes the next callback return a non-empty result, and
        ' DownloadFile then deletes the file without showing an error.
        Abort = True
        Close()
    End Sub

    Private Sub frmPdfDownloadProgress_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub

End Class
