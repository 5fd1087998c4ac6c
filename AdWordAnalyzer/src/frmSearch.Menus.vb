' Menu, toolbar and grid handlers for the keyword search window, all working on one result table
' that the grid shows through the binding source bsResults. Filter and sort commands rewrite the
' binding source's Filter and Sort, and every change of the grid's rows sends control to
' UpdateScrollBar, which refreshes the status-bar totals and turns the export commands on. Saving,
' exporting, printing and the CPC crawl read the rows as the grid currently shows them, so an
' active filter narrows what they take. The tag column clmCheck decides which rows the master
' keyword save writes, and the right-click handler's single-row selection is what the context-menu
' commands rely on when they read SelectedRows(0).
Imports SEOParse
Partial Public Class frmSearch
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Has two modes. The master mode (isMaster True) appends new keywords to a running list and
    ''' skips any keyword already present in any of its three written forms. The other mode
    ''' overwrites the file with every grid row.
    ''' </summary>
    Private Sub SaveKeywords(ByVal file As String, Optional ByVal isMaster As Boolean = True)
        ' If no row is tagged in master mode, every row is saved. Otherwise only tagged rows are
        ' saved.
        If isMaster Then

            ' Save all.
            IO.Directory.CreateDirectory(file.Substring(0, file.LastIndexOf("\")))

            ' The snapshot is taken before the writer opens the file. If there is no file yet, an
            ' empty .tmp is created so the reader below always has something to open.
            If IO.File.Exists(file) Then
                IO.File.Copy(file, file & ".tmp", True)
            Else
                Dim fs As IO.FileStream = IO.File.Create(file & ".tmp")
                fs.Close()
            End If
            ' The second argument is append mode, so existing lines are kept and new ones go to
            ' the end.
            Dim sw As New IO.StreamWriter(file, True)

            Dim bSaveAll As Boolean = True

            ' First pass: any tagged row switches from save-all to save-tagged-only.
            For Each row As DataGridViewRow In dgvResults.Rows
                If CBool(row.Cells("clmCheck").Value) = True Then
                    bSaveAll = False
                    Exit For
                End If
            Next
            ' Second pass: the whole .tmp is re-read for each row to be saved, so the cost grows
            ' with both the grid size and the file size.
            For Each row As DataGridViewRow In dgvResults.Rows
                Dim keyword As String = row.Cells("clmKeyword").Value
                Dim bSave As Boolean = CBool(row.Cells("clmCheck").Value)
                If bSaveAll Then bSave = True
                If bSave = True Then
                    Dim sr As New IO.StreamReader(file & ".tmp")
                    Do Until sr.EndOfStream
                        Dim line As String = sr.ReadLine

                        ' The comparison reads the .tmp copy, which holds the file as it stood
                        ' before this call, so lines written during this save are not part of it.
                        ' Whole lines are compared with the bare keyword and with its quoted and
                        ' bracketed forms.
                        If line = keyword Or line = """" & keyword & """" Or line = "[" & keyword & "]" Then
                            sr.Close()
                            ' The jump skips all three writes for this keyword. The reader is
                            ' closed first because the jump leaves the loop.
                            GoTo NoSaveKW
                        End If
                    Loop
                    sr.Close()
                    ' The three formats are chosen independently. For example, "blue hat" with
                    ' no-quotes and brackets on writes "blue hat" and "[blue hat]". With all three
                    ' off, nothing is added.
                    If My.Settings.KWSavingNoQuotes Then sw.WriteLine(keyword)
                    If My.Settings.KWSavingQuotes Then sw.WriteLine("""" & keyword & """")
                    If My.Settings.KWSavingBrackets Then sw.WriteLine("[" & keyword & "]")
NoSaveKW:
                End If

            Next
            sw.Close()
            Try
                ' A failed delete is only logged. The leftover .tmp is overwritten by the Copy on
                ' the next save, because that Copy allows overwriting.
                IO.File.Delete(file & ".tmp")
            Catch ex As IO.IOException
                Debug.WriteLine("Unable to delete " & file & ".tmp")
            End Try
        Else
            ' Save all.
            Dim sw As New IO.StreamWriter(file, False)

            For Each row As DataGridViewRow In dgvResults.Rows
                Dim keyword As String = row.Cells("clmKeyword").Value
                ' Only double quotes are stripped: "red shoes" in quotes becomes red shoes, but
                ' [red shoes] keeps its brackets.
                sw.WriteLine(keyword.Replace("""", ""))
            Next

            sw.Close()
        End If
    End Sub

    Private Sub SaveMasterKeywords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnKeywords.Click, SaveKeywordsToolStripMenuItem.Click
        ' Commits a check box still being edited, so a tick the user just clicked counts when
        ' SaveKeywords reads the cells.
        dgvResults.EndEdit()
        ' Fixed path under My Documents. The "Master Keyword File" source in the toolbar names the
        ' same file.
        SaveKeywords(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Ad Word Analyzer\My Keywords\My Keywords.txt")
        MessageBox.Show("Keywords Saved: " & My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\Ad Word Analyzer\My Keywords\My Keywords.txt", "Save", MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' Changes only the displayed text. The cell values stay numeric, so filters and sorts still
    ''' compare the real numbers.
    ''' </summary>
    Private Sub dgvResults_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgvResults.CellFormatting
        If dgvResults.Columns(e.ColumnIndex).HeaderText = "Google Ads" Then
            ' Counts at or above the cap show as a capped figure: with MaxSearchPages = 3, a
            ' Google count of 24 or more shows "24+". MSN uses 5 per page, so it shows "15+".
            If dgvResults.Rows(e.RowIndex).Cells(e.ColumnIndex).Value >= (My.Settings.MaxSearchPages * 8) Then
                e.Value = (My.Settings.MaxSearchPages * 8).ToString & "+"
            End If
        ElseIf dgvResults.Columns(e.ColumnIndex).HeaderText = "MSN Ads" Then
            If dgvResults.Rows(e.RowIndex).Cells(e.ColumnIndex).Value >= (My.Settings.MaxSearchPages * 5) Then
                e.Value = (My.Settings.MaxSearchPages * 5).ToString & "+"
            End If
        End If
        ' Any negative number outside the tag column is shown as "-". The tag column is excluded
        ' because its value is a Boolean.
        If Not dgvResults.Columns("clmCheck").Index = e.ColumnIndex AndAlso _
            IsNumeric(dgvResults.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) AndAlso _
                dgvResults.Rows(e.RowIndex).Cells(e.ColumnIndex).Value < 0 Then e.Value = "-"
    End Sub

    Private Sub CustomFiltersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomFiltersToolStripMenuItem.Click
        Dim frm As New frmFilter
        ' The filter is applied only when the dialog returns OK, and it replaces any filter
        ' already set rather than adding to it.
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            bsResults.Filter = frm.Filter
        End If
    End Sub

    ''' <summary>
    ''' Clicking the tag column header toggles all tags, driven by m_CheckAll rather than by the
    ''' rows' current state. After tagging rows one by one, the first header click may therefore
    ''' clear instead of set.
    ''' </summary>
    Private Sub dgvResults_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvResults.ColumnHeaderMouseClick
        If e.ColumnIndex = dgvResults.Columns.Item("clmCheck").Index Then
            If m_CheckAll Then
                ' Walks the table's rows, not the grid's, so rows hidden by the current filter are
                ' changed too.
                For Each row As DataRow In dsResults.Tables("tblResults").Rows
                    row("clmCheck") = False
                Next
                m_CheckAll = False
            Else
                For Each row As DataRow In dsResults.Tables("tblResults").Rows
                    row("clmCheck") = True
                Next
                m_CheckAll = True
            End If
        End If
        ' Runs for a click on any header, not only the tag column.
        dgvResults.Refresh()
    End Sub

    Private Sub GoogleSandboxDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GoogleSandboxDropDown.Click
        ' Setting Text raises tscboKeywordSource_TextChanged, which reconfigures the keyword box,
        ' browse button and icon. The other source items below work the same way.
        tscboKeywordSource.Text = "Google Sandbox"
    End Sub

    Private Sub WordtrackerDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WordtrackerDropDown.Click
        tscboKeywordSource.Text = "Wordtracker"
    End Sub

    Private Sub FileDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileDropDown.Click
        tscboKeywordSource.Text = "File"
    End Sub

    Private Sub MasterKeywordFileDropDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MasterKeywordFileDropDown.Click
        tscboKeywordSource.Text = "Master Keyword File"
    End Sub

    Private Sub StopSearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopSearchToolStripMenuItem.Click
        StopSearch()
    End Sub

    ''' <summary>
    ''' Asks for credentials, then starts a CPC crawl over the keywords currently shown in the grid.
    ''' </summary>
    Private Sub StartCPC()
        Dim glLogin As New GoogleLogin
        If glLogin.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Replaces m_crawler. ShowCompetingAds reads m_crawler.Results, so after this it sees
            ' the new crawler's results.
            m_crawler = New CPCCrawler(glLogin.UserName, glLogin.Password)

            ' Iterates the grid rows, so a filter limits which keywords are crawled.
            For Each keyRow As DataGridViewRow In dgvResults.Rows
                m_crawler.Keywords.Add(CStr(keyRow.Cells("clmKeyword").Value))
            Next
            m_crawler.StartCrawl()
            ' The progress label turns green only after StartCrawl has been called. Cancelling the
            ' login leaves everything unchanged.
            sslblProgress.BackColor = Color.DarkGreen
            sslblProgress.Text = "Working..."
        End If
    End Sub
    Private Sub CollectRefreshCPCDataToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollectRefreshCPCDataToolStripMenuItem.Click
        StartCPC()
    End Sub

    Private Sub SaveAsCSVToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsCSVToolStripMenuItem.Click
        Dim dlgSave As New SaveFileDialog
        dlgSave.Filter = "Text CSV | *.csv"
        If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            WriteCSV(dlgSave.FileName)
        End If
    End Sub


    Private Sub SaveAsAWAReportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsAWAReportToolStripMenuItem.Click
        Dim dlgSave As New SaveFileDialog
        dlgSave.Filter = "Ad Word Analyzer Files | *.awa"
        If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Uses the same writer as the CSV export. Only the dialog filter and the extension
            ' differ.
            WriteCSV(dlgSave.FileName)
        End If

    End Sub

    Private Sub SaveAsHTMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsHTMLToolStripMenuItem.Click
        Dim dlgSave As New SaveFileDialog
        dlgSave.Filter = "HTML Files | *.html"

        If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            WriteHTML(dlgSave.FileName)
        End If
    End Sub

    Private Sub SaveKeywordsAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveKeywordsAsToolStripMenuItem.Click
        Dim dlgSave As New SaveFileDialog
        dlgSave.Filter = "Text Files | *.txt"
        If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
            SaveKeywords(dlgSave.FileName, False)
        End If
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SelectAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllToolStripMenuItem.Click
        dgvResults.SelectAll()
    End Sub

    Private Sub DeleteSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSelectedToolStripMenuItem.Click
        ' bsResults.RemoveAt takes the row's grid index, which is its position in the binding
        ' source's current view.
        For Each row As DataGridViewRow In dgvResults.SelectedRows
            bsResults.RemoveAt(row.Index)
        Next
    End Sub

    Private Sub TagSelectedToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TagSelectedToolStripMenuItem.Click
        For Each row As DataGridViewRow In dgvResults.SelectedRows
            ' Tags only the selected rows. EndEdit then commits the values so that a later save
            ' sees them.
            row.Cells.Item("clmCheck").Value = True
        Next
        dgvResults.EndEdit()
    End Sub

    Private Sub RemoveTagsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveTagsToolStripMenuItem.Click
        For Each row As DataGridViewRow In dgvResults.SelectedRows
            row.Cells.Item("clmCheck").Value = False
        Next
        dgvResults.EndEdit()
    End Sub

    Private Sub frmSearch_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The keyword box grows and shrinks with the form: a form 1000 pixels wide gives a box 450
        ' wide.
        tstxtKeyword.Width = Me.Width - 550
    End Sub

    ''' <summary>
    ''' Turns on the export, save, edit and print commands. Only UpdateScrollBar calls it, and only
    ''' once the table has rows. Nothing here turns them off again.
    ''' </summary>
    Private Sub EnableStuff()
        CollectRefreshCPCDataToolStripMenuItem.Enabled = True
        SaveAsCSVToolStripMenuItem.Enabled = True
        SaveAsHTMLToolStripMenuItem.Enabled = True
        SaveKeywordsToolStripMenuItem.Enabled = True
        SaveKeywordsAsToolStripMenuItem.Enabled = True
        SaveAsAWAReportToolStripMenuItem.Enabled = True
        SelectAllToolStripMenuItem.Enabled = True
        DeleteSelectedToolStripMenuItem.Enabled = True
        TagSelectedToolStripMenuItem.Enabled = True
        RemoveTagsToolStripMenuItem.Enabled = True
        tsbtnSaveAWA.Enabled = True
        tsbtnCSV.Enabled = True
        tsbtnHTML.Enabled = True
        tsbtnKeywords.Enabled = True
        tsbtnPrint.Enabled = True
    End Sub

    ''' <summary>
    ''' Called after rows are added or removed, after data binding completes and after list changes.
    ''' It optionally scrolls the grid one row and then recomputes the status-bar totals.
    ''' </summary>
    Private Sub UpdateScrollBar()
        If My.Settings.AutoScroll Then
            If dgvResults.Visible = True Then
                ' The grid's vertical scroll bar is found among its child controls. The view is
                ' advanced one row only while that bar is visible, meaning the rows overflow the
                ' grid.
                For Each con As Control In dgvResults.Controls
                    If TypeOf con Is VScrollBar Then
                        Dim scroll As VScrollBar = CType(con, VScrollBar)
                        If scroll.Visible = True Then
                            dgvResults.FirstDisplayedScrollingRowIndex = dgvResults.FirstDisplayedScrollingRowIndex + 1
                        End If
                    End If
                Next
            End If
        End If
        ' The test uses the table's row count while the sums use the grid's rows. If a filter
        ' hides every row, the totals become 0. If the table is empty, the labels keep their
        ' previous text.
        If dsResults.Tables("tblResults").Rows.Count > 0 Then
            EnableStuff()
            Dim iResults As Long
            Dim iSearches As Long
            For Each row As DataGridViewRow In dgvResults.Rows
                ' Sums over the visible rows only, so the totals follow the active filter.
                iSearches += CLng(row.Cells("clmSearches").Value)
                iResults += CLng(row.Cells("clmResults").Value)
            Next
            ' "N0" groups digits with no decimals: 1234567 shows as 1,234,567 under an English
            ' culture.
            sslblTotalSearches.Text = "Total Searches: " & iSearches.ToString("N0")
            sslblTotalKeywords.Text = "Total Keywords: " & dgvResults.Rows.Count.ToString
            sslblTotalResults.Text = "Total Results: " & iResults.ToString("N0")
        End If
    End Sub

    Private Sub Under8ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Under8ToolStripMenuItem.Click
        ' Each preset replaces the current filter rather than combining with it. This one and
        ' FirstPageGoogle set the same filter and sort.
        bsResults.Filter = "clmGoogleAds < 8"
        bsResults.Sort = "clmGoogleAds ASC"
    End Sub

    Private Sub Under16ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Under16ToolStripMenuItem.Click
        bsResults.Filter = "clmGoogleAds < 16"
        bsResults.Sort = "clmGoogleAds ASC"
    End Sub

    Private Sub Under24ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Under24ToolStripMenuItem.Click
        bsResults.Filter = "clmGoogleAds < 24"
        bsResults.Sort = "clmGoogleAds ASC"
    End Sub

    Private Sub Under10ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Under10ToolStripMenuItem.Click
        bsResults.Filter = "clmMSNAds < 10"
        bsResults.Sort = "clmMSNAds ASC"
    End Sub

    Private Sub Under20ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Under20ToolStripMenuItem.Click
        bsResults.Filter = "clmMSNAds < 20"
        bsResults.Sort = "clmMSNAds ASC"
    End Sub

    Private Sub Under30ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Under30ToolStripMenuItem.Click
        bsResults.Filter = "clmMSNAds < 30"
        bsResults.Sort = "clmMSNAds ASC"
    End Sub

    Private Sub Under40ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Under40ToolStripMenuItem.Click
        bsResults.Filter = "clmMSNAds < 40"
        bsResults.Sort = "clmMSNAds ASC"
    End Sub

    Private Sub FirstPageGoogleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstPageGoogleToolStripMenuItem.Click
        bsResults.Filter = "clmGoogleAds < 8"
        bsResults.Sort = "clmGoogleAds ASC"
    End Sub

    Private Sub FirstPageMSNToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstPageMSNToolStripMenuItem.Click
        bsResults.Filter = "clmMSNAds < 5"
        bsResults.Sort = "clmMSNAds ASC"
    End Sub

    Private Sub LowestRSRatioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LowestRSRatioToolStripMenuItem.Click
        ' Clears any filter and only re-sorts. The ratio presets below do the same.
        bsResults.Filter = ""
        bsResults.Sort = "clmRS ASC"
    End Sub

    Private Sub MostPopularKeywordsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MostPopularKeywordsToolStripMenuItem.Click
        bsResults.Filter = ""
        bsResults.Sort = "clmSearches DESC"
    End Sub

    Private Sub BestKEIRatioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BestKEIRatioToolStripMenuItem.Click
        bsResults.Filter = ""
        bsResults.Sort = "clmKEI DESC"
    End Sub

    Private Sub Under050AClickToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Under050AClickToolStripMenuItem.Click
        ' The filter literal .5 is read by the data-column expression syntax as 0.5.
        bsResults.Filter = "clmCPC < .5"
        bsResults.Sort = "clmCPC ASC"
    End Sub

    Private Sub Under100AClickToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Under100AClickToolStripMenuItem.Click
        bsResults.Filter = "clmCPC < 1"
        bsResults.Sort = "clmCPC ASC"
    End Sub

    Private Sub Under500AClickToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Under500AClickToolStripMenuItem.Click
        bsResults.Filter = "clmCPC < 5"
        bsResults.Sort = "clmCPC ASC"
    End Sub

    Private Sub Over100ClicksADayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Over100ClicksADayToolStripMenuItem.Click
        ' Click presets keep rows strictly above the threshold: with "> 100", a row with exactly
        ' 100 clicks is hidden.
        bsResults.Filter = "clmClicks > 100"
        bsResults.Sort = "clmClicks DESC"
    End Sub

    Private Sub Over50ClicksADayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Over50ClicksADayToolStripMenuItem.Click
        bsResults.Filter = "clmClicks > 50"
        bsResults.Sort = "clmClicks DESC"
    End Sub

    Private Sub Over25ClicksADayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Over25ClicksADayToolStripMenuItem.Click
        bsResults.Filter = "clmClicks > 25"
        bsResults.Sort = "clmClicks DESC"
    End Sub

    Private Sub Over10ClicksADayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Over10ClicksADayToolStripMenuItem.Click
        bsResults.Filter = "clmClicks > 10"
        bsResults.Sort = "clmClicks DESC"
    End Sub

    Private Sub Over5ClicksADayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Over5ClicksADayToolStripMenuItem.Click
        bsResults.Filter = "clmClicks > 5"
        bsResults.Sort = "clmClicks DESC"
    End Sub

    Private Sub Over1ClickADayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Over1ClickADayToolStripMenuItem.Click
        bsResults.Filter = "clmClicks > 1"
        bsResults.Sort = "clmClicks DESC"
    End Sub

    Private Sub dgvResults_Added(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsAddedEventArgs) Handles dgvResults.RowsAdded
        ' Rows appended during a search pass through here one event at a time, which gives the
        ' one-row auto-scroll per addition.
        UpdateScrollBar()
    End Sub

    ''' <summary>
    ''' Mono's grid raises no RowsAdded for bound rows, so the totals are also brought up to date
    ''' once the grid holds them: after a binding (a loaded report, a crawl) or a filter or sort.
    ''' </summary>
    Private Sub dgvResults_DataBindingComplete(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvResults.DataBindingComplete, bsResults.ListChanged
        UpdateScrollBar()
    End Sub

    Private Sub tsbtnUseQuotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnUseQuotes.Click
        ' Stores the button's check state in the settings, so it persists between sessions.
        My.Settings.UseQuotes = tsbtnUseQuotes.Checked
    End Sub

    Private Sub tsbtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnPrint.Click
        ' The tag column is hidden for printing and shown again afterwards.
        dgvResults.Columns("clmCheck").Visible = False

        Dim myPrinter As New DGVPrinterHelper.DGVPrinter()
        myPrinter.Title = "Ad Word Analyzer results for:"
        myPrinter.SubTitle = Me.Text
        myPrinter.PageNumbers = True
        myPrinter.PageNumberInHeader = False
        myPrinter.PorportionalColumns = True
        myPrinter.PrintColumnHeaders = True
        myPrinter.PrintDataGridView(dgvResults)

        ' Shown again only after PrintDataGridView returns.
        dgvResults.Columns("clmCheck").Visible = True
    End Sub

    Private Sub OpenAsGoogleSearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxOpenInGoogle.Click, OpenAsGoogleSearchToolStripMenuItem.Click
        ' SelectedRows(0) needs a selected row. The right-click handler guarantees one when this
        ' is reached from the context menu. The keyword is URL-escaped, so spaces and symbols
        ' survive in the query.
        Process.Start("http://www.google.com/search?q=" + Uri.EscapeDataString(dgvResults.SelectedRows(0).Cells("clmKeyword").Value))
    End Sub

    Private Sub OpenAsMSNSearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxOpenInMSN.Click, OpenAsMSNSearchToolStripMenuItem.Click
        Process.Start("http://www.bing.com/search?q=" + Uri.EscapeDataString(dgvResults.SelectedRows(0).Cells("clmKeyword").Value))
    End Sub

    Private Sub ShowCompetingAdsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxShowCompetingAds.Click, ShowCompetingAdsToolStripMenuItem.Click
        ' Results from a loaded file have no crawler pages to search, so that case opens both web
        ' searches instead.
        If m_fileLoaded = False Then
            Dim frm As New frmAds
            frm.AllAds = True
            ' ResultFinder.Keyword must be set before FindAll, because the predicate FindByKeyword
            ' reads that shared value.
            ResultFinder.Keyword = dgvResults.SelectedRows(0).Cells("clmKeyword").Value
            Dim res As List(Of SearchEnginePage) = m_crawler.Results.FindAll(AddressOf ResultFinder.FindByKeyword)

            For Each srp As SearchEnginePage In res
                ' Collects the ads from every matching results page into one list for the dialog.
                frm.Ads.AddRange(srp.AdWords)
            Next
            frm.ShowDialog()
        Else
            Process.Start("http://www.google.com/search?q=" + Uri.EscapeDataString(dgvResults.SelectedRows(0).Cells("clmKeyword").Value))
            Process.Start("http://www.bing.com/search?q=" + Uri.EscapeDataString(dgvResults.SelectedRows(0).Cells("clmKeyword").Value))
        End If
    End Sub

    Public Sub AutoStartNewSearch(ByVal keyword As String)
        tstxtKeyword.Text = keyword
        ' The search starts before the toolbar is disabled, so this window runs only the search
        ' for the given keyword.
        StartSearch()
        tsSearch.Enabled = False
    End Sub

    Private Sub LaunchInNewSearchWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctxLaunchInNewWindow.Click, LaunchInNewSearchWindowToolStripMenuItem.Click
        Dim frm As New frmSearch
        ' The new window is made a child of the default frmMain instance and starts its search
        ' before it is shown.
        frm.MdiParent = frmMain
        frm.AutoStartNewSearch(dgvResults.SelectedRows(0).Cells("clmKeyword").Value)
        frm.Show()
    End Sub


    Private Sub dgvResults_RowsRemoved(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles dgvResults.RowsRemoved
        UpdateScrollBar()
    End Sub

    Private Sub ClearFiltersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearFiltersToolStripMenuItem.Click
        ' Only the filter is cleared. Any sort chosen by a preset stays in effect.
        bsResults.Filter = ""
    End Sub

    Private Sub tscboKeywordSource_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscboKeywordSource.TextChanged
        ' The typed sources clear and enable the keyword box. File mode locks the box and shows
        ' Browse, because the path comes from the dialog. Any other text leaves the toolbar as it
        ' was.
        Select Case tscboKeywordSource.Text
            Case "Wordtracker"
                tstxtKeyword.Text = ""
                tstxtKeyword.Enabled = True
                tsbtnBrowse.Visible = False
                tslblKeyword.Visible = True
                Me.tscboKeywordSource.Image = My.Resources.Resources.wordtracker
            Case "Google Sandbox"
                tstxtKeyword.Text = ""
                tstxtKeyword.Enabled = True
                tsbtnBrowse.Visible = False
                tslblKeyword.Visible = True
                Me.tscboKeywordSource.Image = My.Resources.Resources.imgGoogle
            Case "File"
                tstxtKeyword.Text = ""
                tstxtKeyword.Enabled = False
                tsbtnBrowse.Visible = True
                tslblKeyword.Visible = False
                Me.tscboKeywordSource.Image = My.Resources.Resources.Document_Text
            Case "Master Keyword File"
                ' Fills in the fixed name of the master file that SaveMasterKeywords_Click writes.
                tstxtKeyword.Text = "My Keywords.txt"
                tstxtKeyword.Enabled = False
                tsbtnBrowse.Visible = False
                tslblKeyword.Visible = False
                Me.tscboKeywordSource.Image = My.Resources.Resources.Document_Text
        End Select
    End Sub

    Private Sub tsbtnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnBrowse.Click
        Dim dlgOpen As New OpenFileDialog
        dlgOpen.Filter = "Keyword files | *.txt"
        Select Case dlgOpen.ShowDialog
            Case Windows.Forms.DialogResult.OK
                ' The chosen path goes into the keyword box, which File mode has disabled for
                ' typing. Cancelling leaves the box unchanged.
                tstxtKeyword.Text = dlgOpen.FileName
        End Select
    End Sub

    Private Sub dgvResults_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgvResults.CellMouseClick
        ' RowIndex is -1 for the header row, so header clicks are ignored. And is not
        ' short-circuiting, so all three tests are always evaluated.
        If e.Button = Windows.Forms.MouseButtons.Right And dgvResults.Rows.Count > 0 And e.RowIndex >= 0 Then
            For Each row As DataGridViewRow In dgvResults.SelectedRows
                row.Selected = False
            Next
            ' After this, exactly one row is selected, so the context-menu commands act on the row
            ' under the cursor.
            dgvResults.Rows(e.RowIndex).Selected = True
            ctxmenuDataGridView.Show(Cursor.Position)
        End If
    End Sub

    Private Sub NoQuotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoQuotesToolStripMenuItem.Click
        ' This flag and the two below are the ones SaveKeywords checks when it appends to the
        ' master file.
        My.Settings.KWSavingNoQuotes = NoQuotesToolStripMenuItem.Checked
    End Sub

    Private Sub QuotesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles QuotesToolStripMenuItem.Click
        My.Settings.KWSavingQuotes = QuotesToolStripMenuItem.Checked
    End Sub

    Private Sub SquareBracketsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SquareBracketsToolStripMenuItem.Click
        My.Settings.KWSavingBrackets = SquareBracketsToolStripMenuItem.Checked
    End Sub

End Class
