' Runs keyword crawls: for each suggested keyword it fetches result pages from Google and Bing on
' worker threads, counts the ads found and turns the parsed pages into list rows. Each derived
' crawler decides where keywords come from (a text file, the Google sandbox lookup or a discovery
' dialog) and drives the base class through StartCrawl, StopCrawl and a Windows Forms timer tick.
' Worker threads and the tick share state through a ThreadManager of stop and finished flags, the
' SearchEngineProgress count, the Results list and the CrawlerEventArgs rows, and the row list is
' locked on both sides. A crawl starts the search thread and then the timer; each tick reports
' progress, and once the thread marks itself finished the crawler stops the timer and raises
' Finished.
Imports System.IO
Imports SEOParse
Imports System.Net

''' <summary>
''' Base for all crawlers; derived classes supply the keyword source and the tick logic, and share
''' the worker-thread machinery below.
''' </summary>
Public MustInherit Class Crawler

#Region "Member Variables"

    ''' <summary>
    ''' Replaced by a new Thread on every StartSearchEngineThread call, so a restart gets a fresh
    ''' thread.
    ''' </summary>
    Private m_seWorkerThread As System.Threading.Thread
    Private m_wtWorkerThread As System.Threading.Thread
    Private m_baseGoogleURL As String = "www.google.com"
    ''' <summary>
    ''' Shared keyword list: derived crawlers fill it, AsyncSECrawl walks it by index and progress
    ''' is measured against its Count.
    ''' </summary>
    Private m_suggestedKeywords As New List(Of KeywordSuggestion)
    ''' <summary>
    ''' Every parsed result page from both engines, added under a lock by the collector threads and
    ''' read by CreateListView.
    ''' </summary>
    Private m_results As New List(Of SearchEnginePage)
    Private m_adsTotal As Long
    Private m_ads0Recount As Byte
    Private m_listViewItems As New List(Of KeywordListViewItem)
    ''' <summary>
    ''' A single instance reused for every progress report; its DataItems collects rows between
    ''' reports.
    ''' </summary>
    Private m_crawlerState As New CrawlerEventArgs()
    Private m_threadState As New ThreadManager()
    ''' <summary>
    ''' A Windows Forms timer, so Tick runs on the thread that owns the timer's message loop, not on
    ''' the worker threads.
    ''' </summary>
    Private WithEvents m_threadWatcher As New System.Windows.Forms.Timer()
    ''' <summary>
    ''' Index of the next keyword to search, so a restarted search thread resumes where the last one
    ''' stopped.
    ''' </summary>
    Private m_SEprogress As Integer = 0
    Private m_isRunning As Boolean

#End Region 'Member Variables

#Region "Constructors"

    Public Sub New()
        If Not My.Settings.USOnly Then
            m_baseGoogleURL = My.Settings.GoogleDatacenter
        End If
    End Sub

#End Region 'Constructors

#Region "Properties"

    Public Property Keywords As New List(Of String)
    Public Property IsRunning() As Boolean
        Get
            Return m_isRunning
        End Get
        Protected Set(ByVal value As Boolean)
            m_isRunning = value
        End Set
    End Property

    Protected Property SuggestedKeywords() As List(Of KeywordSuggestion)
        Get
            Return m_suggestedKeywords
        End Get
        Set(ByVal value As List(Of KeywordSuggestion))
            m_suggestedKeywords = value
        End Set
    End Property

    Public Property BaseGoogleURL() As String
        Get
            Return m_baseGoogleURL
        End Get
        Set(ByVal value As String)
            m_baseGoogleURL = value
        End Set
    End Property

    Public ReadOnly Property Results() As List(Of SearchEnginePage)
        Get
            Return m_results
        End Get
    End Property

    Protected Property SearchEngineProgress() As Integer
        Get
            Return m_SEprogress
        End Get
        Set(ByVal value As Integer)
            m_SEprogress = value
        End Set
    End Property

    Protected Property ThreadWatcher() As System.Windows.Forms.Timer
        Get
            Return m_threadWatcher
        End Get
        Set(ByVal value As System.Windows.Forms.Timer)
            m_threadWatcher = value
        End Set
    End Property

    Protected Property ThreadState() As ThreadManager
        Get
            Return m_threadState
        End Get
        Private Set(ByVal value As ThreadManager)
            m_threadState = value
        End Set
    End Property

    Protected Property CrawlerState() As CrawlerEventArgs
        Get
            Return m_crawlerState
        End Get
        Set(ByVal value As CrawlerEventArgs)
            m_crawlerState = value
        End Set
    End Property

