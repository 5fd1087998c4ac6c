Partial Class bpcGoogleSandbox
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents wbSandbox As System.Windows.Forms.WebBrowser
    Friend WithEvents tmrLoggedIn As System.Windows.Forms.Timer
    Friend WithEvents tmrPage As System.Windows.Forms.Timer
    Friend WithEvents tmrRetryKeyword As System.Windows.Forms.Timer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.wbSandbox = New System.Windows.Forms.WebBrowser()
        Me.tmrLoggedIn = New System.Windows.Forms.Timer(Me.components)
        Me.tmrPage = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRetryKeyword = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'wbSandbox
        '
        Me.wbSandbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.wbSandbox.Location = New System.Drawing.Point(0, 0)
        Me.wbSandbox.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbSandbox.Name = "wbSandbox"
        Me.wbSandbox.ScriptErrorsSuppressed = True
        Me.wbSandbox.Size = New System.Drawing.Size(598, 309)
        Me.wbSandbox.TabIndex = 0
        '
        'bpcGoogleSandbox
        '
        Me.ClientSize = New System.Drawing.Size(598, 309)
        Me.Controls.Add(Me.wbSandbox)
        Me.Name = "bpcGoogleSandbox"
        Me.ResumeLayout(False)

    End Sub

End Class
