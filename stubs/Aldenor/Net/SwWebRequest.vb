' Stand-in for the maker's Aldenor.Net.SwWebRequest: one HTTP request whose answer is saved to a file.
Imports System.IO
Imports System.Net

Namespace Aldenor.Net

    Public Class SwWebRequest

        ''' <summary>
        ''' Requests parameters.Url and writes the whole body to parameters.SaveToFile. The file is
        ''' written only once the body has fully arrived, so a failed request leaves an earlier copy
        ''' untouched. Returns False with errorText set on failure.
        ''' </summary>
        Public Shared Function MakeWebRequestToBinaryFile(ByVal parameters As SwWebRequestParameters, ByRef errorText As String) As Boolean
            errorText = String.Empty
            Try
                Dim request As HttpWebRequest = DirectCast(WebRequest.Create(parameters.Url), HttpWebRequest)
                request.Proxy = parameters.Proxy
                request.Timeout = parameters.TimeoutMs
                request.CookieContainer = parameters.Cookies
                If parameters.UseDefaultCredentials Then
                    request.UseDefaultCredentials = True
                ElseIf parameters.User <> String.Empty Then
                    request.Credentials = New NetworkCredential(parameters.User, parameters.Password)
                End If
                Dim body As New MemoryStream
                Using response As WebResponse = request.GetResponse()
                    Using input As Stream = response.GetResponseStream()
                        input.CopyTo(body)
                    End Using
                End Using
                File.WriteAllBytes(parameters.SaveToFile.Replace("\"c, Path.DirectorySeparatorChar), body.ToArray())
                Return True
            Catch ex As Exception
                errorText = ex.Message
                Return False
            End Try
        End Function

    End Class

End Namespace
