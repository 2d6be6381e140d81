' Stand-in for the maker's Aldenor.Net.SwWebRequestParameters: what SwWebRequest sends and where it saves the answer.
Imports System.Net

Namespace Aldenor.Net

    Public Class SwWebRequestParameters
        Public Url As String
        ''' <summary>An empty user sends no credentials.</summary>
        Public User As String
        Public Password As String
        Public TimeoutMs As Integer
        ''' <summary>The file the response body is written to.</summary>
        Public SaveToFile As String
        ''' <summary>Nothing goes direct.</summary>
        Public Proxy As IWebProxy
        ''' <summary>Nothing sends and keeps no cookies.</summary>
        Public Cookies As CookieContainer
        ''' <summary>True sends the logged-on user's credentials instead of User and Password.</summary>
        Public UseDefaultCredentials As Boolean

        Public Sub New(ByVal url As String, ByVal user As String, ByVal password As String, ByVal timeoutMs As Integer, ByVal saveToFile As String, ByVal proxy As IWebProxy, ByVal cookies As CookieContainer, ByVal useDefaultCredentials As Boolean)
            Me.Url = url
            Me.User = user
            Me.Password = password
            Me.TimeoutMs = timeoutMs
            Me.SaveToFile = saveToFile
            Me.Proxy = proxy
            Me.Cookies = cookies
            Me.UseDefaultCredentials = useDefaultCredentials
        End Sub
    End Class

End Namespace
