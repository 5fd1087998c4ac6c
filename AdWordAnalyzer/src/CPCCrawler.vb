' Ad service requests and answers, one BPWebClient for the whole crawl (it keeps the session cookie):
'   Sign-in: POST https://adwords.google.com/select/Login, form body Email=<user>&Passwd=<password> (url-escaped).
'     Accepted: the body holds <div id="signed-in"> and an adsession cookie is set.
'     Refused: the body holds <div id="login-error">message</div> instead.
'   Estimate: GET https://adwords.google.com/select/TrafficEstimator?keyword=<url-escaped keyword>
'     The body holds <td id="cpc">1.25</td> (#1 cost per click, dollars) and <td id="clicks">34.5</td>
'     (estimated clicks a day), both in invariant culture. Without a session the sign-in page comes back.
Imports System.Globalization
Imports System.Net
Imports SEOParse

''' <summary>
''' Collects the #1 CPC and estimated daily clicks of each of Keywords from the ad service on a
''' worker thread; the timer tick hands the results to the UI thread.
''' </summary>
Public Class CPCCrawler
    Inherits Crawler

    Private Const LoginURL As String = "https://adwords.google.com/select/Login"
    Private Const EstimatorURL As String = "https://adwords.google.com/select/TrafficEstimator?keyword="

    Private m_username As String
    Private m_password As String
    ''' <summary>
    ''' Results found by the worker and not yet reported; locked on itself.
    ''' </summary>
    Private m_found As New List(Of CPCResult)
    Private m_done As Integer
    ''' <summary>
    ''' Set by the worker before it finishes when the crawl failed.
    ''' </summary>
    Private m_error As String

    Public Sub New(ByVal username As String, ByVal password As String)
        m_username = username
        m_password = password
    End Sub

    Public Overrides Sub StartCrawl()
        Dim worker As New System.Threading.Thread(AddressOf AsyncCPCCrawl)
        worker.IsBackground = True
        IsRunning = True
        worker.Start()
        ThreadWatcher.Interval = 1000
        ThreadWatcher.Start()
    End Sub

    Public Overrides Sub StopCrawl()
        ThreadState.SearchEngineStop = True
        ThreadWatcher.Stop()
        IsRunning = False
        RaiseFinished(Me, True)
    End Sub

    Private Sub AsyncCPCCrawl()
        Dim client As New BPWebClient()
        Dim page As String
        client.UserAgent = My.Settings.UserAgent
        client.Timout = My.Settings.SearchTimeout
        Try
            client.Headers.Add(HttpRequestHeader.ContentType, "application/x-www-form-urlencoded")
            page = client.UploadString(LoginURL, "Email=" & Uri.EscapeDataString(m_username) & "&Passwd=" & Uri.EscapeDataString(m_password))
            client.Headers.Remove(HttpRequestHeader.ContentType)
            If Not page.Contains("<div id=""signed-in"">") Then
                m_error = "Ad service sign-in failed: " & StringFromTo(page, "<div id=""login-error"">", "</div>", False)
            Else
                For Each keyword As String In Keywords
                    If ThreadState.SearchEngineStop Then Exit For
                    page = client.DownloadString(EstimatorURL & Uri.EscapeDataString(keyword))
                    If Not page.Contains("<td id=""cpc"">") Then
                        m_error = "The ad service gave no estimate for: " & keyword
                        Exit For
                    End If
                    Dim result As New CPCResult()
                    result.Keyword = keyword
                    result.CPC = Double.Parse(StringFromTo(page, "<td id=""cpc"">", "</td>", False), CultureInfo.InvariantCulture)
                    result.Clicks = Double.Parse(StringFromTo(page, "<td id=""clicks"">", "</td>", False), CultureInfo.InvariantCulture)
                    result.DataDate = Now
                    SyncLock m_found
                        m_found.Add(result)
                    End SyncLock
                Next
            End If
        Catch ex As WebException
            m_error = "Ad service: " & ex.Message
        End Try
        ThreadState.SearchEngineFinished = True
    End Sub

    Protected Overrides Sub ThreadWatcher_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Read before taking the results, so the worker's last results are reported before the end.
        Dim finished As Boolean = ThreadState.SearchEngineFinished
        SyncLock m_found
            CrawlerState.DataItems.AddRange(m_found)
            m_done += m_found.Count
            m_found.Clear()
        End SyncLock
        CrawlerState.Status = "CPC/Clicks: " & CStr(m_done) & "/" & CStr(Keywords.Count)
        ReportProgress(Me)

        If finished Then
            ' Stopped first, so no tick comes while the handlers show a message.
            ThreadWatcher.Stop()
            If m_error Is Nothing Then
                IsRunning = False
                RaiseFinished(Me, False)
            Else
                ' A failed crawl ends as stopped, so the window keeps its "Error!" label.
                RaiseError(Me, m_error)
                StopCrawl()
            End If
        End If
    End Sub

End Class