#End Region 'Properties

#Region "Events"

    ''' <summary>
    ''' Delegate that will handle progress events from the crawler class
    ''' </summary>
    ''' <param name="sender">This crawler class</param>
    ''' <param name="args">Progress details</param>
    Public Delegate Sub CrawlerProgressEventHandler(ByVal sender As Object, ByVal args As CrawlerEventArgs)
    ''' <summary>
    ''' Raised with the shared CrawlerEventArgs; handlers must read DataItems during the call,
    ''' because ReportProgress clears it right after.
    ''' </summary>
    Public Event CrawlerProgress As CrawlerProgressEventHandler

    Public Delegate Sub FinishedEventHandler(ByVal sender As Object, ByVal isStop As Boolean)
    ''' <summary>
    ''' In the derived crawlers, isStop is True when StopCrawl ended the crawl and False when the
    ''' search thread finished on its own.
    ''' </summary>
    Public Event Finished As FinishedEventHandler

    ''' <summary>
    ''' An event that notifies when an error has occured
    ''' </summary>
    Public Delegate Sub CrawlErrorEventHandler(ByVal sender As Object, ByVal err As String)
    Public Event CrawlError As CrawlErrorEventHandler

#End Region 'Events

#Region "Methods"

    Public MustOverride Sub StartCrawl()

    Public MustOverride Sub StopCrawl()

#Region "Start/Stop Threads"

    ''' <summary>
    ''' Runs AsyncWTCrawl in a single-threaded apartment; the finished flag is cleared before Start
    ''' so a tick in between cannot see a stale True.
    ''' </summary>
    Protected Sub StartWordTrackerThread()
        m_wtWorkerThread = New System.Threading.Thread(AddressOf AsyncWTCrawl)
        m_wtWorkerThread.SetApartmentState(Threading.ApartmentState.STA)
        m_threadState.WordTrackerFinished = False
        m_wtWorkerThread.Start()
    End Sub

    Protected Sub StopWordTrackerThread()
        ' Only sets the flag; the worker checks it between keywords and exits its loop itself.
        m_threadState.WordTrackerStop = True
    End Sub

    Protected Sub StartSearchEngineThread()
        m_seWorkerThread = New System.Threading.Thread(AddressOf AsyncSECrawl)
        ' Cleared before Start so a timer tick cannot treat the new run as already finished.
        m_threadState.SearchEngineFinished = False
        m_seWorkerThread.Start()
    End Sub

    Protected Sub StopSearchEngineThread()
        ' Cooperative stop: the collectors and AsyncSECrawl poll this flag, so in-flight downloads
        ' finish before the thread exits.
        m_threadState.SearchEngineStop = True
    End Sub

#End Region 'End Threads

