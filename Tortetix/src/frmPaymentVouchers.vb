Imports System.Globalization

''' <summary>
''' frmReceivableVouchers for the payment vouchers (PaymentVouchers, their cheques in
''' RegisterCheques), under its own title: the payee takes the client's place and a legal document
''' line the payee's; a payment has no client and no keeping place.
''' </summary>
Public Class frmPaymentVouchers
    Inherits frmReceivableVouchers

    ''' <summary>
    ''' Created in code rather than in the designer. Its Name must be set because the constructor
    ''' looks up its resources by that name.
    ''' </summary>
    Friend txtLegalInfo As New TextBox With {.Name = "txtLegalInfo"}

    ''' <summary>
    ''' The base constructor has already built every inherited control. These lines move the payee
    ''' box and button into GroupBox2 and the legal line into GroupBox5, and hide the client and
    ''' keeping-place controls a payment does not use. Only then are this class's resources applied,
    ''' so the moved and new controls get their localized properties, with the form's own entry
    ''' last.
    ''' </summary>
    Public Sub New()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(frmPaymentVouchers))
        GroupBox2.Controls.Add(txtPayName)
        GroupBox2.Controls.Add(btnPayto)
        GroupBox5.Controls.Add(txtLegalInfo)
        For Each c As Control In New Control() {txtClientName, btnClient, cmbkeeping, Label11}
            c.Visible = False
        Next
        For Each c As Control In New Control() {GroupBox2, Label3, Label6, txtPayName, btnPayto, txtLegalInfo}
            resources.ApplyResources(c, c.Name)
        Next
        resources.ApplyResources(Me, "$this")
    End Sub

    ''' <summary>
    ''' The base method runs first, and these two controls are set after it. True means browse mode,
    ''' so the legal line turns read-only and the payee button is disabled; False opens both for
    ''' editing.
    ''' </summary>
    Protected Overrides Sub EnableDisableControl(ByVal bEnable As Boolean)
        MyBase.EnableDisableControl(bEnable)
        txtLegalInfo.ReadOnly = bEnable
        btnPayto.Enabled = Not bEnable
    End Sub

    ''' <summary>
    ''' The legal-info box is created by this class, so it is emptied here after the base clear.
    ''' </summary>
    Protected Overrides Sub Clear()
        MyBase.Clear()
        txtLegalInfo.Text = ""
    End Sub

    ''' <summary>
    ''' The twin's list of the book's vouchers, here the payment vouchers.
    ''' </summary>
    Protected Overrides Sub FillReceivableVouchers()
        ' Loads the current book's payment vouchers and shows the last one: with four vouchers,
        ' iCount becomes 3 and iTotRecord 4. With none, the fields are cleared, only two toolbar
        ' entries stay enabled, and the form is locked. Errors go up to the caller.
        Try
            dt = New DataTable
            dt = objMain.GetPaymentVouchers(iNotebook)

            If dt.Rows.Count > 0 Then
                iCount = dt.Rows.Count - 1
                iTotRecord = dt.Rows.Count
                btnsave.Enabled = False
                EnableToolBar(False, True, True, True, True, True, True, True, True, True, True, True)
                FillData(iCount)
                EnableDisableControl(True)
            Else
                lblid.Text = ""
                lblCounter.Text = ""
                EnableToolBar(False, False, False, False, False, False, True, False, False, True, False, False)
                Clear()

                EnableDisableControl(True)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' iIndex must be a valid row of dt. Clear runs first so that nothing from the previous voucher
    ''' survives in a field this row does not set.
    ''' </summary>
    Protected Overrides Sub FillData(ByVal iIndex As Integer)
        Try
            If dt.Rows.Count = 0 Then
                lblid.Text = ""
                lblCounter.Text = ""
            Else
                Clear()
                lblid.Text = dt.Rows(iIndex)("id")
                lblCounter.Text = dt.Rows(iIndex)("idno")
                txtVoucherNo.Text = dt.Rows(iIndex)("VoucherNo")

                dtpVoucherDate.Value = objMain.ConvertIntToDate(dt.Rows(iIndex)("VoucherDate"))

                ' PayTo and PayDesc are stored as list indexes, which is how saverecord writes
                ' them, so the order of the combo items must not change. PayDesc is read back only
                ' under ar-JO.
                cmbPayTo.SelectedIndex = dt.Rows(iIndex)("PayTo")
                txtPayName.Text = dt.Rows(iIndex)("PayName")

                txtLegalInfo.Text = dt.Rows(iIndex)("LegalInfo")
                If (language = "ar-JO") Then
                    cmbPayDesc.SelectedIndex = dt.Rows(iIndex)("PayDesc")
                End If

                ' The raw amount is put in first, and addcommatonumber then formats it.
                txtAmount.Text = dt.Rows(iIndex)("Amount")
                addcommatonumber()

                cmbCurrency.SelectedValue = dt.Rows(iIndex)("currencyid")
                ' Payby uses the codes saverecord writes: 1 cheque, 2 cash, 3 card, 4 transfer.
                ' Any other value checks no button here.
                Select Case CInt(dt.Rows(iIndex)("Payby"))
                    Case 1
                        rbChq.Checked = True

                    Case 2
                        rbCash.Checked = True
                    Case 3
                        rbVisa.Checked = True
                    Case 4
                        rbTransfer.Checked = True
                End Select

                txtDesc.Text = dt.Rows(iIndex)("Desc")

                ' The transfer number and the bank may be DBNull, so they are set only when
                ' present and otherwise left as they are.
                If Not IsDBNull(dt.Rows(iIndex)("transferno")) Then
                    txtTransferNo.Text = dt.Rows(iIndex)("transferno")
                End If
                If Not IsDBNull(dt.Rows(iIndex)("bankid")) Then
                    cmbBank.SelectedValue = dt.Rows(iIndex)("bankid")
                End If

                ' Cheque rows load only for cheque vouchers.
                DGVPayVoucher.Rows.Clear()
                If rbChq.Checked Then
                    Dim dttemp As New DataTable
                    ' Each stored cheque becomes a grid row. The BankName cell takes the bank id,
                    ' which saverecord hands back as the bank value.
                    dttemp = objMain.GetChequesbyVoucher(lblid.Text)
                    For Each item As DataRow In dttemp.Rows
                        Dim i As Integer = DGVPayVoucher.Rows.Add()
                        With DGVPayVoucher.Rows(i)
                            .Cells("chqno").Value = item("ChequeNo")
                            .Cells("Amount").Value = item("Amount")
                            .Cells("IssueDate").Value = item("CheqDate")
                            .Cells("BankName").Value = item("bankid")
                        End With

                    Next
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Adding needs an active period (iDateValidUntil above 0) and, outside the demo, a licence
    ''' type of at least 3; a type-2 licence is refused whatever its period. The form is then
    ''' cleared and unlocked, the counter and voucher number come from the current book, and only
    ''' the first toolbar entry stays enabled.
    ''' </summary>
    Protected Overrides Sub Add()
        If bActiveDemo Then
            If iDateValidUntil <= 0 Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Exit Sub
            End If
        Else
            If iLicType < 3 Then
                MsgBox("هذا الإجراء غير ممكن ضمن هذا الإصدار ")
                Exit Sub
            Else
                If iDateValidUntil <= 0 Then
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Exit Sub
                End If
            End If
        End If

        BAdd = True
        Clear()
        EnableDisableControl(False)
        lblCounter.Text = objMain.GetNextVoucherNoIDbyNootBook(iNotebook)
        txtVoucherNo.Text = objMain.GetNextVoucherNo(iNotebook)

        EnableToolBar(True, False, False, False, False, False, False, False, False, False, False, False)
    End Sub

    ''' <summary>
    ''' Uses the same licence checks as Add, but the fields are not cleared. The shown voucher
    ''' serves as the template, and only its cheque rows are dropped before new numbers are taken.
    ''' </summary>
    Protected Overrides Sub repeat()
        Try
            If bActiveDemo Then
                If iDateValidUntil <= 0 Then
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Exit Sub
                End If
            Else
                If iLicType < 3 Then
                    MsgBox("هذا الإجراء غير ممكن ضمن هذا الإصدار ")
                    Exit Sub
                Else
                    If iDateValidUntil <= 0 Then
                        MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                        Exit Sub
                    End If
                End If
            End If

            BAdd = True

            DGVPayVoucher.Rows.Clear()

            lblCounter.Text = objMain.GetNextVoucherNoIDbyNootBook(iNotebook)
            txtVoucherNo.Text = objMain.GetNextVoucherNo(iNotebook)
            EnableDisableControl(False)
            EnableToolBar(True, False, False, False, False, False, False, False, False, False, False, False)
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Protected Overrides Function Valid() As Boolean
        Try
            ' A voucher number is required for every pay type. The cheque checks below apply only
            ' to cheque vouchers.
            If (txtVoucherNo.Text.Trim = String.Empty) Then
                MsgBox("يجب ادخال رقم سند الصرف")
                txtVoucherNo.Select()
                Return False
            End If
            If rbChq.Checked Then
                dTotal = 0
                DGVPayVoucher.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                ' Rows with an empty or zero amount are removed before totalling, and the loop
                ' walks a copied list so that removing rows does not disturb it. The zero test
                ' rounds through CInt, so an amount of 0.4 also counts as zero. The new row is
                ' never removed.
                For Each Row As DataGridViewRow In DGVPayVoucher.Rows.Cast(Of DataGridViewRow)().ToList()
                    If String.IsNullOrEmpty(Convert.ToString(Row.Cells("Amount").Value)) OrElse CInt(Row.Cells("Amount").Value) = 0 Then
                        If Not Row.IsNewRow Then DGVPayVoucher.Rows.Remove(Row)
                    End If
                Next
                DGVPayVoucher.SelectionMode = DataGridViewSelectionMode.CellSelect

                For Each item As DataGridViewRow In DGVPayVoucher.Rows
                    If Not IsNothing(item.Cells("Amount").Value) Then
                        dTotal = dTotal + Convert.ToDecimal(item.Cells("Amount").Value)
                    End If
                Next
                ' A blank voucher amount with no cheque amounts passes. Otherwise the cheque total
                ' must equal the voucher amount: cheques of 100 and 250 pass for 350 and are
                ' refused for 300.
                If (String.IsNullOrEmpty(txtAmount.Text.Trim)) AndAlso dTotal = 0 Then
                ElseIf Not Convert.ToDouble(dTotal) = Convert.ToDouble(txtAmount.Text.Trim) Then
                    MsgBox(" مجموع الشيكات لا يساوي مبلغ السند")
                    txtAmount.Select()
                    Return False
                End If

                ' Every remaining row must pass checkValidRow. When adding, any stored cheque with
                ' the same number is refused; when editing, the lookup also takes this voucher's
                ' id through GetChequesBychqno_VoucherID. The first failing row stops validation.
                If BAdd Then
                    For Each item As DataGridViewRow In DGVPayVoucher.Rows
                        If checkValidRow(item) Then
                            If objMain.GetChequesBychqno(item.Cells("chqno").Value).Rows.Count <> 0 Then
                                MsgBox(" رقم الشيك موجود " & item.Cells("chqno").Value)
                                Return False
                            End If
                        Else
                            MsgBox(" يجب تعبئة جميع حقول الشيك ")
                            Return False
                        End If
                    Next
                Else
                    For Each item As DataGridViewRow In DGVPayVoucher.Rows
                        If checkValidRow(item) Then
                            If objMain.GetChequesBychqno_VoucherID(item.Cells("chqno").Value, lblid.Text).Rows.Count <> 0 Then
                                MsgBox(" رقم الشيك موجود " & item.Cells("chqno").Value)
                                Return False
                            End If
                        Else
                            MsgBox(" يجب تعبئة جميع حقول الشيك ")
                            Return False
                        End If
                    Next
                End If
            Else
            End If

            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Validation runs first and may remove grid rows, so every step below sees the cleaned grid.
    ''' </summary>
    Protected Overrides Sub saverecord()
        Dim iChequeType As Integer
        Dim iNotebookID As Integer
        Dim iChequeID As Integer
        Try
            If Not Valid() Then
                Exit Sub
            End If

            ' Uses the same codes that FillData reads back from Payby.
            If rbChq.Checked Then
                iChequeType = 1
            ElseIf rbCash.Checked Then
                iChequeType = 2
            ElseIf rbVisa.Checked Then
                iChequeType = 3
            Else
                iChequeType = 4
            End If
            iNotebookID = 1
            ' When GetVoucherPaymentBook finds nothing for the current book, the user picks a book
            ' in frmBook. A result of -1 means none was chosen, and the save stops before anything
            ' is written.
            If objMain.GetVoucherPaymentBook(iNotebook).Rows.Count = 0 Then
                Using s As New frmBook
                    s.VoucherPayment = True
                    iNotebookID = s.startForm
                End Using

                If iNotebookID = -1 Then
                    MsgBox("يجب اختيار دفتر ")
                    Exit Sub
                End If
            Else
                iNotebookID = iNotebook
            End If

            If BAdd Then
                Dim iVoucherID As Integer
                ' Pay-to and the description are saved as combo indexes and the date as yyyyMMdd.
                ' iVoucherID, read after the insert, becomes lblid and ties each new cheque to the
                ' voucher.
                objMain.insertPaymentVouchers(txtVoucherNo.Text.Trim, dtpVoucherDate.Value.ToString("yyyyMMdd"), cmbPayTo.SelectedIndex, txtPayName.Text.Trim, cmbPayDesc.SelectedIndex,
                                         txtAmount.Text.Trim, cmbCurrency.SelectedValue, iChequeType, txtDesc.Text.Trim, iNotebookID, lblCounter.Text, iVoucherID, txtLegalInfo.Text.Trim, txtTransferNo.Text.Trim, cmbBank.SelectedValue, cmbBank.Text)

                lblid.Text = iVoucherID

                If rbChq.Checked Then
                    For Each item As DataGridViewRow In DGVPayVoucher.Rows

                        ' A row is saved only when its first four cells all hold a value; other
                        ' rows are skipped without a message. Each cheque takes the voucher's
                        ' payee, currency and description, and the next register number of its
                        ' book.
                        If Not String.IsNullOrEmpty(item.Cells(0).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(1).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(2).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(3).Value) Then
                            objMain.insertCheque(item.Cells("BankName").Value, CDate(item.Cells("IssueDate").Value).ToString("yyyyMMdd"), "", txtPayName.Text.Trim, item.Cells("Amount").Value, cmbCurrency.SelectedValue, txtDesc.Text.Trim, "", "", Now.Date.ToString("yyyyMMdd"), "", 0, False, item.Cells("chqno").Value, "", item.Cells("BankName").EditedFormattedValue, iNotebookID, objMain.GetNextRegisterChequesNo(iNotebookID), Now.Date.ToString("yyyyMMdd"), 0, iChequeID, iVoucherID)
                        End If

                    Next
                Else
                End If

                Using frmmsg As New frmMessage
                    frmmsg.cBackColor = Color.Transparent
                    frmmsg.lblMessage.Text = "تمت العملية بنجاح "
                    frmmsg.ShowDialog()
                End Using
            Else
                objMain.updatePaymentVouchers(txtVoucherNo.Text.Trim, dtpVoucherDate.Value.ToString("yyyyMMdd"), cmbPayTo.SelectedIndex, txtPayName.Text.Trim, cmbPayDesc.SelectedIndex,
                                        txtAmount.Text.Trim, cmbCurrency.SelectedValue, iChequeType, txtDesc.Text.Trim, iNotebookID, lblCounter.Text, lblid.Text, txtLegalInfo.Text.Trim, txtTransferNo.Text.Trim, cmbBank.SelectedValue, cmbBank.Text)

                ' When an edited voucher is no longer paid by cheque, this whole block is skipped,
                ' so its stored cheques are left as they are.
                If rbChq.Checked Then
                    ' A cheque of this voucher whose row was removed from the grid is deleted.
                    For Each r As DataRow In objMain.GetChequesbyVoucher(lblid.Text).Rows
                        ' A voucher stored with cheques 11, 12 and 13 whose grid now holds only 11
                        ' and 13 loses cheque 12 here, through deleteCheque with the current user.
                        If Not DGVPayVoucher.Rows.Cast(Of DataGridViewRow).Any(Function(g) CStr(g.Cells("chqno").Value) = CStr(r("ChequeNo"))) Then objMain.deleteCheque(r("id"), sUserID)
                    Next
                    For Each item As DataGridViewRow In DGVPayVoucher.Rows
                        Dim dtCheque As New DataTable()
                        If Not String.IsNullOrEmpty(item.Cells(0).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(1).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(2).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(3).Value) Then
                            ' A cheque number already stored is updated, and a new number is
                            ' inserted with the next register number of the book. The lookup is by
                            ' cheque number alone.
                            dtCheque = objMain.GetChequesBychqno(item.Cells("chqno").Value)
                            If dtCheque.Rows.Count <> 0 Then
                                objMain.updateCheque(item.Cells("BankName").Value, CDate(item.Cells("IssueDate").Value).ToString("yyyyMMdd"), "", txtPayName.Text.Trim, item.Cells("Amount").Value, cmbCurrency.SelectedValue, txtDesc.Text.Trim, "", "", Now.Date.ToString("yyyyMMdd"), "", 0, False, item.Cells("chqno").Value, "", item.Cells("BankName").FormattedValue, iNotebookID, 0, dtCheque.Rows(0)("id"), lblid.Text)
                            Else
                                objMain.insertCheque(item.Cells("BankName").Value, CDate(item.Cells("IssueDate").Value).ToString("yyyyMMdd"), "", txtPayName.Text.Trim, item.Cells("Amount").Value, cmbCurrency.SelectedValue, txtDesc.Text.Trim, "", "", Now.Date.ToString("yyyyMMdd"), "", 0, False, item.Cells("chqno").Value, "", item.Cells("BankName").EditedFormattedValue, iNotebookID, objMain.GetNextRegisterChequesNo(iNotebookID), Now.Date.ToString("yyyyMMdd"), 0, iChequeID, lblid.Text)
                            End If
                        End If
                    Next
                End If
                Using frmmsg As New frmMessage
                    frmmsg.cBackColor = Color.Transparent
                    frmmsg.lblMessage.Text = "تمت العملية بنجاح "
                    frmmsg.ShowDialog()
                End Using
            End If

            ' dt is fetched again so that navigation and search include the saved voucher. The
            ' fields already show it, so they are only locked, and the waiting-cheque count on the
            ' main form is refreshed.
            dt = objMain.GetPaymentVouchers(iNotebook)
            addcommatonumber()
            EnableDisableControl(True)
            EnableToolBar(False, True, True, True, True, True, True, True, True, True, True, True)
            frmM.fillChequeWaitNo()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Protected Overrides Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The button's text tells the mode. While it reads as the delete command, the shown
            ' voucher can be deleted; otherwise the click cancels an add or edit and shows the
            ' voucher at iCount again.
            If btndelete.Text = "حذف" Then
                ' Only users of level 0 may delete.
                If iLevel <> 0 Then
                    MsgBox("هذه العملية خاصة بمدير النظام")
                    Exit Sub
                End If
                ' There are two confirmations: the first asks whether to delete, the second
                ' whether to undo it. The voucher is therefore deleted only on Yes followed by No,
                ' after which the list reloads and shows the last voucher.
                If MessageBox.Show("حذف السند ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                    If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.No Then
                        objMain.deletePaymentVouchers(CLng(lblid.Text))
                        FillReceivableVouchers()
                    End If
                End If
            Else
                btndelete.Text = "حذف"
                EnableToolBar(False, True, True, True, True, True, True, True, True, True, True, True)
                FillData(iCount)
                EnableDisableControl(True)
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' The search returns the chosen voucher id, or 0. The form moves to the row with that id, and
    ''' stays where it is when the id is 0 or not in the loaded list.
    ''' </summary>
    Protected Overrides Sub Search1()
        Using s As New frmPayVouchersSearch
            Dim id As Double = s.StartForm(iNotebook)
            If id <> 0 Then
                For i = 0 To dt.Rows.Count - 1
                    If id = dt.Rows(i)("ID") Then
                        Me.iCount = i
                        Me.FillData(iCount)
                        Exit For
                    End If
                Next
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Passes the shown voucher to frmPrinterVoucher as texts: number, date as dd-MM-yyyy, payee
    ''' line, amount between # marks with the currency, lblTafaqet's text, the description, and a
    ''' pay-type line of boxes with the chosen type checked.
    ''' </summary>
    Protected Overrides Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Dim frmP As New frmPrinterVoucher
            frmP.bReceivable = False
            frmP.iVochNo = txtVoucherNo.Text
            frmP.dVochDate = dtpVoucherDate.Value.ToString("dd-MM-yyyy")
            Dim stext As String = txtAmount.Text
            If CountryValue = 1 Or CountryValue = 6 Or (CountryValue = 8 AndAlso Not String.IsNullOrEmpty(stext)) Then
                stext = String.Format("{0:#,##0}", CInt(stext))
            ElseIf CountryValue <> 1 AndAlso Not String.IsNullOrEmpty(stext) Then
                If CheckValInt(stext) Then
                    Dim stempnumber() As String = stext.Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                    If stempnumber.Length > 1 Then
                        If Not IsNothing(stempnumber(1)) AndAlso stempnumber(1) <> "" Then
                            If CInt(stempnumber(1)) = 0 Then
                                stext = String.Format("{0:#,##0}", CDbl(stext)) & NumberFormatInfo.CurrentInfo.NumberDecimalSeparator & stempnumber(1)
                            Else
                                stext = String.Format("{0:#,##0}", CDbl(stext))
                            End If
                        Else
                            stext = String.Format("{0:#,##0}", CDbl(stext))
                        End If
                    Else
                        stext = String.Format("{0:#,##0}", CDbl(stext))
                    End If
                Else
                    stext = String.Format("{0:#,##0." & sDigit & "}", CDbl(stext))
                End If
            End If
            frmP.LegalDocument = txtLegalInfo.Text.Trim
            ' The voucher settings give the phrase printed before the payee and, with AddMr, the
            ' titles around the name.
            Dim sPhrase As String = Label3.Text
            Dim sPayTo As String = ""
            Dim sPayDesc As String = ""
            Dim dtSett As DataTable = objMain.GetPaymentVoucherSettings
            ' The settings apply only when exactly one row exists. The stored phrase replaces
            ' Label3's text only when it is not empty, and the titles stay empty unless AddMr is
            ' 1.
            If dtSett.Rows.Count = 1 Then
                If dtSett.Rows(0)("phrase") <> "" Then sPhrase = dtSett.Rows(0)("phrase")
                If dtSett.Rows(0)("AddMr") = 1 Then
                    sPayTo = cmbPayTo.Text
                    sPayDesc = cmbPayDesc.Text.Trim
                End If
            End If
            ' In Arabic, the parts are ordered phrase, title, name, then description. When the
            ' name is detected as English text, the name comes before the phrase and title, with
            ' the description leading when shown. In other languages, the title, name and
            ' description go in parentheses and the phrase goes separately to sPayee2.
            If language = "ar-JO" Then
                If (cmbPayDesc.Visible) Then
                    If CheckISEnglishtext(txtPayName.Text) Then
                        frmP.sPayee = sPayDesc & " " & txtPayName.Text.Trim & " " & sPhrase & " " & sPayTo
                    Else
                        frmP.sPayee = sPhrase & " " & sPayTo & " " & txtPayName.Text & " " & sPayDesc
                    End If
                Else
                    If CheckISEnglishtext(txtPayName.Text) Then
                        frmP.sPayee = txtPayName.Text.Trim & " " & sPhrase & " " & sPayTo
                    Else
                        frmP.sPayee = sPhrase & " " & sPayTo & " " & txtPayName.Text
                    End If
                End If
                frmP.sAmount = "مبلغاً وقدره #" & txtAmount.Text & "# " & cmbCurrency.Text.Trim
                frmP.Tafaqet = lblTafaqet.Text
                frmP.Desc = "وذلك لقاء " & txtDesc.Text
                ' U+2611 and U+2610 are the checked and the empty ballot boxes.
                Dim sCheckTrue As String = ChrW(&H2611)
                Dim sCheckFalse As String = ChrW(&H2610)
                ' Only a cheque voucher hands its grid to the printer; other types print without
                ' cheque rows.
                frmP.DGVPayCheq = Nothing
                If rbChq.Checked = True Then
                    frmP.Paytype = "طريقة الدفع   " & sCheckTrue & " شيكات " & sCheckFalse & "  نقدا  " & sCheckFalse & "  فيزا  " & sCheckFalse & "  حوالة  "
                    frmP.DGVPayCheq = DGVPayVoucher
                ElseIf rbCash.Checked = True Then
                    frmP.Paytype = "طريقة الدفع   " & sCheckFalse & " شيكات " & sCheckTrue & "  نقدا  " & sCheckFalse & "  فيزا  " & sCheckFalse & "  حوالة  "
                ElseIf rbVisa.Checked = True Then
                    frmP.Paytype = "طريقة الدفع   " & sCheckFalse & " شيكات " & sCheckFalse & "  نقدا  " & sCheckTrue & "  فيزا  " & sCheckFalse & "  حوالة  "
                Else
                    frmP.Paytype = "طريقة الدفع   " & sCheckFalse & " شيكات " & sCheckFalse & "  نقدا  " & sCheckFalse & "  فيزا  " & sCheckTrue & "  حوالة  "
                End If
            Else
                If (cmbPayDesc.Visible) Then
                    frmP.sPayee = "( " + sPayTo & " " & txtPayName.Text & " " & sPayDesc & " )"
                Else
                    frmP.sPayee = "( " + sPayTo & " " & txtPayName.Text & " )"
                End If
                frmP.sPayee2 = sPhrase

                frmP.sAmount = "Only #" & txtAmount.Text & "# " & cmbCurrency.Text.Trim
                frmP.Tafaqet = lblTafaqet.Text
                frmP.Desc = txtDesc.Text
                Dim sCheckTrue As String = ChrW(&H2611)
                Dim sCheckFalse As String = ChrW(&H2610)
                frmP.DGVPayCheq = Nothing
                If rbChq.Checked = True Then
                    frmP.Paytype = sCheckTrue & " Cheques  " & sCheckFalse & " Cash  " & sCheckFalse & " Visa  " & sCheckFalse & " Transfer  "
                    frmP.DGVPayCheq = DGVPayVoucher
                ElseIf rbCash.Checked = True Then
                    frmP.Paytype = sCheckFalse & " Cheques  " & sCheckTrue & " Cash  " & sCheckFalse & " Visa  " & sCheckFalse & " Transfer  "
                ElseIf rbVisa.Checked = True Then
                    frmP.Paytype = sCheckFalse & " Cheques  " & sCheckFalse & " Cash  " & sCheckTrue & " Visa  " & sCheckFalse & " Transfer  "
                Else
                    frmP.Paytype = sCheckFalse & " Cheques  " & sCheckFalse & " Cash  " & sCheckFalse & " Visa  " & sCheckTrue & " Transfer  "
                End If
            End If

            frmP.ShowDialog()
            frmP.Dispose()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user switch to another payment voucher book. A negative result means none was
    ''' chosen and keeps the current book; otherwise the list reloads for the new book.
    ''' </summary>
    Protected Overrides Sub btnCheckExchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Using s As New frmBook
                s.VoucherPayment = True
                Dim iSelectedBook As Integer = s.startForm
                If Not iSelectedBook < 0 Then
                    iNotebook = iSelectedBook
                    FillReceivableVouchers()
                End If
            End Using
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Protected Overrides Sub TSBHeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using f As New frmHeader
            f.ShowDialog()
        End Using
    End Sub

    Protected Overrides Sub TSBFooter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Using f As New frmFooter
            f.ShowDialog()
        End Using
    End Sub

    Protected Overrides Sub btnAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' A non-demo licence of type 1 only shows frmInfo and stops, and an expired period
            ' also stops. In the demo, frmInfo is shown and the process goes on.
            If Not bActiveDemo Then
                If iLicType = 1 Then
                    Using frmInfo As New frmInfo
                        frmInfo.ShowDialog()
                    End Using
                    Exit Sub
                End If
            End If

            If iDateValidUntil <= 0 Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Exit Sub
            End If

            If bActiveDemo Then
                Using frmInfo As New frmInfo
                    frmInfo.ShowDialog()
                End Using
            End If

            ' The amount and the payee are required because frmMultiAdd is seeded from them.
            If String.IsNullOrEmpty(txtAmount.Text.Trim) Then
                MsgBox(" يجب تعبئة المبلغ ")
                Exit Sub
            End If
            If String.IsNullOrEmpty(txtPayName.Text.Trim) Then
                MsgBox(" يجب تعبئة اسم المستفيد ")
                Exit Sub
            End If
            Dim frmpay As New frmMultiAdd
            frmpay.iNotebook = iNotebook
            frmpay.cmbcurrency = cmbCurrency.SelectedValue
            frmpay.BeneficiaryName = txtPayName.Text
            frmpay.bPaymentVoucher = True
            ' The first grid row, when present, supplies the starting cheque number and bank.
            If DGVPayVoucher.Rows.Count > 0 Then
                If Not IsNothing(DGVPayVoucher.Rows(0).Cells(0).Value) Then
                    frmpay.ChequeNo = DGVPayVoucher.Rows(0).Cells(0).Value
                End If

                If Not IsNothing(DGVPayVoucher.Rows(0).Cells(3).Value) Then
                    frmpay.sBankvalue = DGVPayVoucher.Rows(0).Cells(3).Value
                Else
                    frmpay.sBankvalue = ""
                End If
            End If

            If Not String.IsNullOrEmpty(txtAmount.Text) Then
                frmpay.TotalAmount = txtAmount.Text
            End If

            ' These are the columns frmMultiAdd fills and the loop below reads, the same ones
            ' FillData copies from stored cheques.
            Dim dtreceipt As New DataTable
            dtreceipt.Columns.Clear()
            dtreceipt.Columns.Add(New DataColumn("ChequeNo", GetType(Long)))

            dtreceipt.Columns.Add(New DataColumn("Amount", GetType(Double)))

            dtreceipt.Columns.Add(New DataColumn("CheqDate", GetType(String)))
            dtreceipt.Columns.Add(New DataColumn("bankid", GetType(Long)))
            Dim sBankValue As String

            ' When frmMultiAdd returns True, its rows replace every existing grid row; otherwise
            ' the grid is kept.
            If frmpay.frmStart(dtreceipt, sBankValue) Then
                DGVPayVoucher.Rows.Clear()
                For Each item As DataRow In dtreceipt.Rows
                    Dim i As Integer = DGVPayVoucher.Rows.Add()
                    With DGVPayVoucher.Rows(i)
                        .Cells("chqno").Value = item("ChequeNo")
                        .Cells("Amount").Value = item("Amount")
                        .Cells("IssueDate").Value = item("CheqDate")
                        .Cells("BankName").Value = item("bankid")
                    End With
                Next
            End If
            frmpay.Dispose()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
End Class
