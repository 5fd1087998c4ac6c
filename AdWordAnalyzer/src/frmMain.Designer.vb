<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.AustraliaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AustriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CanadaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FranceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GermanyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IrelandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ItalyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NetherlandsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RomaniaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpainToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SwitzerlandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnitedKingdomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UnitedStatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.tsDataCenterGoogleAdCount = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.tsDataCenterMSNAdCount = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.CompetitionEqualizerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AdwordGeneratorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GoogleCashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.NewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.tsbtnNew = New System.Windows.Forms.ToolStripButton
        Me.tsbtnOpen = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tsbtnHelp = New System.Windows.Forms.ToolStripButton
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.AllowMerge = False
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.WindowsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(1336, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.SettingsToolStripMenuItem, Me.ToolStripSeparator5, Me.ExitToolStripMenuItem})
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(37, 20)
        Me.FileMenu.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = My.Resources.Resources.imgNew
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = My.Resources.Resources.imgOpen
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(171, 6)
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Image = My.Resources.Resources.wrench
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SettingsToolStripMenuItem.Text = "Program Settings..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(171, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.tsDataCenterGoogleAdCount, Me.ToolStripSeparator2, Me.tsDataCenterMSNAdCount, Me.ToolStripSeparator4})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(81, 20)
        Me.ToolStripMenuItem1.Text = "&Datacenters"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AustraliaToolStripMenuItem, Me.AustriaToolStripMenuItem, Me.CanadaToolStripMenuItem, Me.FranceToolStripMenuItem, Me.GermanyToolStripMenuItem, Me.IrelandToolStripMenuItem, Me.ItalyToolStripMenuItem, Me.NetherlandsToolStripMenuItem, Me.RomaniaToolStripMenuItem, Me.SpainToolStripMenuItem, Me.SwitzerlandToolStripMenuItem, Me.UnitedKingdomToolStripMenuItem, Me.UnitedStatesToolStripMenuItem})
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.imgGoogle
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(260, 22)
        Me.ToolStripMenuItem3.Text = "Google"
        '
        'AustraliaToolStripMenuItem
        '
        Me.AustraliaToolStripMenuItem.Image = My.Resources.Resources.FLGASTRL
        Me.AustraliaToolStripMenuItem.Name = "AustraliaToolStripMenuItem"
        Me.AustraliaToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.AustraliaToolStripMenuItem.Text = "Australia"
        '
        'AustriaToolStripMenuItem
        '
        Me.AustriaToolStripMenuItem.Image = My.Resources.Resources.FLGAUSTA
        Me.AustriaToolStripMenuItem.Name = "AustriaToolStripMenuItem"
        Me.AustriaToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.AustriaToolStripMenuItem.Text = "Austria"
        '
        'CanadaToolStripMenuItem
        '
        Me.CanadaToolStripMenuItem.Image = My.Resources.Resources.FLGCAN
        Me.CanadaToolStripMenuItem.Name = "CanadaToolStripMenuItem"
        Me.CanadaToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.CanadaToolStripMenuItem.Text = "Canada"
        '
        'FranceToolStripMenuItem
        '
        Me.FranceToolStripMenuItem.Image = My.Resources.Resources.FLGFRAN
        Me.FranceToolStripMenuItem.Name = "FranceToolStripMenuItem"
        Me.FranceToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.FranceToolStripMenuItem.Text = "France"
        '
        'GermanyToolStripMenuItem
        '
        Me.GermanyToolStripMenuItem.Image = My.Resources.Resources.FLGGERM
        Me.GermanyToolStripMenuItem.Name = "GermanyToolStripMenuItem"
        Me.GermanyToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.GermanyToolStripMenuItem.Text = "Germany"
        '
        'IrelandToolStripMenuItem
        '
        Me.IrelandToolStripMenuItem.Image = My.Resources.Resources.FLGIREL
        Me.IrelandToolStripMenuItem.Name = "IrelandToolStripMenuItem"
        Me.IrelandToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.IrelandToolStripMenuItem.Text = "Ireland"
        '
        'ItalyToolStripMenuItem
        '
        Me.ItalyToolStripMenuItem.Image = My.Resources.Resources.FLGITALY
        Me.ItalyToolStripMenuItem.Name = "ItalyToolStripMenuItem"
        Me.ItalyToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.ItalyToolStripMenuItem.Text = "Italy"
        '
        'NetherlandsToolStripMenuItem
        '
        Me.NetherlandsToolStripMenuItem.Image = My.Resources.Resources.FLGNETH
        Me.NetherlandsToolStripMenuItem.Name = "NetherlandsToolStripMenuItem"
        Me.NetherlandsToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.NetherlandsToolStripMenuItem.Text = "Netherlands"
        '
        'RomaniaToolStripMenuItem
        '
        Me.RomaniaToolStripMenuItem.Image = My.Resources.Resources.romanian
        Me.RomaniaToolStripMenuItem.Name = "RomaniaToolStripMenuItem"
        Me.RomaniaToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.RomaniaToolStripMenuItem.Text = "Romania"
        '
        'SpainToolStripMenuItem
        '
        Me.SpainToolStripMenuItem.Image = My.Resources.Resources.FLGSPAIN
        Me.SpainToolStripMenuItem.Name = "SpainToolStripMenuItem"
        Me.SpainToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.SpainToolStripMenuItem.Text = "Spain"
        '
        'SwitzerlandToolStripMenuItem
        '
        Me.SwitzerlandToolStripMenuItem.Image = My.Resources.Resources.FLGSWITZ
        Me.SwitzerlandToolStripMenuItem.Name = "SwitzerlandToolStripMenuItem"
        Me.SwitzerlandToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.SwitzerlandToolStripMenuItem.Text = "Switzerland"
        '
        'UnitedKingdomToolStripMenuItem
        '
        Me.UnitedKingdomToolStripMenuItem.Image = My.Resources.Resources.FLGUK
        Me.UnitedKingdomToolStripMenuItem.Name = "UnitedKingdomToolStripMenuItem"
        Me.UnitedKingdomToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.UnitedKingdomToolStripMenuItem.Text = "United Kingdom"
        '
        'UnitedStatesToolStripMenuItem
        '
        Me.UnitedStatesToolStripMenuItem.Image = My.Resources.Resources.FLGUSA02
        Me.UnitedStatesToolStripMenuItem.Name = "UnitedStatesToolStripMenuItem"
        Me.UnitedStatesToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.UnitedStatesToolStripMenuItem.Text = "United States"
        '
        'tsDataCenterGoogleAdCount
        '
        Me.tsDataCenterGoogleAdCount.Checked = True
        Me.tsDataCenterGoogleAdCount.CheckOnClick = True
        Me.tsDataCenterGoogleAdCount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsDataCenterGoogleAdCount.Name = "tsDataCenterGoogleAdCount"
        Me.tsDataCenterGoogleAdCount.Size = New System.Drawing.Size(260, 22)
        Me.tsDataCenterGoogleAdCount.Text = "Perform Google Ad Count Lookups"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(257, 6)
        '
        'tsDataCenterMSNAdCount
        '
        Me.tsDataCenterMSNAdCount.Checked = True
        Me.tsDataCenterMSNAdCount.CheckOnClick = True
        Me.tsDataCenterMSNAdCount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsDataCenterMSNAdCount.Image = My.Resources.Resources.imgMSN
        Me.tsDataCenterMSNAdCount.Name = "tsDataCenterMSNAdCount"
        Me.tsDataCenterMSNAdCount.Size = New System.Drawing.Size(260, 22)
        Me.tsDataCenterMSNAdCount.Text = "Perform MSN Ad Count Lookups"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(257, 6)
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CompetitionEqualizerToolStripMenuItem, Me.AdwordGeneratorToolStripMenuItem, Me.GoogleCashToolStripMenuItem})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(100, 20)
        Me.ToolStripMenuItem2.Text = "&AdWords Tools"
        '
        'CompetitionEqualizerToolStripMenuItem
        '
        Me.CompetitionEqualizerToolStripMenuItem.Name = "CompetitionEqualizerToolStripMenuItem"
        Me.CompetitionEqualizerToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.CompetitionEqualizerToolStripMenuItem.Text = "Competition Equalizer"
        '
        'AdwordGeneratorToolStripMenuItem
        '
        Me.AdwordGeneratorToolStripMenuItem.Name = "AdwordGeneratorToolStripMenuItem"
        Me.AdwordGeneratorToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.AdwordGeneratorToolStripMenuItem.Text = "Ad Word Generator"
        '
        'GoogleCashToolStripMenuItem
        '
        Me.GoogleCashToolStripMenuItem.Name = "GoogleCashToolStripMenuItem"
        Me.GoogleCashToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.GoogleCashToolStripMenuItem.Text = "Google Cash"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowToolStripMenuItem, Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(68, 20)
        Me.WindowsMenu.Text = "&Windows"
        '
        'NewWindowToolStripMenuItem
        '
        Me.NewWindowToolStripMenuItem.Name = "NewWindowToolStripMenuItem"
        Me.NewWindowToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.NewWindowToolStripMenuItem.Text = "&New Window"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.CloseAllToolStripMenuItem.Text = "C&lose All"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "&Arrange Icons"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuHelp, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(44, 20)
        Me.HelpMenu.Text = "&Help"
        '
        'tsmnuHelp
        '
        Me.tsmnuHelp.Image = My.Resources.Resources.imgHelp
        Me.tsmnuHelp.Name = "tsmnuHelp"
        Me.tsmnuHelp.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.tsmnuHelp.Size = New System.Drawing.Size(177, 22)
        Me.tsmnuHelp.Text = "User Guide"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(174, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbtnNew, Me.tsbtnOpen, Me.ToolStripSeparator1, Me.tsbtnHelp})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(1336, 39)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'tsbtnNew
        '
        Me.tsbtnNew.Image = My.Resources.Resources.imgNew
        Me.tsbtnNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnNew.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbtnNew.Name = "tsbtnNew"
        Me.tsbtnNew.Size = New System.Drawing.Size(105, 36)
        Me.tsbtnNew.Text = "New Search"
        '
        'tsbtnOpen
        '
        Me.tsbtnOpen.Image = My.Resources.Resources.imgOpen
        Me.tsbtnOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnOpen.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbtnOpen.Name = "tsbtnOpen"
        Me.tsbtnOpen.Size = New System.Drawing.Size(144, 36)
        Me.tsbtnOpen.Text = "&Open Saved Report"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'tsbtnHelp
        '
        Me.tsbtnHelp.Image = My.Resources.Resources.imgHelp
        Me.tsbtnHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsbtnHelp.ImageTransparentColor = System.Drawing.Color.Black
        Me.tsbtnHelp.Name = "tsbtnHelp"
        Me.tsbtnHelp.Size = New System.Drawing.Size(117, 36)
        Me.tsbtnHelp.Text = "User's &Manual"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 752)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1336, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1336, 774)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmMain"
        Me.Text = "Ad Word Analyzer 4.0"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tsmnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents tsbtnNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbtnOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbtnHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SettingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CompetitionEqualizerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdwordGeneratorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GoogleCashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AustraliaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AustriaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CanadaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FranceToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GermanyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IrelandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItalyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NetherlandsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RomaniaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpainToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwitzerlandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnitedKingdomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnitedStatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsDataCenterGoogleAdCount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsDataCenterMSNAdCount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
End Class
