Imports System.IO
Imports Aldenor.IO
Imports Aldenor.Net
Imports Aldenor.Types
Imports Aldenor.Windows.Forms



''' <summary>
''' A dialog that checks a web folder for a newer installer of the application and, if the user
''' agrees, starts a separate updater program. CheckForUpdates must run first: it downloads the
''' version list, picks one entry and stores it in FileInfo and LatestVersionNumber.
''' btnDownload_Click then builds the updater's arguments from those two values. The click also sets
''' an INI flag, and UpdateUpdater reads that flag on a later run to delete matching helper files,
''' copy in a fresh updater folder and then clear the flag.
''' </summary>
Public Class frmDownloadLatestVersion
#Region "Properties"
    Dim mvarLatestVersion As String
    Dim mvarFileInfo As SwFileInfo

    Public Property LatestVersionNumber As String
        Get
            Return mvarLatestVersion
        End Get
        Set(value As String)
            mvarLatestVersion = value
        End Set
    End Property
    Public Property FileInfo As SwFileInfo
        Get
            Return mvarFileInfo
        End Get
        Set(value As SwFileInfo)
            mvarFileInfo = value
        End Set
    End Property

    ReadOnly Property HttpFolderPath As String
        Get
            Return "http://updates.example/AutoUpdates/"
        End Get
    End Property
    ''' <summary>
    ''' Empty until CheckForUpdates has stored a FileInfo; after that it is the folder URL followed
    ''' by the chosen file name.
    ''' </summary>
    ReadOnly Property HttpFilePath As String
        Get
            If FileInfo Is Nothing Then
                Return String.Empty
            End If
            Return HttpFolderPath & FileInfo.FileName
        End Get
    End Property
