' Prints a payment or receipt voucher on A4 through PrintDocument1, to a printer the user picks
' from a list on this dialog. The caller fills the public fields (voucher number, date, payee,
' amount, description, payment type and the cheque grid) and calls StartForm, which shows the
' dialog modally and returns the chosen printer name. Each PrintPage call draws from the top down:
' header lines and logo, the body in an Arabic or English layout, the cheque grid, then the
' footer, an optional rule and company info. The shared cursor CurrentX/CurrentY carries the
' position from one routine to the next, so their call order sets the layout. mRow and newpage
' carry grid pagination across pages; BeginPrint resets mRow and widens the grid columns, and
' EndPrint restores them and closes the form.
Imports System.Drawing.Printing

Public Class frmPrinterVoucher
    Public chqno As Integer
    Public PBCheque As New PictureBox
    Public dt1 As New DataTable
    Public dtbankfield As New DataTable
    Dim bMulti As Boolean
    Dim iCheckNo As Integer
    ''' <summary>
    ''' Set by the caller before StartForm. SetData and SetDataEN draw these strings exactly as
    ''' given, so any number or date formatting must already be applied.
    ''' </summary>
    Public iVochNo As String
    Public dVochDate As String
    Public sPayee As String
    ''' <summary>
    ''' Used only by the English layout, where it is drawn in bold with ": " appended as the label
    ''' in front of sPayee.
    ''' </summary>
    Public sPayee2 As String
    Public sAmount As String
    ''' <summary>
    ''' Drawn centred on its own line directly under the amount, in both layouts.
    ''' </summary>
    Public Tafaqet As String
    Public Desc As String
    Public Paytype As String
    ''' <summary>
    ''' Its line is drawn only when it is not Nothing or empty. The English layout puts a bold "Pay
    ''' To: " label in front of it.
    ''' </summary>
    Public LegalDocument As String
    ''' <summary>
    ''' Grid whose visible cells are drawn as a bordered table. Nothing or zero rows skips the
    ''' table. BeginPrint and EndPrint change this grid's column widths, so the grid on screen is
    ''' resized during a print run.
    ''' </summary>
    Public DGVPayCheq As New DataGridView
    ''' <summary>
    ''' Chooses the receipt or the payment settings, header and footer tables, and the default
    ''' title.
    ''' </summary>
    Public bReceivable As Boolean = False

    Private printAction As PrintAction = PrintAction.PrintToFile
    Private PrintPreviewDialog1 As New PrintPreviewDialog

    ''' <summary>
    ''' Copied from e.MarginBounds at the start of every page. All drawing routines position their
    ''' output against these values instead of reading the event arguments.
    ''' </summary>
    Private leftMargin As Integer
    Private rightMargin As Integer
    Private topMargin As Integer
    Private bottomMargin As Integer
    Private InvoiceWidth As Integer
    Private InvoiceHeight As Integer
    ''' <summary>
    ''' Shared vertical cursor. SetHead resets it to topMargin, and each later routine draws at it
    ''' and then advances it.
    ''' </summary>
    Private CurrentY As Integer
    Private CurrentX As Integer

    Private RedBrush As New SolidBrush(Color.Red)
    Private BlackBrush As New SolidBrush(Color.Black)
    ''' <summary>
    ''' Read from the CkBLine setting. The value 1 draws a rule near the bottom margin and makes the
    ''' grid keep one extra centimetre free. When no settings row is found, it keeps its previous
    ''' value.
    ''' </summary>
    Dim iLine As Integer
    ''' <summary>
    ''' Index of the next grid row to print. It survives between PrintPage calls, so a continuation
    ''' page resumes at the first row not yet drawn.
    ''' </summary>
    Private mRow As Integer = 0
    ''' <summary>
    ''' True after the grid has forced a page break. On the next page the body skips everything
    ''' below the date, and the footer is held back until the grid finishes.
    ''' </summary>
    Dim newpage As Boolean = False

    ''' <summary>
    ''' Stores the flags and shows the dialog modally. After the dialog closes, it returns the combo
    ''' text: the printer the user picked, or the default selected in Load. Any exception is passed
    ''' on to the caller.
    ''' </summary>
    Public Function StartForm(ByVal _bMulti As Boolean, ByVal _iCheckNo As Integer) As String
        Try

            bMulti = _bMulti
            iCheckNo = _iCheckNo
            Me.ShowDialog()
            Return cboInstalledPrinters.Text

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Fills the combo with the installed printer names. When no printer is installed, the combo
    ''' stays empty and no default is chosen. Errors are written to the log instead of being raised,
    ''' so the dialog still opens.
    ''' </summary>
    Private Sub frmPrinter_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try


            If (System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count > 0) Then
                For Each PrtName As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    cboInstalledPrinters.Items.Add(PrtName)
                Next

                ' A new PrintDocument starts with the system default printer, so that printer's
                ' name becomes the initial selection.
                Dim fPrintDoc As New PrintDocument()
                cboInstalledPrinters.Text = fPrintDoc.PrinterSettings.PrinterName

            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub


    ''' <summary>
    ''' Sends the document to the printer named in the combo and selects that printer's A4 paper.
    ''' Print then raises BeginPrint, PrintPage repeatedly while HasMorePages is set, and EndPrint.
    ''' The margins are whatever DefaultPageSettings already holds; only the preview button sets
    ''' them to 50.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        PrintDocument1.PrinterSettings.PrinterName = cboInstalledPrinters.Text
        ' FirstOrDefault returns Nothing when the printer reports no paper size whose RawKind
        ' equals A4.
        PrintDocument1.DefaultPageSettings.PaperSize = (From s As PaperSize In PrintDocument1.PrinterSettings.PaperSizes.Cast(Of PaperSize) Where s.RawKind = PaperKind.A4).FirstOrDefault
        PrintDocument1.Print()
    End Sub

    ''' <summary>
    ''' Runs once per print or preview run. Resetting mRow makes every run start again at the first
    ''' grid row.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        mRow = 0
        If Not IsNothing(DGVPayCheq) Then
            If DGVPayCheq.Rows.Count > 0 Then
                ' Each of the first four columns is given a fixed minimum width (160, 100, 100 and
                ' 180) and then AllCells sizing, so printed cells are at least that wide and grow
                ' to fit their content. setGrid reads cell.Size, so these become the printed
                ' widths. The grid must have at least four columns.
                DGVPayCheq.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(0).MinimumWidth = 160
                DGVPayCheq.Columns(0).Width = 160
                DGVPayCheq.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(1).MinimumWidth = 100
                DGVPayCheq.Columns(1).Width = 100
                DGVPayCheq.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(2).MinimumWidth = 100
                DGVPayCheq.Columns(2).Width = 100
                DGVPayCheq.Columns(2).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
                DGVPayCheq.Columns(3).MinimumWidth = 180
                DGVPayCheq.Columns(3).Width = 180
                DGVPayCheq.Columns(3).AutoSizeMode = DataGridViewAutoSizeColumnMode.AllCells

                ' Row heights are refitted after the widths change, because setGrid draws every
                ' row at its current cell height.
                FitRowHeights(DGVPayCheq)
                DGVPayCheq.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Undoes the printing widths. It sets fixed widths of 206, 206, 205 and 206 with a minimum of
    ''' 5 and NotSet sizing, refits the rows, and then closes this form, which ends the ShowDialog
    ''' call in StartForm.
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
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shrinks the font by 10% per step until the measured text fits proposedSize. For example,
    ''' 20pt becomes 18, then 16.2, then 14.58. Each replaced font is disposed, including the one
    ''' passed in on the first shrink, so the caller must not use its own font again after a shrink.
    ''' </summary>
    Private Function FindBestFitFont(ByVal g As Graphics, ByVal [text] As String, ByVal font As Font, ByVal proposedSize As Size) As Font
        ' Compute actual size, shrink if needed
        While True
            Dim size As SizeF = g.MeasureString([text], font)

            ' It fits, back out
            If size.Height <= proposedSize.Height AndAlso
               size.Width <= proposedSize.Width Then

                Return font
            End If

            ' Try a smaller font (90% of old size)
            Dim oldFont As Font = font
            font = New Font(font.Name, CSng(font.Size * 0.9), font.Style)
            oldFont.Dispose()

        End While
    End Function

    ''' <summary>
    ''' Sets margins of 50 hundredths of an inch on every side and A4 paper, then opens a maximised
    ''' preview at 100% zoom. These margins stay on PrintDocument1, so a later Print uses them too.
    ''' </summary>
    Private Sub btnprintpreview_Click(sender As Object, e As EventArgs) Handles btnprintpreview.Click
        Dim margin As New Printing.Margins(50, 50, 50, 50)
        PrintDocument1.DefaultPageSettings.Margins = margin
        PrintDocument1.DefaultPageSettings.PaperSize = (From s As PaperSize In PrintDocument1.PrinterSettings.PaperSizes.Cast(Of PaperSize) Where s.RawKind = PaperKind.A4).FirstOrDefault
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.PrintPreviewControl.Zoom = 1.0R
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Mono's printer graphics (not its preview) draw text in rectangles right only in points,
        ' so the hundredths of an inch used below are scaled to points (72/100) there.
        If Not PrintDocument1.PrintController.IsPreview AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
            e.Graphics.PageUnit = GraphicsUnit.Point
            e.Graphics.ScaleTransform(0.72F, 0.72F)
        End If
        ' With A4 at 827 by 1169 hundredths of an inch and 50 margins, Left is 50, Right is 777,
        ' Width is 727 and Bottom is 1119.
        leftMargin = Convert.ToInt32(e.MarginBounds.Left)
        rightMargin = Convert.ToInt32(e.MarginBounds.Right)
        topMargin = Convert.ToInt32(e.MarginBounds.Top)
        bottomMargin = Convert.ToInt32(e.MarginBounds.Bottom)
        InvoiceWidth = Convert.ToInt32(e.MarginBounds.Width)
        InvoiceHeight = Convert.ToInt32(e.MarginBounds.Height)

        ' The settings are applied only when exactly one row comes back. Otherwise the header and
        ' footer spacing stay 0 and no company info is printed.
        Dim dtSett As New DataTable
        If bReceivable Then
            dtSett = objMain.GetReceiptVoucherSettings
        Else
            dtSett = objMain.GetPaymentVoucherSettings
        End If

        Dim VocherName As String
        ' The default title depends on the shared language setting and on bReceivable. A non-empty
        ' VocherName setting replaces it.
        If language = "ar-JO" Then
            If bReceivable = False Then
                VocherName = "سند دفع"
            Else
                VocherName = "سند قبض"
            End If
        Else
            If bReceivable = False Then
                VocherName = "Payment Voucher"
            Else
                VocherName = "Receipt Voucher"
            End If
        End If

        Dim iSpaceHeader, iSpaceFooter As Integer
        Dim CompanyInfo As String = ""
        Dim CompanyInfoFont As String = ""

        If dtSett.Rows.Count = 1 Then
            If Not IsDBNull(dtSett.Rows(0).Item("VocherName")) AndAlso Not String.IsNullOrEmpty(dtSett.Rows(0).Item("VocherName")) Then
                VocherName = dtSett.Rows(0).Item("VocherName")
            End If
            ' The stored margin values are divided by ten before CentimeterToPixel converts them.
            ' For example, a stored 15 is passed as 1.5.
            iSpaceHeader = CentimeterToPixel(dtSett.Rows(0).Item("HeaderMargin") / 10)
            iSpaceFooter = CentimeterToPixel(dtSett.Rows(0).Item("FooterMargin") / 10)
            iLine = dtSett.Rows(0).Item("CkBLine")
            CompanyInfo = dtSett.Rows(0).Item("CompanyInfo")
            CompanyInfoFont = dtSett.Rows(0).Item("CompanyInfoFont")
        End If

        ' The header always runs first because it resets CurrentY to the top margin. The body and
        ' then the grid each continue from where the previous step left the cursor.
        SetHead(e.Graphics)
        If language = "ar-JO" Then
            SetData(e.Graphics, VocherName, iSpaceHeader)
            If Not IsNothing(DGVPayCheq) Then
                If DGVPayCheq.Rows.Count > 0 Then
                    setGrid(e.Graphics, e)
                End If
            End If
        Else
            SetDataEN(e.Graphics, VocherName, iSpaceHeader)
            If Not IsNothing(DGVPayCheq) Then
                If DGVPayCheq.Rows.Count > 0 Then
                    setGridEN(e.Graphics, e)
                End If
            End If
        End If
        ' On a page where the grid broke, the footer is skipped, so it appears only on the page
        ' where the grid ends.
        If newpage = False Then
            SetFotter(e.Graphics, iSpaceFooter)
        End If

        If iLine = 1 Then
            CurrentY += CentimeterToPixel(3.0)
            Dim pen As New Pen(Color.Black, 2.0F)

            ' When iLine is 1, the rule is drawn 20 units above the bottom margin on every page,
            ' whatever CurrentY is. The grid's one-centimetre reserve keeps rows clear of it.
            e.Graphics.DrawLine(pen, leftMargin, bottomMargin - 20, rightMargin, bottomMargin - 20)
            pen.Dispose()
        End If
        ' Company info is printed on every page, anchored to the bottom margin rather than to the
        ' cursor.
        If CompanyInfo <> "" Then
            SetCompanyInfo(e.Graphics, CompanyInfo, CompanyInfoFont)
        End If

    End Sub

    ''' <summary>
    ''' Reads the single header row and draws the logo and up to four text lines, stacked down from
    ''' topMargin. Column txt1 is held in Header2 and drawn first with Header1Font, txt2 in Header3,
    ''' txt3 in Header4, and txt4 in Header1 last. With no row, all heights are 0 and the cursor
    ''' only moves down by the four 3-unit gaps.
    ''' </summary>
    Private Sub SetHead(ByVal g As Graphics)
        Dim AlignHeader1, AlignHeader4, LogoAlign As Integer
        Dim Header1 As String = ""
        Dim Header2 As String = ""
        Dim Header3 As String = ""
        Dim Header4 As String = ""
        Dim LogoPath As String = ""

        Dim Header1Font, Header2Font, Header3Font, Header4Font As Font
        Dim Header1width As Integer = Convert.ToInt32(g.MeasureString(Header2, Header1Font).Width)
        Dim Header2width As Integer = Convert.ToInt32(g.MeasureString(Header3, Header2Font).Width)
        Dim Header3width As Integer = Convert.ToInt32(g.MeasureString(Header4, Header3Font).Width)
        Dim Header4width As Integer = Convert.ToInt32(g.MeasureString(Header1, Header4Font).Width)
        Dim Header1height As Integer
        Dim Header2height As Integer
        Dim Header3height As Integer
        Dim Header4height As Integer

        Try

            Dim dtHeader As New DataTable
            If bReceivable Then
                dtHeader = objMain.GetReceiptVoucherHeader
            Else
                dtHeader = objMain.GetPaymentVoucherHeader
            End If

            If dtHeader.Rows.Count = 1 Then

                ' Each font spec is split on commas, or on semicolons when there is no comma. Part
                ' 0 is the family and part 1 is the size with "pt" removed. For example, "Arial,
                ' 14pt" gives Arial at 14. Any style in the spec is ignored.
                Header2 = dtHeader.Rows(0).Item("txt1")
                Header1Font = New Font("Arial", 17)
                If Not Header2 = "" Then
                    Dim arrHead1fontproperty() As String
                    Dim strtyphoead1 As String = dtHeader.Rows(0).Item("txtFont1")
                    If strtyphoead1.Contains(",") Then
                        arrHead1fontproperty = strtyphoead1.Split(",")
                    Else
                        arrHead1fontproperty = strtyphoead1.Split(";")
                    End If
                    Header1Font = New Font(arrHead1fontproperty(0), CSng(arrHead1fontproperty(1).Replace("pt", "")))
                    Header1width = Convert.ToInt32(g.MeasureString(Header2, Header1Font).Width)
                End If
                ' The height comes from the Arial 17 default when the text is empty, so an empty
                ' line still takes up its slot.
                Header1height = Convert.ToInt32(Header1Font.GetHeight(g))

                Header3 = dtHeader.Rows(0).Item("txt2")
                Header2Font = New Font("Arial", 17)
                If Not Header3 = "" Then
                    Dim arrHead2fontproperty() As String
                    Dim strtyphoead2 As String = dtHeader.Rows(0).Item("txtFont2")
                    If strtyphoead2.Contains(",") Then
                        arrHead2fontproperty = strtyphoead2.Split(",")
                    Else
                        arrHead2fontproperty = strtyphoead2.Split(";")
                    End If
                    Header2Font = New Font(arrHead2fontproperty(0), CSng(arrHead2fontproperty(1).Replace("pt", "")))
                    Header2width = Convert.ToInt32(g.MeasureString(Header3, Header2Font).Width)
                End If
                Header2height = Convert.ToInt32(Header2Font.GetHeight(g))

                Header4 = dtHeader.Rows(0).Item("txt3")
                Header3Font = New Font("Arial", 17)
                If Not Header4 = "" Then
                    Dim arrHead3fontproperty() As String
                    Dim strtyphoead3 As String = dtHeader.Rows(0).Item("txtFont3")
                    If strtyphoead3.Contains(",") Then
                        arrHead3fontproperty = strtyphoead3.Split(",")
                    Else
                        arrHead3fontproperty = strtyphoead3.Split(";")
                    End If
                    Header3Font = New Font(arrHead3fontproperty(0), CSng(arrHead3fontproperty(1).Replace("pt", "")))
                    Header3width = Convert.ToInt32(g.MeasureString(Header4, Header3Font).Width)
                End If
                Header3height = Convert.ToInt32(Header3Font.GetHeight(g))

                Header1 = dtHeader.Rows(0).Item("txt4")
                Header4Font = New Font("Arial", 17)
                If Not Header1 = "" Then
                    Dim arrHead4fontproperty() As String
                    Dim strtyphoead4 As String = dtHeader.Rows(0).Item("txtFont4")
                    If strtyphoead4.Contains(",") Then
                        arrHead4fontproperty = strtyphoead4.Split(",")
                    Else
                        arrHead4fontproperty = strtyphoead4.Split(";")
                    End If
                    Header4Font = New Font(arrHead4fontproperty(0), CSng(arrHead4fontproperty(1).Replace("pt", "")))
                    Header4width = Convert.ToInt32(g.MeasureString(Header1, Header4Font).Width)
                End If
                Header4height = Convert.ToInt32(Header4Font.GetHeight(g))

                ' Only txtAlign1 is read, and that alignment applies to all four lines.
                AlignHeader1 = dtHeader.Rows(0).Item("txtAlign1")
                LogoPath = dtHeader.Rows(0).Item("logoPath")
                LogoAlign = dtHeader.Rows(0).Item("LogoAlign")
            End If

            CurrentY = topMargin
            CurrentX = leftMargin
            Dim ImgHeught As Integer = 0

            Dim fpr As New StringFormat

            ' The logo is drawn only when the file exists. Its height is capped at 120 while the
            ' width is kept, so a 300 by 200 image is drawn at 300 by 120.
            If IO.File.Exists(LogoPath) Then
                Dim bitmap As Bitmap = New Bitmap(LogoPath)
                ImgHeught = bitmap.Height
                Dim ImgWidth As Integer = bitmap.Width
                If ImgHeught > 120 Then
                    ImgHeught = 120
                End If
                Dim ximg As Integer
                ' LogoAlign 1 is left, 0 is right and 2 is centred. Any other value leaves ximg at
                ' 0. For right alignment with left 50, width 727 and an image 200 wide, x is 50 +
                ' 527 = 577.
                Select Case LogoAlign
                    Case 1
                        fpr.Alignment = StringAlignment.Near
                        fpr.LineAlignment = StringAlignment.Near
                        ximg = CurrentX
                    Case 0
                        fpr.Alignment = StringAlignment.Far
                        fpr.LineAlignment = StringAlignment.Far
                        ximg = CurrentX + (InvoiceWidth - bitmap.Width)
                    Case 2
                        fpr.Alignment = StringAlignment.Center
                        fpr.LineAlignment = StringAlignment.Center
                        ximg = CurrentX + (InvoiceWidth - bitmap.Width) / 2
                End Select

                ' The header text starts at the same CurrentY as the logo, because the image
                ' height does not move the cursor.
                Dim ImgRect As New Rectangle(CurrentX, CurrentY, InvoiceWidth, ImgHeught)
                g.DrawImage(bitmap, ximg, CurrentY, ImgWidth, ImgHeught)
                bitmap.Dispose()

            End If

            Dim xpos(3) As Integer
            xpos(0) = CurrentX + (InvoiceWidth - Header1width)
            xpos(1) = CurrentX + (InvoiceWidth - Header2width)
            xpos(2) = CurrentX + (InvoiceWidth - Header3width)
            xpos(3) = CurrentX + (InvoiceWidth - Header4width)

            ' Values 1, 0 and 2 map to Near, Far and Center. Any other value keeps the alignment
            ' left over from the logo block, or the default when there is no logo.
            Select Case AlignHeader1
                Case 1
                    fpr.Alignment = StringAlignment.Near
                    fpr.LineAlignment = StringAlignment.Near
                Case 0
                    fpr.Alignment = StringAlignment.Far
                    fpr.LineAlignment = StringAlignment.Far
                Case 2
                    fpr.Alignment = StringAlignment.Center
                    fpr.LineAlignment = StringAlignment.Center
            End Select

            ' Gap of 3 units added below every header line slot.
            Dim height As Integer = 3


            If Header2 <> "" Then
                Dim rect As New Rectangle(CurrentX, CurrentY, InvoiceWidth, Header1height)
                g.DrawString(Header2, Header1Font, BlackBrush, rect, fpr)

            End If
            CurrentY = CurrentY + Header1height + height

            If Header3 <> "" Then
                Dim rect As New Rectangle(CurrentX, CurrentY, InvoiceWidth, Header2height)
                g.DrawString(Header3, Header2Font, BlackBrush, rect, fpr)
            End If
            CurrentY = CurrentY + Header2height + height

            If Header4 <> "" Then
                Dim rect As New Rectangle(CurrentX, CurrentY, InvoiceWidth, Header3height)
                g.DrawString(Header4, Header3Font, BlackBrush, rect, fpr)
            End If
            CurrentY = CurrentY + Header3height + height

            If Header1 <> "" Then
                Dim rect As New Rectangle(CurrentX, CurrentY, InvoiceWidth, Header4height)
                g.DrawString(Header1, Header4Font, BlackBrush, rect, fpr)
            End If
            CurrentY = CurrentY + Header4height + height

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Arabic body. CurrentX is taken from leftMargin, which matches
    ''' MarginBounds.Left for any margins.
    ''' </summary>
    Private Sub SetData(ByVal g As Graphics, ByVal VocherName As String, iSpaceHeader As Integer)
        ' Each block moves CurrentY down by its font height plus a gap of 20, or 35 after the
        ' payment type and after the text under the amount. All fonts are disposed in Finally,
        ' even when drawing fails.
        Dim fpr As New StringFormat
        Dim fTitle As New Font("Arial", 25, FontStyle.Underline)
        Dim f14 As New Font("Arial", 14)
        Dim f17 As New Font("Arial", 17)
        Dim f18 As New Font("Arial", 18)
        Dim f19 As New Font("Arial", 19)
        Dim f19B As New Font("Arial", 19, FontStyle.Bold)
        Try
            ' Leaves the configured header spacing between the header lines and the title.
            CurrentY = CurrentY + iSpaceHeader
            CurrentX = leftMargin
            ' Centres the title. With left 50, width 727 and a title 327 wide, x is 50 + 200 =
            ' 250.
            Dim iPos As Integer = CurrentX + (InvoiceWidth - Convert.ToInt32(g.MeasureString(VocherName, fTitle).Width)) / 2
            g.DrawString(VocherName, fTitle, BlackBrush, iPos, CurrentY)
            CurrentY = CurrentY + Convert.ToInt32(fTitle.GetHeight(g)) + 20
            Dim iNo As String = "رقم السند  " & iVochNo
            Dim xpos As Integer = CurrentX + (InvoiceWidth - Convert.ToInt32(g.MeasureString(iNo, f18).Width))
            ' Under the right-to-left format, Near puts the number at the right edge of the row.
            ' The date then uses a left-to-right Near format in the same rectangle, so both share
            ' one line at opposite ends.
            Dim stringFormat As New StringFormat(StringFormatFlags.DirectionRightToLeft)
            Dim rect As New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f18.GetHeight(g)))
            g.DrawString(iNo, f18, BlackBrush, rect, stringFormat)

            fpr.Alignment = StringAlignment.Near
            fpr.LineAlignment = StringAlignment.Near

            g.DrawString(" تاريخ السند " & dVochDate, f18, BlackBrush, rect, fpr)
            CurrentY = CurrentY + Convert.ToInt32(f18.GetHeight(g)) + 20
            ' On a continuation page only the title, number and date are repeated, and the grid
            ' follows directly below them.
            If newpage = False Then
                rect = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f18.GetHeight(g)))
                fpr.Alignment = StringAlignment.Center
                fpr.LineAlignment = StringAlignment.Center
                g.DrawString(Paytype, f14, BlackBrush, rect, fpr)
                CurrentY = CurrentY + Convert.ToInt32(f18.GetHeight(g)) + 35


                rect = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f19.GetHeight(g)))
                fpr.Alignment = StringAlignment.Far
                fpr.LineAlignment = StringAlignment.Far
                ' Far in a left-to-right format right-aligns the payee. The rectangle is sized for
                ' f19, but the cursor moves by the f17 height.
                g.DrawString(sPayee, f17, BlackBrush, rect, fpr)
                CurrentY = CurrentY + Convert.ToInt32(f17.GetHeight(g)) + 20

                If Not String.IsNullOrEmpty(LegalDocument) Then
                    rect = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f19.GetHeight(g)))
                    fpr.Alignment = StringAlignment.Far
                    fpr.LineAlignment = StringAlignment.Far
                    g.DrawString(LegalDocument, f17, BlackBrush, rect, fpr)
                    CurrentY = CurrentY + Convert.ToInt32(f17.GetHeight(g)) + 20
                End If

                rect = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f19B.GetHeight(g)))
                fpr.Alignment = StringAlignment.Center
                fpr.LineAlignment = StringAlignment.Center
                g.DrawString(sAmount, f19B, BlackBrush, rect, fpr)
                CurrentY = CurrentY + Convert.ToInt32(f19B.GetHeight(g)) + 20

                rect = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f17.GetHeight(g)))
                fpr.Alignment = StringAlignment.Center
                fpr.LineAlignment = StringAlignment.Center
                g.DrawString(Tafaqet, f17, BlackBrush, rect, fpr)
                CurrentY = CurrentY + Convert.ToInt32(f17.GetHeight(g)) + 35

                Dim fontiteminv = f17
                ' The description wraps right-to-left within the full width and unbounded height.
                ' CurrentY moves down by the measured height, so the grid begins below the last
                ' wrapped line.
                Dim stringItemFormat As New StringFormat(StringFormatFlags.DirectionRightToLeft)
                stringFormat.Alignment = StringAlignment.Near
                stringFormat.LineAlignment = StringAlignment.Near
                Dim maxSize As New SizeF(CSng(InvoiceWidth), Single.MaxValue)
                Dim measuredSizeItem As SizeF = g.MeasureString(Desc, fontiteminv, maxSize, stringItemFormat)
                Dim rectInv As New RectangleF(CurrentX, CurrentY, CSng(InvoiceWidth), CSng(measuredSizeItem.Height))
                g.DrawString(Desc, fontiteminv, Brushes.Black, rectInv, stringItemFormat)
                CurrentY += CInt(measuredSizeItem.Height)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            fTitle.Dispose()
            f14.Dispose()
            f17.Dispose()
            f18.Dispose()
            f19.Dispose()
            f19B.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' English body. The title is centred, and the number and date are right-aligned on separate
    ''' lines. Below them, unless this is a continuation page, come label and value pairs: a bold
    ''' label, with its value drawn starting at the label's measured width. Then the centred amount,
    ''' Tafaqet, and the wrapped purpose follow. All fonts are disposed in Finally.
    ''' </summary>
    Private Sub SetDataEN(ByVal g As Graphics, ByVal VocherName As String, iSpaceHeader As Integer)
        Dim fpr As New StringFormat
        Dim fTitle As New Font("Arial", 25, FontStyle.Underline)
        Dim f14 As New Font("Arial", 14)
        Dim f17 As New Font("Arial", 17)
        Dim f17B As New Font("Arial", 17, FontStyle.Bold)
        Dim f18 As New Font("Arial", 18)
        Dim f18B As New Font("Arial", 18, FontStyle.Bold)
        Dim f19B As New Font("Arial", 19, FontStyle.Bold)
        Dim f20 As New Font("Arial", 20)
        Try
            CurrentY = CurrentY + iSpaceHeader
            CurrentX = leftMargin
            Dim iPos As Integer = CurrentX + (InvoiceWidth - Convert.ToInt32(g.MeasureString(VocherName, fTitle).Width)) / 2
            g.DrawString(VocherName, fTitle, BlackBrush, iPos, CurrentY)
            CurrentY = CurrentY + Convert.ToInt32(fTitle.GetHeight(g)) + 20
            Dim iNo As String = "Voucher No " & iVochNo
            Dim xpos As Integer = CurrentX + (InvoiceWidth - Convert.ToInt32(g.MeasureString(iNo, f18).Width))
            fpr.Alignment = StringAlignment.Far
            fpr.LineAlignment = StringAlignment.Far
            Dim rect As New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f18.GetHeight(g)))
            g.DrawString(iNo, f18, BlackBrush, rect, fpr)

            CurrentY = CurrentY + Convert.ToInt32(f18.GetHeight(g)) + 20
            fpr.Alignment = StringAlignment.Far
            fpr.LineAlignment = StringAlignment.Far
            rect = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f18.GetHeight(g)))
            g.DrawString("Voucher Date " & dVochDate, f18, BlackBrush, rect, fpr)
            CurrentY = CurrentY + Convert.ToInt32(f18.GetHeight(g)) + 20

            If newpage = False Then
                rect = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f18B.GetHeight(g)))
                fpr.Alignment = StringAlignment.Near
                fpr.LineAlignment = StringAlignment.Near
                g.DrawString("Payment Method: ", f18B, BlackBrush, rect, fpr)
                ' The value starts right after the measured bold label and sits 3 units lower than
                ' the label's top.
                g.DrawString(Paytype, f14, BlackBrush, CurrentX + Convert.ToInt32(g.MeasureString("Payment Method: ", f18B).Width), CurrentY + 3)
                CurrentY = CurrentY + Convert.ToInt32(f18B.GetHeight(g)) + 35


                rect = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f20.GetHeight(g)))
                fpr.Alignment = StringAlignment.Near
                fpr.LineAlignment = StringAlignment.Near
                g.DrawString(sPayee2 & ": ", f17B, BlackBrush, rect, fpr)
                ' The payee line and the legal document line each advance by the f19B height plus
                ' 20, whatever fonts they use.
                g.DrawString(sPayee, f17, BlackBrush, CurrentX + Convert.ToInt32(g.MeasureString(sPayee2 & ": ", f17B).Width), CurrentY)
                CurrentY = CurrentY + Convert.ToInt32(f19B.GetHeight(g)) + 20

                If Not String.IsNullOrEmpty(LegalDocument) Then
                    rect = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f20.GetHeight(g)))
                    fpr.Alignment = StringAlignment.Near
                    fpr.LineAlignment = StringAlignment.Near
                    g.DrawString("Pay To: ", f17B, BlackBrush, rect, fpr)
                    g.DrawString(LegalDocument, f17, BlackBrush, CurrentX + Convert.ToInt32(g.MeasureString("Pay To: ", f17B).Width), CurrentY)
                    CurrentY = CurrentY + Convert.ToInt32(f19B.GetHeight(g)) + 20
                End If

                rect = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f19B.GetHeight(g)))
                fpr.Alignment = StringAlignment.Center
                fpr.LineAlignment = StringAlignment.Center
                g.DrawString(sAmount, f19B, BlackBrush, rect, fpr)
                CurrentY = CurrentY + Convert.ToInt32(f19B.GetHeight(g)) + 20

                rect = New Rectangle(CurrentX, CurrentY, InvoiceWidth, Convert.ToInt32(f17.GetHeight(g)))
                fpr.Alignment = StringAlignment.Center
                fpr.LineAlignment = StringAlignment.Center
                g.DrawString(Tafaqet, f17, BlackBrush, rect, fpr)
                CurrentY = CurrentY + Convert.ToInt32(f17.GetHeight(g)) + 35

                ' The purpose label fills its own measured width at the left. The description
                ' wraps in the width that remains, so with width 727 and a label 120 wide it wraps
                ' within 607.
                Dim labelText As String = "Purpose of: "
                Dim labelFont As Font = f17B
                Dim dataFont As Font = f17

                ' Calculate the width of the label
                Dim labelWidth As Single = g.MeasureString(labelText, labelFont).Width

                ' Define the rectangle for the data
                Dim dataRectWidth As Integer = InvoiceWidth
                Dim dataRect As New RectangleF(CurrentX, CurrentY, dataRectWidth, Single.MaxValue)

                ' With the right-to-left flag, Near alignment places both the label and the
                ' description against the right edge of their rectangles.
                Dim stringFormat As New StringFormat(StringFormatFlags.DirectionRightToLeft)
                stringFormat.Alignment = StringAlignment.Near
                stringFormat.LineAlignment = StringAlignment.Near

                ' Draw the label
                g.DrawString(labelText, labelFont, BlackBrush, New RectangleF(CurrentX, CurrentY, labelWidth, labelFont.GetHeight(g)), stringFormat)

                ' Measure the height of the data text
                Dim measuredSize As SizeF = g.MeasureString(Desc, dataFont, CInt(dataRectWidth - labelWidth), stringFormat)

                ' Draw the data
                Dim dataRectangle As New RectangleF(CurrentX + labelWidth, CurrentY, dataRectWidth - labelWidth, measuredSize.Height)
                g.DrawString(Desc, dataFont, BlackBrush, dataRectangle, stringFormat)

                ' Measure the height of the data text after it's drawn
                Dim dataHeight As Single = g.MeasureString(Desc, dataFont, New SizeF(dataRectangle.Width, Single.MaxValue), stringFormat).Height

                ' Calculate the new vertical position by adding the maximum height
                Dim maxHeight As Single = Math.Max(labelFont.GetHeight(g), dataHeight)
                ' The cursor moves down by whichever is taller, the label line or the wrapped
                ' description, so a one-line description still clears the label.
                CurrentY += CInt(maxHeight)
            End If

        Catch ex As Exception
            Throw ex
        Finally
            fTitle.Dispose()
            f14.Dispose()
            f17.Dispose()
            f17B.Dispose()
            f18.Dispose()
            f18B.Dispose()
            f19B.Dispose()
            f20.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Arabic grid. Columns are placed from the last to the first, going right, so column 0 ends up
    ''' rightmost. The table is centred on the page using the visible widths of row 0. It prints
    ''' rows from mRow until it runs out of room, and then sets HasMorePages and newpage so
    ''' PrintPage continues on a new page.
    ''' </summary>
    Private Sub setGrid(g As Graphics, e As PrintPageEventArgs)
        Try
            Dim fpr As New StringFormat(StringFormatFlags.LineLimit)
            fpr.LineAlignment = StringAlignment.Center
            fpr.Alignment = StringAlignment.Center
            fpr.Trimming = StringTrimming.EllipsisCharacter


            ' Calculate the starting Y position.
            Dim top As Integer = CurrentY + 10

            ' Draw the header row. 
            Dim cell As DataGridViewCell
            Dim rows As DataGridViewRow
            Dim rect As Rectangle
            Dim right As Integer
            Dim rowHeight As Integer = 0
            Dim GridWidth As Integer = 0
            ' For visible widths of 160, 100, 100 and 180, GridWidth is 540. With width 727 and
            ' left 50, the first cell starts at 50 + 93.5, which rounds to 144.
            For colNum As Integer = DGVPayCheq.Rows(0).Cells.Count - 1 To 0 Step -1
                cell = DGVPayCheq.Rows(0).Cells(colNum)
                If cell.Visible Then GridWidth += cell.Size.Width
            Next

            ' The header cells take their sizes from the row about to be printed, and the fit test
            ' below uses that row's height.
            rows = DGVPayCheq.Rows(mRow)
            right = CurrentX + ((InvoiceWidth - GridWidth) / 2)

            ' When the header and the first row do not fit below the details, the grid starts on
            ' the next page.
            If newpage = False AndAlso top + 2 * rows.Height + If(iLine = 1, CentimeterToPixel(1.0), 0) > e.MarginBounds.Bottom Then
                ' mRow is left unchanged, so the next page draws the header and starts from this
                ' same row. On that page newpage is True, so this test is skipped and the header
                ' always prints.
                e.HasMorePages = True
                newpage = True
                Exit Sub
            End If

            For colNum As Integer = rows.Cells.Count - 1 To 0 Step -1
                cell = rows.Cells(colNum)

                ' If the column is visible, display the next header.
                If cell.Visible Then
                    rect = New Rectangle(right, top, cell.Size.Width,
                        cell.Size.Height)
                    e.Graphics.FillRectangle(Brushes.LightGray, rect)
                    e.Graphics.DrawRectangle(Pens.Black, rect)
                    fpr.Alignment = StringAlignment.Center
                    e.Graphics.DrawString(DGVPayCheq.Columns(cell.ColumnIndex).HeaderText, DGVPayCheq.Font, Brushes.Black, rect, fpr)
                    right += rect.Width
                    rowHeight = Math.Max(rowHeight, rect.Height)
                End If
            Next
            top += rowHeight
            ' Cleared once the header is drawn. If every row then fits, PrintPage prints the
            ' footer on this page.
            newpage = False
            ' Enumerate the item rows.
            For itemNum As Integer = mRow To DGVPayCheq.RowCount - 1
                ' Stop when reach the new row.
                If DGVPayCheq.Rows(itemNum).IsNewRow Then
                    Exit For
                End If
                rows = DGVPayCheq.Rows(itemNum)
                ' Print the cells in the row.
                right = e.MarginBounds.Left
                rowHeight = 0
                right = CurrentX + ((InvoiceWidth - GridWidth) / 2)
                For colNum As Integer = rows.Cells.Count - 1 To 0 Step -1
                    Dim rowCell As DataGridViewCell = rows.Cells(colNum)
                    If rowCell.Visible Then
                        rect = New Rectangle(right, top, rowCell.Size.Width,
                            rowCell.Size.Height)
                        e.Graphics.DrawRectangle(Pens.Black, rect)
                        ' Far in this left-to-right format right-aligns cell text. The 1-unit left
                        ' shift below keeps the text just off the right border.
                        fpr.Alignment = StringAlignment.Far

                        rect.Offset(-1, 0)
                        e.Graphics.DrawString(rowCell.FormattedValue.ToString,
                            DGVPayCheq.Font, Brushes.Black, rect, fpr)


                        right += rect.Width
                        rowHeight = Math.Max(rowHeight, rect.Height)
                    End If
                Next
                top += rowHeight

                ' Move to next row
                mRow = itemNum + 1

                ' Test if we've reached bottom margin

                If iLine = 1 Then
                    ' top already includes the row just drawn, and adding rowHeight again allows
                    ' for one more row of the same height, plus a centimetre for the rule. A break
                    ' happens only when rows remain.
                    If top + rowHeight + CentimeterToPixel(1.0) > e.MarginBounds.Bottom AndAlso
                                                                mRow <= DGVPayCheq.RowCount - 1 Then
                        e.HasMorePages = True
                        newpage = True
                        Exit Sub
                    End If
                Else
                    If top + rowHeight > e.MarginBounds.Bottom AndAlso
                                                                mRow <= DGVPayCheq.RowCount - 1 Then
                        e.HasMorePages = True
                        newpage = True
                        Exit Sub
                    End If
                End If
            Next
            ' Leaves 20 units between the end of the table and the footer.
            CurrentY = top + 20
        Catch ex As Exception
            ' Errors are logged instead of raised, so the rest of the page, including the footer,
            ' still prints.
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' English grid, with the same pagination as setGrid. The differences are that columns are
    ''' placed left to right in index order and cell text is centred.
    ''' </summary>
    Private Sub setGridEN(g As Graphics, e As PrintPageEventArgs)
        Try
            Dim fpr As New StringFormat(StringFormatFlags.LineLimit)
            fpr.LineAlignment = StringAlignment.Center
            fpr.Alignment = StringAlignment.Center
            fpr.Trimming = StringTrimming.EllipsisCharacter


            ' Calculate the starting Y position.
            Dim top As Integer = CurrentY + 10

            Dim cell As DataGridViewCell
            Dim rows As DataGridViewRow
            Dim rect As Rectangle
            Dim right As Integer
            Dim rowHeight As Integer = 0
            Dim GridWidth As Integer = 0
            For colNum As Integer = DGVPayCheq.Rows(0).Cells.Count - 1 To 0 Step -1
                cell = DGVPayCheq.Rows(0).Cells(colNum)
                If cell.Visible Then GridWidth += cell.Size.Width
            Next

            rows = DGVPayCheq.Rows(mRow)
            right = CurrentX + ((InvoiceWidth - GridWidth) / 2)

            ' Same start test as setGrid: the header and the first row, plus a centimetre when the
            ' rule is on, must fit above the bottom margin.
            If newpage = False AndAlso top + 2 * rows.Height + If(iLine = 1, CentimeterToPixel(1.0), 0) > e.MarginBounds.Bottom Then
                e.HasMorePages = True
                newpage = True
                Exit Sub
            End If

            For colNum As Integer = 0 To rows.Cells.Count - 1
                cell = rows.Cells(colNum)

                ' If the column is visible, display the next header.
                If cell.Visible Then
                    rect = New Rectangle(right, top, cell.Size.Width,
                        cell.Size.Height)
                    e.Graphics.FillRectangle(Brushes.LightGray, rect)
                    e.Graphics.DrawRectangle(Pens.Black, rect)
                    fpr.Alignment = StringAlignment.Center
                    e.Graphics.DrawString(DGVPayCheq.Columns(cell.ColumnIndex).HeaderText, DGVPayCheq.Font, Brushes.Black, rect, fpr)
                    right += rect.Width
                    rowHeight = Math.Max(rowHeight, rect.Height)
                End If
            Next
            top += rowHeight
            newpage = False
            ' Enumerate the item rows.
            For itemNum As Integer = mRow To DGVPayCheq.RowCount - 1
                ' Stop when reach the new row.
                If DGVPayCheq.Rows(itemNum).IsNewRow Then
                    Exit For
                End If
                rows = DGVPayCheq.Rows(itemNum)
                ' Print the cells in the row.

                right = e.MarginBounds.Left
                rowHeight = 0
                right = CurrentX + ((InvoiceWidth - GridWidth) / 2)
                Dim ColsVisible = 0
                For colNum As Integer = 0 To rows.Cells.Count - 1
                    Dim rowCell As DataGridViewCell = rows.Cells(colNum)
                    If rowCell.Visible Then
                        rect = New Rectangle(right, top, rowCell.Size.Width, rowCell.Size.Height)
                        e.Graphics.DrawRectangle(Pens.Black, rect)

                        fpr.Alignment = StringAlignment.Center

                        rect.Offset(-1, 0)
                        ' Centred text in the shifted rectangle; the border was drawn before the
                        ' 1-unit shift.
                        e.Graphics.DrawString(rowCell.FormattedValue.ToString(), DGVPayCheq.Font, Brushes.Black, rect, fpr)


                        right += rect.Width
                        rowHeight = Math.Max(rowHeight, rect.Height)
                        ColsVisible += 1
                    End If
                Next
                top += rowHeight

                ' Move to next row
                mRow = itemNum + 1

                ' Test if we've reached bottom margin
                If iLine = 1 Then
                    If top + rowHeight + CentimeterToPixel(1.0) > e.MarginBounds.Bottom AndAlso
                                                                mRow <= DGVPayCheq.RowCount - 1 Then
                        e.HasMorePages = True
                        newpage = True
                        Exit Sub
                    End If
                Else
                    If top + rowHeight > e.MarginBounds.Bottom AndAlso
                                                                mRow <= DGVPayCheq.RowCount - 1 Then
                        e.HasMorePages = True
                        newpage = True
                        Exit Sub
                    End If
                End If
            Next
            ' The footer continues 20 units below the table.
            CurrentY = top + 20
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub


    ''' <summary>
    ''' Reads the single footer row and draws up to four lines, starting at iSpaceFooter plus 3
    ''' below wherever the body or grid left CurrentY. As in SetHead, txt1 is held in Footer2 and
    ''' drawn first, and txt4 in Footer1 is drawn last. Without exactly one row, nothing is drawn
    ''' and the cursor does not move.
    ''' </summary>
    Private Sub SetFotter(ByVal g As Graphics, iSpaceFooter As Integer)
        Dim AlignFooter1 As Integer
        Dim Footer1 As String = ""
        Dim Footer2 As String = ""
        Dim Footer3 As String = ""
        Dim Footer4 As String = ""

        Dim Foot1Height, Foot2Height, Foot3Height, Foot4Height As Integer
        Dim Foot1Font, Foot2Font, Foot3Font, Foot4Font As Font
        Dim Foot1Width As Integer
        Dim Foot2Width As Integer
        Dim Foot3Width As Integer
        Dim Foot4Width As Integer

        Try
            Dim dtFooter As New DataTable
            If bReceivable Then
                dtFooter = objMain.GetReceiptVoucherFooter
            Else
                dtFooter = objMain.GetPaymentVoucherFooter
            End If

            If dtFooter.Rows.Count = 1 Then

                ' Font specs are parsed as in SetHead: comma or semicolon separated, family first
                ' and size second, with "pt" removed. Empty text keeps Arial 17, which still sets
                ' the line's height.
                Footer2 = dtFooter.Rows(0).Item("txt1")
                Foot1Font = New Font("Arial", 17)
                If Not Footer2 = "" Then
                    Dim arrFoot1fontproperty() As String
                    Dim strtypfoot1 As String = dtFooter.Rows(0).Item("txtFont1")
                    If strtypfoot1.Contains(",") Then
                        arrFoot1fontproperty = strtypfoot1.Split(",")
                    Else
                        arrFoot1fontproperty = strtypfoot1.Split(";")
                    End If
                    Foot1Font = New Font(arrFoot1fontproperty(0), CSng(arrFoot1fontproperty(1).Replace("pt", "")))
                    Foot1Width = Convert.ToInt32(g.MeasureString(Footer2, Foot1Font).Width)
                End If
                Foot1Height = Convert.ToInt32(Foot1Font.GetHeight(g))

                Footer3 = dtFooter.Rows(0).Item("txt2")
                Foot2Font = New Font("Arial", 17)
                If Not Footer3 = "" Then
                    Dim arrFoot2fontproperty() As String
                    Dim strtypfoot2 As String = dtFooter.Rows(0).Item("txtFont2")
                    If strtypfoot2.Contains(",") Then
                        arrFoot2fontproperty = strtypfoot2.Split(",")
                    Else
                        arrFoot2fontproperty = strtypfoot2.Split(";")
                    End If
                    Foot2Font = New Font(arrFoot2fontproperty(0), CSng(arrFoot2fontproperty(1).Replace("pt", "")))
                    Foot2Width = Convert.ToInt32(g.MeasureString(Footer3, Foot2Font).Width)
                End If
                Foot2Height = Convert.ToInt32(Foot2Font.GetHeight(g))

                Footer4 = dtFooter.Rows(0).Item("txt3")
                Foot3Font = New Font("Arial", 17)
                If Not Footer4 = "" Then
                    Dim arrFoot3fontproperty() As String
                    Dim strtyfoot3 As String = dtFooter.Rows(0).Item("txtFont3")
                    If strtyfoot3.Contains(",") Then
                        arrFoot3fontproperty = strtyfoot3.Split(",")
                    Else
                        arrFoot3fontproperty = strtyfoot3.Split(";")
                    End If
                    Foot3Font = New Font(arrFoot3fontproperty(0), CSng(arrFoot3fontproperty(1).Replace("pt", "")))
                    Foot3Width = Convert.ToInt32(g.MeasureString(Footer4, Foot3Font).Width)
                End If
                Foot3Height = Convert.ToInt32(Foot3Font.GetHeight(g))

                Footer1 = dtFooter.Rows(0).Item("txt4")
                Foot4Font = New Font("Arial", 17)
                If Not Footer1 = "" Then
                    Dim arrFoot4fontproperty() As String
                    Dim strtyfoot4 As String = dtFooter.Rows(0).Item("txtFont4")
                    If strtyfoot4.Contains(",") Then
                        arrFoot4fontproperty = strtyfoot4.Split(",")
                    Else
                        arrFoot4fontproperty = strtyfoot4.Split(";")
                    End If
                    Foot4Font = New Font(arrFoot4fontproperty(0), CSng(arrFoot4fontproperty(1).Replace("pt", "")))
                    Foot4Width = Convert.ToInt32(g.MeasureString(Footer1, Foot4Font).Width)
                End If
                Foot4Height = Convert.ToInt32(Foot4Font.GetHeight(g))

                AlignFooter1 = dtFooter.Rows(0).Item("txtAlign1")

                CurrentX = leftMargin
                Dim ImgHeught As Integer = 0
                Dim fpr As New StringFormat
                Dim xpos(3) As Integer
                xpos(0) = CurrentX + (InvoiceWidth - Foot1Width)
                xpos(1) = CurrentX + (InvoiceWidth - Foot2Width)
                xpos(2) = CurrentX + (InvoiceWidth - Foot3Width)
                xpos(3) = CurrentX + (InvoiceWidth - Foot4Width)

                ' Only txtAlign1 is read, and its alignment applies to every footer line. Values
                ' 1, 0 and 2 map to Near, Far and Center.
                Select Case AlignFooter1
                    Case 1
                        fpr.Alignment = StringAlignment.Near
                        fpr.LineAlignment = StringAlignment.Near
                    Case 0
                        fpr.Alignment = StringAlignment.Far
                        fpr.LineAlignment = StringAlignment.Far
                    Case 2
                        fpr.Alignment = StringAlignment.Center
                        fpr.LineAlignment = StringAlignment.Center
                End Select

                Dim height As Integer = 3
                ' The first footer line starts below the body or grid, plus the configured footer
                ' spacing and a 3-unit gap.
                CurrentY = CurrentY + iSpaceFooter + height

                If Footer2 <> "" Then
                    Dim rect As New Rectangle(CurrentX, CurrentY, InvoiceWidth, Foot1Height)
                    g.DrawString(Footer2, Foot1Font, BlackBrush, rect, fpr)
                End If
                CurrentY = CurrentY + Foot1Height + height

                If Footer3 <> "" Then
                    Dim rect As New Rectangle(CurrentX, CurrentY, InvoiceWidth, Foot2Height)
                    g.DrawString(Footer3, Foot2Font, BlackBrush, rect, fpr)
                End If
                CurrentY = CurrentY + Foot2Height + height

                If Footer4 <> "" Then
                    Dim rect As New Rectangle(CurrentX, CurrentY, InvoiceWidth, Foot3Height)
                    g.DrawString(Footer4, Foot3Font, BlackBrush, rect, fpr)
                End If
                CurrentY = CurrentY + Foot3Height + height

                ' The last line does not advance CurrentY. SetCompanyInfo then repositions the
                ' cursor from the bottom margin.
                If Footer1 <> "" Then
                    Dim rect As New Rectangle(CurrentX, CurrentY, InvoiceWidth, Foot4Height)
                    g.DrawString(Footer1, Foot4Font, BlackBrush, rect, fpr)
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Draws the company info text centred across the page width, near the bottom margin. PrintPage
    ''' calls it only with non-empty text. The font spec is parsed like the header specs, and Arial
    ''' 10 is used when the text is empty.
    ''' </summary>
    Private Sub SetCompanyInfo(ByVal g As Graphics, CompanyInfo As String, CompanyInfoFont As String)
        Dim CompanyInfoHeight As Integer
        Dim cInfo As String = ""
        Dim CompanyInfoWidth As Integer
        Dim InfoFont As Font

        Try
            cInfo = CompanyInfo
            InfoFont = New Font("Arial", 10)
            If Not cInfo = "" Then
                Dim arrinfofontproperty() As String
                Dim strtyp = CompanyInfoFont
                If strtyp.Contains(",") Then
                    arrinfofontproperty = strtyp.Split(",")
                Else
                    arrinfofontproperty = strtyp.Split(";")
                End If
                InfoFont = New Font(arrinfofontproperty(0), CSng(arrinfofontproperty(1).Replace("pt", "")))
                CompanyInfoWidth = Convert.ToInt32(g.MeasureString(cInfo, InfoFont).Width)
            End If
            ' The height of the text's rectangle is the text's measured height in the chosen font.
            CompanyInfoHeight = Convert.ToInt32(g.MeasureString(cInfo, InfoFont).Height)

            CurrentX = leftMargin
            Dim ImgHeught As Integer = 0
            Dim fpr As New StringFormat
            Dim xCompanyInfo As Integer = CurrentX + (InvoiceWidth - CompanyInfoWidth)


            fpr.Alignment = StringAlignment.Center
            fpr.LineAlignment = StringAlignment.Center

            Dim height As Integer = 6
            ' Placed absolutely, 6 units below the rule position at bottomMargin - 20. With Bottom
            ' 1119, the rule is at 1099 and this text starts at 1105, reaching into the bottom
            ' margin.
            CurrentY = bottomMargin - 20 + height

            If cInfo <> "" Then
                Dim rect As New Rectangle(CurrentX, CurrentY, InvoiceWidth, CompanyInfoHeight)
                g.DrawString(cInfo, InfoFont, BlackBrush, rect, fpr)

            End If
            CurrentY = CurrentY + CompanyInfoHeight + height

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
