Imports SEOParse

''' <summary>
''' Example of the library: signs in to Wordtracker and prints each suggestion for a keyword with
''' its search count, or the message of a WordtrackerException.
''' Usage: WordTrackerExample.exe keyword email password
''' </summary>
Module Main
    Sub Main(ByVal args() As String)
        Try
            Dim page As New WordTrackerSuggestPage(args(0), args(1), args(2))
            For Each item As KeywordSuggestion In page.SuggestedKeywords
                Console.WriteLine(item.Keyword & vbTab & item.SearchCount)
            Next
        Catch ex As WordtrackerException
            Console.WriteLine(ex.Message)
        End Try
    End Sub
End Module