#Region "Data Collection"

    ''' <summary>
    ''' Thread entry for one keyword's Google pages; it takes Object so it can be started with
    ''' Thread.Start(argument), and anything other than a KeywordSuggestion is ignored.
    ''' </summary>
    Private Sub CollectGoogleData(ByVal oKeyword As Object)
        Dim page As GoogleSearchPage
        Dim srcode As String
        Dim i As Integer
        Dim googleURL As String
        Dim adcounter As Integer = 0
        Dim googleClient As BPWebClient
        Dim timeoutCounter As Integer
        Dim etimeout As Integer

        'check that the keyword is of type keywordsuggestion
        If Not (TypeOf oKeyword Is KeywordSuggestion) Then
            Exit Sub
        End If

        ' Each call gets its own client, so the Google and Bing threads never share one.
        googleClient = New BPWebClient()
        Dim cKws As KeywordSuggestion = CType(oKeyword, KeywordSuggestion)
        googleClient.UserAgent = My.Settings.UserAgent
        googleClient.Timout = My.Settings.SearchTimeout

        'set adcounter that will handles counting the ads
        adcounter = 0

        'loop through i pages
        i = 1

        'use namespace to create google search page object
        page = New GoogleSearchPage()

        'loop through i pages
        Do While (i <= My.Settings.MaxSearchPages)
            'ensure that the keyword is in the correct format
            If i = 1 Then
                ' Page 1 carries safe=off; later pages drop it and add start=(i-1)*10, so page 3
                ' asks for start=20. EscapeDataString writes spaces as %20, which are turned into
                ' +, so "red shoes" becomes red+shoes.
                googleURL = "http://" + m_baseGoogleURL + "/search?hl=en&safe=off&meta=&q=" + Replace(Uri.EscapeDataString(cKws.Keyword), "%20", "+")
            Else
                googleURL = "http://" + m_baseGoogleURL + "/search?hl=en&meta=&q=" + Replace(Uri.EscapeDataString(cKws.Keyword), "%20", "+") + "&start=" + CStr((i - 1) * 10)
            End If

            ' For a base URL containing www-sj, the host part becomes www, safe=off is removed and
            ' then appended again after gl=US, at the end of the URL.
            If InStr(1, googleURL, "www-sj", CompareMethod.Text) Then
                googleURL = Replace(googleURL, "www-sj", "www", , , CompareMethod.Text)
                googleURL = Replace(googleURL, "&safe=off", "", , , CompareMethod.Text)
                googleURL = googleURL + "&gl=US&safe=off"
            End If

            timeoutCounter = 0
            etimeout = 0

            ' Up to three attempts end without an exception and up to three end with a
            ' WebException; the loop also stops early once the page holds any ads.
            While timeoutCounter < 3 And etimeout < 3

                'The crawler is getting the page until the timeout counter has been reached
                If m_threadState.SearchEngineStop Then
                    ' A stop leaves without adding the page to Results, so a stopped keyword
                    ' produces no result page.
                    Exit Sub
                End If

                Try
                    'download source code
                    srcode = googleClient.DownloadString(googleURL)

                    'assign the suggested keyword
                    page.SuggestedKeyword = cKws

                    'parse the search page
                    page.ParseFromHTML(srcode, adcounter)

                    ' Only successful attempts count here; an attempt whose parse finds no ads is
                    ' retried until three successes.
                    timeoutCounter += 1

                    If page.AdWords.Count > 0 Then
                        'exit this page of the result
                        Exit While
                    End If
                Catch ex As WebException
                    ' Only WebException is caught; any other exception from download or parse
                    ' escapes the thread.
                    Debug.WriteLine(ex.Message & " Attempt: " & etimeout.ToString)
                    etimeout += 1
                End Try
            End While

            'update the ad counter
            adcounter = adcounter + page.AdWords.Count

            'increment the page counter
            i += 1
        Loop

        SyncLock m_results
            ' Locked because the Bing and Google threads for the same keyword add to this list at
            ' the same time.
            m_results.Add(page)
        End SyncLock

    End Sub

    ''' <summary>
    ''' The Bing counterpart of CollectGoogleData, with the same retry, stop and ad-counter rules;
    ''' only the URL form differs.
    ''' </summary>
    Private Sub CollectMSNData(ByVal oKeyword As Object)
        Dim page As MSNSearchPage
        Dim i As Integer
        Dim srcode As String
        Dim msnURL As String
        Dim adcounter As Integer = 0
        Dim msnClient As BPWebClient
        Dim timeoutCounter As Integer
        Dim etimeout As Integer

        'check that the keyword is of type keywordsuggestion
        If Not (TypeOf oKeyword Is KeywordSuggestion) Then
            Exit Sub
        End If

        msnClient = New BPWebClient()

        'set initial page count
        adcounter = 0

        'set initial page counter
        i = 1

        'use namespace to create bing search page object
        Dim cKws As KeywordSuggestion = CType(oKeyword, KeywordSuggestion)
        msnClient.UserAgent = My.Settings.UserAgent
        msnClient.Timout = My.Settings.SearchTimeout
        page = New MSNSearchPage()

        'loop through i pages
        Do While (i <= My.Settings.MaxSearchPages)
            'format the bing search
            msnURL = "http://www.bing.com/search?&form=QBLH&q=" + Replace(Uri.EscapeDataString(cKws.Keyword), "%20", "+") + "&first=" + CStr((i - 1) * 10 + 1)
            timeoutCounter = 0
            etimeout = 0
            While timeoutCounter < 3 And etimeout < 3
                If m_threadState.SearchEngineStop Then
                    Exit Sub
                End If
                Try
                    'download source code
                    srcode = msnClient.DownloadString(msnURL)

                    'assign the suggested keyword
                    page.SuggestedKeyword = cKws

                    'parse the search page
                    page.ParseFromHTML(srcode, adcounter)

                    timeoutCounter += 1

                    If page.AdWords.Count > 0 Then
                        'exit this page of the result
                        Exit While
                    End If
                Catch ex As WebException
                    Debug.WriteLine(ex.Message & " Attempt: " & etimeout.ToString)
                    etimeout += 1
                End Try
            End While

            'update the ad counter
            adcounter = adcounter + page.AdWords.Count

            i += 1
        Loop
        ' Same lock as the Google collector, since both threads append here concurrently.
        SyncLock m_results
            m_results.Add(page)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Builds one row for the keyword from its unprocessed result pages and queues it in
    ''' CrawlerState.DataItems for the next ReportProgress.
    ''' </summary>
    Private Sub CreateListView(ByVal keyword As KeywordSuggestion)
        'find all the SearchEnginePage's that matches the keyword
        SearchEnginePageFinder.Keyword = keyword
        ' Matches pages whose SearchTerm equals the keyword text through the shared Keyword field
        ' set above, so it relies on this running on one thread at a time.
        Dim results As List(Of SearchEnginePage) = Me.Results.FindAll(AddressOf SearchEnginePageFinder.FindUnprocessed)
        Dim lvi As New KeywordListViewItem()
        ' With no matching pages, the row still appears, holding only the keyword and its search
        ' count.
        If results.Count <= 0 Then
            'Add a blank lvi
            lvi.Keyword = keyword.Keyword
            lvi.Searches = keyword.SearchCount
        End If

        ' One row aggregates all engines: ad counts add up per engine, while Keyword, Searches,
        ' Results, RS and KEI keep the values of the last page in the list.
        For Each result As SearchEnginePage In results

            lvi.Keyword = result.SuggestedKeyword.Keyword
            lvi.Searches = result.SuggestedKeyword.SearchCount
            lvi.Results = result.TotalResults

            Try
                ' With 50,000 results and 100 searches this gives 500; an OverflowException stores
                ' -1 instead.
                lvi.RS = result.TotalResults / result.SuggestedKeyword.SearchCount
            Catch ex As OverflowException
                lvi.RS = -1
            End Try

            Try
                ' With 100 searches and 50,000 results this gives 10,000 / 50,000 = 0.2 before any
                ' conversion to the field's type; an OverflowException stores -1.
                lvi.KEI = (result.SuggestedKeyword.SearchCount ^ 2) / result.TotalResults
            Catch ex As OverflowException
                lvi.KEI = -1
            End Try

            ' The engine is chosen by runtime type name, so any page type other than
            ' GoogleSearchPage counts as MSN ads.
            If result.GetType.Name = "GoogleSearchPage" Then
                lvi.GoogleAds += result.AdWords.Count
            Else
                lvi.MSNAds += result.AdWords.Count
            End If

            ' Marked so a later call for the same keyword text does not count this page again.
            result.Processed = True
        Next
        ' Pairs with the lock in ReportProgress so a row is never added while the list is being
        ' reported and cleared.
        SyncLock m_crawlerState.DataItems
            m_crawlerState.DataItems.Add(lvi)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Search-thread loop: for each keyword it runs the Bing and Google collectors side by side,
    ''' waits for both, builds the row and advances SearchEngineProgress.
    ''' </summary>
    Private Sub AsyncSECrawl()
        ' The upper bound is evaluated once when the loop starts, so keywords added later are only
        ' handled when the thread is started again; it resumes at m_SEprogress.
        For m As Integer = Me.m_SEprogress To m_suggestedKeywords.Count - 1
            Dim thrdMSN As New System.Threading.Thread(AddressOf CollectMSNData)
            Dim thrdGoogle As New System.Threading.Thread(AddressOf CollectGoogleData)

            'Wrap quotes around the suggested keyword before use if enabled in settings
            If My.Settings.UseQuotes Then
                ' Changes the shared KeywordSuggestion itself, so the search term, result pages
                ' and row all carry the quoted text.
                Me.m_suggestedKeywords(m).Keyword = """" + Me.m_suggestedKeywords(m).Keyword + """"
            End If

            If m_threadState.SearchEngineStop Then
                Exit For
            End If

            'Get the MSN data first so that the thread watcher can see the results 
            If My.Settings.MSNAdCount Then
                thrdMSN.Start(Me.m_suggestedKeywords(m))
            End If

            If m_threadState.SearchEngineStop Then
                Exit For
            End If

            If My.Settings.GoogleAdCount Then
                thrdGoogle.Start(Me.m_suggestedKeywords(m))
            End If

            ' Join is only called on threads that were started, because joining an unstarted
            ' thread throws.
            If thrdMSN.ThreadState <> System.Threading.ThreadState.Unstarted Then
                thrdMSN.Join()
            End If
            If thrdGoogle.ThreadState <> System.Threading.ThreadState.Unstarted Then
                thrdGoogle.Join()
            End If

            ' A stop seen after the joins skips the row and leaves progress unchanged for this
            ' keyword.
            If m_threadState.SearchEngineStop Then
                Exit For
            End If

            Me.CreateListView(Me.m_suggestedKeywords(m))

            ' Progress moves only after the row is queued, so a tick reading it never counts a
            ' keyword whose row is missing.
            Me.m_SEprogress += 1
            Debug.WriteLine(System.Threading.Thread.CurrentThread.ManagedThreadId.ToString + " : " + Me.m_SEprogress.ToString + "/" + Me.m_suggestedKeywords.Count.ToString + " - " + m.ToString)
        Next
        ' Set on both normal completion and a stop, so the tick alone cannot tell the two apart.
        m_threadState.SearchEngineFinished = True
    End Sub

    ''' <summary>
    ''' Only does work when the WordTrackerLevel setting is 2; in every case it ends by setting
    ''' WordTrackerFinished.
    ''' </summary>
    Private Sub AsyncWTCrawl()
        If My.Settings.WordTrackerLevel = 2 Then
            ' Walks a snapshot so that keywords added to the shared list during the walk don't
            ' break the enumeration.
            Dim temp As New List(Of KeywordSuggestion)
            temp.AddRange(m_suggestedKeywords)
            For Each kws As KeywordSuggestion In temp

                If m_threadState.WordTrackerStop Then
                    Exit For
                End If
            Next
        End If
        m_threadState.WordTrackerFinished = True
    End Sub

    ''' <summary>
    ''' Returns whether the shared keyword list holds this suggestion, by the list's own equality
    ''' check.
    ''' </summary>
    Private Function RemoveWTSuggestions(ByVal kws As KeywordSuggestion) As Boolean
        If m_suggestedKeywords.Contains(kws) Then

            Return True
        End If
        Return False
    End Function

