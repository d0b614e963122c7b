' Edits the receivable cheque print settings. On load it fills the font and colour pickers, then
' fillData copies the first stored settings row and the crossing defaults into the controls. The
' OK button copies every control back into module-level globals so the running session uses the
' new values, then saves both sets through objMain and closes. The colour combo drives btnColor's
' back colour, and btnColor's colour name is what gets saved, so picking a colour reaches the
' saved settings only through that handler.
Imports System.Drawing.Text

Public Class frmReceivableSettings
    ''' <summary>
    ''' The culture is set before InitializeComponent so that the localized resources the designer
    ''' code loads follow the language setting. Moving these lines after that call would leave the
    ''' form in the previous culture.
    ''' </summary>
    Public Sub New()

        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Adding the composited extended style makes Windows double-buffer the painting of the form
    ''' and all its child controls, which cuts flicker on a form with many controls.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000  ' WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' The defaults "Arial" and "black" are set before fillData runs, so a stored font or colour
    ''' overrides them and a missing one leaves them in place. Any exception from fillData ends up
    ''' in this method's handler and is only logged, so the form still opens with whatever was
    ''' filled up to that point.
    ''' </summary>
    Private Sub frmReceiptSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The same localized tooltip is attached to the group box, both labels and the
            ' checkbox, so hovering over any part of that setting shows it.
            ToolTip1.SetToolTip(Me.GroupBox12, ResCheque.GetString("UpdateDateWhenPrint"))
            ToolTip1.SetToolTip(Me.Label23, ResCheque.GetString("UpdateDateWhenPrint"))
            ToolTip1.SetToolTip(Me.Label22, ResCheque.GetString("UpdateDateWhenPrint"))
            ToolTip1.SetToolTip(Me.CkBUpdateDateP, ResCheque.GetString("UpdateDateWhenPrint"))

            Dim fontsCollection As New InstalledFontCollection()
            ' Font enumeration has its own empty handler, so a failure here leaves a partial font
            ' list but still lets the colours and stored data load.
            Try
                For Each family As FontFamily In fontsCollection.Families
                    cmbFonts.Items.Add(family.Name)
                Next
            Catch
            End Try

            cmbFonts.Text = "Arial"

            For i As Integer = 0 To GetColors().Count - 1
                cmbColor.Items.Add(GetColors()(i))
            Next
            cmbColor.Text = "black"

            Call fillData()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Reads only the first row of each table and does nothing for a table with no rows. Most flags
    ''' are stored as integers where 1 means checked. Only Symboltafqeet, FontName and FontColorName
    ''' are tested for DBNull. A null in any other column makes CInt or CStr throw, which skips
    ''' every control after it.
    ''' </summary>
    Private Sub fillData()
        Try
            Dim dt As New DataTable : dt = objMain.GetReceivableSettings()
            If dt.Rows.Count > 0 Then

                If CInt(dt.Rows(0)("AlignDate")) = 1 Then
                    CkBAlignDate.Checked = True
                Else
                    CkBAlignDate.Checked = False
                End If

                If CInt(dt.Rows(0)("AutoComp")) = 1 Then
                    CkBAutoComp.Checked = True
                Else
                    CkBAutoComp.Checked = False
                End If
                If CInt(dt.Rows(0)("DescPrint")) = 1 Then
                    CkBDescPrint.Checked = True
                Else
                    CkBDescPrint.Checked = False
                End If
                ' ThousandComma is inverted: a stored 0 checks the box and any other value clears
                ' it. The save handler writes it back the same way.
                If CInt(dt.Rows(0)("ThousandComma")) = 0 Then
                    CkBthousandcomma.Checked = True
                Else
                    CkBthousandcomma.Checked = False
                End If
                If CInt(dt.Rows(0)("PrintRight")) = 1 Then
                    CkBPrintRight.Checked = True
                Else
                    CkBPrintRight.Checked = False
                End If
                If CInt(dt.Rows(0)("HideCurrency")) = 1 Then
                    CkBHideCurrency.Checked = True
                Else
                    CkBHideCurrency.Checked = False
                End If
                If CInt(dt.Rows(0)("HideCountry")) = 1 Then
                    CkBHideCountry.Checked = True
                Else
                    CkBHideCountry.Checked = False
                End If

                txtSymbol.Text = CStr(dt.Rows(0)("Symbol"))
                txtPlace.Text = CStr(dt.Rows(0)("Place"))
                txtMaxNodigits.Text = CStr(dt.Rows(0)("MaxNodigits"))
                txtSign.Text = CStr(dt.Rows(0)("Sign"))
                txtSign2.Text = CStr(dt.Rows(0)("Sign2"))

                If CInt(dt.Rows(0)("HindiNumber")) = 1 Then
                    CkBHindi.Checked = True
                Else
                    CkBHindi.Checked = False
                End If

                If CInt(dt.Rows(0)("UpdateDateP")) = 1 Then
                    CkBUpdateDateP.Checked = True
                Else
                    CkBUpdateDateP.Checked = False
                End If
                If CInt(dt.Rows(0)("ShowDateIntermittently")) = 1 Then
                    CkBDateIntermittently.Checked = True
                Else
                    CkBDateIntermittently.Checked = False
                End If
                If CInt(dt.Rows(0)("MaaaTafqeet")) = 1 Then
                    CkBMaaaTafqeet.Checked = True
                Else
                    CkBMaaaTafqeet.Checked = False
                End If

                If Not IsDBNull(dt.Rows(0)("Symboltafqeet")) Then
                    txtsymboltafqeet.Text = CStr(dt.Rows(0)("Symboltafqeet"))
                End If
                If Not IsDBNull(dt.Rows(0)("FontName")) Then
                    cmbFonts.Text = CStr(dt.Rows(0)("FontName"))
                End If

                If CInt(dt.Rows(0)("FullCurrencyName")) = 1 Then
                    CkBFullCurrencyName.Checked = True
                Else
                    CkBFullCurrencyName.Checked = False
                End If
                If CInt(dt.Rows(0)("fieldmandatory")) = 1 Then
                    ChkBfieldmandatory.Checked = True
                Else
                    ChkBfieldmandatory.Checked = False
                End If

                If CInt(dt.Rows(0)("CurrencyParts")) = 1 Then
                    CkBCurrencyParts.Checked = True
                Else
                    CkBCurrencyParts.Checked = False
                End If

                If CInt(dt.Rows(0)("PrintSpecial")) = 1 Then
                    CkBPrintSpecial.Checked = True
                Else
                    CkBPrintSpecial.Checked = False
                End If

                If CInt(dt.Rows(0)("DontEmptyChqCross")) = 1 Then
                    CKBDontEmptyChqCross.Checked = True
                Else
                    CKBDontEmptyChqCross.Checked = False
                End If
                If CInt(dt.Rows(0)("ReverseBeginPrint")) = 1 Then
                    CkBReverseBeginPrint.Checked = True
                Else
                    CkBReverseBeginPrint.Checked = False
                End If

                If CInt(dt.Rows(0)("OldFormReceipt")) = 1 Then
                    ChkBOldFormReceipt.Checked = True
                Else
                    ChkBOldFormReceipt.Checked = False
                End If

                txtDateSeparator.Text = CStr(dt.Rows(0)("DateSeparator"))

                ' A stored value such as "Color [Black]" is reduced step by step to " [Black]",
                ' then " [Black", then " Black", and after Trim to "Black", so Color.FromName gets
                ' a plain name. A value already stored as "Black" passes through unchanged.
                If Not IsDBNull(dt.Rows(0)("FontColorName")) Then
                    sFontNameColorReceivable = dt.Rows(0)("FontColorName")
                    sFontNameColorReceivable = sFontNameColorReceivable.Replace("Color", "")
                    sFontNameColorReceivable = sFontNameColorReceivable.Replace("]", "")
                    sFontNameColorReceivable = sFontNameColorReceivable.replace("[", "").trim
                    btnColor.BackColor = Color.FromName(CStr(sFontNameColorReceivable))

                    ' The combo and the preview labels get the raw stored text, not the stripped
                    ' global, so they match btnColor only when the stored value is a plain colour
                    ' name.
                    cmbColor.Text = CStr(dt.Rows(0)("FontColorName"))
                    Label41.ForeColor = Color.FromName(cmbColor.Text)
                    Label40.ForeColor = Color.FromName(cmbColor.Text)
                End If
            End If

            ' The crossing defaults are held as three values for each of Arabic, English and
            ' French, and each one goes to its own text box.
            Dim dtrecdefault As New DataTable : dtrecdefault = objMain.GetReceivableCrossingdefault
            If dtrecdefault.Rows.Count > 0 Then
                Me.txtVal1_AR.Text = CStr(dtrecdefault.Rows(0)("Val1_AR"))
                Me.txtVal2_AR.Text = CStr(dtrecdefault.Rows(0)("Val2_AR"))
                Me.txtVal3_AR.Text = CStr(dtrecdefault.Rows(0)("Val3_AR"))

                Me.txtVal1_EN.Text = CStr(dtrecdefault.Rows(0)("Val1_EN"))
                Me.txtVal2_EN.Text = CStr(dtrecdefault.Rows(0)("Val2_EN"))
                Me.txtVal3_EN.Text = CStr(dtrecdefault.Rows(0)("Val3_EN"))

                Me.txtVal1_FR.Text = CStr(dtrecdefault.Rows(0)("Val1_FR"))
                Me.txtVal2_FR.Text = CStr(dtrecdefault.Rows(0)("Val2_FR"))
                Me.txtVal3_FR.Text = CStr(dtrecdefault.Rows(0)("Val3_FR"))

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Each checkbox produces two values: an integer, where 1 means checked, for the database, and
    ''' a Boolean global for the current session. The globals are all assigned before anything is
    ''' saved. If either database call throws, the session already holds the new values, the error
    ''' is logged and the form stays open. The form closes only after both saves succeed.
    ''' </summary>
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            Dim auto As Integer = 0
            If Me.CkBAutoComp.Checked = True Then
                auto = 1
                bAutoCompReceivable = True
            Else
                bAutoCompReceivable = False
            End If
            Dim alignDate As Integer = 0
            If Me.CkBAlignDate.Checked = True Then
                alignDate = 1
                bAlignDateReceivable = True
            Else
                bAlignDateReceivable = False
            End If
            Dim DescPrint As Integer = 0
            If Me.CkBDescPrint.Checked = True Then
                DescPrint = 1
                bDescPrintReceivable = True
            Else
                bDescPrintReceivable = False
            End If
            ' This mapping is inverted to match fillData: a checked box stores 0 and sets the
            ' global to False. An unchecked box stores 1 and sets it to True.
            Dim ThousandComma As Integer = 1
            If Me.CkBthousandcomma.Checked = True Then
                ThousandComma = 0
                bThousandCommaReceivable = False
            Else
                bThousandCommaReceivable = True
            End If
            Dim PrintRight As Integer = 0
            If Me.CkBPrintRight.Checked = True Then
                PrintRight = 1
                bPrintRightReceivable = True
            Else
                bPrintRightReceivable = False
            End If
            Dim HideCurrency As Integer = 0
            If Me.CkBHideCurrency.Checked = True Then
                HideCurrency = 1
                bHideCurrencyReceivable = True
            Else
                bHideCurrencyReceivable = False
            End If

            Dim HideCountry As Integer = 0
            If Me.CkBHideCountry.Checked = True Then
                HideCountry = 1
                bHideCountryReceivable = True
            Else
                bHideCountryReceivable = False
            End If

            sSymbolReceivable = Me.txtSymbol.Text
            sSignReceivable = Me.txtSign.Text
            sSign2Receivable = Me.txtSign2.Text

            sPlaceReceivable = Me.txtPlace.Text
            sMaxNodigitsReceivable = Me.txtMaxNodigits.Text

            Dim HindiNumber As Integer = 0
            If Me.CkBHindi.Checked = True Then
                HindiNumber = 1
                bHindiNumberReceivable = True
            Else
                bHindiNumberReceivable = False
            End If
            Dim UpdateDateP As Integer = 0
            If Me.CkBUpdateDateP.Checked = True Then
                bUpdateDatePReceivable = True
                UpdateDateP = 1
            Else
                bUpdateDatePReceivable = False
            End If

            Dim ShowDateIntermittently As Integer = 0
            If Me.CkBDateIntermittently.Checked = True Then
                ShowDateIntermittently = 1
                bShowDateIntermittentlyReceivable = True
            Else
                bShowDateIntermittentlyReceivable = False
            End If

            Dim MaaaTafqeet As Integer = 0
            If Me.CkBMaaaTafqeet.Checked = True Then
                MaaaTafqeet = 1
                bMaaaTafqeetReceivable = True
            Else
                bMaaaTafqeetReceivable = False
            End If

            Dim FullCurrencyName As Integer = 0
            If Me.CkBFullCurrencyName.Checked = True Then
                FullCurrencyName = 1
                bFullCurrencyNameReceivable = True
            Else
                bFullCurrencyNameReceivable = False
            End If

            ' A blank or whitespace-only symbol is saved as "". Any other value is saved trimmed
            ' and also published through Module1.
            Dim Symboltafqeet As String = ""
            If Not String.IsNullOrEmpty(txtsymboltafqeet.Text.Trim) Then
                Symboltafqeet = txtsymboltafqeet.Text.Trim
            End If

            Module1.Symboltafqeet = Symboltafqeet
            sFontNameReceivable = cmbFonts.Text

            Dim fieldmandatory As Integer = 0
            If Me.ChkBfieldmandatory.Checked = True Then
                fieldmandatory = 1
                bfieldmandatoryReceivable = True
            Else
                bfieldmandatoryReceivable = False
            End If

            Dim CurrencyParts As Integer = 0
            If Me.CkBCurrencyParts.Checked = True Then
                CurrencyParts = 1
                bCurrencyPartsReceivable = True
            Else
                bCurrencyPartsReceivable = False
            End If

            ' The global gets the stripped colour name, while the database call below gets
            ' btnColor.BackColor.Name unstripped. For a named colour such as Red, both are "Red".
            sFontNameColorReceivable = btnColor.BackColor.Name
            sFontNameColorReceivable = sFontNameColorReceivable.Replace("Color", "")
            sFontNameColorReceivable = sFontNameColorReceivable.Replace("]", "")
            sFontNameColorReceivable = sFontNameColorReceivable.replace("[", "").trim

            Dim PrintSpecial As Integer = 0
            If Me.CkBPrintSpecial.Checked = True Then
                PrintSpecial = 1
                bPrintSpecialReceivable = True
            Else
                bPrintSpecialReceivable = False
            End If

            ' Blank or whitespace-only input falls back to "/". Any other input is kept untrimmed,
            ' so " - " is saved with its spaces.
            Dim dateSeparate As String = "/"
            If Not String.IsNullOrEmpty(txtDateSeparator.Text.Trim) Then
                dateSeparate = txtDateSeparator.Text
            End If
            DateSeparatorReceivable = dateSeparate

            Dim DontEmptyChqCross As Integer = 0
            If CKBDontEmptyChqCross.Checked = True Then
                DontEmptyChqCross = 1
                bDontEmptyChqCrossReceivable = True
            Else
                bDontEmptyChqCrossReceivable = False
            End If

            Dim ReverseBeginPrint As Integer = 0
            If CkBReverseBeginPrint.Checked = True Then
                ReverseBeginPrint = 1
                bReverseBeginPrintReceivable = True
            Else
                bReverseBeginPrintReceivable = False
            End If

            Dim OldFormReceipt As Integer = 0
            If ChkBOldFormReceipt.Checked = True Then
                OldFormReceipt = 1
                bOldFormReceipt = True
            Else
                bOldFormReceipt = False
            End If

            ' The arguments are positional, so their order must match the parameter order of
            ' UpdateReceivableSettings exactly. The font goes straight from cmbFonts.Text, and the
            ' max-digits and second-sign values come after several later settings rather than next
            ' to their related fields.
            objMain.UpdateReceivableSettings(auto, alignDate, DescPrint, ThousandComma, PrintRight, HideCurrency,
                         sSymbolReceivable, sSignReceivable, sPlaceReceivable, HindiNumber, UpdateDateP, ShowDateIntermittently, MaaaTafqeet,
                         Symboltafqeet, cmbFonts.Text, FullCurrencyName, fieldmandatory, CurrencyParts, btnColor.BackColor.Name.ToString, PrintSpecial, dateSeparate,
                         sMaxNodigitsReceivable, DontEmptyChqCross, ReverseBeginPrint, sSign2Receivable, HideCountry, OldFormReceipt)

            ' Unlike the main settings, all nine crossing default values are trimmed before
            ' saving.
            objMain.UpdateReceivableCrossingdefault(txtVal1_AR.Text.Trim, txtVal2_AR.Text.Trim, txtVal3_AR.Text.Trim,
                                       txtVal1_EN.Text.Trim, txtVal2_EN.Text.Trim, txtVal3_EN.Text.Trim,
                                       txtVal1_FR.Text.Trim, txtVal2_FR.Text.Trim, txtVal3_FR.Text.Trim)

            Me.Close()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Parses each KnownColor name back to its enum value and keeps only members ordered after
    ''' Transparent. This drops Transparent and every member declared before it from the colour
    ''' combo.
    ''' </summary>
    Private Function GetColors() As List(Of String)
        Dim colors As New List(Of String)
        Dim colorNames As String() = [Enum].GetNames(GetType(System.Drawing.KnownColor))
        For Each colorName As String In colorNames
            Dim colorValue As System.Drawing.KnownColor = CType([Enum].Parse(GetType(System.Drawing.KnownColor), colorName), System.Drawing.KnownColor)
            If colorValue > System.Drawing.KnownColor.Transparent Then
                colors.Add(colorName)
            End If
        Next
        Return colors
    End Function
    ''' <summary>
    ''' The bulk update runs only if the first prompt gets Yes and the second prompt gets No. Every
    ''' other combination of answers leaves the data unchanged. Errors from the update or the
    ''' message form are logged and not shown.
    ''' </summary>
    Private Sub btnUpdateAllCheques_Click(sender As Object, e As EventArgs) Handles btnUpdateAllCheques.Click
        Try
            Dim ans As DialogResult = MessageBox.Show("هل انت متاكد من تعديل وضع كل الشيكات إلى مطبوع ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading)
            If ans = Windows.Forms.DialogResult.Yes Then
                ans = MessageBox.Show("التراجع عن التعديل", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading)
                If ans = Windows.Forms.DialogResult.No Then
                    objMain.UpdateAllReceivableChequestoPrinted()
                    ' The result message is shown modally inside Using, so the message form is
                    ' disposed once the user closes it.
                    Using m As New frmMessage With {.cBackColor = Color.Transparent}
                        m.lblMessage.Text = "تمت العملية بنجاح "
                        m.ShowDialog()
                    End Using
                End If
            End If

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub
    Private Sub btnColor_Click(sender As Object, e As EventArgs) Handles btnColor.Click
    End Sub

    ''' <summary>
    ''' Keeps the swatch and both preview labels in step with the chosen name. btnColor.BackColor is
    ''' the value the OK handler saves, so this handler is where a colour choice enters the
    ''' settings.
    ''' </summary>
    Private Sub cmbColor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbColor.SelectedIndexChanged
        btnColor.BackColor = Color.FromName(cmbColor.Text)
        Label41.ForeColor = Color.FromName(cmbColor.Text)
        Label40.ForeColor = Color.FromName(cmbColor.Text)
    End Sub
End Class
