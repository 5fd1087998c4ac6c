Partial Class frmSearch
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.dgvResults = New System.Windows.Forms.DataGridView
        Me.bsResults = New System.Windows.Forms.BindingSource(Me.components)
        Me.dsResults = New System.Data.DataSet
        Me.tblResults = New System.Data.DataTable
        Me.DataColumn1 = New System.Data.DataColumn
        Me.DataColumn2 = New System.Data.DataColumn
        Me.DataColumn3 = New System.Data.DataColumn
        Me.DataColumn4 = New System.Data.DataColumn
        Me.DataColumn5 = New System.Data.DataColumn
        Me.DataColumn6 = New System.Data.DataColumn
        Me.DataColumn7 = New System.Data.DataColumn
        Me.DataColumn8 = New System.Data.DataColumn
        Me.DataColumn9 = New System.Data.DataColumn
        Me.DataColumn10 = New System.Data.DataColumn
        Me.ctxmenuDataGridView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ctxLaunchInNewWindow = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxShowCompetingAds = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.ctxOpenInGoogle = New System.Windows.Forms.ToolStripMenuItem
        Me.ctxOpenInMSN = New System.Windows.Forms.ToolStripMenuItem
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.mnuSearch = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.StopSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.CollectRefreshCPCDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveAsCSVToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsHTMLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveKeywordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveKeywordsAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveAsAWAReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DeleteSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.TagSelectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RemoveTagsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FieldsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuiTagged = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuiKeyword = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuiSearches = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuiResults = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuiRS = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuiKEI = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuiGoogleAds = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuiMSNAds = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuiCPC = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuiEstClicks = New System.Windows.Forms.ToolStripMenuItem
        Me.FiltersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LowGoogleAdwordCompetitionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Under8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Under16ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Under24ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LowMSNAdCompetitionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Under10ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Under20ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Under30ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Under40ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.FirstPageAdsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FirstPageGoogleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FirstPageMSNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.LowestRSRatioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MostPopularKeywordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BestKEIRatioToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.LowestCPCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Under050AClickToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Under100AClickToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Under500AClickToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HighestDailyAdClicksToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Over100ClicksADayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Over50ClicksADayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Over25ClicksADayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Over10ClicksADayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Over5ClicksADayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Over1ClickADayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.CustomFiltersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.ClearFiltersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ItemToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LaunchInNewSearchWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShowCompetingAdsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.OpenAsGoogleSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenAsMSNSearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.KeywordSavingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NoQuotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.QuotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SquareBracketsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsMain = New System.Windows.Forms.ToolStrip
        Me.tsbtnStopSearch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnSaveAWA = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnCSV = New System.Windows.Forms.ToolStripButton
        Me.tsbtnHTML = New System.Windows.Forms.ToolStripButton
        Me.tsbtnKeywords = New System.Windows.Forms.ToolStripButton
        Me.tsbtnPrint = New System.Windows.Forms.ToolStripButton
        Me.tsSearch = New System.Windows.Forms.ToolStrip
        Me.tslblSearchUsing = New System.Windows.Forms.ToolStripLabel
        Me.tscboKeywordSource = New System.Windows.Forms.ToolStripDropDownButton
        Me.GoogleSandboxDropDown = New System.Windows.Forms.ToolStripMenuItem
        Me.WordtrackerDropDown = New System.Windows.Forms.ToolStripMenuItem
        Me.FileDropDown = New System.Windows.Forms.ToolStripMenuItem
        Me.MasterKeywordFileDropDown = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnBrowse = New System.Windows.Forms.ToolStripButton
        Me.tslblKeyword = New System.Windows.Forms.ToolStripLabel
        Me.tstxtKeyword = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnUseQuotes = New System.Windows.Forms.ToolStripButton
        Me.tsbtnStartSearch = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.sslblCurrentWork = New System.Windows.Forms.ToolStripStatusLabel
        Me.sspbWorkProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.sslblProgress = New System.Windows.Forms.ToolStripStatusLabel
        Me.sslblTotalKeywords = New System.Windows.Forms.ToolStripStatusLabel
        Me.sslblTotalSearches = New System.Windows.Forms.ToolStripStatusLabel
        Me.sslblTotalResults = New System.Windows.Forms.ToolStripStatusLabel
        Me.clmCheck = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.clmKeyword = New System.Windows.Forms.DataGridViewLinkColumn
        Me.clmSearches = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmResults = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmRS = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmKEI = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmGoogleAds = New System.Windows.Forms.DataGridViewLinkColumn
        Me.clmMSNAds = New System.Windows.Forms.DataGridViewLinkColumn
        Me.clmCPC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmClicks = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.dgvResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bsResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tblResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctxmenuDataGridView.SuspendLayout()
        Me.mnuSearch.SuspendLayout()
        Me.tsMain.SuspendLayout()
        Me.tsSearch.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvResults
        '
        Me.dgvResults.AllowUserToAddRows = False
        Me.dgvResults.AllowUserToDeleteRows = False
        Me.dgvResults.AllowUserToOrderColumns = True
        Me.dgvResults.AllowUserToResizeRows = False
        Me.dgvResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvResults.AutoGenerateColumns = False
        Me.dgvResults.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmCheck, Me.clmKeyword, Me.clmSearches, Me.clmResults, Me.clmRS, Me.clmKEI, Me.clmGoogleAds, Me.clmMSNAds, Me.clmCPC, Me.clmClicks})
        Me.dgvResults.DataSource = Me.bsResults
        Me.dgvResults.Location = New System.Drawing.Point(0, 107)
        Me.dgvResults.Name = "dgvResults"
        Me.dgvResults.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgvResults.RowHeadersVisible = False
        Me.dgvResults.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvResults.Size = New System.Drawing.Size(1134, 380)
        Me.dgvResults.TabIndex = 5
        '
        'bsResults
        '
        Me.bsResults.DataSource = Me.dsResults
        Me.bsResults.DataMember = "tblResults"
        '
        'dsResults
        '
        Me.dsResults.DataSetName = "dsResults"
        Me.dsResults.Tables.AddRange(New System.Data.DataTable() {Me.tblResults})
        '
        'tblResults
        '
        Me.tblResults.Columns.AddRange(New System.Data.DataColumn() {Me.DataColumn1, Me.DataColumn2, Me.DataColumn3, Me.DataColumn4, Me.DataColumn5, Me.DataColumn6, Me.DataColumn7, Me.DataColumn8, Me.DataColumn9, Me.DataColumn10})
        Me.tblResults.TableName = "tblResults"
        '
        'DataColumn1
        '
        Me.DataColumn1.Caption = "Check"
        Me.DataColumn1.ColumnName = "clmCheck"
        Me.DataColumn1.DataType = GetType(Boolean)
        Me.DataColumn1.DefaultValue = False
        '
        'DataColumn2
        '
        Me.DataColumn2.Caption = "Keyword"
        Me.DataColumn2.ColumnName = "clmKeyword"
        '
        'DataColumn3
        '
        Me.DataColumn3.Caption = "Results"
        Me.DataColumn3.ColumnName = "clmResults"
        Me.DataColumn3.DataType = GetType(Long)
        '
        'DataColumn4
        '
        Me.DataColumn4.Caption = "R/S"
        Me.DataColumn4.ColumnName = "clmRS"
        Me.DataColumn4.DataType = GetType(Integer)
        '
        'DataColumn5
        '
        Me.DataColumn5.Caption = "KEI"
        Me.DataColumn5.ColumnName = "clmKEI"
        Me.DataColumn5.DataType = GetType(Decimal)
        '
        'DataColumn6
        '
        Me.DataColumn6.Caption = "Google Ads"
        Me.DataColumn6.ColumnName = "clmGoogleAds"
        Me.DataColumn6.DataType = GetType(Integer)
        '
        'DataColumn7
        '
        Me.DataColumn7.Caption = "MSN Ads"
        Me.DataColumn7.ColumnName = "clmMSNAds"
        Me.DataColumn7.DataType = GetType(Integer)
        '
        'DataColumn8
        '
        Me.DataColumn8.Caption = "#1 CPC"
        Me.DataColumn8.ColumnName = "clmCPC"
        Me.DataColumn8.DataType = GetType(Double)
        '
        'DataColumn9
        '
        Me.DataColumn9.Caption = "Est. Clicks"
        Me.DataColumn9.ColumnName = "clmClicks"
        Me.DataColumn9.DataType = GetType(Double)
        '
        'DataColumn10
        '
        Me.DataColumn10.Caption = "Searches"
        Me.DataColumn10.ColumnName = "clmSearches"
        Me.DataColumn10.DataType = GetType(Long)
        '
        'ctxmenuDataGridView
        '
        Me.ctxmenuDataGridView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ctxLaunchInNewWindow, Me.ctxShowCompetingAds, Me.ToolStripSeparator16, Me.ctxOpenInGoogle, Me.ctxOpenInMSN})
        Me.ctxmenuDataGridView.Name = "ctxmenuDataGridView"
        Me.ctxmenuDataGridView.Size = New System.Drawing.Size(234, 98)
        '
        'ctxLaunchInNewWindow
        '
        Me.ctxLaunchInNewWindow.Name = "ctxLaunchInNewWindow"
        Me.ctxLaunchInNewWindow.Size = New System.Drawing.Size(233, 22)
        Me.ctxLaunchInNewWindow.Text = "Launch in new search window"
        '
        'ctxShowCompetingAds
        '
        Me.ctxShowCompetingAds.Name = "ctxShowCompetingAds"
        Me.ctxShowCompetingAds.Size = New System.Drawing.Size(233, 22)
        Me.ctxShowCompetingAds.Text = "Show competing ads"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(230, 6)
        '
        'ctxOpenInGoogle
        '
        Me.ctxOpenInGoogle.Image = My.Resources.Resources.imgGoogle
        Me.ctxOpenInGoogle.Name = "ctxOpenInGoogle"
        Me.ctxOpenInGoogle.Size = New System.Drawing.Size(233, 22)
        Me.ctxOpenInGoogle.Text = "Open as Google search"
        '
        'ctxOpenInMSN
        '
        Me.ctxOpenInMSN.Image = My.Resources.Resources.imgMSN
        Me.ctxOpenInMSN.Name = "ctxOpenInMSN"
        Me.ctxOpenInMSN.Size = New System.Drawing.Size(233, 22)
        Me.ctxOpenInMSN.Text = "Open as MSN search"
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Tag"
        Me.DataGridViewTextBoxColumn1.HeaderText = "Tag"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'mnuSearch
        '
        Me.mnuSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.ItemToolStripMenuItem, Me.KeywordSavingToolStripMenuItem})
        Me.mnuSearch.Location = New System.Drawing.Point(0, 0)
        Me.mnuSearch.Name = "mnuSearch"
        Me.mnuSearch.Size = New System.Drawing.Size(1134, 24)
        Me.mnuSearch.TabIndex = 6
        Me.mnuSearch.Text = "MenuStrip2"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StopSearchToolStripMenuItem, Me.ToolStripSeparator5, Me.CollectRefreshCPCDataToolStripMenuItem, Me.ToolStripSeparator6, Me.SaveAsCSVToolStripMenuItem, Me.SaveAsHTMLToolStripMenuItem, Me.SaveKeywordsToolStripMenuItem, Me.SaveKeywordsAsToolStripMenuItem, Me.ToolStripSeparator7, Me.SaveAsAWAReportToolStripMenuItem, Me.ToolStripSeparator8, Me.PrintToolStripMenuItem, Me.ToolStripSeparator9, Me.CloseToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(54, 20)
        Me.ToolStripMenuItem1.Text = "&Report"
        '
        'StopSearchToolStripMenuItem
        '
        Me.StopSearchToolStripMenuItem.Enabled = False
        Me.StopSearchToolStripMenuItem.Image = My.Resources.Resources.imgStop
        Me.StopSearchToolStripMenuItem.Name = "StopSearchToolStripMenuItem"
        Me.StopSearchToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.StopSearchToolStripMenuItem.Text = "S&top Search"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(226, 6)
        '
        'CollectRefreshCPCDataToolStripMenuItem
        '
        Me.CollectRefreshCPCDataToolStripMenuItem.Enabled = False
        Me.CollectRefreshCPCDataToolStripMenuItem.Name = "CollectRefreshCPCDataToolStripMenuItem"
        Me.CollectRefreshCPCDataToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.CollectRefreshCPCDataToolStripMenuItem.Text = "Collect/Refresh CPC Data"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(226, 6)
        '
        'SaveAsCSVToolStripMenuItem
        '
        Me.SaveAsCSVToolStripMenuItem.Enabled = False
        Me.SaveAsCSVToolStripMenuItem.Name = "SaveAsCSVToolStripMenuItem"
        Me.SaveAsCSVToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SaveAsCSVToolStripMenuItem.Text = "Save as &CSV..."
        '
        'SaveAsHTMLToolStripMenuItem
        '
        Me.SaveAsHTMLToolStripMenuItem.Enabled = False
        Me.SaveAsHTMLToolStripMenuItem.Name = "SaveAsHTMLToolStripMenuItem"
        Me.SaveAsHTMLToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SaveAsHTMLToolStripMenuItem.Text = "Save as &HTML..."
        '
        'SaveKeywordsToolStripMenuItem
        '
        Me.SaveKeywordsToolStripMenuItem.Enabled = False
        Me.SaveKeywordsToolStripMenuItem.Name = "SaveKeywordsToolStripMenuItem"
        Me.SaveKeywordsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SaveKeywordsToolStripMenuItem.Text = "Save &Keywords"
        '
        'SaveKeywordsAsToolStripMenuItem
        '
        Me.SaveKeywordsAsToolStripMenuItem.Enabled = False
        Me.SaveKeywordsAsToolStripMenuItem.Name = "SaveKeywordsAsToolStripMenuItem"
        Me.SaveKeywordsAsToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SaveKeywordsAsToolStripMenuItem.Text = "Save Keywords &As..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(226, 6)
        '
        'SaveAsAWAReportToolStripMenuItem
        '
        Me.SaveAsAWAReportToolStripMenuItem.Enabled = False
        Me.SaveAsAWAReportToolStripMenuItem.Image = My.Resources.Resources.imgSaveDisk
        Me.SaveAsAWAReportToolStripMenuItem.Name = "SaveAsAWAReportToolStripMenuItem"
        Me.SaveAsAWAReportToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveAsAWAReportToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.SaveAsAWAReportToolStripMenuItem.Text = "&Save as AWA Report..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(226, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Enabled = False
        Me.PrintToolStripMenuItem.Image = My.Resources.Resources.imgPrinters
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.PrintToolStripMenuItem.Text = "Print..."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(226, 6)
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(229, 22)
        Me.CloseToolStripMenuItem.Text = "&Close"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectAllToolStripMenuItem, Me.DeleteSelectedToolStripMenuItem, Me.ToolStripSeparator10, Me.TagSelectedToolStripMenuItem, Me.RemoveTagsToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Enabled = False
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'DeleteSelectedToolStripMenuItem
        '
        Me.DeleteSelectedToolStripMenuItem.Enabled = False
        Me.DeleteSelectedToolStripMenuItem.Image = My.Resources.Resources.delete
        Me.DeleteSelectedToolStripMenuItem.Name = "DeleteSelectedToolStripMenuItem"
        Me.DeleteSelectedToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.Delete), System.Windows.Forms.Keys)
        Me.DeleteSelectedToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.DeleteSelectedToolStripMenuItem.Text = "&Delete Selected"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(207, 6)
        '
        'TagSelectedToolStripMenuItem
        '
        Me.TagSelectedToolStripMenuItem.Enabled = False
        Me.TagSelectedToolStripMenuItem.Image = My.Resources.Resources.base_checkboxes
        Me.TagSelectedToolStripMenuItem.Name = "TagSelectedToolStripMenuItem"
        Me.TagSelectedToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.TagSelectedToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.TagSelectedToolStripMenuItem.Text = "&Tag Selected"
        '
        'RemoveTagsToolStripMenuItem
        '
        Me.RemoveTagsToolStripMenuItem.Enabled = False
        Me.RemoveTagsToolStripMenuItem.Name = "RemoveTagsToolStripMenuItem"
        Me.RemoveTagsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.RemoveTagsToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.RemoveTagsToolStripMenuItem.Text = "Remove Tags"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FieldsToolStripMenuItem, Me.FiltersToolStripMenuItem})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "&View"
        '
        'FieldsToolStripMenuItem
        '
        Me.FieldsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuiTagged, Me.mnuiKeyword, Me.mnuiSearches, Me.mnuiResults, Me.mnuiRS, Me.mnuiKEI, Me.mnuiGoogleAds, Me.mnuiMSNAds, Me.mnuiCPC, Me.mnuiEstClicks})
        Me.FieldsToolStripMenuItem.Name = "FieldsToolStripMenuItem"
        Me.FieldsToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FieldsToolStripMenuItem.Text = "Fields"
        '
        'mnuiTagged
        '
        Me.mnuiTagged.Checked = True
        Me.mnuiTagged.CheckOnClick = True
        Me.mnuiTagged.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuiTagged.Name = "mnuiTagged"
        Me.mnuiTagged.Size = New System.Drawing.Size(135, 22)
        Me.mnuiTagged.Text = "Tagged"
        '
        'mnuiKeyword
        '
        Me.mnuiKeyword.Checked = True
        Me.mnuiKeyword.CheckOnClick = True
        Me.mnuiKeyword.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuiKeyword.Name = "mnuiKeyword"
        Me.mnuiKeyword.Size = New System.Drawing.Size(135, 22)
        Me.mnuiKeyword.Text = "Keyword"
        '
        'mnuiSearches
        '
        Me.mnuiSearches.Checked = True
        Me.mnuiSearches.CheckOnClick = True
        Me.mnuiSearches.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuiSearches.Name = "mnuiSearches"
        Me.mnuiSearches.Size = New System.Drawing.Size(135, 22)
        Me.mnuiSearches.Text = "Searches"
        '
        'mnuiResults
        '
        Me.mnuiResults.Checked = True
        Me.mnuiResults.CheckOnClick = True
        Me.mnuiResults.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuiResults.Name = "mnuiResults"
        Me.mnuiResults.Size = New System.Drawing.Size(135, 22)
        Me.mnuiResults.Text = "Results"
        '
        'mnuiRS
        '
        Me.mnuiRS.Checked = True
        Me.mnuiRS.CheckOnClick = True
        Me.mnuiRS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuiRS.Name = "mnuiRS"
        Me.mnuiRS.Size = New System.Drawing.Size(135, 22)
        Me.mnuiRS.Text = "R/S"
        '
        'mnuiKEI
        '
        Me.mnuiKEI.CheckOnClick = True
        Me.mnuiKEI.Name = "mnuiKEI"
        Me.mnuiKEI.Size = New System.Drawing.Size(135, 22)
        Me.mnuiKEI.Text = "KEI"
        '
        'mnuiGoogleAds
        '
        Me.mnuiGoogleAds.Checked = True
        Me.mnuiGoogleAds.CheckOnClick = True
        Me.mnuiGoogleAds.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuiGoogleAds.Name = "mnuiGoogleAds"
        Me.mnuiGoogleAds.Size = New System.Drawing.Size(135, 22)
        Me.mnuiGoogleAds.Text = "Google Ads"
        '
        'mnuiMSNAds
        '
        Me.mnuiMSNAds.Checked = True
        Me.mnuiMSNAds.CheckOnClick = True
        Me.mnuiMSNAds.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuiMSNAds.Name = "mnuiMSNAds"
        Me.mnuiMSNAds.Size = New System.Drawing.Size(135, 22)
        Me.mnuiMSNAds.Text = "MSN Ads"
        '
        'mnuiCPC
        '
        Me.mnuiCPC.CheckOnClick = True
        Me.mnuiCPC.Name = "mnuiCPC"
        Me.mnuiCPC.Size = New System.Drawing.Size(135, 22)
        Me.mnuiCPC.Text = "#1 CPC"
        '
        'mnuiEstClicks
        '
        Me.mnuiEstClicks.CheckOnClick = True
        Me.mnuiEstClicks.Name = "mnuiEstClicks"
        Me.mnuiEstClicks.Size = New System.Drawing.Size(135, 22)
        Me.mnuiEstClicks.Text = "Est. Clicks"
        '
        'FiltersToolStripMenuItem
        '
        Me.FiltersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LowGoogleAdwordCompetitionToolStripMenuItem, Me.LowMSNAdCompetitionToolStripMenuItem, Me.ToolStripSeparator11, Me.FirstPageAdsToolStripMenuItem, Me.ToolStripSeparator12, Me.LowestRSRatioToolStripMenuItem, Me.MostPopularKeywordsToolStripMenuItem, Me.BestKEIRatioToolStripMenuItem, Me.ToolStripSeparator13, Me.LowestCPCToolStripMenuItem, Me.HighestDailyAdClicksToolStripMenuItem, Me.ToolStripSeparator14, Me.CustomFiltersToolStripMenuItem, Me.ToolStripSeparator17, Me.ClearFiltersToolStripMenuItem})
        Me.FiltersToolStripMenuItem.Name = "FiltersToolStripMenuItem"
        Me.FiltersToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FiltersToolStripMenuItem.Text = "Filters"
        '
        'LowGoogleAdwordCompetitionToolStripMenuItem
        '
        Me.LowGoogleAdwordCompetitionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Under8ToolStripMenuItem, Me.Under16ToolStripMenuItem, Me.Under24ToolStripMenuItem})
        Me.LowGoogleAdwordCompetitionToolStripMenuItem.Name = "LowGoogleAdwordCompetitionToolStripMenuItem"
        Me.LowGoogleAdwordCompetitionToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.LowGoogleAdwordCompetitionToolStripMenuItem.Text = "Low Google Adword Competition"
        '
        'Under8ToolStripMenuItem
        '
        Me.Under8ToolStripMenuItem.Name = "Under8ToolStripMenuItem"
        Me.Under8ToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.Under8ToolStripMenuItem.Text = "Under 8"
        '
        'Under16ToolStripMenuItem
        '
        Me.Under16ToolStripMenuItem.Name = "Under16ToolStripMenuItem"
        Me.Under16ToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.Under16ToolStripMenuItem.Text = "Under 16"
        '
        'Under24ToolStripMenuItem
        '
        Me.Under24ToolStripMenuItem.Name = "Under24ToolStripMenuItem"
        Me.Under24ToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.Under24ToolStripMenuItem.Text = "Under 24"
        '
        'LowMSNAdCompetitionToolStripMenuItem
        '
        Me.LowMSNAdCompetitionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Under10ToolStripMenuItem, Me.Under20ToolStripMenuItem, Me.Under30ToolStripMenuItem, Me.Under40ToolStripMenuItem})
        Me.LowMSNAdCompetitionToolStripMenuItem.Name = "LowMSNAdCompetitionToolStripMenuItem"
        Me.LowMSNAdCompetitionToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.LowMSNAdCompetitionToolStripMenuItem.Text = "Low MSN Ad Competition"
        '
        'Under10ToolStripMenuItem
        '
        Me.Under10ToolStripMenuItem.Name = "Under10ToolStripMenuItem"
        Me.Under10ToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.Under10ToolStripMenuItem.Text = "Under 10"
        '
        'Under20ToolStripMenuItem
        '
        Me.Under20ToolStripMenuItem.Name = "Under20ToolStripMenuItem"
        Me.Under20ToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.Under20ToolStripMenuItem.Text = "Under 20"
        '
        'Under30ToolStripMenuItem
        '
        Me.Under30ToolStripMenuItem.Name = "Under30ToolStripMenuItem"
        Me.Under30ToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.Under30ToolStripMenuItem.Text = "Under 30"
        '
        'Under40ToolStripMenuItem
        '
        Me.Under40ToolStripMenuItem.Name = "Under40ToolStripMenuItem"
        Me.Under40ToolStripMenuItem.Size = New System.Drawing.Size(121, 22)
        Me.Under40ToolStripMenuItem.Text = "Under 40"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(249, 6)
        '
        'FirstPageAdsToolStripMenuItem
        '
        Me.FirstPageAdsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FirstPageGoogleToolStripMenuItem, Me.FirstPageMSNToolStripMenuItem})
        Me.FirstPageAdsToolStripMenuItem.Name = "FirstPageAdsToolStripMenuItem"
        Me.FirstPageAdsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.FirstPageAdsToolStripMenuItem.Text = "First Page Ads"
        '
        'FirstPageGoogleToolStripMenuItem
        '
        Me.FirstPageGoogleToolStripMenuItem.Name = "FirstPageGoogleToolStripMenuItem"
        Me.FirstPageGoogleToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.FirstPageGoogleToolStripMenuItem.Text = "First Page Google"
        '
        'FirstPageMSNToolStripMenuItem
        '
        Me.FirstPageMSNToolStripMenuItem.Name = "FirstPageMSNToolStripMenuItem"
        Me.FirstPageMSNToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.FirstPageMSNToolStripMenuItem.Text = "First Page MSN"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(249, 6)
        '
        'LowestRSRatioToolStripMenuItem
        '
        Me.LowestRSRatioToolStripMenuItem.Name = "LowestRSRatioToolStripMenuItem"
        Me.LowestRSRatioToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.LowestRSRatioToolStripMenuItem.Text = "Lowest R/S Ratio"
        '
        'MostPopularKeywordsToolStripMenuItem
        '
        Me.MostPopularKeywordsToolStripMenuItem.Name = "MostPopularKeywordsToolStripMenuItem"
        Me.MostPopularKeywordsToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.MostPopularKeywordsToolStripMenuItem.Text = "Most Popular Keywords"
        '
        'BestKEIRatioToolStripMenuItem
        '
        Me.BestKEIRatioToolStripMenuItem.Name = "BestKEIRatioToolStripMenuItem"
        Me.BestKEIRatioToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.BestKEIRatioToolStripMenuItem.Text = "Best KEI Ratio"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(249, 6)
        '
        'LowestCPCToolStripMenuItem
        '
        Me.LowestCPCToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Under050AClickToolStripMenuItem, Me.Under100AClickToolStripMenuItem, Me.Under500AClickToolStripMenuItem})
        Me.LowestCPCToolStripMenuItem.Name = "LowestCPCToolStripMenuItem"
        Me.LowestCPCToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.LowestCPCToolStripMenuItem.Text = "Lowest CPC"
        '
        'Under050AClickToolStripMenuItem
        '
        Me.Under050AClickToolStripMenuItem.Name = "Under050AClickToolStripMenuItem"
        Me.Under050AClickToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.Under050AClickToolStripMenuItem.Text = "Under $0.50 a click"
        '
        'Under100AClickToolStripMenuItem
        '
        Me.Under100AClickToolStripMenuItem.Name = "Under100AClickToolStripMenuItem"
        Me.Under100AClickToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.Under100AClickToolStripMenuItem.Text = "Under $1.00 a click"
        '
        'Under500AClickToolStripMenuItem
        '
        Me.Under500AClickToolStripMenuItem.Name = "Under500AClickToolStripMenuItem"
        Me.Under500AClickToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.Under500AClickToolStripMenuItem.Text = "Under $5.00 a click"
        '
        'HighestDailyAdClicksToolStripMenuItem
        '
        Me.HighestDailyAdClicksToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Over100ClicksADayToolStripMenuItem, Me.Over50ClicksADayToolStripMenuItem, Me.Over25ClicksADayToolStripMenuItem, Me.Over10ClicksADayToolStripMenuItem, Me.Over5ClicksADayToolStripMenuItem, Me.Over1ClickADayToolStripMenuItem})
        Me.HighestDailyAdClicksToolStripMenuItem.Name = "HighestDailyAdClicksToolStripMenuItem"
        Me.HighestDailyAdClicksToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.HighestDailyAdClicksToolStripMenuItem.Text = "Highest Daily Ad Clicks"
        '
        'Over100ClicksADayToolStripMenuItem
        '
        Me.Over100ClicksADayToolStripMenuItem.Name = "Over100ClicksADayToolStripMenuItem"
        Me.Over100ClicksADayToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.Over100ClicksADayToolStripMenuItem.Text = "Over 100 clicks a day"
        '
        'Over50ClicksADayToolStripMenuItem
        '
        Me.Over50ClicksADayToolStripMenuItem.Name = "Over50ClicksADayToolStripMenuItem"
        Me.Over50ClicksADayToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.Over50ClicksADayToolStripMenuItem.Text = "Over 50 clicks a day"
        '
        'Over25ClicksADayToolStripMenuItem
        '
        Me.Over25ClicksADayToolStripMenuItem.Name = "Over25ClicksADayToolStripMenuItem"
        Me.Over25ClicksADayToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.Over25ClicksADayToolStripMenuItem.Text = "Over 25 clicks a day"
        '
        'Over10ClicksADayToolStripMenuItem
        '
        Me.Over10ClicksADayToolStripMenuItem.Name = "Over10ClicksADayToolStripMenuItem"
        Me.Over10ClicksADayToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.Over10ClicksADayToolStripMenuItem.Text = "Over 10 clicks a day"
        '
        'Over5ClicksADayToolStripMenuItem
        '
        Me.Over5ClicksADayToolStripMenuItem.Name = "Over5ClicksADayToolStripMenuItem"
        Me.Over5ClicksADayToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.Over5ClicksADayToolStripMenuItem.Text = "Over 5 clicks a day"
        '
        'Over1ClickADayToolStripMenuItem
        '
        Me.Over1ClickADayToolStripMenuItem.Name = "Over1ClickADayToolStripMenuItem"
        Me.Over1ClickADayToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.Over1ClickADayToolStripMenuItem.Text = "Over 1 click a day"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(249, 6)
        '
        'CustomFiltersToolStripMenuItem
        '
        Me.CustomFiltersToolStripMenuItem.Name = "CustomFiltersToolStripMenuItem"
        Me.CustomFiltersToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.CustomFiltersToolStripMenuItem.Text = "Custom Filters ..."
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(249, 6)
        '
        'ClearFiltersToolStripMenuItem
        '
        Me.ClearFiltersToolStripMenuItem.Name = "ClearFiltersToolStripMenuItem"
        Me.ClearFiltersToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.ClearFiltersToolStripMenuItem.Text = "Clear Filters"
        '
        'ItemToolStripMenuItem
        '
        Me.ItemToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LaunchInNewSearchWindowToolStripMenuItem, Me.ShowCompetingAdsToolStripMenuItem, Me.ToolStripSeparator15, Me.OpenAsGoogleSearchToolStripMenuItem, Me.OpenAsMSNSearchToolStripMenuItem})
        Me.ItemToolStripMenuItem.Name = "ItemToolStripMenuItem"
        Me.ItemToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.ItemToolStripMenuItem.Text = "&Item"
        '
        'LaunchInNewSearchWindowToolStripMenuItem
        '
        Me.LaunchInNewSearchWindowToolStripMenuItem.Name = "LaunchInNewSearchWindowToolStripMenuItem"
        Me.LaunchInNewSearchWindowToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.LaunchInNewSearchWindowToolStripMenuItem.Text = "Launch in new search window"
        '
        'ShowCompetingAdsToolStripMenuItem
        '
        Me.ShowCompetingAdsToolStripMenuItem.Name = "ShowCompetingAdsToolStripMenuItem"
        Me.ShowCompetingAdsToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.ShowCompetingAdsToolStripMenuItem.Text = "Show competing ads"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(230, 6)
        '
        'OpenAsGoogleSearchToolStripMenuItem
        '
        Me.OpenAsGoogleSearchToolStripMenuItem.Image = My.Resources.Resources.imgGoogle
        Me.OpenAsGoogleSearchToolStripMenuItem.Name = "OpenAsGoogleSearchToolStripMenuItem"
        Me.OpenAsGoogleSearchToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.OpenAsGoogleSearchToolStripMenuItem.Text = "Open as Google search"
        '
        'OpenAsMSNSearchToolStripMenuItem
        '
        Me.OpenAsMSNSearchToolStripMenuItem.Image = My.Resources.Resources.imgMSN
        Me.OpenAsMSNSearchToolStripMenuItem.Name = "OpenAsMSNSearchToolStripMenuItem"
        Me.OpenAsMSNSearchToolStripMenuItem.Size = New System.Drawing.Size(233, 22)
        Me.OpenAsMSNSearchToolStripMenuItem.Text = "Open as MSN search"
        '
        'KeywordSavingToolStripMenuItem
        '
        Me.KeywordSavingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NoQuotesToolStripMenuItem, Me.QuotesToolStripMenuItem, Me.SquareBracketsToolStripMenuItem})
        Me.KeywordSavingToolStripMenuItem.Name = "KeywordSavingToolStripMenuItem"
        Me.KeywordSavingToolStripMenuItem.Size = New System.Drawing.Size(103, 20)
        Me.KeywordSavingToolStripMenuItem.Text = "Keyword Saving"
        '
        'NoQuotesToolStripMenuItem
        '
        Me.NoQuotesToolStripMenuItem.CheckOnClick = True
        Me.NoQuotesToolStripMenuItem.Name = "NoQuotesToolStripMenuItem"
        Me.NoQuotesToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.NoQuotesToolStripMenuItem.Text = "No Quotes"
        '
        'QuotesToolStripMenuItem
        '
        Me.QuotesToolStripMenuItem.CheckOnClick = True
        Me.QuotesToolStripMenuItem.Name = "QuotesToolStripMenuItem"
        Me.QuotesToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.QuotesToolStripMenuItem.Text = "Quotes"
        '
        'SquareBracketsToolStripMenuItem
        '
        Me.SquareBracketsToolStripMenuItem.CheckOnClick = True
        Me.SquareBracketsToolStripMenuItem.Name = "SquareBracketsToolStripMenuItem"
        Me.SquareBracketsToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.SquareBracketsToolStripMenuItem.Text = "Square Brackets"
        '
        'tsMain
        '
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnStopSearch, Me.ToolStripSeparator3, Me.tsbtnSaveAWA, Me.ToolStripSeparator4, Me.tsbtnCSV, Me.tsbtnHTML, Me.tsbtnKeywords, Me.tsbtnPrint})
        Me.tsMain.Location = New System.Drawing.Point(0, 24)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(1134, 55)
        Me.tsMain.TabIndex = 7
        Me.tsMain.Text = "ToolStrip1"
        '
        'tsbtnStopSearch
        '
        Me.tsbtnStopSearch.Enabled = False
        Me.tsbtnStopSearch.Image = My.Resources.Resources._stop
        Me.tsbtnStopSearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnStopSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStopSearch.Name = "tsbtnStopSearch"
        Me.tsbtnStopSearch.Size = New System.Drawing.Size(105, 52)
        Me.tsbtnStopSearch.Text = "S&top Search"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 55)
        '
        'tsbtnSaveAWA
        '
        Me.tsbtnSaveAWA.Enabled = False
        Me.tsbtnSaveAWA.Image = My.Resources.Resources.imgFloppyDrive
        Me.tsbtnSaveAWA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbtnSaveAWA.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnSaveAWA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnSaveAWA.Name = "tsbtnSaveAWA"
        Me.tsbtnSaveAWA.Size = New System.Drawing.Size(149, 52)
        Me.tsbtnSaveAWA.Text = "&Save as AWA Report"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 55)
        '
        'tsbtnCSV
        '
        Me.tsbtnCSV.Enabled = False
        Me.tsbtnCSV.Image = My.Resources.Resources.imgLibraries
        Me.tsbtnCSV.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbtnCSV.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnCSV.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnCSV.Name = "tsbtnCSV"
        Me.tsbtnCSV.Size = New System.Drawing.Size(126, 52)
        Me.tsbtnCSV.Text = "Save as &CSV File"
        '
        'tsbtnHTML
        '
        Me.tsbtnHTML.Enabled = False
        Me.tsbtnHTML.Image = My.Resources.Resources.imgIEDoc
        Me.tsbtnHTML.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbtnHTML.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnHTML.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnHTML.Name = "tsbtnHTML"
        Me.tsbtnHTML.Size = New System.Drawing.Size(138, 52)
        Me.tsbtnHTML.Text = "Save as &HTML File"
        '
        'tsbtnKeywords
        '
        Me.tsbtnKeywords.Enabled = False
        Me.tsbtnKeywords.Image = My.Resources.Resources.imgLibraries
        Me.tsbtnKeywords.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.tsbtnKeywords.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnKeywords.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnKeywords.Name = "tsbtnKeywords"
        Me.tsbtnKeywords.Size = New System.Drawing.Size(121, 52)
        Me.tsbtnKeywords.Text = "Save &Keywords"
        '
        'tsbtnPrint
        '
        Me.tsbtnPrint.Enabled = False
        Me.tsbtnPrint.Image = My.Resources.Resources.imgPrinters
        Me.tsbtnPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnPrint.Name = "tsbtnPrint"
        Me.tsbtnPrint.Size = New System.Drawing.Size(84, 52)
        Me.tsbtnPrint.Text = "Print"
        '
        'tsSearch
        '
        Me.tsSearch.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tslblSearchUsing, Me.tscboKeywordSource, Me.ToolStripSeparator1, Me.tsbtnBrowse, Me.tslblKeyword, Me.tstxtKeyword, Me.ToolStripSeparator2, Me.tsbtnUseQuotes, Me.tsbtnStartSearch})
        Me.tsSearch.Location = New System.Drawing.Point(0, 79)
        Me.tsSearch.Name = "tsSearch"
        Me.tsSearch.Size = New System.Drawing.Size(1134, 25)
        Me.tsSearch.TabIndex = 8
        Me.tsSearch.Text = "ToolStrip1"
        '
        'tslblSearchUsing
        '
        Me.tslblSearchUsing.Name = "tslblSearchUsing"
        Me.tslblSearchUsing.Size = New System.Drawing.Size(81, 22)
        Me.tslblSearchUsing.Text = "Search Using: "
        '
        'tscboKeywordSource
        '
        Me.tscboKeywordSource.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GoogleSandboxDropDown, Me.WordtrackerDropDown, Me.FileDropDown, Me.MasterKeywordFileDropDown})
        Me.tscboKeywordSource.Image = My.Resources.Resources.wordtracker
        Me.tscboKeywordSource.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tscboKeywordSource.Name = "tscboKeywordSource"
        Me.tscboKeywordSource.Size = New System.Drawing.Size(101, 22)
        Me.tscboKeywordSource.Text = "Wordtracker"
        '
        'GoogleSandboxDropDown
        '
        Me.GoogleSandboxDropDown.Image = My.Resources.Resources.imgGoogle
        Me.GoogleSandboxDropDown.Name = "GoogleSandboxDropDown"
        Me.GoogleSandboxDropDown.Size = New System.Drawing.Size(180, 22)
        Me.GoogleSandboxDropDown.Text = "Google Sandbox"
        '
        'WordtrackerDropDown
        '
        Me.WordtrackerDropDown.Image = My.Resources.Resources.wordtracker
        Me.WordtrackerDropDown.Name = "WordtrackerDropDown"
        Me.WordtrackerDropDown.Size = New System.Drawing.Size(180, 22)
        Me.WordtrackerDropDown.Text = "Wordtracker"
        '
        'FileDropDown
        '
        Me.FileDropDown.Image = My.Resources.Resources.Document_Text
        Me.FileDropDown.Name = "FileDropDown"
        Me.FileDropDown.Size = New System.Drawing.Size(180, 22)
        Me.FileDropDown.Text = "File"
        '
        'MasterKeywordFileDropDown
        '
        Me.MasterKeywordFileDropDown.Image = My.Resources.Resources.Document_Text
        Me.MasterKeywordFileDropDown.Name = "MasterKeywordFileDropDown"
        Me.MasterKeywordFileDropDown.Size = New System.Drawing.Size(180, 22)
        Me.MasterKeywordFileDropDown.Text = "Master Keyword File"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnBrowse
        '
        Me.tsbtnBrowse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnBrowse.Image = CType(resources.GetObject("tsbtnBrowse.Image"), System.Drawing.Image)
        Me.tsbtnBrowse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnBrowse.Name = "tsbtnBrowse"
        Me.tsbtnBrowse.Size = New System.Drawing.Size(58, 22)
        Me.tsbtnBrowse.Text = "Browse..."
        Me.tsbtnBrowse.Visible = False
        '
        'tslblKeyword
        '
        Me.tslblKeyword.Name = "tslblKeyword"
        Me.tslblKeyword.Size = New System.Drawing.Size(79, 22)
        Me.tslblKeyword.Text = "For Keyword: "
        '
        'tstxtKeyword
        '
        Me.tstxtKeyword.AutoSize = False
        Me.tstxtKeyword.Name = "tstxtKeyword"
        Me.tstxtKeyword.Size = New System.Drawing.Size(600, 25)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tsbtnUseQuotes
        '
        Me.tsbtnUseQuotes.CheckOnClick = True
        Me.tsbtnUseQuotes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsbtnUseQuotes.Image = CType(resources.GetObject("tsbtnUseQuotes.Image"), System.Drawing.Image)
        Me.tsbtnUseQuotes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnUseQuotes.Name = "tsbtnUseQuotes"
        Me.tsbtnUseQuotes.Size = New System.Drawing.Size(71, 22)
        Me.tsbtnUseQuotes.Text = "Use Quotes"
        '
        'tsbtnStartSearch
        '
        Me.tsbtnStartSearch.Image = My.Resources.Resources.Check_Mark
        Me.tsbtnStartSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbtnStartSearch.Name = "tsbtnStartSearch"
        Me.tsbtnStartSearch.Size = New System.Drawing.Size(89, 22)
        Me.tsbtnStartSearch.Text = "Start Search"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sslblCurrentWork, Me.sspbWorkProgress, Me.sslblProgress, Me.sslblTotalKeywords, Me.sslblTotalSearches, Me.sslblTotalResults})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 488)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1134, 24)
        Me.StatusStrip1.TabIndex = 9
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'sslblCurrentWork
        '
        Me.sslblCurrentWork.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sslblCurrentWork.Name = "sslblCurrentWork"
        Me.sslblCurrentWork.Size = New System.Drawing.Size(519, 19)
        Me.sslblCurrentWork.Spring = True
        Me.sslblCurrentWork.Text = "No Action in Progress"
        Me.sslblCurrentWork.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sspbWorkProgress
        '
        Me.sspbWorkProgress.Name = "sspbWorkProgress"
        Me.sspbWorkProgress.Size = New System.Drawing.Size(100, 18)
        Me.sspbWorkProgress.Visible = False
        '
        'sslblProgress
        '
        Me.sslblProgress.AutoSize = False
        Me.sslblProgress.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.sslblProgress.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sslblProgress.ForeColor = System.Drawing.Color.White
        Me.sslblProgress.Name = "sslblProgress"
        Me.sslblProgress.Size = New System.Drawing.Size(100, 19)
        Me.sslblProgress.Text = "Idle"
        '
        'sslblTotalKeywords
        '
        Me.sslblTotalKeywords.AutoSize = False
        Me.sslblTotalKeywords.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sslblTotalKeywords.Name = "sslblTotalKeywords"
        Me.sslblTotalKeywords.Size = New System.Drawing.Size(150, 19)
        Me.sslblTotalKeywords.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sslblTotalSearches
        '
        Me.sslblTotalSearches.AutoSize = False
        Me.sslblTotalSearches.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sslblTotalSearches.Name = "sslblTotalSearches"
        Me.sslblTotalSearches.Size = New System.Drawing.Size(175, 19)
        Me.sslblTotalSearches.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'sslblTotalResults
        '
        Me.sslblTotalResults.AutoSize = False
        Me.sslblTotalResults.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sslblTotalResults.Name = "sslblTotalResults"
        Me.sslblTotalResults.Size = New System.Drawing.Size(200, 19)
        Me.sslblTotalResults.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'clmCheck
        '
        Me.clmCheck.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.clmCheck.DataPropertyName = "clmCheck"
        Me.clmCheck.FillWeight = 3.0!
        Me.clmCheck.HeaderText = "☑"
        Me.clmCheck.MinimumWidth = 3
        Me.clmCheck.Name = "clmCheck"
        Me.clmCheck.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmCheck.Width = 30
        '
        'clmKeyword
        '
        Me.clmKeyword.DataPropertyName = "clmKeyword"
        Me.clmKeyword.FillWeight = 50.0!
        Me.clmKeyword.HeaderText = "Keyword"
        Me.clmKeyword.Name = "clmKeyword"
        Me.clmKeyword.ReadOnly = True
        Me.clmKeyword.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmKeyword.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'clmSearches
        '
        Me.clmSearches.DataPropertyName = "clmSearches"
        DataGridViewCellStyle1.Format = "N0"
        DataGridViewCellStyle1.NullValue = Nothing
        Me.clmSearches.DefaultCellStyle = DataGridViewCellStyle1
        Me.clmSearches.FillWeight = 10.0!
        Me.clmSearches.HeaderText = "Searches"
        Me.clmSearches.Name = "clmSearches"
        Me.clmSearches.ReadOnly = True
        '
        'clmResults
        '
        Me.clmResults.DataPropertyName = "clmResults"
        DataGridViewCellStyle2.Format = "N0"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.clmResults.DefaultCellStyle = DataGridViewCellStyle2
        Me.clmResults.FillWeight = 10.0!
        Me.clmResults.HeaderText = "Results"
        Me.clmResults.Name = "clmResults"
        Me.clmResults.ReadOnly = True
        '
        'clmRS
        '
        Me.clmRS.DataPropertyName = "clmRS"
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.clmRS.DefaultCellStyle = DataGridViewCellStyle3
        Me.clmRS.FillWeight = 10.0!
        Me.clmRS.HeaderText = "R/S"
        Me.clmRS.Name = "clmRS"
        Me.clmRS.ReadOnly = True
        '
        'clmKEI
        '
        Me.clmKEI.DataPropertyName = "clmKEI"
        DataGridViewCellStyle4.Format = "N1"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.clmKEI.DefaultCellStyle = DataGridViewCellStyle4
        Me.clmKEI.FillWeight = 10.0!
        Me.clmKEI.HeaderText = "KEI"
        Me.clmKEI.Name = "clmKEI"
        Me.clmKEI.ReadOnly = True
        Me.clmKEI.Visible = False
        '
        'clmGoogleAds
        '
        Me.clmGoogleAds.DataPropertyName = "clmGoogleAds"
        Me.clmGoogleAds.FillWeight = 13.0!
        Me.clmGoogleAds.HeaderText = "Google Ads"
        Me.clmGoogleAds.Name = "clmGoogleAds"
        Me.clmGoogleAds.ReadOnly = True
        Me.clmGoogleAds.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmGoogleAds.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'clmMSNAds
        '
        Me.clmMSNAds.DataPropertyName = "clmMSNAds"
        Me.clmMSNAds.FillWeight = 10.0!
        Me.clmMSNAds.HeaderText = "MSN Ads"
        Me.clmMSNAds.Name = "clmMSNAds"
        Me.clmMSNAds.ReadOnly = True
        Me.clmMSNAds.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmMSNAds.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'clmCPC
        '
        Me.clmCPC.DataPropertyName = "clmCPC"
        DataGridViewCellStyle5.Format = "C2"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.clmCPC.DefaultCellStyle = DataGridViewCellStyle5
        Me.clmCPC.FillWeight = 10.0!
        Me.clmCPC.HeaderText = "#1 CPC"
        Me.clmCPC.Name = "clmCPC"
        Me.clmCPC.ReadOnly = True
        Me.clmCPC.Visible = False
        '
        'clmClicks
        '
        Me.clmClicks.DataPropertyName = "clmClicks"
        DataGridViewCellStyle6.Format = "N1"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.clmClicks.DefaultCellStyle = DataGridViewCellStyle6
        Me.clmClicks.FillWeight = 10.0!
        Me.clmClicks.HeaderText = "Est. Clicks"
        Me.clmClicks.Name = "clmClicks"
        Me.clmClicks.ReadOnly = True
        Me.clmClicks.Visible = False
        '
        'frmSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1134, 512)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tsSearch)
        Me.Controls.Add(Me.tsMain)
        Me.Controls.Add(Me.dgvResults)
        Me.Controls.Add(Me.mnuSearch)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuSearch
        Me.Name = "frmSearch"
        Me.Text = "New Search 1"
        CType(Me.dgvResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bsResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tblResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctxmenuDataGridView.ResumeLayout(False)
        Me.mnuSearch.ResumeLayout(False)
        Me.mnuSearch.PerformLayout()
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.tsSearch.ResumeLayout(False)
        Me.tsSearch.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
