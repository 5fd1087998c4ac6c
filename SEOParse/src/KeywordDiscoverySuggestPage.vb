' A dialog that gets keyword suggestions from the keyworddiscovery.com search page through an
' embedded browser, with a captcha solved by the user. The constructor stores the keyword and
' starts loading the search page, and each completed load of that exact URL is handled in
' wb_DocumentCompleted. If the page shows a captcha image, the image is downloaded and displayed,
' and btnContinue sends the typed code with the keyword. Once a load has no captcha, the page's
' table is parsed into SuggestedKeywords and the dialog closes with OK, after which the caller
' reads the list.
Imports System.IO

Public Class KeywordDiscoverySuggestPage

    Dim web As New BPWebClient
    Private m_OriginalKeyword As String
    Private m_OriginalKeywordFound As Boolean
    Private m_OriginalKeywordSearches As Long
    Private m_DataCenter As String
    Private m_DataDate As String
    ''' <summary>
    ''' Holds suggestions parsed from the results table; ParseFromHTML appends to it, and the
    ''' constructor replaces it with an empty list.
    ''' </summary>
    Private m_SuggestedKeywords As New List(Of KeywordSuggestion)
    Private m_ParseErrorDetails As String
    Private m_continue As Boolean = True
    Property ContinueCrawl() As Boolean
        Get
            Return m_continue
        End Get
        Set(ByVal Value As Boolean)
            m_continue = Value
        End Set
    End Property

    Property OriginalKeyword() As String
        Get
            Return m_OriginalKeyword
        End Get
        Set(ByVal Value As String)
            m_OriginalKeyword = Value
        End Set
    End Property

    ReadOnly Property SuggestedKeywords() As List(Of KeywordSuggestion)
        Get
            Return m_SuggestedKeywords
        End Get
    End Property
    Property OriginalKeywordFound() As Boolean
        Get
            Return m_OriginalKeywordFound
        End Get
        Set(ByVal Value As Boolean)
            m_OriginalKeywordFound = Value
        End Set
    End Property
    Property OriginalKeywordSearches() As Long
        Get
            Return m_OriginalKeywordSearches
        End Get
        Set(ByVal Value As Long)
            m_OriginalKeywordSearches = Value
        End Set
    End Property
    Property DataCenter() As String
        Get
            Return m_DataCenter
        End Get
        Set(ByVal Value As String)
            m_DataCenter = Value
        End Set
    End Property
    Property DataDate() As String
        Get
            Return m_DataDate
        End Get
        Set(ByVal Value As String)
            m_DataDate = Value
        End Set
    End Property
    ReadOnly Property ParseErrorDetails() As String
        Get
            Return m_ParseErrorDetails
        End Get
    End Property
    ''' <summary>
    ''' Always returns True and never reads sHost. The table is the text after "Search
    ''' Term&lt;/td&gt;" up to the next "&lt;/table&gt;", matched without regard to case; if either
    ''' marker is missing the table is empty, the split yields one piece, and nothing is added.
    ''' </summary>
    Private Function ParseFromHTML(ByVal sHTML As String, Optional ByVal sHost As String = "www.overture.com") As Boolean

        Dim sKeyword As String
        Dim iSearches As Long
        Dim sTableData As String = Evsarex.StringFromTo(sHTML, "Search Term</td>", "</table>", False)
        Dim rows() As String = sTableData.Split(New String() {"<tr"}, StringSplitOptions.None)
        ' Starts at 1 because the first piece is whatever comes before the first "<tr" and holds
        ' no row.
        For index As Integer = 1 To rows.Length - 1
            ' The keyword is the link text after "slist1>"; it is empty if the row has no such
            ' link.
            sKeyword = Evsarex.StringFromTo(rows(index), "slist1>", "</a>", False)
            ' Commas are dropped, so "12,100" reads as 12100; a row without a readable count in its
            ' right-aligned cell is not a suggestion.
            If Not Long.TryParse(Replace(Evsarex.StringFromTo(rows(index), "right>", "</td>", False), ",", ""), iSearches) Then Continue For
            Dim suggestion As New KeywordSuggestion
            With suggestion
                .DataCenter = "www.keyworddiscovery.com"
                .DataDate = DateTime.Now
                .Keyword = sKeyword
                ' The stored count is the parsed count times a fixed 2158, so 12100 becomes
                ' 26111800; DataDate is the time of parsing, not a date taken from the page.
                .SearchCount = iSearches * 2158
            End With
            m_SuggestedKeywords.Add(suggestion)
        Next
        Return True
    End Function

    ''' <summary>
    ''' Prints the details held so far, then replaces them with a prefixed description from the
    ''' current Err object.
    ''' </summary>
    Private Sub ErrorLog()
        Debug.Print("KeywordDiscoverySuggestionResultPage Parse Error: " & m_ParseErrorDetails)
        If Err.Number > 0 Then
            m_ParseErrorDetails = Err.Description
        End If
        m_ParseErrorDetails = "KeywordDiscovery ParseFromHTML Error -> " & Err.Description
    End Sub
    Public Sub New(ByVal sKeyword As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        wb.Navigate("www.keyworddiscovery.com/search.html")
        m_OriginalKeyword = sKeyword
        m_SuggestedKeywords = New List(Of KeywordSuggestion)
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Loads whose AbsoluteUri differs from this exact string are ignored.
    ''' </summary>
    Private Sub wb_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wb.DocumentCompleted
        If e.Url.AbsoluteUri = "http://www.keyworddiscovery.com/search.html" Then
            Dim captchaPath As String = wb.Document.Body.InnerHtml
            captchaPath = Evsarex.StringFromTo(captchaPath, "/img/captcha/", ".png")
            If captchaPath <> "" Then
                Dim data() As Byte

                data = web.DownloadData("http://www.keyworddiscovery.com" & captchaPath & ".png")

                Using stream As New MemoryStream(data, 0, data.Length)
                    Dim newImage As Image
                    ' A copy, because an image read from a stream needs that stream while shown.
                    newImage = New Bitmap(Image.FromStream(stream))
                    imgCaptcha.Image = newImage
                    lblLoadingCaptcha.Visible = False
                    ' A new captcha after a wrong code brings the panel back for another try.
                    pnlCaptcha.Visible = True
                    lblLoading.Visible = False
                End Using
            Else
                ' A page without a captcha is taken as the results page; the parse result is not
                ' checked, and the dialog closes with OK even when no rows were parsed.
                ParseFromHTML(wb.DocumentText)
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the typed code and the original keyword into the page's security_code and query fields,
    ''' then submits search_form; the reply is handled by the next wb_DocumentCompleted.
    ''' </summary>
    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        FillTextBox(wb.Document, "security_code", txtCode.Text)
        FillTextBox(wb.Document, "query", m_OriginalKeyword)
        SubmitForm(wb.Document, "search_form")
        pnlCaptcha.Visible = False
        lblLoading.Visible = True
    End Sub

    Private Sub KeywordDiscoverySuggestPage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class

