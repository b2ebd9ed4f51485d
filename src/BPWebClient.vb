' Extends WebClient so each HTTP request sends a user agent, an optional timeout and the cookies
' from the previous HTTP response. GetWebResponse stores those cookies, and the next GetWebRequest
' copies them into a fresh container.
Imports System.Net

Public Class BPWebClient
    Inherits WebClient

    Private m_userAgent As String
    Private m_timeout As Integer

    Public Property UserAgent() As String
        Get
            Return m_userAgent
        End Get
        Set(ByVal value As String)
            m_userAgent = value
        End Set
    End Property

    Public Overloads Property Timeout() As Integer
        Get
            Return m_timeout
        End Get
        Set(ByVal value As Integer)
            ' Stored in milliseconds: setting 30 keeps 30000, and the getter returns that 30000.
            m_timeout = value * 1000
        End Set
    End Property

    Private m_cookies As New CookieCollection

    Protected Overrides Function GetWebRequest(ByVal address As System.Uri) As System.Net.WebRequest
        Dim r As WebRequest = MyBase.GetWebRequest(address)
        If TypeOf r Is HttpWebRequest Then
            With DirectCast(r, HttpWebRequest)
                ' A container must be attached for the response to fill the Cookies collection
                ' that GetWebResponse reads.
                .CookieContainer = New CookieContainer
                For Each cookie As Cookie In m_cookies
                    .CookieContainer.Add(cookie)
                Next
                .UserAgent = m_userAgent
                ' Zero, the unset value, keeps the request's default timeout.
                If m_timeout > 1 Then .Timeout = m_timeout
            End With
        End If
        Return r
    End Function

    Protected Overrides Function GetWebResponse(ByVal request As System.Net.WebRequest) As System.Net.WebResponse
        Dim r As WebResponse = MyBase.GetWebResponse(request)
        If TypeOf r Is HttpWebResponse Then
            With DirectCast(r, HttpWebResponse)
                ' Replaces rather than merges, so only the latest response's cookies are sent
                ' next.
                m_cookies = .Cookies
            End With
        End If
        Return r
    End Function

End Class
