<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSettings))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rdoSpecificCountry = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboGoogleHost = New System.Windows.Forms.ComboBox
        Me.rdoUSOnly = New System.Windows.Forms.RadioButton
        Me.rdoMyCountry = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtPageLimit = New System.Windows.Forms.TextBox
        Me.txtTimeout = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtUserAgent = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkSquareBrackets = New System.Windows.Forms.CheckBox
        Me.chkQuotes = New System.Windows.Forms.CheckBox
        Me.chkNoQuotes = New System.Windows.Forms.CheckBox
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.btnTestSound = New System.Windows.Forms.Button
        Me.btnBrowse = New System.Windows.Forms.Button
        Me.txtSoundFile = New System.Windows.Forms.TextBox
        Me.chkPlaySound = New System.Windows.Forms.CheckBox
        Me.chkSearchQuotes = New System.Windows.Forms.CheckBox
        Me.chkAutoScroll = New System.Windows.Forms.CheckBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rdoSpecificCountry)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboGoogleHost)
        Me.GroupBox1.Controls.Add(Me.rdoUSOnly)
        Me.GroupBox1.Controls.Add(Me.rdoMyCountry)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(585, 146)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Regional Settings"
        '
        'rdoSpecificCountry
        '
        Me.rdoSpecificCountry.AutoSize = True
        Me.rdoSpecificCountry.Location = New System.Drawing.Point(219, 44)
        Me.rdoSpecificCountry.Name = "rdoSpecificCountry"
        Me.rdoSpecificCountry.Size = New System.Drawing.Size(207, 17)
        Me.rdoSpecificCountry.TabIndex = 5
        Me.rdoSpecificCountry.TabStop = True
        Me.rdoSpecificCountry.Text = "Show campaigns for a specific country"
        Me.rdoSpecificCountry.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(114, 91)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(424, 26)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Leave as the default ""www.google.com"" to see only Google campaigns for your country." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Change to www-sj.google.com if you are outside the US and want to see US campaigns." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Google datacenter:"
        '
        'cboGoogleHost
        '
        Me.cboGoogleHost.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGoogleHost.FormattingEnabled = True
        Me.cboGoogleHost.Items.AddRange(New Object() {"www.google.at", "www.google.ca", "www.google.ch", "www.google.co.uk", "www.google.com", "www.google.com.au", "www.google.de", "www.google.es", "www.google.fr", "www.google.ie", "www.google.it", "www.google.nl", "www.google.ro", "www2.google.com", "www3.google.com", "www-ab.google.com", "www-cw.google.com", "www-dc.google.com", "www-ex.google.com", "www-in.google.com", "www-sj.google.com", "www-va.google.com", "www-zu.google.com"})
        Me.cboGoogleHost.Location = New System.Drawing.Point(117, 67)
        Me.cboGoogleHost.Name = "cboGoogleHost"
        Me.cboGoogleHost.Size = New System.Drawing.Size(448, 21)
        Me.cboGoogleHost.TabIndex = 2
        '
        'rdoUSOnly
        '
        Me.rdoUSOnly.AutoSize = True
        Me.rdoUSOnly.Location = New System.Drawing.Point(353, 21)
        Me.rdoUSOnly.Name = "rdoUSOnly"
        Me.rdoUSOnly.Size = New System.Drawing.Size(177, 17)
        Me.rdoUSOnly.TabIndex = 1
        Me.rdoUSOnly.TabStop = True
        Me.rdoUSOnly.Text = "I want to analyze US campaigns"
        Me.rdoUSOnly.UseVisualStyleBackColor = True
        '
        'rdoMyCountry
        '
        Me.rdoMyCountry.AutoSize = True
        Me.rdoMyCountry.Location = New System.Drawing.Point(56, 21)
        Me.rdoMyCountry.Name = "rdoMyCountry"
        Me.rdoMyCountry.Size = New System.Drawing.Size(236, 17)
        Me.rdoMyCountry.TabIndex = 0
        Me.rdoMyCountry.TabStop = True
        Me.rdoMyCountry.Text = "I want to analyze campaigns from my country"
        Me.rdoMyCountry.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtPageLimit)
        Me.GroupBox2.Controls.Add(Me.txtTimeout)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 164)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(246, 97)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Timeout"
        '
        'txtPageLimit
        '
        Me.txtPageLimit.Location = New System.Drawing.Point(114, 63)
        Me.txtPageLimit.Name = "txtPageLimit"
        Me.txtPageLimit.Size = New System.Drawing.Size(67, 20)
        Me.txtPageLimit.TabIndex = 6
        Me.txtPageLimit.Text = "5"
        '
        'txtTimeout
        '
        Me.txtTimeout.Location = New System.Drawing.Point(117, 13)
        Me.txtTimeout.Name = "txtTimeout"
        Me.txtTimeout.Size = New System.Drawing.Size(64, 20)
        Me.txtTimeout.TabIndex = 5
        Me.txtTimeout.Text = "60"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(187, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(36, 13)
        Me.Label7.TabIndex = 4
        Me.Label7.Text = "pages"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "Stop searching after"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 36)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(161, 13)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "(Set to 0 (zero) to never timeout.)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(187, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "seconds"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(109, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Timout searches after"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.txtUserAgent)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Location = New System.Drawing.Point(264, 164)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(333, 100)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "User agent"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(312, 26)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "The user agent determines how Ad Word Analyzer identifies itself" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to search engine" & _
            "s"
        '
        'txtUserAgent
        '
        Me.txtUserAgent.Location = New System.Drawing.Point(74, 30)
        Me.txtUserAgent.Name = "txtUserAgent"
        Me.txtUserAgent.Size = New System.Drawing.Size(253, 20)
        Me.txtUserAgent.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "User agent:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.chkSquareBrackets)
        Me.GroupBox4.Controls.Add(Me.chkQuotes)
        Me.GroupBox4.Controls.Add(Me.chkNoQuotes)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 267)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(167, 89)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Keyword Saving"
        '
        'chkSquareBrackets
        '
        Me.chkSquareBrackets.AutoSize = True
        Me.chkSquareBrackets.Location = New System.Drawing.Point(9, 64)
        Me.chkSquareBrackets.Name = "chkSquareBrackets"
        Me.chkSquareBrackets.Size = New System.Drawing.Size(104, 17)
        Me.chkSquareBrackets.TabIndex = 5
        Me.chkSquareBrackets.Text = "Square brackets"
        Me.chkSquareBrackets.UseVisualStyleBackColor = True
        '
        'chkQuotes
        '
        Me.chkQuotes.AutoSize = True
        Me.chkQuotes.Location = New System.Drawing.Point(9, 43)
        Me.chkQuotes.Name = "chkQuotes"
        Me.chkQuotes.Size = New System.Drawing.Size(60, 17)
        Me.chkQuotes.TabIndex = 4
        Me.chkQuotes.Text = "Quotes"
        Me.chkQuotes.UseVisualStyleBackColor = True
        '
        'chkNoQuotes
        '
        Me.chkNoQuotes.AutoSize = True
        Me.chkNoQuotes.Location = New System.Drawing.Point(9, 19)
        Me.chkNoQuotes.Name = "chkNoQuotes"
        Me.chkNoQuotes.Size = New System.Drawing.Size(75, 17)
        Me.chkNoQuotes.TabIndex = 3
        Me.chkNoQuotes.Text = "No quotes"
        Me.chkNoQuotes.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnTestSound)
        Me.GroupBox5.Controls.Add(Me.btnBrowse)
        Me.GroupBox5.Controls.Add(Me.txtSoundFile)
        Me.GroupBox5.Controls.Add(Me.chkPlaySound)
        Me.GroupBox5.Controls.Add(Me.chkSearchQuotes)
        Me.GroupBox5.Controls.Add(Me.chkAutoScroll)
        Me.GroupBox5.Location = New System.Drawing.Point(185, 270)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(412, 86)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Other"
        '
        'btnTestSound
        '
        Me.btnTestSound.Image = My.Resources.Resources.sound
        Me.btnTestSound.Location = New System.Drawing.Point(363, 56)
        Me.btnTestSound.Name = "btnTestSound"
        Me.btnTestSound.Size = New System.Drawing.Size(37, 23)
        Me.btnTestSound.TabIndex = 5
        Me.btnTestSound.UseVisualStyleBackColor = True
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(324, 56)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(33, 23)
        Me.btnBrowse.TabIndex = 4
        Me.btnBrowse.Text = "..."
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtSoundFile
        '
        Me.txtSoundFile.Location = New System.Drawing.Point(6, 59)
        Me.txtSoundFile.Name = "txtSoundFile"
        Me.txtSoundFile.Size = New System.Drawing.Size(312, 20)
        Me.txtSoundFile.TabIndex = 3
        '
        'chkPlaySound
        '
        Me.chkPlaySound.AutoSize = True
        Me.chkPlaySound.Location = New System.Drawing.Point(6, 40)
        Me.chkPlaySound.Name = "chkPlaySound"
        Me.chkPlaySound.Size = New System.Drawing.Size(208, 17)
        Me.chkPlaySound.TabIndex = 2
        Me.chkPlaySound.Text = "Play a sound when searches complete"
        Me.chkPlaySound.UseVisualStyleBackColor = True
        '
        'chkSearchQuotes
        '
        Me.chkSearchQuotes.AutoSize = True
        Me.chkSearchQuotes.Location = New System.Drawing.Point(133, 16)
        Me.chkSearchQuotes.Name = "chkSearchQuotes"
        Me.chkSearchQuotes.Size = New System.Drawing.Size(158, 17)
        Me.chkSearchQuotes.TabIndex = 1
        Me.chkSearchQuotes.Text = "Use quotes on search terms"
        Me.chkSearchQuotes.UseVisualStyleBackColor = True
        '
        'chkAutoScroll
        '
        Me.chkAutoScroll.AutoSize = True
        Me.chkAutoScroll.Location = New System.Drawing.Point(6, 16)
        Me.chkAutoScroll.Name = "chkAutoScroll"
        Me.chkAutoScroll.Size = New System.Drawing.Size(108, 17)
        Me.chkAutoScroll.TabIndex = 0
        Me.chkAutoScroll.Text = "Auto scroll results"
        Me.chkAutoScroll.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(441, 362)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(522, 362)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(609, 391)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.Text = "Settings"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rdoUSOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rdoMyCountry As System.Windows.Forms.RadioButton
    Friend WithEvents cboGoogleHost As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtTimeout As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPageLimit As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtUserAgent As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents btnTestSound As System.Windows.Forms.Button
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtSoundFile As System.Windows.Forms.TextBox
    Friend WithEvents chkPlaySound As System.Windows.Forms.CheckBox
    Friend WithEvents chkSearchQuotes As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoScroll As System.Windows.Forms.CheckBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents rdoSpecificCountry As System.Windows.Forms.RadioButton
    Friend WithEvents chkSquareBrackets As System.Windows.Forms.CheckBox
    Friend WithEvents chkQuotes As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoQuotes As System.Windows.Forms.CheckBox
End Class
