Public Class frmCAPTCHA
    Dim m_Keyword As String
    Dim m_URL As String
    Dim m_stop As Boolean = False

    Property Keyword() As String
        Get
            Return m_Keyword
        End Get
        Set(ByVal value As String)
            m_Keyword = value
        End Set
    End Property

    Property URL() As String
        Get
            Return m_URL
        End Get
        Set(ByVal value As String)
            m_URL = value
        End Set
    End Property

    Public Property StopClicked() As Boolean
        Get
            Return m_stop
        End Get
        Set(ByVal value As Boolean)
            m_stop = value
        End Set
    End Property

    Private Sub frmCAPTCHA_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        wb.Navigate(m_URL, "", Nothing, "User-Agent: Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1)")
    End Sub

    Private Sub wb_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles wb.DocumentCompleted
        Dim strURL As String = e.Url.ToString
        If Len(strURL) < 15 Then Exit Sub
        Debug.Print(strURL)

        If InStr(1, strURL, "http://freekeywords.wordtracker.com") Then
            Dim htmlDoc As HtmlDocument = sender.Document
            If InStr(htmlDoc.Body.InnerHtml, "Apologies for the inconvenience.") Then
                wb.Visible = True
            ElseIf InStr(htmlDoc.Body.InnerHtml, "So you've found some keywords? Great. Now what?") Then
                FillWebTextBoxByID(htmlDoc, "email", "a@a.com")
                FillWebTextBoxByID(htmlDoc, "name", "abc")
                ClickButton(htmlDoc, "subscribe")
                wb.Visible = True
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click
        m_stop = True
        Me.Close()
    End Sub
End Class
