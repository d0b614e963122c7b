' Validates, saves and deletes receivable cheques on this form, and keeps a scaled cheque preview
' in step with the inputs. saverecord calls Valid first, then inserts or updates depending on
' BAdd, reloads dt for the current notebook and returns the form to browse mode. The change
' handlers look up the sender's control name in dtbankfield and apply the matching layout rows
' through SetFieldPrperties. A change to txtAmount also refreshes the four derived amount fields.
' setAllFields rebuilds the preview bitmap from chequeiamge and swaps it into PBCheque.
Imports System.Threading
Partial Public Class frmReceivableCheques
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False at the first failing check, after showing a message and selecting the
    ''' offending control, so the user fixes one field at a time. Any exception is rethrown to
    ''' saverecord, which logs it and saves nothing.
    ''' </summary>
    Private Function Valid() As Boolean
        Try
            ' Required-field checks run only when bfieldmandatoryReceivable is set, and only for
            ' visible controls, so fields hidden by the bank layout never block a save.
            If bfieldmandatoryReceivable Then


                ' Trim makes a field that holds only spaces count as empty.
                If txtPlace.Visible Then
                    If txtPlace.Text.Trim = String.Empty Then
                        MsgBox("يجب ادخال مكان التحرير")
                        txtPlace.Select()
                        Return False
                    End If
                End If

                If txtBeneficiaryName.Visible Then
                    If txtBeneficiaryName.Text.Trim = String.Empty Then
                        MsgBox("يجب ادخال اسم المستفيد")
                        txtBeneficiaryName.Select()
                        Return False
                    End If
                End If

                If txtClientName.Visible Then
                    If txtClientName.Text.Trim = String.Empty Then
                        MsgBox("يجب ادخال اسم العميل")
                        txtClientName.Select()
                        Return False
                    End If
                End If

                If txtAmount.Visible Then
                    If txtAmount.Text.Trim = String.Empty Then
                        MsgBox("يجب ادخال  مبلغ الشيك")
                        txtAmount.Select()
                        Return False
                    End If
                End If

                If txtCheckstatement.Visible Then
                    If txtCheckstatement.Text.Trim = String.Empty Then
                        MsgBox("يجب ادخال بيان الشيك ")
                        txtCheckstatement.Select()
                        Return False
                    End If

                End If

                If txtsignaturename.Visible Then
                    If txtsignaturename.Text.Trim = String.Empty Then
                        MsgBox("يجب ادخال اسم موقع الشيك ")
                        txtsignaturename.Select()
                        Return False
                    End If
                End If

            End If

            ' The limit is compared with the raw text length, so with a setting of "6" the entry
            ' "1234567" (7 characters) is rejected and "123456" passes. CInt throws if the setting
            ' is not numeric.
            If Not String.IsNullOrEmpty(sMaxNodigitsReceivable) Then
                If txtChequeNo.Text.Length > CInt(sMaxNodigitsReceivable) Then
                    MsgBox("رقم الشيك اكبر من الحد الاعلى المسموح")
                    txtChequeNo.Select()
                    Return False
                End If
            End If

            ' When editing, the current record id is passed so the duplicate check can skip the
            ' cheque being edited. When adding, 0 is passed.
            Dim iid As Integer = 0
            If BAdd <> True Then
                If Not String.IsNullOrEmpty(lblid.Text) Then
                    iid = CInt(lblid.Text)
                End If
            End If
            ' CLng throws for empty or non-numeric cheque text, and that ends validation through
            ' the catch. A duplicate number for the same bank is still allowed if the user answers
            ' Yes.
            If objMain.CheckReceivableChequeNoExist(cmbBank.ComboBox.SelectedValue, CLng(txtChequeNo.Text), iid) Then
                If MsgBox("رقم الشيك المدخل موجود سابقا هل ترغب تكرار رقم الشيك مع رقم البنك", MsgBoxStyle.YesNo) = vbNo Then
                    Return False
                End If
            End If

            Return True

        Catch ex As Exception
            ' The exception is rethrown so that saverecord's handler writes it to the log.
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Any exception after validation is only logged, not shown. A failed insert or update
    ''' therefore skips the success message and leaves the form in its editing state.
    ''' </summary>
    Private Sub saverecord()
        Try
            If Not Valid() Then
                Exit Sub
            End If

            ' Failures while saving the template are swallowed so they cannot stop the cheque
            ' itself from being saved.
            Try
                saverecordTemplate()
            Catch
            End Try

            ' An unchecked issue date is stored as 0. A checked one becomes a yyyyMMdd string that
            ' CInt turns into an integer, so stored dates sort in numeric order.
            Dim sdate As String
            If CkBDate.Checked Then
                sdate = CDate(txtdate.Value).ToString("yyyyMMdd")
            Else
                sdate = "0"
            End If

            ' The cost center id is kept in the Tag, not the Text. Empty text means no cost
            ' center, and 0 is sent.
            Dim iCostcenterid As Integer = 0
            If Not String.IsNullOrEmpty(txtCostCenter.Text) Then
                iCostcenterid = CInt(txtCostCenter.Tag)
            End If

            Dim listChequeid As Integer

            If BAdd = True Then
                ' Besides the field values, the insert records the counter from lblCounter and
                ' today's date as a yyyyMMdd integer. The cheque status is sent as the combo's
                ' index, not as a value.
                objMain.insertReceivableCheque(cmbBank.ComboBox.SelectedValue, CInt(sdate), txtPlace.Text.Trim, txtBeneficiaryName.Text.Trim, _
                                       txtAmount.Text.Trim, cmbcurrency.SelectedValue, _
                                       txtCheckstatement.Text.Trim, txtUnderlinecheck.Text.Trim, txtsignaturename.Text.Trim, CDate(txtduedate.Value).ToString("yyyyMMdd"), _
                                        txtAccountNo.Text.Trim, _
                                        cmbChequeStatus.SelectedIndex, CkBUnderline.Checked, txtChequeNo.Text, sNotes, cmbBank.ComboBox.Text, iNotebook, _
                                        CInt(lblCounter.Text), CType(Now.Date.ToString("yyyyMMdd"), Integer), iCostcenterid, listChequeid, _
                 cmbkeeping.SelectedValue, cmbkeeping.Text.Trim, txtClientName.Text.Trim, 0)

                ' lblid takes whatever listChequeid holds after the insert. Later updates and the
                ' delete button read the record id from lblid.
                lblid.Text = listChequeid

                Using frm As New frmMessage
                    frm.cBackColor = Color.Transparent
                    frm.lblMessage.Text = "تمت العملية بنجاح "
                    frm.ShowDialog()
                End Using

            Else
                ' Unlike the insert, the update sends lblid.Text as the record id and sends no
                ' counter or creation date.
                objMain.updateReceivableCheque(cmbBank.ComboBox.SelectedValue, CInt(sdate), txtPlace.Text.Trim, txtBeneficiaryName.Text.Trim, _
                                       txtAmount.Text.Trim, cmbcurrency.SelectedValue, _
                                       txtCheckstatement.Text.Trim, txtUnderlinecheck.Text.Trim, txtsignaturename.Text.Trim, CDate(txtduedate.Value).ToString("yyyyMMdd"), _
                                        txtAccountNo.Text.Trim, _
                                        cmbChequeStatus.SelectedIndex, CkBUnderline.Checked, txtChequeNo.Text, sNotes, cmbBank.ComboBox.Text, iNotebook, iCostcenterid, lblid.Text, cmbkeeping.SelectedValue, cmbkeeping.Text.Trim, txtClientName.Text.Trim, 0)

                Using frm As New frmMessage
                    frm.cBackColor = Color.Transparent
                    frm.lblMessage.Text = "تمت العملية بنجاح "
                    frm.ShowDialog()
                End Using

            End If
            ' The list is reloaded so that browsing includes the saved cheque; sNotes already holds
            ' the saved notes.
            dt = objMain.GetReceivableCheques(iNotebook)

            ' The notes button turns red when notes exist and khaki when there are none, so the
            ' user can see at a glance whether the cheque has notes.
            If Not String.IsNullOrEmpty(sNotes) Then
                btnNotes.BackColor = Color.Red
            Else
                btnNotes.BackColor = Color.DarkKhaki
            End If


            ' Controls and toolbar return to browse mode, and frmM.fillChequeWaitNo refreshes the
            ' main form's list after the change.
            Me.EnableDisableControl(True)
            Me.EnableToolBar(False, True, True, True, True, True, True, True, True, True, True, True, True)
            frmM.fillChequeWaitNo()
            ' When the form was opened for bFromTaxDeclTables, setting DialogResult closes the
            ' modal dialog with OK.
            If bFromTaxDeclTables Then
                Me.DialogResult = Windows.Forms.DialogResult.OK
            End If

        Catch ex As Exception
            ' Errors go only to the log file, with a timestamp, the message, the stack trace and a
            ' separator line.
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                    "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' The button has two roles. With the delete caption it deletes the shown cheque. With any
    ''' other caption it acts as cancel: it restores the caption and toolbar, reloads record iCount
    ''' and re-enables the controls, which discards the pending edit.
    ''' </summary>
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Try
            If btndelete.Text = "حذف" Then
                ' Only users with iLevel 0 may delete.
                If iLevel <> 0 Then
                    MsgBox("هذه العملية خاصة بمدير النظام")
                    Exit Sub
                End If
                ' There are two prompts. The first asks for confirmation and the second asks
                ' whether to undo. The record is deleted only on Yes followed by No.
                If MessageBox.Show("حذف سجل الشيك ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = DialogResult.Yes Then
                    If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = DialogResult.No Then
                        ' CLng throws on a non-numeric id. The error is caught and logged, and
                        ' nothing is deleted. sUserID is passed along with the id.
                        objMain.deleteReceivableCheque(CStr(CLng(lblid.Text)), sUserID)
                        ' FillRegisterCheque reloads the register so the deleted cheque disappears
                        ' from browsing.
                        FillRegisterCheque()
                    Else
                        Exit Sub
                    End If

                Else
                    Exit Sub

                End If


            Else
                btndelete.Text = "حذف"
                EnableToolBar(False, True, True, True, True, True, True, True, True, True, True, True, True)
                FillData(iCount)
                EnableDisableControl(True)
            End If

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try

    End Sub

    Private Sub txtAmount_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.GotFocus
        ' Each time the amount box gains focus, the current culture's two-letter language is saved
        ' and input switches to English, so digits are typed in Western form.
        currentlang = Thread.CurrentThread.CurrentCulture.TwoLetterISOLanguageName
        setLang("en")

    End Sub

    Private Sub txtAmount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        ' Restores the language saved on focus. If focus is lost without a prior GotFocus,
        ' currentlang holds whatever was stored last.
        setLang(currentlang)
    End Sub

    ''' <summary>
    ''' Any failure, such as a currency id with no row, is swallowed silently.
    ''' </summary>
    Private Sub cmbcurrency_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcurrency.SelectedIndexChanged
        Try
            ' Without bank field layout rows there is nothing to redraw or position, so the
            ' handler stops here.
            If dtbankfield.Rows.Count = 0 Then
                Exit Sub
            End If
            Dim dt As New DataTable
            dt = objTools.Getcurrencybyid(cmbcurrency.SelectedValue)

            If cmbBank.ComboBox.SelectedValue > 0 Then
                ' Changing the currency also reloads the next cheque number for the selected bank
                ' and notebook.
                txtChequeNo.Text = objMain.GetNextReceivableChequeNo(cmbBank.ComboBox.SelectedValue, iNotebook)
            End If

            ' Sets rounding from the currency's parts. With parts of 1000, amounts use 3 decimals
            ' ("000"). With 100 or fewer parts, they use 2 decimals ("00").
            If CInt(dt.Rows(0)("parts")) > 100 Then
                iRoundDigit = 3
                sDigit = "000"
            Else
                iRoundDigit = 2
                sDigit = "00"
            End If
            setAllFields()
            ' sender.name is late-bound. For this combo the else branch applies, which looks up a
            ' layout row named after the combo.
            If sender.name = "txtAmount" Then
                Dim drupperdigit As DataRow() = dtbankfield.Select("Fieldname='txtCorrectamount'")
                If drupperdigit.Length > 0 Then
                    Dim stypo As String = ""
                    SetFieldPrperties(drupperdigit(0), stypo)
                    txtCorrectamount2.Visible = True
                Else
                    txtCorrectamount2.Visible = False
                End If
                Dim drfractionaldigit As DataRow() = dtbankfield.Select("Fieldname='txtFractionalamount'")
                If drfractionaldigit.Length > 0 Then
                    Dim stypo As String = ""
                    SetFieldPrperties(drfractionaldigit(0), stypo)
                    txtFractionalamount2.Visible = True
                Else
                    txtFractionalamount2.Visible = False
                End If
                Dim drFullamount As DataRow() = dtbankfield.Select("Fieldname='txtFullamount'")
                If drFullamount.Length > 0 Then
                    Dim stypo As String = ""
                    SetFieldPrperties(drFullamount(0), stypo)
                    txtFullamount2.Visible = True
                Else
                    txtFullamount2.Visible = False
                End If
                Dim drSpotting As DataRow() = dtbankfield.Select("Fieldname='txtSpotting'")
                If drSpotting.Length > 0 Then
                    Dim stypo As String = ""
                    SetFieldPrperties(drSpotting(0), stypo)
                    txtSpotting2.Visible = True
                Else
                    txtSpotting2.Visible = False
                End If
            Else

                Dim dr As DataRow() = dtbankfield.Select("Fieldname='" + sender.name + "'")
                If dr.Length > 0 Then
                    Dim stypo As String = ""
                    SetFieldPrperties(dr(0), stypo)

                End If

            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' One handler serves every cheque input. It redraws the preview first and then reapplies the
    ''' layout row named after the sender.
    ''' </summary>
    Private Sub txtBeneficiaryName_TextChanged(sender As Object, e As EventArgs) Handles txtBeneficiaryName.TextChanged, txtCheckstatement.TextChanged, txtUnderlinecheck.TextChanged, txtsignaturename.TextChanged, txtPlace.TextChanged, txtduedate.TextChanged, txtdate.TextChanged, txtAmount.TextChanged, txtAccountNo.TextChanged, CkBUnderline.CheckedChanged, CkBDate.CheckedChanged
        Try
            If dtbankfield.Rows.Count = 0 Then
                Exit Sub
            End If
            setAllFields()
            ' An amount change also updates the correct, fractional, full and spotting fields. The
            ' second copy of each is shown only when the bank layout has a row for that field.
            If sender.name = "txtAmount" Then
                Dim drupperdigit As DataRow() = dtbankfield.Select("Fieldname='txtCorrectamount'")
                If drupperdigit.Length > 0 Then
                    Dim stypo As String = ""
                    SetFieldPrperties(drupperdigit(0), stypo)
                    txtCorrectamount2.Visible = True
                Else
                    txtCorrectamount2.Visible = False
                End If
                Dim drfractionaldigit As DataRow() = dtbankfield.Select("Fieldname='txtFractionalamount'")
                If drfractionaldigit.Length > 0 Then
                    Dim stypo As String = ""
                    SetFieldPrperties(drfractionaldigit(0), stypo)
                    txtFractionalamount2.Visible = True
                Else
                    txtFractionalamount2.Visible = False
                End If
                Dim drFullamount As DataRow() = dtbankfield.Select("Fieldname='txtFullamount'")
                If drFullamount.Length > 0 Then
                    Dim stypo As String = ""
                    SetFieldPrperties(drFullamount(0), stypo)
                    txtFullamount2.Visible = True
                Else
                    txtFullamount2.Visible = False
                End If
                Dim drSpotting As DataRow() = dtbankfield.Select("Fieldname='txtSpotting'")
                If drSpotting.Length > 0 Then
                    Dim stypo As String = ""
                    SetFieldPrperties(drSpotting(0), stypo)
                    txtSpotting2.Visible = True
                Else
                    txtSpotting2.Visible = False
                End If
            Else

                ' The filter is built by joining the control name into the expression, so it
                ' matches the layout row whose Fieldname equals that control's name.
                Dim dr As DataRow() = dtbankfield.Select("Fieldname='" + sender.name + "'")
                If dr.Length > 0 Then
                    Dim stypo As String = ""
                    SetFieldPrperties(dr(0), stypo)

                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Returns without drawing when no cheque image is loaded. Otherwise it builds a bitmap scaled
    ''' to PBCheque's current size and applies every layout row. Only the underline text is drawn
    ''' onto the bitmap here.
    ''' </summary>
    Private Sub setAllFields()

        Try
            If IsNothing(chequeiamge) Then
                Exit Sub
            End If

            Dim p As New Bitmap(chequeiamge, PBCheque.Width, PBCheque.Height)
            For Each dr As DataRow In dtbankfield.Rows
                Dim stypo As String = ""
                SetFieldPrperties(dr, stypo)
                If dr("Fieldname") = "txtUnderlinecheck" Then
                    addValuetoChecque(p, stypo, False, dr("Fieldname"))
                End If
            Next
            ' The old image is disposed before it is replaced so its GDI resources are released.
            ' If PBCheque has no image, this throws and the exception is rethrown to the caller.
            PBCheque.Image.Dispose()
            PBCheque.Image = p
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
End Class
