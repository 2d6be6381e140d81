' Stand-in for the maker's updater program: downloads the new version's zip through the given proxy into <folder>/UpdateApp
' and unpacks it to <folder>/UpdateApp/Unzipped.
Imports System.IO
Imports System.IO.Compression
Imports System.Net

Module Updater

    ''' <summary>
    ''' Arguments as frmDownloadLatestVersion.btnDownload_Click builds them: "url" size "folder" "proxyHost" proxyPort.
    ''' An empty proxy host goes direct. Exits 0 on success, 1 with a message on failure.
    ''' </summary>
    Function Main(ByVal args() As String) As Integer
        Try
            If args.Length < 5 Then
                Console.Error.WriteLine("Usage: ""Dalvirix PIV Modeling Tool Updater.exe"" ""url"" size ""folder"" ""proxyHost"" proxyPort")
                Return 1
            End If
            Dim strUrl As String = args(0)
            Dim lngSize As Long = Long.Parse(args(1))
            Dim strFolder As String = args(2).Replace("\"c, Path.DirectorySeparatorChar)
            Dim strProxyHost As String = args(3)
            Dim intProxyPort As Integer = Integer.Parse(args(4))

            Dim strUpdateFolder As String = Path.Combine(strFolder, "UpdateApp")
            Directory.CreateDirectory(strUpdateFolder)
            Dim strZipFile As String = Path.Combine(strUpdateFolder, Path.GetFileName(New Uri(strUrl).LocalPath))

            Using client As New WebClient
                If strProxyHost = String.Empty Then
                    client.Proxy = Nothing
                Else
                    client.Proxy = New WebProxy(strProxyHost, intProxyPort)
                End If
                Console.WriteLine("Downloading " & strUrl & If(strProxyHost = String.Empty, "", " through " & strProxyHost & ":" & intProxyPort))
                client.DownloadFile(strUrl, strZipFile)
            End Using
            Dim lngReceived As Long = New FileInfo(strZipFile).Length
            Console.WriteLine("Saved " & lngReceived & " bytes to " & strZipFile)
            If lngReceived <> lngSize Then
                Console.Error.WriteLine("Expected " & lngSize & " bytes, received " & lngReceived)
                Return 1
            End If

            Dim strUnzipFolder As String = Path.GetFullPath(Path.Combine(strUpdateFolder, "Unzipped")) & Path.DirectorySeparatorChar
            Directory.CreateDirectory(strUnzipFolder)
            Using archive As ZipArchive = ZipFile.OpenRead(strZipFile)
                For Each entry As ZipArchiveEntry In archive.Entries
                    Dim strTarget As String = Path.GetFullPath(Path.Combine(strUnzipFolder, entry.FullName.Replace("\"c, Path.DirectorySeparatorChar)))
                    If Not strTarget.StartsWith(strUnzipFolder, StringComparison.Ordinal) Then
                        Throw New IOException("Zip entry outside the target folder: " & entry.FullName)
                    End If
                    If entry.Name = String.Empty Then
                        Directory.CreateDirectory(strTarget)
                    Else
                        Directory.CreateDirectory(Path.GetDirectoryName(strTarget))
                        entry.ExtractToFile(strTarget, True)
                    End If
                Next
                Console.WriteLine("Unpacked " & archive.Entries.Count & " entries to " & strUnzipFolder)
            End Using
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine("Update failed: " & ex.Message)
            Return 1
        End Try
    End Function

End Module
