' Main MDI window that opens search windows (frmSearch), arranges them, and writes search options
' into My.Settings. Menu and toolbar clicks go to the handlers below. Some create and number child
' windows through a shared counter, optionally loading an .awa file first. Others change the child
' layout, open external pages or the help manual, or update data-center and ad-count settings that
' the rest of the program reads.
Imports System.Drawing.Printing
Partial Public Class frmMain
    ''' <summary>
    ''' Title counter shared by ShowNewForm and OpenFile. It is incremented before use and never
    ''' decremented, so titles are not reused after windows close. The child created in frmMain_Load
    ''' does not touch it, so the first window the user opens is titled "Search 1" even though one
    ''' search window already exists.
    ''' </summary>
    Private m_ChildFormNumber As Integer

    ''' <summary>
    ''' One handler serves the New window menu item, the New menu item and the New toolbar button,
    ''' so all three produce identical numbered search windows.
    ''' </summary>
    Private Sub ShowNewForm(ByVal sender As Object, ByVal e As EventArgs) Handles NewWindowToolStripMenuItem.Click, NewToolStripMenuItem.Click, tsbtnNew.Click
        ' Create a new instance of the form and make it the  
        ' MDI child of this form. 
        Dim ChildForm As New frmSearch
        ChildForm.MdiParent = Me
        m_ChildFormNumber += 1
        ChildForm.Text = "Search " & m_ChildFormNumber
        ChildForm.Show()
    End Sub

    Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs) Handles OpenToolStripMenuItem.Click, tsbtnOpen.Click
        ' Create a new instance of the form to Open a new child window.
        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        OpenFileDialog.Filter = "Ad Word Analyzer Files (*.awa)|*.awa"
        ' Cancelling the dialog returns before the counter changes, so no title number is
        ' consumed.
        If OpenFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim ChildForm As New frmSearch
            ChildForm.MdiParent = Me
            m_ChildFormNumber += 1
            ChildForm.Text = "Search " & m_ChildFormNumber
            ' The file is handed to the child before Show, so the window appears with the loaded
            ' file.
            ChildForm.LoadAWAFile(OpenFileDialog.FileName)
            ChildForm.Show()
        End If
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Show the Save As dialog for the current document.
        Dim SaveFileDialog As New SaveFileDialog
        SaveFileDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        SaveFileDialog.Filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        If SaveFileDialog.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
            Dim FileName As String = SaveFileDialog.FileName
        End If
    End Sub

    ''' <summary>
    ''' Closing the MDI parent also closes every open search window, so this ends the application's
    ''' main window.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub CutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' Fills in a default sound path only when the setting is empty; the value is set in memory
        ' and this handler does not call Save. The path is relative to the executable's folder,
        ' not the working directory.
        If My.Settings.SoundFile = "" Then
            My.Settings.SoundFile = Application.StartupPath & "\DataFiles\chimes.wav"
        End If
        ' Opens one untitled search window at startup without incrementing m_ChildFormNumber.
        Dim ChildForm As New frmSearch
        ChildForm.MdiParent = Me
        ChildForm.Show()
    End Sub

    Private Sub CompetitionEqualizerToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CompetitionEqualizerToolStripMenuItem.Click
        ' Process.Start with a web address opens it in the user's default browser.
        Process.Start("http://www.product-one.example")
    End Sub

    Private Sub AdwordGeneratorToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AdwordGeneratorToolStripMenuItem.Click
        Process.Start("http://www.product-two.example")
    End Sub

    Private Sub GoogleCashToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles GoogleCashToolStripMenuItem.Click
        Process.Start("http://www.vendor-site.example/cash.html")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox.ShowDialog()
    End Sub

    Private Sub SettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SettingsToolStripMenuItem.Click
        frmSettings.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shared handler for thirteen country items that sit under one parent menu and behave like
    ''' radio buttons.
    ''' </summary>
    Private Sub GoogleDataCenterItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UnitedKingdomToolStripMenuItem.Click, _
        SwitzerlandToolStripMenuItem.Click, SpainToolStripMenuItem.Click, RomaniaToolStripMenuItem.Click, NetherlandsToolStripMenuItem.Click, _
        UnitedStatesToolStripMenuItem.Click, AustraliaToolStripMenuItem.Click, AustriaToolStripMenuItem.Click, CanadaToolStripMenuItem.Click, _
        FranceToolStripMenuItem.Click, GermanyToolStripMenuItem.Click, IrelandToolStripMenuItem.Click, ItalyToolStripMenuItem.Click


        Dim clickedItem As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        ' The parent is taken from the clicked item, so clearing the checks affects only the
        ' siblings in this country menu.
        Dim parentMenuItem As ToolStripMenuItem = CType(clickedItem.OwnerItem, ToolStripMenuItem)
        'clear checked property for all items in this menu
        Dim toolMenu As ToolStripMenuItem
        For Each toolMenu In parentMenuItem.DropDownItems
            toolMenu.Checked = False
        Next
        clickedItem.Checked = True
        ' Switching to a specific country clears the other two location modes, so exactly one of
        ' USOnly, MyCountry and SpecificCountry is true afterwards. This handler does not call
        ' Save.
        My.Settings.USOnly = False
        My.Settings.MyCountry = False
        My.Settings.SpecificCountry = True
        Select Case clickedItem.Text
            Case "Australia"
                My.Settings.GoogleDatacenter = "www.google.com.au"
            Case "Austria"
                My.Settings.GoogleDatacenter = "www.google.at"
            Case "Canada"
                My.Settings.GoogleDatacenter = "www.google.ca"
            Case "France"
                My.Settings.GoogleDatacenter = "www.google.fr"
            Case "Germany"
                My.Settings.GoogleDatacenter = "www.google.de"
            Case "Ireland"
                My.Settings.GoogleDatacenter = "www.google.ie"
            Case "Italy"
                My.Settings.GoogleDatacenter = "www.google.it"
            Case "Netherlands"
                My.Settings.GoogleDatacenter = "www.google.nl"
            Case "Romania"
                My.Settings.GoogleDatacenter = "www.google.ro"
            Case "Spain"
                My.Settings.GoogleDatacenter = "www.google.es"
            Case "Switzerland"
                My.Settings.GoogleDatacenter = "www.google.ch"
            Case "United Kingdom"
                My.Settings.GoogleDatacenter = "www.google.co.uk"
            Case "United States"
                My.Settings.GoogleDatacenter = "www.google.com"
        End Select
    End Sub

    Private Sub tsDataCenterGoogleAdCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDataCenterGoogleAdCount.Click
        ' Copies the menu item's check state into the setting and saves it at once, so the choice
        ' persists across restarts.
        My.Settings.GoogleAdCount = tsDataCenterGoogleAdCount.Checked
        My.Settings.Save()
    End Sub

    Private Sub tsDataCenterMSNAdCount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsDataCenterMSNAdCount.Click
        ' Same pattern as the Google ad count item, using the MSN setting.
        My.Settings.MSNAdCount = tsDataCenterMSNAdCount.Checked
        My.Settings.Save()
    End Sub

    Private Sub tsmnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmnuHelp.Click

        ' The manual is opened through the shell's file association, from the DataFiles folder
        ' beside the executable. The toolbar help button below does the same thing.
        Dim myFile As String = Application.StartupPath & "\DataFiles\AWAManual.chm"
        Process.Start(myFile)

    End Sub
    Private Sub tsbtnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnHelp.Click

        Dim myFile As String = Application.StartupPath & "\DataFiles\AWAManual.chm"
        Process.Start(myFile)

    End Sub
End Class
