' Drives the keyword search window. It starts a crawler chosen from the keyword source box and
' fills the tblResults table of dsResults as that crawler reports progress. It can also reload a
' saved .awa file into the same table. When a keyword crawl finishes, it offers a second pass with
' a CPC crawler, whose results are merged into existing rows by keyword rather than added. Flags
' shared across the handlers steer behaviour: m_fileLoaded decides what an ad cell click does,
' m_isError and m_windowIsClosing suppress the follow-up prompt, and m_saved drives the
' unsaved-results prompt on close.
Imports SEOParse
Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

#Region "Global Variables"

#End Region

#Region "Open File"
    ''' <summary>
    ''' Reads a comma-separated file whose first line is a header, adding one tblResults row per
    ''' later line. Existing rows are not cleared first, so loading appends to whatever the grid
    ''' already holds.
    ''' </summary>
    Public Sub LoadAWAFile(ByVal fPath As String)
        Using dReader As New IO.StreamReader(fPath)

        ' Columns are located by header name, so their order in the file may vary. Each of the
        ' nine names used below must be present, or Array.IndexOf returns -1 and indexing
        ' result(-1) throws.
        Dim hdr() As String = dReader.ReadLine.Split(","c)
        While Not dReader.EndOfStream
            Dim result() As String = dReader.ReadLine.Split(","c)
            ' The header names looked up here are the same ones WriteCSV writes, which lets a
            ' saved .awa or .csv file be loaded back.
            Dim row As New KeywordListViewItem(result(Array.IndexOf(hdr, "Keyword")), result(Array.IndexOf(hdr, "Searches")), _
                                               result(Array.IndexOf(hdr, "Results")), result(Array.IndexOf(hdr, "R/S")), result(Array.IndexOf(hdr, "KEI")), _
                                               result(Array.IndexOf(hdr, "Google Ads")), result(Array.IndexOf(hdr, "MSN Ads")), result(Array.IndexOf(hdr, "#1 CPC")), _
                                               result(Array.IndexOf(hdr, "Est. Clicks")))
            Dim tmpRow As DataRow = dsResults.Tables("tblResults").NewRow
            tmpRow("clmCheck") = row.Checked
            tmpRow("clmKeyword") = row.Keyword
            tmpRow("clmSearches") = row.Searches
            tmpRow("clmResults") = row.Results
            tmpRow("clmRS") = row.RS
            tmpRow("clmKEI") = row.KEI
            tmpRow("clmGoogleAds") = row.GoogleAds
            tmpRow("clmMSNAds") = row.MSNAds
            ' The CPC and clicks columns are revealed only once some row carries a positive value,
            ' so a file saved before any CPC pass keeps them hidden.
            If row.CPC > 0 Then
                dgvResults.Columns("clmCPC").Visible = True
            End If
            tmpRow("clmCPC") = row.CPC
            If row.Clicks > 0 Then
                dgvResults.Columns("clmClicks").Visible = True
            End If
            tmpRow("clmClicks") = row.Clicks
            dsResults.Tables("tblResults").Rows.Add(tmpRow)

        End While
        End Using
        ' Marks the rows as file data, so clicking an ad count opens a live search in the browser
        ' instead of the ad window, which needs crawler results.
        m_fileLoaded = True
        sslblCurrentWork.Text = "File Loaded Successfully!"

        ' Uses only the part after the last backslash as the window title, e.g. C:\Data\shoes.awa
        ' gives shoes.awa.
        Me.Text = fPath.Substring(fPath.LastIndexOf("\") + 1)
    End Sub
#End Region

#Region "Crawler Search & Callbacks"

    ''' <summary>
    ''' Records the failure in m_isError so the Finished handler skips offering the CPC pass after a
    ''' failed crawl.
    ''' </summary>
    Private Sub m_crawler_CrawlError(ByVal sender As Object, ByVal err As String) Handles m_crawler.CrawlError
        MessageBox.Show(err, "Crawler Error!", MessageBoxButtons.OK)
        m_isError = True
        sslblProgress.Text = "Error!"
        sslblProgress.BackColor = Color.FromArgb(-13395457)
        sslblCurrentWork.Text = err
    End Sub

    ''' <summary>
    ''' Restores the toolbar to its idle state for every finish, whether the crawl stopped or
    ''' completed. Only a keyword crawl that ended without error and while the window stays open
    ''' leads on to the CPC offer.
    ''' </summary>
    Private Sub m_crawler_CrawlerFinished(ByVal sender As Object, ByVal isStop As Boolean) Handles m_crawler.Finished
        sslblProgress.Visible = True

        If Not isStop Then 'if stop button was pressed don't show complete
            sslblProgress.Text = "Completed!"
            sslblProgress.BackColor = Color.FromArgb(-13395457)

            If My.Settings.PlaySound Then
                If System.IO.File.Exists(My.Settings.SoundFile) Then
                    My.Computer.Audio.Play(My.Settings.SoundFile)
                End If
            End If
        End If

        sspbWorkProgress.Visible = False
        tsbtnStopSearch.Enabled = False
        tsbtnStartSearch.Enabled = True
        StopSearchToolStripMenuItem.Enabled = False
        tsSearch.Enabled = True
        ' The sender's type tells a keyword crawl apart from the CPC pass, which is started from
        ' the same m_crawler field.
        If Not TypeOf sender Is CPCCrawler Then
            If Not m_windowIsClosing And Not m_isError Then
                If MessageBox.Show("Would you like to collect AdWords CPC & Daily Clicks estimates for these keywords now?", "Collect Additional Information?", _
                                   MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then StartCPC() 'check for not window closing on purpose.
            End If
            ' Cleared here so a later search starts without the error state of this one.
            m_isError = False
        Else
            dgvResults.Columns("clmCPC").Visible = True
            dgvResults.Columns("clmClicks").Visible = True
            sslblCurrentWork.Text = "CPC/Click data fetch complete"
            m_isError = False
        End If
    End Sub

    ''' <summary>
    ''' Keyword crawlers deliver new rows to append, while a CPCCrawler delivers CPC results that
    ''' update rows already in the table. Either way, the results become unsaved.
    ''' </summary>
    Private Sub m_crawler_CrawlerProgress(ByVal sender As Object, ByVal e As CrawlerEventArgs) Handles m_crawler.CrawlerProgress
        If Not TypeOf sender Is CPCCrawler Then

            'update status message
            sspbWorkProgress.Value = e.Progress
            sslblCurrentWork.Text = e.Status

            'add the new keywords to the result datagridview
            For i As Integer = 0 To e.DataItems.Count - 1
                Dim tmpRow As DataRow = dsResults.Tables("tblResults").NewRow
                tmpRow("clmCheck") = e.DataItems(i).Checked
                tmpRow("clmKeyword") = e.DataItems(i).Keyword
                tmpRow("clmSearches") = e.DataItems(i).Searches
                tmpRow("clmResults") = e.DataItems(i).Results
                tmpRow("clmRS") = e.DataItems(i).RS
                tmpRow("clmKEI") = e.DataItems(i).KEI
                tmpRow("clmGoogleAds") = e.DataItems(i).GoogleAds
                tmpRow("clmMSNAds") = e.DataItems(i).MSNAds
                tmpRow("clmCPC") = e.DataItems(i).CPC
                tmpRow("clmClicks") = e.DataItems(i).Clicks
                dsResults.Tables("tblResults").Rows.Add(tmpRow)
            Next
        Else
            ' Each CPC result is matched to grid rows by exact keyword text through a DataTable
            ' filter expression.
            For Each cpcData As CPCResult In e.DataItems
                Dim sqlKW As String
                ' Apostrophes are doubled because the keyword sits inside a quoted literal in the
                ' filter, e.g. men's shoes becomes clmKeyword = 'men''s shoes'.
                If cpcData.Keyword.Contains("'") Then
                    sqlKW = cpcData.Keyword.Replace("'", "''")
                Else
                    sqlKW = cpcData.Keyword
                End If
                Dim rs() As DataRow = dsResults.Tables("tblResults").Select("clmKeyword = '" & sqlKW & "'")

                ' Every row with that keyword is updated, so duplicate keyword rows all receive
                ' the same CPC and clicks values.
                For Each r As DataRow In rs
                    r("clmCPC") = cpcData.CPC
                    r("clmClicks") = cpcData.Clicks
                Next
            Next
            sslblCurrentWork.Text = e.Status
        End If
        m_saved = False
    End Sub
#End Region

#Region "Form Load"
    ''' <summary>
    ''' AutoGenerateColumns is turned off so the grid shows only its designed columns, named clm...,
    ''' which every handler here addresses by name.
    ''' </summary>
    Private Sub frmSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        QuotesToolStripMenuItem.Checked = My.Settings.KWSavingQuotes
        NoQuotesToolStripMenuItem.Checked = My.Settings.KWSavingNoQuotes
        SquareBracketsToolStripMenuItem.Checked = My.Settings.KWSavingBrackets

        dgvResults.AutoGenerateColumns = False
    End Sub
#End Region

#Region "Ad Results"
    ''' <summary>
    ''' Responds to clicks in the Google Ads, MSN Ads and Keyword columns, identified by header
    ''' text. Clicks in any other column do nothing.
    ''' </summary>
    Private Sub dgvResults_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvResults.CellContentClick
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Return 'a row/cell was clicked but the header was clicked
        Dim kw As String = CStr(dgvResults.Rows(e.RowIndex).Cells("clmKeyword").Value)
        If dgvResults.Columns(e.ColumnIndex).HeaderText = "Google Ads" Then 'user clicked Google result
            ' Rows loaded from a file have no crawler pages behind them, so a browser search is
            ' opened instead, e.g. red shoes becomes q=red%20shoes.
            If m_fileLoaded Then
                Process.Start("http://www.google.com/search?q=" & Uri.EscapeDataString(kw))
            Else
                frmAds.GoogleAds = True
                frmAds.Keyword = kw
                ' ResultFinder's IsGoogle and Keyword are shared settings read by
                ' FindByKeywordAndEngine. They must be set before FindAll runs, since the
                ' predicate takes no other arguments.
                ResultFinder.IsGoogle = True
                ResultFinder.Keyword = kw
                Dim result As List(Of SearchEnginePage) = m_crawler.Results.FindAll(AddressOf ResultFinder.FindByKeywordAndEngine)
                For Each res As SearchEnginePage In result
                    ' Ads from every matching page are gathered into frmAds before it is shown.
                    frmAds.Ads.AddRange(res.AdWords)
                Next
                frmAds.Show()
            End If
        ElseIf dgvResults.Columns(e.ColumnIndex).HeaderText = "MSN Ads" Then 'user clicked MSN result
            If m_fileLoaded Then
                Process.Start("http://www.bing.com/search?q=" & Uri.EscapeDataString(kw))
            Else
                frmAds.GoogleAds = False
                frmAds.Keyword = kw
                ResultFinder.IsGoogle = False
                ResultFinder.Keyword = kw
                Dim result As List(Of SearchEnginePage) = m_crawler.Results.FindAll(AddressOf ResultFinder.FindByKeywordAndEngine)
                For Each res As SearchEnginePage In result
                    frmAds.Ads.AddRange(res.AdWords)
                Next
                frmAds.Show()
            End If
        ElseIf dgvResults.Columns(e.ColumnIndex).HeaderText = "Keyword" Then
            ' Selecting the row first lets the context menu act on the clicked keyword.
            dgvResults.Rows(e.RowIndex).Selected = True
            ctxmenuDataGridView.Show(Cursor.Position)
        End If
    End Sub
#End Region


#Region "Start/Stop Search"

    Private Sub tsbtnStartSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnStartSearch.Click
        Call StartSearch()
    End Sub

    ''' <summary>
    ''' Requires non-empty input, then clears previous results and builds the crawler for the chosen
    ''' source. The results are cleared even if the Google login is cancelled or the master file is
    ''' missing, and in those cases no crawl starts.
    ''' </summary>
    Private Sub StartSearch()
        If tstxtKeyword.Text = String.Empty Then 'ensure keyword(s) have been entered
            MessageBox.Show("A keyword must be entered or file selected.", "No keyword entered", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        dsResults.Clear() 'clear previous results
        Select Case tscboKeywordSource.Text
            Case "Google Sandbox"
                Dim glLogin As New GoogleLogin
                If glLogin.ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' Only spaces are trimmed from the keyword, and the entered login is passed to
                    ' the crawler.
                    m_crawler = New GoogleSandboxCrawler(tstxtKeyword.Text.Trim(" "c), glLogin.UserName, glLogin.Password)
                    StartCrawler()
                End If
            Case "Wordtracker"
                m_crawler = New KeywordDiscoveryCrawler(tstxtKeyword.Text.Trim(" "c))
                StartCrawler()
            Case "Master Keyword File"
                ' The master keyword file is looked for at a fixed path under the user's Documents
                ' folder.
                If IO.File.Exists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Ad Word Analyzer\My Keywords\My Keywords.txt") Then
                    m_crawler = New FileCrawler(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Ad Word Analyzer\My Keywords\My Keywords.txt")
                    StartCrawler()
                Else
                    MessageBox.Show("Master keyword file not found. Run a Wordtracker or Google Sandbox search and save some keywords first.", "File not found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Case "File"
                ' In File mode, the text box holds the path of the keyword file, passed through
                ' untrimmed.
                m_crawler = New FileCrawler(tstxtKeyword.Text)
                StartCrawler()

        End Select
    End Sub

    ''' <summary>
    ''' Starts the crawl first, then puts the toolbar in its busy state. The Finished handler and
    ''' StopSearch reverse each of these settings.
    ''' </summary>
    Private Sub StartCrawler()
        m_crawler.StartCrawl()
        ' The rows now come from this crawl, so ad clicks show its ads again.
        m_fileLoaded = False
        Me.Text = tstxtKeyword.Text
        tsbtnStartSearch.Enabled = False
        tsbtnStopSearch.Enabled = True
        sspbWorkProgress.Visible = True
        sslblProgress.Visible = False
        StopSearchToolStripMenuItem.Enabled = True
        tsSearch.Enabled = False
    End Sub

    Private Sub tsbtnStopSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnStopSearch.Click
        Call StopSearch()
    End Sub

    ''' <summary>
    ''' Resets the UI to its stopped state before asking the crawler to stop, and shows Stopped
    ''' rather than Completed.
    ''' </summary>
    Private Sub StopSearch()
        tsbtnStopSearch.Enabled = False
        tsbtnStartSearch.Enabled = True
        sslblProgress.Text = "Stopped!"
        sslblProgress.BackColor = Color.DarkRed
        sslblProgress.Visible = True
        sspbWorkProgress.Visible = False
        tsSearch.Enabled = True
        sslblCurrentWork.Text = "Stopped"
        m_crawler.StopCrawl()
    End Sub

    Private Sub frmSearch_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' m_windowIsClosing is set before stopping so that the Finished handler does not offer
            ' the CPC pass while the form closes. When no crawl was ever started, m_crawler is
            ' Nothing and the handler returns through the Catch block without reaching the save
            ' prompt below.
            If m_crawler.IsRunning Then
                m_windowIsClosing = True
                StopSearch()
            End If
        Catch ex As NullReferenceException
            'Crawler not initialized. Do nothing, so form will close.
            Return
        End Try

        ' Yes saves through WriteCSV and then closes, No closes without saving, and Cancel keeps
        ' the form open.
        If dgvResults.Rows.Count > 0 And Not m_saved Then
            Dim saved As DialogResult = MessageBox.Show("The results in " & Me.Text & " have not been saved. Save results before closing?", "Save results?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If saved = Windows.Forms.DialogResult.Yes Then
                Dim save As New SaveFileDialog
                save.Filter = "Ad Word Analyzer Files | *.awa"
                If save.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Call WriteCSV(save.FileName)
                End If
            ElseIf saved = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Return
            End If
        End If
    End Sub

#End Region

#Region "Select Datagridview Fields"
    Private Sub mnuiFields_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuiKeyword.Click, mnuiSearches.Click, _
        mnuiResults.Click, mnuiRS.Click, mnuiKEI.Click, mnuiGoogleAds.Click, mnuiMSNAds.Click, mnuiCPC.Click, mnuiEstClicks.Click, mnuiTagged.Click
        Dim caller As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        UpdateDataGridViewColumns(caller)
    End Sub

    ''' <summary>
    ''' The clicked item's Text picks the column and its Checked state sets visibility. Text
    ''' matching none of these cases changes nothing.
    ''' </summary>
    Private Sub UpdateDataGridViewColumns(ByVal mnuItem As ToolStripMenuItem)
        Select Case mnuItem.Text
            Case "Tagged" : dgvResults.Columns("clmCheck").Visible = mnuItem.Checked
            Case "Keyword" : dgvResults.Columns("clmKeyword").Visible = mnuItem.Checked
            Case "Searches" : dgvResults.Columns("clmSearches").Visible = mnuItem.Checked
            Case "Results" : dgvResults.Columns("clmResults").Visible = mnuItem.Checked
            Case "R/S" : dgvResults.Columns("clmRS").Visible = mnuItem.Checked
            Case "KEI" : dgvResults.Columns("clmKEI").Visible = mnuItem.Checked
            Case "Google Ads" : dgvResults.Columns("clmGoogleAds").Visible = mnuItem.Checked
            Case "MSN Ads" : dgvResults.Columns("clmMSNAds").Visible = mnuItem.Checked
            Case "#1 CPC" : dgvResults.Columns("clmCPC").Visible = mnuItem.Checked
            Case "Est. Clicks" : dgvResults.Columns("clmClicks").Visible = mnuItem.Checked
        End Select
    End Sub
#End Region

#Region "Saving CSV"
    Private Sub tsbtnSaveAWA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnSaveAWA.Click
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Ad Word Analyzer Files | *.awa"
        If sfd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call WriteCSV(sfd.FileName)
            m_saved = True
        End If
    End Sub

    Private Sub tsbtnCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCSV.Click
        Dim save As New SaveFileDialog
        save.Filter = "Text CSV | *.csv"
        If save.ShowDialog = Windows.Forms.DialogResult.OK Then
            Call WriteCSV(save.FileName)
            m_saved = True
        End If
    End Sub

    ''' <summary>
    ''' Writes one header line and then one line per table row, with fields joined by commas in the
    ''' order the header names them. The Tagged check state is not written.
    ''' </summary>
    Private Sub WriteCSV(ByVal fileName As String)
        Dim dWriter As New IO.StreamWriter(fileName)
        dWriter.WriteLine("Keyword,Searches,Results,R/S,KEI,Google Ads,MSN Ads,#1 CPC,Est. Clicks")
        For Each row As DataRow In dsResults.Tables("tblResults").Rows
            dWriter.WriteLine("{0},{1},{2},{3},{4},{5},{6},{7},{8}", row("clmKeyword"), row("clmSearches"), row("clmResults"), row("clmRS"), row("clmKEI"), row("clmGoogleAds"), _
                              row("clmMSNAds"), row("clmCPC"), row("clmClicks"))
        Next
        dWriter.Close()
    End Sub
#End Region

#Region "Saving HTML"
    ''' <summary>
    ''' Exports only the columns visible in the grid, minus the Tagged column. The header loop and
    ''' the row loop apply the same filter, so headings stay aligned with cells.
    ''' </summary>
    Private Sub WriteHTML(ByVal file As String)
        Dim dWriter As New IO.StreamWriter(file)
        dWriter.Write("<html><head><title>Ad Word Analyzer: " & Me.Text & "</title></head><body>" & _
                      "<table width=""100%""><tr><td align=""middle""><font face=arial><b>Ad Word Analyzer: " & Me.Text & "<br>" & _
                      sslblTotalSearches.Text & "</b></font></td></tr><tr><td align=""middle""><table border=1>")
        For Each column As DataGridViewColumn In dgvResults.Columns
            If column.Visible And column.Name <> "clmCheck" Then
                dWriter.Write("<td><font face=arial>")
                dWriter.Write("<b>" & column.HeaderText & "</b>")
                dWriter.Write("</font></td>")
            End If
        Next
        For Each row As DataGridViewRow In dgvResults.Rows
            dWriter.Write("<tr>")
            For Each cell As DataGridViewCell In row.Cells
                If dgvResults.Columns(cell.ColumnIndex).Visible And dgvResults.Columns(cell.ColumnIndex).Name <> "clmCheck" Then
                    dWriter.Write("<td><font face=arial>")
                    If dgvResults.Columns(cell.ColumnIndex).Name = "clmGoogleAds" Then
                        ' Spaces in the keyword become plus signs in the link, e.g. red shoes
                        ' gives q=red+shoes.
                        dWriter.Write("<a href=""http://www.google.com/search?hl=en&ie=UTF-8&oe=UTF-8&gl=US&safe=off&sa=N&q=" & CStr(row.Cells("clmKeyword").Value).Replace(" ", "+") & """>")
                        dWriter.Write(cell.Value)
                        dWriter.Write("</a>")
                    ElseIf dgvResults.Columns(cell.ColumnIndex).Name = "clmMSNAds" Then
                        dWriter.Write("<a href=""http://www.bing.com/results.aspx?q=" & CStr(row.Cells("clmKeyword").Value).Replace(" ", "+") & """>")
                        dWriter.Write(cell.Value)
                        dWriter.Write("</a>")
                    Else
                        dWriter.Write(cell.Value)
                    End If
                    dWriter.Write("</font></td>")
                End If
            Next
        Next
        dWriter.Write("</body></html>")
        dWriter.Close()
    End Sub

    Private Sub tsbtnHTML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnHTML.Click
        Dim save As New SaveFileDialog
        save.Filter = "HTML Files | *.html"
        If save.ShowDialog = Windows.Forms.DialogResult.OK Then
            WriteHTML(save.FileName)
            ' A successful HTML export also counts as saved, so no prompt appears on close.
            m_saved = True
        End If
    End Sub
#End Region

End Class
