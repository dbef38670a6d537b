Imports System.Drawing.Printing

''' <summary>
''' Prints a DataGridView's visible columns and rows under a title, page after page, on the
''' report printer (GarbeRio_ReportPrinterName; the default printer when none is chosen).
''' </summary>
Public Class PrintDGV
    Private m_dgv As DataGridView
    Private m_Title As String = ""
    Private m_Row As Integer = 0
    Private m_Page As Integer = 0
    Private m_Widths As List(Of Single)
    Private m_FontSize As Single = 8

    ''' <summary>
    ''' Landscape turns the page for a wide table (the server's transactions table); the
    ''' customers list prints upright.
    ''' </summary>
    Public Shared Sub Print_DataGridView(ByVal dgv As DataGridView, ByVal Title As String, ByVal Landscape As Boolean)
        Dim pd As New PrintDocument
        Dim p As New PrintDGV

        Try
            If dgv.Rows.Count = 0 Or dgv.Columns.Count = 0 Then
                Beep()
                Exit Sub
            End If
            p.m_dgv = dgv
            p.m_Title = Title
            If GarbeRio_ReportPrinterName <> "" Then pd.PrinterSettings.PrinterName = GarbeRio_ReportPrinterName
            pd.DefaultPageSettings.Landscape = Landscape
            pd.DocumentName = Title
            AddHandler pd.PrintPage, AddressOf p.PrintPage
            pd.Print()
        Catch ex As Exception
            zMsg("תקלה בהדפסת הדוח" & vbCrLf & ex.Message, "OK", "", Color.Red, Color.Yellow, True)
        Finally
            pd.Dispose()
        End Try
    End Sub

    Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
        ' In points (margins from hundredths of an inch): Mono's printer places text in points whatever the page unit.
        Dim b As Rectangle = Rectangle.Round(New RectangleF(e.MarginBounds.X * 0.72F, e.MarginBounds.Y * 0.72F, e.MarginBounds.Width * 0.72F, e.MarginBounds.Height * 0.72F))
        Dim RTL As Boolean = (m_dgv.RightToLeft = RightToLeft.Yes)
        Dim cols As New List(Of DataGridViewColumn)
        Dim y As Single = b.Top
        Dim sf As New StringFormat(StringFormatFlags.NoWrap Or StringFormatFlags.NoClip)

        e.Graphics.PageUnit = GraphicsUnit.Point
        ' The visible columns in their shown order.
        For Each c As DataGridViewColumn In m_dgv.Columns
            If c.Visible Then cols.Add(c)
        Next
        cols.Sort(Function(c1, c2) c1.DisplayIndex.CompareTo(c2.DisplayIndex))
        ' On the first page each column gets the width of its widest text; when they are wider
        ' than the page, widths and fonts shrink together, so every cell's whole text is printed.
        If m_Widths Is Nothing Then
            m_Widths = New List(Of Single)
            Using fHead As New Font("Arial", 8, FontStyle.Bold), fCell As New Font("Arial", 8)
                For Each c As DataGridViewColumn In cols
                    Dim w As Single = e.Graphics.MeasureString(CellText(-1, c), fHead).Width
                    For Each r As DataGridViewRow In m_dgv.Rows
                        If Not r.IsNewRow Then w = Math.Max(w, e.Graphics.MeasureString(CellText(r.Index, c), fCell).Width)
                    Next
                    m_Widths.Add(w + 8)
                Next
            End Using
            Dim total As Single = m_Widths.Sum()
            If total > b.Width Then
                m_FontSize = 8 * b.Width / total
                m_Widths = m_Widths.Select(Function(w) w * b.Width / total).ToList()
            End If
        End If

        Using fTitle As New Font("Arial", 14, FontStyle.Bold), fHead As New Font("Arial", m_FontSize, FontStyle.Bold), fCell As New Font("Arial", m_FontSize)
            m_Page += 1
            sf.LineAlignment = StringAlignment.Center
            If RTL Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.DirectionRightToLeft

            ' Title, then the date and the page number.
            sf.Alignment = StringAlignment.Center
            e.Graphics.DrawString(m_Title, fTitle, Brushes.Black, New RectangleF(b.Left, y, b.Width, fTitle.Height + 4), sf)
            y += fTitle.Height + 4
            e.Graphics.DrawString(Now.ToString("dd/MM/yyyy HH:mm") & "   " & "עמוד " & m_Page.ToString, fCell, Brushes.Black, New RectangleF(b.Left, y, b.Width, fCell.Height + 4), sf)
            y += fCell.Height + 8
            sf.Alignment = StringAlignment.Near

            y = DrawRow(e.Graphics, cols, m_Widths, -1, b, y, RTL, fHead, sf)
            Do While m_Row < m_dgv.Rows.Count
                If m_dgv.Rows(m_Row).IsNewRow Or Not m_dgv.Rows(m_Row).Visible Then
                    m_Row += 1
                    Continue Do
                End If
                If y + fCell.Height + 4 > b.Bottom Then
                    e.HasMorePages = True
                    Exit Sub
                End If
                y = DrawRow(e.Graphics, cols, m_Widths, m_Row, b, y, RTL, fCell, sf)
                m_Row += 1
            Loop
        End Using
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Draws one row (-1 = the column headers) in bordered cells, from the right edge when the
    ''' grid is right-to-left. Returns the top of the next row.
    ''' </summary>
    Private Function DrawRow(ByVal g As Graphics, ByVal cols As List(Of DataGridViewColumn), ByVal widths As List(Of Single), ByVal iRow As Integer, ByVal b As Rectangle, ByVal y As Single, ByVal RTL As Boolean, ByVal fnt As Font, ByVal sf As StringFormat) As Single
        Dim h As Single = fnt.Height + 4
        Dim x As Single = b.Left
        Dim txt As String = ""
        Dim r As RectangleF

        If RTL Then x = b.Right
        For i As Integer = 0 To cols.Count - 1
            If RTL Then x -= widths(i)
            r = New RectangleF(x, y, widths(i), h)
            If iRow < 0 Then g.FillRectangle(Brushes.Gainsboro, r)
            txt = CellText(iRow, cols(i))
            g.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height)
            g.DrawString(txt, fnt, Brushes.Black, New RectangleF(r.X + 2, r.Y, r.Width - 4, r.Height), sf)
            If Not RTL Then x += widths(i)
        Next
        Return y + h
    End Function

    ''' <summary>The text printed in a cell of column c: its header for iRow = -1.</summary>
    Private Function CellText(ByVal iRow As Integer, ByVal c As DataGridViewColumn) As String
        If iRow < 0 Then Return c.HeaderText
        Return "" & Convert.ToString(m_dgv.Rows(iRow).Cells(c.Index).FormattedValue)
    End Function

End Class
