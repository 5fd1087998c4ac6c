' Turns scraped HTML fragments into trimmed plain text: one function removes tags, the other
' decodes four entities.
Imports System.Text.RegularExpressions

Module modMain

    Public Function StripHTMLTags(ByVal sText As String) As String
        ' The lazy "+?" removes each tag separately, so "<b>a</b>" gives "a".
        StripHTMLTags = Regex.Replace(sText, "<.+?>", "")
        StripHTMLTags = Trim(StripHTMLTags)
    End Function

    Public Function ReplaceExtendedChars(ByVal sText As String) As String
        ' &amp; is replaced last, so "&amp;quot;" ends up as the text "&quot;".
        sText = Replace(sText, "&#39;", "'", , , vbTextCompare)
        sText = Replace(sText, "&nbsp;", " ", , , vbTextCompare)
        sText = Replace(sText, "&quot;", """", , , vbTextCompare)
        sText = Replace(sText, "&amp;", "&", , , vbTextCompare)
        ReplaceExtendedChars = Trim(sText)
    End Function

End Module
