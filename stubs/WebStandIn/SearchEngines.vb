' Stand-in for the Google and Bing result pages, in the markup SEOParse's GoogleSearchPage and MSNSearchPage read.
Imports System.Globalization
Imports System.Text

''' <summary>
''' Builds a results page for the query q: the total is the number of matching pages, ten results
''' a page from start= (Google, 0-based) or first= (Bing, 1-based), and the ads bidding on the
''' query's words on the first page only.
''' </summary>
Module SearchEngines

    Public Function Google(ByVal req As Request) As String
        Dim q As String = req.Query("q").Trim()
        Dim found As List(Of String()) = MatchingPages(Words(q))
        Dim sb As New StringBuilder("<html><head><title>" & q & " - Google Search</title></head><body>")
        If found.Count = 0 Then
            Return sb.Append("<p>Your search - <b>" & q & "</b> - did not match any documents.</p></body></html>").ToString()
        End If
        Dim start As Integer = CInt(Val(req.Query("start")))
        Dim shown As List(Of String()) = found.Skip(start).Take(10).ToList()
        ' The "about" total printed here is the exact count of matching pages from the data file,
        ' whereas Google's own result count is an estimate.
        sb.AppendFormat("<div>About {0} results</div><p>Results <b>{1}</b> - <b>{2}</b> of about <b>{0}</b></p><div id=res><ol>", found.Count, start + 1, start + shown.Count)
        For Each p As String() In shown
            sb.AppendFormat("<li class=g><h3 class=r><a href=""{0}"">{1}</a></h3><div class=""s"">{2}<br><cite>{3}</cite><span class=a> - {4}</span></div></li>",
                p(0), p(1), p(2), p(0).Replace("http://", ""), PageDate(p).ToString("MMM d, yyyy", CultureInfo.InvariantCulture))
        Next
        sb.Append("</ol></div><form action=/search><input type=hidden name=hl value=en></form>")
        Dim ads As List(Of String()) = BiddingAds(Words(q))
        If start = 0 AndAlso ads.Count > 0 Then
            sb.Append("<div id=mbEnd><h2>Sponsored Links</h2><ol>")
            For i As Integer = 0 To ads.Count - 1
                sb.AppendFormat("<li><h3><a href=/aclk?sa=L&amp;adurl={4} id=""pa{5}"">{0}</a></h3>{1}<br>{2}<br><cite>{3}</cite></li>",
                    ads(i)(0), ads(i)(1), ads(i)(2), ads(i)(3), ads(i)(4), i + 1)
            Next
            sb.Append("</ol></div>")
        End If
        Return sb.Append("</body></html>").ToString()
    End Function

    Public Function Bing(ByVal req As Request) As String
        Dim q As String = req.Query("q").Trim()
        Dim found As List(Of String()) = MatchingPages(Words(q))
        Dim sb As New StringBuilder("<html><head><title>" & q & " - Bing</title></head><body>")
        If found.Count = 0 Then
            Return sb.Append("<div id=""results""><p>We did not find any results for <strong>" & q & "</strong>.</p></div></body></html>").ToString()
        End If
        Dim first As Integer = Math.Max(1, CInt(Val(req.Query("first"))))
        Dim shown As List(Of String()) = found.Skip(first - 1).Take(10).ToList()
        ' The total here is also the exact number of matching pages, while Bing reports an
        ' estimated count.
        sb.AppendFormat("<span id=""count"">{0}-{1} of {2} results</span>", first, first + shown.Count - 1, found.Count)
        Dim ads As List(Of String()) = BiddingAds(Words(q))
        If first = 1 AndAlso ads.Count > 0 Then
            sb.Append("<div class=""sb_adsN""><h2>Sponsored sites</h2><ul>")
            For i As Integer = 0 To ads.Count - 1
                sb.AppendFormat("<li><h3><a href=""{0}"" onmousedown=""return si_T('&ID=SERP,{1}')"">{2}</a></h3><cite>{3}</cite><p>{4} {5}</p></li>",
                    ads(i)(4), 5000 + i, ads(i)(0), ads(i)(3), ads(i)(1), ads(i)(2))
            Next
            sb.Append("</ul><a href=""/advertise"">See your message here</a></div>")
        End If
        sb.Append("<div id=""results""><ul>")
        For Each p As String() In shown
            sb.AppendFormat("<li><h3><a href=""{0}"">{1}</a></h3><p>{2}</p><ul><li>{3}</li><li>{4}</li></ul></li>",
                p(0), p(1), p(2), p(0).Replace("http://", ""), PageDate(p).ToString("M/d/yyyy", CultureInfo.InvariantCulture))
        Next
        Return sb.Append("</ul><div id=""page_footer""></div></div></body></html>").ToString()
    End Function

    Private Function PageDate(ByVal page() As String) As DateTime
        Return DateTime.ParseExact(page(3), "yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function
End Module
