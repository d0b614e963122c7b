' Shows a printer-picker dialog and then prints or previews a receipt voucher on A4 paper, in an
' Arabic or an English layout. The caller fills the public voucher fields and the DGVPayCheq grid,
' then calls StartForm, which returns the chosen printer name once the form closes. Printing or
' previewing runs PrintDocument1's events in order: BeginPrint resets pagination and widens the
' grid columns, and PrintPage draws the header, the body, the grid table, the footer and the
' company info. EndPrint then restores the column widths and closes the form. The drawing helpers
' share the CurrentX/CurrentY cursor, and mRow and newpage carry the table position from one page
' to the next.
Imports System.IO
Imports System.Drawing.Printing

Public Class frmPrinterVoucherReceipt
    Public chqno As Integer
    Public PBCheque As New PictureBox
    Public dt1 As New DataTable
    Public dtbankfield As New DataTable
    Dim bMulti As Boolean
    Dim iCheckNo As Integer

#Region "Start"

    ''' <summary>
    ''' Stores both arguments and shows the form modally. The call blocks until the form closes,
    ''' either from EndPrint after a print job or from the user. It then returns whatever the
    ''' printer combo holds, so a user who closes without printing still hands back the preselected
    ''' or typed printer name.
    ''' </summary>
    Public Function StartForm(ByVal _bMulti As Boolean, ByVal _iCheckNo As Integer) As String
        Try
            bMulti = _bMulti
            iCheckNo = _iCheckNo

            ' ShowDialog returns only after the form closes; EndPrint calls Me.Close at the end of
            ' every print job.
            Me.ShowDialog()

            Return cboInstalledPrinters.Text
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#End Region

