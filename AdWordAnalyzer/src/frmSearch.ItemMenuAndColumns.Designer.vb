Partial Class frmSearch
    Inherits System.Windows.Forms.Form

    Friend WithEvents Under20ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Under30ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Under40ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstPageGoogleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstPageMSNToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Under050AClickToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Under100AClickToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Under500AClickToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Over100ClicksADayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Over50ClicksADayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Over25ClicksADayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Over10ClicksADayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Over5ClicksADayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Over1ClickADayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LaunchInNewSearchWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowCompetingAdsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenAsGoogleSearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenAsMSNSearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxmenuDataGridView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ctxLaunchInNewWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxShowCompetingAds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ctxOpenInGoogle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ctxOpenInMSN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearFiltersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnBrowse As System.Windows.Forms.ToolStripButton
    Friend WithEvents KeywordSavingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NoQuotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SquareBracketsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents clmCheck As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents clmKeyword As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents clmSearches As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmResults As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmRS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmKEI As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmGoogleAds As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents clmMSNAds As System.Windows.Forms.DataGridViewLinkColumn
    Friend WithEvents clmCPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmClicks As System.Windows.Forms.DataGridViewTextBoxColumn
    Private WithEvents m_crawler As Crawler
End Class
