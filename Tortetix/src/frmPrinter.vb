' Prints a cheque, or picks the printer for a batch, by drawing each configured bank field as text
' onto a PrintDocument page measured in millimetres. Before calling StartForm, a caller fills the
' public fields: the amount, dates and names, dt1 with the cheque size, dtbankfield with the field
' layout, PBCheque with an image, and bReceivable and Bankid. StartForm then shows the form
' modally and returns the printer name chosen in the combo box. Load reads the saved margins,
' paper name and orientation and prepares PrintDocument1. btnPrint marks the cheque printed and
' starts the print run, which ends with EndPrint closing the form. PrintPage asks
' SetFieldPrperties for each field's text and then draws it, and payment and receivable modes read
' parallel settings from Module1 and objMain.
Imports System.Globalization
Imports System.Drawing.Printing

Partial Public Class frmPrinter
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Cheque number shown in lblChqNo when the form loads in single mode.
    ''' </summary>
    Public chqno As Long
    ''' <summary>
    ''' Its Image must be set before printing: PrintPage reads Image.Height and Image.Width, and if
    ''' Image is Nothing the exception is logged and nothing is drawn. Its Location is the origin
    ''' that SetFieldPrperties adds field offsets to when placing the on-screen labels.
    ''' </summary>
    Public PBCheque As New PictureBox
    ''' <summary>
    ''' PrintPage reads the cheque size from the "width" and "height" columns of row 0, so the table
    ''' needs at least one row.
    ''' </summary>
    Public dt1 As New DataTable
    ''' <summary>
    ''' One row per field to print, holding Fieldname, bankrecid, Linespacing, dimensions, font
    ''' size, weight, alignment and DateSeparated. PrintPage walks the rows in order.
    ''' </summary>
    Public dtbankfield As New DataTable


    ''' <summary>
    ''' Record id passed to the printed-status update in btnPrint, using the receivable or payment
    ''' update according to bReceivable.
    ''' </summary>
    Public id As Long
    ''' <summary>
    ''' Set by StartForm. When True, the form only chooses a printer: btnPrint closes the form
    ''' without printing, and Load hides the preview button.
    ''' </summary>
    Dim bMulti As Boolean
    ''' <summary>
    ''' Number shown in lblChqNo in multi mode instead of chqno.
    ''' </summary>
    Dim iCheckNo As Long
    ''' <summary>
    ''' Chooses between payment and receivable settings all through the form. It must be set before
    ''' the form loads, because Load reads it.
    ''' </summary>
    Public bReceivable As Boolean = False
    ''' <summary>
    ''' Offsets for the underline marks. Each positive value is scaled by 0.244 and rounded, so 100
    ''' gives 24 world units (millimetres). Zero or negative values add nothing.
    ''' </summary>
    Public x1 As Integer
    Public y1 As Integer

    ''' <summary>
    ''' Key used to read and save the special paper settings (margins, paper name, orientation).
    ''' </summary>
    Public Bankid As Integer

    ''' <summary>
    ''' Taken from the payment flag when the form is built. Load replaces it with the receivable
    ''' flag when bReceivable is True.
    ''' </summary>
    Private bPrintSpecialLocal As Boolean = Module1.bPrintSpecial

    ''' <summary>
    ''' Margins in the hundredths of an inch that Margins uses. Load fills them from the settings
    ''' row and the page setup dialog can replace them.
    ''' </summary>
    Private iLeft As Integer = 0
    Private iTop As Integer = 0
    Private iBottom As Integer = 0
    Private iRight As Integer = 0
    ''' <summary>
    ''' Paper name to look up among the printer's paper sizes. An empty name means the size with
    ''' RawKind 9 is used.
    ''' </summary>
    Private sPaperSize As String = ""
    ''' <summary>
    ''' Stays True when the settings row has DBNull in Landscape. A stored 0 makes it False and any
    ''' other value makes it True.
    ''' </summary>
    Private Landscape As Boolean = True

    ''' <summary>
    ''' ShowDialog blocks until the form closes, either in btnPrint (multi mode) or in EndPrint
    ''' after a print run. The combo text at that moment is returned, so a multi-print caller gets
    ''' the printer to use for the batch.
    ''' </summary>
    Public Function StartForm(_bMulti As Boolean, _iCheckNo As Integer) As String
        Try
            bMulti = _bMulti
            iCheckNo = _iCheckNo
            Me.ShowDialog()
            Return cboInstalledPrinters.Text
        Catch ex As Exception
            ' Rethrows to the caller. The stack trace is reset to this point.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Builds the page setup from stored settings before the form appears. If the settings cannot
    ''' be read or are incomplete, the exception is logged and the form still shows with whatever
    ''' had been set up to that point.
    ''' </summary>
    Private Sub frmPrinter_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Must run before any page settings are chosen, since bPrintSpecialLocal decides
            ' between the zero-margin default page and the stored special page below.
            If bReceivable = True Then
                bPrintSpecialLocal = Module1.bPrintSpecialReceivable
            End If
            Dim dt As New DataTable
            ' Settings stored for this bank take priority. If there are none, the general payment
            ' or receivable settings are used. In either case row 0 must exist and carry Left,
            ' Top, Bottom and Right.
            dt = objMain.GetPrintSpecialPaperSettings(Bankid)

            If dt.Rows.Count = 0 Then
                If bReceivable = False Then
                    dt = objMain.GetPaymentSettings
                Else
                    dt = objMain.GetReceivableSettings
                End If
            End If

            ' These go straight into Margins later, so they are taken as hundredths of an inch.
            iLeft = dt.Rows(0)("Left")
            iTop = dt.Rows(0)("Top")
            iBottom = dt.Rows(0)("Bottom")
            iRight = dt.Rows(0)("Right")


            If Not IsDBNull(dt.Rows(0)("PaperSize")) Then sPaperSize = dt.Rows(0)("PaperSize")
            If Not IsDBNull(dt.Rows(0)("Landscape")) Then
                If dt.Rows(0)("Landscape") = 0 Then
                    Landscape = False
                Else
                    Landscape = True
                End If
            End If

            ' In multi mode this is replaced by iCheckNo further down.
            lblChqNo.Text = chqno
            cboInstalledPrinters.Items.Clear()
            ' The combo box lists every installed printer and then selects the system default,
            ' which a new PrintDocument reports as its PrinterName.
            If System.Drawing.Printing.PrinterSettings.InstalledPrinters.Count > 0 Then
                Dim sPrn As String
                For Each sPrn In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                    cboInstalledPrinters.Items.Add(sPrn)
                Next
                Dim Pd As New System.Drawing.Printing.PrintDocument()
                cboInstalledPrinters.Text = Pd.PrinterSettings.PrinterName()
            End If

            ' A printer remembered from an earlier print or preview in this session overrides the
            ' system default.
            If Not String.IsNullOrEmpty(sPrinterName) Then
                cboInstalledPrinters.Text = sPrinterName
            End If

            ' Ordinary mode prints with zero margins on the size whose RawKind is 9. If the
            ' printer lists no such size, FirstOrDefault gives Nothing.
            If bPrintSpecialLocal = False Then


                Dim mg As New Margins(0, 0, 0, 0)

                PrintDocument1.DefaultPageSettings.Margins = mg

                PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes().Cast(Of System.Drawing.Printing.PaperSize).Where(Function(s) s.RawKind = 9).FirstOrDefault

            End If

            ' Special mode shows the page setup button and applies the stored paper name, margins
            ' and orientation.
            If bPrintSpecialLocal = True Then
                Dim ps As PaperKind
                ps = New PaperKind
                btnPageSettings.Visible = True

                ps = PaperKind.A4

                ' Paper sizes are looked up on the printer PrintDocument1 targets at this point,
                ' not on the one chosen in the combo box. The loop stops i9 at the size with the
                ' stored name, which is used itself, as a custom form has no kind of its own. If
                ' no size has that name, A4 is kept.
                If Not sPaperSize = "" Then


                    Dim i9 As Integer
                    For i9 = 0 To PrintDocument1.PrinterSettings.PaperSizes.Count - 1
                        If PrintDocument1.PrinterSettings.PaperSizes.Item(i9).PaperName = sPaperSize Then
                            Exit For
                        End If
                    Next

                    ' i9 ends below Count only when the loop exits early on a name match.
                    ' Otherwise it equals Count, and the first size whose RawKind equals
                    ' PaperKind.A4 is used.
                    PrintDocument1.DefaultPageSettings.PaperSize = If(i9 < PrintDocument1.PrinterSettings.PaperSizes.Count, PrintDocument1.PrinterSettings.PaperSizes.Item(i9), PrintDocument1.PrinterSettings.PaperSizes().Cast(Of System.Drawing.Printing.PaperSize).Where(Function(s) s.RawKind = ps).FirstOrDefault)
                Else
                    PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes().Cast(Of System.Drawing.Printing.PaperSize).Where(Function(s) s.RawKind = 9).FirstOrDefault
                End If

                Dim mg As New Margins(iLeft, iRight, iTop, iBottom)

                PrintDocument1.DefaultPageSettings.Margins = mg

                If Landscape = True Then
                    PrintDocument1.DefaultPageSettings.Landscape = Landscape
                Else
                    PrintDocument1.DefaultPageSettings.Landscape = Landscape
                End If


            Else
                btnPageSettings.Visible = False
            End If

            ' Multi mode hides the preview and changes the caption to the batch wording. lblChqNo
            ' then shows iCheckNo rather than chqno.
            If bMulti = True Then
                btnprintpreview.Visible = False

                Label1.Text = "طباعة جماعية"
                Label2.Text = "Multi print"
                lblChqNo.Text = iCheckNo
            End If


        Catch ex As Exception
            ' Errors are logged with a timestamp, message and stack trace, and are not rethrown,
            ' so the form opens even when the settings failed to load.
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & _
                       vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub
    ''' <summary>
    ''' In multi mode nothing is printed here. Closing the form lets StartForm return the selected
    ''' printer to the caller.
    ''' </summary>
    Private Sub btnPrint_Click(sender As System.Object, e As System.EventArgs) Handles btnPrint.Click
        If bMulti = True Then
            Me.Close()
        Else
            ' Both paper modes print on the printer chosen in the combo box.
            PrintDocument1.PrinterSettings.PrinterName = cboInstalledPrinters.Text
            ' Ordinary mode sets the zero-margin, RawKind 9 page again, now on the newly selected
            ' printer, since paper sizes depend on the printer.
            If bPrintSpecialLocal = False Then

                Dim mg As New Margins(0, 0, 0, 0)

                PrintDocument1.DefaultPageSettings.Margins = mg

                PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes().Cast(Of System.Drawing.Printing.PaperSize).Where(Function(s) s.RawKind = 9).FirstOrDefault

                PrintDocument1.DefaultPageSettings.Landscape = Landscape

            End If

            ' The printed status is written and the printer saved before Print is called. These
            ' updates stay in place even if printing later fails.
            If bReceivable = False Then
                objMain.updateChequePrintedStatus(id)
            Else
                objMain.updateReceivableChequePrintedStatus(id)
            End If

            objMain.UpdatePaymentSettingsPrinter(cboInstalledPrinters.Text)
            ' Remembered so the next form in this session preselects the same printer in Load.
            sPrinterName = cboInstalledPrinters.Text
            PrintDocument1.Print()
        End If


    End Sub
    ''' <summary>
    ''' Holds the PrintAction of the current print run, copied from the event arguments in
    ''' BeginPrint.
    ''' </summary>
    Dim currentPrintAction As PrintAction = PrintAction.PrintToFile
    ''' <summary>
    ''' Runs at the start of each print run, before any page. OriginAtMargins puts graphics point
    ''' (0,0) at the top-left margin corner, so in special mode a cheque at (0,0) sits at the stored
    ''' margins.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(sender As System.Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        currentPrintAction = e.PrintAction
        PrintDocument1.OriginAtMargins = True

        PrintDocument1.DefaultPageSettings.Landscape = Landscape

    End Sub
    ''' <summary>
    ''' Closing when the print run ends also ends the ShowDialog call in StartForm.
    ''' </summary>
    Private Sub PrintDocument1_EndPrint(sender As System.Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        Me.Close()

    End Sub
    ''' <summary>
    ''' Draws one page: each row of dtbankfield is drawn as a text string inside a rectangle placed
    ''' relative to chequerect. Any exception, including a missing image or an empty dt1, is logged
    ''' and ends the page with only the fields drawn so far.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim Brsh As SolidBrush

            If bReceivable = False Then
                Brsh = New SolidBrush(Color.FromName(Module1.sFontNameColor))
            Else
                Brsh = New SolidBrush(Color.FromName(Module1.sFontNameColorReceivable))
            End If

            Dim p As New Pen(Brsh, 0.35277778)


            Dim G As Graphics = e.Graphics

            ' From here on, every coordinate and size given to G is in millimetres. Pen width is
            ' also applied in page units, so 0.35277778 is one point (25.4 / 72 mm).
            ' Millimetres as world units, with fonts in world units: the same as PageUnit Millimeter,
            ' but Mono places and sizes text right only on points scaled to mm for a printer, and on
            ' pixels scaled to mm for a preview.
            If TypeOf PrintDocument1.PrintController Is PreviewPrintController Then
                G.PageUnit = GraphicsUnit.Pixel
                G.ScaleTransform(G.DpiX / 25.4F, G.DpiY / 25.4F)
            Else
                G.PageUnit = GraphicsUnit.Point
                G.ScaleTransform(72 / 25.4F, 72 / 25.4F)
            End If
            ' Retrieve the Margin Bounds.
            Dim marginBounds As RectangleF = e.MarginBounds
            ' Get the Printable Area.
            Dim printableArea As RectangleF = e.PageSettings.PrintableArea


            ' OriginAtMargins is set to True in BeginPrint, so during printing the margin bounds
            ' decide the width. The printable area is used only when that flag is off, with its
            ' sides swapped for landscape.
            Dim pageWidth As Integer = Math.Floor(If(PrintDocument1.OriginAtMargins, marginBounds.Width, If(e.PageSettings.Landscape, CDbl(printableArea.Height), CDbl(printableArea.Width))))

            ' If the Paper is landscape, then reverse the variables.
            Dim pageHeight As Integer = Math.Floor(If(PrintDocument1.OriginAtMargins, marginBounds.Height, If(e.PageSettings.Landscape, CDbl(printableArea.Width), CDbl(printableArea.Height))))
            ' Twice the image height and twice the image width, used for the centring values that
            ' follow.
            Dim iWidth As Single = PBCheque.Image.Height + PBCheque.Image.Height
            Dim iHeight As Single = PBCheque.Image.Width + PBCheque.Image.Width
            Dim nLeft As Integer = (pageHeight - iWidth) / 2
            Dim nRight As Single = marginBounds.Y + ((marginBounds.Height - iWidth) / 2)
            Dim Right As Single = e.PageBounds.Width - iHeight

            Dim mLeft As Integer = (pageWidth - iHeight)
            Dim ActualWidth As Integer = Math.Floor(If(PrintDocument1.OriginAtMargins, marginBounds.Width, If(e.PageSettings.Landscape, printableArea.Height, printableArea.Width)))
            Dim ActualHeight As Integer = Math.Floor(If(PrintDocument1.OriginAtMargins, marginBounds.Height, If(e.PageSettings.Landscape, printableArea.Width, printableArea.Height)))

            ' Cheque size in world units (millimetres), taken from row 0 of dt1.
            Dim iCWidth As Integer = dt1.Rows(0)("width")

            Dim iCHeight As Integer = dt1.Rows(0)("height")

            ' The divisor in the vertical placement of chequerect. It is 2 by default and 1 when
            ' the print-right option for the current mode is on.
            Dim dblRightCheques As Integer = 2

            If bReceivable = False Then
                If bPrintRight = True Then
                    dblRightCheques = 1
                End If
            Else
                If bPrintRightReceivable = True Then
                    dblRightCheques = 1
                End If
            End If

            ' Worked example with a cheque of width 180 and height 80. X = Round(307.6 - 180) =
            ' 128. With the divisor 2, Y = Round((33.2 + 200 - 80) / 2) = Round(76.6) = 77. With
            ' the divisor 1, Y = Round(136.6) = 137.
            Dim chequerect As New Drawing.Rectangle(Math.Round(307.6 - iCWidth), Math.Round(((16.6 * dblRightCheques) + 200 - (iCHeight)) / dblRightCheques), iCWidth, iCHeight)
            ' Special mode places the cheque at the margin origin. The reverse options below are
            ' checked afterwards, so when they are on they still replace this with X = 0 and the
            ' computed Y.
            If bPrintSpecialLocal = True Then
                chequerect = New Drawing.Rectangle(0, 0, iCWidth, iCHeight)
            End If

            ' The reverse option for the current mode moves the cheque to X = 0 and keeps the same
            ' vertical formula.
            If bReceivable = False Then
                If bReverseBeginPrint = True Then
                    chequerect = New Drawing.Rectangle(0, Math.Round(((16.6 * dblRightCheques) + 200 - (iCHeight)) / dblRightCheques), iCWidth, iCHeight)
                End If
            Else
                If bReverseBeginPrintReceivable = True Then
                    chequerect = New Drawing.Rectangle(0, Math.Round(((16.6 * dblRightCheques) + 200 - (iCHeight)) / dblRightCheques), iCWidth, iCHeight)
                End If

            End If


            ' Start from the payment settings and switch every one of them to its receivable
            ' counterpart when bReceivable is set. They are then passed to SetFieldPrperties for
            ' each field.
            Dim bAlignDate As Boolean = Module1.bAlignDate
            Dim bHindiNumber As Boolean = Module1.bHindiNumber
            Dim sSymbol As String = Module1.sSymbol
            Dim bShowDateIntermittently As Boolean = Module1.bShowDateIntermittently
            Dim sFontName As String = Module1.sFontName
            Dim DateSeparator As String = Module1.DateSeparator


            If bReceivable = True Then
                bAlignDate = Module1.bAlignDateReceivable
                bHindiNumber = Module1.bHindiNumberReceivable
                sSymbol = Module1.sSymbolReceivable
                bShowDateIntermittently = Module1.bShowDateIntermittentlyReceivable
                sFontName = Module1.sFontNameReceivable
                DateSeparator = Module1.DateSeparatorReceivable
            End If


            Dim rectSpecial As New Rectangle(chequerect.X + 2, chequerect.Y + 2, 26, 7)

            For Each row As DataRow In dtbankfield.Rows
                Dim strString As String = ""
                ' The spacing is read from the dtbankfield row before that row may be replaced
                ' below. Only txtSpotting uses it, as leading spaces.
                Dim sSpace As String = Space(Val(row("Linespacing")))
                Dim iSplitLength As Integer
                Dim dt1field As New DataTable
                ' When the bank has its own record for this field, that row replaces the loop row
                ' for the rest of this iteration. Its dimensions, font and DateSeparated flag are
                ' used from then on.
                dt1field = objMain.Getbankrecfield(row("Fieldname"), row("bankrecid"))
                If dt1field.Rows.Count > 0 Then
                    row = dt1field.Rows(0)
                End If

                ' Returns the field's text in strString. It also sizes Label3, Labelb,
                ' txtFullamount2 and txttemp, and sets txttemp.TextAlign, so it must run before
                ' the rectangle and alignment below read those controls.
                SetFieldPrperties(row, strString, sSpace, bAlignDate, bHindiNumber, sSymbol, bShowDateIntermittently, sFontName, DateSeparator)

                Dim rectCurrent As Rectangle

                Dim fieldFormat As StringFormat
                fieldFormat = New StringFormat()


                ' Positions are the row's dimensions times 10, added to the cheque corner. Widths
                ' come from the row, except for the full amount, which uses txtFullamount2's width
                ' as it may have grown to fit the text. Heights come from the control measured for
                ' that field.
                If row("Fieldname") = "txtSpotting" Then
                    rectCurrent = New Rectangle(chequerect.X + (row("horizontaldimension") * 10), chequerect.Y + (row("Verticaldimension") * 10), Math.Round(PixelToCentimeter(row("width")) * 10), Math.Round((PixelToCentimeter((Label3.Height))) * 10))
                ElseIf row("Fieldname") = "txtBeneficiaryName" Then
                    rectCurrent = New Rectangle(chequerect.X + (row("horizontaldimension") * 10), chequerect.Y + (row("Verticaldimension") * 10), Math.Round(PixelToCentimeter(row("width")) * 10), Math.Round((PixelToCentimeter(Labelb.Height)) * 10))

                ElseIf row("Fieldname") = "txtFullamount" Then
                    rectCurrent = New Rectangle(chequerect.X + (row("horizontaldimension") * 10), chequerect.Y + (row("Verticaldimension") * 10), Math.Round(PixelToCentimeter(txtFullamount2.Width) * 10), Math.Round((PixelToCentimeter(txtFullamount2.Height)) * 10))
                Else
                    rectCurrent = New Rectangle(chequerect.X + (row("horizontaldimension") * 10), chequerect.Y + (row("Verticaldimension") * 10), Math.Round(PixelToCentimeter(row("width")) * 10), Math.Round((PixelToCentimeter(txttemp.Height)) * 10))
                End If

                ' For Arabic text containing "(", right-to-left layout is used and near and far
                ' are swapped, so Left maps to Far. In every branch the vertical alignment follows
                ' the horizontal one, so Right also places the text at the bottom of the
                ' rectangle.
                If language = "ar-JO" Then
                    If strString.Contains("(") Then
                        fieldFormat = New StringFormat(StringFormatFlags.DirectionRightToLeft)
                        Select Case txttemp.TextAlign
                            Case HorizontalAlignment.Left
                                fieldFormat.Alignment = StringAlignment.Far
                                fieldFormat.LineAlignment = StringAlignment.Far
                            Case HorizontalAlignment.Right
                                fieldFormat.Alignment = StringAlignment.Near
                                fieldFormat.LineAlignment = StringAlignment.Near
                            Case HorizontalAlignment.Center
                                fieldFormat.Alignment = StringAlignment.Center
                                fieldFormat.LineAlignment = StringAlignment.Center
                        End Select
                    Else
                        Select Case txttemp.TextAlign
                            Case HorizontalAlignment.Left
                                fieldFormat.Alignment = StringAlignment.Near
                                fieldFormat.LineAlignment = StringAlignment.Near
                            Case HorizontalAlignment.Right
                                fieldFormat.Alignment = StringAlignment.Far
                                fieldFormat.LineAlignment = StringAlignment.Far
                            Case HorizontalAlignment.Center
                                fieldFormat.Alignment = StringAlignment.Center
                                fieldFormat.LineAlignment = StringAlignment.Center
                        End Select
                    End If

                Else
                    Select Case txttemp.TextAlign
                        Case HorizontalAlignment.Left
                            fieldFormat.Alignment = StringAlignment.Near
                            fieldFormat.LineAlignment = StringAlignment.Near
                        Case HorizontalAlignment.Right
                            fieldFormat.Alignment = StringAlignment.Far
                            fieldFormat.LineAlignment = StringAlignment.Far
                        Case HorizontalAlignment.Center
                            fieldFormat.Alignment = StringAlignment.Center
                            fieldFormat.LineAlignment = StringAlignment.Center
                    End Select
                End If


                ' Draws two diagonal strokes at the cheque corner, spanning 19 and 25 units. The
                ' field's own text is still drawn afterwards, like any other field.
                If row("Fieldname") = "txtUnderlinecheck" Then
                    If CkBUnderline.Checked = True Then


                        Dim x11 As Integer = 0
                        Dim y11 As Integer = 0

                        If x1 > 0 Then
                            x11 = Math.Round(x1 * 0.244)

                        End If

                        If y1 > 0 Then
                            y11 = Math.Round(y1 * 0.244)

                        End If


                        ' Each stroke runs from the left edge at height 19 (or 25) up to the top
                        ' edge at 19 (or 25) across, both shifted by the underline offsets.
                        e.Graphics.DrawLine(p, (chequerect.X + x11), (chequerect.Y + 19 + y11), (chequerect.X + 19 + x11), (chequerect.Y + y11))
                        e.Graphics.DrawLine(p, (chequerect.X + x11), (chequerect.Y + 25 + y11), (chequerect.X + 25 + x11), (chequerect.Y + y11))
                    End If
                End If


                ' A date drawn with Hindi numerals and DateSeparated = 1 is passed through
                ' ReverseString before it is drawn. All other fields are drawn as returned.
                If row("Fieldname") = "txtdate" Then
                    If bHindiNumber = True Then
                        If Not IsDBNull(row("DateSeparated")) Then
                            If row("DateSeparated") = 1 Then
                                ' The row's font size times 0.26458333 gives the font size in
                                ' world units, so 12 becomes about 3.175 mm. Lineweight is used as
                                ' the font style.
                                G.DrawString(ReverseString(strString), New System.Drawing.Font(sFontName, ((row("fontsize") * 0.26458333)), row("Lineweight"), GraphicsUnit.World), Brsh, rectCurrent, fieldFormat)

                            Else
                                G.DrawString(strString, New System.Drawing.Font(sFontName, ((row("fontsize") * 0.26458333)), row("Lineweight"), GraphicsUnit.World), Brsh, rectCurrent, fieldFormat)
                            End If
                        Else
                            G.DrawString(strString, New System.Drawing.Font(sFontName, ((row("fontsize") * 0.26458333)), row("Lineweight"), GraphicsUnit.World), Brsh, rectCurrent, fieldFormat)
                        End If
                    Else
                        G.DrawString(strString, New System.Drawing.Font(sFontName, ((row("fontsize") * 0.26458333)), row("Lineweight"), GraphicsUnit.World), Brsh, rectCurrent, fieldFormat)
                    End If
                Else
                    G.DrawString(strString, New System.Drawing.Font(sFontName, ((row("fontsize") * 0.26458333)), row("Lineweight"), GraphicsUnit.World), Brsh, rectCurrent, fieldFormat)
                End If
            Next


        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & _
                     vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub
    ''' <summary>
    ''' Returns the height needed for a label's text wrapped to the label's width, plus 15. With no
    ''' argument it measures Label3, which the spotting case relies on after it sets Label3's text
    ''' and width.
    ''' </summary>
    Private Function CalculateHeight(Optional lbl As Label = Nothing) As Single
        If IsNothing(lbl) = True Then
            Dim g As Graphics = Label3.CreateGraphics()
            Dim sz As SizeF = g.MeasureString(Label3.Text, Label3.Font, Label3.Width)
            Dim i As Single = sz.Height + 15
            Return i
        Else
            Dim g As Graphics = lbl.CreateGraphics()
            Dim sz As SizeF = g.MeasureString(lbl.Text, lbl.Font, lbl.Width)
            Dim i As Single = sz.Height + 15
            Return i
        End If
    End Function

    ''' <summary>
    ''' Builds the printed text for one field into str, and places and styles the on-screen copy of
    ''' that field relative to PBCheque. Fields not in the Select leave str as passed in. Any
    ''' exception is rethrown to PrintPage, whose handler logs it.
    ''' </summary>
    Private Sub SetFieldPrperties(dr As DataRow, ByRef str As String, ByVal sSpace As String, ByVal bAlignDateLocal As Boolean, ByVal bHindiNumberLocal As Boolean, ByVal sSymbolLocal As String, ByVal bShowDateIntermittentlyLocal As Boolean, ByVal sFontNameLocal As String, ByVal DateSeparatorLocal As String)
        Try
            Dim p As New Point
            Dim dt1field As New DataTable
            ' Repeats the per-bank lookup PrintPage makes, so a bank-specific row wins even when
            ' the caller passes the general one.
            dt1field = objMain.Getbankrecfield(dr("Fieldname"), dr("bankrecid"))
            If dt1field.Rows.Count > 0 Then
                dr = dt1field.Rows(0)
            End If

            ' Screen position of the field: the picture box location plus the row's dimensions
            ' converted by CentimeterToPixel.
            p.X = PBCheque.Location.X + CentimeterToPixel(dr("horizontaldimension"))
            p.Y = PBCheque.Location.Y + CentimeterToPixel(dr("Verticaldimension"))
            txttemp.Location = p
            Dim faSize As Single = dr("fontsize")
            Select Case dr("Fieldname").ToString()
                Case "txtdate"
                    ' With CkBDate off, the date prints empty. The reordering below is guarded by
                    ' the same flag, so it never splits an empty string.
                    If CkBDate = True Then
                        str = txtdate.Value.ToShortDateString.Replace("/", DateSeparatorLocal)
                    Else
                        str = ""
                    End If


                    If bHindiNumberLocal = True Then
                        str = TranslateNumerals(str)
                    End If
                    txtdate2.Width = dr("width")
                    txtdate2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtdate2.TextAlign = dr("Alignment")
                    If CkBDate = True Then
                        If bAlignDateLocal = True Then
                            ' Swaps the first and third parts around the separator, so a-b-c
                            ' becomes c-b-a. The text must split into at least three parts.
                            str = str.Split(DateSeparatorLocal)(2) & DateSeparatorLocal & str.Split(DateSeparatorLocal)(1) & DateSeparatorLocal & str.Split(DateSeparatorLocal)(0)
                        End If
                    End If

                    Dim bDateSeparated As Boolean = False

                    If Not IsDBNull(dr("DateSeparated")) Then
                        If dr("DateSeparated") = 1 Then
                            bDateSeparated = True
                        End If
                    End If
                    ' As on the screen: with bShowDateIntermittently, for iBBankID 287 or for a
                    ' DateSeparated field, separators are removed and two spaces go before each
                    ' character, so ab-cd becomes "  a  b  c  d".
                    If bShowDateIntermittentlyLocal OrElse iBBankID = 287 OrElse bDateSeparated Then

                        str = str.Replace(DateSeparatorLocal, "")
                        Dim str2 As String = ""
                        For i As Integer = 0 To str.Length - 1
                            str2 = str2 & "  " & str(i)
                        Next
                        str = str2
                    End If

                    ' Unlike the due date, txtdate2 receives the text after reordering and
                    ' spacing.
                    txtdate2.Text = str
                    txtdate2.Location = p
                Case "txtPlace"
                    ' Place, beneficiary, statement, signature and account number come from plain
                    ' string fields the caller sets.
                    str = txtPlace
                    txtPlace2.Text = str
                    txtPlace2.Width = dr("width")
                    txtPlace2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtPlace2.TextAlign = dr("Alignment")
                    txtPlace2.Location = p

                Case "txtBeneficiaryName"

                    str = txtBeneficiaryName
                    Labelb.Width = dr("width")
                    Dim fontsizeset As Single = dr("fontsize")
                    Labelb.Font = New Font(sFontNameLocal, faSize, dr("Lineweight"), GraphicsUnit.Pixel)
                    ' Both the numeric codes and the ContentAlignment values are accepted. txttemp
                    ' gets the matching horizontal alignment that PrintPage uses for its
                    ' StringFormat. Any other value leaves both alignments as they were.
                    If dr("Alignment") = 16 Or dr("Alignment") = ContentAlignment.TopLeft Then
                        Labelb.TextAlign = ContentAlignment.TopLeft
                        txttemp.TextAlign = HorizontalAlignment.Left
                    ElseIf dr("Alignment") = 64 Or dr("Alignment") = ContentAlignment.TopRight Then
                        Labelb.TextAlign = ContentAlignment.TopRight
                        txttemp.TextAlign = HorizontalAlignment.Right
                    ElseIf dr("Alignment") = 32 Or dr("Alignment") = ContentAlignment.TopCenter Then
                        Labelb.TextAlign = ContentAlignment.TopCenter
                        txttemp.TextAlign = HorizontalAlignment.Center
                    End If

                    p.X = PBCheque.Location.X + CentimeterToPixel(dr("horizontaldimension"))
                    p.Y = PBCheque.Location.Y + CentimeterToPixel(dr("Verticaldimension"))
                    Labelb.Location = p
                    Labelb.Width = dr("width")
                    Labelb.Text = str
                    Dim w, h As Integer
                    w = dr("width")
                    ' The label height becomes the measured height of its wrapped text, and
                    ' PrintPage uses it as the field's rectangle height.
                    h = CalculateHeight(Labelb)
                    Dim newSize As New Size(w, h)
                    Labelb.Size = newSize
                    txtBeneficiaryName2.Text = str
                    txtBeneficiaryName2.Width = dr("width")
                    txtBeneficiaryName2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtBeneficiaryName2.TextAlign = Labelb.TextAlign
                    txtBeneficiaryName2.Size = newSize
                    txtBeneficiaryName2.Location = p
                Case "txtFullamount"
                    str = txtAmount.Text
                    If bReceivable = False Then
                        If bAutoComp = True Then
                            If Not String.IsNullOrEmpty(str) Then
                                ' With auto-complete on, the amount is given as many decimal
                                ' places as sDigit has characters. For example, with sDigit "000",
                                ' 1234.5 becomes 1234.500 in the current culture.
                                str = String.Format("{0:###0." & sDigit & "}", CDbl(str))
                            End If
                        End If
                    Else
                        If bAutoCompReceivable = True Then
                            If Not String.IsNullOrEmpty(str) Then
                                str = String.Format("{0:###0." & sDigit & "}", CDbl(str))
                            End If
                        End If
                    End If


                    Dim bThousandCommaLocal As Boolean = bThousandComma
                    If bReceivable = True Then
                        bThousandCommaLocal = bThousandCommaReceivable
                    End If

                    If bThousandCommaLocal = True Then
                        If Not String.IsNullOrEmpty(str) Then
                            ' The fraction is split off with the culture's decimal separator. In a
                            ' culture using . and , an all-zero fraction is kept: 1234.000 becomes
                            ' 1,234.000. A non-zero fraction is dropped by rounding the whole
                            ' value: 1234.567 becomes 1,235.
                            If (CheckValInt(str) = True) Then
                                Dim strSplit() As String = str.Split(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                                If strSplit.Length > 1 Then
                                    If Not IsNothing(strSplit(1)) Then
                                        If strSplit(1) <> "" Then
                                            If CInt(strSplit(1)) = 0 Then
                                                str = String.Format("{0:#,##0}", CDbl(str)) & System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator & strSplit(1)
                                            Else
                                                str = String.Format("{0:#,##0}", CDbl(str))
                                            End If
                                        Else
                                            str = String.Format("{0:#,##0}", CDbl(str))
                                        End If
                                    Else
                                        str = String.Format("{0:#,##0}", CDbl(str))
                                    End If
                                Else
                                    str = String.Format("{0:#,##0}", CDbl(str))
                                End If
                            Else
                                ' For fr-FR, either "." or "," in the text is taken as the decimal
                                ' point, with "." checked first. Only the integer part is grouped,
                                ' and an all-zero fraction is appended again.
                                If language = "fr-FR" Then
                                    Dim culture As New CultureInfo("fr-FR")
                                    Dim strSeparator As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
                                    If str.Contains(".") = True Then
                                        strSeparator = "."
                                    ElseIf str.Contains(",") = True Then
                                        strSeparator = ","
                                    End If
                                    Dim strSplit() As String = str.Split(strSeparator)
                                    If strSplit.Length > 1 Then
                                        If Not IsNothing(strSplit(1)) Then
                                            If strSplit(1) <> "" Then
                                                If CInt(strSplit(1)) = 0 Then
                                                    str = String.Format("{0:#,##0}", CDbl(strSplit(0))) & strSeparator & strSplit(1)
                                                Else
                                                    str = String.Format("{0:#,##0}", CDbl(strSplit(0)))
                                                End If
                                            Else
                                                str = String.Format("{0:#,##0}", CDbl(strSplit(0)))
                                            End If
                                        Else
                                            str = String.Format("{0:#,##0}", CDbl(strSplit(0)))
                                        End If
                                    Else
                                        str = String.Format("{0:#,##0}", CDbl(strSplit(0)))
                                    End If
                                Else
                                    ' In other languages, the whole value is grouped and given
                                    ' sDigit's decimal places in the current culture.
                                    str = String.Format("{0:#,##0." & sDigit & "}", CDbl(str))
                                End If


                            End If
                        End If
                    End If

                    ' After any numeral translation, the symbol goes on both sides, so "#" and
                    ' 1,234 give #1,234#. An empty amount gets no symbols.
                    If String.IsNullOrEmpty(str) = False Then
                        If bHindiNumberLocal = True Then
                            str = TranslateNumerals(str)
                        End If
                        str = sSymbolLocal & str & sSymbolLocal
                    End If

                    txtFullamount2.Text = str
                    txtFullamount2.Width = dr("width")
                    txtFullamount2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtFullamount2.TextAlign = dr("Alignment")
                    Dim lbl As Graphics
                    lbl = txtFullamount2.CreateGraphics()
                    Dim sz As SizeF
                    sz = lbl.MeasureString(str, txtFullamount2.Font)
                    ' The label widens to the measured text plus 7 when the text is wider than the
                    ' row's width. PrintPage uses this width for the rectangle, so a long amount
                    ' is not clipped.
                    If sz.Width > txtFullamount2.Width Then
                        txtFullamount2.Width = sz.Width + 7
                    Else
                        txtFullamount2.Width = dr("width")
                    End If
                    txtFullamount2.Location = p
                Case "cmbcurrency"
                    str = cmbcurrency.SelectedValue
                    txtCurrency2.Text = str
                    txtCurrency2.Width = dr("width")
                    txtCurrency2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtCurrency2.TextAlign = dr("Alignment")
                    txtCurrency2.Location = p
                Case "txtCurrency"
                    Dim dtcurr As New DataTable
                    ' The abbreviation comes from row 0 of the currency lookup for the selected
                    ' value, so that lookup must return a row.
                    dtcurr = objTools.Getcurrencybyid(cmbcurrency.SelectedValue)
                    str = dtcurr.Rows(0)("abbreviation")
                    txtCurrency2.Text = str
                    txtCurrency2.Width = dr("width")
                    txtCurrency2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtCurrency2.TextAlign = dr("Alignment")
                    txtCurrency2.Location = p
                    txtCurrency2.Visible = True
                Case "txtCheckstatement"
                    ' When description printing is on for the current mode, str keeps the value
                    ' passed in, which is empty from PrintPage.
                    If bReceivable = False Then
                        If bDescPrint = False Then
                            str = txtCheckstatement
                            txtCheckstatement2.Text = str
                            txtCheckstatement2.Width = dr("width")
                            txtCheckstatement2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                            txtCheckstatement2.TextAlign = dr("Alignment")
                            txtCheckstatement2.Location = p
                        End If
                    Else
                        If bDescPrintReceivable = False Then
                            str = txtCheckstatement
                            txtCheckstatement2.Text = str
                            txtCheckstatement2.Width = dr("width")
                            txtCheckstatement2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                            txtCheckstatement2.TextAlign = dr("Alignment")
                            txtCheckstatement2.Location = p
                        End If

                    End If

                Case "txtUnderlinecheck"
                    str = txtUnderlinecheck.Text
                    txtUnderlinecheck2.Text = str
                    txtUnderlinecheck2.Width = dr("width")
                    txtUnderlinecheck2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtUnderlinecheck2.TextAlign = dr("Alignment")
                    txtUnderlinecheck2.Location = p
                Case "txtsignaturename"
                    str = txtsignaturename
                    txtsignaturename2.Text = str
                    txtsignaturename2.Width = dr("width")
                    txtsignaturename2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtsignaturename2.TextAlign = dr("Alignment")
                    txtsignaturename2.Location = p
                Case "txtduedate"
                    ' As for txtdate, the short date follows the current culture and every "/"
                    ' becomes DateSeparatorLocal. txtduedate2 receives it before the reordering
                    ' and spacing below, which change only str.
                    str = txtduedate.Value.ToShortDateString.Replace("/", DateSeparatorLocal)
                    txtduedate2.Text = str

                    txtduedate2.Width = dr("width")
                    txtduedate2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtduedate2.TextAlign = dr("Alignment")

                    ' Reorders a-b-c to c-b-a. There is no CkBDate guard here, so the due date
                    ' text must always split into at least three parts.
                    If bAlignDateLocal = True Then

                        str = str.Split(DateSeparatorLocal)(2) & DateSeparatorLocal & str.Split(DateSeparatorLocal)(1) & DateSeparatorLocal & str.Split(DateSeparatorLocal)(0)
                    End If

                    Dim bDateSeparated As Boolean = False

                    If Not IsDBNull(dr("DateSeparated")) Then
                        If dr("DateSeparated") = 1 Then
                            bDateSeparated = True
                        End If
                    End If

                    ' Same spacing rule as for txtdate: the separators are removed and two spaces
                    ' go before each remaining character.
                    If bShowDateIntermittentlyLocal OrElse iBBankID = 287 OrElse bDateSeparated Then
                        str = str.Replace(DateSeparatorLocal, "")
                        Dim str2 As String = ""
                        For i As Integer = 0 To str.Length - 1
                            str2 = str2 & "  " & str(i)
                        Next
                        str = str2
                    End If

                    txtduedate2.Location = p

                Case "txtAccountNo"
                    ' An empty account number leaves str as passed in.
                    If String.IsNullOrEmpty(txtAccountNo) = False Then
                        str = txtAccountNo
                    End If
                    txtAccountNo2.Text = str
                    txtAccountNo2.Width = dr("width")
                    txtAccountNo2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtAccountNo2.TextAlign = dr("Alignment")
                    txtAccountNo2.Location = p
                Case "txtCorrectamount"
                    If Not String.IsNullOrEmpty(txtAmount.Text) Then
                        ' An amount ending in "." has every dot removed before conversion, and its
                        ' absolute value is taken. Otherwise "." becomes the culture's decimal
                        ' separator and the value is floored, so 1234.56 gives 1234.
                        If txtAmount.Text.EndsWith(".") Then
                            Dim str2 As String = txtAmount.Text
                            Dim strcorr As String = str2.Replace(".", "")
                            str = Math.Abs(CLng(strcorr))
                        Else
                            str = Math.Floor(CDbl(txtAmount.Text.Replace(".", System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)))
                        End If
                    End If

                    If bReceivable = False Then
                        If bThousandComma = True Then
                            If Not String.IsNullOrEmpty(str) Then
                                ' Grouping converts through CInt, which limits the amount to the
                                ' Int32 range. 1234 becomes 1,234 in a culture using commas.
                                str = String.Format("{0:#,##0}", CInt(str))
                            End If
                        End If
                    Else
                        If bThousandCommaReceivable = True Then
                            If Not String.IsNullOrEmpty(str) Then
                                str = String.Format("{0:#,##0}", CInt(str))
                            End If
                        End If
                    End If


                    If String.IsNullOrEmpty(str) = False Then
                        If bHindiNumberLocal = True Then
                            str = TranslateNumerals(str)
                        End If
                        str = sSymbolLocal & str & sSymbolLocal
                    End If
                    txtCorrectamount2.Text = str
                    txtCorrectamount2.Width = dr("width")
                    txtCorrectamount2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtCorrectamount2.TextAlign = dr("Alignment")
                    txtCorrectamount2.Location = p
                Case "txtFractionalamount"

                    ' Gives only the fractional digits, padded to sDigit's length. For example,
                    ' with sDigit "000", 12.5 formats to 12.500 and gives 500. An amount ending in
                    ' "." is read without its dots, so its fraction is all zeros.
                    If String.IsNullOrEmpty(txtAmount.Text) = True Then
                        str = ""
                    Else
                        Dim str2 As String = ""
                        Dim strcorr As String = ""
                        Dim i As String()
                        If txtAmount.Text.EndsWith(".") Then
                            str2 = txtAmount.Text
                            strcorr = str2.Replace(".", "")
                            i = FormatNumber(CDbl(strcorr), sDigit.Length).Split(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                        Else
                            i = FormatNumber(CDbl(txtAmount.Text.Replace(".", System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)), sDigit.Length).Split(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                        End If

                        ' When the formatted number does not split into exactly two parts, for
                        ' example when sDigit is empty so no decimals are produced, sDigit itself
                        ' is used.
                        If i.Length = 2 Then
                            str = i(1).ToString.PadLeft(sDigit.Length, "0")
                        Else
                            str = sDigit
                        End If
                    End If

                    If bHindiNumberLocal = True Then
                        str = TranslateNumerals(str)
                    End If
                    txtFractionalamount2.Text = str
                    txtFractionalamount2.Width = dr("width")
                    txtFractionalamount2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtFractionalamount2.TextAlign = dr("Alignment")
                    txtFractionalamount2.Location = p
                Case "txtSpotting"
                    ' The amount-in-words text is only built when there is an amount. Otherwise
                    ' str stays empty and Label3 keeps its earlier text and size.
                    If Not String.IsNullOrEmpty(txtAmount.Text) Then
                        Dim str2 As String
                        If txtAmount.Text.EndsWith(".") Then
                            str2 = txtAmount.Text.Replace(".", "")
                        Else
                            str2 = txtAmount.Text
                        End If

                        ' The language picks the wording routine. Any language other than ar-JO or
                        ' en-GB parses the amount with en-US rules, so "." must be its decimal
                        ' point.
                        If language = "ar-JO" Then
                            str = ZALRETRA(CDbl(str2), cmbcurrency.SelectedValue, True, bReceivable)
                        ElseIf language = "en-GB" Then
                            str = ZALRETRAEnglish(CDbl(str2), cmbcurrency.SelectedValue, True, bReceivable)
                        Else
                            Dim currs As String = str2
                            Dim num As Double = [Double].Parse(currs, New System.Globalization.CultureInfo("en-US"))
                            str = ZALRETRAFrance(num, cmbcurrency.SelectedValue, True, bReceivable)
                        End If

                        If String.IsNullOrEmpty(Symboltafqeet) = False Then
                            str = Symboltafqeet & str & Symboltafqeet
                        End If
                        Label3.Width = dr("width")

                        Dim fontsizeset As Single = dr("fontsize")

                        Label3.Font = New Font(sFontNameLocal, faSize, dr("Lineweight"), GraphicsUnit.Pixel)
                        If dr("Alignment") = 16 Or dr("Alignment") = ContentAlignment.TopLeft Then
                            Label3.TextAlign = ContentAlignment.TopLeft
                            txttemp.TextAlign = HorizontalAlignment.Left
                        ElseIf dr("Alignment") = 64 Or dr("Alignment") = ContentAlignment.TopRight Then
                            Label3.TextAlign = ContentAlignment.TopRight
                            txttemp.TextAlign = HorizontalAlignment.Right
                        ElseIf dr("Alignment") = 32 Or dr("Alignment") = ContentAlignment.TopCenter Then
                            Label3.TextAlign = ContentAlignment.TopCenter
                            txttemp.TextAlign = HorizontalAlignment.Center
                        End If

                        p.X = PBCheque.Location.X + CentimeterToPixel(dr("horizontaldimension"))
                        p.Y = PBCheque.Location.Y + CentimeterToPixel(dr("Verticaldimension"))
                        Label3.Location = p

                        Label3.Width = dr("width")
                        Dim w, h As Integer
                        w = dr("width")
                        ' Leading spaces from Linespacing are added before Label3 is measured, so
                        ' the measured height includes them.
                        str = sSpace & str
                        Label3.Text = str
                        h = CalculateHeight()


                        Dim newSize As New Size(w, h)


                        Label3.Size = newSize

                        txtSpotting2.Text = str
                        txtSpotting2.Width = dr("width")
                        txtSpotting2.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                        txtSpotting2.TextAlign = dr("Alignment")
                        txtSpotting2.Size = newSize
                        txtSpotting2.Location = p
                    End If
            End Select

            ' txttemp carries each field's width, font and alignment to PrintPage. Beneficiary and
            ' spotting skip this alignment mapping because their cases have already set it. Codes
            ' other than 0/16, 1/64 and 2/32 keep the previous field's alignment.
            txttemp.Width = dr("width")
            txttemp.Font = New Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
            If dr("Fieldname").ToString() <> "txtBeneficiaryName" And dr("Fieldname").ToString <> "txtSpotting" Then
                If dr("Alignment") = 0 Or dr("Alignment") = 16 Then
                    txttemp.TextAlign = HorizontalAlignment.Left
                ElseIf dr("Alignment") = 1 Or dr("Alignment") = 64 Then
                    txttemp.TextAlign = HorizontalAlignment.Right
                ElseIf dr("Alignment") = 2 Or dr("Alignment") = 32 Then
                    txttemp.TextAlign = HorizontalAlignment.Center
                End If
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Applies the same zero-margin, RawKind 9 page as btnPrint in ordinary mode, and saves and
    ''' remembers the chosen printer. It does not set PrintDocument1's PrinterName.
    ''' </summary>
    Private Sub btnprintpreview_Click(sender As System.Object, e As System.EventArgs) Handles btnprintpreview.Click
        If bPrintSpecialLocal = False Then
            Dim mg As New Margins(0, 0, 0, 0)
            PrintDocument1.DefaultPageSettings.Margins = mg
            PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes().Cast(Of System.Drawing.Printing.PaperSize).Where(Function(s) s.RawKind = 9).FirstOrDefault

        End If

        objMain.UpdatePaymentSettingsPrinter(cboInstalledPrinters.Text)
        sPrinterName = cboInstalledPrinters.Text

        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized

        ' Mono's preview leaves its own controller on the document; putting the printing one back
        ' lets btnPrint print after a preview.
        Dim printController As PrintController = PrintDocument1.PrintController
        PrintPreviewDialog1.ShowDialog()
        PrintDocument1.PrintController = printController

    End Sub

    ''' <summary>
    ''' Opens the page setup for special paper. If the user confirms, the margins, paper name and
    ''' orientation are saved for Bankid and applied to PrintDocument1.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles btnPageSettings.Click
        Dim ps As New PaperKind()
        PageSetupDialog1.Document = PrintDocument1

        PageSetupDialog1.Document.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes().Cast(Of System.Drawing.Printing.PaperSize).Where(Function(s) s.RawKind = 9).FirstOrDefault

        Dim mg As New Margins(0, 0, 0, 0)
        If bPrintSpecialLocal = True Then
            ' The stored margins are divided by 3.937 and multiplied by 10 for the dialog. For
            ' example, 100 becomes about 254.
            mg = New Margins((iLeft / 3.937) * 10, (iRight / 3.937) * 10, (iTop / 3.937) * 10, (iBottom / 3.937) * 10)
        End If

        PageSetupDialog1.Document.DefaultPageSettings.Margins = mg
        PageSetupDialog1.Document.DefaultPageSettings.Color = False
        PageSetupDialog1.Document.DefaultPageSettings.Landscape = Landscape
        PageSetupDialog1.PrinterSettings.PrinterName = cboInstalledPrinters.Text

        ' Select only the passed in pagesize
        ' you can get the index for a specific paper size
        ps = PaperKind.A4

        Dim i2 As Integer
        ' The stored paper name is turned into its Kind, and the first size with that RawKind is
        ' then shown. If no name matches, the kind stays A4.
        For i2 = 0 To PrintDocument1.PrinterSettings.PaperSizes.Count - 1
            If PrintDocument1.PrinterSettings.PaperSizes.Item(i2).PaperName = sPaperSize Then
                ps = PrintDocument1.PrinterSettings.PaperSizes.Item(i2).Kind
                Exit For
            End If
        Next

        If Not sPaperSize = "" Then
            PageSetupDialog1.Document.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes().Cast(Of System.Drawing.Printing.PaperSize).Where(Function(s) s.RawKind = ps).FirstOrDefault
        Else
            PageSetupDialog1.Document.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes().Cast(Of System.Drawing.Printing.PaperSize).Where(Function(s) s.RawKind = 9).FirstOrDefault
        End If

        If PageSetupDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' The values returned by the dialog replace the form's margins and orientation, are
            ' saved with landscape as 1 or 0, and become the new paper name.
            iLeft = PageSetupDialog1.Document.DefaultPageSettings.Margins.Left
            iTop = PageSetupDialog1.Document.DefaultPageSettings.Margins.Top
            iBottom = PageSetupDialog1.Document.DefaultPageSettings.Margins.Bottom
            iRight = PageSetupDialog1.Document.DefaultPageSettings.Margins.Right
            Landscape = PageSetupDialog1.Document.DefaultPageSettings.Landscape
            Dim lp As Integer
            If Landscape = True Then
                lp = 1
            Else
                lp = 0
            End If

            objMain.AddUpdPrintSpecialPaperSettings(Bankid, iLeft, iTop, iBottom, iRight, PageSetupDialog1.Document.DefaultPageSettings.PaperSize.PaperName.ToString(), lp)

            sPaperSize = PageSetupDialog1.Document.DefaultPageSettings.PaperSize.PaperName

            ps = PaperKind.A4

            If Not sPaperSize = "" Then
                Dim i3 As Integer
                For i3 = 0 To PrintDocument1.PrinterSettings.PaperSizes.Count - 1
                    If PrintDocument1.PrinterSettings.PaperSizes.Item(i3).PaperName = sPaperSize Then
                        ps = PrintDocument1.PrinterSettings.PaperSizes.Item(i3).Kind

                        Exit For
                    End If
                Next

                ' Unlike Load, which uses the matching paper size itself, this uses the first size
                ' whose RawKind equals the matched Kind.
                PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes().Cast(Of System.Drawing.Printing.PaperSize).Where(Function(s) s.RawKind = ps).FirstOrDefault
            Else
                PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes().Cast(Of System.Drawing.Printing.PaperSize).Where(Function(s) s.RawKind = 9).FirstOrDefault
            End If

            mg = New Margins(iLeft, iRight, iTop, iBottom)
            PrintDocument1.DefaultPageSettings.Margins = mg

            If Landscape = True Then
                PrintDocument1.DefaultPageSettings.Landscape = Landscape
            Else

                PrintDocument1.DefaultPageSettings.Landscape = Landscape
            End If


        Else
            ' Cancelling replaces the document with a new one that has default settings. Because
            ' the field is declared with Handles, assigning it moves the event handlers to the new
            ' document.
            PrintDocument1 = New System.Drawing.Printing.PrintDocument
        End If


    End Sub

    ''' <summary>
    ''' Holds the current field's width, font and alignment for PrintPage. Its Height sets the
    ''' rectangle height of every field except spotting, beneficiary and full amount.
    ''' </summary>
    Public txttemp As New TextBox
#Region "Multi Checks Printing"


    ''' <summary>
    ''' The inputs the caller fills before printing. Each field has a matching "2" label that
    ''' SetFieldPrperties fills with the text and places on the cheque preview.
    ''' </summary>
    Public txtdate As New DateTimePicker
    Public txtdate2 As New Label
    Public txtPlace As String
    Public txtPlace2 As New Label
    Public txtBeneficiaryName As String
    Public txtBeneficiaryName2 As New Label
    Public txtAmount As New TextBox
    Public txtFullamount2 As New Label
    Public txtCurrency2 As New Label
    Public txtCheckstatement As String
    Public txtCheckstatement2 As New Label
    Public txtUnderlinecheck As New ComboBox
    Public txtUnderlinecheck2 As New Label
    Public txtsignaturename As String
    Public txtsignaturename2 As New Label
    Public txtduedate As New DateTimePicker
    Public txtduedate2 As New Label
    Public txtAccountNo As String
    Public txtAccountNo2 As New Label
    Public txtCorrectamount2 As New Label
    Public txtFractionalamount2 As New Label
    ''' <summary>
    ''' Sized by SetFieldPrperties for the amount in words. Its height becomes that field's print
    ''' rectangle height.
    ''' </summary>
    Public Label3 As New Label
    Public txtSpotting2 As New Label
#End Region

    ''' <summary>
    ''' When checked, the txtUnderlinecheck field also gets the two diagonal strokes.
    ''' </summary>
    Public CkBUnderline As New CheckBox

    Public cmbcurrency As New ComboBox
    Public Labelb As New Label


    ''' <summary>
    ''' Controls whether the issue date is printed. When False, the date field prints empty.
    ''' </summary>
    Public CkBDate As Boolean

    Private PrintPreviewDialog1 As New PrintPreviewDialog
End Class