#End Region 'Data Collection

#Region "Event Handling"

    ''' <summary>
    ''' Holds the keyword for List.FindAll in a Shared field, because the predicate takes only the
    ''' page as its argument.
    ''' </summary>
    Private Class SearchEnginePageFinder
        Public Shared Keyword As KeywordSuggestion
        Public Shared Function FindUnprocessed(ByVal sep As SearchEnginePage) As Boolean
            If Not sep.Processed And sep.SearchTerm = Keyword.Keyword Then
                Return True
            End If

            Return False
        End Function
    End Class

    ''' <summary>
    ''' Raises CrawlerProgress with the shared state and then empties the row list, so each row is
    ''' delivered in exactly one report.
    ''' </summary>
    Protected Sub ReportProgress(ByVal sender As Object)
        'This should only be called by derived classes 
        'to notify the user of the crawlers progress.
        ' Locked against the worker thread, so a row it queues meanwhile is not cleared unseen.
        SyncLock m_crawlerState.DataItems
            RaiseEvent CrawlerProgress(sender, m_crawlerState)
            m_crawlerState.DataItems.Clear()
        End SyncLock
    End Sub

    ''' <summary>
    ''' isStop defaults to False, the value used when a crawl completes on its own.
    ''' </summary>
    Protected Sub RaiseFinished(ByVal sender As Object, Optional ByVal isStop As Boolean = False)
        RaiseEvent Finished(sender, isStop)
    End Sub

    Protected Sub RaiseError(ByVal sender As Object, ByVal err As String)
        RaiseEvent CrawlError(sender, err)
    End Sub

#End Region

#Region "Thread Watcher"
    ''' <summary>
    ''' Bound to the timer's Tick through Handles; each derived crawler decides here when the crawl
    ''' is complete.
    ''' </summary>
    Protected MustOverride Sub ThreadWatcher_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles m_threadWatcher.Tick
#End Region

#End Region 'Methods

End Class

#Region "Classes"
''' <summary>
''' Reused as the progress payload; Progress is a percentage and DataItems holds the rows queued
''' since the last report.
''' </summary>
Public Class CrawlerEventArgs
    Private m_listViewItems As New List(Of Object)
    Private m_progress As Integer
    Private m_status As String

    Public Property Progress() As Integer
        Get
            Return m_progress
        End Get
        Set(ByVal value As Integer)
            m_progress = value
        End Set
    End Property

    Public Property Status() As String
        Get
            Return m_status
        End Get
        Set(ByVal value As String)
            m_status = value
        End Set
    End Property

    Public Property DataItems() As List(Of Object)
        Get
            Return m_listViewItems
        End Get
        Set(ByVal value As List(Of Object))
            m_listViewItems = value
        End Set
    End Property
End Class

''' <summary>
''' Crawls keywords read from a text file.
''' </summary>
Public Class FileCrawler
    Inherits Crawler


    Public Sub New(ByVal file As String)
        Dim srcode As System.IO.StreamReader
        ' Each line of the file becomes one keyword, blank lines included; the whole file is read
        ' before any crawl starts.
        srcode = New StreamReader(file)
        'loop through the whole file
        Dim line As String
        Dim ksg As KeywordSuggestion

        While Not srcode.EndOfStream
            ksg = New KeywordSuggestion()
            line = srcode.ReadLine()
            ksg.Keyword = line
            Me.SuggestedKeywords.Add(ksg)
        End While
        srcode.Close()
    End Sub

    Public Overrides Sub StartCrawl()
        'start thread with the file data
        Me.StartSearchEngineThread()
        ' Ticks once a second, so progress is reported at most once per second.
        ThreadWatcher.Interval = 1000
        ThreadWatcher.Start()
    End Sub

    Public Overrides Sub StopCrawl()
        StopSearchEngineThread()
        ThreadWatcher.Stop()
        RaiseFinished(Me, True)
    End Sub

    Protected Overrides Sub ThreadWatcher_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        IsRunning = True
        ' Read before reporting, so rows queued before the finish are in this report.
        Dim finished As Boolean = ThreadState.SearchEngineFinished
        'Report Progress based on the AsyncCrawler
        If Me.SuggestedKeywords.Count > 0 Then
            'Report Progress
            CrawlerState.Progress = CInt((Me.SearchEngineProgress / Me.SuggestedKeywords.Count) * 100)
            CrawlerState.Status = "Keyword: " + CStr(Me.SearchEngineProgress) + "/" + CStr(Me.SuggestedKeywords.Count)
            ReportProgress(Me)
        End If

        'Check to see if the thread has finished
        If finished Then
            ' The stop flag is set after the thread has already ended, which only leaves the
            ' shared state marked as stopped.
            StopSearchEngineThread()
            ThreadWatcher.Stop()
            RaiseFinished(Me, False)
            IsRunning = False
        End If
    End Sub
