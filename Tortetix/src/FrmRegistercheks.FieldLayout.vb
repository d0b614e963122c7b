' Positions and fills one field of a cheque preview at a time. The method receives a layout row
' naming a field, looks up a bank-specific record for that field through objMain.Getbankrecfield,
' and uses that record's position, width, font size, weight and alignment when one exists. It
' builds the field's text from the entry controls and form-level settings such as bHindiNumber,
' bThousandComma, bAutoComp, bAlignDate, language, sDigit and sSymbol, copies it onto the matching
' preview control over PBCheque, and returns it through the ByRef argument. Along the way it
' writes shared form state: bDateSeparated, the displacement values, the four underline points and
' txttemp.
Imports System.Drawing
Imports System.Globalization
Imports GemBox.Spreadsheet
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Serialization

Partial Public Class FrmRegistercheks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' str is ByRef and on return holds the text laid out for this field. Some paths never assign
    ''' it: an empty txtAccountNo or txtAmount, a currency id with no row, bDescPrint set, or an
    ''' unknown field name. In those cases the caller gets back its own incoming value. For
    ''' txtAccountNo and txtCorrectamount, that incoming value is also what gets displayed.
    ''' </summary>
    Private Sub SetFieldPrperties(dr As DataRow, ByRef str As String)
        Try
            Dim dtrecfield As New DataTable
            ' The bank record for this field and bank, if any, overrides the passed-in row.
            ' dtrecfield is also read again directly in the txtUnderlinecheck case.
            dtrecfield = objMain.Getbankrecfield(dr("Fieldname"), dr("bankrecid"))

            ' Val turns the Linespacing column into a count of leading spaces, so "3" gives three
            ' spaces and a non-numeric value gives none. This prefix is used only for the
            ' txtSpotting text.
            Dim sLineSpacing As String = Space(Val(dr("Linespacing")))
            Dim cLocation As New Point
            ' The swap must happen before any layout column is read, so every later dr(...) lookup
            ' comes from the bank record when one was found. Reassigning the ByVal parameter does
            ' not change the caller's row.
            If dtrecfield.Rows.Count > 0 Then
                dr = dtrecfield.Rows(0)
            End If
            ' Field positions are offsets from the top-left of PBCheque, converted from the stored
            ' centimetre values. txttemp is moved there for every field.
            cLocation.X = PBCheque.Location.X + CentimeterToPixel(dr("horizontaldimension"))
            cLocation.Y = PBCheque.Location.Y + CentimeterToPixel(dr("Verticaldimension"))
            txttemp.Location = cLocation
            Dim fclr As Color = Color.FromName(sFontNameColor)
            ' fsize is only used for the Label1 and Label3 fonts; the other controls read fontsize
            ' from the row directly.
            Dim fsize As Single = dr("fontsize")

            Select Case dr("Fieldname").ToString
                Case "txtdate"
                    ' An unchecked date box gives an empty string, but the translation and spacing
                    ' steps below still run on it.
                    If CkBDate.Checked = False Then
                        str = ""
                    Else
                        ' The short date uses the current culture and has "/" swapped for
                        ' DateSeparator. The reordering below needs at least three parts split by
                        ' DateSeparator; with fewer, the index 2 lookup throws and the exception
                        ' reaches the caller.
                        str = txtdate.Value.ToShortDateString.Replace("/", DateSeparator)
                        If bAlignDate Then
                            ' Reverses the order of the three parts, so a DD-MM-YYYY text becomes
                            ' YYYY-MM-DD.
                            str = str.Split(DateSeparator)(2) & DateSeparator & str.Split(DateSeparator)(1) & DateSeparator & str.Split(DateSeparator)(0)

                        End If
                    End If
                    If bHindiNumber Then
                        str = TranslateNumerals(str)
                    End If
                    ' The DBNull test comes first, and AndAlso short-circuits, so a null column is
                    ' never compared with 1. This writes the form-level bDateSeparated, unlike the
                    ' txtduedate case, which uses a local.
                    If Not IsDBNull(dr("DateSeparated")) AndAlso dr("DateSeparated") = 1 Then
                        bDateSeparated = True
                    Else
                        bDateSeparated = False
                    End If
                    ' By De Morgan the test holds when bShowDateIntermittently is True, or the
                    ' bank id is 287, or the record asks for separated dates. Separators are then
                    ' removed and every character is prefixed with two spaces. For example,
                    ' DD-MM-YYYY becomes eight characters, each preceded by two spaces, 24
                    ' characters in all including a leading gap.
                    If Not (bShowDateIntermittently = False AndAlso iBBankID <> 287) OrElse bDateSeparated Then
                        str = str.Replace(DateSeparator, "")
                        Dim s As String = ""
                        For i As Integer = 0 To str.Length - 1
                            s = s & "  " & str.Chars(i)
                        Next
                        str = s
                    End If

                    txtdate2.Text = str
                    txtdate2.Width = dr("width")
                    txtdate2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtdate2.TextAlign = dr("Alignment")
                    txtdate2.ForeColor = fclr
                    txtdate2.Location = cLocation

                Case "txtPlace"
                    str = txtPlace.Text
                    txtPlace2.Text = str
                    txtPlace2.Width = dr("width")
                    txtPlace2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtPlace2.TextAlign = dr("Alignment")
                    txtPlace2.Location = cLocation
                    txtPlace2.ForeColor = fclr
                Case "txtBeneficiaryName"
                    str = txtBeneficiaryName.Text
                    Label1.Width = dr("width")
                    Dim fLabelSize As Single = dr("fontsize")
                    Label1.Font = New Font(sFontName, fsize, dr("Lineweight"), GraphicsUnit.Pixel)
                    ' Accepts both ContentAlignment top values and the numbers 16, 64 and 32,
                    ' which are ContentAlignment.MiddleLeft, MiddleRight and MiddleCenter, and
                    ' maps each to its top variant. Any other value leaves Label1's alignment as
                    ' it was.
                    If dr("Alignment") = ContentAlignment.TopLeft OrElse dr("Alignment") = 16 Then
                        Label1.TextAlign = ContentAlignment.TopLeft
                    ElseIf dr("Alignment") = ContentAlignment.TopRight OrElse dr("Alignment") = 64 Then
                        Label1.TextAlign = ContentAlignment.TopRight
                    ElseIf dr("Alignment") = ContentAlignment.TopCenter OrElse dr("Alignment") = 32 Then
                        Label1.TextAlign = ContentAlignment.TopCenter
                    End If
                    cLocation.X = PBCheque.Location.X + CentimeterToPixel(dr("horizontaldimension"))
                    cLocation.Y = PBCheque.Location.Y + CentimeterToPixel(dr("Verticaldimension"))

                    Label1.Location = cLocation
                    Label1.Width = dr("width")
                    Dim W As Integer = dr("width")
                    ' Text and width are set before CalculateHeight runs. The resulting height,
                    ' with the row's width, sizes both Label1 and txtBeneficiaryName2, so the two
                    ' stay the same size.
                    Label1.Text = str

                    Dim H As Integer = CalculateHeight(Label1)
                    Dim oSize As New Size(W, H)
                    Label1.Size = oSize

                    ' Each ampersand is doubled only on the displayed copy, so a control that
                    ' treats & as a mnemonic prefix still shows it literally. str and Label1 keep
                    ' the single ampersand.
                    txtBeneficiaryName2.Text = str.Replace("&", "&&")
                    txtBeneficiaryName2.Width = dr("width")
                    txtBeneficiaryName2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtBeneficiaryName2.TextAlign = Label1.TextAlign

                    txtBeneficiaryName2.Size = oSize
                    txtBeneficiaryName2.Location = cLocation
                    txtBeneficiaryName2.ForeColor = fclr
                Case "txtFullamount"
                    str = txtAmount.Text
                    If bAutoComp AndAlso Not String.IsNullOrEmpty(str) Then
                        ' With auto-completion on, the amount gets exactly as many decimals as
                        ' sDigit has characters. For example, with sDigit "00", 1234.5 becomes
                        ' "1234.50". A non-numeric amount makes CDbl throw, and that error reaches
                        ' the caller.
                        str = String.Format("{0:###0." & sDigit & "}", CDbl(str))

                    End If
                    If bThousandComma AndAlso Not String.IsNullOrEmpty(str) Then
                        If CheckValInt(str) = True Then
                            ' The text is split on the current culture's decimal separator. When
                            ' the fraction is present and converts to zero, it is reattached after
                            ' grouping, so "1234.00" becomes "1,234.00". Any other fraction is
                            ' left out, because the whole value is formatted with no decimal
                            ' places.
                            Dim arr As String() = str.Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                            If arr.Length > 1 AndAlso Not IsNothing(arr(1)) AndAlso arr(1) <> "" AndAlso CInt(arr(1)) = 0 Then
                                str = String.Format("{0:#,##0}", CDbl(str)) & NumberFormatInfo.CurrentInfo.NumberDecimalSeparator & arr(1)
                            Else
                                str = String.Format("{0:#,##0}", CDbl(str))
                            End If
                        Else
                            Try
                                ' For fr-FR, the separator is whichever of "." or "," the text
                                ' contains, with "." checked first. The grouping itself uses the
                                ' current culture, not the numberInfo created here.
                                If language = "fr-FR" Then
                                    Dim numberInfo As New CultureInfo("fr-FR")
                                    Dim separator As String = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
                                    If str.Contains(".") Then
                                        separator = "."
                                    Else
                                        If str.Contains(",") Then
                                            separator = ","
                                        End If
                                    End If

                                    Dim arr As String() = str.Split(separator)
                                    ' A non-zero fraction is kept verbatim after the grouped
                                    ' integer part, so "1234,5" becomes the grouped 1234 followed
                                    ' by ",5". A trailing separator, as in "1234,", keeps only the
                                    ' grouped integer part. A zero fraction, or no separator at
                                    ' all, formats the whole text as a whole number.
                                    If arr.Length > 1 AndAlso Not IsNothing(arr(1)) AndAlso arr(1) <> "" AndAlso CInt(arr(1)) <> 0 Then
                                        str = String.Format("{0:#,##0}", CDbl(arr(0))) & separator & arr(1)
                                    Else
                                        If arr.Length > 1 AndAlso Not IsNothing(arr(1)) AndAlso arr(1) = "" Then
                                            str = String.Format("{0:#,##0}", CDbl(arr(0)))
                                        Else
                                            str = String.Format("{0:#,##0}", CDbl(str))
                                        End If
                                    End If

                                Else
                                    ' Outside fr-FR, the grouped amount gets sDigit decimal
                                    ' places; with sDigit "00", 1234.5 becomes "1,234.50".
                                    str = String.Format("{0:#,##0." & sDigit & "}", CDbl(str))
                                End If
                            Catch ex As Exception

                            End Try

                        End If
                    End If
                    ' Numeral translation comes after grouping, then the symbol is added on both
                    ' sides, so with a symbol "*" the result reads "*1,234*". An empty amount gets
                    ' neither.
                    If Not String.IsNullOrEmpty(str) Then
                        If bHindiNumber Then
                            str = TranslateNumerals(str)
                        End If
                        str = sSymbol & str & sSymbol
                    End If
                    txtFullamount2.Text = str
                    txtFullamount2.Width = dr("width")
                    txtFullamount2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtFullamount2.TextAlign = dr("Alignment")
                    ' The text is measured with the control's own font. If it is wider than the
                    ' configured width, the control widens to the measured width plus 7 pixels;
                    ' otherwise it goes back to the row's width. The Graphics object is released
                    ' straight after measuring.
                    Dim g As Graphics = txtFullamount2.CreateGraphics
                    Dim sz As SizeF = g.MeasureString(str, txtFullamount2.Font)
                    g.Dispose()
                    If sz.Width > txtFullamount2.Width Then
                        txtFullamount2.Width = sz.Width + 7
                    Else
                        txtFullamount2.Width = dr("width")
                    End If
                    txtFullamount2.Location = cLocation
                    txtFullamount2.ForeColor = fclr
                Case "cmbcurrency"
                    str = cmbcurrency.SelectedValue
                    txtCurrency2.Text = str
                    txtCurrency2.Width = dr("width")
                    txtCurrency2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtCurrency2.TextAlign = dr("Alignment")
                    txtCurrency2.Location = cLocation
                    txtCurrency2.ForeColor = fclr
                Case "txtCurrency"
                    Dim dt As New DataTable
                    ' The currency abbreviation is looked up by the combo's selected id. When no
                    ' row comes back, both str and txtCurrency2 keep their previous state. This is
                    ' the only case that sets a control's Visible to True.
                    dt = objTools.Getcurrencybyid(cmbcurrency.SelectedValue)
                    If dt.Rows.Count > 0 Then
                        str = dt.Rows(0)("abbreviation")
                        txtCurrency2.Text = str
                        txtCurrency2.Width = dr("width")
                        txtCurrency2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                        txtCurrency2.TextAlign = dr("Alignment")
                        txtCurrency2.Location = cLocation
                        txtCurrency2.Visible = True
                        txtCurrency2.ForeColor = fclr
                    End If

                Case "txtCheckstatement"
                    ' When bDescPrint is set, neither str nor txtCheckstatement2 is touched.
                    If bDescPrint = False Then
                        str = txtCheckstatement.Text
                        txtCheckstatement2.Text = str
                        txtCheckstatement2.Width = dr("width")
                        txtCheckstatement2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                        txtCheckstatement2.TextAlign = dr("Alignment")
                        txtCheckstatement2.Location = cLocation
                        txtCheckstatement2.ForeColor = fclr
                    End If
                Case "txtUnderlinecheck"
                    str = txtUnderlinecheck.Text
                    txtUnderlinecheck2.Text = str
                    txtUnderlinecheck2.Width = dr("width")
                    txtUnderlinecheck2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtUnderlinecheck2.TextAlign = dr("Alignment")
                    txtUnderlinecheck2.Location = cLocation
                    txtUnderlinecheck2.ForeColor = fclr
                    ' Both displacements are reset first, so a field with no bank record, a null
                    ' or empty column, or an unconvertible value ends up with zero offsets. The
                    ' values are read from dtrecfield, never from the passed-in row.
                    DisplacementV_L = 0
                    DisplacementH_L = 0
                    If dtrecfield.Rows.Count > 0 Then
                        Try

                            If Not IsDBNull(dtrecfield.Rows(0)("DisplacementV")) AndAlso Not String.IsNullOrEmpty(dtrecfield.Rows(0)("DisplacementV")) Then
                                DisplacementV_L = dtrecfield.Rows(0)("DisplacementV")
                            Else
                                DisplacementV_L = 0
                            End If
                            If Not IsDBNull(dtrecfield.Rows(0)("DisplacementH")) AndAlso Not String.IsNullOrEmpty(dtrecfield.Rows(0)("DisplacementH")) Then
                                DisplacementH_L = dtrecfield.Rows(0)("DisplacementH")
                            Else
                                DisplacementH_L = 0
                            End If
                        Catch ex As Exception
                            DisplacementV_L = 0
                            DisplacementH_L = 0
                        End Try

                    End If

                    ' The two underline segments are placed from PBCheque's corner plus the
                    ' displacements only, not from the field's centimetre position. With zero
                    ' displacement, line1 runs from (0,45) to (70,-25) and line2 from (0,70) to
                    ' (70,0). Both fall 70 pixels over 70, so they are parallel and 25 pixels
                    ' apart vertically.
                    line1Start.X = PBCheque.Location.X + DisplacementH_L
                    line1Start.Y = PBCheque.Location.Y + 45 + DisplacementV_L
                    line1End.X = PBCheque.Location.X + 45 + DisplacementH_L + 25
                    line1End.Y = PBCheque.Location.Y + DisplacementV_L - 25
                    line2Start.X = PBCheque.Location.X + DisplacementH_L
                    line2Start.Y = PBCheque.Location.Y + 70 + DisplacementV_L
                    line2End.X = PBCheque.Location.X + 70 + DisplacementH_L
                    line2End.Y = PBCheque.Location.Y + DisplacementV_L

                Case "txtsignaturename"
                    str = txtsignaturename.Text
                    txtsignaturename2.Text = str
                    txtsignaturename2.Width = dr("width")
                    txtsignaturename2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtsignaturename2.TextAlign = dr("Alignment")
                    txtsignaturename2.Location = cLocation
                    txtsignaturename2.ForeColor = fclr
                Case "txtduedate"
                    str = txtduedate.Value.ToShortDateString.Replace("/", DateSeparator)
                    If bAlignDate Then
                        str = str.Split(DateSeparator)(2) & DateSeparator & str.Split(DateSeparator)(1) & DateSeparator & str.Split(DateSeparator)(0)

                    End If
                    ' This local shadows the form-level bDateSeparated, so the due date never
                    ' changes the shared flag that the txtdate case sets.
                    Dim bDateSeparated As Boolean = False
                    If Not IsDBNull(dr("DateSeparated")) AndAlso dr("DateSeparated") = 1 Then
                        bDateSeparated = True
                    End If


                    ' Same spacing rule as the issue date: separators removed and two spaces
                    ' before every character. Here, though, numeral translation is not applied.
                    If Not (bShowDateIntermittently = False AndAlso iBBankID <> 287) OrElse bDateSeparated = True Then
                        str = str.Replace(DateSeparator, "")
                        Dim temp As String = ""
                        For i As Integer = 0 To str.Length - 1
                            temp = temp & "  " & str.Chars(i)
                        Next
                        str = temp
                    End If

                    txtduedate2.Text = str
                    txtduedate2.Width = dr("width")
                    txtduedate2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtduedate2.TextAlign = dr("Alignment")
                    txtduedate2.Location = cLocation
                    txtduedate2.ForeColor = fclr
                Case "txtAccountNo"
                    ' An empty account box leaves str at the caller's value, and that value is
                    ' shown on txtAccountNo2.
                    If Not String.IsNullOrEmpty(txtAccountNo.Text) Then
                        str = txtAccountNo.Text
                    End If
                    txtAccountNo2.Text = str
                    txtAccountNo2.Width = dr("width")
                    txtAccountNo2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtAccountNo2.TextAlign = dr("Alignment")
                    txtAccountNo2.Location = cLocation
                    txtAccountNo2.ForeColor = fclr

                Case "txtCorrectamount"
                    If Not String.IsNullOrEmpty(txtAmount.Text) Then
                        ' Only the integer part is wanted. A trailing dot is removed, so "1234."
                        ' becomes 1234. Otherwise the dot becomes the current decimal separator
                        ' and the value is floored, so "1234.56" gives 1234.
                        If txtAmount.Text.EndsWith(".") Then
                            Dim l As String
                            l = txtAmount.Text
                            str = Math.Abs(CLng(l.Replace(".", "")))
                        Else
                            str = Math.Floor(CDbl(txtAmount.Text.Replace(".", NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)))
                        End If
                    End If
                    If bThousandComma AndAlso Not String.IsNullOrEmpty(str) Then
                        ' CInt limits grouped amounts to the Int32 range; a larger amount throws
                        ' and the error reaches the caller.
                        str = String.Format("{0:#,##0}", CInt(str))
                    End If
                    If Not String.IsNullOrEmpty(str) Then
                        If bHindiNumber Then
                            str = TranslateNumerals(str)
                        End If
                        str = sSymbol & str & sSymbol
                    End If
                    txtCorrectamount2.Text = str
                    txtCorrectamount2.Width = dr("width")
                    txtCorrectamount2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtCorrectamount2.TextAlign = dr("Alignment")
                    txtCorrectamount2.Location = cLocation
                    txtCorrectamount2.ForeColor = fclr
                Case "txtFractionalamount"
                    If String.IsNullOrEmpty(txtAmount.Text) Then
                        str = ""
                    Else
                        Dim arr As String()
                        If txtAmount.Text.EndsWith(".") Then
                            Dim l As String
                            l = txtAmount.Text
                            ' FormatNumber rounds to sDigit.Length decimals, and the part after
                            ' the current decimal separator becomes the fraction. For example,
                            ' with sDigit "00", "1234.5" gives "50". A trailing dot is removed
                            ' first, so the fraction comes out as zeros.
                            arr = FormatNumber(CDbl(l.Replace(".", "")), sDigit.Length).Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)

                        Else
                            arr = FormatNumber(CDbl(txtAmount.Text.Replace(".", NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)), sDigit.Length).Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)

                        End If

                        ' When the formatted number has no decimal part, for instance when
                        ' sDigit.Length is zero, the field falls back to sDigit itself. PadLeft
                        ' keeps a short fraction at sDigit's width.
                        If arr.Length = 2 Then
                            str = arr(1).ToString.PadLeft(sDigit.Length, "0")
                        Else
                            str = sDigit
                        End If
                    End If
                    ' Translation runs even when the amount is empty, unlike the full and integer
                    ' amount cases.
                    If bHindiNumber Then
                        str = TranslateNumerals(str)
                    End If
                    txtFractionalamount2.Text = str
                    txtFractionalamount2.Width = dr("width")
                    txtFractionalamount2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                    txtFractionalamount2.TextAlign = dr("Alignment")
                    txtFractionalamount2.Location = cLocation
                    txtFractionalamount2.ForeColor = fclr
                Case "txtSpotting"
                    If Not String.IsNullOrEmpty(txtAmount.Text) Then
                        Dim cor As String
                        ' The branch is chosen by language. ar-JO converts with CDbl under the
                        ' current culture. en-GB passes the raw string. Every other language
                        ' parses with en-US rules, so "." is the decimal point whatever the
                        ' current culture is.
                        If txtAmount.Text.EndsWith(".") Then
                            Dim l As String
                            l = txtAmount.Text
                            cor = l.Replace(".", "")
                        Else
                            cor = txtAmount.Text
                        End If
                        If language = "ar-JO" Then
                            str = ZALRETRA(CDbl(cor), cmbcurrency.SelectedValue, True, False)
                        ElseIf language = "en-GB" Then
                            str = ZALRETRAEnglish(cor, cmbcurrency.SelectedValue, True, False)
                        Else
                            str = ZALRETRAFrance(Double.Parse(cor, New CultureInfo("en-US")), cmbcurrency.SelectedValue, True, False)
                        End If

                        ' Symboltafqeet wraps the text on both sides only when it is set.
                        If Not String.IsNullOrEmpty(Symboltafqeet) Then
                            str = Symboltafqeet & str & Symboltafqeet
                        End If
                        Label3.Width = dr("width")
                        Dim fLabelSize As Single = dr("fontsize")
                        Label3.Font = New Font(sFontName, fsize, dr("Lineweight"), GraphicsUnit.Pixel)
                        ' Same alignment mapping as Label1: top values, or MiddleLeft, MiddleRight
                        ' and MiddleCenter (16, 64, 32), become the matching top alignment.
                        If dr("Alignment") = ContentAlignment.TopLeft OrElse dr("Alignment") = 16 Then
                            Label3.TextAlign = ContentAlignment.TopLeft
                        ElseIf dr("Alignment") = ContentAlignment.TopRight OrElse dr("Alignment") = 64 Then
                            Label3.TextAlign = ContentAlignment.TopRight
                        ElseIf dr("Alignment") = ContentAlignment.TopCenter OrElse dr("Alignment") = 32 Then
                            Label3.TextAlign = ContentAlignment.TopCenter
                        End If
                        cLocation.X = PBCheque.Location.X + CentimeterToPixel(dr("horizontaldimension"))
                        cLocation.Y = PBCheque.Location.Y + CentimeterToPixel(dr("Verticaldimension"))

                        Label3.Location = cLocation
                        Label3.Width = dr("width")
                        Dim W As Integer = dr("width")
                        Label3.Text = Space(Val(dr("Linespacing"))) + str

                        Dim H As Integer = CalculateHeight(Nothing)
                        Dim oSize As New Size(W, H)
                        Label3.Size = oSize

                        ' With UseMnemonic off, ampersands in the text appear as typed, so no
                        ' doubling is needed here, unlike the beneficiary name.
                        txtSpotting2.UseMnemonic = False
                        txtSpotting2.Text = sLineSpacing + str
                        txtSpotting2.Width = dr("width")
                        txtSpotting2.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
                        txtSpotting2.TextAlign = Label3.TextAlign

                        txtSpotting2.Size = oSize
                        txtSpotting2.Location = cLocation
                        txtSpotting2.ForeColor = fclr
                    End If
            End Select
            ' txttemp takes the final row's width, font and alignment for every field, including
            ' ones that matched no case above.
            txttemp.Width = dr("width")
            txttemp.Font = New Font(sFontName, dr("fontsize"), dr("Lineweight"), GraphicsUnit.Pixel)
            ' For txtSpotting, the stored value is read as a ContentAlignment, top or middle, and
            ' mapped to the matching HorizontalAlignment.
            If dr("Fieldname").ToString = "txtSpotting" Then
                If dr("Alignment") = ContentAlignment.TopLeft OrElse dr("Alignment") = ContentAlignment.MiddleLeft Then
                    txttemp.TextAlign = HorizontalAlignment.Left
                ElseIf dr("Alignment") = ContentAlignment.TopRight OrElse dr("Alignment") = ContentAlignment.MiddleRight Then
                    txttemp.TextAlign = HorizontalAlignment.Right
                ElseIf dr("Alignment") = ContentAlignment.TopCenter OrElse dr("Alignment") = ContentAlignment.MiddleCenter Then
                    txttemp.TextAlign = HorizontalAlignment.Center
                End If
            Else
                ' For other fields, 0, 1 and 2 are the HorizontalAlignment values Left, Right and
                ' Center, and 16, 64 and 32 are ContentAlignment MiddleLeft, MiddleRight and
                ' MiddleCenter. Any other value leaves txttemp's alignment unchanged.
                If dr("Alignment") = 0 OrElse dr("Alignment") = 16 Then
                    txttemp.TextAlign = HorizontalAlignment.Left
                ElseIf dr("Alignment") = 1 OrElse dr("Alignment") = 64 Then
                    txttemp.TextAlign = HorizontalAlignment.Right

                ElseIf dr("Alignment") = 2 OrElse dr("Alignment") = 32 Then
                    txttemp.TextAlign = HorizontalAlignment.Center
                End If
            End If
        Catch ex As Exception
            ' Errors from any case reach the caller. The only failures handled locally are the
            ' fr-FR grouping block and the displacement reads.
            Throw ex
        End Try

    End Sub
End Class
