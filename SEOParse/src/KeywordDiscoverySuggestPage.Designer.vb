Partial Class KeywordDiscoverySuggestPage
    Inherits System.Windows.Forms.Form

    Friend WithEvents wb As System.Windows.Forms.WebBrowser
    Friend WithEvents imgCaptcha As System.Windows.Forms.PictureBox
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents pnlCaptcha As System.Windows.Forms.Panel
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    Friend WithEvents lblLoadingCaptcha As System.Windows.Forms.Label

    Private Sub InitializeComponent()
        Me.wb = New System.Windows.Forms.WebBrowser
        Me.imgCaptcha = New System.Windows.Forms.PictureBox
        Me.btnContinue = New System.Windows.Forms.Button
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.pnlCaptcha = New System.Windows.Forms.Panel
        Me.lblLoadingCaptcha = New System.Windows.Forms.Label
        Me.lblLoading = New System.Windows.Forms.Label
        CType(Me.imgCaptcha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCaptcha.SuspendLayout()
        Me.SuspendLayout()
        '
        'wb
        '
        Me.wb.Location = New System.Drawing.Point(12, 12)
        Me.wb.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wb.Name = "wb"
        Me.wb.ScriptErrorsSuppressed = True
        Me.wb.Size = New System.Drawing.Size(38, 22)
        Me.wb.TabIndex = 0
        Me.wb.Visible = False
        '
        'imgCaptcha
        '
        Me.imgCaptcha.Location = New System.Drawing.Point(84, 16)
        Me.imgCaptcha.Name = "imgCaptcha"
        Me.imgCaptcha.Size = New System.Drawing.Size(150, 50)
        Me.imgCaptcha.TabIndex = 1
        Me.imgCaptcha.TabStop = False
        '
        'btnContinue
        '
        Me.btnContinue.Location = New System.Drawing.Point(121, 150)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(75, 23)
        Me.btnContinue.TabIndex = 2
        Me.btnContinue.Text = "Continue"
        Me.btnContinue.UseVisualStyleBackColor = True
        '
        'txtCode
        '
        Me.txtCode.Location = New System.Drawing.Point(109, 124)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(100, 20)
        Me.txtCode.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(57, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Please enter image code. (Case sensitive)"
        '
        'pnlCaptcha
        '
        Me.pnlCaptcha.Controls.Add(Me.lblLoadingCaptcha)
        Me.pnlCaptcha.Controls.Add(Me.btnContinue)
        Me.pnlCaptcha.Controls.Add(Me.Label1)
        Me.pnlCaptcha.Controls.Add(Me.imgCaptcha)
        Me.pnlCaptcha.Controls.Add(Me.txtCode)
        Me.pnlCaptcha.Location = New System.Drawing.Point(51, 23)
        Me.pnlCaptcha.Name = "pnlCaptcha"
        Me.pnlCaptcha.Size = New System.Drawing.Size(318, 176)
        Me.pnlCaptcha.TabIndex = 5
        '
        'lblLoadingCaptcha
        '
        Me.lblLoadingCaptcha.AutoSize = True
        Me.lblLoadingCaptcha.Location = New System.Drawing.Point(96, 37)
        Me.lblLoadingCaptcha.Name = "lblLoadingCaptcha"
        Me.lblLoadingCaptcha.Size = New System.Drawing.Size(127, 13)
        Me.lblLoadingCaptcha.TabIndex = 5
        Me.lblLoadingCaptcha.Text = "Loading captcha image..."
        '
        'lblLoading
        '
        Me.lblLoading.AutoSize = True
        Me.lblLoading.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLoading.Location = New System.Drawing.Point(118, 92)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(184, 24)
        Me.lblLoading.TabIndex = 6
        Me.lblLoading.Text = "Fetching keywords..."
        Me.lblLoading.Visible = False
        '
        'KeywordDiscoverySuggestPage
        '
        Me.ClientSize = New System.Drawing.Size(420, 228)
        Me.Controls.Add(Me.lblLoading)
        Me.Controls.Add(Me.pnlCaptcha)
        Me.Controls.Add(Me.wb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "KeywordDiscoverySuggestPage"
        Me.ShowInTaskbar = False
        CType(Me.imgCaptcha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCaptcha.ResumeLayout(False)
        Me.pnlCaptcha.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
