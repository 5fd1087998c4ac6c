' Stand-in for the web hosts: the data file their answers are computed from.
Imports System.Globalization
Imports System.Text.RegularExpressions

''' <summary>
''' Rows of standin-data.txt, tab-separated under [pages] (URL, title, text, date), [ads] (title,
''' line 1, line 2, display URL, destination, bid words, bid) and [phrases] (phrase, monthly
''' searches). Lines starting with # are comments.
''' </summary>
Module StandInData
    Public Pages As New List(Of String())
    Public Ads As New List(Of String())
    Public Phrases As New List(Of String())

    Public Sub Load(ByVal file As String)
        Dim rows As List(Of String()) = Nothing
        For Each line As String In IO.File.ReadAllLines(file)
            If line.Trim() = "" OrElse line.StartsWith("#") Then Continue For
            Select Case line.Trim()
                Case "[pages]" : rows = Pages
                Case "[ads]" : rows = Ads
                Case "[phrases]" : rows = Phrases
                Case Else : rows.Add(line.Split(vbTab))
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Lower-case words of a text; quotes, "+" and other marks only separate them.
    ''' </summary>
    Public Function Words(ByVal text As String) As String()
        Return Regex.Split(text.ToLowerInvariant(), "[^\p{L}\p{N}]+").Where(Function(w) w <> "").ToArray()
    End Function

    Private Function HasAll(ByVal text As String, ByVal query() As String) As Boolean
        Dim have() As String = Words(text)
        Return query.Length > 0 AndAlso query.All(Function(w) have.Contains(w))
    End Function

    ''' <summary>
    ''' Pages whose title and text hold every word of the query, in file order.
    ''' </summary>
    Public Function MatchingPages(ByVal query() As String) As List(Of String())
        Return Pages.Where(Function(p) HasAll(p(1) & " " & p(2), query)).ToList()
    End Function

    ''' <summary>
    ''' Ads bidding on any word of the query, highest bid first.
    ''' </summary>
    Public Function BiddingAds(ByVal query() As String) As List(Of String())
        Return Ads.Where(Function(a) Words(a(5)).Intersect(query).Any()).OrderByDescending(Function(a) Bid(a)).ToList()
    End Function

    Public Function Bid(ByVal ad() As String) As Decimal
        Return Decimal.Parse(ad(6), CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Phrases holding every word of the query, most searched first.
    ''' </summary>
    Public Function MatchingPhrases(ByVal query() As String) As List(Of String())
        Return Phrases.Where(Function(p) HasAll(p(0), query)).OrderByDescending(Function(p) CLng(p(1))).ToList()
    End Function
End Module
