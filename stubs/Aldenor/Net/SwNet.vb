' Stand-in for the maker's Aldenor.Net.SwNet: plain HTTP downloads through System.Net.
Imports System.IO
Imports System.Net

Namespace Aldenor.Net

    Public Class SwNet

        ''' <summary>
        ''' Returns the response body as text, or "" with errorText set. A proxy of Nothing goes
        ''' direct; a timeout of Integer.MinValue keeps the framework's default.
        ''' </summary>
        Public Shared Function DownloadFileAsString(ByVal url As String, ByRef errorText As String, ByVal credentials As ICredentials, ByVal proxy As IWebProxy, ByVal timeoutMs As Integer) As String
            errorText = String.Empty
            Try
                Dim request As WebRequest = WebRequest.Create(url)
                request.Proxy = proxy
                request.Credentials = credentials
                If timeoutMs <> Integer.MinValue Then request.Timeout = timeoutMs
                Using response As WebResponse = request.GetResponse()
                    Using reader As New StreamReader(response.GetResponseStream(), System.Text.Encoding.UTF8, True)
                        Return reader.ReadToEnd()
                    End Using
                End Using
            Catch ex As Exception
                errorText = ex.Message
                Return String.Empty
            End Try
        End Function

        ''' <summary>
        ''' Saves the response to saveAs, calling progress with the bytes read so far after each
        ''' block. A non-empty answer from progress stops the download and is returned; the
        ''' partial file is left for the caller. Returns "" on success, else the error text.
        ''' </summary>
        Public Shared Function DownloadBinaryFile(ByVal url As String, ByVal saveAs As String, ByVal progress As Func(Of Integer, String), ByVal proxy As IWebProxy) As String
            Try
                Dim request As WebRequest = WebRequest.Create(url)
                request.Proxy = proxy
                Using response As WebResponse = request.GetResponse()
                    Using input As Stream = response.GetResponseStream()
                        Using output As New FileStream(saveAs.Replace("\"c, Path.DirectorySeparatorChar), FileMode.Create, FileAccess.Write)
                            Dim buffer(8191) As Byte
                            Dim bytesRead As Integer = 0
                            Dim count As Integer = input.Read(buffer, 0, buffer.Length)
                            While count > 0
                                output.Write(buffer, 0, count)
                                bytesRead += count
                                Dim answer As String = progress(bytesRead)
                                If answer <> String.Empty Then Return answer
                                count = input.Read(buffer, 0, buffer.Length)
                            End While
                            ' Mono ends the read quietly when the connection breaks off; .NET reports it.
                            If response.ContentLength > bytesRead Then Return "The download ended after " & bytesRead & " of " & response.ContentLength & " bytes."
                        End Using
                    End Using
                End Using
                Return String.Empty
            Catch ex As Exception
                Return ex.Message
            End Try
        End Function

    End Class

End Namespace
