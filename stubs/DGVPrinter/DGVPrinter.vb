' Stands in for DGVPrinterHelper.DGVPrinter, outside code that prints a DataGridView; only the members the program calls.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms

''' <summary>
''' Prints a DataGridView through a PrintDocument: title, subtitle, the visible columns' headers
''' and the rows' cell texts over as many pages as they need, with page numbers.
''' </summary>
Public Class DGVPrinter

    Public Property Title As String
    Public Property SubTitle As String
    Public Property PageNumbers As Boolean
    ''' <summary>
    ''' True puts the page number at the top of the page, False at the bottom.
    ''' </summary>
    Public Property PageNumberInHeader As Boolean
    ''' <summary>
    ''' True spreads the columns over the page width in proportion to their widths on screen.
    ''' </summary>
    Public Property PorportionalColumns As Boolean
    Public Property PrintColumnHeaders As Boolean

    Private m_font As Font
    Private m_columns As New List(Of DataGridViewColumn)
    Private m_rows As New List(Of String())
    Private m_nextRow As Integer
    Private m_page As Integer

    ''' <summary>
    ''' Shows a print dialog and, on OK, prints the grid as it is shown now.
    ''' </summary>
    Public Sub PrintDataGridView(ByVal dgv As DataGridView)
        Dim doc As New PrintDocument()
        Dim dlg As New PrintDialog()
        dlg.Document = doc
        If dlg.ShowDialog() <> DialogResult.OK Then Return

        m_font = dgv.Font
        m_columns.Clear()
        For Each col As DataGridViewColumn In dgv.Columns
            If col.Visible Then m_columns.Add(col)
        Next
        m_columns.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
        m_rows.Clear()
        For Each row As DataGridViewRow In dgv.Rows
            If Not row.IsNewRow Then
                Dim texts(m_columns.Count - 1) As String
                For i As Integer = 0 To m_columns.Count - 1
                    texts(i) = Convert.ToString(row.Cells(m_columns(i).Index).FormattedValue)
                Next
                m_rows.Add(texts)
            End If
        Next
        m_nextRow = 0
        m_page = 0

        AddHandler doc.PrintPage, AddressOf PrintPage
        doc.Print()
    End Sub

    Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        Dim g As Graphics = e.Graphics
        ' Drawn in points (margins come in hundredths of an inch): Mono places text in points
        ' whatever the page unit, so text and shapes line up only in this unit.
        g.PageUnit = GraphicsUnit.Point
        Dim area As New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F)
        Dim bold As New Font(m_font, FontStyle.Bold)
        Dim titleFont As New Font(m_font.FontFamily, 14, FontStyle.Bold)
        Dim lineHeight As Single = m_font.GetHeight(g) + 4
        Dim cellFormat As New StringFormat()
        cellFormat.Trimming = StringTrimming.EllipsisCharacter
        cellFormat.FormatFlags = StringFormatFlags.NoWrap
        Dim y As Single = area.Top
        m_page += 1

        If PageNumbers Then
            Dim pageText As String = "Page " & m_page.ToString()
            Dim x As Single = area.Right - g.MeasureString(pageText, m_font).Width
            ' The number goes into the top or bottom margin, outside the printed rows.
            If PageNumberInHeader Then
                g.DrawString(pageText, m_font, Brushes.Black, x, area.Top - lineHeight)
            Else
                g.DrawString(pageText, m_font, Brushes.Black, x, area.Bottom + 4)
            End If
        End If
        For Each line As String In New String() {Title, SubTitle}
            If Not String.IsNullOrEmpty(line) Then
                g.DrawString(line, titleFont, Brushes.Black, area.Left + (area.Width - g.MeasureString(line, titleFont).Width) / 2, y)
                y += titleFont.GetHeight(g) + 4
            End If
        Next
        y += 4

        ' Column widths: screen widths, or stretched so the columns fill the page width.
        Dim total As Single = 0
        For Each col As DataGridViewColumn In m_columns
            total += col.Width
        Next
        Dim widths(m_columns.Count - 1) As Single
        For i As Integer = 0 To m_columns.Count - 1
            If PorportionalColumns Then
                widths(i) = m_columns(i).Width / total * area.Width
            Else
                ' Screen pixels at 96 dpi.
                widths(i) = m_columns(i).Width * 0.75F
            End If
        Next

        If PrintColumnHeaders Then
            Dim headers(m_columns.Count - 1) As String
            For i As Integer = 0 To m_columns.Count - 1
                headers(i) = m_columns(i).HeaderText
            Next
            g.FillRectangle(Brushes.LightGray, area.Left, y, If(PorportionalColumns, area.Width, total * 0.75F), lineHeight)
            DrawLine(g, headers, widths, bold, area.Left, y, lineHeight, cellFormat)
            y += lineHeight
        End If
        ' At least one row a page, so a page too short for any still moves on.
        Do While m_nextRow < m_rows.Count
            DrawLine(g, m_rows(m_nextRow), widths, m_font, area.Left, y, lineHeight, cellFormat)
            y += lineHeight
            m_nextRow += 1
            If y + lineHeight > area.Bottom Then Exit Do
        Loop
        e.HasMorePages = m_nextRow < m_rows.Count
    End Sub

    Private Sub DrawLine(ByVal g As Graphics, ByVal texts() As String, ByVal widths() As Single, ByVal font As Font, ByVal x As Single, ByVal y As Single, ByVal height As Single, ByVal format As StringFormat)
        For i As Integer = 0 To texts.Length - 1
            g.DrawString(texts(i), font, Brushes.Black, New RectangleF(x + 2, y + 2, widths(i) - 4, height - 2), format)
            x += widths(i)
        Next
    End Sub

End Class
