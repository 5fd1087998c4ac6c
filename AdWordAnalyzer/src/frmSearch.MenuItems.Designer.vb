Partial Class frmSearch
    Inherits System.Windows.Forms.Form

    Friend WithEvents DataColumn8 As System.Data.DataColumn
    Friend WithEvents DataColumn9 As System.Data.DataColumn
    Friend WithEvents DataColumn10 As System.Data.DataColumn
    Friend WithEvents bsResults As System.Windows.Forms.BindingSource
    Friend WithEvents FiltersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomFiltersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsbtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tscboKeywordSource As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents GoogleSandboxDropDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WordtrackerDropDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileDropDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MasterKeywordFileDropDown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopSearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CollectRefreshCPCDataToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveAsCSVToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsHTMLToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveKeywordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveKeywordsAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveAsAWAReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TagSelectedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveTagsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sslblProgress As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sslblTotalKeywords As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents sslblTotalResults As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LowGoogleAdwordCompetitionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LowMSNAdCompetitionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FirstPageAdsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LowestRSRatioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MostPopularKeywordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BestKEIRatioToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LowestCPCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HighestDailyAdClicksToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Under8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Under16ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Under24ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Under10ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
