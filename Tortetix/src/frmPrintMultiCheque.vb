' Lists the payment or receivable cheques of a chosen bank in a grid, lets the user tick several,
' and prints each ticked cheque as its own page laid out by that bank's template. Load fills the
' bank list, and the filter radios, search box and bank list all reload the grid through FillDG.
' On print, each ticked row goes through FillData, which loads the cheque into hidden controls and
' the bank's template (image, size and field rows), marks it printed, and calls Print. PrintPage
' then walks the field rows, asks SetFieldPrperties for each field's text and alignment, and draws
' it in millimetres. The bReceivable flag switches every query and option between the payment and
' receivable sets.
Imports System.Globalization

Public Class frmPrintMultiCheque

    Dim bIsForLoad As Boolean = True
    ''' <summary>
    ''' Rows of the cheque list bound to DGVPayCheq; FillDG replaces it on every reload.
    ''' </summary>
    Public dt As New DataTable
    ''' <summary>
    ''' Never shown on screen; FillBankSettings loads the bank's cheque image into it and sizes it,
    ''' and PrintPage reads the image.
    ''' </summary>
    Public PBCheque As New PictureBox
    ''' <summary>
    ''' Set by the caller before the form loads; True selects the receivable queries, status updates
    ''' and print options, False the payment ones.
    ''' </summary>
    Public bReceivable As Boolean = False
    ''' <summary>
    ''' The current bank's cheque-image row with its "image", "width" and "height" columns;
    ''' PrintPage reads width and height from row 0.
    ''' </summary>
    Dim dt1 As New DataTable
    ''' <summary>
    ''' One row per printable field of the current bank; PrintPage draws one field per row.
    ''' </summary>
    Dim dtbankfield As New DataTable
    ''' <summary>
    ''' Holds the action of the last print job, set in BeginPrint.
    ''' </summary>
    Private currentPrintAction As System.Drawing.Printing.PrintAction = System.Drawing.Printing.PrintAction.PrintToFile

    ''' <summary>
    ''' Off-screen controls that carry one cheque from FillData to SetFieldPrperties; txttemp also
    ''' passes the current field's alignment and height on to PrintPage.
    ''' </summary>
    Private txttemp As New TextBox,
        txtdate As New DateTimePicker,
        txtdate2 As New Label,
        txtPlace As New TextBox,
        txtPlace2 As New Label,
        txtBeneficiaryName As New TextBox,
        txtBeneficiaryName2 As New Label,
        Labelb As New Label,
        txtAmount As New TextBox,
        txtFullamount2 As New Label,
        txtCurrency2 As New Label,
        txtCheckstatement As New TextBox,
        txtCheckstatement2 As New Label,
        txtUnderlinecheck As New ComboBox,
        txtUnderlinecheck2 As New Label,
        txtsignaturename As New TextBox,
        txtsignaturename2 As New Label,
        txtduedate As New DateTimePicker,
        txtduedate2 As New Label,
        txtAccountNo As New TextBox,
        txtAccountNo2 As New Label,
        txtCorrectamount2 As New Label,
        txtFractionalamount2 As New Label,
        Label3 As New Label,
        txtSpotting2 As New Label,
        CkBUnderline As New System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Currency id of the cheque being printed, set by FillData and read by the amount-in-words and
    ''' currency fields.
    ''' </summary>
    Private icurrency As Integer
    ' The decimals of the cheque being printed, which FillData sets from its currency; it hides
    ' the shared sDigit, which follows the currency last shown on the entry form.
    Private sDigit As String = "00"
    ''' <summary>
    ''' True when the cheque row has a date; when False the date field prints as an empty string.
    ''' </summary>
    Private CkBDate As Boolean
    ''' <summary>
    ''' Underline offsets that the txtUnderlinecheck field sets, scaled by 0.244 when PrintPage
    ''' draws the two lines.
    ''' </summary>
    Private x1, y1 As Integer

    Public Sub New()

        ' Setting the thread culture before InitializeComponent makes every short date, decimal
        ' separator and CDbl parse in this form follow the chosen language.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Fills the bank list and the grid; any error is written to the log and the form still opens.
    ''' </summary>
    Private Sub frmPaymentCheque_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The bank's display column depends on the language: Arabic for "ar-JO", English for
            ' "en-GB", and French for any other value.
            cmbBank.ValueMember = "id"
            If language = "ar-JO" Then
                cmbBank.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbBank.DisplayMember = "en_name"
            Else
                cmbBank.DisplayMember = "fr_name"
            End If

            Dim dt As New DataTable
            dt = objTools.GetBank(CountryValue, "")
            Dim dr As DataRow
            ' An extra row with id -1 and an empty name goes first, so the list opens with a blank
            ' entry selected.
            dr = dt.NewRow
            dr.Item(0) = -1
            dr.Item(1) = ""
            dt.Rows.InsertAt(dr, 0)
            ' Binding the data source can raise SelectedIndexChanged, which already calls FillDG
            ' before the explicit call below.
            cmbBank.DataSource = dt
            If cmbBank.Items.Count > 0 Then
                cmbBank.SelectedIndex = 0
            End If
            FillDG()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() & ControlChars.NewLine & ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)
        End Try

    End Sub
    ''' <summary>
    ''' Reloads the grid from the filter radios, the trimmed search text and the selected bank;
    ''' errors are rethrown to the caller.
    ''' </summary>
    Private Sub FillDG()
        Try
            If cmbBank.Items.Count = 0 Then Exit Sub
            Dim sFieldType As String
            ' RBAll gives "ALL", RBNotPrinted gives "NotPrinted", and otherwise (RadioButton2)
            ' "Today" is used.
            If RBAll.Checked Then
                sFieldType = "ALL"
            ElseIf RBNotPrinted.Checked Then
                sFieldType = "NotPrinted"
            Else
                sFieldType = "Today"
            End If
            If Not bReceivable Then
                dt = objMain.GetChequesPaymentDaily(sFieldType, txtSearchValue.Text.Trim, cmbBank.SelectedValue)
            Else
                dt = objMain.GetChequesReceivableDaily(sFieldType, txtSearchValue.Text.Trim, cmbBank.SelectedValue)
            End If


            ' Only the designer's columns show, including "checkBoxColumn" and "id", which the
            ' print loop reads by name.
            DGVPayCheq.AutoGenerateColumns = False
            bIsForLoad = False
            DGVPayCheq.DataSource = dt
            ' Selects the first row so the grid opens with a current cell, but this does not tick
            ' its check box.
            If DGVPayCheq.RowCount > 0 Then
                DGVPayCheq.ClearSelection()
                DGVPayCheq.CurrentCell = DGVPayCheq.Rows(0).Cells(0)
                DGVPayCheq.Rows(0).Selected = True
            End If
        Catch EX As Exception
            Throw EX
        End Try
    End Sub
    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ticks every row; EndEdit first commits any check box still being edited so it is not left
    ''' behind.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            DGVPayCheq.EndEdit()
            For Each row As DataGridViewRow In DGVPayCheq.Rows
                ' TryCast yields Nothing if the cell is not a check box cell, and the next line
                ' then throws, which the handler logs.
                Dim Check As DataGridViewCheckBoxCell = TryCast(row.Cells("checkBoxColumn"), DataGridViewCheckBoxCell)
                Check.Value = True
            Next
            ' The count is set to the number of rows, which btnOk uses as the number of cheques to
            ' print.
            lblCount.Text = DGVPayCheq.Rows.Count
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() & ControlChars.NewLine & ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)
        End Try

    End Sub

    ''' <summary>
    ''' Clicking a cell in column 0 flips its tick and moves lblCount up or down by one.
    ''' </summary>
    Private Sub DGVPayCheq_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVPayCheq.CellClick
        Try
            If e.RowIndex >= 0 Then

                If e.ColumnIndex = 0 Then
                    Dim row As DataGridViewRow = DGVPayCheq.Rows(e.RowIndex)
                    Dim Check As DataGridViewCheckBoxCell = TryCast(row.Cells("checkBoxColumn"), DataGridViewCheckBoxCell)
                    ' A cell that was never set compares as not True, so its first click ticks it
                    ' and adds one.
                    If Check.Value = True Then
                        Check.Value = False
                        ' Val reads an empty label as 0, so counting starts from zero after the
                        ' Clear button.
                        lblCount.Text = Val(lblCount.Text) - 1
                    Else
                        Check.Value = True
                        lblCount.Text = Val(lblCount.Text) + 1
                    End If
                End If

            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() & ControlChars.NewLine & ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Recounts the ticked rows from scratch; Convert.ToBoolean turns an unset cell into False.
    ''' </summary>
    Private Sub GetSelectedRow()
        Try
            Dim i As Integer
            For Each row As DataGridViewRow In DGVPayCheq.Rows
                If Convert.ToBoolean(row.Cells(0).Value) Then
                    i += 1

                End If
            Next
            lblCount.Text = i

        Catch Ex As Exception
            Throw Ex
        End Try
    End Sub
    Private Sub DGVPayCheq_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DGVPayCheq.CellFormatting
        Try
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs after each rebind of the grid and refits the row heights.
    ''' </summary>
    Private Sub DGVClientCard_DataBindingComplete(sender As Object, e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVPayCheq.DataBindingComplete

        ReadFontColorOptions()
    End Sub

    ''' <summary>
    ''' Fits the row heights to their content and repaints the grid; errors are rethrown.
    ''' </summary>
    Private Sub ReadFontColorOptions()
        Try
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()
        Catch EX As Exception
            Throw EX
        End Try
    End Sub

    ''' <summary>
    ''' Clears every tick; the empty label then reads as zero in btnOk and in the click handler.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            DGVPayCheq.EndEdit()
            For Each row As DataGridViewRow In DGVPayCheq.Rows
                Dim Check As DataGridViewCheckBoxCell = TryCast(row.Cells("checkBoxColumn"), DataGridViewCheckBoxCell)
                Check.Value = False
            Next
            lblCount.Text = ""
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() & ControlChars.NewLine & ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)
        End Try

    End Sub

    ''' <summary>
    ''' Each keystroke in the search box requeries the grid.
    ''' </summary>
    Private Sub txtSearchValue_TextChanged(sender As Object, e As EventArgs) Handles txtSearchValue.TextChanged
        FillDG()
    End Sub

    ''' <summary>
    ''' Prints only when lblCount is above zero; each ticked row becomes one print job of one page.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Try
            If Val(lblCount.Text) > 0 Then
                Dim tempPrintDocument As New System.Drawing.Printing.PrintDocument()
                Dim margin = New System.Drawing.Printing.Margins(0, 0, 0, 0)
                ' Zero margins together with OriginAtMargins in BeginPrint put the drawing origin
                ' at the corner of the page.
                PrintDocument1.DefaultPageSettings.Margins = margin
                Using objPrint As New frmPrinter
                    objPrint.bReceivable = bReceivable
                    ' The printer is the name that frmPrinter.StartForm returns, given the
                    ' receivable flag and the number of cheques.
                    PrintDocument1.PrinterSettings.PrinterName = objPrint.StartForm(True, CInt(lblCount.Text))
                End Using
                ' Picks the printer's paper size whose RawKind is 9; FirstOrDefault gives Nothing
                ' when the printer lists none.
                PrintDocument1.DefaultPageSettings.PaperSize = PrintDocument1.PrinterSettings.PaperSizes.Cast(Of System.Drawing.Printing.PaperSize).Where(Function(s) s.RawKind = 9).FirstOrDefault
                For Each row As DataGridViewRow In DGVPayCheq.Rows
                    Dim Check As DataGridViewCheckBoxCell = TryCast(row.Cells("checkBoxColumn"), DataGridViewCheckBoxCell)
                    If (Check.Value = True) Then
                        ' FillData must run before Print, since PrintPage draws from the controls
                        ' and tables it fills.
                        FillData(row.Cells("id").Value)

                        If Not bReceivable Then
                            ' The printed status is stored before Print is called, so a row is
                            ' marked even if its print fails afterwards.
                            objMain.updateChequePrintedStatus(row.Cells("id").Value)
                        Else
                            objMain.updateReceivableChequePrintedStatus(row.Cells("id").Value)
                        End If
                        ' Print raises BeginPrint and then PrintPage once; HasMorePages is never
                        ' set, so each cheque is one page.
                        PrintDocument1.Print()

                    End If
                Next
            End If
        Catch EX As Exception
            ' Any exception stops the loop, so the later ticked cheques are neither marked nor
            ' printed.
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & EX.Message & EX.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Loads one cheque by id into the hidden controls and loads its bank template; an empty result
    ''' throws at row 0, and the error reaches btnOk.
    ''' </summary>
    Private Sub FillData(ByVal iID As Integer)
        Try
            Dim dt As New DataTable
            If Not bReceivable Then
                dt = objMain.GetChequesByID(iID)
            Else
                dt = objMain.GetReceivableChequesByID(iID)
            End If

            ' The template is loaded first so dt1 and dtbankfield match this cheque's bank before
            ' anything is drawn.
            FillBankSettings(dt.Rows(0).Item("bankid"))
            ' iBBankID is shared; the date fields in SetFieldPrperties test it.
            iBBankID = dt.Rows(0).Item("bankid")
            ' CheqDate is held as an integer; zero or less means no date.
            If CInt(dt.Rows(0).Item("CheqDate")) > 0 Then
                CkBDate = True
                txtdate.Value = objMain.ConvertIntToDate(dt.Rows(0).Item("CheqDate"))
            Else
                CkBDate = False
            End If
            txtPlace.Text = dt.Rows(0).Item("Place")
            txtBeneficiaryName.Text = dt.Rows(0).Item("BeneficiaryName")
            ' An amount of 0 blanks the field, so every amount field prints empty for it.
            txtAmount.Text = dt.Rows(0).Item("Amount")
            If CInt(txtAmount.Text) = 0 Then
                txtAmount.Text = ""
            End If
            icurrency = dt.Rows(0).Item("currencyid")
            ' A currency with more than 100 parts prints three decimals, as the entry form does.
            sDigit = If(CInt(objTools.Getcurrencybyid(icurrency).Rows(0).Item("parts")) > 100, "000", "00")
            ' The stored flag 1 ticks the underline box; any other value leaves it off.
            If dt.Rows(0).Item("CkBUnderline") = 1 Then
                CkBUnderline.Checked = True
            Else
                CkBUnderline.Checked = False
            End If
            txtUnderlinecheck.Text = dt.Rows(0).Item("Underlinecheck")
            txtCheckstatement.Text = dt.Rows(0).Item("Checkstatement")
            txtsignaturename.Text = dt.Rows(0).Item("signaturename")
            txtduedate.Value = objMain.ConvertIntToDate(dt.Rows(0).Item("duedate"))
            txtAccountNo.Text = dt.Rows(0).Item("AccountNo")
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Loads the bank's cheque image and size from row 0 of Getchequeimage, then its field rows; a
    ''' bank with no image row throws here.
    ''' </summary>
    Private Sub FillBankSettings(ByVal iBankID As Integer)
        Try
            dt1 = New DataTable
            dtbankfield = New DataTable
            dt1 = objTools.Getchequeimage(iBankID)
            ' The "image" column must hold image bytes; FromStream throws on anything else.
            Dim ms As New System.IO.MemoryStream(CType(dt1.Rows(0).Item("image"), Byte()))
            PBCheque.Image = System.Drawing.Image.FromStream(ms)
            ' The stored width and height are divided by 10 before CentimeterToPixel, so they are
            ' held in millimetres; for example 178 becomes 17.8.
            PBCheque.Width = CentimeterToPixel((dt1.Rows(0).Item("width") / 10))
            PBCheque.Height = CentimeterToPixel((dt1.Rows(0).Item("height") / 10))

            dtbankfield = objTools.Getbankrecfield(iBankID)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Records the print action and fixes the page as landscape with its origin at the margins
    ''' before PrintPage runs.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        currentPrintAction = e.PrintAction
        PrintDocument1.OriginAtMargins = True
        PrintDocument1.DefaultPageSettings.Landscape = True
    End Sub

    ''' <summary>
    ''' Measures the label's text wrapped to the label's width and adds 15 pixels; for example text
    ''' two lines of 20 pixels each gives 55. With no label, Label3 is measured.
    ''' </summary>
    Private Function CalculateHeight(Optional lbl As Label = Nothing) As Single
        Dim g As System.Drawing.Graphics
        If IsNothing(lbl) Then
            g = Label3.CreateGraphics()
            Return (g.MeasureString(Label3.Text, Label3.Font, Label3.Width).Height) + 15
        Else
            g = lbl.CreateGraphics()
            Return (g.MeasureString(lbl.Text, lbl.Font, lbl.Width).Height) + 15
        End If
    End Function

    ''' <summary>
    ''' Draws one cheque: for each field row it builds the text, a box in millimetres relative to
    ''' the cheque's corner, and an alignment. Errors are logged, and the page keeps whatever was
    ''' drawn before the failure.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As System.Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Try
            Dim myBrush As System.Drawing.SolidBrush
            ' Color.FromName gives a colour whose ARGB parts are all zero when the stored name is
            ' not a known colour.
            If Not bReceivable Then
                myBrush = New System.Drawing.SolidBrush(Color.FromName(sFontNameColor))
            Else
                myBrush = New System.Drawing.SolidBrush(Color.FromName(sFontNameColorReceivable))
            End If

            ' Because of the millimetre transform below, the pen is (1/72)*10, about 0.14 mm wide.
            Dim myPen = New System.Drawing.Pen(myBrush, (1 / 72) * 10)
            Dim graphicsX As System.Drawing.Graphics = e.Graphics
            ' From here every coordinate and font size drawn through graphicsX is in millimetres.
            ' Millimetres as points scaled by 72/25.4, with fonts in these world units: the same as
            ' PageUnit Millimeter, but Mono's printer graphics place and size text right only this way.
            graphicsX.PageUnit = GraphicsUnit.Point
            graphicsX.ScaleTransform(72 / 25.4F, 72 / 25.4F)

            ' default value of margin bounds
            Dim marginBounds As RectangleF = e.MarginBounds
            ' default value of page bounds before adjusting according to print action
            Dim paperBounds As RectangleF = e.PageSettings.PrintableArea
            ' Use printable area if landscape or not set to origin margins
            ' using current orientation
            Dim pageWidth2 As Integer = Math.Floor(If(PrintDocument1.OriginAtMargins, marginBounds.Width, If(e.PageSettings.Landscape, paperBounds.Height, paperBounds.Width)))
            Dim pageHeight As Integer = Math.Floor(If(PrintDocument1.OriginAtMargins, marginBounds.Height, If(e.PageSettings.Landscape, paperBounds.Width, paperBounds.Height)))

            Dim maximageH As Single = PBCheque.Image.Height + PBCheque.Image.Height
            Dim maximageW As Single = PBCheque.Image.Width + PBCheque.Image.Width
            Dim startY As Integer = (pageHeight - maximageH) / 2
            Dim startX2 As Single = marginBounds.Y + (marginBounds.Height - maximageH) / 2
            Dim startX As Single = e.PageBounds.Width - maximageW
            Dim startY2 As Integer = (pageWidth2 - maximageW)
            Dim pageWidth As Integer = Math.Floor(If(PrintDocument1.OriginAtMargins, marginBounds.Width, If(e.PageSettings.Landscape, paperBounds.Height, paperBounds.Width)))
            Dim pageHeight2 As Integer = Math.Floor(If(PrintDocument1.OriginAtMargins, marginBounds.Height, If(e.PageSettings.Landscape, paperBounds.Width, paperBounds.Height)))

            Dim originalW As Integer = dt1.Rows(0).Item("width")
            Dim originalH As Integer = dt1.Rows(0).Item("height")
            ' iPrintRight is 1 when the print-right option for the current kind of cheque is on,
            ' and 2 otherwise; it only changes the Y of rec1.
            Dim iPrintRight As Integer = 2
            If Not bReceivable Then
                If bPrintRight Then
                    iPrintRight = 1
                End If
            Else
                If bPrintRightReceivable Then
                    iPrintRight = 1
                End If
            End If
            ' rec1 is the cheque's area in millimetres. With width 178 and height 80, X =
            ' CInt(129.6) = 130. With iPrintRight 1, Y = CInt(135.4) = 135; with 2, Y =
            ' CInt(150.8)/2 = 75.5, which becomes 76 when converted to Integer.
            Dim rec1 As New System.Drawing.Rectangle(CInt(307.6 - originalW), CInt(((15.4 * iPrintRight) + 200) - originalH) / iPrintRight, originalW, originalH)
            Dim bAlignDateLocal, bHindiNumberLocal, bShowDateIntermittentlyLocal As Boolean
            Dim sSymbolLocal As String
            Dim sFontNameLocal As String
            Dim DateSeparatorLocal As String

            ' Payment options are copied first; the receivable block below overrides all six when
            ' bReceivable is set.
            bAlignDateLocal = bAlignDate
            bHindiNumberLocal = bHindiNumber
            sSymbolLocal = sSymbol
            bShowDateIntermittentlyLocal = bShowDateIntermittently
            sFontNameLocal = sFontName
            DateSeparatorLocal = DateSeparator

            If bReceivable Then
                bAlignDateLocal = bAlignDateReceivable
                bHindiNumberLocal = bHindiNumberReceivable
                sSymbolLocal = sSymbolReceivable
                bShowDateIntermittentlyLocal = bShowDateIntermittentlyReceivable
                sFontNameLocal = sFontNameReceivable
                DateSeparatorLocal = DateSeparatorReceivable
            End If

            Dim SpottingRectangles As New Rectangle(rec1.X + 2, rec1.Y + 2, 26, 7)


            ' Each template row is drawn on its own; the field's text comes from
            ' SetFieldPrperties, and its box comes from the row's position in centimetres times
            ' 10.
            For Each dr As DataRow In dtbankfield.Rows

                Dim str As String = ""
                ' Linespacing becomes that many leading spaces, used only for txtSpotting; a
                ' negative value makes Space throw, and the page stops there.
                Dim sSpace As String = Space(dr("Linespacing"))
                Dim dtBankF As New DataTable
                ' A row from Getbankrecfield for this field name and bankrecid replaces the
                ' template row when one exists, so its size, font and position are used.
                dtBankF = objMain.Getbankrecfield(dr("Fieldname"), dr("bankrecid"))
                If dtBankF.Rows.Count > 0 Then
                    dr = dtBankF.Rows(0)
                End If
                ' str returns ByRef; the call also sets txttemp's alignment, the heights of Label3
                ' and Labelb, the width of txtFullamount2 and x1/y1, all of which the lines below
                ' read.
                SetFieldPrperties(dr, str, sSpace, bAlignDateLocal, bHindiNumberLocal, sSymbolLocal, bShowDateIntermittentlyLocal, sFontNameLocal, DateSeparatorLocal)

                Dim rect As System.Drawing.Rectangle
                ' Mono places the glyphs on whole millimetres, which can push a right-aligned
                ' text's last letter out of its box; NoClip still draws it (e.g. "Nour Est").
                Dim sf As New StringFormat(StringFormatFlags.NoClip)
                ' The amount in words and the beneficiary take their height from the label
                ' measured for the wrapped text, and the full amount takes the label width widened
                ' to fit its text; other fields use the text box height.
                If dr("Fieldname") = "txtSpotting" Then
                    rect = New System.Drawing.Rectangle(rec1.X + (dr("horizontaldimension") * 10), rec1.Y + (dr("Verticaldimension") * 10), Math.Ceiling(PixelToCentimeter(dr("width")) * 10), PixelToCentimeter(Label3.Height) * 10)
                ElseIf dr("Fieldname") = "txtBeneficiaryName" Then
                    rect = New System.Drawing.Rectangle(rec1.X + (dr("horizontaldimension") * 10), rec1.Y + (dr("Verticaldimension") * 10), PixelToCentimeter(dr("width")) * 10, PixelToCentimeter(Labelb.Height) * 10)
                ElseIf dr("Fieldname") = "txtFullamount" Then
                    rect = New System.Drawing.Rectangle(rec1.X + (dr("horizontaldimension") * 10), rec1.Y + (dr("Verticaldimension") * 10), PixelToCentimeter(txtFullamount2.Width) * 10, PixelToCentimeter(txtFullamount2.Height) * 10)
                Else
                    rect = New System.Drawing.Rectangle(rec1.X + (dr("horizontaldimension") * 10), rec1.Y + (dr("Verticaldimension") * 10), PixelToCentimeter(dr("width")) * 10, PixelToCentimeter(txttemp.Height) * 10)
                End If


                ' txttemp.TextAlign carries the alignment of this field and no other; right
                ' alignment also pushes the text to the bottom of the box, and centre to its
                ' middle.
                Select Case txttemp.TextAlign
                    Case HorizontalAlignment.Left
                        sf.Alignment = StringAlignment.Near
                        sf.LineAlignment = StringAlignment.Near
                    Case HorizontalAlignment.Right
                        sf.Alignment = StringAlignment.Far
                        sf.LineAlignment = StringAlignment.Far
                    Case HorizontalAlignment.Center
                        sf.Alignment = StringAlignment.Center
                        sf.LineAlignment = StringAlignment.Center
                End Select
                ' The underline is drawn only while this field is being processed, so a template
                ' without a txtUnderlinecheck row gets no lines even when the box is ticked.
                If dr("Fieldname") = "txtUnderlinecheck" Then
                    If CkBUnderline.Checked Then
                        Dim XX1 As Integer = 0
                        Dim YY1 As Integer = 0
                        ' Offsets are scaled by 0.244 and truncated to whole millimetres through
                        ' Integer; for example 41 gives 10.004, stored as 10.
                        If x1 > 0 Then
                            XX1 = x1 * 0.244
                        End If
                        If y1 > 0 Then
                            YY1 = y1 * 0.244
                        End If

                        ' Two parallel diagonals across the cheque's top-left corner, 19 and 25 mm
                        ' long on each axis; e.Graphics is the same object as graphicsX, so these
                        ' are millimetres too.
                        e.Graphics.DrawLine(myPen, rec1.X + (XX1), rec1.Y + 19 + (YY1), rec1.X + 19 + (XX1), rec1.Y + (YY1))
                        e.Graphics.DrawLine(myPen, rec1.X + (XX1), rec1.Y + 25 + (YY1), rec1.X + 25 + (XX1), rec1.Y + (YY1))
                    End If
                End If

                ' With Hindi numerals and a separated date, the string goes through ReverseString,
                ' is drawn, and Continue For skips the normal draw.
                If dr("Fieldname") = "txtdate" AndAlso bHindiNumberLocal Then
                    If Not IsDBNull(dr("DateSeparated")) AndAlso dr("DateSeparated") = 1 Then
                        graphicsX.DrawString(ReverseString(str), New Drawing.Font(sFontNameLocal, (dr("fontsize") * (1 / 72) * 10), dr("Lineweight"), GraphicsUnit.World), myBrush, rect, sf)
                        Continue For
                    End If

                End If
                ' fontsize times 10/72 gives the size in world units (millimetres); for example 12
                ' gives about 1.67.
                graphicsX.DrawString(str, New Drawing.Font(sFontNameLocal, (dr("fontsize") * (1 / 72) * 10), dr("Lineweight"), GraphicsUnit.World), myBrush, rect, sf)
            Next
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() & ControlChars.NewLine & ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)
        End Try
    End Sub


    ''' <summary>
    ''' Turns one template row into its printed text (returned in str) and sets up the matching
    ''' off-screen label. Only str, txttemp, Label3, Labelb, the width of txtFullamount2 and x1/y1
    ''' feed PrintPage. Errors are rethrown to PrintPage.
    ''' </summary>
    Private Sub SetFieldPrperties(dr As DataRow, ByRef str As String, ByVal sSpace As String, bAlignDateLocal As Boolean, bHindiNumberLocal As Boolean,
                                  sSymbolLocal As String, bShowDateIntermittentlyLocal As Boolean, sFontNameLocal As String, DateSeparatorLocal As String)
        Try
            Dim dt1 As New DataTable
            ' Same override lookup as in PrintPage; dr is ByVal, so replacing it here does not
            ' change the caller's row.
            dt1 = objMain.Getbankrecfield(dr("Fieldname"), dr("bankrecid"))
            If dt1.Rows.Count > 0 Then
                dr = dt1.Rows(0)
            End If
            ' The on-screen position is the image's position plus the offsets in centimetres
            ' turned into pixels; the labels take it, but printing takes positions from the row
            ' instead.
            Dim location As New Point
            location.X = PBCheque.Location.X + CentimeterToPixel(dr("horizontaldimension"))
            location.Y = PBCheque.Location.Y + CentimeterToPixel(dr("Verticaldimension"))
            txttemp.Location = location

            Dim iFontSize As Single = dr("fontsize")

            Select Case CStr(dr("Fieldname").ToString)

                Case "txtdate"

                    ' The culture's short date has each "/" replaced by the chosen separator; with
                    ' "-", a dd/MM/yyyy date becomes dd-MM-yyyy.
                    If CkBDate Then
                        str = txtdate.Value.ToShortDateString().Replace("/", DateSeparatorLocal)
                        ' Reverses the three parts, so dd-MM-yyyy becomes yyyy-MM-dd; a date with
                        ' fewer than three parts makes index 2 throw.
                        If bAlignDateLocal Then
                            str = str.Split(DateSeparatorLocal)(2) & DateSeparatorLocal & str.Split(DateSeparatorLocal)(1) & DateSeparatorLocal & str.Split(DateSeparatorLocal)(0)
                        End If
                    Else
                        str = ""
                    End If

                    If bHindiNumberLocal Then
                        str = TranslateNumerals(str)
                    End If

                    Dim dateSeparated As Boolean = False
                    If Not IsDBNull(dr("DateSeparated")) Then
                        If dr("DateSeparated") = 1 Then
                            dateSeparated = True
                        End If
                    End If
                    ' Spaced-out dates drop the separators and put two spaces before each
                    ' character, so "12" becomes "  1  2". Bank id 287 always takes this path, as
                    ' do the global option and the row's DateSeparated flag.
                    If bShowDateIntermittentlyLocal OrElse iBBankID = 287 OrElse dateSeparated Then
                        str = str.Replace(DateSeparatorLocal, "")
                        Dim newText As String = ""
                        For i As Integer = 0 To str.Length - 1
                            newText = newText & "  " & str(i)
                        Next
                        str = newText
                    End If
                    txtdate2.Text = str
                    txtdate2.Width = dr("width")
                    txtdate2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtdate2.TextAlign = dr("Alignment")
                    txtdate2.Location = location
                Case "txtPlace"
                    str = txtPlace.Text
                    txtPlace2.Text = str
                    txtPlace2.Width = dr("width")
                    txtPlace2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtPlace2.TextAlign = dr("Alignment")
                    txtPlace2.Location = location
                Case "txtBeneficiaryName"
                    str = txtBeneficiaryName.Text
                    Labelb.Width = dr("width")
                    Dim TextFolaSIze As Single = dr("fontsize")
                    Labelb.Font = New Drawing.Font(sFontNameLocal, iFontSize, dr("Lineweight"), GraphicsUnit.Pixel)
                    ' Both the ContentAlignment value and the codes 16, 64 and 32 are accepted;
                    ' the result also goes into txttemp because PrintPage's alignment comes from
                    ' there. Any other code leaves the previous field's alignment.
                    If dr("Alignment") = ContentAlignment.TopLeft OrElse dr("Alignment") = 16 Then
                        Labelb.TextAlign = ContentAlignment.TopLeft
                        txttemp.TextAlign = HorizontalAlignment.Left
                    ElseIf dr("Alignment") = ContentAlignment.TopRight OrElse dr("Alignment") = 64 Then
                        Labelb.TextAlign = ContentAlignment.TopRight
                        txttemp.TextAlign = HorizontalAlignment.Right
                    ElseIf dr("Alignment") = ContentAlignment.TopCenter OrElse dr("Alignment") = 32 Then
                        Labelb.TextAlign = ContentAlignment.TopCenter
                        txttemp.TextAlign = HorizontalAlignment.Center
                    End If

                    location.X = PBCheque.Location.X + CentimeterToPixel(dr("horizontaldimension"))
                    location.Y = PBCheque.Location.Y + CentimeterToPixel(dr("Verticaldimension"))
                    Labelb.Location = location

                    Labelb.Width = dr("width")
                    Dim temp2 As String = dr("width")
                    Labelb.Text = str
                    ' The label's height becomes the wrapped text's height plus 15 pixels, and
                    ' PrintPage uses it for the height of the beneficiary's box.
                    Dim Sizetxtamount As Integer = CInt(CalculateHeight(Labelb))
                    Dim mysize As New System.Drawing.Size(temp2, Sizetxtamount)
                    Labelb.Size = mysize

                    txtBeneficiaryName2.Text = str
                    txtBeneficiaryName2.Width = dr("width")
                    txtBeneficiaryName2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtBeneficiaryName2.TextAlign = Labelb.TextAlign
                    txtBeneficiaryName2.Size = mysize
                    txtBeneficiaryName2.Location = location

                Case "txtFullamount"
                    str = txtAmount.Text
                    If Not bReceivable Then
                        ' Auto-completion pads the decimals to sDigit; for example 1500 with "00"
                        ' gives 1500.00 in the culture's decimal separator.
                        If bAutoComp AndAlso Not String.IsNullOrEmpty(str) Then
                            str = String.Format("{0:###0." & sDigit & "}", CDbl(str))
                        End If
                    Else
                        If bAutoCompReceivable AndAlso Not String.IsNullOrEmpty(str) Then
                            str = String.Format("{0:###0." & sDigit & "}", CDbl(str))
                        End If
                    End If

                    Dim bThousandCommaReceivableLocal As Boolean = bThousandComma
                    If bReceivable Then
                        bThousandCommaReceivableLocal = bThousandCommaReceivable
                    End If
                    ' Thousands grouping uses the culture's group separator, and the option for
                    ' the current kind of cheque decides whether it applies.
                    If bThousandCommaReceivableLocal AndAlso Not String.IsNullOrEmpty(str) Then
                        ' When CheckValInt passes, a zero fraction is kept after the grouped
                        ' integer ("1500.00" becomes "1,500.00"); otherwise only the grouped whole
                        ' number is kept.
                        If CheckValInt(str) Then
                            Dim arr1 As String() = str.Split(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                            If arr1.Length > 1 AndAlso Not IsNothing(arr1(1)) AndAlso Not arr1(1) = "" AndAlso CInt(arr1(1)) = 0 Then
                                str = String.Format("{0:#,##0}", CDbl(str)) & System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator & arr1(1)
                            Else
                                str = String.Format("{0:#,##0}", CDbl(str))
                            End If
                        Else
                            ' For French, the separator is whichever of "." or "," the text holds:
                            ' "1500,75" keeps its fraction ("1 500,75"), while a zero fraction or
                            ' no separator gives only the grouped whole number.
                            If language = "fr-FR" Then
                                Dim info As New System.Globalization.CultureInfo("fr-FR")
                                Dim DecimalSeparator = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
                                If str.Contains(".") Then
                                    DecimalSeparator = "."
                                ElseIf str.Contains(",") Then
                                    DecimalSeparator = ","
                                End If
                                Dim arr1 As String() = str.Split(DecimalSeparator)
                                If arr1.Length > 1 AndAlso Not IsNothing(arr1(1)) AndAlso Not arr1(1) = "" AndAlso CInt(arr1(1)) <> 0 Then
                                    str = String.Format("{0:#,##0}", CDbl(arr1(0))) & DecimalSeparator & arr1(1)
                                ElseIf arr1.Length > 1 AndAlso Not IsNothing(arr1(1)) AndAlso arr1(1) = "" Then
                                    str = String.Format("{0:#,##0}", CDbl(arr1(0)))
                                Else
                                    str = String.Format("{0:#,##0}", CDbl(str))
                                End If
                            Else
                                ' Other languages group and pad to sDigit in one step; for example
                                ' 1500.75 gives 1,500.75.
                                str = String.Format("{0:#,##0." & sDigit & "}", CDbl(str))
                            End If
                        End If
                    End If

                    ' Numerals are translated before the symbol is added on both sides; with "#"
                    ' the result is "#1,500.00#".
                    If Not String.IsNullOrEmpty(str) Then
                        If bHindiNumberLocal Then
                            str = TranslateNumerals(str)
                        End If
                        str = sSymbolLocal & str & sSymbolLocal
                    End If
                    txtFullamount2.Text = str
                    txtFullamount2.Width = dr("width")
                    txtFullamount2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtFullamount2.TextAlign = dr("Alignment")
                    ' Text wider than the template's width widens the label to the measured width
                    ' plus 7 pixels, and PrintPage uses this width for the field's box.
                    Dim g As System.Drawing.Graphics = txtFullamount2.CreateGraphics()
                    Dim size As SizeF = g.MeasureString(str, txtFullamount2.Font)
                    ' Comparing the width of the text with the width of the label
                    If size.Width > txtFullamount2.Width Then
                        'If text's width is bigger than label's width...
                        txtFullamount2.Width = size.Width + 7
                    Else
                        txtFullamount2.Width = dr("width")
                    End If

                    txtFullamount2.Location = location


                Case "cmbcurrency"
                    ' Prints the numeric currency id as text, while txtCurrency prints the
                    ' currency's abbreviation.
                    str = icurrency
                    txtCurrency2.Text = str
                    txtCurrency2.Width = dr("width")
                    txtCurrency2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtCurrency2.TextAlign = dr("Alignment")
                    txtCurrency2.Location = location
                Case "txtCurrency"
                    Dim dtCurrency As New DataTable
                    ' The currency row must exist; an empty result throws at row 0.
                    dtCurrency = objTools.Getcurrencybyid(icurrency)
                    str = dtCurrency.Rows(0).Item("abbreviation")
                    txtCurrency2.Text = str
                    txtCurrency2.Width = dr("width")
                    txtCurrency2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtCurrency2.TextAlign = dr("Alignment")
                    txtCurrency2.Location = location
                    txtCurrency2.Visible = True

                Case "txtCheckstatement"
                    ' When the description print option for the current kind is on, str stays
                    ' empty and the field prints nothing.
                    If Not bReceivable Then
                        If Not bDescPrint Then
                            str = txtCheckstatement.Text
                            txtCheckstatement2.Text = str
                            txtCheckstatement2.Width = dr("width")
                            txtCheckstatement2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                            txtCheckstatement2.TextAlign = dr("Alignment")
                            txtCheckstatement2.Location = location
                        End If
                    Else
                        If Not bDescPrintReceivable Then
                            str = txtCheckstatement.Text
                            txtCheckstatement2.Text = str
                            txtCheckstatement2.Width = dr("width")
                            txtCheckstatement2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                            txtCheckstatement2.TextAlign = dr("Alignment")
                            txtCheckstatement2.Location = location
                        End If
                    End If
                Case "txtUnderlinecheck"
                    str = txtUnderlinecheck.Text
                    txtUnderlinecheck2.Text = str
                    txtUnderlinecheck2.Width = dr("width")
                    txtUnderlinecheck2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtUnderlinecheck2.TextAlign = dr("Alignment")
                    txtUnderlinecheck2.Location = location
                    ' x1/y1 are reset for every underline field, and they stay 0 when the
                    ' displacement columns are null, empty or unreadable.
                    y1 = 0
                    x1 = 0
                    If dt1.Rows.Count > 0 Then
                        Try
                            If Not IsDBNull(dt1.Rows(0)("DisplacementV")) AndAlso Not String.IsNullOrEmpty(dt1.Rows(0)("DisplacementV")) Then
                                y1 = dt1.Rows(0)("DisplacementV")
                            Else
                                y1 = 0
                            End If
                            If Not IsDBNull(dt1.Rows(0)("DisplacementH")) AndAlso Not String.IsNullOrEmpty(dt1.Rows(0)("DisplacementH")) Then
                                x1 = dt1.Rows(0)("DisplacementH")
                            Else
                                x1 = 0
                            End If
                        Catch ex As Exception
                            y1 = 0
                            x1 = 0
                        End Try

                    End If
                Case "txtsignaturename"
                    str = txtsignaturename.Text
                    txtsignaturename2.Text = str
                    txtsignaturename2.Width = dr("width")
                    txtsignaturename2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtsignaturename2.TextAlign = dr("Alignment")
                    txtsignaturename2.Location = location
                Case "txtduedate"

                    ' As for txtdate, the short date follows the current culture and every "/"
                    ' becomes DateSeparatorLocal before any reordering.
                    str = txtduedate.Value.ToShortDateString().Replace("/", DateSeparatorLocal)
                    ' A date with fewer than three parts after the separator swap makes index 2
                    ' throw.
                    If bAlignDateLocal Then
                        str = str.Split(DateSeparatorLocal)(2) & DateSeparatorLocal & str.Split(DateSeparatorLocal)(1) & DateSeparatorLocal & str.Split(DateSeparatorLocal)(0)
                    End If

                    Dim dateSeparated As Boolean = False
                    If Not IsDBNull(dr("DateSeparated")) Then
                        If dr("DateSeparated") = 1 Then
                            dateSeparated = True
                        End If
                    End If
                    ' Same spacing rule as for txtdate: no separators, and two spaces before each
                    ' character.
                    If bShowDateIntermittentlyLocal OrElse iBBankID = 287 OrElse dateSeparated Then
                        str = str.Replace(DateSeparatorLocal, "")
                        Dim newText As String = ""
                        For i As Integer = 0 To str.Length - 1
                            newText = newText & "  " & str(i)
                        Next
                        str = newText
                    End If
                    txtduedate2.Text = str
                    txtduedate2.Width = dr("width")
                    txtduedate2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtduedate2.TextAlign = dr("Alignment")
                    txtduedate2.Location = location

                Case "txtAccountNo"
                    ' An empty account number leaves str as "".
                    If Not String.IsNullOrEmpty(txtAccountNo.Text) Then
                        str = txtAccountNo.Text
                    End If
                    txtAccountNo2.Text = str
                    txtAccountNo2.Width = dr("width")
                    txtAccountNo2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtAccountNo2.TextAlign = dr("Alignment")
                    txtAccountNo2.Location = location


                Case "txtCorrectamount"
                    If Not String.IsNullOrEmpty(txtAmount.Text) Then
                        ' An amount ending in "." loses the dot and keeps its absolute value
                        ' ("1500." gives 1500); otherwise "." becomes the culture's separator and
                        ' the value is floored ("1500.75" gives 1500).
                        If txtAmount.Text.EndsWith(".") Then
                            Dim temp As String = txtAmount.Text
                            str = (Math.Abs(CLng(temp.Replace(".", ""))))
                        Else
                            str = Math.Floor(CDbl((txtAmount.Text.Replace(".", System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator))))
                        End If
                        If Not bReceivable Then
                            ' Grouping goes through CInt, so an integer part above 2,147,483,647
                            ' throws an overflow that PrintPage logs.
                            If bThousandComma AndAlso Not String.IsNullOrEmpty(str) Then
                                str = String.Format("{0:#,##0}", CInt(str))
                            End If
                        Else
                            If bThousandCommaReceivable AndAlso Not String.IsNullOrEmpty(str) Then
                                str = String.Format("{0:#,##0}", CInt(str))
                            End If
                        End If

                        If Not String.IsNullOrEmpty(str) Then
                            str = sSymbolLocal & str & sSymbolLocal
                        End If
                        If bHindiNumberLocal Then
                            str = TranslateNumerals(str)
                        End If
                    Else
                        str = ""
                    End If
                    txtCorrectamount2.Text = str
                    txtCorrectamount2.Width = dr("width")
                    txtCorrectamount2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtCorrectamount2.TextAlign = dr("Alignment")
                    txtCorrectamount2.Location = location

                Case "txtFractionalamount"
                    If String.IsNullOrEmpty(txtAmount.Text) Then
                        str = ""
                    Else
                        Dim fractional() As String
                        If txtAmount.Text.EndsWith(".") Then
                            Dim temp As String = txtAmount.Text
                            ' FormatNumber rounds to the number of digits in sDigit, and the part
                            ' after the decimal separator is the fraction. For example "1500.75"
                            ' gives "1,500.75" and then "75", while "1500." gives "00".
                            fractional = FormatNumber(CDbl(temp.Replace(".", "")), sDigit.Length).Split(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                        Else
                            fractional = FormatNumber(CDbl(txtAmount.Text.Replace(".", NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)), sDigit.Length).Split(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                        End If
                        ' With no fraction part, sDigit itself ("00" or "000") is printed.
                        If fractional.Length = 2 Then
                            str = fractional(1).ToString.PadLeft(sDigit.Length, "0")
                        Else
                            str = sDigit
                        End If
                    End If
                    If bHindiNumberLocal Then
                        str = TranslateNumerals(str)
                    End If
                    txtFractionalamount2.Text = str
                    txtFractionalamount2.Width = dr("width")
                    txtFractionalamount2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtFractionalamount2.TextAlign = dr("Alignment")
                    txtFractionalamount2.Location = location

                Case "txtSpotting"
                    If Not String.IsNullOrEmpty(txtAmount.Text) Then
                        If language = "ar-JO" Then
                            ' Each language calls its own ZALRETRA variant. The French one first
                            ' swaps "." for the culture separator.
                            str = ZALRETRA(CDbl(txtAmount.Text), icurrency, True, bReceivable)
                        ElseIf language = "en-GB" Then
                            str = ZALRETRAEnglish(CDbl(txtAmount.Text), icurrency, True, bReceivable)
                        Else
                            str = ZALRETRAFrance(CDbl(txtAmount.Text.Replace(".", NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)), icurrency,
                                              True, bReceivable)
                        End If
                        ' Symboltafqeet, when set, is added on both sides of the text in words.
                        If Not String.IsNullOrEmpty(Symboltafqeet) Then
                            str = Symboltafqeet & str & Symboltafqeet
                        End If

                        Label3.Width = dr("width")
                        Dim TextFolaSIze As Single = dr("fontsize")
                        Label3.Font = New Drawing.Font(sFontNameLocal, iFontSize, dr("Lineweight"), GraphicsUnit.Pixel)
                        If dr("Alignment") = ContentAlignment.TopLeft OrElse dr("Alignment") = 16 Then
                            Label3.TextAlign = ContentAlignment.TopLeft
                            txttemp.TextAlign = HorizontalAlignment.Left
                        ElseIf dr("Alignment") = ContentAlignment.TopRight OrElse dr("Alignment") = 64 Then
                            Label3.TextAlign = ContentAlignment.TopRight
                            txttemp.TextAlign = HorizontalAlignment.Right
                        ElseIf dr("Alignment") = ContentAlignment.TopCenter OrElse dr("Alignment") = 32 Then
                            Label3.TextAlign = ContentAlignment.TopCenter
                            txttemp.TextAlign = HorizontalAlignment.Center
                        End If

                        location.X = PBCheque.Location.X + CentimeterToPixel(dr("horizontaldimension"))
                        location.Y = PBCheque.Location.Y + CentimeterToPixel(dr("Verticaldimension"))
                        Label3.Location = location

                        Label3.Width = dr("width")
                        Dim temp2 As String = dr("width")
                        ' The Linespacing spaces go in front before measuring, so they also count
                        ' toward the wrapped height.
                        str = sSpace & str
                        Label3.Text = str
                        ' Label3's measured height plus 15 pixels becomes the height of the
                        ' spotting box in PrintPage; an empty amount skips all this and Label3
                        ' keeps its last size.
                        Dim Sizetxtamount As Integer = CInt(CalculateHeight())
                        Dim mysize As New System.Drawing.Size(temp2, Sizetxtamount)
                        Label3.Size = mysize

                        txtSpotting2.Text = str
                        txtSpotting2.Width = dr("width")
                        txtSpotting2.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                        txtSpotting2.TextAlign = Label3.TextAlign
                        txtSpotting2.Size = mysize
                        txtSpotting2.Location = location

                    End If

            End Select
            ' Every field leaves its width and font on txttemp; PrintPage reads only its height
            ' and alignment.
            txttemp.Width = dr("width")
            txttemp.Font = New Drawing.Font(sFontNameLocal, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
            ' The beneficiary and spotting fields already set their alignment above. For the
            ' others, codes 0 and 16 give left, 1 and 64 right, and 2 and 32 centre, and any other
            ' code keeps the previous field's alignment.
            If dr("Fieldname").ToString <> "txtBeneficiaryName" AndAlso dr("Fieldname").ToString <> "txtSpotting" Then
                If dr("Alignment") = 0 OrElse dr("Alignment") = 16 Then
                    txttemp.TextAlign = HorizontalAlignment.Left
                ElseIf dr("Alignment") = 1 OrElse dr("Alignment") = 64 Then
                    txttemp.TextAlign = HorizontalAlignment.Right
                ElseIf dr("Alignment") = 2 OrElse dr("Alignment") = 32 Then
                    txttemp.TextAlign = HorizontalAlignment.Center
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Each radio clears the other two and reloads; the cleared radios do nothing in their own
    ''' handlers, so the grid loads once.
    ''' </summary>
    Private Sub RBNotPrinted_CheckedChanged(sender As Object, e As EventArgs) Handles RBNotPrinted.CheckedChanged
        If RBNotPrinted.Checked Then
            RBAll.Checked = False
            RadioButton2.Checked = False
            FillDG()
        End If
    End Sub
    ''' <summary>
    ''' RadioButton2 is the "Today" filter, the branch FillDG falls into when neither of the other
    ''' radios is checked.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        If RadioButton2.Checked Then
            RBNotPrinted.Checked = False
            RBAll.Checked = False
            FillDG()
        End If
    End Sub

    Private Sub RBAll_CheckedChanged(sender As Object, e As EventArgs) Handles RBAll.CheckedChanged
        If RBAll.Checked Then
            RBNotPrinted.Checked = False
            RadioButton2.Checked = False
            FillDG()
        End If
    End Sub

    ''' <summary>
    ''' Changing the bank reloads the grid for that bank.
    ''' </summary>
    Private Sub cmbBank_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBank.SelectedIndexChanged
        FillDG()
    End Sub
End Class