#Region "Form Load"

    ''' <summary>
    ''' Fills the printer combo with every installed printer name and preselects the system default.
    ''' When no printers are installed the combo stays empty and StartForm returns an empty string.
    ''' Any error here is written to the log and the form still opens.
    ''' </summary>
    Private Sub frmPrinter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If PrinterSettings.InstalledPrinters.Count > 0 Then
                Dim printer As String

                For Each printer In PrinterSettings.InstalledPrinters
                    Me.cboInstalledPrinters.Items.Add(printer)
                Next

                ' A new PrintDocument starts on the system default printer, so its PrinterName is
                ' the value preselected in the combo.
                Dim objPrint As New PrintDocument

                Me.cboInstalledPrinters.Text = objPrint.PrinterSettings.PrinterName
            End If
        Catch ex As Exception
            ' The log entry holds a timestamp, then the message and stack trace, then a dashed
            ' separator.
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

#End Region

#Region "Print"

    ''' <summary>
    ''' Sends the voucher straight to the printer named in the combo. Margins are not set here, so
    ''' the page uses whatever DefaultPageSettings already holds, including margins left by an
    ''' earlier preview.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        PrintDocument1.PrinterSettings.PrinterName = Me.cboInstalledPrinters.Text
        ' Picks the first paper size the printer reports whose RawKind equals the A4 code;
        ' FirstOrDefault yields Nothing when the printer lists none.
        PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes.Cast(Of PaperSize).Where(Function(s) s.RawKind = PaperKind.A4).FirstOrDefault()
        ' Print runs BeginPrint, then PrintPage once per page for as long as HasMorePages is set,
        ' then EndPrint.
        PrintDocument1.Print()
    End Sub

#End Region

#Region "Begin Print Event"
    ''' <summary>
    ''' Prepares the grid before any page is drawn. For each of the four columns the auto-size mode
    ''' is switched off so a fixed width can be set, a minimum width is applied (210, 130, 130 and
    ''' 250), and the mode is then set to AllCells. Content therefore drives the width, but never
    ''' below those minimums. The grid must have at least four columns whenever it has rows.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Printing always starts at the first grid row; setGrid/setGridEN advance mRow as rows are
        ' drawn.
        mRow = 0

        If Not IsNothing(DGVPayCheq) Then
            If DGVPayCheq.Rows.Count > 0 Then
                DGVPayCheq.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(0).MinimumWidth = 210
                DGVPayCheq.Columns(0).Width = 210
                DGVPayCheq.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells


                DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(1).MinimumWidth = 130
                DGVPayCheq.Columns(1).Width = 130
                DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(2).MinimumWidth = 130
                DGVPayCheq.Columns(2).Width = 130
                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(3).MinimumWidth = 250
                DGVPayCheq.Columns(3).Width = 250
                DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                ' Row heights are refitted after the width changes and before PrintPage reads
                ' cell.Size, so the printed cells use the widened layout.
                FitRowHeights(DGVPayCheq)
                DGVPayCheq.Refresh()
            End If
        End If
    End Sub
#End Region

#Region "End Print Event"

    ''' <summary>
    ''' Undoes BeginPrint's sizing for on-screen use. The minimum width drops to 5, the fixed widths
    ''' are set to 206/206/205/206, and the mode becomes NotSet so each column follows the grid's
    ''' own auto-size setting. Then the form closes, which ends StartForm's ShowDialog.
    ''' </summary>
    Private Sub PrintDocument1_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        If Not IsNothing(DGVPayCheq) Then
            If DGVPayCheq.Rows.Count > 0 Then
                DGVPayCheq.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(0).MinimumWidth = 5
                DGVPayCheq.Columns(0).Width = 206
                DGVPayCheq.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

                DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(1).MinimumWidth = 5
                DGVPayCheq.Columns(1).Width = 206
                DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(2).MinimumWidth = 5
                DGVPayCheq.Columns(2).Width = 205
                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet

                DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(3).MinimumWidth = 5
                DGVPayCheq.Columns(3).Width = 206
                DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.NotSet


                FitRowHeights(DGVPayCheq)
                DGVPayCheq.Refresh()
            End If
        End If

        ' Closing here runs after every print job, whether it came from btnPrint or from the
        ' preview dialog rendering its pages.
        Me.Close()
    End Sub


#End Region

#Region "Find Font"
    ''' <summary>
    ''' Finds a font that fits by measuring the text and, while it is too tall or too wide for
    ''' proposedSize, recursing with a font 10% smaller. For example a 20pt font tries 18, then
    ''' 16.2, then 14.58 until both dimensions fit. Only the name, size and style carry over to each
    ''' smaller font.
    ''' </summary>
    Private Function FindBestFitFont(ByVal g As Graphics, ByVal text As String, ByVal font As Font, ByVal proposedSize As Size) As Font
        ' Compute the size of the text.
        Dim textSize As SizeF = g.MeasureString(text, font)

        ' See how much room we have.
        Dim width As Double = proposedSize.Width
        Dim height As Double = proposedSize.Height

        ' See if this fits in the proposed size.
        If (textSize.Height <= height) AndAlso _
            (textSize.Width <= width) Then
            ' It fits. Return this font.
            Return font
        Else
            ' It doesn't fit. Shrink the font and try again.
            Dim newFont As New Font(font.Name, _
                CSng(font.Size * 0.9), font.Style)
            ' The too-large font is disposed before recursing, so the font the caller passed in is
            ' no longer usable once any shrinking has happened.
            font.Dispose()

            Return FindBestFitFont(g, _
                text, newFont, proposedSize)
        End If
    End Function

#End Region

#Region "Print Preview"
    ''' <summary>
    ''' Opens a maximized, 100% zoom preview on A4 with 50 hundredths of an inch (half an inch)
    ''' margins on every side. These margins stay in DefaultPageSettings for any later print.
    ''' </summary>
    Private Sub btnprintpreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprintpreview.Click
        Dim margins As New Printing.Margins(50, 50, 50, 50)
        PrintDocument1.DefaultPageSettings.Margins = margins
        PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes.Cast(Of PaperSize).Where(Function(s) s.RawKind = PaperKind.A4).FirstOrDefault()
        Printpreviewdialog1.Document = Printdocument1
        Printpreviewdialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1
        ' Building the preview runs the full print event sequence, including BeginPrint's mRow
        ' reset and EndPrint.
        Printpreviewdialog1.ShowDialog()

    End Sub

#End Region

#Region "Print Page"

    ''' <summary>
    ''' Layout values in hundredths of an inch, refreshed from MarginBounds at the start of every
    ''' page. CurrentX/CurrentY form the drawing cursor: SetHead sets it to the top-left margin, and
    ''' each later helper draws from it and moves it down.
    ''' </summary>
    Dim leftMargin As Integer
    Dim rightMargin As Integer
    Dim topMargin As Integer
    Dim bottomMargin As Integer
    Dim InvoiceWidth As Integer
    Dim InvoiceHeight As Integer
    Dim CurrentY As Integer
    Dim CurrentX As Integer

    ''' <summary>
    ''' Voucher values the caller sets before StartForm; SetData and SetDataEN print them as given,
    ''' with no formatting.
    ''' </summary>
    Public iVochNo As String
    Public dVochDate As String
    Public sPayee As String
    Public sAmount As String
    Public Tafaqet As String
    Public Desc As String
    Public Paytype As String
    ''' <summary>
    ''' Rows of this grid print as a table under the voucher body. The default instance is empty, so
    ''' no table prints unless the caller supplies a grid with rows.
    ''' </summary>
    Public DGVPayCheq As New DataGridView
    Private printActionValue As PrintAction = PrintAction.PrintToFile
    ''' <summary>
    ''' VB names are case-insensitive, so the Printpreviewdialog1 used in btnprintpreview_Click is
    ''' this field.
    ''' </summary>
    Dim PrintPreviewDialog1 As New PrintPreviewDialog
    Private RedBrush As New SolidBrush(Color.Red)
    ''' <summary>
    ''' Every piece of text on the voucher is drawn with this brush.
    ''' </summary>
    Private BlackBrush As New SolidBrush(Color.Black)

    ''' <summary>
    ''' mRow is the index of the next grid row to print. newpage is True while the table is being
    ''' carried to another page; on that page the body fields and the footer are skipped and only
    ''' the header, title, number and date are repeated.
    ''' </summary>
    Dim mRow As Integer = 0
    Dim newpage As Boolean = False

    ''' <summary>
    ''' Draws one page. Steps: read the margins, load the voucher settings, draw the header, draw
    ''' the body (Arabic layout when language is ar-JO, English otherwise), then the grid table if
    ''' it has rows. The footer follows only when the table finished on this page. Last come the
    ''' optional rule line and the company info near the bottom margin.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono's printer graphics (not its preview) draw text in rectangles right only in points,
        ' so the hundredths of an inch used below are scaled to points (72/100) there.
        If Not PrintDocument1.PrintController.IsPreview AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.ScaleTransform(0.72F, 0.72F)
        End If
        ' MarginBounds already excludes the page margins; every helper positions itself from these
        ' values.
        leftMargin = Convert.ToInt32(e.MarginBounds.Left)
        rightMargin = Convert.ToInt32(e.MarginBounds.Right)
        topMargin = Convert.ToInt32(e.MarginBounds.Top)
        bottomMargin = Convert.ToInt32(e.MarginBounds.Bottom)
        InvoiceWidth = Convert.ToInt32(e.MarginBounds.Width)
        InvoiceHeight = Convert.ToInt32(e.MarginBounds.Height)


        Dim dtHF As New DataTable
        ' The settings are used only when exactly one row comes back. Otherwise the header and
        ' footer spaces are 0, no rule line is drawn, no company info prints, and the default
        ' voucher name is used.
        dtHF = objMain.GetReceiptVoucherSettings
        Dim sVoucherName As String
        ' Picks the default voucher title by language; a non-empty VocherName setting replaces it.
        If language = "ar-JO" Then
            sVoucherName = "سند قبض"
        Else
            sVoucherName = "Receipt Voucher"
        End If

        Dim iHeaderSpace As Integer
        Dim iFooterSpace As Integer
        Dim icklin As Integer
        Dim InfoText As String = ""
        Dim sInfoFont As String = ""

        If dtHF.Rows.Count = 1 Then

            If Not IsDBNull(dtHF.Rows(0)("VocherName")) AndAlso Not String.IsNullOrEmpty(dtHF.Rows(0)("VocherName")) Then
                sVoucherName = dtHF.Rows(0)("VocherName")
            End If

            ' The stored margins are divided by 10 before conversion, so a stored HeaderMargin of
            ' 25 is passed as 2.5.
            iHeaderSpace = CentimeterToPixel(dtHF.Rows(0)("HeaderMargin") / 10)
            iFooterSpace = CentimeterToPixel(dtHF.Rows(0)("FooterMargin") / 10)
            ' A CkBLine value of 1 turns on the black rule line near the bottom margin.
            icklin = dtHF.Rows(0)("CkBLine")
            InfoText = dtHF.Rows(0)("CompanyInfo")
            sInfoFont = dtHF.Rows(0)("CompanyInfoFont")


        End If

        ' SetHead must run first because it resets CurrentY to the top margin; the body and table
        ' then continue from where the header block ends.
        SetHead(e.Graphics)

        If language = "ar-JO" Then
            ' The header space is added to CurrentY before the title, leaving a gap below the
            ' header block.
            SetData(e.Graphics, sVoucherName, iHeaderSpace)

            If Not IsNothing(DGVPayCheq) Then
                If DGVPayCheq.Rows.Count > 0 Then
                    setGrid(e.Graphics, e)
                End If
            End If
        Else
            SetDataEN(e.Graphics, sVoucherName, iHeaderSpace)

            If Not IsNothing(DGVPayCheq) Then
                If DGVPayCheq.Rows.Count > 0 Then
                    Call setGridEN(e.Graphics, e)
                End If
            End If

        End If


        ' When the table broke onto another page (newpage True), the footer is held back so it
        ' prints only after the last table row.
        If newpage = False Then
            Call SetFotter(e.Graphics, iFooterSpace)
        End If

        If icklin = 1 Then
            CurrentY = CurrentY + CentimeterToPixel(3)
            Dim pn As New Pen(System.Drawing.Color.Black, 2)
            ' The 2-unit line spans the full margin width, 20 units above the bottom margin;
            ' SetCompanyInfo places its text just below this line.
            e.Graphics.DrawLine(pn, leftMargin, bottomMargin - 20, rightMargin, bottomMargin - 20)
            pn.Dispose()
        End If

        ' Company info prints on every page whenever its text is set, independent of the footer.
        If InfoText <> "" Then
            SetCompanyInfo(e.Graphics, InfoText, sInfoFont)
        End If


    End Sub

    ''' <summary>
    ''' Draws the page header from the single row of the header settings: an optional logo plus four
    ''' text lines (txt1 to txt4). Each line has its own font, given as "Name,Size" or "Name;Size"
    ''' with an optional "pt", and Arial 17 is the default when the text is empty. All four lines
    ''' share one alignment from txtAlign1. Each line's slot height is reserved even when its text
    ''' is empty. When the table does not have exactly one row, nothing is drawn and CurrentY only
    ''' moves down by 4 × 3 spacing.
    ''' </summary>
    Private Sub SetHead(ByVal g As Graphics)

        Dim sHasLogo As Integer
        Dim sFooterText As String = ""
        Dim sHeaderText2 As String = ""
        Dim sHeaderText1 As String = ""
        Dim sHeaderText4 As String = ""
        Dim sLogoPath As String = ""
        Dim selem As Integer

        Dim fc1, fc2, fc3, fc4 As Font
        Dim FH1, FH2, FH3, FH4 As Integer

        Dim HSizeF As SizeF
        Dim FSizeF As SizeF
        Dim H2SizeF As SizeF
        Dim F4SizeF As SizeF

        Dim hx As Integer = Convert.ToInt32(g.MeasureString(sHeaderText1, fc1).Width)
        Dim Fx As Integer = Convert.ToInt32(g.MeasureString(sHeaderText2, fc2).Width)
        Dim HX2 As Integer = Convert.ToInt32(g.MeasureString(sHeaderText4, fc3).Width)
        Dim Fx4 As Integer = Convert.ToInt32(g.MeasureString(sFooterText, fc4).Width)

        Try


            Dim dtHF As New DataTable
            dtHF = objMain.GetReceiptVoucherHeader


            If dtHF.Rows.Count = 1 Then

                sHeaderText1 = dtHF.Rows(0)("txt1")
                fc1 = New Font("Arial", 17.0F)

                If sHeaderText1 <> "" Then

                    Dim fontsplit As String()
                    Dim ffsplit1 As String = dtHF.Rows(0)("txtFont1")
                    ' The font spec splits on a comma if one is present, otherwise on a semicolon.
                    ' Only the first two parts are read, so "Arial;12pt" gives Arial at 12 and any
                    ' extra style part is ignored. The spec must contain one of the two
                    ' separators.
                    If ffsplit1.Contains(",") Then
                        fontsplit = ffsplit1.Split(",")
                    Else
                        fontsplit = ffsplit1.Split(";")
                    End If

                    fc1 = New Font(fontsplit(0), CType(fontsplit(1).Replace("pt", ""), Single))

                    hx = Convert.ToInt32(g.MeasureString(sHeaderText1, fc1).Width)

                End If
                ' The height is taken even for an empty line, so an empty txt1 still reserves the
                ' height of the default Arial 17 font.
                FH1 = Convert.ToInt32(fc1.GetHeight(g))

                sHeaderText2 = dtHF.Rows(0)("txt2")
                fc2 = New Font("Arial", 17.0F)

                If sHeaderText2 <> "" Then
                    Dim fontsplit2 As String()
                    Dim ffsplit2 As String = dtHF.Rows(0)("txtFont2")
                    If ffsplit2.Contains(",") Then
                        fontsplit2 = ffsplit2.Split(",")
                    Else
                        fontsplit2 = ffsplit2.Split(";")
                    End If

                    fc2 = New Font(fontsplit2(0), CType(fontsplit2(1).Replace("pt", ""), Single))

                    Fx = Convert.ToInt32(g.MeasureString(sHeaderText2, fc2).Width)
                End If
                FH2 = Convert.ToInt32(fc2.GetHeight(g))

                sHeaderText4 = dtHF.Rows(0)("txt3")
                fc3 = New Font("Arial", 17.0F)

                If sHeaderText4 <> "" Then
                    Dim fontsplit5 As String()
                    Dim ffsplit5 As String = dtHF.Rows(0)("txtFont3")
                    If ffsplit5.Contains(",") Then
                        fontsplit5 = ffsplit5.Split(",")
                    Else
                        fontsplit5 = ffsplit5.Split(";")
                    End If

                    fc3 = New Font(fontsplit5(0), CType(fontsplit5(1).Replace("pt", ""), Single))

                    HX2 = Convert.ToInt32(g.MeasureString(sHeaderText4, fc3).Width)
                End If
                FH4 = Convert.ToInt32(fc3.GetHeight(g))


                sFooterText = dtHF.Rows(0)("txt4")
                fc4 = New Font("Arial", 17.0F)


                If sFooterText <> "" Then
                    Dim fontsplit3 As String()
                    Dim ffsplit3 As String = dtHF.Rows(0)("txtFont4")
                    If ffsplit3.Contains(",") Then
                        fontsplit3 = ffsplit3.Split(",")
                    Else
                        fontsplit3 = ffsplit3.Split(";")
                    End If

                    fc4 = New Font(fontsplit3(0), CType(fontsplit3(1).Replace("pt", ""), Single))

                    Fx4 = Convert.ToInt32(g.MeasureString(sFooterText, fc4).Width)
                End If
                FH3 = Convert.ToInt32(fc4.GetHeight(g))

                ' Alignment codes, shared with LogoAlign: 1 is near (left), 0 is far (right), 2 is
                ' centre; any other value leaves the default near alignment.
                selem = dtHF.Rows(0)("txtAlign1")
                sLogoPath = dtHF.Rows(0)("logoPath")
                sHasLogo = dtHF.Rows(0)("LogoAlign")

            End If


            'print text
            CurrentY = topMargin
            CurrentX = leftMargin
            Dim imgHeight As Integer = 0
            Dim strFormat As New StringFormat()

            ' The logo draws only when the configured path names an existing file. It is drawn at
            ' the current top margin, and its height does not move CurrentY, so the text lines
            ' start at the same top as the logo.
            If System.IO.File.Exists(sLogoPath) Then
                Using imagsheader As New Bitmap(sLogoPath)
                imgHeight = imagsheader.Height()
                Dim ImgWidth = imagsheader.Width
                ' Only the height is capped at 120 while the natural width is kept, so a taller
                ' image is squashed vertically rather than scaled evenly.
                If imgHeight > 120 Then
                    imgHeight = 120
                End If
                Dim pointx As Integer
                Select Case sHasLogo
                    Case 1
                        strFormat.Alignment = StringAlignment.Near
                        strFormat.LineAlignment = StringAlignment.Near
                        pointx = CurrentX
                    Case 0
                        strFormat.Alignment = StringAlignment.Far
                        strFormat.LineAlignment = StringAlignment.Far
                        ' Right-aligned logo: for example, left 50, width 727 and an image 200
                        ' wide give x = 50 + 527 = 577.
                        pointx = CurrentX + (InvoiceWidth - imagsheader.Width)
                    Case 2
                        strFormat.Alignment = StringAlignment.Center
                        strFormat.LineAlignment = StringAlignment.Center
                        ' Centred logo: the same numbers give 50 + 263.5, which VB rounds to 314
                        ' when storing the Integer.
                        pointx = CurrentX + (InvoiceWidth - imagsheader.Width) / 2
                End Select
                Dim logorec As New Rectangle(CurrentX, CurrentY, InvoiceWidth, imgHeight)
                g.DrawImage(imagsheader, pointx, CurrentY, ImgWidth, imgHeight)
                End Using
            End If

            Dim xRight As Integer
            xRight = CurrentX + (InvoiceWidth - hx)

            Dim FightHFee As Integer
            FightHFee = CurrentX + (InvoiceWidth - Fx)

            Dim hreight2x As Integer
            hreight2x = CurrentX + (InvoiceWidth - HX2)

            Dim hreight4 As Integer
            hreight4 = CurrentX + (InvoiceWidth - Fx4)


            ' This setting overrides any alignment chosen for the logo, so all four header lines
            ' follow txtAlign1.
            Select Case selem
                Case 1
                    strFormat.Alignment = StringAlignment.Near
                    strFormat.LineAlignment = StringAlignment.Near
                Case 0
                    strFormat.Alignment = StringAlignment.Far
                    strFormat.LineAlignment = StringAlignment.Far
                Case 2
                    strFormat.Alignment = StringAlignment.Center
                    strFormat.LineAlignment = StringAlignment.Center
            End Select


            Dim linespacing As Integer = 3
            'header text
            If sHeaderText1 <> "" Then

                Dim rec As New Rectangle(CurrentX, CurrentY, InvoiceWidth, FH1)
                g.DrawString(sHeaderText1, fc1, BlackBrush, rec, strFormat)

            End If

            ' The cursor moves past each slot whether or not its text was drawn, keeping the block
            ' height fixed at the four font heights plus 12.
            CurrentY = CurrentY + FH1 + linespacing

            If sHeaderText2 <> "" Then
                Dim rec As New Rectangle(CurrentX, CurrentY, InvoiceWidth, FH2)
                g.DrawString(sHeaderText2, fc2, BlackBrush, rec, strFormat)
            End If

            CurrentY = CurrentY + FH2 + linespacing

            If sHeaderText4 <> "" Then
                Dim rec4 As New Rectangle(CurrentX, CurrentY, InvoiceWidth, FH4)
                g.DrawString(sHeaderText4, fc3, BlackBrush, rec4, strFormat)
            End If

            CurrentY = CurrentY + FH4 + linespacing

            If sFooterText <> "" Then
                Dim rec As New Rectangle(CurrentX, CurrentY, InvoiceWidth, FH3)
                g.DrawString(sFooterText, fc4, BlackBrush, rec, strFormat)
            End If
            ' After the fourth line, CurrentY sits 3 units below the header block, which is where
            ' SetData/SetDataEN add the header space.
            CurrentY = CurrentY + FH3 + linespacing


        Catch ex As Exception
            ' Header errors are rethrown; PrintPage has no handler, so they surface from Print or
            ' the preview.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Arabic body layout. A centred, underlined 25pt title comes first, then one line with the
    ''' voucher number on the right and the date on the left. On the first page only, these follow:
    ''' payment type centred, payee at the right, amount in bold centred, the Tafaqet text centred,
    ''' and the description right-to-left. The fonts are disposed in Finally whether or not drawing
    ''' succeeds.
    ''' </summary>
    Private Sub SetData(ByVal g As Graphics, ByVal VocherName As String, ByVal iSpaceHeader As Integer)
        Dim strFormat As New StringFormat()
        Dim fTitle As New Font("Arial", 25.0F, FontStyle.Underline)
        Dim f17 As New Font("Arial", 17.0F)
        Dim f18 As New Font("Arial", 18.0F)
        Dim f19 As New Font("Arial", 19.0F)
        Dim f19B As New Font("Arial", 19.0F, FontStyle.Bold)
        Try
            CurrentY = CurrentY + iSpaceHeader
            ' Centres the title. For example, width 727 and a title 200 wide give CurrentX +
            ' 263.5, rounded when stored as an Integer.
            Dim x As Integer = CurrentX + (InvoiceWidth - Convert.ToInt32(g.MeasureString(VocherName, fTitle).Width)) / 2
            g.DrawString(VocherName, fTitle, BlackBrush, x, CurrentY)
            CurrentY = CurrentY + Convert.ToInt32(fTitle.GetHeight(g)) + 20

            Dim RSide As String = "رقم السند  " & iVochNo
            Dim xRight As Integer = CurrentX + (InvoiceWidth - Convert.ToInt32(g.MeasureString(RSide, f18).Width))

            ' With DirectionRightToLeft the default Near alignment places text against the right
            ' edge of the rectangle.
            Dim strForma As New StringFormat(StringFormatFlags.DirectionRightToLeft)
            Dim rec As New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f18.GetHeight(g)))
            g.DrawString(RSide, f18, BlackBrush, rec, strForma)

            strFormat.Alignment = StringAlignment.Near
            strFormat.LineAlignment = StringAlignment.Near
            ' The date shares the number's rectangle but uses left-to-right Near alignment, so
            ' both appear on one row at opposite ends.
            g.DrawString(" تاريخ السند " & dVochDate, f18, BlackBrush, rec, strFormat)

            CurrentY = CurrentY + Convert.ToInt32(f18.GetHeight(g)) + 20

            ' Continuation pages repeat only the title, number and date; the body fields appear
            ' once, on the first page.
            If newpage = False Then
                rec = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f18.GetHeight(g)))


                strFormat.Alignment = StringAlignment.Center
                strFormat.LineAlignment = StringAlignment.Center
                g.DrawString(Paytype, f18, BlackBrush, rec, strFormat)

                CurrentY = CurrentY + Convert.ToInt32(f18.GetHeight(g)) + 35
                rec = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f19.GetHeight(g)))
                strFormat.Alignment = StringAlignment.Far
                strFormat.LineAlignment = StringAlignment.Far
                ' Far alignment in both directions puts the payee at the right and bottom of a
                ' rectangle sized by the 19pt font.
                g.DrawString(sPayee, f17, BlackBrush, rec, strFormat)

                CurrentY = CurrentY + Convert.ToInt32(f17.GetHeight(g)) + 20
                rec = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f19B.GetHeight(g)))
                strFormat.Alignment = StringAlignment.Center
                strFormat.LineAlignment = StringAlignment.Center
                g.DrawString(sAmount, f19B, BlackBrush, rec, strFormat)

                CurrentY = CurrentY + Convert.ToInt32(f19B.GetHeight(g)) + 20
                rec = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f17.GetHeight(g)))

                strFormat.Alignment = StringAlignment.Center
                strFormat.LineAlignment = StringAlignment.Center
                g.DrawString(Tafaqet, f17, BlackBrush, rec, strFormat)

                CurrentY = CurrentY + Convert.ToInt32(f17.GetHeight(g)) + 35
                rec = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f18.GetHeight(g)))
                ' A fresh right-to-left format with Near alignment right-aligns the description.
                strForma = New StringFormat(StringFormatFlags.DirectionRightToLeft)
                strForma.Alignment = StringAlignment.Near
                strForma.LineAlignment = StringAlignment.Near
                g.DrawString(Desc, f17, BlackBrush, rec, strForma)

                ' The cursor ends at the bottom of the description; setGrid adds 10 more before
                ' the table.
                CurrentY = CurrentY + Convert.ToInt32(f17.GetHeight(g))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            fTitle.Dispose()
            f17.Dispose()
            f18.Dispose()
            f19.Dispose()
            f19B.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' English body layout. A centred title comes first, then the voucher number and the date, each
    ''' right-aligned on its own line. On the first page only, these follow: labelled payment type,
    ''' payee and purpose lines, with the amount and the Tafaqet text centred between them. Each
    ''' labelled line draws the bold label and then draws the value starting at the label's measured
    ''' width.
    ''' </summary>
    Private Sub SetDataEN(ByVal g As Graphics, ByVal VocherName As String, ByVal iSpaceHeader As Integer)
        Dim strFormat As New StringFormat()
        Dim fTitle As New Font("Arial", 25.0F, FontStyle.Underline)
        Dim f17 As New Font("Arial", 17.0F)
        Dim f17B As New Font("Arial", 17.0F, FontStyle.Bold)
        Dim f18 As New Font("Arial", 18.0F)
        Dim f18B As New Font("Arial", 18.0F, FontStyle.Bold)
        Dim f19B As New Font("Arial", 19.0F, FontStyle.Bold)
        Dim f20 As New Font("Arial", 20.0F)
        Try
            CurrentY = CurrentY + iSpaceHeader
            Dim x As Integer = CurrentX + (InvoiceWidth - Convert.ToInt32(g.MeasureString(VocherName, fTitle).Width)) / 2
            g.DrawString(VocherName, fTitle, BlackBrush, x, CurrentY)
            CurrentY = CurrentY + Convert.ToInt32(fTitle.GetHeight(g)) + 20

            Dim LSide As String = "Voucher No " & iVochNo
            Dim xRight As Integer = CurrentX + (InvoiceWidth - Convert.ToInt32(g.MeasureString(LSide, f18).Width))
            strFormat.Alignment = StringAlignment.Far
            strFormat.LineAlignment = StringAlignment.Far

            Dim rec As New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f18.GetHeight(g)))
            g.DrawString(LSide, f18, BlackBrush, rec, strFormat)

            CurrentY = CurrentY + Convert.ToInt32(f18.GetHeight(g)) + 20
            strFormat.Alignment = StringAlignment.Far
            strFormat.LineAlignment = StringAlignment.Far
            rec = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f18.GetHeight(g)))
            g.DrawString("Voucher Date " & dVochDate, f18, BlackBrush, rec, strFormat)

            CurrentY = CurrentY + Convert.ToInt32(f18.GetHeight(g)) + 20


            If newpage = False Then
                rec = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f18B.GetHeight(g)))

                strFormat.Alignment = StringAlignment.Near
                strFormat.LineAlignment = StringAlignment.Near
                g.DrawString("Receipt Method: ", f18B, BlackBrush, rec, strFormat)
                ' The value starts exactly where the bold label ends and sits 3 units lower than
                ' the label.
                g.DrawString(Paytype, f18, BlackBrush, CurrentX + Convert.ToInt32(g.MeasureString("Receipt Method: ", f18B).Width), CurrentY + 3)

                CurrentY = CurrentY + Convert.ToInt32(f18B.GetHeight(g)) + 35
                rec = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f20.GetHeight(g)))

                strFormat.Alignment = StringAlignment.Near
                strFormat.LineAlignment = StringAlignment.Near
                g.DrawString("Received from: ", f17B, BlackBrush, rec, strFormat)
                g.DrawString(sPayee, f17, BlackBrush, CurrentX + Convert.ToInt32(g.MeasureString("Received from: ", f17B).Width), CurrentY)

                ' The spacing after the payee line uses the bold 19pt height, not the 17pt fonts
                ' the line was drawn with.
                CurrentY = CurrentY + Convert.ToInt32(f19B.GetHeight(g)) + 20
                rec = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f19B.GetHeight(g)))

                strFormat.Alignment = StringAlignment.Center
                strFormat.LineAlignment = StringAlignment.Center
                g.DrawString(sAmount, f19B, BlackBrush, rec, strFormat)

                CurrentY = CurrentY + Convert.ToInt32(f19B.GetHeight(g)) + 20
                rec = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f17.GetHeight(g)))

                strFormat.Alignment = StringAlignment.Center
                strFormat.LineAlignment = StringAlignment.Center
                g.DrawString(Tafaqet, f17, BlackBrush, rec, strFormat)

                CurrentY = CurrentY + Convert.ToInt32(f17.GetHeight(g)) + 35
                rec = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f18.GetHeight(g)))

                strFormat.Alignment = StringAlignment.Near
                strFormat.LineAlignment = StringAlignment.Near
                g.DrawString("Purpose of :", f17B, BlackBrush, rec, strFormat)
                g.DrawString(Desc, f17, BlackBrush, CurrentX + Convert.ToInt32(g.MeasureString("Purpose of :", f17B).Width), CurrentY)

                ' The cursor ends below the purpose line, and the table begins 10 units further
                ' down.
                CurrentY = CurrentY + Convert.ToInt32(f17B.GetHeight(g))
            End If
        Catch ex As Exception
            Throw ex
        Finally
            fTitle.Dispose()
            f17.Dispose()
            f17B.Dispose()
            f18.Dispose()
            f18B.Dispose()
            f19B.Dispose()
            f20.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Draws the grid as a table centred between the margins, in right-to-left column order, with a
    ''' gray header row followed by data rows starting at mRow. It returns early with HasMorePages
    ''' set when the rest must go on a new page, leaving mRow and newpage for the next PrintPage.
    ''' Errors are logged rather than thrown, so the rest of the page still prints.
    ''' </summary>
    Private Sub setGrid(ByVal g As Graphics, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim HeaderSF As New StringFormat(StringFormatFlags.LineLimit)
            HeaderSF.LineAlignment = StringAlignment.Center
            HeaderSF.Alignment = StringAlignment.Center
            HeaderSF.Trimming = StringTrimming.EllipsisCharacter


            Dim top As Integer = Convert.ToInt32(CurrentY + 10)
            Dim header As Rectangle
            Dim left As Integer
            Dim max As Integer = 0

            Dim row As DataGridViewRow

            Dim iwidth As Integer = 0

            ' The table width is the sum of the visible cells of the first row. For example,
            ' 210+130+130+250 = 720 in a width of 727 puts the table's left edge at CurrentX +
            ' 3.5, which rounds to an Integer.
            For y As Integer = DGVPayCheq.Rows(0).Cells.Count - 1 To 0 Step -1
                With DGVPayCheq.Rows(0).Cells(y)
                    If .Visible Then
                        iwidth = iwidth + .Size.Width
                    End If
                End With
            Next

            row = DGVPayCheq.Rows(mRow)
            left = Convert.ToInt32(CurrentX + (InvoiceWidth - iwidth) / 2)

            ' Before drawing on a page that is not a continuation, checks that the header row, one
            ' data row (both estimated at this row's height) and a CentimeterToPixel(1) gap fit
            ' above the bottom margin. If not, the whole table moves to the next page and the
            ' footer waits. mRow stays unchanged.
            If newpage = False AndAlso top + 2 * row.Height + CentimeterToPixel(1) > e.MarginBounds.Bottom Then
                e.HasMorePages = True
                newpage = True
                Return
            End If


            ' Iterating from the last cell to the first while left grows puts the first column at
            ' the right edge, matching the Arabic layout.
            For x As Integer = row.Cells.Count - 1 To 0 Step -1
                Dim cell As DataGridViewCell = row.Cells(x)

                If cell.Visible Then
                    ' just use the recommended size
                    Dim cellw As Integer = cell.Size.Width
                    Dim cellh As Integer = cell.Size.Height


                    ' The header cells take their size from the data row at mRow, so the header
                    ' row is as tall as that row.
                    header = New Rectangle(left, top, cell.Size.Width, cell.Size.Height)

                    e.Graphics.FillRectangle(Brushes.LightGray, header)

                    e.Graphics.DrawRectangle(Pens.Black, header)
                    HeaderSF.Alignment = StringAlignment.Center
                    e.Graphics.DrawString(DGVPayCheq.Columns(cell.ColumnIndex).HeaderText, DGVPayCheq.Font, _
                                          Brushes.Black, header, HeaderSF)

                    left = left + header.Width
                    max = Math.Max(max, header.Height)
                End If

            Next

            top = top + max

            ' Clearing the flag once the header is drawn lets PrintPage draw the footer if the
            ' remaining rows all fit on this page.
            newpage = False

            ' The loop stops at the grid's new-row placeholder so that row never prints.
            For j As Integer = mRow To DGVPayCheq.RowCount - 1

                If DGVPayCheq.Rows(j).IsNewRow Then Exit For

                row = DGVPayCheq.Rows(j)
                left = e.MarginBounds.Left
                max = 0


                left = Convert.ToInt32(CurrentX + (InvoiceWidth - iwidth) / 2)

                For x As Integer = row.Cells.Count - 1 To 0 Step -1
                    Dim cell As DataGridViewCell = row.Cells(x)

                    If cell.Visible Then
                        ' just use the recommended size
                        Dim cellw As Integer = cell.Size.Width
                        Dim cellh As Integer = cell.Size.Height

                        header = New Rectangle(left, top, cell.Size.Width, cell.Size.Height)
                        e.Graphics.DrawRectangle(Pens.Black, header)

                        ' Data text is right-aligned in each cell for the Arabic table, while the
                        ' header text stays centred.
                        HeaderSF.Alignment = StringAlignment.Far

                        ' rectangles are zero-based, so move into the bounds
                        header.Offset(-1, 0)

                        e.Graphics.DrawString(cell.FormattedValue.ToString, _
                            DGVPayCheq.Font, Brushes.Black, header, HeaderSF)
                        left = left + header.Width
                        max = Math.Max(max, header.Height)

                    End If
                Next x
                top = top + max


                ' mRow moves past each drawn row, so a break resumes at the first row not yet
                ' printed.
                mRow = j + 1
                ' Breaks when another row of the same height would end inside the last centimetre
                ' above the bottom margin, and only while rows remain. For example, with bottom
                ' 1119, a 1cm gap of 40 and rows 30 high, a row ending at top 1050 triggers a
                ' break because 1080 > 1079.
                If top + max > e.MarginBounds.Bottom - CentimeterToPixel(1) Then
                    If mRow <= DGVPayCheq.RowCount - 1 Then
                        e.HasMorePages = True
                        newpage = True
                        Return
                    End If

                End If


            Next

            ' The cursor moves below the table only when every row was drawn; an early return
            ' leaves CurrentY where the body ended.
            CurrentY = top + 20

        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub

    ''' <summary>
    ''' English version of setGrid. It uses the same sizing, first-page check and pagination, but
    ''' draws columns left to right and centres the data text.
    ''' </summary>
    Private Sub setGridEN(ByVal g As Graphics, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Try
            Dim HeaderSF As New StringFormat(StringFormatFlags.LineLimit)
            HeaderSF.LineAlignment = StringAlignment.Center
            HeaderSF.Alignment = StringAlignment.Center
            HeaderSF.Trimming = StringTrimming.EllipsisCharacter


            Dim top As Integer = Convert.ToInt32(CurrentY + 10)
            Dim header As Rectangle
            Dim left As Integer
            Dim max As Integer = 0

            Dim row As DataGridViewRow

            Dim iwidth As Integer = 0

            For y As Integer = DGVPayCheq.Rows(0).Cells.Count - 1 To 0 Step -1
                With DGVPayCheq.Rows(0).Cells(y)
                    If .Visible Then
                        iwidth = iwidth + .Size.Width
                    End If
                End With
            Next

            row = DGVPayCheq.Rows(mRow)
            left = Convert.ToInt32(CurrentX + (InvoiceWidth - iwidth) / 2)

            If newpage = False AndAlso top + 2 * row.Height + CentimeterToPixel(1) > e.MarginBounds.Bottom Then
                e.HasMorePages = True
                newpage = True
                Return
            End If


            For x As Integer = 0 To row.Cells.Count - 1
                Dim cell As DataGridViewCell = row.Cells(x)

                If cell.Visible Then
                    ' just use the recommended size
                    Dim cellw As Integer = cell.Size.Width
                    Dim cellh As Integer = cell.Size.Height


                    header = New Rectangle(left, top, cell.Size.Width, cell.Size.Height)
                    e.Graphics.FillRectangle(Brushes.LightGray, header)
                    e.Graphics.DrawRectangle(Pens.Black, header)
                    HeaderSF.Alignment = StringAlignment.Center
                    e.Graphics.DrawString(DGVPayCheq.Columns(cell.ColumnIndex).HeaderText, DGVPayCheq.Font, _
                                          Brushes.Black, header, HeaderSF)

                    left = left + header.Width
                    max = Math.Max(max, header.Height)
                End If

            Next

            top = top + max

            newpage = False

            For j As Integer = mRow To DGVPayCheq.RowCount - 1

                If DGVPayCheq.Rows(j).IsNewRow Then Exit For

                row = DGVPayCheq.Rows(j)
                left = e.MarginBounds.Left
                max = 0


                ' The centring expression yields a Double that VB rounds when assigning to the
                ' Integer left.
                left = CurrentX + (InvoiceWidth - iwidth) / 2


                Dim cellIndex As Integer = 0
                For x As Integer = 0 To row.Cells.Count - 1
                    Dim cell As DataGridViewCell = row.Cells(x)

                    If cell.Visible Then
                        ' just use the recommended size
                        Dim cellw As Integer = cell.Size.Width
                        Dim cellh As Integer = cell.Size.Height

                        header = New Rectangle(left, top, cell.Size.Width, cell.Size.Height)
                        e.Graphics.DrawRectangle(Pens.Black, header)

                        HeaderSF.Alignment = StringAlignment.Center

                        ' rectangles are zero-based, so move into the bounds
                        header.Offset(-1, 0)

                        e.Graphics.DrawString(cell.FormattedValue.ToString, _
                            DGVPayCheq.Font, Brushes.Black, header, HeaderSF)
                        left = left + header.Width
                        max = Math.Max(max, header.Height)
                        cellIndex += 1
                    End If
                Next x
                top = top + max

                mRow = j + 1

                ' Same break test as setGrid, written with the centimetre gap added on the left
                ' side instead of subtracted on the right.
                If top + max + CentimeterToPixel(1) > e.MarginBounds.Bottom Then
                    If mRow <= DGVPayCheq.RowCount - 1 Then
                        e.HasMorePages = True
                        newpage = True
                        Return
                    End If

                End If

            Next

            CurrentY = top + 20

        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub

    ''' <summary>
    ''' Draws the footer from the single row of the footer settings. It uses the same four-line
    ''' model, font parsing and txtAlign1 codes as SetHead, starting iSpaceFooter plus 3 below the
    ''' current cursor. Lines are read and drawn in the order txt1 to txt4, whatever the variable
    ''' names suggest. Nothing is drawn, and CurrentY does not move, unless exactly one row comes
    ''' back.
    ''' </summary>
    Private Sub SetFotter(ByVal g As Graphics, ByVal iSpaceFooter As Integer)
        Dim sFooterText As String = ""
        Dim sHeaderText2 As String = ""
        Dim sHeaderText1 As String = ""
        Dim sHeaderText4 As String = ""
        Dim selem As Integer

        Try

            Dim dtHF As New DataTable
            dtHF = objMain.GetReceiptVoucherFooter
            Dim FSize As Integer

            Dim FontS, Font2, Font3, Font4 As Font
            Dim HSizeF, FSizeF, H2SizeF, F4SizeF As SizeF

            Dim hx, Fx, HXvar, Fx4var As Integer
            Dim FH1, FH2, FH3, FH4 As Integer


            If dtHF.Rows.Count = 1 Then

                sFooterText = dtHF.Rows(0)("txt1")

                FSize = 0
                FontS = New Font("Arial", 17.0F)

                If sFooterText <> "" Then

                    Dim fontsplit3 As String()
                    Dim ffsplit3 As String = dtHF.Rows(0)("txtFont1")
                    If ffsplit3.Contains(",") Then
                        fontsplit3 = ffsplit3.Split(",")
                    Else
                        fontsplit3 = ffsplit3.Split(";")
                    End If


                    FontS = New Font(fontsplit3(0), CType(fontsplit3(1).Replace("pt", ""), Single))

                    hx = Convert.ToInt32(g.MeasureString(sFooterText, FontS).Width)
                End If
                ' As in the header, an empty line still reserves the height of the default Arial
                ' 17 font.
                FH1 = Convert.ToInt32(FontS.GetHeight(g))

                sHeaderText4 = dtHF.Rows(0)("txt2")
                FSize = 0
                Font2 = New Font("Arial", 17.0F)

                If sHeaderText4 <> "" Then
                    Dim fontsplit2 As String()
                    Dim ffsplit2 As String = dtHF.Rows(0)("txtFont2")
                    If ffsplit2.Contains(",") Then
                        fontsplit2 = ffsplit2.Split(",")
                    Else
                        fontsplit2 = ffsplit2.Split(";")
                    End If


                    Font2 = New Font(fontsplit2(0), CType(fontsplit2(1).Replace("pt", ""), Single))

                    Fx = Convert.ToInt32(g.MeasureString(sHeaderText4, Font2).Width)
                End If
                FH2 = Convert.ToInt32(Font2.GetHeight(g))

                sHeaderText2 = dtHF.Rows(0)("txt3")
                FSize = 0
                Font3 = New Font("Arial", 17.0F)

                If sHeaderText2 <> "" Then
                    Dim fontsplit1 As String()
                    Dim ffsplit1 As String = dtHF.Rows(0)("txtFont3")
                    If ffsplit1.Contains(",") Then
                        fontsplit1 = ffsplit1.Split(",")
                    Else
                        fontsplit1 = ffsplit1.Split(";")
                    End If

                    Font3 = New Font(fontsplit1(0), CType(fontsplit1(1).Replace("pt", ""), Single))

                    HXvar = Convert.ToInt32(g.MeasureString(sHeaderText2, Font3).Width)
                End If
                FH3 = Convert.ToInt32(Font3.GetHeight(g))


                sHeaderText1 = dtHF.Rows(0)("txt4")
                FSize = 0
                Font4 = New Font("Arial", 17.0F)

                If sHeaderText1 <> "" Then

                    Dim fontsplit As String()
                    Dim ffsplit As String = dtHF.Rows(0)("txtFont4")
                    If ffsplit.Contains(",") Then
                        fontsplit = ffsplit.Split(",")
                    Else
                        fontsplit = ffsplit.Split(";")
                    End If

                    Font4 = New Font(fontsplit(0), CType(fontsplit(1).Replace("pt", ""), Single))

                    Fx4var = Convert.ToInt32(g.MeasureString(sHeaderText1, Font4).Width)
                End If
                FH4 = Convert.ToInt32(Font4.GetHeight(g))

                selem = dtHF.Rows(0)("txtAlign1")


                ' Resets the horizontal cursor so every footer rectangle spans the full margin
                ' width.
                CurrentX = leftMargin
                Dim imgHeight As Integer = 0
                Dim strFormat As New StringFormat()


                Dim xRight As Integer
                xRight = CurrentX + (InvoiceWidth - hx)

                Dim FightHFee As Integer
                FightHFee = CurrentX + (InvoiceWidth - Fx)

                Dim hreight2x As Integer
                hreight2x = CurrentX + (InvoiceWidth - HXvar)

                Dim hreight4 As Integer
                hreight4 = CurrentX + (InvoiceWidth - Fx4var)


                Select Case selem
                    Case 1
                        strFormat.Alignment = StringAlignment.Near
                        strFormat.LineAlignment = StringAlignment.Near
                    Case 0
                        strFormat.Alignment = StringAlignment.Far
                        strFormat.LineAlignment = StringAlignment.Far
                    Case 2
                        strFormat.Alignment = StringAlignment.Center
                        strFormat.LineAlignment = StringAlignment.Center
                End Select


                Dim linespacing As Integer = 3

                ' For example, with CurrentY at 900 after the table and a footer space of 40, the
                ' first footer line starts at 943.
                CurrentY = CurrentY + iSpaceFooter + linespacing
                'footer text
                If sFooterText <> "" Then
                    Dim rec As New Rectangle(CurrentX, CurrentY, InvoiceWidth, FH1)
                    g.DrawString(sFooterText, FontS, BlackBrush, rec, strFormat)


                End If

                CurrentY = CurrentY + FH1 + linespacing

                If sHeaderText4 <> "" Then

                    Dim rec1 As New Rectangle(CurrentX, CurrentY, InvoiceWidth, FH2)
                    g.DrawString(sHeaderText4, Font2, BlackBrush, rec1, strFormat)

                End If

                CurrentY = CurrentY + FH2 + linespacing

                If sHeaderText2 <> "" Then

                    Dim rec2 As New Rectangle(CurrentX, CurrentY, InvoiceWidth, FH3)
                    g.DrawString(sHeaderText2, Font3, BlackBrush, rec2, strFormat)

                End If

                CurrentY = CurrentY + FH3 + linespacing

                If sHeaderText1 <> "" Then

                    Dim rec3 As New Rectangle(CurrentX, CurrentY, InvoiceWidth, FH4)

                    g.DrawString(sHeaderText1, Font4, BlackBrush, rec3, strFormat)

                End If


            End If

        Catch ex As Exception
            ' Footer errors are rethrown to PrintPage and, from there, to the print or preview
            ' call.
            Throw ex
        End Try


    End Sub

    ''' <summary>
    ''' Centres the company info text in a band that starts just below the rule line position, close
    ''' to the bottom margin. The text uses the configured font spec (parsed like the header fonts)
    ''' or Arial 10 by default. The band's height is the measured height of the whole text, so
    ''' multi-line info grows downward past the bottom margin into the page margin.
    ''' </summary>
    Private Sub SetCompanyInfo(ByVal g As Graphics, ByVal CompanyInfo As String, ByVal CompanyInfoFont As String)
        Dim sInfoText As String = ""
        Try
            sInfoText = CompanyInfo

            Dim Ifont As Font
            Ifont = New Font("Arial", 10.0F)
            Dim hHeight As Integer
            Dim Fx4var As Integer

            If sInfoText <> "" Then


                Dim fontsplit3 As String()
                Dim ffsplit3 As String = CompanyInfoFont
                If ffsplit3.Contains(",") Then
                    fontsplit3 = ffsplit3.Split(",")
                Else
                    fontsplit3 = ffsplit3.Split(";")
                End If


                Ifont = New Font(fontsplit3(0), CType(fontsplit3(1).Replace("pt", ""), Single))

                Fx4var = Convert.ToInt32(g.MeasureString(sInfoText, Ifont).Width)
            End If
            ' The height is measured with whichever font was chosen above, and it sets the height
            ' of the drawing rectangle.
            hHeight = Convert.ToInt32(g.MeasureString(sInfoText, Ifont).Height)


            CurrentX = leftMargin

            Dim imgHeight As Integer = 0
            Dim strFormat As New StringFormat()

            Dim hreight4 As Integer
            hreight4 = CurrentX + (InvoiceWidth - Fx4var)

            strFormat.Alignment = StringAlignment.Center
            strFormat.LineAlignment = StringAlignment.Center

            Dim linespacing As Integer = 6
            ' The band starts 6 below the rule line's position. For example, an A4 page of 1169
            ' hundredths of an inch with 50 margins gives a bottomMargin of 1119, a rule at 1099
            ' and the text starting at 1105.
            CurrentY = bottomMargin - 20 + linespacing

            If sInfoText <> "" Then
                Dim rec As New Rectangle(CurrentX, CurrentY, InvoiceWidth, hHeight)
                g.DrawString(sInfoText, Ifont, BlackBrush, rec, strFormat)

            End If

            CurrentY = CurrentY + hHeight + linespacing

        Catch ex As Exception
            ' Errors are rethrown to PrintPage.
            Throw ex
        End Try
    End Sub

#End Region

End Class
