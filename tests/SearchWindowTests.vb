Imports System.IO
Imports AdWord_Analyzer

''' <summary>
''' The search window's jobs (saving, reopening, filters, fields, edit, keyword saving, closing),
''' reached through its controls on rows loaded from a report.
''' </summary>
Public Class SearchWindowTests
    ''' <summary>
    ''' These are the shared default settings, so changes made here last beyond the test that makes
    ''' them.
    ''' </summary>
    Private Shared ReadOnly S As AdWord_Analyzer.My.MySettings = AdWord_Analyzer.My.MySettings.Default
    ''' <summary>
    ''' Blue hat has R/S and KEI of -1; the quoted CSV field keeps its quotes in the keyword, as
    ''' Shown later returns it.
    ''' </summary>
    Private Shared ReadOnly Lines() As String = {"red shoes,100,5000,50,2,7,1,0,0", "blue hat,0,200,-1,-1,12,4,0,0", """green car"",50,1000,20,2,3,0,0,0"}
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test writes into its own temp folder.
    ''' </summary>
    Private ReadOnly m_dir As String = NewTempFolder()

    ''' <summary>
    ''' Opens a report in a new search window, as File > Open does: loaded first, then shown.
    ''' </summary>
    Private Function Loaded(ByVal file As String) As frmSearch
        Dim frm As New frmSearch
        frm.LoadAWAFile(file)
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    Private Function Loaded() As frmSearch
        Return Loaded(WriteReport(m_dir, Lines))
    End Function

    ''' <summary>
    ''' The keywords of the rows the grid shows, in grid order.
    ''' </summary>
    Private Shared Function Shown(ByVal frm As frmSearch) As String()
        ' Only rows the grid shows are read, so rows a filter hides are left out.
        Return frm.dgvResults.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("clmKeyword").Value)).ToArray
    End Function

    ''' <summary>
    ''' Every row of the results table, as its values joined by commas.
    ''' </summary>
    Private Shared Function Table(ByVal frm As frmSearch) As String()
        ' The table keeps every row, whether or not a filter shows it.
        Return frm.dsResults.Tables("tblResults").Rows.Cast(Of DataRow).Select(Function(r) String.Join(",", r.ItemArray)).ToArray
    End Function

    <Fact>
    Public Sub SavedReportReopensWithSameRows()
        Dim frm As frmSearch = Loaded()
        Dim awa As String = Path.Combine(m_dir, "out.awa")
        ' The private writer is called with a path directly, so no save dialog opens.
        Run(GetType(frmSearch), frm, "WriteCSV", awa)
        Dim again As frmSearch = Loaded(awa)
        Assert.Equal(Table(frm), Table(again))
        ' A -1 R/S is stored as -1 but formatted as "-" in the grid.
        Assert.Equal(-1, again.dsResults.Tables("tblResults").Rows(1)("clmRS"))
        Assert.Equal("-", again.dgvResults.Rows(1).Cells("clmRS").FormattedValue)
        frm.Close()
        again.Close()
    End Sub

    <Fact>
    Public Sub HtmlReportHasVisibleColumnsAndGoogleLinks()
        Dim frm As frmSearch = Loaded()
        ' The click hides R/S; KEI starts hidden, so neither heading may appear.
        frm.mnuiRS.PerformClick()
        Dim html As String = Path.Combine(m_dir, "r.html")
        Run(GetType(frmSearch), frm, "WriteHTML", html)
        frm.Close()
        Dim text As String = File.ReadAllText(html)
        Assert.Contains("<b>Keyword</b>", text)
        Assert.Contains("<b>Google Ads</b>", text)
        Assert.DoesNotContain("<b>R/S</b>", text)
        Assert.DoesNotContain("<b>KEI</b>", text)
        ' The Google Ads count links to a search for the keyword, with its space written as a plus
        ' sign.
        Assert.Contains("q=red+shoes"">7</a>", text)
        Assert.Contains("<td><font face=arial>blue hat</font></td>", text)
    End Sub

    <Fact>
    Public Sub MasterKeywordSaveKeepsTagsFormatsAndNoDuplicates()
        Dim master As String = Path.Combine(m_dir, "Ad Word Analyzer\My Keywords.txt")
        Dim frm As frmSearch = Loaded()
        ' True selects saving to the master keyword file.
        Dim save As Action = Sub() Run(GetType(frmSearch), frm, "SaveKeywords", master, True)
        S.KWSavingNoQuotes = True : S.KWSavingQuotes = False : S.KWSavingBrackets = False
        ' With only the plain format on and just blue hat tagged, only its plain line is saved.
        frm.dsResults.Tables("tblResults").Rows(1)("clmCheck") = True
        save()
        Assert.Equal({"blue hat"}, File.ReadAllLines(master))
        frm.dsResults.Tables("tblResults").Rows(1)("clmCheck") = False
        S.KWSavingQuotes = True : S.KWSavingBrackets = True
        ' With no row tagged, every row is saved in all three formats, except that blue hat,
        ' already in the file, gains none; the second pass adds nothing.
        For i As Integer = 1 To 2
            save()
            Assert.Equal({"blue hat", "red shoes", """red shoes""", "[red shoes]", """green car""", """""green car""""", "[""green car""]"}, File.ReadAllLines(master))
        Next
        ' With only quotes on, a second save finds the quoted lines and adds none.
        File.Delete(master)
        S.KWSavingNoQuotes = False : S.KWSavingBrackets = False
        save()
        save()
        Assert.Equal({"""red shoes""", """blue hat""", """""green car"""""}, File.ReadAllLines(master))

        Dim asFile As String = Path.Combine(m_dir, "as.txt")
        File.WriteAllText(asFile, "old" & vbLf)
        ' The filter leaves the rows with 7 and 3 Google Ads; saving to a chosen file replaces its
        ' "old" line with only those two.
        frm.Under8ToolStripMenuItem.PerformClick()
        Run(GetType(frmSearch), frm, "SaveKeywords", asFile, False)
        Assert.Equal({"green car", "red shoes"}, File.ReadAllLines(asFile))
        frm.Close()
    End Sub

    <Fact>
    Public Sub FilterPresetsCustomFilterAndClear()
        Dim frm As frmSearch = Loaded()
        frm.Under8ToolStripMenuItem.PerformClick()
        ' Blue hat, with 12 Google Ads, is hidden by the preset.
        Assert.Equal({"""green car""", "red shoes"}, Shown(frm))
        frm.ClearFiltersToolStripMenuItem.PerformClick()
        Assert.Equal(3, Shown(frm).Length)
        WithDialogs(Sub() frm.CustomFiltersToolStripMenuItem.PerformClick(),
                    Sub(f)
                        Dim d As frmFilter = CType(f, frmFilter)
                        ' A custom Google Ads below 8 filter leaves the same rows as the preset;
                        ' they are sorted because grid order is not checked here.
                        d.cboField.SelectedItem = "Google Ads" : d.cboOperator.SelectedItem = "<" : d.nudValue.Value = 8
                        d.btnOK.PerformClick()
                    End Sub)
        Assert.Equal({"""green car""", "red shoes"}, Shown(frm).OrderBy(Function(k) k))
        frm.Close()
    End Sub

    <Fact>
    Public Sub TotalsFollowLoadedReportAndFilters()
        Dim frm As frmSearch = Loaded(WriteReport(m_dir, "coffee beans,24000,4,0,144000000,2,2,1.21,62", "garden tools,9900,1,0,98010000,2,2,0.71,19", "herbs,0,1,-1,0,0,0,0.05,0.1"))
        Dim totals = Function() String.Join("|", frm.sslblTotalKeywords.Text, frm.sslblTotalSearches.Text, frm.sslblTotalResults.Text)
        ' Searches add up to 24,000 + 9,900 + 0 = 33,900 and results to 4 + 1 + 1 = 6.
        Assert.Equal("Total Keywords: 3|Total Searches: 33,900|Total Results: 6", totals())
        frm.Under100AClickToolStripMenuItem.PerformClick()
        ' The preset leaves garden tools and herbs: 9,900 + 0 searches and 1 + 1 results.
        Assert.Equal("Total Keywords: 2|Total Searches: 9,900|Total Results: 2", totals())
        frm.Close()
    End Sub

    <Fact>
    Public Sub FieldsMenuHidesAndShowsColumn()
        Dim frm As frmSearch = Loaded()
        ' KEI starts hidden, so the first click shows it and the second hides it again.
        frm.mnuiKEI.PerformClick()
        Assert.True(frm.clmKEI.Visible)
        frm.mnuiKEI.PerformClick()
        Assert.False(frm.clmKEI.Visible)
        frm.Close()
    End Sub

    <Fact>
    Public Sub EditTagsAndDeletes()
        Dim frm As frmSearch = Loaded()
        Dim tags = Function() frm.dsResults.Tables("tblResults").Rows.Cast(Of DataRow).Select(Function(r) CBool(r("clmCheck"))).ToArray
        frm.SelectAllToolStripMenuItem.PerformClick()
        frm.TagSelectedToolStripMenuItem.PerformClick()
        Assert.Equal({True, True, True}, tags())
        frm.RemoveTagsToolStripMenuItem.PerformClick()
        Assert.Equal({False, False, False}, tags())
        Dim header As New DataGridViewCellMouseEventArgs(frm.clmCheck.Index, -1, 5, 5, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        ' OnColumnHeaderMouseClick is protected on DataGridView, so reflection raises a left click
        ' on the check column's header, row -1; the first click tags every row and the second
        ' clears them.
        Run(GetType(DataGridView), frm.dgvResults, "OnColumnHeaderMouseClick", header)
        Assert.Equal({True, True, True}, tags())
        Run(GetType(DataGridView), frm.dgvResults, "OnColumnHeaderMouseClick", header)
        Assert.Equal({False, False, False}, tags())
        frm.SelectAllToolStripMenuItem.PerformClick()
        frm.DeleteSelectedToolStripMenuItem.PerformClick()
        Assert.Empty(Shown(frm))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedRowsAsks()
        ' Ad counting and quoted search are turned off for this run; the Finally block turns the
        ' ad counts back on.
        S.GoogleAdCount = False : S.MSNAdCount = False : S.UseQuotes = False
        Dim kw As String = Path.Combine(m_dir, "kw.txt")
        File.WriteAllLines(kw, {"red shoes", "blue hat"})
        Dim frm As New frmSearch
        frm.Show()
        Try
            frm.FileDropDown.PerformClick()
            ' After the file choice, the keyword box takes a path, and the test expects one row
            ' per line of the file.
            frm.tstxtKeyword.Text = kw
            WithDialogs(Sub() frm.tsbtnStartSearch.PerformClick(), Answer(DialogResult.No))
            Assert.Equal(2, Shown(frm).Length)
            ' Cancelling the close question keeps the window open with its rows.
            WithDialogs(Sub() frm.Close(), Answer(DialogResult.Cancel))
            Assert.True(frm.Visible)
            Assert.Equal(2, Shown(frm).Length)
            ' Answering No lets the close go ahead, and the form is disposed.
            WithDialogs(Sub() frm.Close(), Answer(DialogResult.No))
            Assert.True(frm.IsDisposed)
        Finally
            S.GoogleAdCount = True : S.MSNAdCount = True
        End Try
    End Sub

    <Fact>
    Public Sub KeywordSavingTogglesChangeSettings()
        S.KWSavingNoQuotes = True : S.KWSavingQuotes = False : S.KWSavingBrackets = False
        Dim frm As New frmSearch
        frm.Show()
        ' Each click flips its own setting, so the plain format turns off and the quotes and
        ' brackets formats turn on.
        frm.NoQuotesToolStripMenuItem.PerformClick()
        frm.QuotesToolStripMenuItem.PerformClick()
        frm.SquareBracketsToolStripMenuItem.PerformClick()
        Assert.Equal({False, True, True}, {S.KWSavingNoQuotes, S.KWSavingQuotes, S.KWSavingBrackets})
        Dim before As Boolean = S.UseQuotes
        frm.tsbtnUseQuotes.PerformClick()
        Assert.NotEqual(before, S.UseQuotes)
        frm.Close()
    End Sub
End Class
