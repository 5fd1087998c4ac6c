''' <summary>
''' Drives the embedded browser wbSandbox through the Google home page, sign-in and the AdWords
''' Keyword Tool search, then scrapes the result pages for keyword suggestions. m_Step tracks the
''' stage: 1 while loading the home page, 2 once the tool is opened, and 3 after the search is
''' submitted. wbSandbox_DocumentComplete reacts to each loaded page. Three one-shot timers give
''' pages time to render: tmrLoggedIn checks sign-in, tmrRetryKeyword retries filling the keyword
''' box, and tmrPage scrapes rows and clicks to the next page. Progress and results are reported
''' only through events. StartLookup must be called to begin, and m_Stop, set by StopLookup, makes
''' each handler return early.
''' </summary>
Public Class bpcGoogleSandbox

    'Property Variables - Exposed to the Public

    Public Property UserName() As String
        Get
            Return m_UserName
        End Get

        Set(ByVal value As String)
            m_UserName = value
        End Set
    End Property

    Public Property Keyword() As String
        Get
            Return m_Keyword
        End Get
        Set(ByVal value As String)
            m_Keyword = value
        End Set
    End Property
    Public Property UseLegacy() As Boolean
        Get
            Return m_UseLegacy
        End Get
        Set(ByVal value As Boolean)
            m_UseLegacy = value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return m_Password
        End Get
        Set(ByVal value As String)
            m_Password = value
        End Set
    End Property


    'Variables (Private)
    Private bLoggedIn As Boolean
    ''' <summary>
    ''' Count of result pages scanned so far; it is compared with 1 and 16 in tmrPage_Elapsed.
    ''' </summary>
    Private m_Page As Integer
    Private m_Stop As Boolean
    ''' <summary>
    ''' First keyword of the previous scanned page, used to tell whether the next page has replaced
    ''' it yet.
    ''' </summary>
    Private m_LastFirstKeyword As String
    Private m_KeywordRetries As Integer
    Private m_PageRetries As Integer
    ''' <summary>
    ''' 1 while loading the home page, 2 once the Keyword Tool is opened, 3 after the search is
    ''' submitted.
    ''' </summary>
    Private m_Step As Byte
    ''' <summary>
    ''' Accumulates every accepted suggestion. This same list instance is passed to
    ''' OnLookupSuccessful.
    ''' </summary>
    Private m_Results As List(Of KeywordSuggestion)

    'Events
    Public Event OnLookupError(ByVal sErrorText As String)
    Public Event OnLookupSuccessful(ByVal Results As List(Of KeywordSuggestion))
    Public Event OnLookupStatusUpdate(ByVal sStatusText As String)
    ''' <summary>
    ''' Raised once for each keyword accepted from a result row, as soon as it is added.
    ''' </summary>
    Public Event OnKeywordsFounds(ByVal Results As KeywordSuggestion)
    Public Event OnPageScan(ByVal PageNumber As Integer)

    Private m_UserName As String
    Private m_Password As String
    Private m_UseLegacy As Boolean
    Private m_Keyword As String


    Public Sub New(ByVal keyword As String, ByVal userName As String, ByVal password As String)
        MyBase.New()

        'This call is required by the designer.
        InitializeComponent()

        'Configure Our Timers
        tmrLoggedIn.Enabled = False
        ' Intervals are in milliseconds: sign-in is checked 10 s after the home page loads, result
        ' pages are scanned 7 s apart, and keyword box retries run 1 s apart.
        tmrLoggedIn.Interval = 10000
        tmrPage.Enabled = False
        tmrPage.Interval = 7000
        tmrRetryKeyword.Enabled = False
        tmrRetryKeyword.Interval = 1000

        'Assign Our Properties.
        m_Keyword = keyword
        m_UserName = userName
        m_Password = password
    End Sub

    ''' <summary>
    ''' Resets results, page count and retries, last first keyword, sign-in state and the stop flag,
    ''' then starts step 1 by loading the home page.
    ''' </summary>
    Public Sub StartLookup()
        m_Results = New List(Of KeywordSuggestion)
        m_Page = 0
        m_PageRetries = 0
        m_LastFirstKeyword = Nothing
        bLoggedIn = False
        m_Stop = False
        m_Step = 1 'We are starting the Sandbox Process

        RaiseEvent OnLookupStatusUpdate("Navigating to Google Home Page")
        ' Step 1 continues in wbSandbox_DocumentComplete when this page finishes loading.
        wbSandbox.Navigate("http://www.google.com/")
    End Sub

    ''' <summary>
    ''' Only tmrPage is disabled here. The other timers and the DocumentCompleted handler see m_Stop
    ''' on their next run and return.
    ''' </summary>
    Public Sub StopLookup()
        m_Stop = True
        tmrPage.Enabled = False
    End Sub

    ''' <summary>
    ''' Each timer here is one-shot: it disables itself first and is re-enabled only by code that
    ''' wants another run.
    ''' </summary>
    Private Sub tmrLoggedIn_Elapsed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLoggedIn.Tick
        tmrLoggedIn.Enabled = False
        If m_Stop Then Exit Sub
        If bLoggedIn Then
            GotoSandboxURL()
        Else
            RaiseEvent OnLookupStatusUpdate("Attempting to Login...")
            Diagnostics.Debug.Print(wbSandbox.Url.ToString())
            ' InStr returning more than 1 requires the marker to start after the first character
            ' of the body. The sign-out link plus the text "Customer" is taken as signed in.
            If InStr(1, wbSandbox.Document.Body.InnerHtml, "Sign out</a>", CompareMethod.Text) > 1 And InStr(1, wbSandbox.Document.Body.InnerHtml, "Customer", CompareMethod.Text) > 1 Then
                RaiseEvent OnLookupStatusUpdate("User is Logged In!")
                bLoggedIn = True
                tmrLoggedIn.Enabled = False
                GotoSandboxURL()
            ElseIf InStr(1, wbSandbox.Document.Body.InnerHtml, "Sign out </a>", CompareMethod.Text) > 1 Then
                RaiseEvent OnLookupStatusUpdate("User is Logged In!")
                bLoggedIn = True
                tmrLoggedIn.Enabled = False
                GotoSandboxURL()
            Else
                ' The timer is not re-armed here, so the page that follows the login is handled by
                ' wbSandbox_DocumentComplete.
                AttemptLogin(wbSandbox.Document)
            End If
        End If
    End Sub

    Private Sub tmrPage_Elapsed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPage.Tick
        tmrPage.Enabled = False
        If m_Stop Then Exit Sub

        Dim D As HtmlDocument = wbSandbox.Document

        ' Splitting on the row id marker leaves the text before the first row in element 0.
        ' UBound(results) therefore equals the number of rows, and the loop starts at 1.
        Dim results As String() = Split(D.Body.InnerHtml, "<TR id=ideas-table.row", -1, CompareMethod.Binary)
        Dim theKeyword As String
        For i As Integer = 1 To UBound(results)
            ' The keyword is the text between the details marker and the next closing anchor, with
            ' tags then removed.
            theKeyword = Evsarex.StringFromTo(results(i), "aw-ti-resultsPanel-details>", "</A", False, False)
            theKeyword = StripHTMLTags(theKeyword)

            ' A first keyword equal to the last scan's first keyword means the next page has not
            ' loaded yet, so the scan is retried later without counting a page; the run fails after
            ' 15 retries, as for the keyword box.
            If i = 1 Then
                If theKeyword = m_LastFirstKeyword Then
                    m_PageRetries += 1
                    If m_PageRetries > 15 Then
                        RaiseEvent OnLookupError("Next Page Error - the next page did not load.")
                        Exit Sub
                    End If
                    'We have not gone to the next page yet, lets re-enable the timer.
                    tmrPage.Enabled = True
                    Exit Sub
                Else
                    'We have gone to the next page, set the keyword as now processed.
                    m_PageRetries = 0
                    m_LastFirstKeyword = theKeyword
                End If

            End If

            Dim nKeyword As New KeywordSuggestion
            ' Rows whose keyword is two characters or fewer are skipped and do not count toward
            ' the 500-result limit.
            If Len(theKeyword) > 2 Then
                nKeyword.Keyword = theKeyword
                Dim theCount As String = Evsarex.StringFromTo(results(i), "<TD class=""aw-td body-td aw-table-body-numericCell"" align=right>", "<", False, False)
                ' Thousands separators are removed before parsing, so "1,234" becomes 1234. Empty
                ' or non-numeric text stores -1 as the search count.
                theCount = theCount.Replace(",", "")

                If Not Long.TryParse(theCount, nKeyword.SearchCount) Then
                    nKeyword.SearchCount = -1
                End If

                m_Results.Add(nKeyword)
                RaiseEvent OnKeywordsFounds(nKeyword)
            End If
        Next

        'Page Completed, lets move on. 
        m_Page += 1
        RaiseEvent OnLookupStatusUpdate("Scanning Page " & m_Page & "...")
        RaiseEvent OnPageScan(m_Page)

        If UBound(results) = 0 And m_Page = 1 Then
            'Error, no Results on First Page.
            RaiseEvent OnLookupError("No results returned, or page failed to load. Try again later.")
        End If

        ' Scanning ends when a page had fewer than 50 rows, 16 pages have been scanned, or 500
        ' results are collected. Otherwise the next-page control is clicked and the scan repeats 7
        ' s later.
        If UBound(results) < 50 Or m_Page = 16 Or m_Results.Count > 499 Then
            'We can assume thats all the results we have
            RaiseEvent OnLookupSuccessful(m_Results)
        Else
            'Time to click on the next page Link
            If ClickDIV(D, "gwt-debug-aw-paging-next") Then
                tmrPage.Enabled = True

            Else
                'Error
                RaiseEvent OnLookupError("Next Page Error...")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Arrives here with m_KeywordRetries set to 1 by the first failed attempt. The run fails when
    ''' the count passes 15, that is, after 15 timed retries.
    ''' </summary>
    Private Sub tmrRetryKeyword_Elapsed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRetryKeyword.Tick
        tmrRetryKeyword.Enabled = False
        If m_Stop Then Exit Sub
        If Not FillTextArea(wbSandbox.Document, "gwt-debug-searchInput-keywordTextbox", m_Keyword) Then
            m_KeywordRetries += 1
            If m_KeywordRetries > 15 Then
                RaiseEvent OnLookupError("Unable to submit sandbox query - keyword box unavailable.")
            Else
                tmrRetryKeyword.Enabled = True
            End If
        Else
            'Lets Click the Search Button
            If Not ClickButtonById(wbSandbox.Document, "gwt-debug-searchPanel-searchButton") Then
                'Search Button not found.
                RaiseEvent OnLookupError("Unable to submit sandbox query - seach button unavailable.")
            Else
                'Done, lets update the steps.
                m_Step = 3
                tmrPage.Enabled = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' m_Step is set to 2 before navigating, so the page that loads is handled as a post-home-page
    ''' step.
    ''' </summary>
    Private Sub GotoSandboxURL()
        Dim sboxURL As String = "https://adwords.google.com/select/KeywordTool"
        If m_UseLegacy Then
            sboxURL += "?forceLegacy=true"
        End If
        m_Step = 2
        RaiseEvent OnLookupStatusUpdate("Opening " & sboxURL)
        wbSandbox.Navigate(sboxURL)
    End Sub

    ''' <summary>
    ''' Each finished page load, including frames, arrives here, and the current m_Step and the URL
    ''' decide what to do.
    ''' </summary>
    Private Sub wbSandbox_DocumentComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wbSandbox.DocumentCompleted

        Dim sboxURL As String = e.Url.ToString()

        ' Very short URLs are ignored; "about:blank", at 11 characters, falls below the
        ' 15-character limit.
        If Len(sboxURL) < 15 Then Exit Sub 'This is too small...
        If m_Stop Then Exit Sub 'Quit if stopped is true

        Diagnostics.Debug.Print("Arrived at URL: " & sboxURL)

        If m_Step = 1 Then
            ' Lets Check to See if we Arrived at the Google Homepage
            If InStr(1, sboxURL, "http://www.google", CompareMethod.Binary) > 0 Then
                ' The tool is opened at once, and tmrLoggedIn checks 10 s later whether the
                ' browser is signed in.
                tmrLoggedIn.Enabled = True
                GotoSandboxURL()
            Else
                RaiseEvent OnLookupError("Unexpected URL Error - Stage: " & m_Step & " : " & sboxURL)
            End If
        ElseIf m_Step > 1 Then
            'Prepare Our document variable.
            Dim D As HtmlDocument

            'Wait up to 10 Seconds for the document to be ready.
            Dim dTime As DateTime = DateTime.Now
            ' These waits pump messages with DoEvents, so timer ticks and further
            ' DocumentCompleted events can run during them, up to 10 s each.
            Do While wbSandbox.Document Is Nothing And (DateTime.Now - dTime).TotalSeconds < 10
                Application.DoEvents()
            Loop

            D = wbSandbox.Document
            dTime = DateTime.Now

            'Wait up to 10 Seconds for the document to be ready.
            Do While D.Body Is Nothing And (DateTime.Now - dTime).TotalSeconds < 10
                Application.DoEvents()
            Loop

            ' These checks are separate Ifs rather than ElseIfs, so one page matching several of
            ' them raises the status and navigates to the tool once per match.
            If Not bLoggedIn Then
                ' Like matches any URL containing "cues" followed later by "cache".
                If sboxURL Like "*cues*cache*" Then
                    RaiseEvent OnLookupStatusUpdate("User is Logged In!")
                    bLoggedIn = True
                    tmrLoggedIn.Enabled = False
                    Me.GotoSandboxURL()
                End If
                If InStr(1, D.Body.InnerHtml, "Sign out</a>", CompareMethod.Text) > 1 And InStr(1, D.Body.InnerHtml, "Customer", CompareMethod.Text) > 1 Then
                    RaiseEvent OnLookupStatusUpdate("User is Logged In!")
                    bLoggedIn = True
                    tmrLoggedIn.Enabled = False
                    Me.GotoSandboxURL()
                End If
                If InStr(1, D.Body.InnerHtml, "Sign out</a>", CompareMethod.Text) > 1 Then
                    RaiseEvent OnLookupStatusUpdate("User is Logged In!")
                    bLoggedIn = True
                    tmrLoggedIn.Enabled = False
                    Me.GotoSandboxURL()
                End If

                ' "incorrect email" in the page ends the run and stops the pending sign-in check.
                If InStr(1, D.Body.InnerHtml, "incorrect email", CompareMethod.Text) > 1 Then
                    RaiseEvent OnLookupError("Google Login Failed!  Please check your Google Login information and try again!")
                    tmrLoggedIn.Enabled = False
                    Exit Sub
                End If
            End If

            'Lets make sure we are not looking at the cache file
            If InStr(1, sboxURL, "cache.html", CompareMethod.Text) Then Exit Sub

            ' The search is submitted only when all three hold: stage 2, signed in, and a URL
            ' containing Targeting/Explorer. If the keyword box is not ready yet, the 1 s retry
            ' timer takes over.
            If m_Step = 2 And bLoggedIn And InStr(1, sboxURL, "Targeting/Explorer", CompareMethod.Text) Then

                If Not FillTextArea(D, "gwt-debug-searchInput-keywordTextbox", m_Keyword) Then
                    m_KeywordRetries = 1
                    tmrRetryKeyword.Enabled = True
                    Exit Sub
                Else
                    'Lets Click the Search Button
                    If Not ClickDIV(D, "gwt-debug-searchPanel-searchButton") Then
                        'Search Button not found
                        RaiseEvent OnLookupError("Unable to submit sandbox query - seach button unavailable.")
                        Exit Sub
                    Else
                        m_Step = 3
                        tmrPage.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the Email and Passwd fields and clicks signIn, stopping at the first missing element
    ''' with an error. The resulting page is handled by wbSandbox_DocumentComplete.
    ''' </summary>
    Private Sub AttemptLogin(ByVal D As HtmlDocument)
        If Not FillTextBox(D, "Email", m_UserName) Then
            RaiseEvent OnLookupError("Unable to Login - User box not found!")
            Exit Sub
        End If
        If Not FillTextBox(D, "Passwd", m_Password) Then
            RaiseEvent OnLookupError("Unable to Login - Password box not found!")
            Exit Sub
        End If

        RaiseEvent OnLookupStatusUpdate("Submitting Login Request...")
        If Not ClickButton(D, "signIn") Then
            RaiseEvent OnLookupError("Unable to Login - Login button not found...")
        End If

    End Sub

    Private Sub bpcGoogleSandbox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
