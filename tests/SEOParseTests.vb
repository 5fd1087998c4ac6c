Imports SEOParse

''' <summary>
''' Parsing of saved Google and Bing result pages written in the markup the parsers read.
''' </summary>
Public Class SEOParseTests
    ''' <summary>
    ''' One sponsored ad as both Google passes read it: adurl= up to a space, the title before
    ''' "&lt;/a&gt;", two lines split by &lt;br&gt; and the display URL in &lt;cite&gt;.
    ''' </summary>
    Private Function GAd(ByVal n As String) As String
        Return "<li><h3><a href=/aclk?adurl=http://" & n & ".example/ id=""p" & n & """>Ad " & n & "</a></h3>Line one " & n & "<br>Line two " & n & "<br><cite>" & n & ".example</cite></li>"
    End Function

    Private Function GPage(ByVal ads As String) As String
        ' The test expects the search term from the title before " - Google Search", the total
        ' from "About 1,230 results" and the starting result from "Results <b>11</b>"; ads are
        ' placed before the organic list.
        Return "<html><title>blue widgets - Google Search</title><div>About 1,230 results</div>Results <b>11</b>" & ads &
            "<ol><li class=g><h3 class=r><a href=""http://r1.example/"">Result One</a></h3><div class=""s"">Text one<br><cite>r1.example</cite></div></li>" &
            "<li class=g><h3 class=r><a href=""http://r2.example/"">Result Two</a></h3><div class=""s"">Text two<br><cite>r2.example</cite></div></li></ol><input type=hidden name=q></html>"
    End Function

    Private Function Ads(ByVal p As SearchEnginePage) As String
        ' Each ad becomes "position title|line1|line2|url", and ads are joined by semicolons.
        Return String.Join(";", p.AdWords.Select(Function(a) a.Position & " " & a.Title & "|" & a.TextLine1 & "|" & a.TextLine2 & "|" & a.URLLine))
    End Function

    Private Function Results(ByVal p As SearchEnginePage) As String
        Return String.Join(";", p.Results.Select(Function(r) r.Position & " " & r.Title & "|" & r.URL))
    End Function

    <Fact>
    Public Sub GoogleReadsTermTotalStartAdsAndResults()
        Dim p As New GoogleSearchPage
        ' With 3 passed in, the two ads are numbered 4 and 5, while organic results are numbered
        ' from the starting result, 11 and 12.
        Assert.True(p.ParseFromHTML(GPage("<h2>Sponsored Links</h2><ol>" & GAd("a") & GAd("b") & "</ol>"), 3))
        Assert.Equal("blue widgets", p.SearchTerm)
        Assert.Equal(1230.0, p.TotalResults)
        Assert.Equal(11.0, p.StartingResult)
        Assert.Equal("4 Ad a|Line one a|Line two a|a.example;5 Ad b|Line one b|Line two b|b.example", Ads(p))
        ' The destination is the adurl= value up to the space before id=.
        Assert.Equal("http://a.example/", p.AdWords(0).DestinationURL)
        Assert.Equal("11 Result One|http://r1.example/;12 Result Two|http://r2.example/", Results(p))
    End Sub

    <Fact>
    Public Sub GoogleFirstSponsoredPassGivesOnePageAdPerAd()
        Dim p As New GoogleSearchPage
        ' The heading has a colon and no closing h2, the form the first pass reads; with 0 passed
        ' in, its page ads are numbered 1 and 2.
        Assert.True(p.ParseFromHTML(GPage("<h2>Sponsored Links:<ol>" & GAd("a") & GAd("b") & "</ol>"), 0))
        Assert.Equal("1 Ad a http://a.example/;2 Ad b http://b.example/",
                     String.Join(";", p.PageAds.Select(Function(a) a.Position & " " & a.Title & " " & a.DestinationURL)))
    End Sub

    <Fact>
    Public Sub GoogleWeatherBlockAloneGivesOneResult()
        Dim p As New GoogleSearchPage
        ' A result item holding a Weather block and no linked h3 is expected to give one result
        ' with fixed text.
        Assert.True(p.ParseFromHTML("<html><title>paris weather - Google Search</title><div>About 1,230 results</div>" &
            "<ol><li class=g><b>Weather</b> for Paris<table><tr><td>12C</td></tr></table></li></ol><input type=hidden name=q></html>", 0))
        Assert.Equal("1 Local Weather Report|N/A", Results(p))
    End Sub

    <Fact>
    Public Sub MSNReadsTermTotalStartAdsAndResults()
        Dim ad As String = "<li><h3><a href=""http://{0}.example/"" onmousedown=""return si_T(this)"">Ad {0}</a></h3><p>Line one {0}</p><cite>{0}.example</cite></li>"
        ' Each organic item holds a nested list with a date, inside the results div that ends
        ' before the page footer.
        Dim res As String = "<li><h3><a href=""http://{0}.example/"">Result {0}</a></h3><p>Text {0}</p><ul><li>1/2/2009</li></ul></li>"
        Dim p As New MSNSearchPage
        ' The count span "11-20 of 1,230 results" is expected to give a starting result of 11 and
        ' a total of 1,230.
        Assert.True(p.ParseFromHTML("<html><title>blue widgets - Bing</title><span id=""count"">11-20 of 1,230 results</span>" &
            "<div class=""sb_adsN""><h2>Sponsored sites</h2><ul>" & String.Format(ad, "a") & String.Format(ad, "b") & "</ul>See your message here</div>" &
            "<div id=""results""><ul>" & String.Format(res, "r1") & String.Format(res, "r2") & "</ul></div><div id=""page_footer""></div></html>", 3))
        Assert.Equal("blue widgets", p.SearchTerm)
        Assert.Equal(1230.0, p.TotalResults)
        Assert.Equal(11.0, p.StartingResult)
        ' Bing ads carry one text line, so TextLine2 is empty, seen as "||".
        Assert.Equal("4 Ad a|Line one a||a.example;5 Ad b|Line one b||b.example", Ads(p))
        Assert.Equal("11 Result r1|http://r1.example/;12 Result r2|http://r2.example/", Results(p))
    End Sub

    <Fact>
    Public Sub NoResultsPagesGiveZeroWithoutAdsOrResults()
        Dim pages As New Dictionary(Of SearchEnginePage, String) From {
            {New GoogleSearchPage, "<html><title>zzqx - Google Search</title>Your search - zzqx - did not match any documents.</html>"},
            {New MSNSearchPage, "<html><title>zzqx - Bing</title>We did not find any results for zzqx.</html>"}}
        For Each kv In pages
            ' A page saying nothing matched still parses: the term is read, the total is 0 and
            ' both lists are empty.
            Assert.True(kv.Key.ParseFromHTML(kv.Value, 0))
            Assert.Equal("zzqx", kv.Key.SearchTerm)
            Assert.Equal(0.0, kv.Key.TotalResults)
            Assert.Empty(kv.Key.AdWords)
            Assert.Empty(kv.Key.Results)
        Next
    End Sub

    <Fact>
    Public Sub UnreadableTitleOrTotalFails()
        Dim g As New GoogleSearchPage
        ' Without a title, Google parsing fails and names the title in ParseErrorDetails.
        Assert.False(g.ParseFromHTML("<html><div>About 5 results</div></html>", 0))
        Assert.Equal("Unable to Parse <title> tag for search term!", g.ParseErrorDetails)
        Dim m As New MSNSearchPage
        ' A count with no number in it fails the Bing parse and names the total in
        ' ParseErrorDetails.
        Assert.False(m.ParseFromHTML("<html><title>blue - Bing</title><span id=""count"">1-10 of many results</span></html>", 0))
        Assert.Equal("Unable to Parse Total Results Count!", m.ParseErrorDetails)
    End Sub

    <Fact>
    Public Sub StringFromToMissingMarkerAndIncludeFromText()
        ' A missing start or end marker gives an empty string.
        Assert.Equal("", CStr(StringFromTo("x<b>hi</b>", "<i>", "</b>")))
        Assert.Equal("", CStr(StringFromTo("x<b>hi</b>", "<b>", "</i>")))
        ' The marker match ignores case, and True returns the start marker as found in the text,
        ' "<B>", with what follows.
        Assert.Equal("<B>hi", CStr(StringFromTo("x<B>hi</b>", "<b>", "</b>", True)))
        Assert.Equal("hi", CStr(StringFromTo("x<b>hi</b>", "<b>", "</b>", False)))
        ' The first end marker after the start is used, so the empty text between "<b>" and the
        ' first "</b>" is returned.
        Assert.Equal("", CStr(StringFromTo("x<b></b>y</b>", "<b>", "</b>", False)))
    End Sub
End Class
