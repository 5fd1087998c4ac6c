' Stand-in for the sign-in hosts: Wordtracker's free keyword pages and the ad service's sign-in and traffic estimator.
Imports System.Globalization
Imports System.Text

''' <summary>
''' Both hosts accept only the stand-in's account and keep sessions in memory by cookie, setting
''' the cookie again on every answer.
''' </summary>
Module SignInHosts
    Public Const Account As String = "demo@example.com"
    Public Const AccountPassword As String = "demo"
    ''' <summary>
    ''' Suggestion pages one Wordtracker session gets; later ones answer the used-up text.
    ''' </summary>
    Public Const FreePages As Integer = 5

    Private Class Session
        Public Property Token As String = Guid.NewGuid().ToString("N")
        Public Property SignedIn As Boolean
        Public Property Pages As Integer
    End Class

    Private m_sessions As New Dictionary(Of String, Session)
    Private m_adSessions As New HashSet(Of String)

    ''' <summary>
    ''' GET /users/sign_in gives the form with the session's authenticity_token; its POST signs the
    ''' session in, or answers the form again with "Invalid email or password.". /searches/&lt;seed&gt;
    ''' pages need a signed-in session (else the sign-in form) and end after FreePages.
    ''' </summary>
    Public Function WordTracker(ByVal req As Request) As Reply
        Dim id As String = req.Cookie("_wordtracker_session")
        Dim s As Session
        SyncLock m_sessions
            If Not m_sessions.ContainsKey(id) Then
                id = Guid.NewGuid().ToString("N")
                m_sessions(id) = New Session()
            End If
            s = m_sessions(id)
        End SyncLock
        Dim cookie As String = "_wordtracker_session=" & id
        Dim path As String = Uri.UnescapeDataString(req.Url.AbsolutePath)
        If path = "/users/sign_in" Then
            If req.Method = "POST" AndAlso req.Form("authenticity_token") = s.Token AndAlso req.Form("user[email]") = Account AndAlso req.Form("user[password]") = AccountPassword Then
                s.SignedIn = True
                Return New Reply("<html><body><p>Signed in successfully.</p></body></html>", , cookie)
            End If
            Return New Reply(SignInPage(s.Token, If(req.Method = "POST", "Invalid email or password.", "")), , cookie)
        ElseIf path.StartsWith("/searches/") Then
            If Not s.SignedIn Then Return New Reply(SignInPage(s.Token, "You need to sign in or sign up before continuing."), , cookie)
            s.Pages += 1
            If s.Pages > FreePages Then Return New Reply("<html><body><p>You've used up all of your free searches for today.</p></body></html>", , cookie)
            Return New Reply(SuggestionPage(path.Substring(10), CInt(Val(req.Query("page")))), , cookie)
        End If
        Return Nothing
    End Function

    Private Function SignInPage(ByVal token As String, ByVal message As String) As String
        Return "<html><head><title>Sign in - Wordtracker</title></head><body><p class=""alert"">" & message & "</p>" &
            "<form action=""/users/sign_in"" method=""post""><input name=""authenticity_token"" type=""hidden"" value=""" & token & """ />" &
            "<input id=""user_email"" name=""user[email]"" type=""text"" /><input id=""user_password"" name=""user[password]"" type=""password"" />" &
            "<input name=""commit"" type=""submit"" value=""Sign in"" /></form></body></html>"
    End Function

    ''' <summary>
    ''' Ten phrases a page holding all the seed's words, each with its daily count (monthly / 30).
    ''' </summary>
    Private Function SuggestionPage(ByVal seed As String, ByVal page As Integer) As String
        Dim sb As New StringBuilder("<html><head><title>Wordtracker Free Keywords</title></head><body><form action=""/searches"" method=""get"">" &
            "<input class=""text inline"" id=""seed"" name=""seed"" type=""text"" value=""" & seed & """ /></form>" &
            "<table class='results'><tr class='head'><th>Keyword</th><th>Searches</th></tr>")
        For Each p As String() In MatchingPhrases(Words(seed)).Skip((Math.Max(page, 1) - 1) * 10).Take(10)
            sb.AppendFormat("<tr class='row'><td class='k'><a href='/searches/{0}?adult=1'>{1}</a></td><td class='s'>{2}</td></tr>", Uri.EscapeDataString(p(0)), p(0), CLng(p(1)) \ 30)
        Next
        Return sb.Append("</table></body></html>").ToString()
    End Function

    ''' <summary>
    ''' The ad service as CPCCrawler's header describes it: POST /select/Login (Email, Passwd) and
    ''' GET /select/TrafficEstimator?keyword=, answering cpc (highest bid on the keyword's words +
    ''' 0.01, else 0.05) and clicks a day (searches of the phrases holding all its words / 30 * 0.05).
    ''' </summary>
    Public Function AdService(ByVal req As Request) As Reply
        Dim id As String = req.Cookie("adsession")
        Select Case req.Url.AbsolutePath
            Case "/select/Login"
                If req.Method = "POST" AndAlso req.Form("Email") = Account AndAlso req.Form("Passwd") = AccountPassword Then
                    id = Guid.NewGuid().ToString("N")
                    SyncLock m_adSessions
                        m_adSessions.Add(id)
                    End SyncLock
                    Return New Reply("<html><body><div id=""signed-in"">Signed in as " & Account & "</div></body></html>", , "adsession=" & id)
                End If
                Return New Reply(AdSignInPage(req.Method = "POST"))
            Case "/select/TrafficEstimator"
                SyncLock m_adSessions
                    If Not m_adSessions.Contains(id) Then Return New Reply(AdSignInPage(False))
                End SyncLock
                Dim keyword() As String = Words(req.Query("keyword"))
                Dim ads As List(Of String()) = BiddingAds(keyword)
                Dim cpc As Decimal = If(ads.Count > 0, Bid(ads(0)) + 0.01D, 0.05D)
                Dim clicks As Double = MatchingPhrases(keyword).Sum(Function(p) CLng(p(1))) / 30 * 0.05
                Return New Reply(String.Format(CultureInfo.InvariantCulture, "<html><body><table><tr><td>{0}</td><td id=""cpc"">{1:0.00}</td><td id=""clicks"">{2:0.0}</td></tr></table></body></html>",
                    req.Query("keyword"), cpc, clicks), , "adsession=" & id)
        End Select
        Return Nothing
    End Function

    Private Function AdSignInPage(ByVal refused As Boolean) As String
        Return "<html><head><title>Sign in</title></head><body>" &
            If(refused, "<div id=""login-error"">The username or password you entered is incorrect.</div>", "") &
            "<form action=""/select/Login"" method=""post""><input name=""Email"" type=""text"" /><input name=""Passwd"" type=""password"" /></form></body></html>"
    End Function
End Module
