' Lists the PDF files a server offers, compares each with the copy in the local PDF folder, and
' downloads the newer ones. GetServerFileList parses the server's reply into PdfFileListEntry
' objects, and each entry reads its local file date when it is constructed. A file counts as newer
' on the server when it is missing locally or its local write time is earlier than the server
' date. After a download the local write time is set to the server date, so the next check finds
' the two equal. EnsureLatestAndGetFullPath combines these steps for opening one file.
Imports Aldenor.Net
Imports Aldenor.IO
Imports Aldenor.Types

Public Class PdfFileListEntry
    Public PdfFileName As String = String.Empty
    ''' <summary>
    ''' EmptyDate means "no date": on the server side the date is unknown, and on the local side the
    ''' file does not exist.
    ''' </summary>
    Public PdfFileDateServer As Date = SwDate.EmptyDate
    Public PdfFileDateLocal As Date = SwDate.EmptyDate
    Public PdfFileSize As Long
    Public Function ExistsLocally() As Boolean
        Return SwDate.IsNotEmptyDate(Me.PdfFileDateLocal)
    End Function
    ''' <summary>
    ''' Re-reads the local date first, so a file deleted or replaced since the entry was built is
    ''' judged on what is on disk now.
    ''' </summary>
    Public Function NewerFileExistsOnServer() As Boolean
        Me.GetLocalFileDate()
        Return (Not Me.ExistsLocally) OrElse SwDate.IsBefore(Me.PdfFileDateLocal, Me.PdfFileDateServer)
    End Function
    ''' <summary>
    ''' The file name is appended as given; GetServerFile checks the resulting path with
    ''' LocalFileIsInsidePdfFolder before writing to it.
    ''' </summary>
    Public Function LocalFileFullPath() As String
        Return SwFile.FileSpecWithTrailingSlash(DalvirixGlobals.Current.PdfFilesFolder) & PdfFileName
    End Function
    Public Sub GetLocalFileDate()
        If Not SwFile.FileExists(Me.LocalFileFullPath) Then
            Me.PdfFileDateLocal = SwDate.EmptyDate
        Else
            Me.PdfFileDateLocal = SwFile.FileGetLastWriteTime(Me.LocalFileFullPath)
        End If
    End Sub
    Public Sub New(ByVal strFileName As String, ByVal dtFileDateServer As Date, ByVal intFileSize As Long)
        Me.PdfFileName = strFileName
        Me.PdfFileDateServer = dtFileDateServer
        Me.PdfFileSize = intFileSize
        Me.GetLocalFileDate()
    End Sub

    ''' <summary>
    ''' Returns an error text, which is empty on success.
    ''' </summary>
    Public Function DownloadBinaryFile() As String
        Dim strError As String = String.Empty
        Return GetServerFile()
    End Function

    ''' <summary>
    ''' Resolves the folder and the file to absolute paths. The file path must begin with the folder
    ''' plus a separator and be longer than it. Example: with folder C:\Pdf, "a.pdf" resolves to
    ''' C:\Pdf\a.pdf and passes, while "..\a.pdf" resolves to C:\a.pdf and fails. An empty folder
    ''' setting stands for the current directory, and any exception counts as outside.
    ''' </summary>
    Private Function LocalFileIsInsidePdfFolder() As Boolean
        Try
            Dim strPrefix As String = SwFile.FileSpecWithTrailingSlash(DalvirixGlobals.Current.PdfFilesFolder)
            Dim strBase As String = System.IO.Path.GetFullPath(If(String.IsNullOrEmpty(strPrefix), ".", strPrefix))
            ' Without the trailing separator, a sibling folder such as C:\PdfOld would pass the
            ' prefix test for C:\Pdf.
            If Not strBase.EndsWith(System.IO.Path.DirectorySeparatorChar.ToString) Then
                strBase = strBase & System.IO.Path.DirectorySeparatorChar
            End If
            ' Backslashes in the stored name are turned into the platform's separator before the
            ' path is resolved.
            Dim strFull As String = System.IO.Path.GetFullPath(Me.LocalFileFullPath.Replace("\"c, System.IO.Path.DirectorySeparatorChar))
            Return strFull.Length > strBase.Length AndAlso strFull.StartsWith(strBase, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function GetServerFile() As String
        Dim strError As String = String.Empty

        If Not Me.LocalFileIsInsidePdfFolder Then
            Return "Invalid PDF file name: " & Me.PdfFileName
        End If

        Dim strUrl As String = SwFile.AppSetting("DalvirixPdfServerUrl", "") & "/PDF Files/" & DalvirixGlobals.Current.RegionAndLanguage & "/" & Me.PdfFileName
        ' Writes straight to the local path; if the request fails, strError holds the request's
        ' error and is returned.
        If SwWebRequest.MakeWebRequestToBinaryFile(New SwWebRequestParameters(strUrl, String.Empty, String.Empty, 30000, Me.LocalFileFullPath, Nothing, Nothing, False), strError) Then
            ' Setting the server date as the write time makes NewerFileExistsOnServer report false
            ' until the server date changes; with no server date, the download's own write time
            ' stays.
            If Not SwDate.IsEmptyDate(Me.PdfFileDateServer) Then
                strError = SwFile.FileSetLastWriteTime(Me.LocalFileFullPath, Me.PdfFileDateServer)
            End If
            If strError <> String.Empty Then
                '*** eventlog
            End If
        End If
        Return strError
    End Function

    ''' <summary>
    ''' Shows the progress form and downloads while it is open. Returns an empty string if the user
    ''' aborted or the file is still absent. A failed download with an older local copy on disk
    ''' still returns that copy's path.
    ''' </summary>
    Public Function EnsureLatestAndGetFullPath() As String
        If Me.NewerFileExistsOnServer Then
            Dim frmDownload As New frmPdfDownloadProgress
            frmDownload.Initialize(Me)
            frmDownload.Show()
            Aldenor.Windows.Forms.SwForm.SetAlwaysOnTop(frmDownload, True)
            frmDownload.DownloadFile()
            If frmDownload.Abort Then
                Return String.Empty
            End If
        End If
        If SwFile.FileExists(Me.LocalFileFullPath) Then
            Return Me.LocalFileFullPath
        Else
            Return String.Empty
        End If
    End Function

