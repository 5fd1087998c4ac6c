''' <summary>
''' Reads a Google results page held as HTML and fills the inherited SearchEnginePage fields:
''' SearchTerm, TotalResults, StartingResult, PageAds, AdWords and Results. ParseFromHTML works in a
''' fixed order: the title, then the result counts, then two passes over sponsored ads, then the
''' regular result sections. Each value is sought by trying several marker pairs through
''' StringFromTo in turn, so pages whose markup differs can still match. When a required piece is
''' not found, the method sets ParseErrorDetails, passes the whole HTML to ErrorLog with the tag
''' "google" and returns False, and any items already added to the collections stay there. On
''' success it clears the message and returns True.
''' </summary>
Public Class GoogleSearchPage
    Inherits SearchEnginePage

    ''' <summary>
    ''' adcount is added to each AdWord's section index to give its Position, so AdWord numbering
    ''' can continue from an earlier count. The return value only reports whether parsing succeeded;
    ''' the parsed data is left in the inherited properties.
    ''' </summary>
    Overrides Function ParseFromHTML(ByVal sHTML As String, ByVal adcount As Integer) As Boolean
        Dim sSections() As String, sWords() As String
        Dim sPiece As String
        Dim adGoogle As GoogleAdWord
        Dim adSponsored As PageAd
        Dim httpResult As SearchEngineResult
        Dim itemp As Long, i2 As Long

        '=== Find the search Term ===
        Dim sTitle As String
        sTitle = StringFromTo(sHTML, "<title>", "</title>", False, False)
        ' The search term is the page title without the " - Google Search" suffix; for example,
        ' "red shoes - Google Search" becomes "red shoes".
        sTitle = Trim(Replace(sTitle, " - Google Search", ""))
        sTitle = ReplaceExtendedChars(sTitle)
        ' An empty title stops the parse before any other field is touched, so SearchTerm keeps
        ' its previous value.
        If sTitle = "" Then
            ParseErrorDetails = "Unable to Parse <title> tag for search term!"
            Call ErrorLog(sHTML, "google")
            Return False
        End If
        SearchTerm = sTitle

        '=== Find the Total Results ===
        If InStr(1, sHTML, "did not match any documents.", vbTextCompare) < 1 Then
            sPiece = StringFromTo(sHTML, "<div>About ", " results", False, False)
            ' Both commas and periods are removed so that grouped digits become a plain number:
            ' "1,234,567" and "1.234.567" both become "1234567".
            sPiece = Replace(sPiece, ",", "")
            sPiece = Replace(sPiece, ".", "")
            ' The fallback markers run in order. The first non-numeric piece gets one more try,
            ' and the later pairs are used only when the piece is still empty. A non-empty,
            ' non-numeric piece therefore falls through to the IsNumeric failure below.
            If Not (IsNumeric(sPiece)) Then
                sPiece = StringFromTo(sHTML, "</b> of <b>", "</b>", False, False)
                sPiece = Replace(sPiece, ",", "")
                sPiece = Replace(sPiece, ".", "")
            End If
            If sPiece = "" Then
                sPiece = StringFromTo(sHTML, "<div id=resultStats>", "ult", False, False)
                sPiece = StringFromTo(sPiece, "about", "res", False, False)
                sPiece = Replace(sPiece, ",", "")
                sPiece = Replace(sPiece, ".", "")
            End If
            If sPiece = "" Then
                sPiece = StringFromTo(sHTML, " of about ", " results", False, False)
                sPiece = Replace(sPiece, ",", "")
                sPiece = Replace(sPiece, ".", "")
            End If

            If Not (IsNumeric(sPiece)) Then
                ParseErrorDetails = "Unable to Parse Total Results Count!"
                Call ErrorLog(sHTML, "google")
                Return False
            Else
                TotalResults = CDbl(sPiece)
                ' A parsed count below 1 is clamped to exactly 0.
                If TotalResults < 1 Then
                    TotalResults = 0.0
                End If
            End If
            sPiece = StringFromTo(sHTML, "Results <b>", "</b>", False, False)
            sPiece = Replace(sPiece, ",", "")
            sPiece = Replace(sPiece, ".", "")
            ' Failing to read the starting result does not abort. StartingResult keeps its prior
            ' value, and this message is overwritten by the clear at the end if the rest of the
            ' parse succeeds.
            If Not (IsNumeric(sPiece)) Then
                ParseErrorDetails = "Unable to parse starting result number!"
            Else
                StartingResult = CDbl(sPiece)
            End If

            '=== Find the Google SponsoredLinks results ===
            itemp = InStr(1, sHTML, "Sponsored Links", vbTextCompare)
            ' First ad pass: the page is split on "<li>". Each piece that starts with "<h3>"
            ' becomes a PageAd whose Position counts up from 1 in page order.
            If itemp > 0 Then
                sSections = Split(sHTML, "<li>", , vbTextCompare)
                Dim iorder As Integer
                iorder = 1
                If UBound(sSections) > 0 Then
                    For itemp = 0 To UBound(sSections)
                        If sSections(itemp).StartsWith("<h3>") Then
                            adSponsored = New PageAd
                            '=== Find the Destination URL ===
                            sPiece = Trim(StringFromTo(sSections(itemp), "adurl=", " ", False, False))
                            ' Destination URL fallbacks: text after "adurl=" up to a space, then
                            ' after ";q=" up to a double quote, then after "&q=" up to a space.
                            If sPiece = "" Then sPiece = Trim(StringFromTo(sSections(itemp), ";q=", ControlChars.Quote, False, False))
                            If sPiece = "" Then sPiece = Trim(StringFromTo(sSections(itemp), "&q=", " ", False, False))
                            If sPiece = "" Then sPiece = Trim(StringFromTo(sSections(itemp), "adurl=", " ", False, False))
                            ' A single ad whose URL, title, display URL or text cannot be read
                            ' fails the whole parse, not just that ad.
                            If sPiece = "" Then
                                ParseErrorDetails = "Unable to parse page ad url!"
                                Call ErrorLog(sHTML, "google")
                                Return False
                            Else
                                adSponsored.DestinationURL = sPiece
                            End If

                            '=== Find the Ad Title ===
                            sPiece = Trim(StringFromTo(sSections(itemp), ControlChars.Quote & ">", "</a>", False, False))
                            If sPiece = "" Then sPiece = Trim(StringFromTo(sSections(itemp), ControlChars.Quote & " >", "</a>", False, False))
                            sPiece = StripHTMLTags(sPiece)
                            If sPiece = "" Then
                                ParseErrorDetails = "Unable to parse page Ad Title!"
                                Call ErrorLog(sHTML, "google")
                                Return False
                            Else
                                adSponsored.Title = sPiece
                            End If

                            '=== Find the Ad Display URL ===
                            sPiece = Trim(StringFromTo(sSections(itemp), "<span class=a>", "</span>", False, False))
                            If sPiece = "" Then sPiece = Trim(StringFromTo(sSections(itemp), "<cite>", "</cite>", False, False))
                            If sPiece = "" Then
                                ParseErrorDetails = "Unable to parse page Ad Display URL!"
                                Call ErrorLog(sHTML, "google")
                                Return False
                            Else
                                adSponsored.URLLine = sPiece
                            End If

                            '=== Find the Ad Display Text ===
                            sPiece = Trim(StringFromTo(sSections(itemp), "</h3>", "<cite", False, False))
                            sPiece = StripHTMLTags(sPiece)
                            sPiece = ReplaceExtendedChars(sPiece)
                            If sPiece = "" Then
                                ParseErrorDetails = "Unable to parse page Ad Display Text!"
                                Call ErrorLog(sHTML, "google")
                                Return False
                            Else
                                adSponsored.Text = sPiece
                            End If

                            adSponsored.Position = iorder
                            iorder += 1
                            PageAds.Add(adSponsored)

                        End If
                    Next
                End If
            End If

            ' Second ad pass. Any page containing "Sponsored Links</" also passed the first check,
            ' so the same <li><h3> ad can be recorded in both PageAds and AdWords.
            itemp = InStr(1, sHTML, "Sponsored Links</", vbTextCompare)
            If itemp > 0 Then
                sSections = Split(sHTML, "<li><h3>", , vbTextCompare)
                ' The loop starts at 1 because element 0 holds the text before the first
                ' "<li><h3>" and is not an ad. Empty pieces are skipped.
                For itemp = 1 To UBound(sSections)
                    If sSections(itemp) <> "" Then
                        adGoogle = New GoogleAdWord

                        '=== Find the Destination URL ===
                        sPiece = StringFromTo(sSections(itemp), "adurl=", " ", False, False)
                        ' If no "adurl=" value is found, the text after "q=" is tried with three
                        ' terminators in order: a double quote, then "&", then a space.
                        If sPiece = "" Then sPiece = StringFromTo(sSections(itemp), "q=", ControlChars.Quote, False, False)
                        If sPiece = "" Then sPiece = StringFromTo(sSections(itemp), "q=", "&", False, False)
                        If sPiece = "" Then sPiece = StringFromTo(sSections(itemp), "q=", " ", False, False)
                        If sPiece = "" Then
                            ParseErrorDetails = "Unable to parse AdWord Destination URL"
                            Call ErrorLog(sHTML, "google")
                            Return False
                        Else
                            adGoogle.DestinationURL = sPiece
                            ' Position is the section index offset by adcount; for example, with
                            ' adcount 3, the first AdWord section gets position 4.
                            adGoogle.Position = itemp + adcount
                        End If

                        '=== Find the AdWord Title ===
                        sPiece = StringFromTo(sSections(itemp), "<font size=+0>", "</font>", False, False)
                        If sPiece = "" Then sPiece = StringFromTo(sSections(itemp), ">", "</a>", False, False)
                        ' A title that is exactly one space is turned into "No Title" so that it
                        ' does not fail the empty check below.
                        If sPiece = " " Then sPiece = "No Title"
                        sPiece = StripHTMLTags(sPiece)
                        sPiece = ReplaceExtendedChars(sPiece)
                        If sPiece = "" Then
                            ParseErrorDetails = "Unable to parse AdWord Title!"
                            Call ErrorLog(sHTML, "google")
                            Return False
                        Else
                            adGoogle.Title = sPiece
                        End If

                        '=== Find the AdWord TextLine1 ===
                        sPiece = StringFromTo(sSections(itemp), "</h3>", "<br>", False, False)
                        sPiece = StripHTMLTags(sPiece)
                        sPiece = ReplaceExtendedChars(sPiece)
                        If sPiece = "" Then
                            ParseErrorDetails = "Unable to parse AdWord Line 1!"
                            Call ErrorLog(sHTML, "google")
                            Return False
                        Else
                            adGoogle.TextLine1 = sPiece
                        End If

                        '=== Find the AdWord TextLine2 ===
                        sPiece = StringFromTo(sSections(itemp), "<br>", "<br>", False, False)
                        sPiece = StripHTMLTags(sPiece)
                        sPiece = ReplaceExtendedChars(sPiece)
                        If sPiece = "" Then
                            ParseErrorDetails = "Unable to parse AdWord Line 2!"
                            Call ErrorLog(sHTML, "google")
                            Return False
                        Else
                            adGoogle.TextLine2 = sPiece
                        End If

                        '=== Find the AdWord URLLine ===
                        sPiece = StringFromTo(sSections(itemp), "<cite>", "</cite>", False, False)
                        ' i2 records where the cite text sits in the section, so that the search
                        ' for the local-info "<br>" starts after it.
                        i2 = InStr(1, sSections(itemp), sPiece, vbTextCompare)
                        sPiece = StripHTMLTags(sPiece)
                        sPiece = ReplaceExtendedChars(sPiece)
                        If sPiece = "" Then
                            ParseErrorDetails = "Unable to parse AdWord URL Line!"
                            Call ErrorLog(sHTML, "google")
                            Return False
                        Else
                            adGoogle.URLLine = sPiece
                        End If

                        ' InStr returns 0 when no "<br>" follows, and in that case LocalInfo is
                        ' left unset. Otherwise i2 is moved to the last character of "<br>" and
                        ' Right keeps everything after it. For example, in a 50-character section
                        ' with "<br>" at 30, i2 becomes 33 and the last 17 characters are kept.
                        i2 = InStr(CInt(i2 + 1), sSections(itemp), "<br>")
                        If i2 > 1 Then
                            i2 += 3
                            sPiece = Trim(Right(sSections(itemp), Len(sSections(itemp)) - i2))
                            adGoogle.LocalInfo = sPiece
                        End If
                        ' An ad is added only when AdWords.Contains does not already report it,
                        ' which keeps repeated entries out of the list.
                        If Not (AdWords.Contains(adGoogle)) Then
                            AdWords.Add(adGoogle)
                        End If
                    End If
                Next
            End If

            '=== Find the google regular search results section! ===
            sPiece = StringFromTo(sHTML, "<li class=g>", "<input type=hidden", True, False)
            If sPiece = "" Then sPiece = StringFromTo(sHTML, "<li class=" & ControlChars.Quote & "g", "<input type=hidden", True, False)
            If sPiece = "" Then sPiece = StringFromTo(sHTML, "<li class=" & ControlChars.Quote & "g", "</body", True, False)
            If sPiece = "" Then
                ParseErrorDetails = "Unable to find regular google search results block..."
                Call ErrorLog(sHTML, "google")
                Return False
            Else
                ' Sections are split on the quoted class marker first and on the unquoted form
                ' only if that gives no split. The loop below starts at 1 because element 0 is the
                ' text before the first result.
                sSections = Split(sPiece, "<li class=" & ControlChars.Quote & "g", , vbBinaryCompare)
                If UBound(sSections) < 1 Then
                    sSections = Split(sPiece, "<li class=g", , vbBinaryCompare)
                End If
                If UBound(sSections) < 1 Then
                    ParseErrorDetails = "Unable to find regular google search results block..."
                    Call ErrorLog(sHTML, "google")
                    Return False
                End If
                For itemp = 1 To UBound(sSections)
                    httpResult = New SearchEngineResult
                    '=== First we check to see if it's a known google result! ===
                    If (itemp = 1 And InStr(1, sSections(itemp), "Weather</b> for", vbTextCompare)) Then

                        If InStr(2, sSections(itemp), "<table", vbBinaryCompare) Then
                            '=== We're dealing with google local weather here! ===
                            httpResult.Position = 1
                            httpResult.Title = "Local Weather Report"
                            httpResult.Text = "Local Weather Report"
                            httpResult.URL = "N/A"
                            Results.Add(httpResult)
                            itemp += 1
                            ' If the weather box was the last section, the loop ends here, which
                            ' stops the index from running past the array.
                            If itemp > UBound(sSections) Then Exit For
                            httpResult = New SearchEngineResult
                        End If
                    End If

                    ' Product, maps, scores and "See results" blocks are recorded as placeholder
                    ' results with URL "N/A". Their Position is the raw section index, unlike
                    ' normal results, which are offset by StartingResult.
                    If InStr(1, sSections(itemp), "product_result_group", vbTextCompare) Then
                        httpResult.Position = itemp
                        httpResult.Title = "Product Results"
                        httpResult.Text = "Product Results"
                        httpResult.URL = "N/A"
                        Results.Add(httpResult)
                    Else
                        If InStr(1, sSections(itemp), "http://maps.google.com", vbTextCompare) Then
                            httpResult.Position = itemp
                            httpResult.Title = "Maps Result"
                            httpResult.Text = "Maps Result"
                            httpResult.URL = "N/A"
                            Results.Add(httpResult)
                        Else
                            If InStr(1, sSections(itemp), "<div class=rbt>", vbTextCompare) Then
                                httpResult.Position = itemp
                                httpResult.Title = "Scores Result"
                                httpResult.Text = "Scores Result"
                                httpResult.URL = "N/A"
                                Results.Add(httpResult)
                            Else
                                If InStr(1, sSections(itemp), "<div class=med>See results", vbTextCompare) Then
                                    httpResult.Position = itemp
                                    httpResult.Title = "Alternate Results"
                                    httpResult.Text = "Alternate Results"
                                    httpResult.URL = "N/A"
                                    Results.Add(httpResult)
                                Else
                                    '=== Find the Results URL ===
                                    sPiece = StringFromTo(sSections(itemp), "href=" & ControlChars.Quote, ControlChars.Quote, False, False)
                                    sPiece = Replace(sPiece, ControlChars.Quote, "")
                                    ' A relative href beginning with "/" is replaced by the text
                                    ' between "q=" and "&e=". If that is empty, the following line
                                    ' tries "q=" up to a double quote, and then the cite text is
                                    ' used.
                                    If Left(sPiece, 1) = "/" Then
                                        sPiece = StringFromTo(sSections(itemp), "q=", "&e=", False, False)
                                    End If
                                    If sPiece = "" Then sPiece = StringFromTo(sSections(itemp), "q=", ControlChars.Quote, False, False)
                                    If sPiece = "" Then
                                        sPiece = StringFromTo(sSections(itemp), "<cite>", "</cite>", False, False)
                                        sPiece = StripHTMLTags(sPiece)
                                    End If
                                    If sPiece = "" Then
                                        ParseErrorDetails = "Unable to Parse Regular Results URL!"
                                        Call ErrorLog(sHTML, "google")
                                        Return False
                                    Else
                                        httpResult.URL = sPiece
                                        If Len(httpResult.URL) < 5 Then
                                        End If
                                    End If

                                    '=== Find the Results Title ===
                                    sPiece = ""
                                    ' Title markers go from the most specific to the most general.
                                    ' The pattern `)">` is tried before a plain `">`, which could
                                    ' match an earlier attribute in the section.
                                    If sPiece = "" Then sPiece = StringFromTo(sSections(itemp), ")" & ControlChars.Quote & ">", "</a>", False, False)
                                    If sPiece = "" Then sPiece = StringFromTo(sSections(itemp), ControlChars.Quote & " >", "</a>", False, False)
                                    If sPiece = "" Then sPiece = StringFromTo(sSections(itemp), ControlChars.Quote & ">", "</a>", False, False)
                                    sPiece = StripHTMLTags(sPiece)
                                    If sPiece = "" Then
                                        sPiece = StringFromTo(sSections(itemp), "class=l>", "</a>", False, False)
                                        sPiece = StripHTMLTags(sPiece)
                                    End If
                                    ' A PDF result with no readable title is given "[PDF File]"
                                    ' when "[PDF]" appears after the first character of the
                                    ' section.
                                    If sPiece = "" And InStr(1, sSections(itemp), "[PDF]", vbTextCompare) > 1 Then sPiece = "[PDF File]"
                                    If sPiece = "" Then
                                        ParseErrorDetails = "Unable to parse regular results Title!"
                                        Call ErrorLog(sHTML, "google")
                                        Return False
                                    Else
                                        httpResult.Title = sPiece
                                        ' On later pages, positions continue from StartingResult;
                                        ' for example, with StartingResult 11, section 3 gets
                                        ' position 13.
                                        If StartingResult > 1 Then
                                            httpResult.Position = CLng(itemp + StartingResult - 1)
                                        Else
                                            httpResult.Position = itemp
                                        End If

                                        '=== Find the Result Text Description ===
                                        sPiece = StringFromTo(sSections(itemp), "<div class=" & ControlChars.Quote & "s" & ControlChars.Quote & ">", "<br><cite>", False, False)
                                        If sPiece = "" Then sPiece = StringFromTo(sSections(itemp), "<td class=j><font size=-1>", "<br><span class=a>", False, False)
                                        If sPiece = "" Then
                                            ' Last fallback for the description: the piece is
                                            ' taken from the start of the class tag, and Right
                                            ' drops everything up to and including the first ">".
                                            ' For example, if ">" is at character 15 of a
                                            ' 20-character piece, the last 5 characters remain.
                                            sPiece = StringFromTo(sSections(itemp), "<div class=" & ControlChars.Quote & "s", "<br><cite>", True, False)
                                            sPiece = Right(sPiece, Len(sPiece) - InStr(1, sPiece, ">", vbTextCompare))
                                        End If
                                        sPiece = StripHTMLTags(sPiece)
                                        ' A missing description does not fail the parse; it is
                                        ' stored as "(No Description)".
                                        If sPiece = "" Then sPiece = "(No Description)"
                                        httpResult.Text = sPiece

                                        '=== Find the Results Updated Date ===
                                        sPiece = StringFromTo(sSections(itemp), "<span class=a>", "</span>", False, False)
                                        ' Any nested span inside the result's span is removed, and
                                        ' the remaining text is split on "-" to look for a date
                                        ' word.
                                        sPiece = Replace(sPiece, StringFromTo(sPiece, "<span", "</span>", False, False), "")
                                        sWords = Split(sPiece, "-", , vbBinaryCompare)
                                        For i2 = 0 To UBound(sWords)
                                            ' The first word containing a comma decides the date.
                                            ' If that word also contains a period, no date is set.
                                            ' A word that CDate cannot convert is ignored by the
                                            ' Resume Next handler, and UpdatedDate stays unset.
                                            ' The loop stops at this word either way.
                                            If InStr(1, sWords(i2), ",", vbTextCompare) Then
                                                If InStr(1, sWords(i2), ".", vbTextCompare) < 1 Then
                                                    On Error Resume Next
                                                    httpResult.UpdatedDate = CDate(Trim(sWords(i2)))
                                                    On Error GoTo 0
                                                End If
                                                Exit For
                                            End If
                                        Next
                                        Results.Add(httpResult)
                                    End If
                                End If
                            End If
                        End If
                    End If

                Next
            End If
        Else
            TotalResults = 0.0
        End If
        ' Reaching this point means every required field was found, so any earlier non-fatal
        ' message, such as the starting-result one, is cleared.
        ParseErrorDetails = ""
        Return True
    End Function

End Class
