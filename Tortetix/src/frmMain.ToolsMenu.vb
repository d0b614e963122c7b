' Menu handlers of the main form that open the cheque, voucher, client, report, backup, restore,
' import and settings screens. Screens meant to live in tabs follow one pattern: the handler scans
' frmM.TabControl1 for a page whose caption equals a ResCheque resource string and selects it; if
' there is none, it builds the form as a non-top-level child, docks it in a new page and selects
' that page. Other screens are shown modally inside Using blocks, so they are disposed when
' closed. Many handlers first check the shared licence fields (bActiveDemo, iLicType,
' iDateValidUntil) or the user level iLevel, and may show frmInfo or a message and return early.
' Most handlers catch any exception and pass a timestamp, message and stack trace to WriteToLog
' instead of letting it reach the user.
Imports System.Data.SQLite
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports Ionic.Zip
Imports System.Management
Imports Newtonsoft.Json
Imports System.Resources

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the payment-cheque execution screen in a tab, or switches to it if it is already open.
    ''' The resource string is both the lookup key and the new page's caption, so a page counts as
    ''' already open only while its caption matches that string exactly.
    ''' </summary>
    Private Sub TSMIPayName1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIPayName1.Click, TSMIPayName.Click
        Dim bFind As Boolean = False
        ' This is a linear scan by caption. When there are no tab pages, the range is 0 To -1 and
        ' the loop body never runs, so bFind stays False.
        For i = 0 To frmM.TabControl1.TabPages.Count - 1
            If (frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("Execpaycheqs")) Then
                frmM.TabControl1.SelectedIndex = i
                bFind = True
                Exit For
            End If
        Next
        ' A new child form is built only when no matching page was found, so repeated clicks never
        ' stack duplicate tabs with this caption.
        If bFind = False Then
            ' A wait window stays up while the form is built. The Finally block closes it whether
            ' construction succeeds or throws.
            Dim oResult As New WaitWndFun
            Try
                oResult.Show("جاري تحضير البيانات .. يرجى الانتظار")
                Dim newChildForm As New frmPaymentCheque
                ' A Form has to stop being top-level before it can be placed in another control's
                ' Controls collection; otherwise WinForms throws when the form is added.
                newChildForm.TopLevel = False
                TabControl1.Show()
                ' Add appends the page at the end, so the lines below reach it through
                ' TabPages.Count - 1.
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("Execpaycheqs"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("Execpaycheqs")
                ' The child form goes into the page that was just appended. This relies on nothing
                ' else adding a page between these calls.
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(newChildForm)
                ' Docking to Fill makes the embedded form resize with its tab page.
                newChildForm.Dock = DockStyle.Fill
                newChildForm.Show()
                ' Selecting the new last index brings the freshly opened screen to the front.
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            Catch ex As Exception
                ' Failures show the failure notice and are logged as timestamp, message, stack
                ' trace and a separator line.
                WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message() & ex.StackTrace() &
                           vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
            Finally
                ' The wait window is closed here so it never stays open after an exception.
                oResult.Close()
            End Try
        End If


    End Sub

    ''' <summary>
    ''' Shows the backup dialog modally. Both Case branches are empty, so OK and Cancel lead to the
    ''' same outcome, and Using disposes the form afterwards.
    ''' </summary>
    Private Sub TSMIBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIBackup.Click, TSMIBackup1.Click
        Try
            Using myForm As New frmBackup
                Select Case myForm.ShowDialog()
                    Case DialogResult.OK
                    Case DialogResult.Cancel
                End Select
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try


    End Sub

    ''' <summary>
    ''' Restoring a backup is allowed only for iLevel 0. Any other level gets a message and the
    ''' restore form is never created.
    ''' </summary>
    Private Sub TSMIRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIRestore.Click, TSMIRestore1.Click
        Try
            If iLevel <> 0 Then ' مدير النظام
                MsgBox("هذه العملية خاصة بمدير النظام")
                Return
            End If
            Using myForm As New frmRestore
                Select Case myForm.ShowDialog()
                    Case DialogResult.OK
                    Case DialogResult.Cancel
                End Select
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the cheque screen tied to a chosen cheque book, after showing licence information.
    ''' None of the frmInfo calls below return early, so they inform the user but never block the
    ''' screen.
    ''' </summary>
    Private Sub TSMIReceiptchequesold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIReceiptchequesold.Click, TSMIReceiptcheques1old.Click
        Try
            ' Outside demo mode, frmInfo appears only for iLicType 1. In demo mode, it appears
            ' here only when iDateValidUntil is 0 or less.
            If bActiveDemo = False Then
                If (iLicType = 1) Then
                    Using oInfoFrm As New frmInfo
                        oInfoFrm.ShowDialog()
                    End Using
                End If
            Else
                If bActiveDemo = True And iDateValidUntil <= 0 Then
                    Using oInfoFrm As New frmInfo
                        oInfoFrm.ShowDialog()
                    End Using
                End If

            End If

            ' In demo mode frmInfo is shown again here whatever the date is. An expired demo
            ' therefore sees it twice and a valid demo sees it once.
            If bActiveDemo = True Then
                Using oInfoFrm As New frmInfo
                    oInfoFrm.ShowDialog()
                End Using
            End If

            ' GetPayableBook(0) lists the cheque books. With zero or one row the dialog is skipped
            ' and oNB keeps the default 1. With more rows, the user picks one through startForm,
            ' and a negative result (for example -1) ends the handler before any tab is touched.
            Dim oDtNb As New DataTable
            oDtNb = objMain.GetPayableBook(0)
            Dim oNB As Integer = 1
            If (oDtNb.Rows.Count > 1) Then
                Using FrmDfPayableBook As New frmBookPayable
                    oNB = FrmDfPayableBook.startForm()
                End Using
                If oNB < 0 Then Exit Sub
            End If

            Dim bFind As Boolean = False
            For i = 0 To frmM.TabControl1.TabPages.Count - 1
                ' The existing-tab check comes after the book choice. If a page with this caption
                ' is already open, it is selected as is, and the newly chosen oNB is not applied
                ' to it.
                If (frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("payablechequeold")) Then
                    frmM.TabControl1.SelectedIndex = i
                    bFind = True
                    Exit For
                End If
            Next
            If bFind = False Then
                Dim newChildForm As New frmpayablecheque
                ' The chosen book number has to be set before Show, so the form already has it
                ' when it first loads.
                newChildForm.iNotebook = oNB
                newChildForm.TopLevel = False
                TabControl1.Show()
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("payablechequeold"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("payablechequeold")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(newChildForm)
                newChildForm.Dock = DockStyle.Fill
                newChildForm.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try


    End Sub

    ''' <summary>
    ''' Opens the client screen in a tab, reusing an existing page whose caption matches the
    ''' "Client" resource string.
    ''' </summary>
    Private Sub جدولشيكاتالقبضToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles جدولشيكاتالقبضToolStripMenuItem1.Click, ToolStripMenuItem28.Click
        Try
            Dim bFind As Boolean = False
            For i = 0 To frmM.TabControl1.TabPages.Count - 1
                If (frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("Client")) Then
                    frmM.TabControl1.SelectedIndex = i
                    bFind = True
                    Exit For
                End If
            Next
            If bFind = False Then
                ' The child form is set up in the same order as in the other tabbed screens:
                ' TopLevel off, page appended, form added, docked, shown, page selected.
                Dim newChildForm As New FrmClient
                newChildForm.TopLevel = False
                TabControl1.Show()
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("Client"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("Client")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(newChildForm)
                newChildForm.Dock = DockStyle.Fill
                newChildForm.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try


    End Sub

    ''' <summary>
    ''' This search screen opens as a separate modeless window, not as a tab. There is no check for
    ''' an existing window, so each click opens another instance.
    ''' </summary>
    Private Sub TSMIReceiptTablechequesold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIReceiptTablechequesold.Click, TSMIReceiptTablechequesold1.Click
        Try
            Dim newchildform As New frmPayableCheqTableSearch
            newchildform.Show()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try


    End Sub

    ''' <summary>
    ''' Opens the payable-cheque execution screen in a tab, or selects the page already captioned
    ''' with the "Execpayablecheqs" resource string.
    ''' </summary>
    Private Sub DepositChequesToolStripMenuItemold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DepositChequesToolStripMenuItemold.Click, TSMIDepositChequesold1.Click
        Try
            Dim bFind As Boolean = False
            For i = 0 To frmM.TabControl1.TabPages.Count - 1
                If (frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("Execpayablecheqs")) Then
                    frmM.TabControl1.SelectedIndex = i
                    bFind = True
                    Exit For
                End If
            Next
            If bFind = False Then
                ' This form is embedded in the same way as the other tabbed screens; its caption
                ' comes from the same resource key used in the scan above.
                Dim newChildForm As New frmPaymentPayableCheque
                newChildForm.TopLevel = False
                TabControl1.Show()
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("Execpayablecheqs"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("Execpayablecheqs")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(newChildForm)
                newChildForm.Dock = DockStyle.Fill
                newChildForm.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try


    End Sub

    ''' <summary>
    ''' Shows the receipt-cheque settings dialog modally. Using disposes it once the user closes it.
    ''' </summary>
    Private Sub TSMIReceiptchequessettingsold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIReceiptchequessettingsiold.Click, TSMIReceiptchequessettingsold1.Click
        Try
            Using newFrm As New frmReceiptSettings
                newFrm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try


    End Sub

    ''' <summary>
    ''' Opens the payee cheque report only after a licence check. In demo mode frmInfo is always
    ''' shown, and the handler stops when iDateValidUntil is not positive. Outside demo mode,
    ''' iLicType must be 3 or higher and iDateValidUntil must be positive. For example, iLicType 2
    ''' shows frmInfo plus a version message and returns, while iLicType 3 with iDateValidUntil 0
    ''' shows frmInfo plus an activation message and returns.
    ''' </summary>
    Private Sub TSMIChequesForASpecifiedPayee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIChequesForASpecifiedPayee.Click, TSMIChequesForASpecifiedPayee1.Click
        Try
            If bActiveDemo Then
                Using ofrminfo As New frmInfo
                    ofrminfo.iLevel = 3
                    ofrminfo.ShowDialog()
                End Using
                If Not iDateValidUntil > 0 Then
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Return
                End If
            Else

                ' The licence type is checked before the date, so a lower licence type gets the
                ' version message even when its date is also expired.
                If Not iLicType >= 3 Then
                    Using ofrminfo As New frmInfo
                        ofrminfo.iLevel = 3
                        ofrminfo.ShowDialog()
                    End Using
                    MsgBox("هذا الإجراء غير ممكن ضمن هذا الإصدار ")
                    Return
                End If
                If Not iDateValidUntil > 0 Then
                    Using ofrminfo As New frmInfo
                        ofrminfo.iLevel = 3
                        ofrminfo.ShowDialog()
                    End Using
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Return
                End If
            End If
            ' This line is reached only when every check above passed.
            Using newFrm As New frmReportPayCheq
                newFrm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same demo/licence-type/date gate as the payee report, but opens the customer cheque
    ''' report instead.
    ''' </summary>
    Private Sub ToolStripMenuItem36_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles شيكاتعميلمحددToolStripMenuItem.Click, ToolStripMenuItem36.Click
        Try
            If bActiveDemo Then
                Using ofrminfo As New frmInfo
                    ofrminfo.iLevel = 3
                    ofrminfo.ShowDialog()
                End Using
                If Not iDateValidUntil > 0 Then
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Return
                End If
            Else

                ' Outside demo mode, a licence type below 3 ends the handler before the date is
                ' looked at.
                If Not iLicType >= 3 Then
                    Using ofrminfo As New frmInfo
                        ofrminfo.iLevel = 3
                        ofrminfo.ShowDialog()
                    End Using
                    MsgBox("هذا الإجراء غير ممكن ضمن هذا الإصدار ")
                    Return
                End If
                If Not iDateValidUntil > 0 Then
                    Using ofrminfo As New frmInfo
                        ofrminfo.iLevel = 3
                        ofrminfo.ShowDialog()
                    End Using
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Return
                End If
            End If
            ' Both entry points reach this report only after every check above passed.
            Using newFrm As New frmReportPayableCheq
                newFrm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the payment vouchers screen in a tab. The frmInfo display above the tab logic never
    ''' returns, so in demo mode or with iLicType below 3 it only informs the user and the screen
    ''' still opens.
    ''' </summary>
    Private Sub سنداتالدفعToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIPaySettings1.Click, ToolStripMenuItem30.Click
        Try


            If bActiveDemo Then
                Using ofrminfo As New frmInfo
                    ofrminfo.iLevel = 3
                    ofrminfo.ShowDialog()
                End Using
            Else

                If Not iLicType >= 3 Then
                    Using ofrminfo As New frmInfo
                        ofrminfo.iLevel = 3
                        ofrminfo.ShowDialog()
                    End Using
                End If
            End If
            ' The scan by caption runs whatever the licence outcome was, so an open page is
            ' reselected instead of duplicated.
            Dim bFind As Boolean = False
            For i = 0 To frmM.TabControl1.TabPages.Count - 1
                If (frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("PayVoucher")) Then
                    frmM.TabControl1.SelectedIndex = i
                    bFind = True
                    Exit For
                End If
            Next
            If bFind = False Then
                Dim newChildForm As New frmPaymentVouchers
                newChildForm.TopLevel = False
                TabControl1.Show()
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("PayVoucher"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("PayVoucher")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(newChildForm)
                newChildForm.Dock = DockStyle.Fill
                newChildForm.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub

    ''' <summary>
    ''' Importing cheques from Excel needs only a positive iDateValidUntil. Neither the licence type
    ''' nor demo mode is checked here.
    ''' </summary>
    Private Sub TSMIImportPayableChqFromExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIImportPayableChqFromExcel.Click, TSMIImportPayableChqFromExcel1.Click
        Try
            If Not iDateValidUntil > 0 Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Return
            End If
            Using oFrm As New frmImportCheque
                oFrm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the receipt vouchers screen in a tab. It has the same informational-only licence
    ''' display as the payment vouchers handler: frmInfo may appear, but the screen opens anyway.
    ''' </summary>
    Private Sub ToolStripMenuItem31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles سنداتالقبضToolStripMenuItemold.Click, ToolStripMenuItem31old.Click
        Try
            If bActiveDemo Then
                Using ofrminfo As New frmInfo
                    ofrminfo.iLevel = 3
                    ofrminfo.ShowDialog()
                End Using
            Else
                If Not iLicType >= 3 Then
                    Using ofrminfo As New frmInfo
                        ofrminfo.iLevel = 3
                        ofrminfo.ShowDialog()
                    End Using
                End If
            End If
            Dim bFind As Boolean = False
            For i = 0 To frmM.TabControl1.TabPages.Count - 1
                ' The page is recognised by the "ReceiptVoucherold" resource string, which also
                ' becomes the caption of any new page.
                If (frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("ReceiptVoucherold")) Then
                    frmM.TabControl1.SelectedIndex = i
                    bFind = True
                    Exit For
                End If
            Next
            If bFind = False Then
                Dim newChildForm As New frmReceiptVouchers
                newChildForm.TopLevel = False
                TabControl1.Show()
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("ReceiptVoucherold"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("ReceiptVoucherold")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(newChildForm)
                newChildForm.Dock = DockStyle.Fill
                newChildForm.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the activation date text shown on the main form into the About box before it opens.
    ''' This handler has no Try block, so any exception propagates to the caller.
    ''' </summary>
    Private Sub tsbAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click, AboutToolStripMenuItem1.Click
        Using newFrm As New frmAbout()
            newFrm.sValidDate = lblActivateDate.Text
            newFrm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Shows the payment-cheque settings dialog modally and disposes it afterwards.
    ''' </summary>
    Private Sub TSMISettingPaymentCheques_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMISettingPaymentCheques.Click, TSMISettingPaymentCheques2.Click
        Try
            Using oFrm As New frmPaySettings()
                oFrm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Gates the payable-cheque Excel import. In demo mode only a positive iDateValidUntil is
    ''' needed. Outside demo mode, iLicType 1 shows frmInfo and returns without any message, and
    ''' other licence types still need a positive iDateValidUntil.
    ''' </summary>
    Private Sub TSMIImportReceiptFromExcel1old_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIImportReceiptFromExcelold.Click, TSMIImportReceiptFromExcelold1.Click
        Try
            If bActiveDemo Then
                If Not iDateValidUntil > 0 Then
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Return
                End If

            Else
                If iLicType = 1 Then
                    Using oInfoFrm As New frmInfo
                        oInfoFrm.ShowDialog()
                    End Using
                    Return
                End If
                If Not iDateValidUntil > 0 Then
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Return
                End If
            End If
            ' This point is reached only after the checks above passed for the current mode.
            Using newFrm As New frmImportPayableChq()
                newFrm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every payable cheque record, limited to iLevel 0 and guarded by two prompts. The
    ''' second prompt asks the opposite way round, so deletion runs only after Yes on the first and
    ''' No on the second. Both prompts default to their first button and use right-to-left layout.
    ''' </summary>
    Private Sub TSMIClearReceiptCheques1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIClearReceiptChequesold1.Click, TSMIClearReceiptChequesold.Click
        Try
            If iLevel <> 0 Then ' مدير النظام
                MsgBox("هذه العملية خاصة بمدير النظام")
                Return
            End If
            Dim res As DialogResult =
                    MessageBox.Show("حذف سجل الشيكات ", "تنبيه", MessageBoxButtons.YesNo,
                                    MessageBoxIcon.None,
                                    MessageBoxDefaultButton.Button1,
                                    CType(MessageBoxOptions.RightAlign Or
                                          MessageBoxOptions.RtlReading, MessageBoxOptions))
            If res = Windows.Forms.DialogResult.Yes Then
                Dim resC1 As DialogResult
                resC1 = MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo,
                                        MessageBoxIcon.None,
                                        MessageBoxDefaultButton.Button1, CType(
                                        MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading, MessageBoxOptions))
                ' After the delete, fillChequeWaitNo runs so the main form's display is refreshed
                ' from the now-emptied data.
                If resC1 = Windows.Forms.DialogResult.No Then
                    objMain.deleteallPayableCheques()
                    fillChequeWaitNo()
                End If
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub


    ''' <summary>
    ''' Opens the multi-database dialog modally. Any exception is swallowed without being logged.
    ''' </summary>
    Private Sub GggToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Using newfrm As New frmMultiData
                newfrm.ShowDialog()
            End Using
        Catch ex As Exception
            Return
        End Try


    End Sub

    ''' <summary>
    ''' Returns whether the text parses as an IPv4 or IPv6 address through IPAddress.TryParse; the
    ''' parsed address itself is thrown away. A Nothing or empty string gives False. TryParse also
    ''' accepts shortened IPv4 forms, for example "1" parses as 0.0.0.1.
    ''' </summary>
    Public Function IsIpAddressValid(ByVal Address As String) As Boolean

        Dim sttr = Address
        Dim vaditname As IPAddress = Nothing
        Return IPAddress.TryParse(sttr, vaditname)

    End Function

    ''' <summary>
    ''' Switches the active database. The feature is refused with a message unless bMultiDb is set.
    ''' After the selection dialog closes, the label shows sCurrentDBName. If the selected database
    ''' has users, a login is required, and a cancelled login closes the form. Only after a
    ''' successful login or a user-less database do the refresh calls run, in this order, to reload
    ''' counts, licence, backup state and both settings sets for the newly selected database.
    ''' </summary>
    Private Sub TSMIChangeDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIChangeDatabase.Click, TSMIChangeDatabase2.Click
        Try
            If Not bMultiDb Then
                MsgBox(" يرجى التواصل مع الدعم الفني للاستفسار عن ميزة تعدد قواعد البيانات ")
                Return
            End If
            Using newfrm As New frmMultiData
                newfrm.ShowDialog()
            End Using
            ' The label is updated before the login check, so it already shows the new name even
            ' if the login is then cancelled.
            lblDBSelect.Text = sCurrentDBName
            If objMain.CheckUsersEmpty = False Then
                Using newfrm1 As New FrmLoginMulitdb
                    If newfrm1.ShowDialog <> DialogResult.OK Then
                        ' A cancelled login closes the program; nothing below runs.
                        Me.Close()
                        Return
                    End If
                End Using
            End If
            ' These reloads come after the possible login so they run against the database just
            ' chosen.
            fillChequeWaitNo()
            RefreshLic()
            CheckBackup()

            fillPaymentSettings()
            fillReceivableSettings()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the monthly customer analysis search dialog. It uses the same gate as the reports: in
    ''' demo mode the date must be positive, and otherwise iLicType must be at least 3 and
    ''' iDateValidUntil positive.
    ''' </summary>
    Private Sub TSMIMonthlyCustomerAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIMonthlyCustomerAnalysis.Click, TSMIMonthlyCustomerAnalysis1.Click
        Try
            If bActiveDemo Then
                Using ofrminfo As New frmInfo
                    ofrminfo.iLevel = 3
                    ofrminfo.ShowDialog()
                End Using
                If Not iDateValidUntil > 0 Then
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Return
                End If
            Else

                ' A licence type below 3 shows frmInfo and the version message, then returns
                ' before the date check.
                If Not iLicType >= 3 Then
                    Using ofrminfo As New frmInfo
                        ofrminfo.iLevel = 3
                        ofrminfo.ShowDialog()
                    End Using
                    MsgBox("هذا الإجراء غير ممكن ضمن هذا الإصدار ")
                    Return
                End If
                If Not iDateValidUntil > 0 Then
                    Using ofrminfo As New frmInfo
                        ofrminfo.iLevel = 3
                        ofrminfo.ShowDialog()
                    End Using
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Return
                End If
            End If
            ' This line is reached only when the licence checks above all passed.
            Using newFrm As New frmMonthlyCustomerAnalysisSearch
                newFrm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the weekly customer analysis search dialog, behind the same demo, licence-type and
    ''' date checks as the monthly analysis.
    ''' </summary>
    Private Sub TSMIWeeklyCustomerAnalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIWeeklyCustomerAnalysis.Click, TSMIWeeklyCustomerAnalysis1.Click
        Try
            If bActiveDemo Then
                Using ofrminfo As New frmInfo
                    ofrminfo.iLevel = 3
                    ofrminfo.ShowDialog()
                End Using
                If Not iDateValidUntil > 0 Then
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Return
                End If
            Else

                ' As in the monthly handler, the licence type is tested first, then the activation
                ' date.
                If Not iLicType >= 3 Then
                    Using ofrminfo As New frmInfo
                        ofrminfo.iLevel = 3
                        ofrminfo.ShowDialog()
                    End Using
                    MsgBox("هذا الإجراء غير ممكن ضمن هذا الإصدار ")
                    Return
                End If
                If Not iDateValidUntil > 0 Then
                    Using ofrminfo As New frmInfo
                        ofrminfo.iLevel = 3
                        ofrminfo.ShowDialog()
                    End Using
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Return
                End If
            End If
            ' This line is reached only when all licence checks passed; any exception is logged by
            ' the Catch block below.
            Using newFrm As New frmWeeklyCustomerAnalysisSearch
                newFrm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine &
                       ex.Message() & ex.StackTrace() & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
End Class
