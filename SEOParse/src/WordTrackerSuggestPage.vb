Imports System.Windows.Forms
Imports SEOParse.Evsarex
''' <summary>
''' Collects keyword suggestions from the Wordtracker keyword pages. The constructor logs in and
''' crawls right away, so creating an instance does network I/O and can throw.
''' </summary>
Public Class WordTrackerSuggestPage
    Dim web As New WordTrackerWebClient()
    Private m_OriginalKeyword As String
    Private m_OriginalKeywordFound As Boolean
    Private m_OriginalKeywordSearches As Long
    Private m_DataCenter As String
    Private m_DataDate As String
    Private m_SuggestedKeywords As New List(Of KeywordSuggestion)
    Private m_ParseErrorDetails As String
    Private m_continue As Boolean = True

    Public Property ContinueCrawl As Boolean
        Get
            Return m_continue
        End Get
        Set(value As Boolean)
            m_continue = value
        End Set
    End Property

    Public Property OriginalKeyword() As String
        Get
            Return m_OriginalKeyword
        End Get
        Set(ByVal value As String)
            m_OriginalKeyword = value
        End Set
    End Property
    Public ReadOnly Property SuggestedKeywords() As List(Of KeywordSuggestion)
        Get
            Return m_SuggestedKeywords
        End Get
    End Property
    Public Property OriginalKeywordFound() As Boolean
        Get
            Return m_OriginalKeywordFound
        End Get
        Set(ByVal Value As Boolean)
            m_OriginalKeywordFound = Value
        End Set
    End Property
    Public Property OriginalKeywordSearches() As Long
        Get
            Return m_OriginalKeywordSearches
        End Get
        Set(ByVal Value As Long)
            m_OriginalKeywordSearches = Value
        End Set
    End Property
    Public Property DataCenter() As String
        Get
            Return m_DataCenter
        End Get
        Set(ByVal value As String)
            m_DataCenter = value
        End Set
    End Property
    Public Property DataDate() As String
        Get
            Return m_DataDate
        End Get
        Set(ByVal value As String)
            m_DataDate = value
        End Set
    End Property
    Public ReadOnly Property ParseErrorDetails() As String
        Get
            Return m_ParseErrorDetails
        End Get
    End Property
    ''' <summary>
    ''' Returns the total number of suggestions collected so far across all pages, or -1 when the
    ''' page lacks "searches". sHost is stored as each suggestion's DataCenter.
    ''' </summary>
    Private Function ParseFromHTML(ByVal sHTML As String, Optional ByVal sHost As String = "www.overture.com") As Integer
        Dim I As Long = InStr(1, sHTML, "searches", CompareMethod.Text)
        If I < 1 Then
            m_ParseErrorDetails = "Page data does not appear to be contain wordtracker suggestion data! - total searches</td> not found in HTML"
            ErrorLog()
            Return -1
        End If

        Dim sTableData As String
        'This trim needs to be here to get rid of unwantd extended characters at the beging of the html file.
        Me.OriginalKeyword = Trim(StringFromTo(sHTML, "<input class=""text inline"" id=""seed"" name=""seed"" type=""text"" value=""", """ />", False, False))

        ''cut the table out of the page
        sTableData = StringFromTo(sHTML, "<table class='results'>", "</table>", False, False)

        Dim sKeywordArr() As String

        ' Segments 0 and 1 are skipped by the loop below.
        sKeywordArr = Split(sTableData, "<tr class", , CompareMethod.Text)

        Dim lSearches As Long
        Dim sKeyword As String
        Dim skm As KeywordSuggestion
        For I = 2 To UBound(sKeywordArr)

            If IsNumeric(StringFromTo(sKeywordArr(I), "<td class='s'>", "</td>", False, False)) Then
                ' The per-row count is multiplied by 30, so 120 becomes 3600.
                lSearches = StringFromTo(sKeywordArr(I), "<td class='s'>", "</td>", False, False)
                lSearches = lSearches * 30
            Else
                ' A row without a numeric count, such as a header row, is not a suggestion.
                Continue For
            End If


            ' Only the text after the anchor's ">" is kept. "&" and "-" become spaces and runs of
            ' spaces are collapsed, so "e-mail  tips" becomes "e mail tips".
            sKeyword = Trim(StringFromTo(sKeywordArr(I), "<td class='k'>", "</a>", False, False))
            sKeyword = sKeyword.Substring(sKeyword.IndexOf(">") + 1)
            sKeyword = Replace(sKeyword, "&", " ")
            sKeyword = Replace(sKeyword, "-", " ")

            While (InStr(1, sKeyword, "  ", CompareMethod.Text) >= 1)
                sKeyword = Replace(sKeyword, "  ", " ")
            End While

            skm = New KeywordSuggestion
            skm.Keyword = sKeyword
            skm.SearchCount = lSearches
            skm.DataCenter = sHost
            skm.DataDate = Now

            If Not m_SuggestedKeywords.Contains(skm) Then
                m_SuggestedKeywords.Add(skm)
            End If

            ' A case-insensitive, trimmed match with the seed keyword records that keyword's
            ' search count.
            If LCase(Trim(sKeyword)) = LCase(Trim(m_OriginalKeyword)) Then
                m_OriginalKeywordFound = True
                m_OriginalKeywordSearches = lSearches
            End If
        Next I
        m_ParseErrorDetails = ""

        If Not m_OriginalKeywordFound Then
            'keywordtracker does not similar keywords as closely as wordtracker does. In some cases the exact term searched on is not even an autosuggest result in wordtracker.
            Debug.Print("Term Not Found: " & OriginalKeyword)
        End If
        Return Me.SuggestedKeywords.Count
    End Function
    ''' <summary>
    ''' Puts the prefix before the error text, which a pending Err's description replaces first.
    ''' </summary>
    Private Sub ErrorLog()

        Debug.Print("WordTrackerSuggestionResultPage Parse Error: " & m_ParseErrorDetails)
        If Err.Number > 0 Then
            m_ParseErrorDetails = Err.Description
        End If
        m_ParseErrorDetails = "WordTracker ParseFromHTML Error -> " & m_ParseErrorDetails

    End Sub
    Public Sub New(sKeyword As String, username As String, password As String)
        OriginalKeyword = sKeyword
        m_SuggestedKeywords = New List(Of KeywordSuggestion)

        web = New WordTrackerWebClient
        web.WordTrackerLogin(username, password)
        Crawl()
    End Sub
    ''' <summary>
    ''' Fetches pages 1 to 10, with the seed escaped for the URL. Crawling stops when a page adds
    ''' fewer than 10 suggestions or parsing returns -1. DoEvents lets UI events run between
    ''' downloads.
    ''' </summary>
    Public Sub Crawl()
        Dim sHTML As String
        Dim url As String

        Dim I = 1
        Do
            Application.DoEvents()
            'GET /searches/internet+marketing?adult=0&page=2 HTTP/1.1

            url = "http://freekeywords.wordtracker.com/searches/" & Uri.EscapeDataString(Me.OriginalKeyword) & "?adult=1&page=" & I
            sHTML = web.DownloadString(url)

            Application.DoEvents()

            'if the download string contains the following then we know we arent logged in anymore.
            If sHTML.Contains("You've used up all of your free searches") Then
                Throw New WordtrackerException("You have used up your free Wordtracker searches for the day.")
            End If
            Dim iBefore As Integer = Me.SuggestedKeywords.Count
            If ParseFromHTML(sHTML) - iBefore < 10 Then Exit Do
            I = I + 1
        Loop While (I <= 10)
    End Sub

End Class
