' Stand-in for the maker's update server (http://updates.example/AutoUpdates/, reached through the proxy setting, which points
' here) and PDF server (App.config DalvirixPdfServerUrl): a small HTTP server on 127.0.0.1 that lists and serves files of a folder.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module UpdateServer

    Private mvarRootFolder As String

    ''' <summary>
    ''' UpdateServer.exe [port] [folder]; defaults 18080 and the www folder beside the exe. A TcpListener is used because
    ''' Mono's HttpListener answers proxy requests (absolute URL in the request line) with 400 unless it listens on all
    ''' interfaces.
    ''' </summary>
    Sub Main(ByVal args() As String)
        Dim intPort As Integer = 18080
        If args.Length > 0 Then intPort = Integer.Parse(args(0), CultureInfo.InvariantCulture)
        mvarRootFolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www")
        If args.Length > 1 Then mvarRootFolder = args(1)
        mvarRootFolder = Path.GetFullPath(mvarRootFolder)
        Directory.CreateDirectory(Path.Combine(mvarRootFolder, "AutoUpdates"))

        Dim listener As New TcpListener(IPAddress.Loopback, intPort)
        listener.Start()
        Console.WriteLine("Listening on http://127.0.0.1:" & intPort & "/ serving " & mvarRootFolder)
        While True
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim worker As New Thread(Sub() HandleClient(client))
            worker.IsBackground = True
            worker.Start()
        End While
    End Sub

    Private Sub HandleClient(ByVal client As TcpClient)
        Using client
            Try
                Dim stream As NetworkStream = client.GetStream()
                ' The request line, e.g. "GET /PdfFiles.aspx?... HTTP/1.1" or, as a proxy,
                ' "GET http://updates.example/AutoUpdates/ListVersions.aspx HTTP/1.1".
                Dim strRequestLine As String = ReadLine(stream)
                While ReadLine(stream) <> String.Empty
                End While
                Dim parts() As String = strRequestLine.Split(" "c)
                If parts.Length < 2 Then
                    SendText(stream, 400, "Bad Request", "Bad request", strRequestLine)
                    Return
                End If
                Dim strTarget As String = parts(1)
                If strTarget.StartsWith("http://", StringComparison.OrdinalIgnoreCase) OrElse strTarget.StartsWith("https://", StringComparison.OrdinalIgnoreCase) Then
                    strTarget = New Uri(strTarget).PathAndQuery
                End If
                Dim strQuery As String = String.Empty
                Dim intQuestion As Integer = strTarget.IndexOf("?"c)
                If intQuestion >= 0 Then
                    strQuery = strTarget.Substring(intQuestion + 1)
                    strTarget = strTarget.Substring(0, intQuestion)
                End If
                Dim strPath As String = Uri.UnescapeDataString(strTarget)
                Answer(stream, strRequestLine, strPath, ParseQuery(strQuery))
            Catch ex As Exception
                Console.WriteLine("Error: " & ex.Message)
            End Try
        End Using
    End Sub

    Private Sub Answer(ByVal stream As Stream, ByVal strRequestLine As String, ByVal strPath As String, ByVal query As Dictionary(Of String, String))
        If String.Equals(strPath, "/AutoUpdates/ListVersions.aspx", StringComparison.OrdinalIgnoreCase) Then
            SendText(stream, 200, "OK", ListFiles("AutoUpdates", "<br/>"), strRequestLine)
            Return
        End If
        If String.Equals(strPath, "/PdfFiles.aspx", StringComparison.OrdinalIgnoreCase) AndAlso query.ContainsKey("GetFileList") AndAlso query("GetFileList").ToLower = "true" Then
            Dim strRegionLanguage As String = String.Empty
            If query.ContainsKey("RegionLanguage") Then strRegionLanguage = query("RegionLanguage")
            SendText(stream, 200, "OK", ListFiles("PDF Files/" & strRegionLanguage, "|||"), strRequestLine)
            Return
        End If

        Dim strFile As String = ResolvePath(strPath)
        If strFile Is Nothing Then
            SendText(stream, 403, "Forbidden", "Forbidden", strRequestLine)
        ElseIf Not File.Exists(strFile) Then
            SendText(stream, 404, "Not Found", "Not found", strRequestLine)
        Else
            Using input As FileStream = File.OpenRead(strFile)
                SendHeader(stream, 200, "OK", ContentType(strFile), input.Length)
                input.CopyTo(stream)
                Console.WriteLine(strRequestLine & " -> 200 " & input.Length & " bytes " & strFile)
            End Using
        End If
    End Sub

    ''' <summary>
    ''' One "name,size,date" row per file of the folder, each followed by strSeparator; empty when the folder is missing.
    ''' The date is the file's local write time as yyyy-MM-dd HH:mm:ss.
    ''' </summary>
    Private Function ListFiles(ByVal strRelativeFolder As String, ByVal strSeparator As String) As String
        Dim strFolder As String = ResolvePath(strRelativeFolder)
        If strFolder Is Nothing OrElse Not Directory.Exists(strFolder) Then Return String.Empty
        Dim sb As New StringBuilder
        Dim files() As String = Directory.GetFiles(strFolder)
        Array.Sort(files, StringComparer.OrdinalIgnoreCase)
        For Each strFile As String In files
            Dim info As New FileInfo(strFile)
            sb.Append(info.Name & "," & info.Length.ToString(CultureInfo.InvariantCulture) & "," & info.LastWriteTime.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & strSeparator)
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' Finds the path under the root folder, matching each part case-insensitively. Returns Nothing for a path with "." or
    ''' ".." parts; a part that matches nothing is kept as given, so the caller sees a missing file.
    ''' </summary>
    Private Function ResolvePath(ByVal strPath As String) As String
        Dim strCurrent As String = mvarRootFolder
        For Each strPart As String In strPath.Split(New Char() {"/"c, "\"c}, StringSplitOptions.RemoveEmptyEntries)
            If strPart = "." OrElse strPart = ".." OrElse strPart.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then Return Nothing
            Dim strNext As String = Path.Combine(strCurrent, strPart)
            If Directory.Exists(strCurrent) Then
                For Each strEntry As String In Directory.GetFileSystemEntries(strCurrent)
                    If String.Equals(Path.GetFileName(strEntry), strPart, StringComparison.OrdinalIgnoreCase) Then
                        strNext = strEntry
                        Exit For
                    End If
                Next
            End If
            strCurrent = strNext
        Next
        Return strCurrent
    End Function

    Private Function ParseQuery(ByVal strQuery As String) As Dictionary(Of String, String)
        Dim query As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each strPair As String In strQuery.Split("&"c)
            If strPair = String.Empty Then Continue For
            Dim intEquals As Integer = strPair.IndexOf("="c)
            If intEquals < 0 Then
                query(Uri.UnescapeDataString(strPair.Replace("+", " "))) = String.Empty
            Else
                query(Uri.UnescapeDataString(strPair.Substring(0, intEquals).Replace("+", " "))) = Uri.UnescapeDataString(strPair.Substring(intEquals + 1).Replace("+", " "))
            End If
        Next
        Return query
    End Function

    Private Function ContentType(ByVal strFile As String) As String
        Select Case Path.GetExtension(strFile).ToLower
            Case ".pdf"
                Return "application/pdf"
            Case ".zip"
                Return "application/zip"
            Case Else
                Return "application/octet-stream"
        End Select
    End Function

    Private Sub SendText(ByVal stream As Stream, ByVal intStatus As Integer, ByVal strReason As String, ByVal strBody As String, ByVal strRequestLine As String)
        Dim body() As Byte = Encoding.UTF8.GetBytes(strBody)
        SendHeader(stream, intStatus, strReason, "text/html; charset=utf-8", body.Length)
        stream.Write(body, 0, body.Length)
        Console.WriteLine(strRequestLine & " -> " & intStatus & " " & body.Length & " bytes")
    End Sub

    Private Sub SendHeader(ByVal stream As Stream, ByVal intStatus As Integer, ByVal strReason As String, ByVal strContentType As String, ByVal lngLength As Long)
        Dim header() As Byte = Encoding.ASCII.GetBytes("HTTP/1.0 " & intStatus & " " & strReason & vbCrLf & "Content-Type: " & strContentType & vbCrLf & "Content-Length: " & lngLength & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
        stream.Write(header, 0, header.Length)
    End Sub

    ''' <summary>
    ''' Reads one header line byte by byte (the request has no body), without its CR LF.
    ''' </summary>
    Private Function ReadLine(ByVal stream As Stream) As String
        Dim bytes As New List(Of Byte)
        Dim b As Integer = stream.ReadByte()
        While b >= 0 AndAlso b <> 10
            If b <> 13 Then bytes.Add(CByte(b))
            b = stream.ReadByte()
        End While
        Return Encoding.UTF8.GetString(bytes.ToArray())
    End Function

End Module
