' Prints, or shows in a preview, the rows of the DataGridView in DGVPayCheq as a bordered
' landscape A4 table of deleted cheques under a centred title. Load fills the printer list and
' picks the font options and title from bPayable. BeginPrint resets the paging state (mRow,
' newpage), builds font14 from the stored screen font and totals the visible column width.
' PrintPage then picks a left-to-right or right-to-left layout from the language setting. Each
' page that starts with newpage gets the title and a grey header row, then data rows from mRow
' until the page bottom is near. EndPrint restores the grid font and closes the form.
Imports System.Drawing.Printing

Public Class frmDeletedPayPrinter

    ''' <summary>
    ''' Grid whose rows, visible cells, sizes and header texts are printed. BeginPrint reads its row
    ''' 0, so it needs at least one row before printing starts.
    ''' </summary>
    Public DGVPayCheq As New DataGridView
    ''' <summary>
    ''' Filled in Load; BeginPrint reads only the "screenFont" field of its first row.
    ''' </summary>
    Dim dtFontColorOptions As New DataTable

    Public bPayable As Boolean
    Public sHeader As String
    Public sSource As String


    Dim dgvWidth As Integer ' dgvWights à the row of titles
    ''' <summary>
    ''' Title text drawn at the top of every page.
    ''' </summary>
    Dim sPayCheqTable As String
    Private Sub frmPrinter_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Try

            If Drawing.Printing.PrinterSettings.InstalledPrinters.Count > 0 Then
                Dim sPrinter As String
                For Each sPrinter In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    cboInstalledPrinters.Items.Add(sPrinter)
                Next

                Dim pd As New System.Drawing.Printing.PrintDocument()
                ' A fresh PrintDocument reports the system default printer, so that printer is
                ' preselected in the list.
                cboInstalledPrinters.Text = pd.PrinterSettings.PrinterName
            End If

            ' BeginPrint reads row 0 of this table, so it must hold at least one row.
            ' bPayable marks the received-cheque deleted table, which keeps its own font and title.
            If bPayable Then
                dtFontColorOptions = objMain.GetReceivableCheqTableFont()
                sPayCheqTable = ResCheque.GetString("ReceiptCheqTableDeleted")
            Else
                dtFontColorOptions = objMain.GetPayCheqTableFont()
                sPayCheqTable = ResCheque.GetString("PayCheqTableDeleted")
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try


    End Sub

    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        Dim margins As New System.Drawing.Printing.Margins(0, 0, 0, 0)
        PrintDocument1.DefaultPageSettings.Margins = margins
        PrintDocument1.DefaultPageSettings.Landscape = True
        ' The printer chosen in the list, which Load filled and defaulted to the system default.
        PrintDocument1.PrinterSettings.PrinterName = cboInstalledPrinters.Text
        ' FirstOrDefault yields Nothing when the printer lists no paper whose RawKind is A4.
        PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes.Cast(Of PaperSize)().Where(Function(s) s.RawKind = PaperKind.A4).FirstOrDefault()
        PrintDocument1.Print()

    End Sub

    Dim printAction As Drawing.Printing.PrintAction = Drawing.Printing.PrintAction.PrintToFile
    Private Sub PrintDocument1_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        Try

            ' Margins are set to zero before printing, so the margin origin is the page's top-left
            ' corner.
            PrintDocument1.OriginAtMargins = True
            PrintDocument1.DefaultPageSettings.Landscape = True

            ' Paging state lives in fields because PrintPage is raised once per page and must
            ' resume where the previous page stopped.
            mRow = 0
            newpage = True
            ' Keeps the grid's font so EndPrint can put it back after the job.
            tempFont = Me.DGVPayCheq.Font

            Dim sOptions() As String
            ' The stored font is split on ';' if present, else on ','; part 0 is the family and
            ' part 1 the size with "pt" removed, e.g. "Tahoma, 9pt" gives "Tahoma" and " 9".
            Dim sOrgOptions As String = dtFontColorOptions.Rows(0)("screenFont")
            If sOrgOptions.Contains(";") Then
                sOptions = sOrgOptions.Split(";")
            Else
                sOptions = sOrgOptions.Split(",")
            End If

            Try
                font14 = New Font(sOptions(0), CSng(sOptions(1).Replace("pt", "")))
            Catch ex As Exception
                Try
                    ' Fallback when the split text cannot be turned into a Font; if this also
                    ' fails, font14 keeps whatever it held before.
                    font14 = DirectCast(ConvertFont.ConvertFromString(dtFontColorOptions.Rows(0)("screenFont")), Drawing.Font)
                Catch ex1 As Exception


                End Try

            End Try
            ' Sizes are turned into world units, which PrintPage scales by 0.72 into points, so
            ' the printed text keeps its point size: 10pt becomes 13.89 units, and 13.89 × 0.72 =
            ' 10pt.
            font14 = New Font(font14.FontFamily, font14.SizeInPoints / 0.72F, font14.Style, GraphicsUnit.World)

            FitRowHeights(Me.DGVPayCheq)
            Me.DGVPayCheq.Refresh()

            ' Sum of the widths of the visible cells in row 0, used in the x calculations of both
            ' print layouts.
            dgvWidth = 0
            ' add the wight of all cells 
            For cellColumnIndex As Integer = Me.DGVPayCheq.Rows.Item(0).Cells.Count - 1 To 0 Step -1
                Dim dataGridCell As DataGridViewCell = Me.DGVPayCheq.Rows.Item(0).Cells(cellColumnIndex)
                If dataGridCell.Visible Then
                    dgvWidth += dataGridCell.Size.Width
                End If

            Next

        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    Private Sub PrintDocument1_EndPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        Try

            ' Restores the font saved in BeginPrint.
            Me.DGVPayCheq.Font = tempFont

            FitRowHeights(Me.DGVPayCheq)
            Me.DGVPayCheq.Refresh()
            ' EndPrint is also raised after a preview renders its pages, so the form closes after
            ' either a print or a preview.
            Me.Close()

        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Dim tempFont As Font
    Dim font14 As Font

    ''' <summary>
    ''' Index of the next grid row to print; advanced after each drawn row and reset to 0 in
    ''' BeginPrint.
    ''' </summary>
    Dim mRow As Integer = 0

    ''' <summary>
    ''' True when the next page must start with the title and the column header row; set again
    ''' whenever another page is requested.
    ''' </summary>
    Dim newpage As Boolean = True

    Dim PrintPreviewDialog1 As New PrintPreviewDialog
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono's printer graphics place text right only in points: the hundredths of an inch used
        ' below are scaled to points (72/100), and font14 is given in these world units (BeginPrint).
        e.Graphics.PageUnit = GraphicsUnit.Point
        ' After this scale one world unit is 0.72 points, that is one hundredth of an inch,
        ' matching the units of MarginBounds and PageBounds.
        e.Graphics.ScaleTransform(0.72F, 0.72F)

        ' Arabic output uses the mirrored layout with columns in reverse order and right-aligned
        ' values.
        If language = "ar-JO" Then
            Me.PrintArabic(e)
        Else
            Me.PrintDefualt(e)
        End If

    End Sub
    Private Sub PrintDefualt(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Try

            Dim sf As System.Drawing.StringFormat = New StringFormat(StringFormatFlags.LineLimit)
            sf.LineAlignment = StringAlignment.Center
            sf.Alignment = StringAlignment.Center
            sf.Trimming = StringTrimming.EllipsisCharacter
            ' Table rows start 80 hundredths of an inch below the top, leaving room for the title
            ' drawn at 30.
            Dim y As Integer = e.MarginBounds.Top + 80
            Dim rec As Rectangle
            Dim x As Integer = 0
            Dim iRowIterator As Integer = 0

            Dim dgvRow As DataGridViewRow

            ' The header font is 2 points larger than font14: with 10pt, 13.89 + 2/0.72 = 16.67
            ' units, or 12pt after scaling.
            Dim fontHeader As New Drawing.Font(font14.FontFamily, font14.Size + 2 / 0.72F, font14.Style, GraphicsUnit.World)

            ' the first page
            If newpage Then


                ' drawing rectangle and the brush
                rec = New Rectangle(0, 30, e.MarginBounds.Width, 50)
                Dim iRowHight As Integer = 42

                Dim myString As String = sPayCheqTable
                Dim myStringHeight As Integer = 30

                Dim g As Graphics = e.Graphics

                Dim StringHeight As Single = 30.0F
                Dim rowspace As Single = fontHeader.GetHeight() + StringHeight
                Dim LeftTopPadding As Single = 0.0F
                Dim top As Single = StringHeight
                Dim rightBottomPadding As Single = 0.0F


                Dim sf1 As StringFormat = New StringFormat(StringFormatFlags.NoClip)
                Dim sfHorizCenter As StringFormat = New StringFormat(sf1)
                Dim sfVertRight As StringFormat = New StringFormat(sf1)
                sfHorizCenter.Alignment = StringAlignment.Center
                sfVertRight.Alignment = StringAlignment.Far
                sf1.Alignment = StringAlignment.Near


                ' The title box spans the full page width and is as tall as one header-font line
                ' plus 30 units, with the title centred across it.
                Dim sz As SizeF = New SizeF(e.PageBounds.Width - rightBottomPadding * 2, rowspace)
                Dim rf As RectangleF = New RectangleF(New PointF(LeftTopPadding, top + rightBottomPadding), sz)


                g.DrawString(myString, fontHeader, System.Drawing.Brushes.Black, rf, sfHorizCenter)
                sf1.Dispose()
                sfHorizCenter.Dispose()
                sfVertRight.Dispose()



                ' get the current row
                dgvRow = Me.DGVPayCheq.Rows(mRow)

                x = (e.MarginBounds.Right - Me.dgvWidth) / 2.0

                ' Columns start 50 units, half an inch, from the page's left edge.
                x = 50

                    For Each cell As DataGridViewCell In dgvRow.Cells

                        If cell.Visible Then

                            ' Each cell keeps its on-screen pixel size, which the scale above
                            ' makes one hundredth of an inch per pixel.
                            rec = New Rectangle(x, y, GetWidrh(cell.ColumnIndex, cell.Size.Width), cell.Size.Height)

                            e.Graphics.FillRectangle(Brushes.LightGray, rec)
                            e.Graphics.DrawRectangle(Pens.Black, rec)
                            sf.Alignment = StringAlignment.Center

                            e.Graphics.DrawString(Me.DGVPayCheq.Columns(cell.ColumnIndex).HeaderText, font14, Brushes.Black, rec, sf)

                            x += rec.Width
                            ' The row's height is the tallest visible cell, and y moves down by
                            ' that much after the row.
                            iRowIterator = Math.Max(iRowIterator, rec.Height)

                        End If

                    Next

                    y += iRowIterator
                End If

                fontHeader.Dispose()
                newpage = False

                ' Starts from mRow so a later page continues after the last row of the previous
                ' one; the grid's trailing new-row placeholder ends the loop.
                For row As Integer = Me.mRow To Me.DGVPayCheq.RowCount - 1

                    If DGVPayCheq.Rows(row).IsNewRow Then
                        Exit For
                    End If
                    ' get the current row
                    dgvRow = Me.DGVPayCheq.Rows(row)

                    x = e.MarginBounds.Left
                    iRowIterator = 0

                    x = (e.MarginBounds.Right - Me.dgvWidth) / 2.0

                    x = 50

                    For Each cell As DataGridViewCell In dgvRow.Cells

                        If cell.Visible Then

                            rec = New Rectangle(x, y, GetWidrh(cell.ColumnIndex, cell.Size.Width), cell.Size.Height)
                            e.Graphics.DrawRectangle(Pens.Black, rec)
                            sf.Alignment = StringAlignment.Near
                            ' Moves the left-aligned text 2 units off the left border; x still
                            ' advances by the unchanged width.
                            rec.Offset(2, 0)
                            e.Graphics.DrawString(cell.FormattedValue.ToString(), font14, Brushes.Black, rec, sf)

                            x += rec.Width
                            iRowIterator = Math.Max(iRowIterator, rec.Height)

                        End If

                    Next

                    y += iRowIterator


                    ' Stored before the page check so the next PrintPage call starts at the
                    ' following row.
                    Me.mRow = row + 1

                    ' Uses the height of the row just drawn to guess the next one. On a
                    ' zero-margin landscape A4 page the bottom is 827, so a row ending at y=770
                    ' with height 22 stops the page once 1cm exceeds 35 units.
                    If y + iRowIterator + CentimeterToPixel(1) > e.MarginBounds.Bottom Then

                        ' Another page is requested only if a real row remains; otherwise the loop
                        ' continues and ends by itself.
                        If Not (Me.mRow > Me.DGVPayCheq.RowCount - 1) AndAlso Not Me.DGVPayCheq.Rows(Me.mRow).IsNewRow Then
                            e.HasMorePages = True
                            newpage = True

                            ' The StringFormat is released on both exits, this early one and the
                            ' normal end after the loop.
                            sf.Dispose()
                            Exit Sub
                        End If
                    End If

                Next
                sf.Dispose()

        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    Private Sub PrintArabic(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Try

            Dim sf As System.Drawing.StringFormat = New StringFormat(StringFormatFlags.LineLimit)
            sf.LineAlignment = StringAlignment.Center
            sf.Alignment = StringAlignment.Center
            sf.Trimming = StringTrimming.EllipsisCharacter
            Dim y As Integer = e.MarginBounds.Top + 80
            Dim rec As Rectangle
            Dim x As Integer
            Dim iRowIterator As Integer = 0

            Dim dgvRow As DataGridViewRow

            Dim fontHeader As New Drawing.Font(font14.FontFamily, font14.Size + 2 / 0.72F, font14.Style, GraphicsUnit.World)

            ' the first page
            If newpage Then


                ' drawing rectangle and the brush
                Dim iRowHight As Integer = 42

                Dim myString As String = sPayCheqTable
                Dim myStringHeight As Integer = 30

                Dim g As Graphics = e.Graphics

                Dim StringHeight As Single = 30.0F
                Dim rowspace As Single = fontHeader.GetHeight() + StringHeight
                Dim LeftTopPadding As Single = 0.0F
                Dim top As Single = StringHeight
                Dim rightBottomPadding As Single = 0.0F


                Dim sf1 As StringFormat = New StringFormat(StringFormatFlags.NoClip)
                Dim sfHorizCenter As StringFormat = New StringFormat(sf1)
                Dim sfVertRight As StringFormat = New StringFormat(sf1)
                sfHorizCenter.Alignment = StringAlignment.Center
                sfVertRight.Alignment = StringAlignment.Far
                sf1.Alignment = StringAlignment.Near


                Dim sz As SizeF = New SizeF(e.PageBounds.Width - rightBottomPadding * 2, rowspace)
                Dim rf As RectangleF = New RectangleF(New PointF(LeftTopPadding, top + rightBottomPadding), sz)


                g.DrawString(myString, fontHeader, Brushes.Black, rf, sfHorizCenter)
                sf1.Dispose()
                sfHorizCenter.Dispose()
                sfVertRight.Dispose()




                ' get the current row
                dgvRow = Me.DGVPayCheq.Rows(mRow)

                x = (e.MarginBounds.Right - Me.dgvWidth) / 2.0

                ' Mirrored layout: columns start 55 units from the left edge.
                x = 55
                ' Walking the cells from the last index down puts the last column at the left and
                ' the first column at the right, giving a right-to-left table.
                For p As Integer = dgvRow.Cells.Count - 1 To 0 Step -1


                    Dim cell As DataGridViewCell = dgvRow.Cells.Item(p)


                    If cell.Visible Then

                        rec = New Rectangle(x, y, GetWidrh(p, cell.Size.Width), cell.Size.Height)

                        e.Graphics.FillRectangle(Brushes.LightGray, rec)
                        e.Graphics.DrawRectangle(Pens.Black, rec)
                        sf.Alignment = StringAlignment.Center

                        e.Graphics.DrawString(Me.DGVPayCheq.Columns(cell.ColumnIndex).HeaderText, font14, Brushes.Black, rec, sf)

                        x += rec.Width
                        iRowIterator = Math.Max(iRowIterator, rec.Height)

                    End If

                Next

                y += iRowIterator
            End If

            fontHeader.Dispose()
            newpage = False


            For row As Integer = Me.mRow To Me.DGVPayCheq.RowCount - 1

                If DGVPayCheq.Rows(row).IsNewRow Then
                    Exit For
                End If
                ' get the current row
                dgvRow = Me.DGVPayCheq.Rows(row)

                x = e.MarginBounds.Left
                iRowIterator = 0

                x = (e.MarginBounds.Right - Me.dgvWidth) / 2.0

                x = 55
                ' Data rows use the same reversed cell order as the header so values stay under
                ' their headings.
                For p As Integer = dgvRow.Cells.Count - 1 To 0 Step -1


                    Dim cell As DataGridViewCell = dgvRow.Cells.Item(p)


                    If cell.Visible Then

                        rec = New Rectangle(x, y, GetWidrh(p, cell.Size.Width), cell.Size.Height)
                        e.Graphics.DrawRectangle(Pens.Black, rec)
                        ' Values are right-aligned and pulled 1 unit left, keeping them off the
                        ' right border.
                        sf.Alignment = StringAlignment.Far
                        rec.Offset(-1, 0)
                        e.Graphics.DrawString(cell.FormattedValue.ToString(), font14, Brushes.Black, rec, sf)

                        x += rec.Width
                        iRowIterator = Math.Max(iRowIterator, rec.Height)

                    End If

                Next

                y += iRowIterator


                Me.mRow = row + 1

                ' Same page-break rule as the left-to-right layout: the height of the row just
                ' drawn plus 1cm must still fit above the bottom.
                If y + iRowIterator + CentimeterToPixel(1) > e.MarginBounds.Bottom Then

                    If Not (Me.mRow > Me.DGVPayCheq.RowCount - 1) AndAlso Not Me.DGVPayCheq.Rows(Me.mRow).IsNewRow Then
                        e.HasMorePages = True
                        newpage = True

                        sf.Dispose()
                        Exit Sub
                    End If
                End If


            Next
            sf.Dispose()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try


    End Sub
    ' get the width for column (i) with check
    Private Function GetWidrh(ByVal i As Integer, ByVal width As Integer) As Integer

        Try
            ' Returns the given width unchanged; i is not read, so every column prints at its
            ' on-screen width.
            Return width
        Catch ex As Exception

        End Try

    End Function

    Private Sub btnprintpreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprintpreview.Click
        Dim margins As New System.Drawing.Printing.Margins(0, 0, 0, 0)
        ' Preview uses the same zero margins and A4 lookup as printing. Landscape is set again in
        ' BeginPrint, and the printer is whatever the document already names.
        PrintDocument1.DefaultPageSettings.Margins = margins

        PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes.Cast(Of PaperSize)().Where(Function(s) s.RawKind = PaperKind.A4).FirstOrDefault()
        PrintPreviewDialog1.Document = PrintDocument1
        ' The preview opens maximised and modal; closing it returns to this form, unless EndPrint
        ' has already closed it.
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub
End Class
