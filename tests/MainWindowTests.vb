Imports System.IO
Imports AdWord_Analyzer

''' <summary>
''' Jobs reached from the main window: windows, competing ads, launching a search window, the
''' desktop opener, settings, the datacenter menu and the About box.
''' </summary>
Public Class MainWindowTests

    ''' <summary>Loads a one-row .awa report into a search window and selects the row.</summary>
    Private Shared Sub LoadRow(ByVal frm As frmSearch, ByVal keyword As String)
        ' The row follows the header WriteReport writes, so "blue shoes" gets 100 searches, 1000
        ' results, R/S 0.1, KEI 10, 3 Google Ads and 2 MSN Ads; the report goes into a fresh temp
        ' folder of its own.
        frm.LoadAWAFile(WriteReport(NewTempFolder(), keyword & ",100,1000,0.1,10,3,2,0,0"))
        ' Pending messages are handled before row 0 is indexed and selected, so the loaded rows
        ' have reached the grid by then.
        Application.DoEvents()
        frm.dgvResults.Rows(0).Selected = True
    End Sub

    <Fact>
    Public Sub WindowsMenuAddsArrangesAndClosesChildren()
        Dim main As New frmMain
        main.Show()
        main.NewToolStripMenuItem.PerformClick()
        main.tsbtnNew.PerformClick()
        main.NewWindowToolStripMenuItem.PerformClick()
        Application.DoEvents()
        ' The expected titles show that showing the main window already gives one child, and each
        ' of the three commands adds one more, four in all; the titles are sorted so the child
        ' order is not relied on.
        Dim kids() As Form = main.MdiChildren
        Assert.Equal({"New Search 1", "Search 1", "Search 2", "Search 3"}, kids.Select(Function(f) f.Text).OrderBy(Function(t) t))
        main.CascadeToolStripMenuItem.PerformClick()
        ' Cascade offsets each window, so all four locations differ.
        Assert.Equal(4, kids.Select(Function(f) f.Location).Distinct().Count())
        main.TileVerticalToolStripMenuItem.PerformClick()
        ' Tile Vertical sets the windows side by side, so they share one Top value.
        Assert.Single(kids.Select(Function(f) f.Top).Distinct())
        main.TileHorizontalToolStripMenuItem.PerformClick()
        ' Tile Horizontal stacks them, so they share one Left value.
        Assert.Single(kids.Select(Function(f) f.Left).Distinct())
        ' Arrange Icons is only checked for not throwing; Close All must then leave no child once
        ' pending messages have run.
        main.ArrangeIconsToolStripMenuItem.PerformClick()
        main.CloseAllToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Assert.Empty(main.MdiChildren)
        main.Close()
    End Sub

    <Fact>
    Public Sub CompetingAdsAreListedAndSaved()
        Dim frm As New frmAds With {.AllAds = True, .Keyword = "shoes"}
        ' One Google and one MSN ad, at positions 1 and 2; the grid lists both kinds while AllAds
        ' is set.
        frm.Ads.Add(New SEOParse.GoogleAdWord With {.Title = "Blue Shoes", .TextLine1 = "Cheap", .TextLine2 = "Fast", .URLLine = "shoes.example", .Position = 1})
        frm.Ads.Add(New SEOParse.MSNAdWord With {.Title = "Red Shoes", .TextLine1 = "Soft", .TextLine2 = "Warm", .URLLine = "red.example", .Position = 2})
        frm.Show()
        Application.DoEvents()
        Assert.Equal(2, frm.dgvAds.Rows.Count)
        Dim row As DataGridViewRow = frm.dgvAds.Rows(1)
        ' Cell 0 holds the position, cell 2 the title and both text lines joined by new lines, and
        ' cell 3 the display URL; cell 1 is not checked.
        Assert.Equal({"2", "Red Shoes" & Environment.NewLine & "Soft" & Environment.NewLine & "Warm", "red.example"}, {CStr(row.Cells(0).Value), row.Cells(2).Value, row.Cells(3).Value})
        ' Save opens Mono's managed SaveFileDialog: type the name and press its Save button.
        Dim target As String = Path.Combine(NewTempFolder(), "ads.txt")
        ' The one answer fills the editable combo box, the one with DropDown style, with the full
        ' target path before pressing Save; WithDialogs fails if no dialog appears.
        WithDialogs(Sub() frm.btnSave.PerformClick(), Sub(f)
                                                          f.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = target
                                                          f.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick()
                                                      End Sub)
        frm.Close()
        ' The expected file has a heading line with the keyword and a blank line, then a five-line
        ' block and a blank line per ad, labelled the same way for both ad kinds.
        Assert.Equal({"Competing Ads Summary: shoes", "", "Google Ad Postion: 1", "Blue Shoes", "Cheap", "Fast", "URL: shoes.example", "",
                      "Google Ad Postion: 2", "Red Shoes", "Soft", "Warm", "URL: red.example", ""}, File.ReadAllLines(target))

        ' Printing 24 ads where a page holds 12 (960 / 80) takes two pages.
        For i As Integer = 3 To 24
            ' Positions 3 to 24 bring the list to 24 ads; these have a title and URL but no text
            ' lines.
            frm.Ads.Add(New SEOParse.GoogleAdWord With {.Title = "Ad", .URLLine = "ad.example", .Position = i})
        Next
        Dim pages As Integer = 0
        ' The print handler is called directly on a bitmap's Graphics, so no printer or print
        ' dialog is needed.
        Using g As Graphics = Graphics.FromImage(New Bitmap(850, 1100))
            Dim page As Printing.PrintPageEventArgs
            Do
                ' Each pass builds new arguments, since HasMorePages is read from the arguments of
                ' the pass just printed; the margin rectangle gives the 960 height the 12-per-page
                ' sum uses.
                page = New Printing.PrintPageEventArgs(g, New Rectangle(50, 50, 750, 960), New Rectangle(0, 0, 850, 1100), Nothing)
                ' The handler is private, so reflection calls it, with the form as sender.
                Run(GetType(frmAds), frm, "printDoc_PrintPage", frm, page)
                pages += 1
            Loop While page.HasMorePages And pages < 5
        End Using
        ' The first call prints ads 1 to 12 and sets HasMorePages, the second prints 13 to 24 and
        ' leaves it False, so two pages; the cap of 5 ends the loop if the flag never clears.
        Assert.Equal(2, pages)
    End Sub

    <Fact>
    Public Sub LaunchInNewSearchWindowStartsSearchForKeyword()
        ' frmSearch makes the new window a child of the default frmMain instance.
        Dim main As frmMain = AdWord_Analyzer.My.MyProject.Forms.frmMain
        main.Show()
        Application.DoEvents()
        ' The first child is the search window that showing the main window creates.
        Dim src As frmSearch = CType(main.MdiChildren(0), frmSearch)
        LoadRow(src, "blue shoes")
        ' The default source, Wordtracker, opens the suggest page (a WebBrowser that never loads here).
        WithDialogs(Sub() src.LaunchInNewSearchWindowToolStripMenuItem.PerformClick(), Answer(DialogResult.Cancel))
        ' Exactly one other search window must now exist, the one the command opened.
        Dim child As frmSearch = main.MdiChildren.OfType(Of frmSearch).Single(Function(f) f IsNot src)
        Assert.Equal("blue shoes", child.tstxtKeyword.Text)
        Assert.Equal("blue shoes", child.Text)
        ' While the crawl runs, Stop is enabled and the search tool strip is disabled.
        Assert.True(child.StopSearchToolStripMenuItem.Enabled)
        Assert.False(child.tsSearch.Enabled)
        ' Stop the crawl before its timer finishes it; the finish asks about CPC data: No.
        WithDialogs(Sub() child.StopSearchToolStripMenuItem.PerformClick(), Answer(DialogResult.No))
        main.Close()
    End Sub

    <Fact>
    Public Sub SettingsDialogLoadsAndSavesEverySetting()
        Dim s As AdWord_Analyzer.My.MySettings = AdWord_Analyzer.My.MySettings.Default
        ' The sound file sits under the test's base directory, so the test button has a real file
        ' to play.
        Dim wav As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DataFiles", "chimes.wav")
        ' Each setting gets a value that can be told apart in the loaded dialog: a specific
        ' country with a German host, and mostly True flags.
        s.GoogleDatacenter = "www.google.de" : s.USOnly = False : s.MyCountry = False : s.SpecificCountry = True
        s.SearchTimeout = 7 : s.MaxSearchPages = 2 : s.UserAgent = "UA1" : s.KWSavingNoQuotes = False : s.KWSavingQuotes = True
        s.KWSavingBrackets = True : s.AutoScroll = True : s.UseQuotes = True : s.PlaySound = True : s.SoundFile = wav
        Dim main As New frmMain
        main.Show()
        ' These are filled inside the answer, because the dialog is gone by the time WithDialogs
        ' returns.
        Dim loaded As String = "", us As String = "", mine As String = ""
        Dim soundError As Exception = Nothing
        ' The dialog is filled and checked inside the answer; asserts wait until it has closed.
        WithDialogs(Sub() main.SettingsToolStripMenuItem.PerformClick(),
                    Sub(f)
                        Dim d As frmSettings = CType(f, frmSettings)
                        ' The thirteen values are joined in a fixed order; Booleans join as True
                        ' or False.
                        loaded = String.Join("|", d.cboGoogleHost.Text, d.cboGoogleHost.Enabled, d.rdoSpecificCountry.Checked, d.txtTimeout.Text, d.txtPageLimit.Text, d.txtUserAgent.Text,
                                             d.chkNoQuotes.Checked, d.chkQuotes.Checked, d.chkSquareBrackets.Checked, d.chkAutoScroll.Checked, d.chkSearchQuotes.Checked, d.chkPlaySound.Checked, d.txtSoundFile.Text)
                        ' Choosing US only is expected to switch the host to www-sj.google.com and
                        ' disable the host box.
                        d.rdoUSOnly.Checked = True
                        us = d.cboGoogleHost.Text & "|" & d.cboGoogleHost.Enabled
                        d.rdoMyCountry.Checked = True
                        mine = d.cboGoogleHost.Text & "|" & d.cboGoogleHost.Enabled
                        ' An exception here would escape from the timer's Tick handler, not from
                        ' the test body, so it is kept and checked after the dialog closes.
                        Try
                            d.btnTestSound.PerformClick()
                        Catch ex As Exception
                            soundError = ex
                        End Try
                        ' Every editable field is changed so the save can be told apart from the
                        ' loaded values.
                        d.txtTimeout.Text = "60" : d.txtPageLimit.Text = "5" : d.txtUserAgent.Text = "UA2"
                        d.chkNoQuotes.Checked = True : d.chkQuotes.Checked = False : d.chkSquareBrackets.Checked = False
                        d.chkAutoScroll.Checked = False : d.chkSearchQuotes.Checked = False : d.chkPlaySound.Checked = False : d.txtSoundFile.Text = ""
                        d.btnOK.PerformClick()
                    End Sub)
        main.Close()
        Assert.Equal("www.google.de|True|True|7|2|UA1|False|True|True|True|True|True|" & wav, loaded)
        Assert.Equal("www-sj.google.com|False", us)
        Assert.Equal("www.google.com|False", mine)
        Assert.Null(soundError)
        ' The saved host and country flags come from the last radio choice, my country; every
        ' other field holds its new value, with an empty sound file.
        Assert.Equal("www.google.com|False|True|False|60|5|UA2|True|False|False|False|False|False|",
                     String.Join("|", s.GoogleDatacenter, s.USOnly, s.MyCountry, s.SpecificCountry, s.SearchTimeout, s.MaxSearchPages, s.UserAgent,
                                 s.KWSavingNoQuotes, s.KWSavingQuotes, s.KWSavingBrackets, s.AutoScroll, s.UseQuotes, s.PlaySound, s.SoundFile))

        ' An empty timeout and a page limit that is no number keep their saved values; the rest is saved.
        main = New frmMain
        main.Show()
        WithDialogs(Sub() main.SettingsToolStripMenuItem.PerformClick(),
                    Sub(f)
                        Dim d As frmSettings = CType(f, frmSettings)
                        d.txtTimeout.Text = "" : d.txtPageLimit.Text = "five" : d.txtUserAgent.Text = "UA3"
                        d.btnOK.PerformClick()
                    End Sub)
        main.Close()
        ' The timeout stays 60 and the page limit 5 from the first save, while the user agent
        ' changes to UA3.
        Assert.Equal("60|5|UA3", String.Join("|", s.SearchTimeout, s.MaxSearchPages, s.UserAgent))
    End Sub

    <Fact>
    Public Sub SavedSettingsKeepUntouchedDefaults()
        ' The saved file is found and removed, so a new settings instance holds only defaults.
        AdWord_Analyzer.My.Settings.MSNAdCount = True
        AdWord_Analyzer.My.Settings.Save()
        ' The most recently written user.config under local application data is taken to be the
        ' one just saved.
        Dim config As String = New DirectoryInfo(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData)) _
            .GetFiles("user.config", SearchOption.AllDirectories).OrderBy(Function(f) f.LastWriteTimeUtc).Last().FullName
        File.Delete(config)
        ' A new instance sets only MSNAdCount and saves, so the file holds that one changed value.
        Dim first As New AdWord_Analyzer.My.MySettings
        first.MSNAdCount = False
        first.Save()
        ' This fresh instance reads the file again; the other three settings fall back to their
        ' defaults.
        Dim fresh As New AdWord_Analyzer.My.MySettings
        Dim kept As String = String.Join("|", fresh.MSNAdCount, fresh.GoogleDatacenter, fresh.UserAgent, fresh.SearchTimeout)
        ' The file is removed again so later tests do not load this value.
        File.Delete(config)
        Assert.Equal("False|www.google.com|Mozilla/4.0 (compatible; MSIE 8.0; Windows NT 5.1)|60", kept)
    End Sub

    <Fact>
    Public Sub DatacenterMenuAndAdCountTogglesSetSettings()
        Dim s As AdWord_Analyzer.My.MySettings = AdWord_Analyzer.My.MySettings.Default
        s.GoogleDatacenter = "www.google.com" : s.USOnly = True : s.MyCountry = True : s.SpecificCountry = False
        s.GoogleAdCount = True : s.MSNAdCount = True
        Dim main As New frmMain
        main.Show()
        ' Each toggle flips its own setting: two clicks turn both off, two more turn both back on.
        main.tsDataCenterGoogleAdCount.PerformClick()
        main.tsDataCenterMSNAdCount.PerformClick()
        Assert.False(s.GoogleAdCount Or s.MSNAdCount)
        main.tsDataCenterGoogleAdCount.PerformClick()
        main.tsDataCenterMSNAdCount.PerformClick()
        Assert.True(s.GoogleAdCount And s.MSNAdCount)
        ' Picking Germany and then the United Kingdom leaves the last pick as host, with only
        ' SpecificCountry set.
        main.GermanyToolStripMenuItem.PerformClick()
        main.UnitedKingdomToolStripMenuItem.PerformClick()
        Assert.Equal("www.google.co.uk|False|False|True", String.Join("|", s.GoogleDatacenter, s.USOnly, s.MyCountry, s.SpecificCountry))
        ' The parent menu's items are searched so the United Kingdom item is the only one checked,
        ' Germany having been cleared.
        Dim countries As ToolStripItemCollection = CType(main.UnitedKingdomToolStripMenuItem.OwnerItem, ToolStripMenuItem).DropDownItems
        Assert.Same(main.UnitedKingdomToolStripMenuItem, countries.OfType(Of ToolStripMenuItem).Single(Function(i) i.Checked))
        main.Close()
    End Sub

    <Fact>
    Public Sub AboutShowsTitleAndVersion()
        Dim main As New frmMain
        main.Show()
        Dim seen As String = ""
        WithDialogs(Sub() main.AboutToolStripMenuItem.PerformClick(),
                    Sub(f)
                        Dim a As AboutBox = CType(f, AboutBox)
                        ' The caption, title label and version label are kept and checked once the
                        ' box has closed.
                        seen = a.Text & "|" & a.lblTitle.Text & "|" & a.lblVersion.Text
                        a.btnOK.PerformClick()
                    End Sub)
        main.Close()
        Assert.Equal("About Ad Word Analyzer|Ad Word Analyzer|Version 4.0.0.0", seen)
    End Sub
End Class
