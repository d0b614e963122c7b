' Provides the payment and cheque printing settings form: it loads stored settings into
' checkboxes, text boxes and font and color lists, and writes them back when OK is pressed. The
' Load handler fills the font and color lists with defaults first, then fillData overwrites them
' from the settings table and the crossing default table. The OK handler turns each control into
' an integer for storage and a matching b-prefixed flag that other code reads, then saves both
' tables and closes. The font color's name is passed between the color combo, the color button and
' two preview labels.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.Windows.Forms
Imports System.Drawing

Public Class frmPaySettings
    Public Sub New()

        ' The culture is set before InitializeComponent so anything it loads through resources
        ' uses the chosen language. It applies to the whole UI thread, not only this form.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)

        ' This call is required by the designer.
        InitializeComponent()


    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adds the WS_EX_COMPOSITED extended style, so Windows paints the form and its child
            ' controls together with double buffering, which cuts flicker on a form with many
            ' controls.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Private Sub frmReceiptSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try


            ' The same tooltip is set on the group box, both labels and the checkbox, so hovering
            ' over any part of that option shows it.
            ToolTip1.SetToolTip(GroupBox12, ResCheque.GetString("UpdateDateWhenPrint"))
            ToolTip1.SetToolTip(Label23, ResCheque.GetString("UpdateDateWhenPrint"))
            ToolTip1.SetToolTip(Label22, ResCheque.GetString("UpdateDateWhenPrint"))
            ToolTip1.SetToolTip(CkBUpdateDateP, ResCheque.GetString("UpdateDateWhenPrint"))

            Dim oFont As New System.Drawing.Text.InstalledFontCollection()
            ' Font enumeration has its own Try, so a failure here still leaves the font combo at
            ' "Arial" and loading carries on.
            Try
                For Each _font As FontFamily In oFont.Families
                    cmbFonts.Items.Add(_font.Name)
                Next
            Catch
            End Try
            cmbFonts.Text = "Arial"


            ' The font and color defaults are set before fillData runs, so they are only
            ' overwritten when the stored values are not null.
            For i As Integer = 0 To GetColors.Count - 1
                cmbColor.Items.Add(GetColors(i))
            Next
            cmbColor.Text = "black"

            fillData()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)

        End Try
    End Sub
    ''' <summary>
    ''' Precondition: every column read here without an IsDBNull check must hold a value. A null
    ''' there makes CInt or the text assignment throw, which stops filling the remaining controls.
    ''' If a table has no rows, its controls keep their earlier values.
    ''' </summary>
    Private Sub fillData()
        Try
            Dim dt As New DataTable
            dt = objMain.GetPaymentSettings

            If dt.Rows.Count > 0 Then
                ' Each flag column is stored as an integer, and only the value 1 checks its box.
                ' Any other value, such as 0 or 2, leaves it unchecked.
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
                ' This flag is stored the other way round: 0 checks the box and any other value
                ' unchecks it. The OK handler writes it back the same way, so 0 is saved while the
                ' box is checked.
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
                ' These assignments rely on the implicit conversion from the row's Object value to
                ' String.
                txtSymbol.Text = dt.Rows(0)("Symbol")
                txtPlace.Text = dt.Rows(0)("Place")
                txtMaxNodigits.Text = dt.Rows(0)("MaxNodigits")
                txtSign.Text = dt.Rows(0)("Sign")
                txtSign2.Text = dt.Rows(0)("Sign2")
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
                ' Only the symbol and font name have null checks. When either is null, the control
                ' keeps its current text: empty for the symbol, "Arial" for the font.
                If Not IsDBNull(dt.Rows(0)("Symboltafqeet")) Then
                    txtsymboltafqeet.Text = dt.Rows(0)("Symboltafqeet")
                End If
                If Not IsDBNull(dt.Rows(0)("FontName")) Then
                    cmbFonts.Text = dt.Rows(0)("FontName")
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
                If CInt(dt.Rows(0)("Hide_letter_s")) = 1 Then
                    CkBHide_letter_s.Checked = True
                Else
                    CkBHide_letter_s.Checked = False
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

                txtDateSeparator.Text = dt.Rows(0)("DateSeparator")

                If Not IsDBNull(dt.Rows(0)("FontColorName")) Then
                    ' The stored name is cleaned before Color.FromName is called. For example,
                    ' "Color [Red]" loses "Color", "]" and "[" and is trimmed to "Red". A plain
                    ' name such as "Red" passes through unchanged.
                    sFontNameColor = dt.Rows(0)("FontColorName")
                    sFontNameColor = sFontNameColor.Replace("Color", "")
                    sFontNameColor = sFontNameColor.Replace("]", "")
                    sFontNameColor = sFontNameColor.replace("[", "").trim()
                    btnColor.BackColor = Color.FromName(sFontNameColor)
                    ' The combo shows the raw stored text, and the labels are colored from that
                    ' text, not from the cleaned name.
                    cmbColor.Text = dt.Rows(0)("FontColorName")
                    Label41.ForeColor = Color.FromName(cmbColor.Text)
                    Label40.ForeColor = Color.FromName(cmbColor.Text)

                End If

            End If


            Dim dta As New DataTable
            ' The crossing defaults hold three values for each of the AR, EN and FR languages, and
            ' they load even when the settings table was empty.
            dta = objMain.GetCrossingdefault

            If dta.Rows.Count > 0 Then
                txtVal1_AR.Text = dta.Rows(0)("Val1_AR")
                txtVal2_AR.Text = dta.Rows(0)("Val2_AR")
                txtVal3_AR.Text = dta.Rows(0)("Val3_AR")
                txtVal1_EN.Text = dta.Rows(0)("Val1_EN")
                txtVal2_EN.Text = dta.Rows(0)("Val2_EN")
                txtVal3_EN.Text = dta.Rows(0)("Val3_EN")
                txtVal1_FR.Text = dta.Rows(0)("Val1_FR")
                txtVal2_FR.Text = dta.Rows(0)("Val2_FR")
                txtVal3_FR.Text = dta.Rows(0)("Val3_FR")

            End If


        Catch ex As Exception
            ' fillData is only called from the Load handler, so a rethrown error ends up in that
            ' handler's log.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' Each checkbox yields both an integer for storage and a b-prefixed flag, so code that reads
    ''' the flags sees the new setting without reloading. The form closes only after both updates
    ''' succeed. On any exception, the error is logged and the form stays open.
    ''' </summary>
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try

            Dim iAutoComp As Integer = 0
            If CkBAutoComp.Checked = True Then
                iAutoComp = 1
                bAutoComp = True
            Else
                bAutoComp = False
            End If

            Dim iAlignDate As Integer = 0
            If CkBAlignDate.Checked = True Then
                iAlignDate = 1
                bAlignDate = True
            Else
                bAlignDate = False
            End If

            Dim iDescPrint As Integer = 0
            If CkBDescPrint.Checked = True Then
                iDescPrint = 1
                bDescPrint = True
            Else
                bDescPrint = False
            End If

            ' This is the reverse of the other flags, to match the inverted load. A checked box
            ' gives iThousandComma = 0 and bThousandComma = False. An unchecked box gives 1 and
            ' True.
            Dim iThousandComma As Integer = 1
            If CkBthousandcomma.Checked = True Then
                iThousandComma = 0
                bThousandComma = False
            Else
                bThousandComma = True
            End If

            Dim iPrintRight As Integer = 0
            If CkBPrintRight.Checked = True Then
                iPrintRight = 1
                bPrintRight = True
            Else
                bPrintRight = False
            End If

            Dim iHideCurrency As Integer = 0
            If CkBHideCurrency.Checked = True Then
                iHideCurrency = 1
                bHideCurrency = True
            Else
                bHideCurrency = False
            End If

            Dim iHideCountry As Integer = 0
            If CkBHideCountry.Checked = True Then
                iHideCountry = 1
                bHideCountry = True
            Else
                bHideCountry = False
            End If

            ' These text values go to the shared variables and the update call untrimmed, exactly
            ' as typed.
            sSymbol = txtSymbol.Text
            sSign = txtSign.Text
            sSign2 = txtSign2.Text
            sPlace = txtPlace.Text
            sMaxNodigits = txtMaxNodigits.Text

            Dim iHindiNumber As Integer = 0
            If CkBHindi.Checked = True Then
                iHindiNumber = 1
                bHindiNumber = True
            Else
                bHindiNumber = False
            End If


            Dim iUpdateDateP As Integer = 0
            If CkBUpdateDateP.Checked = True Then
                bUpdateDateP = True
                iUpdateDateP = 1
            Else
                bUpdateDateP = False
            End If

            Dim iDateIntermittently As Integer = 0
            If CkBDateIntermittently.Checked = True Then
                iDateIntermittently = 1
                bShowDateIntermittently = True
            Else
                bShowDateIntermittently = False
            End If

            Dim iMaaaTafqeet As Integer = 0
            If CkBMaaaTafqeet.Checked = True Then
                iMaaaTafqeet = 1
                bMaaaTafqeet = True
            Else
                bMaaaTafqeet = False
            End If
            Dim iFullCurrencyName As Integer = 0
            If CkBFullCurrencyName.Checked = True Then
                iFullCurrencyName = 1
                bFullCurrencyName = True
            Else
                bFullCurrencyName = False
            End If
            Dim stxtsymboltafqeet As String = ""
            ' A blank or whitespace-only entry saves as an empty string. Any other entry is
            ' trimmed, so " X " is saved as "X".
            If Not String.IsNullOrEmpty(txtsymboltafqeet.Text.Trim()) Then stxtsymboltafqeet = txtsymboltafqeet.Text.Trim()
            Symboltafqeet = stxtsymboltafqeet

            ' sFontName takes the combo text, and the update call below reads cmbFonts.Text
            ' directly, so both hold the same value.
            sFontName = cmbFonts.Text
            Dim iChkBfieldmandatory As Integer = 0
            If ChkBfieldmandatory.Checked = True Then
                iChkBfieldmandatory = 1
                bfieldmandatory = True
            Else
                bfieldmandatory = False
            End If
            Dim iCurrencyParts As Integer = 0
            If CkBCurrencyParts.Checked = True Then
                iCurrencyParts = 1
                bCurrencyParts = True
            Else
                bCurrencyParts = False
            End If

            Dim iHidelettrs As Integer = 0
            If CkBHide_letter_s.Checked = True Then
                iHidelettrs = 1
                bHide_letter_s = True
            Else
                bHide_letter_s = False
            End If

            ' The shared color variable gets the cleaned name. The update call below stores
            ' btnColor.BackColor.Name as it is, and fillData cleans that again when it loads.
            sFontNameColor = btnColor.BackColor.Name
            sFontNameColor = sFontNameColor.Replace("Color", "")
            sFontNameColor = sFontNameColor.Replace("]", "")
            sFontNameColor = sFontNameColor.replace("[", "").trim()

            Dim iPrintSpecial As Integer = 0
            If CkBPrintSpecial.Checked = True Then
                iPrintSpecial = 1
                bPrintSpecial = True
            Else
                bPrintSpecial = False
            End If
            Dim sDateSeparator As String = "/"
            ' The separator falls back to "/" only when the box is blank or whitespace. Otherwise
            ' the untrimmed text is kept, so " - " is saved with its spaces.
            If Not String.IsNullOrEmpty(txtDateSeparator.Text.Trim()) Then sDateSeparator = txtDateSeparator.Text
            DateSeparator = sDateSeparator

            Dim iDontEmptyChqCross As Integer = 0
            If CKBDontEmptyChqCross.Checked = True Then
                iDontEmptyChqCross = 1
                bDontEmptyChqCross = True
            Else
                bDontEmptyChqCross = False
            End If
            Dim iReverseBeginPrint As Integer = 0
            If CkBReverseBeginPrint.Checked = True Then
                iReverseBeginPrint = 1
                bReverseBeginPrint = True
            Else
                bReverseBeginPrint = False
            End If

            ' The arguments are positional, so their order must match the parameter list of
            ' UpdatePaymentSettings. Note that iHideCountry and iHidelettrs come last, after
            ' sSign2.
            objMain.UpdatePaymentSettings(iAutoComp, iAlignDate, iDescPrint, iThousandComma, iPrintRight, iHideCurrency, sSymbol, sSign, sPlace, iHindiNumber, iUpdateDateP, iDateIntermittently, iMaaaTafqeet, stxtsymboltafqeet, cmbFonts.Text, iFullCurrencyName, iChkBfieldmandatory, iCurrencyParts, btnColor.BackColor.Name.ToString(), iPrintSpecial, sDateSeparator, sMaxNodigits, iDontEmptyChqCross, iReverseBeginPrint, sSign2, iHideCountry, iHidelettrs)
            ' Every crossing value is trimmed before saving, unlike the payment settings text
            ' fields above.
            objMain.UpdateCrossingdefault(txtVal1_AR.Text.Trim(), txtVal2_AR.Text.Trim(), txtVal3_AR.Text.Trim(), txtVal1_EN.Text.Trim(), txtVal2_EN.Text.Trim(), txtVal3_EN.Text.Trim(), txtVal1_FR.Text.Trim(), txtVal2_FR.Text.Trim(), txtVal3_FR.Text.Trim())
            Me.Close()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the names of the KnownColor entries whose value is greater than Transparent, in enum
    ''' order. Entries at or below Transparent are left out.
    ''' </summary>
    Private Function GetColors() As List(Of String)
        Dim result = New List(Of String)()
        Dim names() As String
        names = [Enum].GetNames(GetType(KnownColor))
        For Each colorName In names
            ' Parse turns each name back into its enum value so it can be compared by number with
            ' Transparent.
            Dim knownColorValue As KnownColor = CType([Enum].Parse(GetType(KnownColor), colorName), KnownColor)
            If knownColorValue > KnownColor.Transparent Then
                result.Add(colorName)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' The bulk update needs two answers: Yes to the first confirmation, then No to the second
    ''' prompt, which offers to undo. Any other answer leaves the cheques unchanged. Both message
    ''' boxes use right-aligned right-to-left reading for the Arabic text.
    ''' </summary>
    Private Sub btnUpdateAllCheques_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateAllCheques.Click
        Try
            If MessageBox.Show(("هل انت متاكد من تعديل وضع كل الشيكات إلى مطبوع "), "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                If MessageBox.Show(("التراجع عن التعديل"), "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.No Then

                    objMain.UpdateAllChequestoPrinted()
                    ' The success message appears only after UpdateAllChequestoPrinted returns
                    ' without throwing. Using disposes the message form once its modal dialog
                    ' closes.
                    Using msg As New frmMessage()
                        msg.cBackColor = Color.Transparent
                        msg.lblMessage.Text = "تمت العملية بنجاح "
                        msg.ShowDialog()
                    End Using
                End If
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try

    End Sub

    Private Sub btnColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnColor.Click


    End Sub

    Private Sub cmbColor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbColor.SelectedIndexChanged
        ' A color chosen here updates the button that the OK handler saves from, plus the two
        ' preview labels.
        btnColor.BackColor = Color.FromName(cmbColor.Text)
        Label41.ForeColor = Color.FromName(cmbColor.Text)
        Label40.ForeColor = Color.FromName(cmbColor.Text)

    End Sub
End Class
