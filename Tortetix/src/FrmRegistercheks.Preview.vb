' Drives the live preview and delete action of a cheque-register form. Typing in the bound cheque
' fields or changing the currency re-renders the preview from the original cheque image through
' setAllFields, which applies every layout row in dtbankfield via SetFieldPrperties. Currency
' changes also set the rounding precision (iRoundDigit, sDigit) and propose the next cheque number
' for the selected bank. The delete button's caption doubles as a mode flag: it either deletes the
' current cheque or cancels an edit and restores the toolbar and record.
Imports System.Threading

Partial Public Class FrmRegistercheks
    Inherits System.Windows.Forms.Form

    #Region " Declaration"


#End Region


    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Try
            ' When the caption is the delete label, the button deletes; any other caption means an
            ' edit is in progress and the click cancels it.
            If btndelete.Text = "حذف" Then
                ' Only a user whose iLevel is 0 may delete; everyone else gets the
                ' administrator-only message and nothing changes.
                If iLevel <> 0 Then
                    MsgBox("هذه العملية خاصة بمدير النظام")
                    Exit Sub
                End If

                If MessageBox.Show("حذف سجل الشيك ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                    ' Two confirmations are needed: Yes to the delete prompt, then No to the
                    ' follow-up asking whether to undo, so a second Yes aborts the delete.
                    If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.No Then
                        'حذف                     
                        objMain.deleteCheque(CLng(lblid.Text), sUserID)
                        ' The register list is reloaded so the deleted cheque disappears from the
                        ' grid.
                        Call FillRegisterCheque()
                    End If
                End If
            Else
                btndelete.Text = "حذف"
                EnableToolBar(False, True, True, True, True, True, True, True, True, True, True, True, True)
                ' Reloading the record at iCount discards unsaved edits before the controls are
                ' enabled again.
                FillData(iCount)
                EnableDisableControl(True)

            End If

        Catch ex As Exception
            ' Each log entry is a timestamp, a blank line, the message with the stack trace, and a
            ' dashed separator.
            WriteToLog(System.DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Unscaled cheque background; setAllFields redraws from it on every call, so earlier renders
    ''' never pile up on the preview.
    ''' </summary>
    Private chequeiamge As System.Drawing.Image
    Dim currentlang As String

    Private Sub txtAmount_GotFocus(ByVal sender As System.Object, _
              ByVal e As System.EventArgs) Handles txtAmount.GotFocus
        ' The current language is saved on every focus so LostFocus can restore it after the
        ' amount box forces English.
        currentlang = Thread.CurrentThread.CurrentCulture.TwoLetterISOLanguageName


        ' Switching to English while the amount box has focus keeps digits and separators in Latin
        ' form.
        setLang("en")

    End Sub
    Private Sub txtAmount_LostFocus(ByVal sender As System.Object, _
             ByVal e As System.EventArgs) Handles txtAmount.LostFocus
        setLang(currentlang)

    End Sub

    Private Sub cmbcurrency_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcurrency.SelectedIndexChanged
        Try
            ' With no field layout loaded for the bank there is nothing to render, so the handler
            ' does nothing.
            If dtbankfield.Rows.Count = 0 Then

                Exit Sub


            End If
            Dim dt As New DataTable
            dt = objTools.Getcurrencybyid(cmbcurrency.SelectedValue)

            ' A positive selected bank id is needed before asking for the next cheque number,
            ' which is the last cheque in notebook iNotebook plus one.
            If cmbBank.ComboBox.SelectedValue > 0 Then
                ''الرقم المسلسل الافتراضي= اخر شيك +1
                txtChequeNo.Text = objMain.GetNextChequeNo(cmbBank.ComboBox.SelectedValue, iNotebook)
            End If
            ' Currencies with more than 100 parts get three decimals: parts = 1000 gives
            ' iRoundDigit 3 and "000", while parts = 100 gives 2 and "00".
            If CInt(dt.Rows(0).Item("parts")) > 100 Then
                iRoundDigit = 3
                sDigit = "000"
            Else
                iRoundDigit = 2
                sDigit = "00"
            End If

            setAllFields()

            ' The name is read late-bound, so this works for any control passed as sender; only
            ' "txtAmount" takes the amount branch.
            If sender.name = "txtAmount" Then
                Dim ragam As DataRow()
                ragam = dtbankfield.Select("Fieldname='txtCorrectamount'")
                If ragam.Length > 0 Then
                    Dim sTempKey As String = ""

                    SetFieldPrperties(ragam(0), sTempKey)
                    txtCorrectamount2.Visible = True
                Else
                    txtCorrectamount2.Visible = False
                End If
                ragam = dtbankfield.Select("Fieldname='txtFractionalamount'")
                If ragam.Length > 0 Then
                    Dim sTempKey As String = ""

                    SetFieldPrperties(ragam(0), sTempKey)
                    txtFractionalamount2.Visible = True
                Else
                    txtFractionalamount2.Visible = False
                End If
                ragam = dtbankfield.Select("Fieldname='txtFullamount'")
                If ragam.Length > 0 Then
                    Dim sTempKey As String = ""

                    SetFieldPrperties(ragam(0), sTempKey)
                    txtFullamount2.Visible = True
                Else
                    txtFullamount2.Visible = False
                End If
                ragam = dtbankfield.Select("Fieldname='txtSpotting'")
                If ragam.Length > 0 Then
                    Dim sTempKey As String = ""

                    SetFieldPrperties(ragam(0), sTempKey)
                    txtSpotting2.Visible = True
                Else
                    txtSpotting2.Visible = False
                End If

            Else
                Dim ragam As DataRow()
                ' Any other sender is matched to its own layout row by control name, and only that
                ' field is reapplied.
                ragam = dtbankfield.Select("Fieldname='" & sender.name & "'")
                If ragam.Length > 0 Then
                    Dim sTempKey As String = ""

                    SetFieldPrperties(ragam(0), sTempKey)

                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves every editable cheque field, so each keystroke or checkbox change
    ''' refreshes the full preview before the changed field is reapplied.
    ''' </summary>
    Private Sub txtBeneficiaryName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles CkBDate.CheckedChanged, _
    txtUnderlinecheck.TextChanged, _
    CkBUnderline.CheckedChanged, _
    txtCheckstatement.TextChanged, _
    txtduedate.TextChanged, _
    txtdate.TextChanged, _
    txtPlace.TextChanged, _
    txtBeneficiaryName.TextChanged, _
    txtAmount.TextChanged, _
    txtsignaturename.TextChanged, _
    txtAccountNo.TextChanged

        Try
            If dtbankfield.Rows.Count = 0 Then

                Exit Sub


            End If
            setAllFields()
            ' An amount edit also feeds four derived fields; each one is reapplied and its
            ' secondary control shown only when the bank layout defines that field.
            If sender.name = "txtAmount" Then
                Dim ragam As DataRow()
                ragam = dtbankfield.Select("Fieldname='txtCorrectamount'")
                If ragam.Length > 0 Then
                    Dim sTempKey As String = ""

                    SetFieldPrperties(ragam(0), sTempKey)
                    txtCorrectamount2.Visible = True
                Else
                    txtCorrectamount2.Visible = False
                End If
                ragam = dtbankfield.Select("Fieldname='txtFractionalamount'")
                If ragam.Length > 0 Then
                    Dim sTempKey As String = ""

                    SetFieldPrperties(ragam(0), sTempKey)
                    txtFractionalamount2.Visible = True
                Else
                    txtFractionalamount2.Visible = False
                End If
                ragam = dtbankfield.Select("Fieldname='txtFullamount'")
                If ragam.Length > 0 Then
                    Dim sTempKey As String = ""

                    SetFieldPrperties(ragam(0), sTempKey)
                    txtFullamount2.Visible = True
                Else
                    txtFullamount2.Visible = False
                End If
                ragam = dtbankfield.Select("Fieldname='txtSpotting'")
                If ragam.Length > 0 Then
                    Dim sTempKey As String = ""

                    SetFieldPrperties(ragam(0), sTempKey)
                    txtSpotting2.Visible = True
                Else
                    txtSpotting2.Visible = False
                End If

            Else
                Dim ragam As DataRow()
                ragam = dtbankfield.Select("Fieldname='" & sender.name & "'")
                If ragam.Length > 0 Then
                    Dim sTempKey As String = ""

                    SetFieldPrperties(ragam(0), sTempKey)

                End If
            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub setAllFields()
        Try

            ' Without a loaded cheque image there is nothing to draw on, so the preview is left
            ' untouched.
            If IsNothing(chequeiamge) Then

                Exit Sub
            Else
                Dim CustBitmap As Bitmap
                ' The bitmap is scaled to the picture box's current size, so field positions are
                ' applied against the displayed dimensions.
                CustBitmap = New Bitmap(chequeiamge, PBCheque.Width, PBCheque.Height)


                For Each dr As DataRow In dtbankfield.Rows
                    Dim sTempKey As String = ""
                    ' sTempKey starts empty for each row; only the underline-check row then draws
                    ' that value onto the bitmap.
                    SetFieldPrperties(dr, sTempKey)
                    If dr("Fieldname") = "txtUnderlinecheck" Then
                        addValuetoChecque(CustBitmap, sTempKey, False, dr("Fieldname"))
                    End If

                Next

                ' The previous preview image is disposed before the new bitmap replaces it,
                ' releasing its resources on each redraw.
                PBCheque.Image.Dispose()
                PBCheque.Image = CustBitmap
            End If
        Catch ex As Exception
            ' Errors pass up to the calling handler, which ignores them.
            Throw ex
        End Try
    End Sub



End Class