End Class

''' <summary>
''' Crawls keywords that the sandbox lookup finds one by one, searching them while the lookup is
''' still running.
''' </summary>
Public Class GoogleSandboxCrawler
    Inherits Crawler

    Private WithEvents m_googleSandbox As bpcGoogleSandbox
    ''' <summary>
    ''' Set by a successful lookup; the tick needs it before it can finish the crawl.
    ''' </summary>
    Private m_lookupDone As Boolean

    Public Sub New(ByVal keyword As String, ByVal username As String, ByVal password As String)
        m_googleSandbox = New bpcGoogleSandbox(keyword, username, password)
    End Sub

    Private Sub m_googleSandbox_OnKeywordsFounds(ByVal result As SEOParse.KeywordSuggestion) Handles m_googleSandbox.OnKeywordsFounds
        Me.SuggestedKeywords.Add(result)
        ' Only the first keyword found starts the search thread and timer; later ones are picked
        ' up when the tick restarts the thread. No interval is set, so the timer uses its default.
        If Not Me.ThreadWatcher.Enabled Then
            Me.StartSearchEngineThread()
            Me.ThreadWatcher.Start()
        End If
    End Sub

    Private Sub Sandbox_OnLookupError(ByVal err As String) Handles m_googleSandbox.OnLookupError
        RaiseError(Me, err)
        ' A lookup error ends the whole crawl, after the error has been reported.
        StopCrawl()
    End Sub

    Private Sub Sandbox_OnLookupSuccessful(ByVal results As System.Collections.Generic.List(Of SEOParse.KeywordSuggestion)) Handles m_googleSandbox.OnLookupSuccessful
        ' A successful lookup only closes the sandbox. Keywords already found are still searched
        ' and finished by the timer tick, which waits for this.
        m_lookupDone = True
        m_googleSandbox.StopLookup()
        m_googleSandbox.Close()
    End Sub

    Private Sub Sandbox_Update(ByVal status As String) Handles m_googleSandbox.OnLookupStatusUpdate
        'report progress
        CrawlerState.Status = "Google Sandbox Progress: " + status
        ReportProgress(Me)
    End Sub

    Public Overrides Sub StartCrawl()
        'start the google sandbox and process the results
        CrawlerState.Status = "Fetching Google Suggestions"
        ReportProgress(Me)
        m_googleSandbox.StartLookup()
    End Sub

    Public Overrides Sub StopCrawl()
        StopSearchEngineThread()
        ThreadWatcher.Stop()
        m_googleSandbox.StopLookup()
        m_googleSandbox.Close()
        m_googleSandbox = Nothing
        RaiseFinished(Me, True)
    End Sub

    Protected Overrides Sub ThreadWatcher_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        'Report Progress based on the AsyncCrawler
        CrawlerState.Progress = CInt((Me.SearchEngineProgress / Me.SuggestedKeywords.Count) * 100)
        CrawlerState.Status = "Keyword: " + CStr(Me.SearchEngineProgress) + "/" + CStr(Me.SuggestedKeywords.Count)

        IsRunning = True

        ' The crawl ends only when the lookup and the thread are done and every keyword has been
        ' processed.
        If m_lookupDone And ThreadState.SearchEngineFinished And Me.SearchEngineProgress = Me.SuggestedKeywords.Count Then
            ThreadWatcher.Stop()
            IsRunning = False
            RaiseFinished(Me, False)
            m_googleSandbox.StopLookup()
            m_googleSandbox = Nothing
        ElseIf ThreadState.SearchEngineFinished And Me.SearchEngineProgress < Me.SuggestedKeywords.Count Then
            StartSearchEngineThread()
        End If

        ' Reports after finishing, so the final progress and the last rows follow the Finished
        ' event.
        ReportProgress(Me)
    End Sub

End Class

''' <summary>
''' Crawls the keywords chosen in a suggestion dialog shown while the crawler is constructed.
''' </summary>
Public Class KeywordDiscoveryCrawler
    Inherits Crawler

    Private m_suggestPage As SEOParse.KeywordDiscoverySuggestPage

    Public Sub New(ByVal sKeyword As String)
        m_suggestPage = New SEOParse.KeywordDiscoverySuggestPage(sKeyword)
        'Detect that a dialog box has been shown enabling work
        'to continue or not
        If m_suggestPage.ShowDialog() = DialogResult.OK Then
            'If yes, copy all the suggested 
            'keywords to the existing list
            For Each ksg As KeywordSuggestion In m_suggestPage.SuggestedKeywords
                Me.SuggestedKeywords.Add(ksg)
            Next
            m_suggestPage = Nothing
        Else
            'If no call the stop crawl method
            StopCrawl()
        End If
    End Sub

    Public Overrides Sub StartCrawl()
        StartSearchEngineThread()
        ThreadWatcher.Interval = 1000
        ThreadWatcher.Start()
    End Sub

    Public Overrides Sub StopCrawl()
        StopSearchEngineThread()
        ThreadWatcher.Stop()
        RaiseFinished(Me, True)
    End Sub

    Protected Overrides Sub ThreadWatcher_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        IsRunning = True
        'Check to see if the thread has finished
        If ThreadState.SearchEngineFinished Then
            StopWordTrackerThread()
            StopSearchEngineThread()
            ThreadWatcher.Stop()
            RaiseFinished(Me, False)
            IsRunning = False
        End If

        'Report Progress based on the AsyncCrawler
        If Me.SuggestedKeywords.Count > 0 Then
            'Report Progress
            CrawlerState.Progress = CInt((Me.SearchEngineProgress / Me.SuggestedKeywords.Count) * 100)
            CrawlerState.Status = "Keyword: " + CStr(Me.SearchEngineProgress) + "/" + CStr(Me.SuggestedKeywords.Count)
            ReportProgress(Me)
        End If
    End Sub
