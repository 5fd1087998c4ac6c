''' <summary>
''' Logs in to the sign-in form by downloading the page, pulling its hidden authenticity token out
''' of the HTML, then downloading again so GetWebRequest turns that request into a form POST. The
''' flags m_getAuthenticityToken and m_isLoggedIn pick which request carries the POST body, so
''' WordTrackerLogin must run first.
''' </summary>
Public Class WordTrackerWebClient
    Inherits BPWebClient

    Private m_getAuthenticityToken As Boolean = True
    Private m_isLoggedIn As Boolean = False
    Private m_postString As String
    Private m_authenticityToken As String

    Public Sub WordTrackerLogin(ByVal username As String, ByVal password As String)
        m_getAuthenticityToken = True
        m_isLoggedIn = False

        Dim s As String = Me.DownloadString("https://freekeywords.wordtracker.com/users/sign_in")

        ' 47 is the length of the searched marker text, so startIndex lands on the token's first
        ' character; a missing marker gives -1 + 47 = 46.
        Dim startIndex As Integer = s.IndexOf("name=""authenticity_token"" type=""hidden"" value=""", 0) + 47
        Dim length As Integer = s.IndexOf(""""c, startIndex) - startIndex
        m_authenticityToken = s.Substring(startIndex, length)

        ' Clearing this flag arms GetWebRequest to send the POST body on the next request.
        m_getAuthenticityToken = False

        m_postString = String.Format("authenticity_token={0}&user[email]={1}&user[password]={2}&user[remember_me]=0", Uri.EscapeDataString(m_authenticityToken), Uri.EscapeDataString(If(username, String.Empty)), Uri.EscapeDataString(If(password, String.Empty)))
        ' GetWebRequest converts this download into the login POST built from m_postString.
        Dim sGet As String = Me.DownloadString("https://freekeywords.wordtracker.com/users/sign_in")
    End Sub

    Protected Overrides Function GetWebRequest(ByVal address As System.Uri) As System.Net.WebRequest
        Dim req As System.Net.WebRequest = MyBase.GetWebRequest(address)
        'Skip this if the request is not an http request
        If TypeOf req Is System.Net.HttpWebRequest Then
            Dim http As System.Net.HttpWebRequest = CType(req, System.Net.HttpWebRequest)
            http.UserAgent = "Mozilla/4.0 (compatible; MSIE 8.0; Windows NT 5.1)"
            ' Only the request after token extraction and before login is flagged gets the POST
            ' body.
            If Not m_getAuthenticityToken AndAlso Not m_isLoggedIn Then

                http.Method = "POST"
                http.ContentType = "application/x-www-form-urlencoded"

                Dim postData As Byte() = System.Text.Encoding.UTF8.GetBytes(m_postString)

                http.ContentLength = postData.Length
                Dim newStream As System.IO.Stream = http.GetRequestStream()

                newStream.Write(postData, 0, postData.Length)
                newStream.Close()

                ' Later requests from this client go out unchanged.
                m_isLoggedIn = True

            End If

            http = Nothing
        End If
        Return req
    End Function

End Class