#End Region
    Public Function CheckForUpdates() As Boolean
        pbIcon.Image = Image.FromFile(DalvirixGlobals.Current.ApplicationPath(True) & "Resources/dalvirixIcon.png")

        Dim CheckedInfo As String

        CheckedInfo = String.Empty
        FileInfo = CheckForUpdatedFileVersion()

        ' CheckedInfo is never changed after it is set, so only a missing candidate makes this
        ' return False.
        If FileInfo Is Nothing OrElse CheckedInfo <> String.Empty Then
            Return False
        Else
            ' The labels are filled only when a candidate exists, so the caller can show the
            ' dialog whenever the result is True.
            lblCurrentVersion.Text = DalvirixGlobals.Current.VersionNumber
            lblLatestVersion.Text = LatestVersionNumber
            Return FileInfo IsNot Nothing
        End If


    End Function

    Private Function CheckForUpdatedFileVersion() As SwFileInfo
        'resulting file to be updated
        Dim errorString As String = String.Empty

        Dim versionList As List(Of SwFileInfo) = New List(Of SwFileInfo)
        'get version list
        Dim fileVersionList() As String = SwNet.DownloadFileAsString(HttpFolderPath & "ListVersions.aspx", errorString, Nothing, DalvirixGlobals.Current.GetProxy(), Integer.MinValue).Split(New String() {"<br/>"}, StringSplitOptions.RemoveEmptyEntries)
        ' The list page separates entries with "<br/>" and each entry's fields with commas (name,
        ' size, date). For example, "Tool v2.1.zip,1048576,..." yields the name "Tool v2.1.zip"
        ' and a size of 1048576.
        For n As Integer = 0 To fileVersionList.Length - 1
            Dim fileDetails() As String = fileVersionList(n).Split(","c)
            ' Entries with fewer than three fields are skipped rather than partly parsed.
            If fileDetails.Length > 2 Then
                Dim newFileInfo As New SwFileInfo
                newFileInfo.FileName = SwFile.FileSpecFileName(fileDetails(0))
                newFileInfo.FileSize = SwInteger.Parse(fileDetails(1), 0, "")
                newFileInfo.LastModifiedDate = SwDate.Parse(fileDetails(2))
                versionList.Add(newFileInfo)
            End If
        Next

        Dim tmpFileInfo As SwFileInfo = Nothing
        Dim currentVersion As String = DalvirixGlobals.Current.VersionNumber

        'get Application information
        Dim constantFileNameStart As String = "Dalvirix PIV Modeling Tool"

        'loop thru files found in version list
        For Each versionFileInfo As SwFileInfo In versionList
            ' Only files whose name begins with the application's product name are considered, so
            ' other products in the same folder are ignored.
            If Not versionFileInfo.FileName.StartsWith(constantFileNameStart) Then 'ending not correct - skip it
                Continue For
            End If
            ' The version is the part of the file name that follows " v".
            Dim version As String = SwFile.FileSpecVersionNumber(versionFileInfo.FileName, " v")
            ' A listed version is kept only when comparing the current version against it returns
            ' 1.
            If SwString.StrVersionNumberCompare(currentVersion, version) <> 1 Then
                Continue For
            End If
            ' The first kept entry is always taken. After that, an entry replaces the held one
            ' only when comparing the held version against it returns 1, the same test used
            ' against the current version.
            If tmpFileInfo Is Nothing OrElse SwString.StrVersionNumberCompare(LatestVersionNumber, version) = 1 Then
                tmpFileInfo = versionFileInfo
                LatestVersionNumber = version
            End If
        Next

        Return tmpFileInfo
    End Function
    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Dim updaterPath As String = DalvirixGlobals.Current.ApplicationPath(True) & "UpdateApp/Dalvirix PIV Modeling Tool Updater.exe"

        ' Positional arguments for the updater: the quoted download URL, the file size, the quoted
        ' application path, the quoted proxy host and the proxy port.
        Dim argString As String = """" & HttpFilePath & """ " & FileInfo.FileSize & " """ & SwFile.ApplicationPath(2) & """ """ & DalvirixGlobals.Current.ProxyHost & """ " & DalvirixGlobals.Current.ProxyPort


        Dim startInfo As ProcessStartInfo = New ProcessStartInfo() With {
            .FileName = updaterPath,
            .Arguments = argString
        }
        ' If the process cannot start, the error is shown and the dialog stays open, with the INI
        ' flag left unchanged.
        Try
            Process.Start(startInfo)
        Catch ex As Exception
            SwMessageBox.ShowError(ex.Message)
            Return
        End Try
        DialogResult = DialogResult.OK
        ' This flag makes UpdateUpdater do its cleanup on the next call.
        DalvirixGlobals.Current.IniFile.WriteEntry("Download", "NewVersionDownloaded", "true")

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub UpdateUpdater()
        ' All the cleanup runs only once for each download, because the flag is set back to false
        ' at the end.
        If DalvirixGlobals.Current.IniFile.ReadBoolean("Download", "NewVersionDownloaded", False) Then
            'delete backdoor or A9

            For Each appPart As String In DirectoryGetFiles(DalvirixGlobals.Current.ApplicationPath(True), "*.exe")

                Dim fileName As String = SwFile.FileSpecFileName(appPart).ToLower
                ' This is a substring test on the lower-cased name, so any executable whose name
                ' contains either text is deleted along with its .config file.
                If fileName.Contains("backdoor") OrElse fileName.Contains("a9") Then
                    SwFile.FileDelete(appPart, False, "")
                    Dim configFilePath As String = appPart & ".config"
                    If SwFile.FileExists(configFilePath) Then
                        SwFile.FileDelete(configFilePath, False, "")
                    End If
                    ' Only the DLLs that match the same filter go with it; the application's own stay.
                    For Each dllPart As String In DirectoryGetFiles(DalvirixGlobals.Current.ApplicationPath(True), "*.dll")
                        Dim dllName As String = SwFile.FileSpecFileName(dllPart).ToLower
                        If dllName.Contains("backdoor") OrElse dllName.Contains("a9") Then SwFile.FileDelete(dllPart, False, "")
                    Next
                End If
            Next

            Dim newUpdateFolder As String = DalvirixGlobals.Current.ApplicationPath(True) & "UpdateApp\Unzipped\Dalvirix SelectPro\UpdateApp"
            ' If an unpacked update carries its own UpdateApp folder, it is copied over the
            ' installed one. Doing this here means the new updater files are put in place on the
            ' next call, after the download.
            If SwDirectory.DirectoryExists(newUpdateFolder) Then
                Dim oldUpdateFolder As String = DalvirixGlobals.Current.ApplicationPath(True) & "UpdateApp"
                SwDirectory.DirectoryCopy(newUpdateFolder, oldUpdateFolder, False, "", Nothing)
            End If
            DalvirixGlobals.Current.IniFile.WriteEntry("Download", "NewVersionDownloaded", "false")
        End If
    End Sub

    ''' <summary>
    ''' Returns the matching files sorted by name. It returns Nothing, not an empty array, when the
    ''' folder does not exist or the listing throws.
    ''' </summary>
    Public Shared Function DirectoryGetFiles(strPath As String, strPattern As String) As String()
        Try
            If SwDirectory.DirectoryExists(strPath) = False Then Return Nothing
            Dim stringList As String() = Directory.GetFiles(strPath, strPattern)
            Array.Sort(stringList)
            Return stringList
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

End Class
