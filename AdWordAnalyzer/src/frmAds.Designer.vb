<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAds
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAds))
        Me.dgvAds = New System.Windows.Forms.DataGridView
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.clmPlace = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmEngine = New System.Windows.Forms.DataGridViewImageColumn
        Me.clmContent = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.clmURL = New System.Windows.Forms.DataGridViewLinkColumn
        CType(Me.dgvAds, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvAds
        '
        Me.dgvAds.AllowUserToAddRows = False
        Me.dgvAds.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgvAds.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvAds.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmPlace, Me.clmEngine, Me.clmContent, Me.clmURL})
        Me.dgvAds.Location = New System.Drawing.Point(12, 12)
        Me.dgvAds.MultiSelect = False
        Me.dgvAds.Name = "dgvAds"
        Me.dgvAds.ReadOnly = True
        Me.dgvAds.RowHeadersVisible = False
        Me.dgvAds.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvAds.Size = New System.Drawing.Size(796, 490)
        Me.dgvAds.TabIndex = 0
        '
        'btnClose
        '
        Me.btnClose.Image = My.Resources.Resources.imgClose
        Me.btnClose.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClose.Location = New System.Drawing.Point(657, 508)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(151, 42)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnPrint
        '
        Me.btnPrint.Image = My.Resources.Resources.imgPrinters
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(500, 508)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(151, 42)
        Me.btnPrint.TabIndex = 4
        Me.btnPrint.Text = "&Print"
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Image = My.Resources.Resources.imgSaveDisk
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(343, 508)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(151, 42)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "&Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'clmPlace
        '
        Me.clmPlace.FillWeight = 15.0!
        Me.clmPlace.HeaderText = "Place"
        Me.clmPlace.Name = "clmPlace"
        Me.clmPlace.ReadOnly = True
        '
        'clmEngine
        '
        Me.clmEngine.FillWeight = 15.0!
        Me.clmEngine.HeaderText = "Engine"
        Me.clmEngine.Name = "clmEngine"
        Me.clmEngine.ReadOnly = True
        Me.clmEngine.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmEngine.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'clmContent
        '
        Me.clmContent.FillWeight = 126.5651!
        Me.clmContent.HeaderText = "Ad Title/Content"
        Me.clmContent.Name = "clmContent"
        Me.clmContent.ReadOnly = True
        '
        'clmURL
        '
        Me.clmURL.FillWeight = 126.5651!
        Me.clmURL.HeaderText = "URL"
        Me.clmURL.Name = "clmURL"
        Me.clmURL.ReadOnly = True
        Me.clmURL.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.clmURL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'frmAds
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(820, 562)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.dgvAds)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmAds"
        Me.Text = "Competing Ads Summary:"
        CType(Me.dgvAds, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvAds As System.Windows.Forms.DataGridView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents clmPlace As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmEngine As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents clmContent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmURL As System.Windows.Forms.DataGridViewLinkColumn
End Class