End Class

''' <summary>
''' Plain flags shared between the UI-side tick and the worker threads; the stop flags are set from
''' the crawler side, and the workers set the finished flags as their last step.
''' </summary>
Public Class ThreadManager
    Private m_wtStop As Boolean = False
    Private m_seStop As Boolean = False
    Private m_wtFinished As Boolean = False
    Private m_seFinished As Boolean = False

    'Threads check for this boolean 
    'stop if it's true. This should be the 
    'only thread manager variable that 
    'is written by the GUI

    Public Property WordTrackerStop() As Boolean
        Get
            Return m_wtStop
        End Get
        Set(ByVal value As Boolean)
            m_wtStop = value
        End Set
    End Property

    Public Property SearchEngineStop() As Boolean
        Get
            Return m_seStop
        End Get
        Set(ByVal value As Boolean)
            m_seStop = value
        End Set
    End Property


    'This boolean is set as the final
    'function of each thread. 
    Public Property WordTrackerFinished() As Boolean
        Get
            Return m_wtFinished
        End Get
        Set(ByVal value As Boolean)
            m_wtFinished = value
        End Set
    End Property

    Public Property SearchEngineFinished() As Boolean
        Get
            Return m_seFinished
        End Get
        Set(ByVal value As Boolean)
            m_seFinished = value
        End Set
    End Property
End Class

#End Region
