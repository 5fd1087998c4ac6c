' Shows a list of competing ads for one keyword in a grid, and can print it or save it as a text
' file. The caller sets Ads, Keyword, GoogleAds and AllAds before the form loads, because the Load
' handler reads them once to fill the grid and choose each row's icon. Printing spreads the ads
' over several pages: each PrintPage call draws only ads whose Printed flag is still False and
' sets it as it goes. EndPrint then clears every flag, and the print button resets the page
' counter, so the next print job starts again from the first ad.
Imports SEOParse
Imports System.IO
Imports System.Drawing.Printing

Public Class frmAds
    ''' <summary>
    ''' Ads to show, print and save; the Ads property replaces the whole list.
    ''' </summary>
    Private m_ads As List(Of AdWord) = New List(Of AdWord)
    Private m_googleAds As Boolean
    Private m_keyword As String
    ''' <summary>
    ''' Declared WithEvents so the PrintPage and EndPrint handlers below are wired to this document.
    ''' </summary>
    Private WithEvents pd As PrintDocument = New PrintDocument
    ''' <summary>
    ''' Page number shown in the footer; it carries over from one PrintPage call to the next within
    ''' a job.
    ''' </summary>
    Private m_pageCounter As Integer = 1
    ''' <summary>
    ''' When True, each ad's icon comes from its runtime type; otherwise every ad gets the icon
    ''' picked by m_googleAds.
    ''' </summary>
    Private m_allAds As Boolean = False

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        m_ads.Clear()
    End Sub
    Public Property Ads() As List(Of AdWord)
        Get
            Return m_ads
        End Get
        Set(ByVal value As List(Of AdWord))
            m_ads = value
        End Set
    End Property
    Public Property AllAds() As Boolean
        Get
            Return m_allAds
        End Get
        Set(ByVal value As Boolean)
            m_allAds = value
        End Set
    End Property
    Public Property GoogleAds() As Boolean
        Get
            Return m_googleAds
        End Get
        Set(ByVal value As Boolean)
            m_googleAds = value
        End Set
    End Property
    Public Property Keyword() As String
        Get
            Return m_keyword
        End Get
        Set(ByVal value As String)
            m_keyword = value
        End Set
    End Property
    Private Sub frmAds_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "Competing Ads Summary: " & m_keyword
        ' Each ad becomes one row: position, icon, the title and two text lines joined by new
        ' lines, and the URL.
        For Each ad As AdWord In m_ads
            If Not m_allAds Then
                If m_googleAds Then
                    dgvAds.Rows.Add(ad.Position, My.Resources.imgGoogle, ad.Title & Environment.NewLine & ad.TextLine1 & Environment.NewLine & ad.TextLine2, ad.URLLine)
                Else
                    dgvAds.Rows.Add(ad.Position, My.Resources.imgMSN, ad.Title & Environment.NewLine & ad.TextLine1 & Environment.NewLine & ad.TextLine2, ad.URLLine)
                End If
            Else
                ' Ads whose type name matches neither branch get no row.
                If ad.GetType.Name = "GoogleAdWord" Then
                    dgvAds.Rows.Add(ad.Position, My.Resources.imgGoogle, ad.Title & Environment.NewLine & ad.TextLine1 & Environment.NewLine & ad.TextLine2, ad.URLLine)
                ElseIf ad.GetType.Name = "MSNAdWord" Then
                    dgvAds.Rows.Add(ad.Position, My.Resources.imgMSN, ad.Title & Environment.NewLine & ad.TextLine1 & Environment.NewLine & ad.TextLine2, ad.URLLine)
                End If
            End If
        Next
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim prtDialog As PrintDialog = New PrintDialog()
        If prtDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            pd.PrinterSettings = prtDialog.PrinterSettings
            ' Restart numbering so a second print job does not go on from the last page of the
            ' previous one.
            m_pageCounter = 1
            pd.Print()
        End If
    End Sub
    ''' <summary>
    ''' Clearing the flags matters because PrintPage skips printed ads; without this a second print
    ''' would find nothing left to draw.
    ''' </summary>
    Private Sub printDoc_EndPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles pd.EndPrint
        For Each ad As AdWord In m_ads
            ad.Printed = False
        Next
    End Sub
    Private Sub printDoc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles pd.PrintPage
        Dim font As Font = New Font("Arial", 12)
        Dim countPerPage As Integer
        Dim rowPos As Single
        Dim colPos As Single
        Dim rowBand As Rectangle
        Dim pageLabel As String
        Dim sf As StringFormat = New StringFormat()
        sf.Trimming = StringTrimming.EllipsisCharacter
        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        colPos = e.MarginBounds.Left + 5
        rowPos = e.MarginBounds.Top + 30
        ' Each ad takes an 80-unit band, so a margin height of 900 gives Floor(11.25) = 11 ads per
        ' page.
        countPerPage = CType(Math.Floor(e.MarginBounds.Height / 80), Integer)
        ' Uses the full list, so the total stays the same on every page; 25 ads at 11 per page
        ' gives Ceiling(2.27) = 3.
        Dim pageCount As Integer = Math.Ceiling(m_ads.Count / countPerPage)
        Dim notPrinted As List(Of AdWord) = New List(Of AdWord)
        ' Only ads not yet printed are taken, which is how each call picks up where the previous
        ' page ended.
        notPrinted.AddRange(m_ads.FindAll(AddressOf FindNotPrinted))
        Dim titleString As String
        If Not m_allAds Then
            If m_googleAds Then
                titleString = "Google competing Ads for keyword: " & Me.Keyword
            Else
                titleString = "MSN Competing Ads for keyword: " & Me.Keyword
            End If
        Else
            titleString = "Competing ads for keyword: " & Me.Keyword
        End If
        ' Centres the title across the full page width.
        Dim x As Integer = (e.PageBounds.Width - e.Graphics.MeasureString(titleString, font).Width) / 2
        e.Graphics.DrawString(titleString, font, Brushes.Black, x, e.MarginBounds.Top)
        ' Header band sits 30 units below the title; ad rows start a further 30 units down.
        e.Graphics.FillRectangle(Brushes.LightBlue, colPos - 5, rowPos, e.MarginBounds.Width, 25)
        e.Graphics.DrawString("Position", font, Brushes.Black, colPos, rowPos)
        e.Graphics.DrawString("Title/Content", font, Brushes.Black, colPos + 120, rowPos)
        e.Graphics.DrawString("URL", font, Brushes.Black, colPos + 450, rowPos)
        Dim count As Integer = 1
        'Print each ad word
        For Each n As AdWord In notPrinted
            'Loop to the end of the page
            If count <= countPerPage Then
                'Draw a gray box every other line for readability
                If Not count Mod 2 = 0 Then
                    rowBand = New Rectangle(CType(colPos - 5, Integer), CType(rowPos + 30, Integer), e.MarginBounds.Width, 80)
                    e.Graphics.FillRectangle(Brushes.LightGray, rowBand)
                End If
                e.Graphics.DrawString(n.Position, font, Brushes.Black, colPos + 5, rowPos + 35)
                e.Graphics.DrawImage(My.Resources.imgGoogle, colPos + 65, rowPos + 35)
                e.Graphics.DrawString(n.Title, font, Brushes.Black, New RectangleF(colPos + 125, rowPos + 35, 330, 20), sf)
                e.Graphics.DrawString(n.TextLine1, font, Brushes.Black, New RectangleF(colPos + 125, rowPos + 55, 330, 20), sf)
                e.Graphics.DrawString(n.TextLine2, font, Brushes.Black, New RectangleF(colPos + 125, rowPos + 75, 330, 20), sf)
                e.Graphics.DrawString(n.URLLine, font, Brushes.Blue, New RectangleF(colPos + 455, rowPos + 35, CType(e.MarginBounds.Width - 455, Single), 20), sf)
                rowPos += 80
                count += 1
                ' Marked here so the next PrintPage call leaves this ad out of its notPrinted
                ' list.
                n.Printed = True
                'Page X of X page numbering
                pageLabel = "Page: " & m_pageCounter.ToString() & "/" & pageCount.ToString()
                e.Graphics.DrawString(pageLabel, font, Brushes.Black, e.MarginBounds.Right - e.Graphics.MeasureString(pageLabel, font).Width, e.MarginBounds.Bottom)
            Else
                m_pageCounter += 1
                e.HasMorePages = True
                Exit For
            End If
        Next
        font.Dispose()
        sf.Dispose()
    End Sub
    ''' <summary>
    ''' Predicate for FindAll: keeps ads whose Printed flag is False.
    ''' </summary>
    Private Function FindNotPrinted(ByVal ad As AdWord) As Boolean
        If Not ad.Printed Then
            Return True
        End If
        Return False
    End Function
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim saveFileDialog As SaveFileDialog = New SaveFileDialog
        saveFileDialog.Filter = "Text Files | *.txt"
        If saveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Overwrites any existing file of that name.
            Dim sw As StreamWriter = New StreamWriter(saveFileDialog.FileName)
            sw.WriteLine("Competing Ads Summary: " & m_keyword)
            sw.WriteLine()
            ' Writes every ad in the list, whatever the GoogleAds and AllAds settings.
            For Each ad As AdWord In m_ads
                sw.WriteLine("Google Ad Postion: " & ad.Position.ToString)
                sw.WriteLine(ad.Title)
                sw.WriteLine(ad.TextLine1)
                sw.WriteLine(ad.TextLine2)
                sw.WriteLine("URL: " & ad.URLLine)
                sw.WriteLine()
            Next
            sw.Close()
        End If
    End Sub
    Private Sub dgvAds_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles dgvAds.CellPainting
        ' The content column holds the title and two text lines joined by new lines. Wrapping lets
        ' them show on separate lines within the 60-unit row height set below.
        If e.ColumnIndex = clmContent.Index Then
            e.CellStyle.WrapMode = DataGridViewTriState.True
        End If
    End Sub
    Private Sub dgvAds_RowPrePaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPrePaintEventArgs) Handles dgvAds.RowPrePaint
        ' Fixes every row at 60 units before it is painted, giving room for the wrapped three-line
        ' content.
        dgvAds.Rows(e.RowIndex).Height = 60
    End Sub
    Private Sub dgvAds_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAds.CellContentClick
        If dgvAds.Columns(e.ColumnIndex).HeaderText = "URL" Then
            System.Diagnostics.Process.Start("http://" & CStr(dgvAds.Item(e.ColumnIndex, e.RowIndex).Value))
        End If
    End Sub
End Class
