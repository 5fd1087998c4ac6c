Imports AdWord_Analyzer
Imports SEOParse

''' <summary>
''' Crawls through the search window against the web stand-in: keyword files, the master keyword
''' file, Stop Search, the CPC crawl, and the library's Wordtracker suggestions.
''' </summary>
Public Class CrawlTests
    Private m_dir As String = NewTempFolder()
    Private m_caption As String

    Public Sub New()
        StandIn.Start()
        With AdWord_Analyzer.My.MySettings.Default
            .MaxSearchPages = 1 : .UseQuotes = False : .GoogleAdCount = True : .MSNAdCount = True
            .PlaySound = False : .USOnly = False : .GoogleDatacenter = "www.google.com"
        End With
    End Sub

    ''' <summary>
    ''' A shown search window crawling a keyword file of the given lines (source "File").
    ''' </summary>
    Private Function StartFileCrawl(ByVal ParamArray keywords() As String) As frmSearch
        Dim file As String = IO.Path.Combine(m_dir, "keywords.txt")
        IO.File.WriteAllLines(file, keywords)
        Dim frm As New frmSearch
        frm.Show()
        frm.FileDropDown.PerformClick()
        frm.tstxtKeyword.Text = file
        frm.tsbtnStartSearch.PerformClick()
        Return frm
    End Function

    ''' <summary>
    ''' Runs until the crawl completes, answering No to the CPC prompt that follows.
    ''' </summary>
    Private Sub AwaitCompleted(ByVal frm As frmSearch)
        WithDialogs(Sub() Pump(Function() frm.sslblProgress.Text = "Completed!", 30), Answer(DialogResult.No))
    End Sub

    ''' <summary>
    ''' Answers a message box with OK, keeping its caption in m_caption.
    ''' </summary>
    Private Function AnswerOK() As Action(Of Form)
        Return Sub(f)
                   m_caption = f.Text
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    ''' <summary>
    ''' The given columns of each result row, a row's values split by spaces, rows by ";".
    ''' </summary>
    Private Function Rows(ByVal frm As frmSearch, ByVal ParamArray columns() As String) As String
        Return String.Join(";", frm.dsResults.Tables("tblResults").Rows.Cast(Of DataRow).Select(
                           Function(r) String.Join(" ", columns.Select(Function(c) r(c).ToString))))
    End Function

    <Fact>
    Public Sub KeywordFileCrawlGivesResultsAndAdCountsPerKeyword()
        Dim frm As frmSearch = StartFileCrawl("coffee beans", "garden tools", "zebra")
        AwaitCompleted(frm)
        ' A file keyword has 0 searches, so R/S (and KEI of 0 results) overflow to -1.
        Assert.Equal("coffee beans 0 4 -1 0 2 2;garden tools 0 1 -1 0 2 2;zebra 0 0 -1 -1 0 0",
                     Rows(frm, "clmKeyword", "clmSearches", "clmResults", "clmRS", "clmKEI", "clmGoogleAds", "clmMSNAds"))
        frm.Dispose()
        ' A keyword file with no lines: the worker ends at once and the crawl completes.
        frm = StartFileCrawl()
        AwaitCompleted(frm)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub StopSearchEndsTheCrawlWithoutMoreRows()
        AdWord_Analyzer.My.MySettings.Default.MaxSearchPages = 5
        Dim frm As frmSearch = StartFileCrawl("coffee beans", "garden tools", "herbs", "zebra")
        ' A stopped crawl still offers the CPC fetch.
        WithDialogs(Sub() frm.tsbtnStopSearch.PerformClick(), Answer(DialogResult.No))
        Assert.False(Pump(Function() frm.dsResults.Tables("tblResults").Rows.Count > 0, 3))
        Assert.Equal("Stopped", frm.sslblCurrentWork.Text)
        Assert.Equal("Stopped!", frm.sslblProgress.Text)
        Assert.True(frm.tsbtnStartSearch.Enabled)
        Assert.False(frm.tsbtnStopSearch.Enabled)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub MasterKeywordFileIsAskedForThenCrawled()
        ' Mono caches My Documents at start ($HOME), so the program's own path is used; a file
        ' already there is kept aside and put back.
        Dim master As String = Microsoft.VisualBasic.FileIO.SpecialDirectories.MyDocuments & "\Ad Word Analyzer\My Keywords\My Keywords.txt"
        Dim folder As String = master.Substring(0, master.LastIndexOf("\"))
        Dim madeFolder As Boolean = Not IO.Directory.Exists(folder)
        Dim kept As String = IO.Path.Combine(m_dir, "kept.txt")
        If IO.File.Exists(master) Then IO.File.Move(master, kept)
        Dim frm As New frmSearch
        Try
            frm.Show()
            frm.MasterKeywordFileDropDown.PerformClick()
            WithDialogs(Sub() frm.tsbtnStartSearch.PerformClick(), AnswerOK())
            Assert.Equal("File not found", m_caption)

            IO.Directory.CreateDirectory(folder)
            IO.File.WriteAllLines(master, {"herbs"})
            frm.tsbtnStartSearch.PerformClick()
            AwaitCompleted(frm)
            Assert.Equal("herbs 1 0 0", Rows(frm, "clmKeyword", "clmResults", "clmGoogleAds", "clmMSNAds"))
        Finally
            frm.Dispose()
            IO.File.Delete(master)
            If madeFolder Then IO.Directory.Delete(folder)
            If IO.File.Exists(kept) Then IO.File.Move(kept, master)
        End Try
    End Sub

    <Fact>
    Public Sub CpcCrawlFillsRowsAndRefusedSignInRaisesCrawlError()
        Dim awa As String = WriteReport(m_dir, "coffee beans,0,4,-1,0,2,2,0,0", "garden tools,0,1,-1,0,2,2,0,0")
        Dim frm As New frmSearch
        ' Loaded before it is shown, as frmMain's Open does.
        frm.LoadAWAFile(awa)
        frm.Show()
        Dim signIn = Function(password As String) New Action(Of Form)(
            Sub(f)
                Dim login As GoogleLogin = CType(f, GoogleLogin)
                login.txtUserName.Text = "demo@example.com"
                login.txtPassword.Text = password
                login.btnOK.PerformClick()
            End Sub)

        WithDialogs(Sub() frm.CollectRefreshCPCDataToolStripMenuItem.PerformClick(), signIn("wrong"), AnswerOK())
        Assert.Equal("Crawler Error!", m_caption)
        Assert.Equal("Error!", frm.sslblProgress.Text)
        Assert.Equal("coffee beans 0 0;garden tools 0 0", Rows(frm, "clmKeyword", "clmCPC", "clmClicks"))

        WithDialogs(Sub() frm.CollectRefreshCPCDataToolStripMenuItem.PerformClick(), signIn("demo"))
        Assert.True(Pump(Function() frm.sslblProgress.Text = "Completed!", 20))
        Assert.Equal("CPC/Click data fetch complete", frm.sslblCurrentWork.Text)
        Assert.Equal("coffee beans 1.21 62;garden tools 0.71 19", Rows(frm, "clmKeyword", "clmCPC", "clmClicks"))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub SandboxCrawlEndsOnlyAfterTheLookup()
        AdWord_Analyzer.My.MySettings.Default.GoogleAdCount = False
        AdWord_Analyzer.My.MySettings.Default.MSNAdCount = False
        Dim crawler As New GoogleSandboxCrawler("herbs", "demo@example.com", "demo")
        Dim finished As Boolean = False
        AddHandler crawler.Finished, Sub(sender, isStop) finished = True
        ' The sandbox's own events, as its browser (no engine here) raises them: a keyword, then the end.
        Run(GetType(GoogleSandboxCrawler), crawler, "m_googleSandbox_OnKeywordsFounds", New KeywordSuggestion With {.Keyword = "herbs"})
        Assert.False(Pump(Function() finished, 2))
        Run(GetType(GoogleSandboxCrawler), crawler, "Sandbox_OnLookupSuccessful", New List(Of KeywordSuggestion))
        Assert.True(Pump(Function() finished, 5))
    End Sub

    <Fact>
    Public Sub WordTrackerCollectsSuggestionsAndRaisesWhenUsedUp()
        Dim page As New WordTrackerSuggestPage("coffee beans", "demo@example.com", "demo")
        Assert.Equal("coffee beans 24000;green coffee beans 6000;buy coffee beans 3600;coffee beans online 2400;organic coffee beans 1200",
                     String.Join(";", page.SuggestedKeywords.Select(Function(k) k.Keyword & " " & k.SearchCount)))
        ' The stand-in gives a session five pages; each crawl of this seed takes one.
        Assert.Throws(Of WordtrackerException)(Sub()
                                                   For i As Integer = 1 To 5
                                                       page.Crawl()
                                                   Next
                                               End Sub)
    End Sub

End Class
