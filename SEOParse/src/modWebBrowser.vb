''' <summary>
''' Fills, clicks and submits elements of a page shown in a WebBrowser. Each helper returns False
''' when the page has no such element, so callers can retry or report the missing element.
''' </summary>
Module modWebBrowser

    ''' <summary>
    ''' The first element whose name attribute is sName, or Nothing.
    ''' </summary>
    Private Function ElementByName(ByVal D As HtmlDocument, ByVal sName As String) As HtmlElement
        For Each el As HtmlElement In D.All.GetElementsByName(sName)
            Return el
        Next
        Return Nothing
    End Function

    Private Function SetValue(ByVal el As HtmlElement, ByVal sValue As String) As Boolean
        If el Is Nothing Then Return False
        el.SetAttribute("value", sValue)
        Return True
    End Function

    Private Function Click(ByVal el As HtmlElement) As Boolean
        If el Is Nothing Then Return False
        el.InvokeMember("click")
        Return True
    End Function

    ''' <summary>
    ''' Fills the input named sName, e.g. Google's "Email" box.
    ''' </summary>
    Public Function FillTextBox(ByVal D As HtmlDocument, ByVal sName As String, ByVal sValue As String) As Boolean
        Return SetValue(ElementByName(D, sName), sValue)
    End Function

    ''' <summary>
    ''' Fills the input whose id is sId.
    ''' </summary>
    Public Function FillWebTextBoxByID(ByVal D As HtmlDocument, ByVal sId As String, ByVal sValue As String) As Boolean
        Return SetValue(D.GetElementById(sId), sValue)
    End Function

    ''' <summary>
    ''' Puts sValue into the textarea whose id is sId.
    ''' </summary>
    Public Function FillTextArea(ByVal D As HtmlDocument, ByVal sId As String, ByVal sValue As String) As Boolean
        Dim el As HtmlElement = D.GetElementById(sId)
        If el Is Nothing Then Return False
        el.InnerText = sValue
        Return True
    End Function

    ''' <summary>
    ''' Clicks the button named sName, e.g. Google's "signIn".
    ''' </summary>
    Public Function ClickButton(ByVal D As HtmlDocument, ByVal sName As String) As Boolean
        Return Click(ElementByName(D, sName))
    End Function

    Public Function ClickButtonById(ByVal D As HtmlDocument, ByVal sId As String) As Boolean
        Return Click(D.GetElementById(sId))
    End Function

    ''' <summary>
    ''' Clicks the div whose id is sId, such as a paging link drawn as a div.
    ''' </summary>
    Public Function ClickDIV(ByVal D As HtmlDocument, ByVal sId As String) As Boolean
        Return Click(D.GetElementById(sId))
    End Function

    ''' <summary>
    ''' Submits the form whose name (or id) is sName.
    ''' </summary>
    Public Function SubmitForm(ByVal D As HtmlDocument, ByVal sName As String) As Boolean
        For Each f As HtmlElement In D.Forms
            If f.Name = sName OrElse f.Id = sName Then
                f.InvokeMember("submit")
                Return True
            End If
        Next
        Return False
    End Function

End Module
