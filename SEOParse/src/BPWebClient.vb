''' <summary>
''' A WebClient that carries cookies from one HTTP response into the next request and applies a user
''' agent and an optional timeout. GetWebRequest builds a fresh CookieContainer from the stored
''' m_cookies for each HTTP request. GetWebResponse then replaces m_cookies with that response's
''' cookies. Only the latest response's cookies are carried forward: they replace the stored set
''' rather than merging with it.
''' </summary>
Public Class BPWebClient
    Inherits System.Net.WebClient

    Private m_userAgent As String
    Private m_timeout As Integer
    Private m_cookies As System.Net.CookieCollection = New System.Net.CookieCollection()

    Public Property UserAgent() As String
        Get
            Return m_userAgent
        End Get
        Set(ByVal value As String)
            m_userAgent = value
        End Set
    End Property

    ''' <summary>
    ''' The setter takes seconds but stores milliseconds, so the getter returns a different unit.
    ''' For example, setting 30 reads back as 30000.
    ''' </summary>
    Public Property Timout() As Integer
        Get
            Return m_timeout
        End Get
        Set(ByVal Value As Integer)
            m_timeout = Value * 1000
        End Set
    End Property

    Protected Overrides Function GetWebRequest(ByVal address As System.Uri) As System.Net.WebRequest
        Dim r As System.Net.WebRequest = MyBase.GetWebRequest(address)

        If TypeOf (r) Is System.Net.HttpWebRequest Then
            Dim request As System.Net.HttpWebRequest = TryCast(r, System.Net.HttpWebRequest)
            ' A new container on every request means only the cookies kept from the previous
            ' response are sent.
            request.CookieContainer = New System.Net.CookieContainer()
            For Each cook As System.Net.Cookie In m_cookies
                request.CookieContainer.Add(cook)
            Next

            request.UserAgent = m_userAgent
            ' A timeout of 0 or 1 leaves the request's own timeout unchanged, so the default 0
            ' applies no override.
            If m_timeout > 1 Then request.Timeout = m_timeout

            request = Nothing
        End If

        Return r
    End Function

    Protected Overrides Function GetWebResponse(ByVal request As System.Net.WebRequest) As System.Net.WebResponse
        Dim w As System.Net.WebResponse

        w = MyBase.GetWebResponse(request)
        If TypeOf (w) Is System.Net.HttpWebResponse Then
            Dim response As System.Net.HttpWebResponse = TryCast(w, System.Net.HttpWebResponse)
            m_cookies = response.Cookies
            response = Nothing
        End If

        Return w
    End Function

End Class
