Public Class frmSettings
    'Loads the settings into the form
    Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Set the google host
        cboGoogleHost.SelectedText = My.Settings.GoogleDatacenter

        'Set the checked statuses of the region options
        rdoUSOnly.Checked = My.Settings.USOnly
        ' Each radio change runs its CheckedChanged handler, which can overwrite and lock
        ' cboGoogleHost, so the saved host is applied again after these three lines.
        rdoMyCountry.Checked = My.Settings.MyCountry
        rdoSpecificCountry.Checked = My.Settings.SpecificCountry

        'Set the cboGoogleHost text
        cboGoogleHost.Text = My.Settings.GoogleDatacenter

        'Set the timeout option
        txtTimeout.Text = My.Settings.SearchTimeout.ToString

        'Set the page limit
        txtPageLimit.Text = My.Settings.MaxSearchPages.ToString

        'Set the user agent
        txtUserAgent.Text = My.Settings.UserAgent

        'Set the search terms
        chkQuotes.Checked = My.Settings.KWSavingQuotes
        ' These are independent check boxes, so any mix of saving formats can be on at once.
        chkNoQuotes.Checked = My.Settings.KWSavingNoQuotes
        chkSquareBrackets.Checked = My.Settings.KWSavingBrackets

        'Set the autoscroll value
        chkAutoScroll.Checked = My.Settings.AutoScroll

        'Set the use quotes value
        chkSearchQuotes.Checked = My.Settings.UseQuotes

        'Set the play sound value
        chkPlaySound.Checked = My.Settings.PlaySound
        txtSoundFile.Text = My.Settings.SoundFile
    End Sub

    'Updates the cboGoogleHost text to www-sj.google.com
    'Disables cboGoogleHost control when US campaigns are chosen
    Private Sub rdoUSOnly_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoUSOnly.CheckedChanged
        If rdoUSOnly.Checked = True Then
            cboGoogleHost.Enabled = False
            ' This value is one of the items added in the designer, so the drop-down list can
            ' select it.
            cboGoogleHost.Text = "www-sj.google.com"
        End If
    End Sub

    'Saves the settings
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        'Set the different checked statuses of the region options
        My.Settings.USOnly = rdoUSOnly.Checked
        My.Settings.MyCountry = rdoMyCountry.Checked
        My.Settings.SpecificCountry = rdoSpecificCountry.Checked

        'Set the google host
        My.Settings.GoogleDatacenter = cboGoogleHost.Text

        'Save the timeout option
        If IsNumeric(txtTimeout.Text) Then My.Settings.SearchTimeout = CInt(txtTimeout.Text)

        'Save the page limit
        If IsNumeric(txtPageLimit.Text) Then My.Settings.MaxSearchPages = CInt(txtPageLimit.Text)

        'Save the user agent
        My.Settings.UserAgent = txtUserAgent.Text

        'Save the search terms
        My.Settings.KWSavingNoQuotes = chkNoQuotes.Checked
        My.Settings.KWSavingQuotes = chkQuotes.Checked
        My.Settings.KWSavingBrackets = chkSquareBrackets.Checked

        'Save options
        My.Settings.AutoScroll = chkAutoScroll.Checked
        My.Settings.UseQuotes = chkSearchQuotes.Checked
        My.Settings.PlaySound = chkPlaySound.Checked
        My.Settings.SoundFile = txtSoundFile.Text

        'Save all settings
        My.Settings.Save()

        Me.Close()
    End Sub

    'Closes the form
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Settings are only written in btnOK_Click, so closing here discards every edit.
        Me.Close()
    End Sub

    'Sets the soundfile name
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dlg As New OpenFileDialog
        ' Only .wav files are offered, since Audio.Play handles wave sound.
        dlg.Filter = "Sound Files | *.wav"
        If dlg.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtSoundFile.Text = dlg.FileName
        End If
    End Sub

    '"Tests" the sound. (Plays it.)
    Private Sub btnTestSound_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestSound.Click
        ' Plays in the background, so the dialog stays responsive while the sound runs.
        My.Computer.Audio.Play(txtSoundFile.Text)
    End Sub

    Private Sub rdoMyCountry_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoMyCountry.CheckedChanged
        If rdoMyCountry.Checked = True Then
            cboGoogleHost.Enabled = False
            cboGoogleHost.Text = "www.google.com"
        End If
    End Sub

    ''' <summary>
    ''' Only unlocks the box and keeps whatever host the previous choice left selected.
    ''' </summary>
    Private Sub rdoSpecificCountry_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdoSpecificCountry.CheckedChanged
        If rdoSpecificCountry.Checked = True Then
            cboGoogleHost.Enabled = True
        End If
    End Sub
End Class
