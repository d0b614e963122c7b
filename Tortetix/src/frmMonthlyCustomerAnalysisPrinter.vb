' Lets the user pick an installed printer and print or preview, on landscape A4 with zero margins,
' a customer analysis grid that the caller puts in DGVPayCheq. Load fills the printer list and
' chooses the page title. Each print run then follows BeginPrint, PrintPage and EndPrint in that
' order. BeginPrint resets the paging state, builds the print font and re-sizes the grid columns.
' PrintPage is raised once per page and draws the title, a grey header row and data rows, with
' mRow and newpage carrying the place from page to page. EndPrint puts back the on-screen column
' layout and closes the form.
Imports System.Resources
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Public Class frmMonthlyCustomerAnalysisPrinter

    ''' <summary>
    ''' Set by the caller before printing. Its cell sizes drive the printed layout, and this form
    ''' changes its column widths in BeginPrint and EndPrint.
    ''' </summary>
    Public DGVPayCheq As New DataGridView
    ''' <summary>
    ''' Only row 0 is read, and its screenFont text becomes the print font in BeginPrint.
    ''' </summary>
    Dim dtFontColorOptions As New DataTable
    ''' <summary>
    ''' When True, the title uses the weekly resource string and column 8 is sized as well as
    ''' columns 1–7. Column 8 must exist in that case.
    ''' </summary>
    Public bWeekly As Boolean
    ''' <summary>
    ''' When not empty, it replaces the resource title entirely.
    ''' </summary>
    Public sHeader As String
    ''' <summary>
    ''' Chooses the width table in GetWidrh ("Monthly" or "Weekly") for the right-to-left layout. It
    ''' is separate from bWeekly.
    ''' </summary>
    Public sSource As String

    Private Sub frmPrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            If PrinterSettings.InstalledPrinters.Count > 0 Then
                Dim printer_name As String
                For Each printer_name In PrinterSettings.InstalledPrinters
                    cboInstalledPrinters.Items.Add(printer_name)
                Next printer_name
                Dim aPrintDocument As New PrintDocument()
                ' A new PrintDocument starts on the system default printer, so that printer is
                ' shown preselected in the list.
                cboInstalledPrinters.Text = aPrintDocument.PrinterSettings.PrinterName
            End If

            ' The table is loaded when the form opens and read later in BeginPrint, so it must
            ' have at least one row by the time printing starts.
            dtFontColorOptions = objMain.GetPayCheqTableFont()

            If sHeader = String.Empty Then
                If bWeekly = True Then
                    sPayCheqTable = ResCheque.GetString("WeeklyCustomerAnalysis")
                Else
                    sPayCheqTable = ResCheque.GetString("MonthlyCustomerAnalysis")
                End If
            Else
                sPayCheqTable = sHeader
            End If

        Catch ex As Exception
            ' Errors are only written to the log. The form stays open and the title may be left
            ' unset.
            WriteToLog(Date.Now.ToString + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" + vbNewLine + vbNewLine)
        End Try
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim PaperMargins As New System.Drawing.Printing.Margins(0, 0, 0, 0)
        PrintDocument1.DefaultPageSettings.Margins = PaperMargins
        PrintDocument1.DefaultPageSettings.Landscape = True
        ' Whatever text is in the combo is used as the printer name, including text the user
        ' typed.
        PrintDocument1.PrinterSettings.PrinterName = cboInstalledPrinters.Text
        ' The A4 entry is found by RawKind among the sizes the chosen printer reports.
        PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes.Cast(Of PaperSize)().Where(Function(s) s.RawKind = PaperKind.A4).FirstOrDefault()
        ' Print raises BeginPrint, then PrintPage repeatedly while HasMorePages is True, then
        ' EndPrint.
        PrintDocument1.Print()
    End Sub

    ''' <summary>
    ''' Total width of the visible cells in grid row 0, measured after the columns are re-sized in
    ''' BeginPrint. The default layout uses it to centre the table.
    ''' </summary>
    Private dgvWidth As Integer
    Private sPayCheqTable As String

    Private printActionMode As PrintAction = PrintAction.PrintToFile
    Private tempFont As Font
    Private font14 As Font

    ''' <summary>
    ''' Index of the next grid row to print. PrintPage advances it, and it persists between pages of
    ''' one run.
    ''' </summary>
    Private mRow As Int32 = 0
    ''' <summary>
    ''' True when the next PrintPage call must first draw the title and the header row.
    ''' </summary>
    Private newpage As Boolean = True

    ''' <summary>
    ''' Its StartPage and Zoom are reset in BeginPrint, so every preview opens on page one at 100%.
    ''' </summary>
    Private PrintPreviewDialog1 As New System.Windows.Forms.PrintPreviewDialog

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            ' Paging state is reset here so that a print run after a preview, or a second run,
            ' starts again from the first row.
            mRow = 0
            newpage = True
            PrintPreviewDialog1.PrintPreviewControl.StartPage = 0

            PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0
            ' The grid font is kept here and restored in EndPrint.
            tempFont = DGVPayCheq.Font
            ' The stored text is expected as "Name;Size" or "Name,Size". For example, "Arial;10pt"
            ' splits into "Arial" and "10pt", which gives a 10-point Arial.
            Dim sFont As String = dtFontColorOptions.Rows(0)("screenFont")
            Dim Font() As String
            If sFont.Contains(";") Then
                Font = sFont.Split(";")
            Else
                Font = sFont.Split(",")
            End If
            Try
                font14 = New Font(Font(0), CType(Font(1).Replace("pt", ""), Single))
            Catch ex As Exception
                Try
                    ' Used when the split form fails, for example when there is no size part. If
                    ' this also fails, font14 keeps its previous value, which is Nothing on the
                    ' first run, and the next line throws into the outer handler.
                    font14 = ConvertFont.ConvertFromString(dtFontColorOptions.Rows(0)("screenFont"))
                Catch ex1 As Exception

                End Try
            End Try
            ' Dividing by 0.72 turns points into hundredths of an inch. For example, 10 pt becomes
            ' about 13.89 units, which is 0.1389 in, or still 10 pt, on the printer's default page
            ' unit.
            font14 = New System.Drawing.Font(font14.FontFamily, font14.SizeInPoints / 0.72F, font14.Style, GraphicsUnit.World)
            ' Each column gets a new width and minimum width, then AllCells mode. Auto-sizing can
            ' then widen it to fit its content, but never below 150 for the name column or 80 for
            ' the others.
            DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(1).MinimumWidth = 150
            DGVPayCheq.Columns(1).Width = 150

            DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(2).MinimumWidth = 80
            DGVPayCheq.Columns(2).Width = 80


            DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(3).MinimumWidth = 80
            DGVPayCheq.Columns(3).Width = 80

            DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


            DGVPayCheq.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(4).MinimumWidth = 80
            DGVPayCheq.Columns(4).Width = 80


            DGVPayCheq.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            DGVPayCheq.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(5).MinimumWidth = 80
            DGVPayCheq.Columns(5).Width = 80


            DGVPayCheq.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            DGVPayCheq.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(6).MinimumWidth = 80
            DGVPayCheq.Columns(6).Width = 80

            DGVPayCheq.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            DGVPayCheq.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(7).MinimumWidth = 80
            DGVPayCheq.Columns(7).Width = 80

            DGVPayCheq.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


            If bWeekly = True Then
                DGVPayCheq.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(8).MinimumWidth = 80
                DGVPayCheq.Columns(8).Width = 80

                DGVPayCheq.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
            End If

            ' Row heights are refitted to the new widths, and Refresh applies the layout, before
            ' any cell sizes are read for measuring or drawing.
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()
            dgvWidth = 0
            Dim c As DataGridViewCell
            ' Adds the widths of the visible cells of row 0. With no rows, Rows(0) throws, the
            ' error is logged, and dgvWidth stays 0.
            For i As Integer = DGVPayCheq.Rows(0).Cells.Count - 1 To 0 Step -1
                c = DGVPayCheq.Rows(0).Cells(i)
                If c.Visible Then
                    dgvWidth += c.Size.Width
                End If
            Next
            ' The preview button does not set orientation, so it is set here for preview runs as
            ' well.
            PrintDocument1.DefaultPageSettings.Landscape = True
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" + vbNewLine + vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after every print or preview rendering. It restores the on-screen layout: column 1
    ''' fills the remaining space, columns 2–3 auto-size from 100, and columns 4–8 are fixed at 100.
    ''' </summary>
    Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        Try
            DGVPayCheq.Font = tempFont

            DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(1).MinimumWidth = 100
            DGVPayCheq.Columns(1).Width = 392

            DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(2).MinimumWidth = 100
            DGVPayCheq.Columns(2).Width = 100

            DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

            DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(3).MinimumWidth = 100
            DGVPayCheq.Columns(3).Width = 100

            DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


            DGVPayCheq.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(4).MinimumWidth = 100
            DGVPayCheq.Columns(4).Width = 100

            DGVPayCheq.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(5).MinimumWidth = 100
            DGVPayCheq.Columns(5).Width = 100

            DGVPayCheq.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(6).MinimumWidth = 100
            DGVPayCheq.Columns(6).Width = 100

            DGVPayCheq.Columns(7).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            DGVPayCheq.Columns(7).MinimumWidth = 100
            DGVPayCheq.Columns(7).Width = 100

            If bWeekly = True Then
                DGVPayCheq.Columns(8).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(8).MinimumWidth = 100
                DGVPayCheq.Columns(8).Width = 100
            End If

            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()

            ' Closing here means the form closes once a print or a preview has been rendered.
            Me.Close()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" + vbNewLine + vbNewLine)
        End Try
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono's printer graphics (not its preview) place text right only in points: the hundredths
        ' of an inch used below are scaled to points (72/100) there. font14 is given in world units
        ' (BeginPrint), so it keeps its size either way.
        If Not PrintDocument1.PrintController.IsPreview AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.ScaleTransform(0.72F, 0.72F)
        End If
        ' The value of language decides the layout. "ar-JO" draws columns mirrored, right to left,
        ' and anything else uses the left-to-right layout.
        If language = "ar-JO" Then
            PrintArabic(e)
        Else
            PrintDefualt(e)
        End If
    End Sub

    ''' <summary>
    ''' Draws one page in left-to-right order. The title and the header row appear only when newpage
    ''' is set, then data rows run from mRow until the page is full.
    ''' </summary>
    Private Sub PrintDefualt(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Try
            Dim mFormatflag As New StringFormat(StringFormatFlags.LineLimit)
            mFormatflag.LineAlignment = StringAlignment.Center
            mFormatflag.Alignment = StringAlignment.Center

            mFormatflag.Trimming = StringTrimming.EllipsisCharacter
            ' Rows start 80 units below the top margin, leaving room for the title band drawn at y
            ' = 30.
            Dim mY As Integer = e.MarginBounds.Top + 80
            Dim mHeigh As Integer = 0
            Dim cellRect As Rectangle
            Dim row As DataGridViewRow
            Dim mX As Integer

            ' By operator precedence only 2 is divided by 0.72, so the title font is about 2.78
            ' world units (2 pt) larger than font14.
            Dim headerFont As New Font(font14.FontFamily, font14.Size + 2 / 0.72F, font14.Style, GraphicsUnit.World)

            If newpage Then
                ' Not used for the title: the title area is built separately below, and this
                ' cellRect is overwritten in the header loop.
                cellRect = New Rectangle(0, 30, e.MarginBounds.Width, 50)
                Dim gg As Int32 = 42

                Dim g As Graphics = e.Graphics
                Dim mPadding As Single = 30
                ' The title band is the line height of the title font plus 30 units of padding,
                ' and it starts 30 units from the top edge.
                Dim HeaderHeight = headerFont.GetHeight + mPadding
                Dim HeaderX As Single = 0
                Dim HeaderY As Single = mPadding
                Dim cellPadding As Single = 0

                Dim baseFormat As StringFormat = New StringFormat(StringFormatFlags.NoClip)
                Dim centeredFormat As StringFormat = New StringFormat(baseFormat)
                Dim rightAlignedFormat As StringFormat = New StringFormat(baseFormat)

                centeredFormat.Alignment = StringAlignment.Center
                rightAlignedFormat.Alignment = StringAlignment.Far
                baseFormat.Alignment = StringAlignment.Near

                ' The title area spans the full page width, so centred text is centred on the
                ' page.
                Dim headerSize As SizeF = New SizeF(e.PageBounds.Width - (cellPadding * 2), HeaderHeight)
                Dim textArea As RectangleF = New RectangleF(New PointF(HeaderX, HeaderY + cellPadding), headerSize)
                Dim mHDBrush = Brushes.Black

                g.DrawString(sPayCheqTable, headerFont, mHDBrush, textArea, centeredFormat)
                centeredFormat.Dispose()
                rightAlignedFormat.Dispose()
                baseFormat.Dispose()


                ' The header cells take their sizes from the first row to be printed on this page,
                ' so each header cell lines up with the data column below it.
                row = DGVPayCheq.Rows(mRow)

                ' The table is centred on the page. For example, landscape A4 with zero margins
                ' gives Right = 1169, and with dgvWidth = 900 the table starts at (1169 − 900) / 2
                ' = 134.5, which Integer conversion rounds to the even value 134.
                mX = ((e.MarginBounds.Right - dgvWidth) / 2)

                For Each cell As DataGridViewCell In row.Cells


                    If (cell.Visible = True) Then
                        cellRect = New Rectangle(mX, mY, cell.Size.Width, cell.Size.Height)

                        e.Graphics.FillRectangle(Brushes.LightGray, cellRect)
                        e.Graphics.DrawRectangle(Pens.Black, cellRect)
                        mFormatflag.Alignment = StringAlignment.Center
                        e.Graphics.DrawString(DGVPayCheq.Columns(cell.ColumnIndex).HeaderText, font14, Brushes.Black, CType(cellRect, RectangleF), mFormatflag)
                        mX = mX + cellRect.Width
                        mHeigh = Math.Max(mHeigh, cellRect.Height)
                    End If
                Next
                ' The data rows begin directly below the tallest header cell.
                mY = mY + mHeigh
            End If
            ' Cleared before the row loop, so later pages skip the title unless a page break sets
            ' it again.
            newpage = False
            For i As Integer = mRow To DGVPayCheq.RowCount - 1

                ' Stops at the grid's blank row for new entries so it is never printed.
                If DGVPayCheq.Rows(i).IsNewRow Then Exit For

                row = DGVPayCheq.Rows(i)

                mX = e.MarginBounds.Left
                mHeigh = 0.0

                mX = ((e.MarginBounds.Right - dgvWidth) / 2)


                For Each cell As DataGridViewCell In row.Cells
                    If cell.Visible = True Then
                        cellRect = New Rectangle(mX, mY, cell.Size.Width, cell.Size.Height)
                        e.Graphics.DrawRectangle(Pens.Black, cellRect)
                        mFormatflag.Alignment = StringAlignment.Near
                        ' The text is shifted 2 units to the right of the border. mX still
                        ' advances by the full width because Offset moves the rectangle without
                        ' resizing it.
                        cellRect.Offset(2, 0)
                        e.Graphics.DrawString(cell.FormattedValue.ToString(), font14, Brushes.Black, cellRect, mFormatflag)
                        mX = mX + cellRect.Width
                        mHeigh = Math.Max(mHeigh, cellRect.Height)
                    End If
                Next
                mY += mHeigh

                ' Records the next row before any page-break test, so the next page resumes
                ' exactly after the last row drawn.
                mRow = i + 1

                ' Breaks the page when another row of the same height, plus the margin from
                ' CentimeterToPixel(1), would pass the bottom margin.
                If (mY + mHeigh) + CentimeterToPixel(1) > e.MarginBounds.Bottom Then
                    ' Another page is requested only if a real row remains. When the next row is
                    ' the new-row placeholder or beyond the end, printing stops on this page.
                    If (mRow) <= DGVPayCheq.RowCount - 1 AndAlso Not DGVPayCheq.Rows(mRow).IsNewRow Then
                        e.HasMorePages = True
                        newpage = True
                        Exit For
                    Else
                        Exit For
                    End If
                End If


            Next
            ' Disposed here on the normal path only. The catch block does not dispose them.
            headerFont.Dispose()
            mFormatflag.Dispose()

        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" + vbNewLine + vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Mirror of PrintDefualt for right-to-left output. Cells are walked from the last index to the
    ''' first, widths come from GetWidrh, and data text is aligned to the far side.
    ''' </summary>
    Private Sub PrintArabic(ByVal e As PrintPageEventArgs)

        Try
            Dim mFormatflag As New StringFormat(StringFormatFlags.LineLimit)
            mFormatflag.LineAlignment = StringAlignment.Center
            mFormatflag.Alignment = StringAlignment.Center


            mFormatflag.Trimming = StringTrimming.EllipsisCharacter
            Dim mY As Integer = e.MarginBounds.Top + 80
            Dim cellRect As Rectangle
            Dim mX As Integer
            Dim mHeigh As Integer = 0
            Dim row As DataGridViewRow

            Dim headerFont As New Font(font14.FontFamily, font14.Size + 2 / 0.72F, font14.Style, GraphicsUnit.World)

            If newpage Then

                Dim gg As Int32 = 42


                Dim g As Graphics = e.Graphics
                Dim mPadding As Single = 30
                Dim HeaderHeight = headerFont.GetHeight + mPadding
                Dim HeaderX As Single = 0
                Dim HeaderY As Single = mPadding
                Dim cellPadding As Single = 0

                Dim baseFormat As StringFormat = New StringFormat(StringFormatFlags.NoClip)
                Dim centeredFormat As StringFormat = New StringFormat(baseFormat)
                Dim rightAlignedFormat As StringFormat = New StringFormat(baseFormat)

                centeredFormat.Alignment = StringAlignment.Center
                rightAlignedFormat.Alignment = StringAlignment.Far
                baseFormat.Alignment = StringAlignment.Near

                Dim headerSize As SizeF = New SizeF(e.PageBounds.Width - (cellPadding * 2), HeaderHeight)
                Dim textArea As RectangleF = New RectangleF(New PointF(HeaderX, HeaderY + cellPadding), headerSize)
                Dim mHDBrush = Brushes.Black

                g.DrawString(sPayCheqTable, headerFont, mHDBrush, textArea, centeredFormat)
                centeredFormat.Dispose()
                rightAlignedFormat.Dispose()
                baseFormat.Dispose()


                ' As in the default layout, header sizes come from the first row printed on this
                ' page.
                row = DGVPayCheq.Rows(mRow)

                mX = ((e.MarginBounds.Right - dgvWidth) / 2)
                ' This layout starts at a fixed x of 50 in place of the centred position
                ' calculated on the line above.
                mX = 50

                ' Walking cells in reverse puts the last column at the left and column 0 at the
                ' right.
                For k As Int32 = row.Cells.Count - 1 To 0 Step -1
                    Dim cell As DataGridViewCell = row.Cells(k)

                    If (cell.Visible = True) Then
                        ' The width is looked up by cell index k. For indices 0–8 under a known
                        ' sSource it is a fixed value, and otherwise it is the grid width passed
                        ' in.
                        cellRect = New Rectangle(mX, mY, GetWidrh(k, cell.Size.Width), cell.Size.Height)

                        e.Graphics.FillRectangle(Brushes.LightGray, cellRect)
                        e.Graphics.DrawRectangle(Pens.Black, cellRect)
                        mFormatflag.Alignment = StringAlignment.Center
                        e.Graphics.DrawString(DGVPayCheq.Columns(cell.ColumnIndex).HeaderText, font14, Brushes.Black, CType(cellRect, RectangleF), mFormatflag)
                        mX = mX + cellRect.Width
                        mHeigh = Math.Max(mHeigh, cellRect.Height)
                    End If
                Next
                ' The data rows begin directly below the tallest header cell.
                mY = mY + mHeigh
            End If
            newpage = False
            For i As Integer = mRow To DGVPayCheq.RowCount - 1

                If DGVPayCheq.Rows(i).IsNewRow Then Exit For

                row = DGVPayCheq.Rows(i)
                mX = e.MarginBounds.Left
                mHeigh = 0.0

                ' As in the header, the computed centre is replaced by the fixed start of 50 on
                ' the next line.
                mX = ((e.MarginBounds.Right - dgvWidth) / 2)
                mX = 50
                For j As Int32 = row.Cells.Count - 1 To 0 Step -1
                    Dim cell As DataGridViewCell = row.Cells(j)

                    If (cell.Visible = True) Then
                        cellRect = New Rectangle(mX, mY, GetWidrh(j, cell.Size.Width), cell.Size.Height)
                        e.Graphics.DrawRectangle(Pens.Black, cellRect)
                        ' Far alignment puts cell text against the right-hand border. The Offset
                        ' of −1 shifts the rectangle one unit left without changing the width
                        ' added to mX.
                        mFormatflag.Alignment = StringAlignment.Far
                        cellRect.Offset(-1, 0)
                        e.Graphics.DrawString(cell.FormattedValue.ToString(), font14, Brushes.Black, cellRect, mFormatflag)
                        mX = mX + cellRect.Width
                        mHeigh = Math.Max(mHeigh, cellRect.Height)
                    End If
                Next
                mY += mHeigh

                ' Records the next row before the page-break test so the next page continues from
                ' there.
                mRow = i + 1

                ' Uses the same page-break rule as the default layout: room for another row of
                ' this height plus CentimeterToPixel(1).
                If (mY + mHeigh) + CentimeterToPixel(1) > e.MarginBounds.Bottom Then
                    If (mRow) <= DGVPayCheq.RowCount - 1 AndAlso Not DGVPayCheq.Rows(mRow).IsNewRow Then
                        e.HasMorePages = True
                        newpage = True
                        Exit For
                    Else
                        Exit For
                    End If
                End If
            Next
            headerFont.Dispose()
            mFormatflag.Dispose()

        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" + vbNewLine + vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Gives fixed printed widths by cell index for the right-to-left layout. For example, for
    ''' "Monthly" with columns 0–7 visible, 35 + 460 + 6 × 95 = 1065 units, which starts at 50 and
    ''' ends at 1115, inside a landscape A4 width of 1169.
    ''' </summary>
    Private Function GetWidrh(ByVal i As Integer, ByVal width As Integer) As Integer
        Try
            Select Case sSource
                Case "Monthly"
                    Select Case i
                        Case 8
                            Return 95
                        Case 7
                            Return 95
                        Case 6
                            Return 95
                        Case 5
                            Return 95
                        Case 4
                            Return 95
                        Case 3
                            Return 95
                        Case 2
                            Return 95
                        Case 1
                            Return 460
                        Case 0
                            Return 35
                        Case Else
                            Return width
                    End Select
                ' The weekly table is narrower per column to make room for column 8: 35 + 440 + 7
                ' × 85 = 1070 units.
                Case "Weekly"
                    Select Case i
                        Case 8
                            Return 85
                        Case 7
                            Return 85
                        Case 6
                            Return 85
                        Case 5
                            Return 85
                        Case 4
                            Return 85
                        Case 3
                            Return 85
                        Case 2
                            Return 85
                        Case 1
                            Return 440
                        Case 0
                            Return 35
                        Case Else
                            Return width
                    End Select
            End Select
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Uses the same paper and margins as Print but leaves orientation to BeginPrint. ShowDialog
    ''' renders the pages through the same BeginPrint, PrintPage and EndPrint handlers.
    ''' </summary>
    Private Sub btnprintpreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprintpreview.Click
        Dim PaperMargins As New System.Drawing.Printing.Margins(0, 0, 0, 0)
        PrintDocument1.DefaultPageSettings.Margins = PaperMargins
        PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes.Cast(Of PaperSize)().Where(Function(s) s.RawKind = PaperKind.A4).FirstOrDefault()
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub
End Class
