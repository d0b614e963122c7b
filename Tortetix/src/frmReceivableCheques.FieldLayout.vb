' Places and fills the cheque-preview controls of frmReceivableCheques from one field-layout
' DataRow. SetFieldPrperties first swaps in a bank-specific row from objMain.Getbankrecfield when
' one exists. It turns that row's centimetre offsets into a pixel point relative to PBCheque,
' builds the text for the field named in Fieldname from the matching input control, and copies
' text, width, font, alignment, colour and location onto that field's preview control. The built
' text also goes back through the ByRef str, and txttemp is placed, sized and aligned from the
' same row for every field. The form-level Receivable settings (separators, symbols, digit mask,
' grouping, numeral translation, font name and colour) are only read here.
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports GemBox.Spreadsheet
Imports Microsoft.Office.Interop
Imports System.Management
Imports Ionic.Zip
Imports System.Data

Partial Public Class frmReceivableCheques
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' dr is the layout row for one field and str returns that field's text; branches that do not
    ''' assign str (empty txtAccountNo, no currency row, description printing on, empty amount)
    ''' leave the caller's value in it unchanged.
    ''' </summary>
    Private Sub SetFieldPrperties(ByVal dr As DataRow, ByRef str As String)
        Dim p As Point
        Try
            Dim dtFieldforAdjustment As DataTable = New DataTable
            ' Looks up an override row keyed by the field name and bankrecid; when it has rows,
            ' its first row replaces dr for everything below, including position, width, font size
            ' and alignment.
            dtFieldforAdjustment = objMain.Getbankrecfield(dr("Fieldname"), dr("bankrecid"))
            ' Read before dr is replaced, so sLineSpace comes from the caller's row, while Label3
            ' further down takes Linespacing from the row in use after the swap.
            Dim sLineSpace As String = Space(Val(dr("Linespacing")))
            If (dtFieldforAdjustment.Rows.Count > 0) Then
                dr = dtFieldforAdjustment.Rows(0)
            End If
            ' p is the row's horizontal and vertical centimetre offsets converted by
            ' CentimeterToPixel and added to PBCheque's top-left corner, so every field moves with
            ' the picture box.
            p.X = PBCheque.Location.X + CentimeterToPixel(dr("horizontaldimension"))
            p.Y = PBCheque.Location.Y + CentimeterToPixel(dr("Verticaldimension"))
            txttemp.Location = p

            ' Color.FromName yields a colour for the configured name; the font size is also cached
            ' here for the label-measured fields.
            Dim TextColor1 As System.Drawing.Color = System.Drawing.Color.FromName(sFontNameColorReceivable)
            Dim TempfontSize As Single = dr("fontsize")

            ' The field name picks both the source control and the preview control; names with no
            ' Case still reach the txttemp sizing after the Select.
            Select Case dr("Fieldname").ToString()
                Case "txtdate"
                    ' An unchecked date box makes the date text empty, and the empty string then
                    ' passes harmlessly through the rest of this branch.
                    If CkBDate.Checked = False Then
                        str = ""
                    Else
                        str = txtdate.Value.ToShortDateString.Replace("/", DateSeparatorReceivable)
                        If bAlignDateReceivable = True Then
                            ' The short date's three parts, split on the separator, are written in
                            ' reverse order, so a-b-c becomes c-b-a; this needs exactly the "/"
                            ' delimited form so that index 2 exists.
                            str = str.Split(DateSeparatorReceivable)(2) & DateSeparatorReceivable & str.Split(DateSeparatorReceivable)(1) & DateSeparatorReceivable & str.Split(DateSeparatorReceivable)(0)
                        End If
                    End If
                    If bHindiNumberReceivable Then
                        str = TranslateNumerals(str)
                    End If
                    ' Sets the form-level bDateSeparated flag, which stays set after this call;
                    ' the txtduedate branch uses its own local flag instead.
                    If Not IsDBNull(dr("DateSeparated")) AndAlso CInt(dr("DateSeparated")) = 1 Then
                        bDateSeparated = True
                    Else
                        bDateSeparated = False
                    End If
                    ' In spaced mode the separators are dropped and each remaining character is
                    ' prefixed with two spaces, so "12" becomes "  1  2", spreading the digits
                    ' across the cheque's date boxes.
                    If bShowDateIntermittentlyReceivable = True Or iBBankID = 287 Or bDateSeparated = True Then
                        str = str.Replace(DateSeparatorReceivable, "")
                        Dim formatedDate As String = ""
                        For i = 0 To str.Length - 1
                            formatedDate = formatedDate + "  " + str(i)
                        Next
                        str = formatedDate
                    End If

                    txtdate2.Text = str
                    txtdate2.Width = dr("width")
                    txtdate2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                    txtdate2.TextAlign = dr("Alignment")
                    txtdate2.ForeColor = TextColor1
                    txtdate2.Location = p

                Case "txtPlace"
                    str = txtPlace.Text
                    txtPlace2.Text = str
                    txtPlace2.Width = dr("width")
                    txtPlace2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                    txtPlace2.TextAlign = dr("Alignment")
                    txtPlace2.Location = p
                    txtPlace2.ForeColor = TextColor1

                Case "txtBeneficiaryName"
                    str = txtBeneficiaryName.Text
                    Label1.Width = dr("width")
                    Dim BeniFont As Single = dr("fontsize")
                    Label1.Font = New System.Drawing.Font(sFontNameReceivable, TempfontSize, dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                    ' Stored alignments are mapped onto top-row ContentAlignment values: TopLeft
                    ' or 16 (MiddleLeft) gives TopLeft, TopRight or 64 (MiddleRight) gives
                    ' TopRight, TopCenter or 32 (MiddleCenter) gives TopCenter; any other value
                    ' keeps the label's previous alignment.
                    If dr("Alignment") = ContentAlignment.TopLeft OrElse dr("Alignment") = 16 Then
                        Label1.TextAlign = ContentAlignment.TopLeft
                    ElseIf dr("Alignment") = ContentAlignment.TopRight OrElse dr("Alignment") = 64 Then
                        Label1.TextAlign = ContentAlignment.TopRight
                    ElseIf dr("Alignment") = ContentAlignment.TopCenter OrElse dr("Alignment") = 32 Then
                        Label1.TextAlign = ContentAlignment.TopCenter
                    End If
                    p.X = PBCheque.Location.X + CentimeterToPixel(dr("horizontaldimension"))
                    p.Y = PBCheque.Location.Y + CentimeterToPixel(dr("Verticaldimension"))
                    Label1.Location = p
                    Label1.Width = dr("width")
                    Dim tempLabelwidth As Integer = dr("width")
                    Label1.Text = str
                    ' Label1 is filled and sized first so CalculateHeight can measure the wrapped
                    ' text height; that measured size is then given to txtBeneficiaryName2 as
                    ' well.
                    Dim Labelheight As Integer = CalculateHeight(Label1)
                    Dim Labelsize As New System.Drawing.Size(tempLabelwidth, Labelheight)
                    Label1.Size = Labelsize

                    ' Each & is doubled, the Windows Forms escape for a literal ampersand on
                    ' controls that read & as a mnemonic prefix, so a name like "A & B" shows both
                    ' characters.
                    txtBeneficiaryName2.Text = str.Replace("&", "&&")
                    txtBeneficiaryName2.Width = dr("width")
                    txtBeneficiaryName2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                    txtBeneficiaryName2.TextAlign = Label1.TextAlign
                    txtBeneficiaryName2.Size = Labelsize
                    txtBeneficiaryName2.Location = p
                    txtBeneficiaryName2.ForeColor = TextColor1

                Case "txtFullamount"

                    str = txtAmount.Text

                    ' With auto-completion the amount is forced to sDigit decimal places, e.g.
                    ' sDigit "00" turns "1234.5" into "1234.50".
                    If bAutoCompReceivable = True Then
                        If Not String.IsNullOrEmpty(str) Then
                            str = String.Format("{0:###0." & sDigit & "}", CDbl(str))
                        End If
                    End If

                    ' Thousand grouping takes two paths: text that CheckValInt accepts is split on
                    ' the current decimal separator, and other text is handled in the
                    ' culture-specific block below.
                    If bThousandCommaReceivable = True Then
                        If Not String.IsNullOrEmpty(str) Then
                            If CheckValInt(str) = True Then
                                Dim StrToDisplay As String() = str.Split(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                                ' A fractional part that is all zeros is reattached after the
                                ' grouped whole number, so "1234.00" becomes "1,234" plus ".00"
                                ' under an invariant-style culture; otherwise the whole value is
                                ' reformatted with #,##0.
                                If StrToDisplay.Length > 1 AndAlso Not IsNothing(StrToDisplay(1)) AndAlso StrToDisplay(1) <> "" AndAlso CInt(StrToDisplay(1)) = 0 Then
                                    str = String.Format("{0:#,##0}", CDbl(str)) & System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator & StrToDisplay(1)
                                Else
                                    str = String.Format("{0:#,##0}", CDbl(str))
                                End If
                            Else
                                ' Any parse failure inside this block is swallowed, which leaves
                                ' str as it stood before grouping was tried.
                                Try
                                    If language = "fr-FR" Then
                                        Dim provider As IFormatProvider = New System.Globalization.CultureInfo("fr-FR")
                                        Dim Numbers As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
                                        ' For fr-FR the decimal mark is taken from the text
                                        ' itself, "." being checked before ",", so both "1234.5"
                                        ' and "1234,5" split into whole and fraction parts.
                                        If (str.Contains(".")) Then
                                            Numbers = "."
                                        ElseIf str.Contains(",") Then
                                            Numbers = ","
                                        End If
                                        Dim StrToDisplay As String() = str.Split(Numbers)
                                        ' A non-zero fraction is kept after the grouped whole
                                        ' part, e.g. "1234,5" gives the grouped "1234" followed by
                                        ' ",5"; a trailing mark with an empty fraction keeps only
                                        ' the grouped whole part.
                                        If StrToDisplay.Length > 1 AndAlso Not IsNothing(StrToDisplay(1)) AndAlso StrToDisplay(1) <> "" AndAlso CInt(StrToDisplay(1)) <> 0 Then
                                            str = String.Format("{0:#,##0}", CDbl(StrToDisplay(0))) & Numbers & StrToDisplay(1)
                                        ElseIf StrToDisplay.Length > 1 AndAlso Not IsNothing(StrToDisplay(1)) AndAlso StrToDisplay(1) = "" Then
                                            str = String.Format("{0:#,##0}", CDbl(StrToDisplay(0)))
                                        Else
                                            str = String.Format("{0:#,##0}", CDbl(str))
                                        End If
                                    Else
                                        ' Outside fr-FR, grouping and the sDigit decimal mask are
                                        ' applied in one format call.
                                        str = String.Format("{0:#,##0." & sDigit & "}", CDbl(str))
                                    End If


                                Catch ex As Exception

                                End Try
                            End If
                        End If
                    End If


                    ' Numeral translation runs after grouping so separators are already in place,
                    ' and the amount symbol is then put on both sides, e.g. "#" and "1,234" give
                    ' "#1,234#".
                    If Not String.IsNullOrEmpty(str) Then
                        If bHindiNumberReceivable = True Then
                            str = TranslateNumerals(str)
                        End If
                        str = sSymbolReceivable + str + sSymbolReceivable
                    End If

                    txtFullamount2.Text = str
                    txtFullamount2.Width = dr("width")
                    txtFullamount2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                    txtFullamount2.TextAlign = dr("Alignment")

                    'To give space if string is larger

                    Dim g As Graphics = txtFullamount2.CreateGraphics()
                    Dim size As SizeF = g.MeasureString(str, txtFullamount2.Font)
                    g.Dispose()
                    ' The width is measured with the box's own font; a wider string gets 7 extra
                    ' pixels, and a narrower one gets the row width back in case an earlier call
                    ' had widened the box.
                    If size.Width > txtFullamount2.Width Then
                        txtFullamount2.Width = size.Width + 7
                    Else
                        txtFullamount2.Width = dr("width")
                    End If

                    txtFullamount2.Location = p
                    txtFullamount2.ForeColor = TextColor1

                Case "cmbcurrency"
                    str = cmbcurrency.SelectedValue
                    txtCurrency2.Text = str
                    txtCurrency2.Width = dr("width")
                    txtCurrency2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                    txtCurrency2.TextAlign = dr("Alignment")
                    txtCurrency2.Location = p
                    txtCurrency2.ForeColor = TextColor1


                Case "txtCurrency"
                    Dim dtCurrency As DataTable = New DataTable
                    ' Shows the abbreviation of the selected currency; when no currency row is
                    ' found, neither str nor txtCurrency2 is touched.
                    dtCurrency = objTools.Getcurrencybyid(cmbcurrency.SelectedValue)
                    If (dtCurrency.Rows.Count > 0) Then
                        str = dtCurrency.Rows(0)("abbreviation")
                        txtCurrency2.Text = str
                        txtCurrency2.Width = dr("width")
                        txtCurrency2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                        txtCurrency2.TextAlign = dr("Alignment")
                        txtCurrency2.Location = p
                        txtCurrency2.Visible = True
                        txtCurrency2.ForeColor = TextColor1
                    End If

                Case "txtCheckstatement"
                    ' The statement text is copied only while bDescPrintReceivable is False;
                    ' otherwise the preview control keeps its old content.
                    If bDescPrintReceivable = False Then
                        str = txtCheckstatement.Text
                        txtCheckstatement2.Text = str
                        txtCheckstatement2.Width = dr("width")
                        txtCheckstatement2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                        txtCheckstatement2.TextAlign = dr("Alignment")
                        txtCheckstatement2.Location = p
                        txtCheckstatement2.ForeColor = TextColor1
                    End If


                Case "txtUnderlinecheck"
                    str = txtUnderlinecheck.Text
                    txtUnderlinecheck2.Text = str
                    txtUnderlinecheck2.Width = dr("width")
                    txtUnderlinecheck2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                    txtUnderlinecheck2.TextAlign = dr("Alignment")
                    txtUnderlinecheck2.Location = p
                    txtUnderlinecheck2.ForeColor = TextColor1
                    DisplacementV_L = 0
                    DisplacementH_L = 0

                    ' Displacements come from the override row only; a DBNull, empty or
                    ' unconvertible value, caught by the Try, falls back to 0, so a missing
                    ' override draws the lines at the default offsets.
                    If dtFieldforAdjustment.Rows.Count > 0 Then
                        Try
                            If Not IsDBNull(dtFieldforAdjustment.Rows(0)("DisplacementV")) AndAlso Not String.IsNullOrEmpty(dtFieldforAdjustment.Rows(0)("DisplacementV")) Then
                                DisplacementV_L = dtFieldforAdjustment.Rows(0)("DisplacementV")
                            Else
                                DisplacementV_L = 0
                            End If
                            If Not IsDBNull(dtFieldforAdjustment.Rows(0)("DisplacementH")) AndAlso Not String.IsNullOrEmpty(dtFieldforAdjustment.Rows(0)("DisplacementH")) Then
                                DisplacementH_L = dtFieldforAdjustment.Rows(0)("DisplacementH")
                            Else
                                DisplacementH_L = 0
                            End If
                        Catch ex As Exception
                            DisplacementV_L = 0
                            DisplacementH_L = 0
                        End Try
                    End If
                    'underline 1 sets

                    line1Start.X = PBCheque.Location.X + DisplacementH_L
                    line1Start.Y = PBCheque.Location.Y + 45 + DisplacementV_L
                    line1End.X = PBCheque.Location.X + 45 + DisplacementH_L + 25
                    line1End.Y = PBCheque.Location.Y + DisplacementV_L - 25

                    'underline 2 sets

                    line2Start.X = PBCheque.Location.X + DisplacementH_L
                    line2Start.Y = PBCheque.Location.Y + 70 + DisplacementV_L

                    line2End.X = PBCheque.Location.X + 70 + DisplacementH_L
                    line2End.Y = PBCheque.Location.Y + DisplacementV_L


                Case "txtsignaturename"
                    str = txtsignaturename.Text
                    txtsignaturename2.Text = str
                    txtsignaturename2.Width = dr("width")
                    txtsignaturename2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                    txtsignaturename2.TextAlign = dr("Alignment")
                    txtsignaturename2.Location = p
                    txtsignaturename2.ForeColor = TextColor1

                Case "txtduedate"
                    ' As for txtdate, the short date has every "/" swapped for
                    ' DateSeparatorReceivable. There is no numeral translation.
                    str = txtduedate.Value.ToShortDateString.Replace("/", DateSeparatorReceivable)
                    If bAlignDateReceivable = True Then
                        str = str.Split(DateSeparatorReceivable)(2) & DateSeparatorReceivable & str.Split(DateSeparatorReceivable)(1) & DateSeparatorReceivable & str.Split(DateSeparatorReceivable)(0)
                    End If
                    ' A local flag, so due-date spacing follows only this row's DateSeparated
                    ' value and never changes the form-level flag used by txtdate.
                    Dim bDateSeparated As Boolean = False
                    If Not IsDBNull(dr("DateSeparated")) AndAlso CInt(dr("DateSeparated")) = 1 Then
                        bDateSeparated = True
                    End If
                    If bShowDateIntermittentlyReceivable = True Or iBBankID = 287 Or bDateSeparated = True Then
                        str = str.Replace(DateSeparatorReceivable, "")
                        Dim formatedDate As String = ""
                        For i = 0 To str.Length - 1
                            formatedDate = formatedDate + "  " + str(i)
                        Next
                        str = formatedDate
                    End If

                    txtduedate2.Text = str
                    txtduedate2.Width = dr("width")
                    txtduedate2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                    txtduedate2.TextAlign = dr("Alignment")
                    txtduedate2.Location = p
                    txtduedate2.ForeColor = TextColor1

                Case "txtAccountNo"
                    ' An empty account box keeps whatever str the caller passed in, and that value
                    ' is shown in txtAccountNo2.
                    If Not String.IsNullOrEmpty(txtAccountNo.Text) Then
                        str = txtAccountNo.Text
                    End If
                    txtAccountNo2.Text = str
                    txtAccountNo2.Width = dr("width")
                    txtAccountNo2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                    txtAccountNo2.TextAlign = dr("Alignment")
                    txtAccountNo2.Location = p
                    txtAccountNo2.ForeColor = TextColor1

                Case "txtCorrectamount"
                    If Not String.IsNullOrEmpty(txtAmount.Text) Then
                        ' A trailing "." is removed before conversion, so "1234." gives 1234;
                        ' Math.Abs makes a negative entry show without its sign.
                        If txtAmount.Text.EndsWith(".") Then
                            Dim texta As String = txtAmount.Text
                            str = Math.Abs(CLng(texta.Replace(".", "")))
                        Else
                            ' "." is swapped for the current decimal separator before parsing, and
                            ' the floor keeps the whole units only, so "1234.56" gives 1234.
                            str = Math.Floor(CDbl(txtAmount.Text.Replace(".", System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)))
                        End If
                    End If

                    If bThousandCommaReceivable = True Then
                        If Not String.IsNullOrEmpty(str) Then
                            ' Grouping applies to the integer part only, e.g. 1234567 becomes
                            ' "1,234,567"; CInt bounds the amount that can be grouped.
                            str = String.Format("{0:#,##0}", CInt(str))
                        End If
                    End If

                    If Not String.IsNullOrEmpty(str) Then
                        If bHindiNumberReceivable = True Then
                            str = TranslateNumerals(str)
                        End If
                        str = sSymbolReceivable + str + sSymbolReceivable
                    End If

                    txtCorrectamount2.Text = str
                    txtCorrectamount2.Width = dr("width")
                    txtCorrectamount2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                    txtCorrectamount2.TextAlign = dr("Alignment")
                    txtCorrectamount2.Location = p
                    txtCorrectamount2.ForeColor = TextColor1

                Case "txtFractionalamount"
                    If String.IsNullOrEmpty(txtAmount.Text) Then
                        str = ""
                    Else
                        ' FormatNumber rounds the amount to sDigit.Length decimals and the text
                        ' after the current decimal separator becomes the fraction, so with sDigit
                        ' "000", "12.5" yields "500" and "12." yields "000".
                        If txtAmount.Text.EndsWith(".") Then
                            Dim texta As String = txtAmount.Text
                            Dim arrayD() As String = FormatNumber(CDbl(texta.Replace(".", "")), sDigit.Length, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault).Split(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                            ' When the formatted number has no fractional part, as with an empty
                            ' sDigit, the mask text itself is shown.
                            If arrayD.Length = 2 Then
                                str = arrayD(1).ToString.PadLeft(sDigit.Length, "0")
                            Else
                                str = sDigit
                            End If
                        Else
                            Dim arrayD() As String = FormatNumber(CDbl(txtAmount.Text.Replace(".", System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)), sDigit.Length, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault).Split(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                            If arrayD.Length = 2 Then
                                str = arrayD(1).ToString.PadLeft(sDigit.Length, "0")
                            Else
                                str = sDigit
                            End If

                        End If

                    End If
                    If bHindiNumberReceivable = True Then
                        str = TranslateNumerals(str)
                    End If
                    txtFractionalamount2.Text = str
                    txtFractionalamount2.Width = dr("width")
                    txtFractionalamount2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                    txtFractionalamount2.TextAlign = dr("Alignment")
                    txtFractionalamount2.Location = p
                    txtFractionalamount2.ForeColor = TextColor1


                Case "txtSpotting"
                    If Not String.IsNullOrEmpty(txtAmount.Text) Then
                        Dim TextAmountNumeric As String
                        If txtAmount.Text.EndsWith(".") Then
                            TextAmountNumeric = txtAmount.Text.Replace(".", "")
                        Else
                            TextAmountNumeric = txtAmount.Text
                        End If
                        ' The language setting picks which converter writes the amount in words;
                        ' the French path parses with en-US rules, so "." is the decimal mark
                        ' there.
                        If language = "ar-JO" Then
                            str = ZALRETRA(CDbl(TextAmountNumeric), cmbcurrency.SelectedValue, True, True)

                        ElseIf language = "en-GB" Then
                            str = ZALRETRAEnglish(TextAmountNumeric, cmbcurrency.SelectedValue, True, True)

                        Else
                            str = ZALRETRAFrance(Double.Parse(TextAmountNumeric, New System.Globalization.CultureInfo("en-US")), cmbcurrency.SelectedValue, True, True)

                        End If
                        ' The words are wrapped on both sides with Symboltafqeet only when that
                        ' symbol is set; an empty amount skips this whole branch, leaving str as
                        ' passed in.
                        If Not String.IsNullOrEmpty(Symboltafqeet) Then
                            str = Symboltafqeet & str & Symboltafqeet
                        End If
                        Label3.Width = dr("width")
                        Dim TafqeetFont As Single = dr("fontsize")
                        Label3.Font = New System.Drawing.Font(sFontNameReceivable, TempfontSize, dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                        If dr("Alignment") = ContentAlignment.TopLeft OrElse dr("Alignment") = 16 Then
                            Label3.TextAlign = ContentAlignment.TopLeft
                        ElseIf dr("Alignment") = ContentAlignment.TopRight OrElse dr("Alignment") = 64 Then
                            Label3.TextAlign = ContentAlignment.TopRight
                        ElseIf dr("Alignment") = ContentAlignment.TopCenter OrElse dr("Alignment") = 32 Then
                            Label3.TextAlign = ContentAlignment.TopCenter
                        End If
                        p.X = PBCheque.Location.X + CentimeterToPixel(dr("horizontaldimension"))
                        p.Y = PBCheque.Location.Y + CentimeterToPixel(dr("Verticaldimension"))
                        Label3.Location = p
                        Label3.Width = dr("width")
                        Dim tempLabel3width As Integer = dr("width")
                        ' Label3 receives the line-spacing prefix as leading spaces, built from
                        ' the Linespacing of the row in use after any override.
                        Label3.Text = Space(Val(dr("Linespacing"))) + str
                        Dim Label3height As Integer = CalculateHeight(Nothing)
                        Dim Label3size As New System.Drawing.Size(tempLabel3width, Label3height)
                        Label3.Size = Label3size

                        ' The preview box takes the prefix built from the caller's row, together
                        ' with the size measured for Label3.
                        txtSpotting2.Text = sLineSpace + str
                        txtSpotting2.Width = dr("width")
                        txtSpotting2.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
                        txtSpotting2.TextAlign = Label3.TextAlign
                        txtSpotting2.Size = Label3size
                        txtSpotting2.Location = p
                        txtSpotting2.ForeColor = TextColor1
                    End If

            End Select
            ' txttemp is set from the row in use for every field, using the location p assigned
            ' before the Select.
            txttemp.Width = dr("width")
            txttemp.Font = New System.Drawing.Font(sFontNameReceivable, dr("fontsize"), dr("Lineweight"), System.Drawing.GraphicsUnit.Pixel)
            ' For the words field, the Top and Middle alignments of each column collapse onto one
            ' HorizontalAlignment; any other stored value leaves txttemp's alignment unchanged.
            If dr("Fieldname").ToString() = "txtSpotting" Then
                If dr("Alignment") = ContentAlignment.TopLeft OrElse dr("Alignment") = ContentAlignment.MiddleLeft Then
                    txttemp.TextAlign = HorizontalAlignment.Left
                ElseIf dr("Alignment") = ContentAlignment.TopRight OrElse dr("Alignment") = ContentAlignment.MiddleRight Then
                    txttemp.TextAlign = HorizontalAlignment.Right
                ElseIf dr("Alignment") = ContentAlignment.TopCenter OrElse dr("Alignment") = ContentAlignment.MiddleCenter Then
                    txttemp.TextAlign = HorizontalAlignment.Center
                End If
            Else
                ' Other fields accept either a HorizontalAlignment value (0 Left, 1 Right, 2
                ' Center) or a ContentAlignment middle value (16, 64, 32) for the same three
                ' results.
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

End Class