Public Class KeywordSuggestion
    Implements IEquatable(Of KeywordSuggestion)
#Region " Properties "
    Private m_keyword As String
    Private m_searchCount As Long
    Private m_dataDate As DateTime
    Private m_dataCenter As String
    Private m_competition As Long



    Property SearchCount() As Long
        Get
            Return m_searchCount
        End Get
        Set(ByVal Value As Long)
            m_searchCount = Value
        End Set
    End Property
    Property Competition() As Long
        Get
            Return m_competition
        End Get
        Set(ByVal Value As Long)
            m_competition = Value
        End Set
    End Property

    Property Keyword() As String
        Get
            Return m_keyword
        End Get
        Set(ByVal Value As String)
            m_keyword = Value
        End Set
    End Property
    Property DataCenter() As String
        Get
            Return m_dataCenter
        End Get
        Set(ByVal Value As String)
            m_dataCenter = Value
        End Set
    End Property
    Property DataDate() As DateTime
        Get
            Return m_dataDate
        End Get
        Set(ByVal Value As DateTime)
            m_dataDate = Value
        End Set
    End Property
    ''' <summary>
    ''' Compares Keyword only, so List.Contains and IndexOf treat suggestions with the same keyword
    ''' as equal, whatever their counts, dates or sources.
    ''' </summary>
    Public Function Equals(ByVal obj As KeywordSuggestion) As Boolean Implements IEquatable(Of KeywordSuggestion).Equals
        If Me.Keyword = obj.Keyword Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region
End Class
