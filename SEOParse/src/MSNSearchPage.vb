' Parses a Bing results page into the inherited fields: the search term, the total result count,
' the starting result number, sponsored ads into AdWords and organic results into Results. Each
' value is cut out with StringFromTo between fixed markers. The first value that cannot be found
' sets ParseErrorDetails, saves the page through ErrorLog and returns False. A page saying no
' results were found keeps only the search term and still succeeds. Ad positions are offset by the
' caller's adcount, and organic positions by the parsed starting result.
Option Strict Off

Imports System.Text.RegularExpressions
Imports SEOParse.Evsarex
Public Class MSNSearchPage
    Inherits SearchEnginePage
    Public Overrides Function ParseFromHTML(ByVal sHTML As String, ByVal adcount As Integer) As Boolean
        '<title>calculator - Bing</title>


        Dim data As String = StringFromTo(sHTML, "<title>", "</title>", False, False)
        ' Removes the engine suffix, so "calculator - Bing" becomes "calculator"; an empty title
        ' means the page is not treated as a results page.
        data = Trim(Replace(data, "- Bing", ""))
        If data = "" Then
            ParseErrorDetails = "Unable to Parse <title> tag for search term!"
            ErrorLog(sHTML, "msn")
            Return False
        Else
            Me.SearchTerm = data
        End If


        ' Text comparison makes this match case-insensitive; on a match nothing else is read and
        ' the parse succeeds with zero results.
        If InStr(1, sHTML, "We did not find any results", CompareMethod.Text) >= 1 Then
            Me.TotalResults = 0
        Else
            data = StringFromTo(sHTML, "id=""count"">", "</span>", False, False)
            ' Keeps only the text between "of " and "results", so "1-10 of 1,234,567 results"
            ' yields " 1,234,567 ".
            data = StringFromTo(data, "of ", "results", False, False)
            ' Both separator styles are dropped, so "1,234,567" and "1.234.567" both become
            ' 1234567 before the IsNumeric check.
            data = Replace(data, ",", "")
            data = Replace(data, ".", "")
            If Not IsNumeric(data) Then
                ParseErrorDetails = "Unable to Parse Total Results Count!"
                ErrorLog(sHTML, "msn")
                Return False
            Else
                Me.TotalResults = CDbl(data)
            End If


            ' A "Page 1 of" header fixes the start at 1; otherwise the start is the number before
            ' the first hyphen in the count span, e.g. "11-20 of ..." gives 11.
            If InStr(1, sHTML, "<h5>Page 1 of") >= 1 Then
                data = "1"
            Else
                data = StringFromTo(sHTML, "count"">", "-", False, False)
                data = Replace(data, ",", "")
                data = Replace(data, ".", "")
            End If


            If Not IsNumeric(data) Then
                ParseErrorDetails = "Unable to parse starting result number!"
                Call ErrorLog(sHTML, "msn")
                Return False
            Else
                Me.StartingResult = CDbl(data)
            End If

            If InStr(1, sHTML, "<h2>Sponsored sites</h2>", CompareMethod.Text) >= 1 Then
                ' The ad block runs from the sponsored heading to the advertiser prompt; the
                ' second marker variant is tried only when the first finds nothing.
                data = StringFromTo(sHTML, "<div class=""sb_adsN""><h2>Sponsored sites</h2><ul", "See your message here", True, False)
                If data = "" Then
                    data = StringFromTo(sHTML, "<div class=""sb_adsNv2""><h2>Sponsored sites</h2><ul", "See your message here", True, False)
                End If
                ' Element 0 holds the text before the first heading, so the loop starts at 1 and
                ' each later element holds one ad.
                Dim arr() As String = Split(data, "<h3>")

                Dim I0 As Long = 0, I1 As Long = 0
                For I1 = 1 To UBound(arr)
                    Dim ad As New MSNAdWord

                    data = StringFromTo(arr(I1), "<cite>", "</cite>", False, False)
                    If data = "" Then
                        ' Fallback for ads without a cite tag: the encoded text after
                        ' "%26yargs%3d" in the link, up to the closing quote and bracket.
                        data = StringFromTo(arr(I1), "%26yargs%3d", """>", False, False)
                    End If
                    If data = "" Then
                        ParseErrorDetails = "Unable to parse AdWord Destination URL"
                        ErrorLog(sHTML, "msn")
                        Return (False)
                    Else
                        ad.DestinationURL = data
                        ' The index on this page plus adcount, e.g. the third ad with adcount 8
                        ' gets position 11.
                        ad.Position = I1 + adcount
                    End If

                    data = StringFromTo(arr(I1), ")"">", "</h3", False, False)
                    ' A single space is replaced before tags are stripped, so an ad with a blank
                    ' title is not rejected as missing.
                    If data = " " Then
                        data = "No Title"
                    End If

                    data = StripHTMLTags(data)
                    data = ReplaceExtendedChars(data)

                    If data = "" Then
                        ParseErrorDetails = "Unable to parse AdWord Title!"
                        ErrorLog(sHTML, "msn")
                        Return (False)
                    Else
                        ad.Title = data
                    End If

                    data = StringFromTo(arr(I1), "<p>", "</p>", False, False)
                    data = StripHTMLTags(data)
                    data = ReplaceExtendedChars(data)


                    If data = "" Then
                        ParseErrorDetails = "Unable to parse AdWord Line 1!"
                        ErrorLog(sHTML, "msn")
                        Return (False)
                    Else
                        ad.TextLine1 = data
                    End If

                    ad.URLLine = ad.DestinationURL

                    ' Local info is everything after the first "<br>": I0 + 3 points at the tag's
                    ' ">", and Right keeps the Len - I0 characters that follow it.
                    I0 = InStr(1, arr(I1), "<br>", CompareMethod.Text)
                    If I0 > 1 Then
                        I0 = I0 + 3
                        data = Trim(Right(arr(I1), Len(arr(I1)) - I0))
                        ad.LocalInfo = data
                    End If


                    ' Contains relies on the ad type's equality, so an ad equal to one already
                    ' listed is not added again.
                    If Not AdWords.Contains(ad) Then
                        AdWords.Add(ad)
                    End If

                Next I1
            End If
            ' Three marker pairs are tried in turn; the last one takes everything from the results
            ' div to the end of the body.
            data = StringFromTo(sHTML, "<div id=""results", "<div id=""page_footer", False, False)
            If data = "" Then
                data = StringFromTo(sHTML, "class=""flank"">", "id=""ads_rightC"">", True, False)
            End If

            If data = "" Then
                'grab entire List of results then
                data = StringFromTo(sHTML, "<div id=""results", "</body>", False, False)


            End If
            If data = "" Then
                ParseErrorDetails = "Unable to find regular MSN search results block..."
                Call ErrorLog(sHTML, "msn")
                Return (False)
            End If
            Dim arr1() As String
            arr1 = Split(data, "<h3>")
            ' Fewer than two elements means no result heading was found, so there is nothing to
            ' read.
            If UBound(arr1) < 1 Then
                Me.ParseErrorDetails = "Unable to find regular MSN search results block..."
                Call ErrorLog(sHTML, "msn")
                Return False
            End If

            Dim I2 As Long
            For I2 = 1 To UBound(arr1)
                Dim SER As New SearchEngineResult
                '<a href="/search?q=google&amp;FORM=BESBMN" target="_blank">google</a>
                '<a href="http://groups.google.com/groups?hl=en&amp;lr=&amp;ie=UTF-8&amp;oe=UTF-8&amp;q=google" target="_blank">Google Groups</a>
                data = StringFromTo(arr1(I2), "href=""", """", False, False)
                data = Replace(data, """", "")
                ' A site-relative href starting with "/" is replaced by the text between "q=" and
                ' "&e=".
                If Left(data, 1) = "/" Then
                    data = StringFromTo(arr1(I2), "q=", "&e=", False, False)
                End If
                If data = "" Then
                    data = StringFromTo(arr1(I2), "<a href=", """", False, False)
                End If
                If data = "" Then
                    data = StringFromTo(arr1(I2), "<span class=""du"">", "</span>", False, False)
                End If
                If data = "" Then
                    'grab from cite
                    data = StringFromTo(arr1(I2), "<cite>", "</cite>", False, False)
                    data = Replace(data, " - ", "")
                End If
                If data = "" Then
                    ParseErrorDetails = "Unable to Parse Regular Results URL!"
                    Call ErrorLog(sHTML, "msn")
                    Return (False)
                End If

                SER.URL = data

                '<a href="#">  <b> Google </b>    </a>
                data = StringFromTo(arr1(I2), """>", "</a>", False, False)
                If data = "" Then
                    data = StringFromTo(arr1(I2), """ >", "</a>", False, False)
                End If
                If data = "" Then
                    ' Last resort: all text before "</h3>" is taken as the title, with its tags
                    ' stripped below.
                    data = Left(arr1(I2), InStr(1, arr1(I2), "</h3>", CompareMethod.Text) - 1)
                End If
                data = StripHTMLTags(data)
                'google decides to display a pdf file instead of a text file. need to do this for linking purposes.
                If data = "" And InStr(1, arr1(I2), "[PDF]", CompareMethod.Text) > 1 Then
                    data = "[PDF File]"
                End If
                If data = "" Then
                    'title
                    ParseErrorDetails = "Unable to parse regular results Title!"
                    Call ErrorLog(sHTML, "msn")
                    Return (False)
                End If
                'Bold Google 
                SER.Title = data

                If Me.StartingResult > 1 Then
                    ' Positions continue from the page's first result, e.g. StartingResult 11 and
                    ' I2 = 3 give 13.
                    SER.Position = I2 + Me.StartingResult - 1
                Else
                    SER.Position = I2
                End If


                '<p>  representing of the Division of Labor and Capitol.</p>
                data = StringFromTo(arr1(I2), "</h3><p>", "</p><ul>", False, False)
                If data = "" Then
                    data = StringFromTo(arr1(I2), "</h3><p>", "</p><ul>", False, False)
                End If
                data = StripHTMLTags(data)
                If data = "" Then
                    ' A missing description is allowed and gets placeholder text, unlike a missing
                    ' URL or title.
                    data = "(No Description)"
                End If
                'Google is a resource for representing of the Division of Labor and Capitol.
                SER.Text = data

                ' The first list item containing "/" that parses as a date after its closing tags
                ' are removed becomes UpdatedDate; Option Strict Off lets the string convert to
                ' DateTime.
                Dim secondary() As String = Split(arr1(I2), "<li>")
                Dim i As Long
                For i = 0 To UBound(secondary)
                    If InStr(1, secondary(i), "/", CompareMethod.Text) Then


                        secondary(i) = Replace(secondary(i), "</li>", "")
                        secondary(i) = Replace(secondary(i), "</ul>", "")
                        If IsDate(secondary(i)) Then
                            SER.UpdatedDate = Trim(secondary(i))
                            Exit For
                        End If
                    End If
                Next i
                Me.Results.Add(SER)
            Next I2
        End If
        ' Clears any message left by a previous failed parse, so an empty value means this parse
        ' succeeded.
        Me.ParseErrorDetails = ""
        Return True
    End Function
End Class