End Class

Public Class PdfFileList
    Inherits List(Of PdfFileListEntry)
    ''' <summary>
    ''' Both names are lowered, so the match ignores case; the first matching entry wins.
    ''' </summary>
    Public Function FindByPdfFileName(ByVal strPdfFileName As String) As PdfFileListEntry
        strPdfFileName = strPdfFileName.ToLower
        For Each f As PdfFileListEntry In Me
            If f.PdfFileName.ToLower = strPdfFileName Then
                Return f
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Each call re-reads every entry's local file date through NewerFileExistsOnServer.
    ''' </summary>
    Public Function FilesToDownload() As PdfFileList
        Dim l As New PdfFileList
        For Each f As PdfFileListEntry In Me
            If f.NewerFileExistsOnServer Then
                l.Add(f)
            End If
        Next
        Return l
    End Function
    ''' <summary>
    ''' Adds up the sizes the server reported for the entries in this list.
    ''' </summary>
    Public Function TotalFileSize() As Long
        Dim Size As Long = 0
        For Each f As PdfFileListEntry In Me
            Size = Size + f.PdfFileSize
        Next
        Return Size
    End Function

    Public Sub UpdateLocalFileDates()
        For Each f As PdfFileListEntry In Me
            f.GetLocalFileDate()
        Next
    End Sub

    Public Shared Function GetServerFileList() As PdfFileList
        Return GetServerFileList(SwFile.AppSetting("DalvirixPdfServerUrl", "") & "/PdfFiles.aspx?GetFileList=true&RegionLanguage=" & DalvirixGlobals.Current.RegionAndLanguage)
    End Function

    ''' <summary>
    ''' The reply must end with "|||". For example, "a.pdf,1200,D1|||b.pdf,800,D2|||" yields two
    ''' records, each read as name, size, date. Records with fewer than three comma fields are
    ''' skipped. A reply without the end marker, an empty reply or a download error gives an empty
    ''' list, and strError is not returned to the caller.
    ''' </summary>
    Private Shared Function GetServerFileList(ByVal strUrl As String) As PdfFileList
        Dim strError As String = String.Empty

        Dim l As New PdfFileList
        Dim p As New SwWebRequestParameters(strUrl, String.Empty, String.Empty, 30000, String.Empty, Nothing, Nothing, False)
        Dim strResult As String = SwNet.DownloadFileAsString(strUrl, strError, Nothing, DalvirixGlobals.Current.GetProxy, Integer.MinValue)
        If strResult <> String.Empty Then
            If strResult.EndsWith("|||") Then
                Dim strRows() As String = strResult.Split(New String() {"|||"}, StringSplitOptions.RemoveEmptyEntries)
                For Each strRow As String In strRows
                    Dim strFields() As String = strRow.Split(","c)
                    If strFields.Length >= 3 Then
                        l.Add(New PdfFileListEntry(strFields(0), SwDate.Parse(strFields(2)), SwInteger.Parse(strFields(1), 0, "")))
                    End If
                Next
            End If
        End If
        Return l
    End Function

    ''' <summary>
    ''' Returns the text after the last "/": "docs/x/a.pdf" gives "a.pdf", a link with no slash
    ''' comes back whole, a trailing slash gives "", and Nothing gives "".
    ''' </summary>
    Public Shared Function PdfNameFromLink(ByVal strLink As String) As String
        If strLink Is Nothing Then
            strLink = String.Empty
        End If
        Dim intPos As Integer = InStrRev(strLink, "/")
        If intPos = 0 Then
            Return strLink
        Else
            Return Mid(strLink, intPos + 1)
        End If
    End Function
End Class
