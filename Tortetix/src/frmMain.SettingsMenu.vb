' Menu handlers on the main form open settings dialogs, host working screens as tabs in
' frmM.TabControl1, clear stored records and refresh licence state. Each tab is found by comparing
' its caption with a ResCheque resource string, so the same string both names a new tab and finds
' it again later. Most handlers catch any exception and pass WriteToLog one block made of the
' time, message, stack trace and a dashed separator, instead of showing an error. The delete
' handlers first require iLevel to be 0 and then need two answers from the user. Data comes from
' objMain, and some screens are gated on the licence fields bActiveDemo, iLicType and
' iDateValidUntil.
Imports System.Resources
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Management

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub PaymentVoucherSettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PaymentVoucherSettingsToolStripMenuItem.Click, PaymentVoucherSettingsToolStripMenuItem1.Click
        Try
            ' Using disposes the modal dialog as soon as ShowDialog returns, so each click builds
            ' a fresh settings form.
            Using frm As New frmPaySetting
                frm.ShowDialog()
            End Using
        Catch ex As Exception
            ' One log block holds the time, a blank line, the message followed at once by the
            ' stack trace, and a dashed separator line; every handler here logs this same way.
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Despite its name, this handler runs on Click for both logo menu items; after the logo dialog
    ''' closes it reloads the company logo and name into the main form's header labels.
    ''' </summary>
    Private Sub TSMICompanyLogo1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMICompanyLogo.Click, TSMICompanyLogo1.Click
        Try
            Using frm As New frmCompanyLogo
                frm.ShowDialog()
            End Using
            Dim dt As New DataTable
            ' The DataTable made on the line above is replaced by the one objMain returns; only
            ' row 0 is read below.
            dt = objMain.GetCompanyLogo()
            ' With no stored company row, both the logo and the name label are hidden, and the old
            ' background image is left as it was.
            If dt.Rows.Count = 0 Then
                lblLOGO.Visible = False
                lblComName.Visible = False
            Else
                ' An empty path and a path to a missing file lead to the same result: no
                ' background image and a hidden logo.
                If Not String.IsNullOrEmpty(dt.Rows(0).Item("logoPath")) Then
                    If File.Exists(dt.Rows(0).Item("logoPath")) Then
                        Dim img As Image = Nothing
                        Dim img1 As Image = Nothing
                        ' Passing True asks GDI+ to use any colour management data embedded in the
                        ' file; Image.FromFile keeps the file open until the image is disposed.
                        img = Image.FromFile(dt.Rows(0).Item("logoPath"), True)
                        ' The previous image is kept only so it can be disposed after the label
                        ' has switched to the new one.
                        img1 = lblLOGO.BackgroundImage
                        lblLOGO.BackgroundImage = img
                        ' Disposal comes after the swap, so the label never points at a disposed
                        ' image; on the first load img1 is Nothing and nothing is disposed.
                        If img1 IsNot Nothing Then img1.Dispose()
                        lblLOGO.Visible = True
                    Else
                        lblLOGO.BackgroundImage = Nothing
                        lblLOGO.Visible = False
                    End If
                Else
                    lblLOGO.BackgroundImage = Nothing
                    lblLOGO.Visible = False
                End If
                ' The name label is shown only when CompanyName is non-empty, whatever happened to
                ' the logo above.
                If Not String.IsNullOrEmpty(dt.Rows(0).Item("CompanyName")) Then
                    lblComName.Visible = True
                    lblComName.Text = (dt.Rows(0).Item("CompanyName"))
                Else
                    lblComName.Visible = False
                End If
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the receipt voucher settings as a modal dialog; nothing on the main form is refreshed
    ''' afterwards.
    ''' </summary>
    Private Sub ReceiptVoucherSettingsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReceiptVoucherSettingsToolStripMenuItem.Click, ReceiptVoucherSettingsToolStripMenuItem1.Click
        Try
            Using frm As New frmReceiptSetting
                frm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the payment cheque table settings dialog modally, with the same log-only error
    ''' handling as the other settings items.
    ''' </summary>
    Private Sub TSMISettingsPayCheqTable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMISettingsPayCheqTable.Click, TSMSettingsPayCheqTable.Click
        Try
            Using frm As New frmPaymentTableSettings
                frm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Shows deleted payment cheques in a tab; unlike the other tab handlers, it replaces an
    ''' existing tab so that the grid always shows freshly queried data.
    ''' </summary>
    Private Sub TSMIPayCheqTableDeleted_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMIPayCheqTableDeleted.Click, TSMIPayCheqTableDeleted1.Click
        Try
            Dim dtBook As New DataTable
            Dim dt As New DataTable
            Dim dtresults As New DataTable
            ' If this query returns no rows, no tab is touched at all; the user gets the "no
            ' results" message box and the handler returns.
            dtBook = objMain.GetChequesDeleted()
            If (dtBook.Rows.Count = 0) Then
                Using frm As New frmMessage
                    frm.cBackColor = Color.Transparent
                    frm.lblMessage.Text = "  لا يوجد نتائج للعرض"
                    frm.ShowDialog()
                End Using
                Exit Sub
            End If
            ' Exit For matters here: after RemoveAt the indexes shift, and only the first tab with
            ' this caption is removed and disposed.
            For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
                If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("PayCheqTableDeleted") Then
                    Dim oldPage As TabPage = frmM.TabControl1.TabPages(i)
                    frmM.TabControl1.TabPages.RemoveAt(i)
                    oldPage.Dispose()
                    Exit For
                End If
            Next
            ' The loaded table is handed to the form before Show, so it is in place before the
            ' form first appears.
            Dim frmNew As New frmPayCheqDeletedTable
            frmNew.dt = dtBook
            ' A form must stop being top-level before it can be added as a child control of a tab
            ' page.
            frmNew.TopLevel = False
            frmM.TabControl1.Show()

            ' Both branches add the tab the same way; the new page is always the last one, which
            ' is why index Count - 1 is used for it.
            If frmM.TabControl1.TabPages.Count = 0 Then
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("PayCheqTableDeleted"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("PayCheqTableDeleted")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(frmNew)
                frmNew.Dock = DockStyle.Fill
                frmNew.Show()
            Else
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("PayCheqTableDeleted"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("PayCheqTableDeleted")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(frmNew)
            End If


            frmNew.Dock = DockStyle.Fill
            frmNew.Show()
            ' Selecting the last index brings the newly added tab to the front.
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            Exit Sub
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Imports payee names and IDs from the grid returned by frmImportPayees, one insertPayee call
    ''' per row.
    ''' </summary>
    Private Sub TSMIImportPayeesName_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMIImportPayeesName.Click, TSMIImportPayeesName1.Click
        ' The wait window is created outside Try so that Finally can close it on every path, even
        ' when the import dialog returns nothing.
        Dim WaitWnd As New WaitWndFun
        Try
            Using frm As New frmImportPayees
                Dim dt As New DataGridView
                dt = frm.sStartForm()
                ' A Nothing result skips the import, so no wait message is shown.
                If Not IsNothing(dt) Then
                    WaitWnd.Show("جاري التحميل من إكسل .. يرجى الانتظار")
                    For Each row As DataGridViewRow In dt.Rows
                        ' Both cell values are trimmed before insertion; an exception on any row
                        ' ends the loop, and rows before it stay inserted.
                        objMain.insertPayee(row.Cells("Name").Value.Trim, row.Cells("PayeeID").Value.ToString.Trim)
                    Next
                End If
            End Using

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        Finally
            WaitWnd.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Opens or selects the cost center tab; a demo install, or a licence type below 3, first sees
    ''' frmInfo at level 3.
    ''' </summary>
    Private Sub TSMICostCenter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMICostCenter.Click, TSMICostCenter1.Click
        Try
            If bActiveDemo Then
                Using frm As New frmInfo
                    frm.iLevel = 3
                    frm.ShowDialog()
                End Using
            Else
                ' The empty Then branch means licence type 3 or higher goes straight to the tab
                ' code with no dialog.
                If iLicType >= 3 Then
                Else
                    Using frm As New frmInfo
                        frm.iLevel = 3
                        frm.ShowDialog()
                    End Using
                End If
            End If
            Dim fexist As Boolean = False
            ' An existing cost center tab is only brought to the front, so at most one instance is
            ' created through this handler.
            For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
                If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("CostCenter") Then
                    frmM.TabControl1.SelectedIndex = i
                    fexist = True
                    Exit For

                End If
            Next
            If Not fexist Then
                Dim frm As New FrmCostCenter
                ' The child form is turned into a control, docked to fill the new tab page and
                ' shown inside it.
                frm.TopLevel = False
                TabControl1.Show()
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("CostCenter"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("CostCenter")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(frm)
                frm.Dock = DockStyle.Fill
                frm.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1

            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes all registered payment cheque records and then refreshes the waiting cheque count
    ''' through fillChequeWaitNo.
    ''' </summary>
    Private Sub TSMIClearPaymentCheques_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMIClearPaymentCheques.Click, TSMIClearPaymentCheques2.Click
        Try
            ' Any iLevel other than 0 is refused with the administrator-only message.
            If iLevel <> 0 Then
                MsgBox("هذه العملية خاصة بمدير النظام")
                Exit Sub
            End If
            ' Deletion needs Yes to the first prompt and then No to the second, which asks whether
            ' to back out; any other pair of answers leaves the data as it is.
            Dim res As MsgBoxResult = MessageBox.Show("حذف سجلات شيكات الدفع ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading)
            If res = System.Windows.Forms.DialogResult.Yes Then
                Dim res1 As MsgBoxResult = MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading)
                If res1 = System.Windows.Forms.DialogResult.No Then
                    objMain.deleteallRegisterCheques()
                    fillChequeWaitNo()
                End If
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub
    ''' <summary>
    ''' Deletes all payee name records with the same administrator check and two-prompt confirmation
    ''' as the cheque clear handlers.
    ''' </summary>
    Private Sub ClearPayeesNamesTSMI_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ClearPayeesNamesTSMI.Click, ClearPayeesNamesTSM1.Click
        Try
            If iLevel <> 0 Then
                MsgBox("هذه العملية خاصة بمدير النظام")
                Exit Sub
            End If
            Dim res As MsgBoxResult = MessageBox.Show("حذف سجلات أسماء المستفيدين ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading)
            If res = System.Windows.Forms.DialogResult.Yes Then
                Dim res1 As MsgBoxResult = MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading)
                ' No screen is refreshed after deletePayees runs, unlike the cheque clears, which
                ' call fillChequeWaitNo.
                If res1 = System.Windows.Forms.DialogResult.No Then
                    objMain.deleteallPayees()
                End If
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Opens user management, which only iLevel 0 may reach.
    ''' </summary>
    Private Sub ToolStripMenuItem41_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMIUsersPass.Click, TSMIUsersPass1.Click
        Try
            If iLevel <> 0 Then
                MsgBox("هذه العملية خاصة بمدير النظام")
                Exit Sub
            End If
            Using frm As New FrmUsers
                frm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Clicking the activation date label sets schema flags and then recomputes and redisplays the
    ''' licence state.
    ''' </summary>
    Private Sub lblActivateDate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblActivateDate.Click
        Dim WaitWnd As New WaitWndFun
        Try
            WaitWnd.Show(ResCheque.GetString("licenseupdated"))
            ' The update has no WHERE clause, so it sets FollowUp and notify to 1 in every row of
            ' schema.
            objMain.ExecuteCommand("update schema set FollowUp=1,notify=1")
            ' CheckValidLicence runs after the update, so its result reflects the flags just
            ' written.
            bDateValidUntil = CheckValidLicence()
            ' RefreshLic is called on frmM so that the licence display is redrawn from the new
            ' bDateValidUntil.
            frmM.RefreshLic()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        Finally
            WaitWnd.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Has no Try block, so an exception from the change password dialog is not logged here.
    ''' </summary>
    Private Sub TSMIChangePassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMIChangePassword.Click, TSMIChangePassword1.Click
        Using frm As New FrmChangePass
            frm.ShowDialog()
        End Using
    End Sub
#Region " Receipt cheques Menu And ToolBar "
    ''' <summary>
    ''' Opens the receivable cheques tab, after any licence notices and, when more than one book
    ''' exists, after the user picks a notebook.
    ''' </summary>
    Private Sub TSMIReceiptcheques_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMIReceiptcheques.Click, TSMIReceiptcheques1.Click
        Try
            ' A non-demo install with licence type 1, or a demo install whose days left are 0 or
            ' fewer, sees frmInfo first.
            If Not bActiveDemo AndAlso iLicType = 1 Then
                Using frm As New frmInfo
                    frm.ShowDialog()
                End Using
            ElseIf bActiveDemo And iDateValidUntil <= 0 Then
                Using frmDegradation As New frmInfo
                    frmDegradation.ShowDialog()
                End Using
            End If
            ' Because this is a separate If, a demo install with expired days sees frmInfo twice
            ' in a row.
            If bActiveDemo Then
                Using frm As New frmInfo
                    frm.ShowDialog()
                End Using
            End If
            Dim dt As New DataTable
            ' Notebook 1 is used when the query returns zero or one book rows; the picker appears
            ' only for two or more.
            dt = objMain.GetReceivableBook(0)
            Dim iNotebook As Integer = 1
            If dt.Rows.Count > 1 Then
                Using frm As New frmBookPayable
                    frm.bReceivable = True
                    iNotebook = frm.startForm()
                End Using
                ' A picker closed without OK returns -1: no book, so nothing opens.
                If iNotebook < 0 Then Exit Sub
            End If
            Dim fexist As Boolean = False
            For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
                ' The receivable screen is found by the payablecheque resource caption, so that
                ' string must not be shared with another tab.
                If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("payablecheque") Then
                    frmM.TabControl1.SelectedIndex = i
                    fexist = True
                    Exit For
                End If
            Next
            ' iNotebook reaches only a newly created form; when the tab already exists it is just
            ' selected, and the book picked above is not applied to it.
            If Not fexist Then
                Dim frm As New frmReceivableCheques
                frm.iNotebook = iNotebook
                frm.TopLevel = False
                TabControl1.Show()
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("payablecheque"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("payablecheque")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(frm)
                frm.Dock = DockStyle.Fill
                frm.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Opens receivable cheque settings and then reloads them into the main form.
    ''' </summary>
    Private Sub TSMIReceiptchequessettings1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMIReceiptchequessettings.Click, TSMIReceiptchequessettings1.Click
        Try
            Using frm As New frmReceivableSettings
                frm.ShowDialog()
            End Using
            ' fillReceivableSettings runs after the dialog has closed, so the main form sees what
            ' was just saved.
            fillReceivableSettings()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the receivable cheque table search as a separate window rather than a tab.
    ''' </summary>
    Private Sub TSMIReceiptTablecheques_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMIReceiptTablecheques.Click, TSMIReceiptTablecheques1.Click
        ' Show is modeless and there is no Using, so each click opens another independent window.
        Dim frm As New frmReceivableCheqTableSearch
        frm.Show()
    End Sub
    ''' <summary>
    ''' Opens the receivable cheque table settings dialog modally.
    ''' </summary>
    Private Sub TSMISettingsReceiptChequesTable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMISettingsReceiptChequesTable.Click, TSMISettingsReceiptChequesTable1.Click
        Try
            Using frm As New frmReceivableTableSettings
                frm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Clears all receivable cheque records once the administrator check and the Yes-then-No
    ''' confirmation have passed.
    ''' </summary>
    Private Sub TSMIClearReceiptCheques2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMIClearReceiptCheques2.Click, TSMIClearReceiptCheques22.Click
        Try
            If iLevel <> 0 Then
                MsgBox("هذه العملية خاصة بمدير النظام")
                Exit Sub
            End If
            Dim res As MsgBoxResult = MessageBox.Show("حذف سجلات شيكات القبض ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading)
            If res = System.Windows.Forms.DialogResult.Yes Then
                Dim res1 As MsgBoxResult = MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading)
                If res1 = System.Windows.Forms.DialogResult.No Then
                    objMain.deleteallReceivableCheques()
                    ' The same waiting count refresh follows as after clearing payment cheques.
                    fillChequeWaitNo()
                End If
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Lists deleted receivable cheques, rebuilding the tab from a fresh query in the same way as
    ''' the payment version above.
    ''' </summary>
    Private Sub TSMIDeletedReceiptChequesTable1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMIDeletedReceiptChequesTable.Click, TSMIDeletedReceiptChequesTable1.Click
        Try
            Dim dtBook As New DataTable
            Dim dt As New DataTable
            Dim dtresults As New DataTable
            ' An empty result shows the "no results" message and leaves any existing tab
            ' untouched.
            dtBook = objMain.GetReceivableChequesDeleted()
            If (dtBook.Rows.Count = 0) Then
                Using frm As New frmMessage
                    frm.cBackColor = Color.Transparent
                    frm.lblMessage.Text = "  لا يوجد نتائج للعرض"
                    frm.ShowDialog()
                End Using
                Exit Sub
            End If
            ' Removal takes place only after data is known to exist, so a stale tab survives when
            ' the query comes back empty.
            For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
                If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("ReceiptCheqTableDeleted") Then
                    Dim oldPage As TabPage = frmM.TabControl1.TabPages(i)
                    frmM.TabControl1.TabPages.RemoveAt(i)
                    oldPage.Dispose()
                    Exit For
                End If
            Next
            ' The deleted table form gets its data before it is shown inside the new tab.
            Dim frmNew As New frmReceivableCheqDeletedTable
            frmNew.dt = dtBook
            frmNew.TopLevel = False
            frmM.TabControl1.Show()

            If frmM.TabControl1.TabPages.Count = 0 Then
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("ReceiptCheqTableDeleted"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("ReceiptCheqTableDeleted")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(frmNew)
                frmNew.Dock = DockStyle.Fill
                frmNew.Show()
            Else
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("ReceiptCheqTableDeleted"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("ReceiptCheqTableDeleted")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(frmNew)
            End If

            frmNew.Dock = DockStyle.Fill
            frmNew.Show()
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            Exit Sub
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the receivable cheque import dialog, but only while the licence still has days left.
    ''' </summary>
    Private Sub TSMIImportReceiptFromExce_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMIImportReceiptFromExce.Click, DdToolStripMenuItem.Click
        Try

            ' Zero or fewer days of validity blocks the import with an activation message.
            If iDateValidUntil <= 0 Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Exit Sub
            End If
            Using frm As New frmImportReceivableCheque
                frm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub
    ''' <summary>
    ''' Opens or selects the tab for receivable cheque execution; the Try covers only the building
    ''' of a new tab.
    ''' </summary>
    Private Sub TSMIPayReceiptCheques1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMIPayReceiptCheques.Click, TSMIPayReceiptCheques1.Click
        ' The lookup runs before any wait window, so selecting an existing tab shows no wait
        ' message.
        Dim fexist As Boolean = False
        For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
            If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("ExecReceiptcheqs") Then
                frmM.TabControl1.SelectedIndex = i
                fexist = True
                Exit For
            End If
        Next
        If Not fexist Then
            ' The wait window appears only while a new execution form is built and added.
            Dim WaitWnd As New WaitWndFun
            Try
                WaitWnd.Show("جاري تحضير البيانات .. يرجى الانتظار")
                Dim frm As New frmExecutionReceivableChq
                frm.TopLevel = False
                TabControl1.Show()
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("ExecReceiptcheqs"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("ExecReceiptcheqs")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(frm)
                frm.Dock = DockStyle.Fill
                frm.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            Catch ex As Exception
                WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
            Finally
                ' Finally closes the wait window even when building the tab throws.
                WaitWnd.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Opens or selects the receipt voucher tab, with the same demo and licence-type 3 notice as
    ''' the cost center item.
    ''' </summary>
    Private Sub TSMIReceiptVoucher1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSMIReceiptVoucher.Click, EeToolStripMenuItem.Click
        Try
            ' The frmInfo notice is shown before the tab lookup, so it appears even when the
            ' voucher tab already exists.
            If bActiveDemo Then
                Using frm As New frmInfo
                    frm.iLevel = 3
                    frm.ShowDialog()
                End Using
            Else
                If iLicType >= 3 Then
                Else
                    Using frm As New frmInfo
                        frm.iLevel = 3
                        frm.ShowDialog()
                    End Using
                End If
            End If
            ' The caption taken from the ReceiptVoucher resource identifies this tab, so it can be
            ' selected again instead of being built twice.
            Dim fexist As Boolean = False
            For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
                If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("ReceiptVoucher") Then
                    frmM.TabControl1.SelectedIndex = i
                    fexist = True
                    Exit For

                End If
            Next
            If Not fexist Then
                Dim frm As New frmReceivableVouchers
                frm.TopLevel = False
                TabControl1.Show()
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("ReceiptVoucher"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("ReceiptVoucher")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(frm)
                frm.Dock = DockStyle.Fill
                frm.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Standard form disposal: the designer component container is disposed only when disposing
        ' is True and the container exists.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally makes sure the base Form dispose runs even if disposing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
