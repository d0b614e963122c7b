' Prints the grid held in DGVPayCheq as a bordered table on landscape A4 pages, from a form where
' the user picks a printer or opens a preview. Load fills the printer list and chooses the font
' table and title. BeginPrint resets the paging state, builds the print font from the stored
' screen font and retunes the grid's column widths. Each PrintPage call draws the title, a gray
' header row and as many rows as fit, then resumes at mRow on the next page, mirroring the column
' order for Arabic. EndPrint puts the on-screen widths and font back and closes the form. Printed
' column widths come from GetWidrh, keyed by sSource, in hundredths of an inch.
Option Explicit On

Imports System.Drawing.Printing

Public Class frmPayPrinter
    ''' <summary>
    ''' Grid whose header texts and formatted cell values are printed. Its column widths are changed
    ''' in BeginPrint and set back in EndPrint, and EndPrint also restores its font.
    ''' </summary>
    Public DGVPayCheq As New DataGridView
    ''' <summary>
    ''' Only the "screenFont" column of the first row is read, in BeginPrint, to build font14.
    ''' </summary>
    Private dtFontColorOptions As New DataTable
    ''' <summary>
    ''' Read only when sHeader is empty, to choose between the payable and pay resource strings for
    ''' the title.
    ''' </summary>
    Public bPayable As Boolean
    ''' <summary>
    ''' Set by the received-cheque table and report, whose font button saves ReceivableCheqTableFont.
    ''' </summary>
    Public bReceivable As Boolean
    ''' <summary>
    ''' Title override: when it is non-empty it is printed as the page title instead of a resource
    ''' string.
    ''' </summary>
    Public sHeader As String
    ''' <summary>
    ''' Selects the width table in GetWidrh ("Pay", "Payable", "ReportPay", "ReportPayable"). Any
    ''' other value prints each column at its grid width.
    ''' </summary>
    Public sSource As String
    ''' <summary>
    ''' Sum of the widths of the visible cells of row 0, measured in BeginPrint after the print
    ''' widths are applied.
    ''' </summary>
    Dim dgvWidth As Integer
    ''' <summary>
    ''' Title drawn centered at the top of every printed page, fixed in Load.
    ''' </summary>
    Private sPayCheqTable As String

    Private Sub frmPrinter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Add a printer to printer combo box.
            ' User chooses whether which printer would like to use to print.
            If Drawing.Printing.PrinterSettings.InstalledPrinters.Count > 0 Then
                ' Every installed printer name is listed so the user can choose one; btnPrint
                ' sends the job to whatever name the combo box holds.
                Dim sPrinter As String
                For Each sPrinter In Drawing.Printing.PrinterSettings.InstalledPrinters
                    Me.cboInstalledPrinters.Items.Add(sPrinter)
                Next

                ' A fresh PrintDocument starts on the system default printer, so its name
                ' preselects that printer in the combo box.
                Dim pDoc As New System.Drawing.Printing.PrintDocument
                ' Set the default printer to the combobox.
                Me.cboInstalledPrinters.Text = pDoc.PrinterSettings.PrinterName
            End If

            'SET FONT  ON TABLE FROM XML FILE

            dtFontColorOptions = objMain.GetPayCheqTableFont
            ' The receivable font table replaces the payable one when bReceivable is set, so the
            ' later flag wins.
            If bReceivable Then dtFontColorOptions = objMain.GetReceivableCheqTableFont

            ' A header supplied by the caller takes precedence. Otherwise the title is a localized
            ' resource string chosen by bPayable.
            If sHeader = String.Empty _
            Then
                If bPayable = True Then
                    sPayCheqTable = ResCheque.GetString("PayableCheqTable")
                Else
                    sPayCheqTable = ResCheque.GetString("PayCheqTable")
                End If
            Else
                sPayCheqTable = sHeader
            End If

        Catch ex As Exception
            ' Errors are only appended to the log with a timestamp and stack trace, so the form
            ' still opens with whatever was set before the failure.
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Zero margins make MarginBounds span the whole sheet. With OriginAtMargins set in
        ' BeginPrint, drawing coordinates then start at the page corner.
        Dim m As New Margins(0, 0, 0, 0)
        PrintDocument1.DefaultPageSettings.Margins = m

        ' The job goes to the printer named in the combo box, which Load preselects to the default
        ' printer.
        PrintDocument1.PrinterSettings.PrinterName = Me.cboInstalledPrinters.Text
        ' A4 is picked by its RawKind from the chosen printer's paper list. If that printer lists
        ' no A4 size, FirstOrDefault yields Nothing.
        PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes.Cast(Of PaperSize).Where(Function(s) s.RawKind = PaperKind.A4).FirstOrDefault

        PrintDocument1.Print()

    End Sub
    ''' <summary>
    ''' Holds the print action value. It is not read anywhere in this class.
    ''' </summary>
    Dim printAction As PrintAction = PrintAction.PrintToFile
    ''' <summary>
    ''' Grid font saved at BeginPrint and put back at EndPrint.
    ''' </summary>
    Dim tempFont As System.Drawing.Font
    ''' <summary>
    ''' Font used for header and cell text, sized in world units for the 0.72 scale applied in
    ''' PrintPage.
    ''' </summary>
    Dim font14 As System.Drawing.Font

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        Try
            ' Landscape and margin-relative origin are set once per job, before the first
            ' PrintPage call.
            PrintDocument1.OriginAtMargins = True
            PrintDocument1.DefaultPageSettings.Landscape = True
            ' Resetting the row cursor and the new-page flag lets a second print or a preview
            ' start again from row 0 with a title.
            mRow = 0
            newpage = True

            tempFont = DGVPayCheq.Font

            ' The stored string is split on ";" if present, otherwise on ",". The first part is
            ' the family, and the second part minus "pt" is the size. For example, "Arial, 12pt"
            ' gives "Arial" and 12.
            Dim s As String = dtFontColorOptions.Rows(0)("screenFont")
            Dim words As String()
            If s.Contains(";") Then
                words = s.Split(";"c)
            Else
                words = s.Split(","c)
            End If

            Try
                font14 = New System.Drawing.Font(words(0), CSng(words(1).Replace("pt", "")))

            Catch ex As Exception
                Try
                    ' When the simple split fails, such as when there is no second part or the
                    ' size is not numeric, the whole string is handed to the font converter. A
                    ' failure there is ignored.
                    font14 = CType(ConvertFont.ConvertFromString(dtFontColorOptions.Rows(0)("screenFont")), Font)
                Catch ex1 As Exception

                End Try

            End Try
            ' Converts the point size into world units. The PrintPage scale of 0.72 maps one world
            ' unit to 0.72 point, so a 10 pt font becomes 10 / 0.72 ≈ 13.89 units and prints at 10
            ' pt.
            font14 = New System.Drawing.Font(font14.FontFamily, font14.SizeInPoints / 0.72F, font14.Style, GraphicsUnit.World)

            ' Each column is switched to None so its Width and MinimumWidth can be set, then back
            ' to AllCells. The new minimum acts as a floor and autosizing can still widen the
            ' column to its content.
            If payReport = True Then
                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(2).MinimumWidth = 80
                DGVPayCheq.Columns(2).Width = 80
                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                '+++++++++
                DGVPayCheq.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(5).MinimumWidth = 250
                DGVPayCheq.Columns(5).Width = 250
                DGVPayCheq.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                If payReport = False Then
                    DGVPayCheq.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                End If
                ' Row heights are refitted after the width changes, because PrintPage reads each
                ' printed cell height from the grid.
                FitRowHeights(DGVPayCheq)
                DGVPayCheq.Refresh()
            Else
                ' Non-report layout: columns 1 to 4 get minimum widths and return to AllCells
                ' autosizing.
                DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(1).MinimumWidth = 150
                DGVPayCheq.Columns(1).Width = 150
                DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                '+++
                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(2).MinimumWidth = 110
                DGVPayCheq.Columns(2).Width = 110
                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(3).MinimumWidth = 100
                DGVPayCheq.Columns(3).Width = 100
                DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                DGVPayCheq.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(4).MinimumWidth = 120
                DGVPayCheq.Columns(4).Width = 120
                DGVPayCheq.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                ' Column 5 is left at AutoSizeMode None with a fixed 92, the same width GetWidrh
                ' gives the currency column for "Pay" and "Payable".
                DGVPayCheq.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(5).MinimumWidth = 92
                DGVPayCheq.Columns(5).Width = 92

                If payReport = False Then
                End If
            End If
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()


            ' dgvWidth is measured from the first row after the widths change. An empty grid makes
            ' Rows(0) throw, and the Catch logs it.
            dgvWidth = 0
            For i As Integer = DGVPayCheq.Rows(0).Cells.Count - 1 To 0 Step -1
                With DGVPayCheq.Rows(0).Cells(i)
                    If .Visible Then
                        dgvWidth += .Size.Width
                    End If
                End With
            Next
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        Try
            ' Runs after a print or preview job ends. It restores the saved font and the wider
            ' on-screen column sizes, for example column 5 of a report back to Fill.
            DGVPayCheq.Font = tempFont
            If payReport = True Then
                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(2).MinimumWidth = 200
                DGVPayCheq.Columns(2).Width = 200
                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells
                '++++
                DGVPayCheq.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(5).MinimumWidth = 80
                DGVPayCheq.Columns(5).Width = 80
                DGVPayCheq.Columns(5).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

                If payReport = False Then
                    DGVPayCheq.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                End If
                FitRowHeights(DGVPayCheq)
                DGVPayCheq.Refresh()
            Else
                ' Non-report screen layout: columns 1 to 4 return to their display minimums with
                ' AllCells autosizing.
                DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(1).MinimumWidth = 100
                DGVPayCheq.Columns(1).Width = 100
                DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(2).MinimumWidth = 200
                DGVPayCheq.Columns(2).Width = 200
                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(3).MinimumWidth = 200
                DGVPayCheq.Columns(3).Width = 200
                DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                DGVPayCheq.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(4).MinimumWidth = 120
                DGVPayCheq.Columns(4).Width = 120
                DGVPayCheq.Columns(4).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                If payReport = False Then
                    DGVPayCheq.Columns(6).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                End If
                FitRowHeights(DGVPayCheq)
                DGVPayCheq.Refresh()
            End If
            ' The form closes once a job ends. Because a preview also raises EndPrint, a preview
            ' closes the form too.
            Me.Close()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    ''' <summary>
    ''' Index of the next grid row to print. It persists between PrintPage calls so each page
    ''' continues where the last one stopped.
    ''' </summary>
    Dim mRow As Integer = 0
    ''' <summary>
    ''' True when the next page must start with the title and the header row.
    ''' </summary>
    Private newpage As Boolean = True

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono's printer graphics place text right only in points: the hundredths of an inch used
        ' below are scaled to points (72/100), and font14 is given in these world units (BeginPrint).
        e.Graphics.PageUnit = GraphicsUnit.Point
        ' Together with the Point page unit, this makes one world unit 0.72 pt, which is 1/100
        ' inch. All layout numbers below are therefore hundredths of an inch, the same units as
        ' MarginBounds.
        e.Graphics.ScaleTransform(0.72F, 0.72F)

        ' The global language decides the layout. "ar-JO" prints the columns right to left with
        ' right-aligned text.
        If language = "ar-JO" Then
            PrintArabic(e)
        Else
            PrintDefualt(e)
        End If

    End Sub

    Private Sub PrintDefualt(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            ' LineLimit shows only whole lines that fit, and EllipsisCharacter trims overflowing
            ' text, so cell text stays inside its box.
            Dim sf As StringFormat = New StringFormat(StringFormatFlags.LineLimit)
            sf.LineAlignment = StringAlignment.Center
            sf.Alignment = StringAlignment.Center
            sf.Trimming = StringTrimming.EllipsisCharacter
            ' The table starts 80 units (0.8 inch) below the margin top, leaving room for the
            ' 30-unit title band drawn at y = 0.
            Dim top As Integer = e.MarginBounds.Top + 80

            Dim left As Integer
            Dim height As Integer = 0

            Dim row As DataGridViewRow
            ' Title font: 2 / 0.72 world units is 2 pt, so a 10 pt table font gives a 12 pt title.
            Dim font As New Font(font14.FontFamily, font14.Size + 2 / 0.72F, font14.Style, GraphicsUnit.World)
            Dim bounds As Rectangle

            If newpage Then
                Dim y As Integer = 30
                bounds = New Rectangle(0, y, e.MarginBounds.Width, 50)
                Dim x As Integer = 42
                Dim g As Graphics = e.Graphics

                Dim imageHeight As Single = 30
                Dim headerHeight As Single = font.GetHeight() + imageHeight

                Dim headerOffsetY As Single = 0

                Dim titleFont As Font = font
                Dim titleHeight As Single = 30
                Dim titleOffsetY As Single = 0

                Dim titleLeft As Single = headerOffsetY
                Dim titleWidth As Single = titleHeight

                Dim stringFormat As New StringFormat(StringFormatFlags.NoClip)
                Dim sf1 As New StringFormat(stringFormat)
                Dim sf2 As New StringFormat(stringFormat)

                sf1.Alignment = StringAlignment.Center

                sf2.Alignment = StringAlignment.Far
                stringFormat.Alignment = StringAlignment.Near

                ' Every offset here is 0, so the title rectangle is the full page width by 30 high
                ' at the top. On landscape A4 that is 1169 by 30, and sf1 centers the text in it.
                Dim size As New SizeF(e.PageBounds.Width - titleLeft * 2, titleHeight)
                Dim titleRect As New RectangleF(New PointF(headerOffsetY, titleOffsetY + titleLeft), size)
                Dim bx As Brush = Brushes.Black
                g.DrawString(sPayCheqTable, titleFont, bx, titleRect, sf1)
                stringFormat.Dispose()
                sf1.Dispose()
                sf2.Dispose()

                ' The current row is used only to learn which cells are visible and in what order.
                ' The header text comes from each column's HeaderText.
                row = DGVPayCheq.Rows(mRow)

                left = e.MarginBounds.Right - dgvWidth
                left = left / 2
                ' The table's left edge is fixed at 60 units (0.6 inch).
                left = 60
                For Each cell As DataGridViewCell In row.Cells

                    If cell.Visible Then
                        ' The printed width comes from GetWidrh, and the height is the grid cell's
                        ' current height.
                        bounds = New Rectangle(left, top, GetWidrh(cell.ColumnIndex, cell.Size.Width), cell.Size.Height)
                        e.Graphics.FillRectangle(Brushes.LightGray, bounds)
                        e.Graphics.DrawRectangle(Pens.Black, bounds)
                        sf.Alignment = StringAlignment.Center
                        e.Graphics.DrawString(DGVPayCheq.Columns(cell.ColumnIndex).HeaderText, font14, Brushes.Black, bounds, sf)

                        left += bounds.Width
                        height = Math.Max(height, bounds.Height)
                    End If
                Next

                ' The data rows start below the tallest header cell.
                top += height
            End If

            font.Dispose()
            ' Cleared so later pages skip the title unless a page break sets it again.
            newpage = False

            ' Printing resumes at mRow. The loop stops at the grid's blank new-row placeholder,
            ' which is never printed.
            For i As Integer = mRow To DGVPayCheq.RowCount - 1

                If DGVPayCheq.Rows(i).IsNewRow Then

                    Exit For
                End If
                row = DGVPayCheq.Rows(i)
                left = e.MarginBounds.Left
                height = 0

                left = e.MarginBounds.Right - dgvWidth
                left = left / 2
                left = 60

                For Each cell As DataGridViewCell In row.Cells

                    If cell.Visible Then
                        bounds = New Rectangle(left, top, GetWidrh(cell.ColumnIndex, cell.Size.Width), cell.Size.Height)
                        e.Graphics.DrawRectangle(Pens.Black, bounds)
                        sf.Alignment = StringAlignment.Near
                        ' The text box is moved 2 units right after the border is drawn, so only
                        ' the text is shifted away from the left border. left still advances by
                        ' the full width.
                        bounds.Offset(2, 0)
                        e.Graphics.DrawString(cell.FormattedValue.ToString(), font14, Brushes.Black, bounds, sf)

                        left += bounds.Width
                        height = Math.Max(height, bounds.Height)
                    End If
                Next

                top += height


                ' mRow is stored before the page check so the next page resumes on the row after
                ' this one.
                mRow = i + 1
                ' top has already moved past this row, so this tests whether one more row of the
                ' same height plus 1 cm still fits. For example, top 700 and height 25 break the
                ' page when 725 plus the centimeter exceeds 827, the bottom of landscape A4.
                If top + height + CentimeterToPixel(1) > e.MarginBounds.Bottom Then
                    ' A new page is requested only when a real row remains. Otherwise the last row
                    ' ends the job even near the bottom, and HasMorePages stays False.
                    If mRow <= DGVPayCheq.RowCount - 1 AndAlso Not DGVPayCheq.Rows(mRow).IsNewRow Then
                        e.HasMorePages = True
                        newpage = True
                        sf.Dispose()
                        Return
                    End If
                End If

            Next
            ' Reached when every row fits on this page, which leaves HasMorePages False and ends
            ' the job.
            sf.Dispose()

        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try

    End Sub

    Private Sub PrintArabic(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try

            ' Same layout as PrintDefualt, except that columns are drawn from the last index to
            ' the first so the first column lands at the right.
            Dim sf As StringFormat = New StringFormat(StringFormatFlags.LineLimit)
            sf.LineAlignment = StringAlignment.Center
            sf.Alignment = StringAlignment.Center
            sf.Trimming = StringTrimming.EllipsisCharacter
            Dim top As Integer = e.MarginBounds.Top + 80
            Dim left As Integer
            Dim height As Integer = 0
            Dim bounds As Rectangle

            Dim row As DataGridViewRow
            Dim font As New Font(font14.FontFamily, font14.Size + 2 / 0.72F, font14.Style, GraphicsUnit.World)

            If newpage Then
                Dim x As Integer = 42
                Dim g As Graphics = e.Graphics

                Dim imageHeight As Single = 30
                Dim headerHeight As Single = font.GetHeight() + imageHeight

                Dim headerOffsetY As Single = 0

                Dim titleFont As Font = font
                Dim titleHeight As Single = 30
                Dim titleOffsetY As Single = 0

                Dim titleLeft As Single = headerOffsetY
                Dim titleWidth As Single = titleHeight

                Dim stringFormat As New StringFormat(StringFormatFlags.NoClip)
                Dim sf1 As New StringFormat(stringFormat)
                Dim sf2 As New StringFormat(stringFormat)

                sf1.Alignment = StringAlignment.Center

                sf2.Alignment = StringAlignment.Far
                stringFormat.Alignment = StringAlignment.Near

                Dim size As New SizeF(e.PageBounds.Width - titleLeft * 2, titleHeight)
                Dim titleRect As New RectangleF(New PointF(headerOffsetY, titleOffsetY + titleLeft), size)
                Dim bx As Brush = Brushes.Black
                g.DrawString(sPayCheqTable, titleFont, bx, titleRect, sf1)
                stringFormat.Dispose()
                sf1.Dispose()
                sf2.Dispose()

                row = DGVPayCheq.Rows(mRow)

                left = e.MarginBounds.Right - dgvWidth
                left = left / 2
                ' The table's left edge is 55 units here instead of 60.
                left = 55

                ' Cells are walked from the highest index down and placed left to right, mirroring
                ' the column order for right-to-left reading.
                For i As Integer = row.Cells.Count - 1 To 0 Step -1
                    Dim cell As DataGridViewCell = row.Cells(i)
                    If cell.Visible Then
                        ' Within a row, the cell index equals its column index, so GetWidrh gets
                        ' the same key as in PrintDefualt.
                        bounds = New Rectangle(left, top, GetWidrh(i, cell.Size.Width), cell.Size.Height)
                        e.Graphics.FillRectangle(Brushes.LightGray, bounds)
                        e.Graphics.DrawRectangle(Pens.Black, bounds)
                        sf.Alignment = StringAlignment.Center
                        e.Graphics.DrawString(DGVPayCheq.Columns(cell.ColumnIndex).HeaderText, font14, Brushes.Black, bounds, sf)

                        left += bounds.Width
                        height = Math.Max(height, bounds.Height)
                    End If
                Next

                top += height
            End If

            font.Dispose()
            newpage = False

            For i As Integer = mRow To DGVPayCheq.RowCount - 1

                If DGVPayCheq.Rows(i).IsNewRow Then

                    Exit For
                End If
                row = DGVPayCheq.Rows(i)
                left = e.MarginBounds.Left
                height = 0

                left = e.MarginBounds.Right - dgvWidth
                left = left / 2
                left = 55

                For j As Integer = row.Cells.Count - 1 To 0 Step -1


                    Dim cell As DataGridViewCell = row.Cells(j)

                    If cell.Visible Then
                        bounds = New Rectangle(left, top, GetWidrh(j, cell.Size.Width), cell.Size.Height)
                        e.Graphics.DrawRectangle(Pens.Black, bounds)
                        ' Cell text is right-aligned, and the box is moved 1 unit left so the text
                        ' stays off the right border.
                        sf.Alignment = StringAlignment.Far
                        bounds.Offset(-1, 0)
                        e.Graphics.DrawString(cell.FormattedValue.ToString(), font14, Brushes.Black, bounds, sf)

                        left += bounds.Width
                        height = Math.Max(height, bounds.Height)
                    End If
                Next

                top += height


                ' The resume row and page-break test are the same as in PrintDefualt.
                mRow = i + 1
                If top + height + CentimeterToPixel(1) > e.MarginBounds.Bottom Then
                    If mRow <= DGVPayCheq.RowCount - 1 AndAlso Not DGVPayCheq.Rows(mRow).IsNewRow Then
                        e.HasMorePages = True
                        newpage = True
                        sf.Dispose()
                        Return
                    End If
                End If

            Next
            sf.Dispose()

        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try

    End Sub


    ''' <summary>
    ''' Returns a fixed printed width in hundredths of an inch for column i under the current
    ''' sSource. Any unlisted index or source falls back to the grid width passed in. For example,
    ''' "Pay" column 3 gives 362, and all seven "Pay" columns sum to 1010, which ends at 1070 from
    ''' the 60 start on the 1169-wide sheet.
    ''' </summary>
    Private Function GetWidrh(i As Integer, width As Integer) As Integer

        Try
            Select Case sSource
                Case "Pay"

                    Select Case i
                        Case 6
                            'remainder
                            Return 112
                        Case 5
                            'CurrencyCode
                            Return 92
                        Case 4
                            'date
                            Return 120
                        Case 3
                            'reason
                            Return 362
                        Case 2
                            'bank
                            Return 129
                        Case 1
                            'payee
                            Return 150


                        Case 0
                            'cheqno
                            Return 45
                        Case Else
                            Return width
                    End Select
                ' The "Payable" widths total 978 across columns 0 to 6.
                Case "Payable"
                    Select Case i
                        Case 6
                            'remainder
                            Return 120
                        Case 5
                            'CurrencyCode
                            Return 92
                        Case 4
                            'date
                            Return 120
                        Case 3
                            'reason
                            Return 362
                        Case 2
                            'bank
                            Return 129
                        Case 1
                            'payee
                            Return 120


                        Case 0
                            'cheqno
                            Return 35
                        Case Else
                            Return width
                    End Select

                ' Report layouts define columns 0 to 5 only. Their widths sum to 1081 here, ending
                ' at 1141 from the 60 start, and column 6 or above falls back to the grid width.
                Case "ReportPayable"
                    Select Case i
                        Case 5
                            Return 367
                        Case 4
                            Return 120
                        Case 3
                            Return 170
                        Case 2
                            Return 209
                        Case 1
                            Return 170
                        Case 0
                            'cheqno
                            Return 45
                        Case Else
                            Return width
                    End Select
                ' These six widths total 1085, ending at 1145 from the 60 start, inside the 1169
                ' landscape A4 width.
                Case "ReportPay"
                    Select Case i
                        Case 5
                            Return 250
                        Case 4
                            Return 120
                        Case 3
                            Return 170
                        Case 2
                            Return 350
                        Case 1
                            Return 150
                        Case 0
                            'cheqno
                            Return 45
                        Case Else
                            Return width
                    End Select
                Case Else
                    Return width

            End Select

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Uses the same zero margins and A4 selection as printing, but leaves the printer name as
    ''' PrintDocument1 currently holds it. The preview runs BeginPrint, PrintPage and EndPrint like
    ''' a real print.
    ''' </summary>
    Private Sub btnprintpreview_Click(sender As Object, e As EventArgs) Handles btnprintpreview.Click
        Dim m As New Margins(0, 0, 0, 0)
        PrintDocument1.DefaultPageSettings.Margins = m

        PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes.Cast(Of PaperSize).Where(Function(s) s.RawKind = PaperKind.A4).FirstOrDefault

        PrintPreviewDialog1.Document = PrintDocument1

        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub
    ''' <summary>
    ''' One preview dialog is created with the form and reused for every preview.
    ''' </summary>
    Dim PrintPreviewDialog1 As New PrintPreviewDialog
End Class
