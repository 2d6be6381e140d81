Imports System.Diagnostics

''' <summary>
''' The update offer and the PDF list come from the stand-in server (stubs/UpdateServer), started for each test that needs
''' it on its own port and folder; the program reaches it through the ini's proxy setting.
''' </summary>
Public Class UpdateTests
    Implements IDisposable
    ''' <summary>
    ''' One fixed port is safe here because the assembly turns off parallel test runs, so only one
    ''' test at a time starts a server or a listener on it.
    ''' </summary>
    Private Const ServerPort As Integer = 18181
    ''' <summary>
    ''' Each test gets a fresh class instance and so its own web root; Dispose deletes it and
    ''' everything the server or the test wrote there.
    ''' </summary>
    Private ReadOnly strWww As String = Path.Combine(Path.GetTempPath(), "dalvirix-tests", "www-" & Guid.NewGuid().ToString("N"))
    Private server As Process

    ''' <summary>
    ''' The proxy entries go into this test's own ini before the server starts, so the program's
    ''' update requests reach the local process whatever host their URL names.
    ''' </summary>
    Private Sub StartServer(ByVal g As DalvirixGlobals)
        g.IniFile.WriteEntry("Proxy", "ProxyHost", "127.0.0.1")
        g.IniFile.WriteEntry("Proxy", "ProxyPort", ServerPort.ToString)
        Dim strExe As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UpdateServer.exe")
        ' The paths are quoted because the temporary folder may contain spaces. Standard output
        ' must be redirected, or the ReadLine below could not see the server's first line.
        server = Process.Start(New ProcessStartInfo("mono", """" & strExe & """ " & ServerPort & " """ & strWww & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The server writes its first line once it listens.
        Assert.StartsWith("Listening on", server.StandardOutput.ReadLine())
    End Sub

    ''' <summary>
    ''' Runs after every test, including those that never call StartServer, which is why the server
    ''' is checked for Nothing. Killing the process frees the port for the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If server IsNot Nothing Then
            server.Kill()
            server.Dispose()
        End If
        If Directory.Exists(strWww) Then Directory.Delete(strWww, True)
    End Sub

    ''' <summary>
    ''' The update folder holds exactly the named files; returns "version size url" of the offer, or "" when none.
    ''' </summary>
    Private Function Offer(ParamArray strFiles() As String) As String
        ' The folder is emptied first, so every offer sees only the files passed in. Each file
        ' holds its own name as text, so its size is the length of its name: the v1.0.113 zip name
        ' has 39 characters.
        Dim strFolder As String = Path.Combine(strWww, "AutoUpdates")
        For Each strFile As String In Directory.GetFiles(strFolder)
            File.Delete(strFile)
        Next
        For Each strFile As String In strFiles
            File.WriteAllText(Path.Combine(strFolder, strFile), strFile)
        Next
        ' The program's current version must read 1.0.112 for these offers to compare as intended.
        Using frm As New frmDownloadLatestVersion
            If Not frm.CheckForUpdates() Then Return String.Empty
            Assert.Equal("1.0.112", frm.lblCurrentVersion.Text)
            Return frm.lblLatestVersion.Text & " " & frm.FileInfo.FileSize & " " & frm.HttpFilePath
        End Using
    End Function

    <Fact>
    Public Sub OnlyANewerVersionOfTheProgramIsOfferedAndTheNewestWins()
        StartServer(StartGlobals())
        ' An empty folder offers nothing. Versions 1.0.111 and 1.0.112 are not newer than the
        ' current 1.0.112, so they offer nothing either.
        Assert.Equal(String.Empty, Offer())
        Assert.Equal(String.Empty, Offer("Dalvirix PIV Modeling Tool v1.0.111.zip", "Dalvirix PIV Modeling Tool v1.0.112.zip"))
        ' Files of another tool, or a name without a version, are ignored even when the version
        ' would be higher.
        Assert.Equal(String.Empty, Offer("Other Tool v1.0.200.zip", "Dalvirix PIV Modeling Tool.zip"))
        ' The offer's URL keeps the update host's name even though the request itself went through
        ' the proxy.
        Assert.Equal("1.0.113 39 http://updates.example/AutoUpdates/Dalvirix PIV Modeling Tool v1.0.113.zip", Offer("Dalvirix PIV Modeling Tool v1.0.113.zip"))
        ' The server lists by name, so 1.0.1000 comes first and must not be replaced by 1.0.113 or 1.0.200.
        Assert.Equal("1.0.1000 40 http://updates.example/AutoUpdates/Dalvirix PIV Modeling Tool v1.0.1000.zip",
                     Offer("Dalvirix PIV Modeling Tool v1.0.113.zip", "Dalvirix PIV Modeling Tool v1.0.1000.zip", "Dalvirix PIV Modeling Tool v1.0.200.zip", "Other Tool v2.0.0.zip"))
    End Sub

    <Fact>
    Public Sub PdfFileListHoldsTheServersFilesOfTheRegionAndLanguage()
        StartServer(StartGlobals())
        ' The ES-AM file must not appear in an EN-AM list.
        Directory.CreateDirectory(Path.Combine(strWww, "PDF Files", "EN-AM"))
        Directory.CreateDirectory(Path.Combine(strWww, "PDF Files", "ES-AM"))
        File.WriteAllText(Path.Combine(strWww, "PDF Files", "EN-AM", "PIV Energy Value.pdf"), "%PDF-1.4 energy")
        ' A fixed write time on the server lets the date parsed from the listing be checked
        ' exactly.
        File.SetLastWriteTime(Path.Combine(strWww, "PDF Files", "EN-AM", "PIV Energy Value.pdf"), New Date(2026, 1, 2, 3, 4, 5))
        File.WriteAllText(Path.Combine(strWww, "PDF Files", "EN-AM", "Guide.pdf"), "%PDF")
        File.WriteAllText(Path.Combine(strWww, "PDF Files", "ES-AM", "Guia.pdf"), "%PDF")

        ' The private shared list call takes the full URL, so it goes straight to the local port
        ' and not through the proxy.
        Dim list As PdfFileList = CType(CallPrivate(GetType(PdfFileList), "GetServerFileList", "http://127.0.0.1:" & ServerPort & "/PdfFiles.aspx?GetFileList=true&RegionLanguage=EN-AM"), PdfFileList)
        ' The list is in name order, so Guide.pdf comes before PIV Energy Value.pdf.
        Assert.Equal({"Guide.pdf", "PIV Energy Value.pdf"}, list.Select(Function(f) f.PdfFileName).ToArray)
        Dim pdf As PdfFileListEntry = list.FindByPdfFileName(PdfFileList.PdfNameFromLink("PDF Files/PIV Energy Value.pdf"))
        ' 15 is the length of "%PDF-1.4 energy".
        Assert.Equal(15, pdf.PdfFileSize)
        Assert.Equal(New Date(2026, 1, 2, 3, 4, 5), pdf.PdfFileDateServer)
        Assert.False(pdf.ExistsLocally)
        ' Neither file exists locally, so both must be downloaded: 15 + 4 = 19 bytes.
        Assert.Equal(19, list.FilesToDownload.TotalFileSize)
    End Sub

    <Fact>
    Public Sub LocalCopyDecidesTheDownloadAndNamesStayInThePdfFolder()
        Dim g As DalvirixGlobals = StartGlobals()
        Dim dateServer As New Date(2026, 3, 1, 12, 0, 0)
        Dim pdf As New PdfFileListEntry("Guide.pdf", dateServer, 4)
        ' With no local copy at all, the server file always counts as newer.
        Assert.True(pdf.NewerFileExistsOnServer)
        Directory.CreateDirectory(g.PdfFilesFolder)
        File.WriteAllText(pdf.LocalFileFullPath, "%PDF")
        File.SetLastWriteTime(pdf.LocalFileFullPath, dateServer.AddDays(-1))
        ' A local copy one day older than the server's still counts as out of date. One day newer,
        ' checked next, does not.
        Assert.True(pdf.NewerFileExistsOnServer)
        File.SetLastWriteTime(pdf.LocalFileFullPath, dateServer.AddDays(1))
        Assert.False(pdf.NewerFileExistsOnServer)
        ' A current local copy opens without the download window.
        Assert.Equal(pdf.LocalFileFullPath, pdf.EnsureLatestAndGetFullPath())

        ' Parent-folder steps with either kind of separator, and an empty name, are all refused
        ' before any download starts.
        For Each strName As String In {"../Outside.pdf", "..\Outside.pdf", String.Empty}
            Assert.Equal("Invalid PDF file name: " & strName, New PdfFileListEntry(strName, dateServer, 4).DownloadBinaryFile())
        Next
        Assert.False(File.Exists(Path.Combine(g.AppDataPath(True), "Outside.pdf")))
    End Sub

    <Fact>
    Public Sub BrokenOffPdfDownloadLeavesNoFileAndShowsTheError()
        ' No update server is started here; the TcpListener below takes its port instead.
        StartGlobals()
        ' A PDF server (the tests' App.config points at this port) that announces 1000 bytes, sends 10 and hangs up.
        Dim listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, ServerPort)
        listener.Start()
        Dim pdfServer As New Threading.Thread(Sub()
                                                  Using client As System.Net.Sockets.TcpClient = listener.AcceptTcpClient()
                                                      Dim reader As New StreamReader(client.GetStream())
                                                      ' Reads the request headers up to the blank line
                                                      ' that ends them.
                                                      While reader.ReadLine() <> String.Empty
                                                      End While
                                                      ' The header promises 1000 bytes, but the body
                                                      ' "%PDF-1.4 x" has only 10. Ending the Using closes
                                                      ' the connection early.
                                                      Dim bytes() As Byte = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 1000" & vbCrLf & vbCrLf & "%PDF-1.4 x")
                                                      client.GetStream().Write(bytes, 0, bytes.Length)
                                                  End Using
                                              End Sub)
        pdfServer.Start()
        Dim pdf As New PdfFileListEntry("Guide.pdf", New Date(2026, 3, 1), 1000)
        ' The progress window is left open so the download can run. Every other window, such as
        ' the error box, is closed and recorded in Seen.
        Using answer As New ModalAnswer(Sub(f) If Not TypeOf f Is frmPdfDownloadProgress Then f.Close())
            ' A broken download yields an empty path, and no partial file is left behind.
            Assert.Equal(String.Empty, pdf.EnsureLatestAndGetFullPath())
            Assert.Contains("The download ended after 10 of 1000 bytes.", answer.Seen.Select(Function(f) MessageText(f)))
        End Using
        ' Stopping the listener frees the port for the next test.
        listener.Stop()
        Assert.False(File.Exists(pdf.LocalFileFullPath))
    End Sub

    <Fact>
    Public Sub UpdaterCleanupDeletesOnlyTheOldToolsFiles()
        Dim g As DalvirixGlobals = StartGlobals()
        Dim strApp As String = Path.Combine(g.AppDataPath(False), "App")
        Directory.CreateDirectory(strApp)
        ' Two files named after the old tool, and two of the program's own files.
        For Each strFile As String In {"A9Tool.exe", "A9Tool.dll", "Aldenor.dll", "AldenorDalvirix.exe"}
            File.WriteAllText(Path.Combine(strApp, strFile), String.Empty)
        Next
        ' Pointing the application path at this folder makes the cleanup act here and not on the
        ' test binaries.
        Aldenor.IO.SwFile.ApplicationPathSet(strApp)
        g.IniFile.WriteEntry("Download", "NewVersionDownloaded", "true")
        Call New frmDownloadLatestVersion().UpdateUpdater()
        ' The names are sorted, so the check does not depend on the order in which the file system
        ' lists them.
        Assert.Equal({"Aldenor.dll", "AldenorDalvirix.exe"}, Directory.GetFiles(strApp).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f).ToArray)
    End Sub
End Class
