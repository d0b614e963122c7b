' Lists, browses, adds, edits, deletes and prints the receipt vouchers of one voucher book, chosen
' by iNotebook, inside a tab of the main form. Load binds the bank, currency and keeping lists,
' then FillReceiptVouchers caches the book's vouchers in dt and shows the last one. Navigation
' moves iCount within dt, and FillData copies that row, plus its cheques from a separate query,
' into the controls. Add, repeat and Edit unlock the controls and set BAdd, which saverecord reads
' after Valid passes to choose between insert and update. EnableToolBar and EnableDisableControl
' are called as a pair at each switch between browse and edit mode.
Imports System.Globalization

Public Class frmReceiptVouchers
    ''' <summary>
    ''' Voucher book whose vouchers are loaded and numbered. It starts at 1, is replaced when
    ''' btnCheckExchange returns a book id of 0 or more, and is passed to every voucher query and
    ''' next-number call.
    ''' </summary>
    Public iNotebook As Integer = 1
    ''' <summary>
    ''' Cached vouchers of the current book, indexed by iCount. FillReceiptVouchers and saverecord
    ''' reload it, so a newly saved voucher becomes reachable by navigation only after such a
    ''' reload.
    ''' </summary>
    Private dt As New DataTable
    ''' <summary>
    ''' Index of the shown row in dt. The previous and next steps undo themselves when they leave
    ''' 0..Count-1, so the index stays in range while dt has rows.
    ''' </summary>
    Private iCount As Integer = 0
    ''' <summary>
    ''' True after Add or repeat and False after Edit. saverecord uses it to choose insert or
    ''' update, and Valid uses it to choose which duplicate-cheque query to run.
    ''' </summary>
    Private BAdd As Boolean
    Private iTotRecord As Integer = 0
    ''' <summary>
    ''' Sum of the grid's cheque amounts, recomputed by Valid on each call.
    ''' </summary>
    Private dTotal As Double
    Private dateTimePicker1 As DateTimePicker

    ''' <summary>
    ''' The culture is set before InitializeComponent so that the resources for `language` are
    ''' picked while the controls are built. It also makes CDbl, Convert.ToDecimal, the number
    ''' formats and the decimal separator checks below follow that language.
    ''' </summary>
    Public Sub New()
        'change language for auto resources
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' WS_EX_COMPOSITED makes the window paint itself and its children double-buffered, which
    ''' reduces flicker while FillData and the radio handlers change many controls at once.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000 ' Turn on WS_EX_COMPOSITED 
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Removes the selected tab of the main form's tab control. It then selects the last remaining
    ''' tab, or hides the tab control when no tab is left, and closes this form.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
        frmM.TabControl1.Refresh()
        If frmM.TabControl1.TabPages.Count > 0 Then
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
        Else
            frmM.TabControl1.Hide()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Order matters here: the lists must be bound before FillReceiptVouchers runs, because
    ''' FillData sets SelectedValue on cmbCurrency, cmbBank and cmbkeeping and fills the bank combo
    ''' column. Any exception is logged and the form stays open with whatever was bound so far.
    ''' </summary>
    Private Sub frmPaymentVouchers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Centers Panel1 horizontally using integer division and keeps its vertical position.
            Panel1.Location = New Point((Me.Width - Panel1.Width) \ 2, Panel1.Location.Y)
            Dim col As New DataGridViewComboBoxColumn
            col.DisplayStyle = DataGridViewComboBoxDisplayStyle.ComboBox
            col.HeaderText = ResCheque.GetString("BankName")
            col.Name = "BankName"
            col.Resizable = DataGridViewTriState.True
            col.SortMode = DataGridViewColumnSortMode.Automatic

            Dim data_Table1 As New DataTable

            data_Table1 = objTools.Getbankcatch(CountryValue, "")
            col.ValueMember = "id"
            ' The grid column shows ar_name in Arabic and en_name in every other language, while
            ' cmbBank below uses fr_name for languages other than Arabic and English. cmbPayDesc
            ' is shown only in Arabic.
            If language = "ar-JO" Then
                col.DisplayMember = "ar_name"
                cmbPayDesc.Visible = True
            Else
                col.DisplayMember = "en_name"
                cmbPayDesc.Visible = False
            End If
            col.DataSource = data_Table1

            cmbBank.ValueMember = "id"

            If language = "ar-JO" Then
                cmbBank.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbBank.DisplayMember = "en_name"
            Else
                cmbBank.DisplayMember = "fr_name"
            End If


            Dim data_Table2 As New DataTable

            ' A second copy of the bank list is fetched so that the blank row added below appears
            ' only in cmbBank and not in the grid column's choices.
            data_Table2 = objTools.Getbankcatch(CountryValue, "")

            Dim blank_row As DataRow
            blank_row = data_Table2.NewRow()
            ' The blank first row with id -1 lets cmbBank show no bank. Clear selects index 0 to
            ' return to it, and saverecord then stores -1 as the bank value.
            blank_row("id") = "-1"
            blank_row("ar_name") = ""
            blank_row("en_name") = ""
            data_Table2.Rows.InsertAt(blank_row, 0)


            cmbBank.DataSource = data_Table2
            If cmbBank.Items.Count > 0 Then
                cmbBank.SelectedIndex = 0
            End If
            ' Assigning cmbPayTo.SelectedIndex fires cmbPayTo_SelectedIndexChanged, which already
            ' copies the same index into cmbPayDesc.
            If language = "ar-JO" Then
                cmbPayTo.SelectedIndex = 1
                cmbPayDesc.SelectedIndex = 1
            Else
                cmbPayTo.SelectedIndex = 0
                cmbPayDesc.SelectedIndex = 0
            End If
            ' The column is added after the designer columns. Code below reads Cells(3) of a row
            ' as the bank cell and Cells(0) as the cheque number, so it relies on this position.
            DGVPayVoucher.Columns.Add(col)
            ' A placeholder that FillData or Clear overwrites.
            txtVoucherNo.Text = "1"

            FillCurrencyRec()

            cmbkeeping.ValueMember = "id"

            If language = "ar-JO" Then
                cmbkeeping.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbkeeping.DisplayMember = "en_name"
            Else
                cmbkeeping.DisplayMember = "fr_name"
            End If

            Dim dt_keeping As New DataTable

            dt_keeping = objMain.GetChqKeeping()
            cmbkeeping.DataSource = dt_keeping
            If cmbkeeping.Items.Count > 0 Then
                cmbkeeping.SelectedIndex = 0
            End If
            FillReceiptVouchers()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub


    ''' <summary>
    ''' Reloads dt for iNotebook. With rows, it shows the last voucher and sets the browse toolbar
    ''' with save off. With no rows, it clears the form and enables only add and book change. Both
    ''' paths leave the controls locked. Exceptions go back to the caller, and every caller shown
    ''' here logs them.
    ''' </summary>
    Private Sub FillReceiptVouchers()
        Try
            dt = New DataTable
            dt = objMain.GetReceiptVouchers(iNotebook)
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
    ''' The twelve flags are positional, in this order: save, next, previous, update, search,
    ''' delete, add, last, first, book change, print, repeat. Update, add, repeat and delete honor
    ''' their flags only when bDateValidUntil is True and iLevel is not 2; otherwise they are forced
    ''' off. btnAddAll and btnDeleteRow take the inverse of the add flag. For example, Add passes
    ''' add = False, so both grid buttons become enabled while editing.
    ''' </summary>
    Private Sub EnableToolBar(ByVal bSave As Boolean, ByVal bNext As Boolean, _
                            ByVal bPreivous As Boolean, ByVal bUpdate As Boolean, ByVal bSearch As Boolean, _
                            ByVal bDelete As Boolean, ByVal _bAdd As Boolean, ByVal _last As Boolean, ByVal _first As Boolean, _
                            ByVal bCheckExchange As Boolean, ByVal bPrint As Boolean, ByVal bRepeat As Boolean)
        btnsave.Enabled = bSave

        btnnextrec.Enabled = bNext

        btnprevious.Enabled = bPreivous
        If (bDateValidUntil) AndAlso iLevel <> 2 Then
            btnupdate.Enabled = bUpdate
            btnadd.Enabled = _bAdd
            btnrepeat.Enabled = bRepeat
            btndelete.Enabled = bDelete

        Else
            btnupdate.Enabled = False
            btnadd.Enabled = False
            btnrepeat.Enabled = False
            btndelete.Enabled = False
        End If


        btnCheckExchange.Enabled = bCheckExchange

        btnsearch.Enabled = bSearch

        btnfirst.Enabled = _first
        btnlast.Enabled = _last
        btnPrint.Enabled = bPrint
        btnAddAll.Enabled = Not _bAdd
        btnDeleteRow.Enabled = Not _bAdd
    End Sub

    ''' <summary>
    ''' Shows row Icount of dt, which must lie in 0..Count-1. Only an empty dt is guarded. VB names
    ''' are case-insensitive, so the parameter hides the iCount field inside this method and the
    ''' field is left unchanged. Clear runs first, so a null transfer number or bank keeps the
    ''' cleared value.
    ''' </summary>
    Private Sub FillData(ByVal Icount As Integer)
        Try
            If dt.Rows.Count = 0 Then
                lblid.Text = ""
                lblCounter.Text = ""
                Exit Sub

            End If
            Clear()
            lblid.Text = dt.Rows(Icount).Item("id")
            lblCounter.Text = dt.Rows(Icount).Item("idno")
            txtVoucherNo.Text = dt.Rows(Icount).Item("VoucherNo")
            dtpVoucherDate.Value = objMain.ConvertIntToDate(dt.Rows(Icount).Item("VoucherDate"))
            ' ReceiptFrom is stored as a list index. Setting it fires the handler that copies the
            ' index into cmbPayDesc, so in Arabic the stored ReceiptDesc is applied afterward to
            ' override that copy.
            cmbPayTo.SelectedIndex = dt.Rows(Icount).Item("ReceiptFrom")
            txtPayName.Text = dt.Rows(Icount).Item("ReceiptName")
            If language = "ar-JO" Then
                cmbPayDesc.SelectedIndex = dt.Rows(Icount).Item("ReceiptDesc")
            End If

            ' Setting the text fires txtAmount_TextChanged, and addcommatonumber then reformats it
            ' with group separators. The currency change below fires the same handler again, so
            ' the label also reflects the voucher's currency.
            txtAmount.Text = dt.Rows(Icount).Item("Amount")
            addcommatonumber()
            cmbCurrency.SelectedValue = dt.Rows(Icount).Item("currencyid")
            ' The codes 1 to 4 match nType in saverecord. Any other code leaves rbChq checked, as
            ' Clear set it.
            Select Case CInt(dt.Rows(Icount).Item("Receiptby"))
                Case 1
                    rbChq.Checked = True
                Case 2
                    rbCash.Checked = True
                Case 3
                    rbVisa.Checked = True
                Case 4
                    rbTransfer.Checked = True
            End Select
            txtDesc.Text = dt.Rows(Icount).Item("Desc")
            If Not IsDBNull(dt.Rows(Icount).Item("transferno")) Then
                txtTransferNo.Text = dt.Rows(Icount).Item("transferno")
            End If
            If Not IsDBNull(dt.Rows(Icount).Item("bankid")) Then
                cmbBank.SelectedValue = dt.Rows(Icount).Item("bankid")
            End If

            DGVPayVoucher.Rows.Clear()
            ' Cheques are loaded only for cheque vouchers. Crossing and keeping are read from the
            ' first cheque only, which matches saverecord writing the same crossing and keeping
            ' values to every cheque of a voucher.
            If rbChq.Checked Then
                Dim dt_paybles As New DataTable
                dt_paybles = objMain.GetPayablebyVoucher(lblid.Text)
                If dt_paybles.Rows.Count > 0 Then
                    If dt_paybles.Rows(0).Item("ChqCrossing") = 1 Then
                        CkBCrossing.Checked = True
                    Else
                        CkBCrossing.Checked = False
                    End If
                    cmbCrossing.Text = dt_paybles.Rows(0).Item("ChqCrossingDesc")

                    cmbkeeping.SelectedValue = dt_paybles.Rows(0).Item("ChqKeeping")

                End If

                For Each item As DataRow In dt_paybles.Rows()
                    Dim k As Integer = DGVPayVoucher.Rows.Add
                    Dim row1 As DataGridViewRow = DGVPayVoucher.Rows(k)
                    row1.Cells("chqno").Value = item.Item("ChqNo")
                    row1.Cells("Amount").Value = item.Item("Amount")
                    row1.Cells("IssueDate").Value = item.Item("CheqDate")
                    ' The bank id is matched against the combo column's ValueMember "id" to
                    ' display the bank name.
                    row1.Cells("BankName").Value = item.Item("bankid")

                Next
            End If


        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' The flag means "lock": True makes the text boxes read-only and disables the other inputs and
    ''' the grid for browsing, while False opens them for Add, repeat and Edit.
    ''' </summary>
    Private Sub EnableDisableControl(ByVal bEnable As Boolean)

        txtAmount.ReadOnly = bEnable
        txtVoucherNo.ReadOnly = bEnable
        dtpVoucherDate.Enabled = Not bEnable
        cmbPayTo.Enabled = Not bEnable
        cmbCurrency.Enabled = Not bEnable
        cmbPayDesc.Enabled = Not bEnable
        txtPayName.ReadOnly = bEnable
        txtDesc.ReadOnly = bEnable
        GroupBox4.Enabled = Not bEnable
        GBTransfer.Enabled = Not bEnable
        btnPayto.Enabled = Not bEnable
        If bEnable = True Then
            DGVPayVoucher.ReadOnly = True
        Else
            DGVPayVoucher.ReadOnly = False
        End If
        cmbkeeping.Enabled = Not bEnable
        cmbCrossing.Enabled = Not bEnable
        CkBCrossing.Enabled = Not bEnable


    End Sub

    ''' <summary>
    ''' Resets the inputs to new-voucher defaults. The currency becomes the first one returned for
    ''' CountryValue, if any. Checking rbChq runs rbChq_CheckedChanged, which shows the cheque grid.
    ''' cmbBank index 0 is the blank row added in Load. Exceptions are rethrown to the caller.
    ''' </summary>
    Private Sub Clear()
        Try
            Dim dt1 As New DataTable
            dt1 = objTools.GetcurrencybyCountry(CountryValue)
            If dt1.Rows.Count > 0 Then
                cmbCurrency.SelectedValue = dt1.Rows(0).Item("id")
            End If
            DGVPayVoucher.Rows.Clear()
            txtVoucherNo.Text = ""
            txtPayName.Text = ""
            rbChq.Checked = True
            txtDesc.Text = ""
            ' Emptying the amount fires txtAmount_TextChanged, whose empty branch also clears
            ' lblTafaqet.
            txtAmount.Text = ""
            lblid.Text = ""
            lblCounter.Text = ""
            dtpVoucherDate.Text = Now.Date.ToString("dd/MM/yyyy")
            lblTafaqet.Text = ""
            txtTransferNo.Text = ""
            cmbBank.SelectedIndex = 0
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' DisplayMember is chosen per language before DataSource is assigned. A failure is logged and
    ''' leaves the currency list unbound.
    ''' </summary>
    Private Sub FillCurrencyRec()

        Try
            cmbCurrency.ValueMember = "id"

            If language = "ar-JO" Then
                cmbCurrency.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbCurrency.DisplayMember = "en_name"
            Else
                cmbCurrency.DisplayMember = "fr_name"
            End If
            Dim data_Table1 As New DataTable

            data_Table1 = objTools.GetcurrencyRec()
            cmbCurrency.DataSource = data_Table1
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub


    ''' <summary>
    ''' Keeps cmbPayDesc at the same position as cmbPayTo, so the two lists are paired by index, and
    ''' both indexes are saved as numbers.
    ''' </summary>
    Private Sub cmbPayTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPayTo.SelectedIndexChanged

        cmbPayDesc.SelectedIndex = cmbPayTo.SelectedIndex


    End Sub

    ''' <summary>
    ''' This runs when rbChq's or rbTransfer's state changes. GBTransfer is hidden first and shown again
    ''' only when the new choice is rbTransfer.
    ''' </summary>
    Private Sub rbChq_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbChq.CheckedChanged, rbTransfer.CheckedChanged
        GBTransfer.Visible = False
        If rbChq.Checked = True Then
            DGVPayVoucher.Visible = True
            GBCheque.Visible = True
            btnAddAll.Visible = True
            btnDeleteRow.Visible = True
        Else
            DGVPayVoucher.Visible = False
            GBCheque.Visible = False
            btnAddAll.Visible = False
            btnDeleteRow.Visible = False
            If rbTransfer.Checked Then
                GBTransfer.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' This also runs on currency change so the amount in words follows the currency. A trailing
    ''' "." is dropped, so "12." is read as 12. All branches parse with the current culture.
    ''' Parse errors are logged, and the label keeps its
    ''' previous text.
    ''' </summary>
    Private Sub txtAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmount.TextChanged, cmbCurrency.SelectedIndexChanged
        Try
            If Not String.IsNullOrEmpty(txtAmount.Text) Then

                Dim str As String = ""
                Dim st As String
                If txtAmount.Text.EndsWith(".") Then
                    st = txtAmount.Text.Replace(".", "")
                Else
                    st = txtAmount.Text
                End If

                ' Exactly one of the three ZALRETRA variants is called, chosen by language, with
                ' the parsed amount, the selected currency id and two False flags. Its text goes
                ' into lblTafaqet.
                If language = "ar-JO" Then
                    str = ZALRETRA(CDbl(st), CInt(cmbCurrency.SelectedValue), False, False)
                ElseIf language = "en-GB" Then
                    str = ZALRETRAEnglish(CDbl(st), CInt(cmbCurrency.SelectedValue), False, False)
                Else
                    str = ZALRETRAFrance(CDbl(st), CInt(cmbCurrency.SelectedValue), False, False)
                End If


                lblTafaqet.Text = str
            Else
                lblTafaqet.Text = ""

            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Add()
    End Sub

    ''' <summary>
    ''' In demo mode only the validity counter iDateValidUntil is checked. Otherwise iLicType below
    ''' 3 also blocks the action. When allowed, the form is cleared and unlocked, and the next
    ''' counter and voucher number for the book are fetched, leaving only save enabled.
    ''' </summary>
    Private Sub Add()
        If bActiveDemo Then
            If iDateValidUntil <= 0 Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Exit Sub
            End If
        Else
            If iLicType < 3 Then
                MsgBox("هذا الإجراء غير ممكن ضمن هذا الإصدار ")
                Exit Sub
            End If
            If iDateValidUntil <= 0 Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Exit Sub
            End If
        End If

        BAdd = True
        Clear()
        EnableDisableControl(False)
        lblCounter.Text = objMain.GetNextReceiptVoucherNoIDbyNootBook(iNotebook)
        txtVoucherNo.Text = objMain.GetNextReceiptVoucherNo(iNotebook)

        EnableToolBar(True, False, False, False, False, False, False, False, False, False, False, False)
    End Sub

    Private Sub btnrepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrepeat.Click
        repeat()
    End Sub

    ''' <summary>
    ''' Uses the same license gating as Add but does not clear the form. The shown voucher's fields
    ''' serve as the template, only the cheque grid is emptied, and new numbers are fetched, so
    ''' saving inserts a new voucher with the copied values. Errors are logged.
    ''' </summary>
    Private Sub repeat()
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
                End If
                If iDateValidUntil <= 0 Then
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Exit Sub
                End If
            End If
            BAdd = True
            DGVPayVoucher.Rows.Clear()
            lblCounter.Text = objMain.GetNextReceiptVoucherNoIDbyNootBook(iNotebook)
            txtVoucherNo.Text = objMain.GetNextReceiptVoucherNo(iNotebook)

            EnableDisableControl(False)

            EnableToolBar(True, False, False, False, False, False, False, False, False, False, False, False)

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        Edit()
    End Sub

    ''' <summary>
    ''' Edit keeps lblid and lblCounter of the shown voucher, because saverecord's update path
    ''' identifies the voucher by them. No new numbers are fetched.
    ''' </summary>
    Private Sub Edit()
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
                End If
                If iDateValidUntil <= 0 Then
                    MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                    Exit Sub
                End If
            End If
            BAdd = False
            EnableDisableControl(False)

            EnableToolBar(True, False, False, False, False, False, False, False, False, False, False, False)

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        saverecord()
    End Sub

    ''' <summary>
    ''' Returns False after showing a message when the voucher number is empty. For cheque vouchers
    ''' it also fails when the cheque total differs from the amount, when a grid row is partly
    ''' filled, or when a cheque number already exists. Exceptions go to saverecord, which logs
    ''' them.
    ''' </summary>
    Private Function Valid() As Boolean
        Try
            If txtVoucherNo.Text.Trim = String.Empty Then
                MsgBox("يجب ادخال رقم سند الدفع")
                txtVoucherNo.Select()
                Return False
            Else

                If rbChq.Checked Then
                    dTotal = 0
                    ' The grid's empty new row has a Nothing amount and is skipped. For example,
                    ' cheques of 100 and 250.5 give a dTotal of 350.5: an amount of "350.5" passes
                    ' and "350" fails.
                    For Each item As DataGridViewRow In DGVPayVoucher.Rows
                        If Not IsNothing(item.Cells("Amount").Value) Then
                            dTotal += Convert.ToDouble(item.Cells("Amount").Value)
                        End If
                    Next

                    ' An empty amount with no cheque amounts is accepted without comparison. The
                    ' comparison is done as Decimal on both sides.
                    If (String.IsNullOrEmpty(txtAmount.Text.Trim) AndAlso dTotal = 0) Then

                    ElseIf CDec(dTotal) <> Convert.ToDecimal(txtAmount.Text.Trim) Then
                        MsgBox(" مجموع الشيكات لا يساوي مبلغ السند")
                        txtAmount.Select()
                        Return False
                    End If

                    ' When adding, any stored cheque with the same number is rejected. When
                    ' editing, the lookup also receives lblid, the current voucher's id.
                    If BAdd Then

                        For Each item As DataGridViewRow In DGVPayVoucher.Rows
                            If checkValidRow(item) Then
                                Dim dttemp As DataTable = objMain.GetReceiptChequesBychqno(item.Cells("chqno").Value)
                                If dttemp.Rows.Count <> 0 Then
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
                                Dim dttemp As DataTable = objMain.GetReceiptChequesBychqno_VoucherID(item.Cells("chqno").Value, lblid.Text)
                                If dttemp.Rows.Count <> 0 Then
                                    MsgBox(" رقم الشيك موجود " & item.Cells("chqno").Value)
                                    Return False
                                End If
                            Else
                                MsgBox(" يجب تعبئة جميع حقول الشيك ")
                                Return False
                            End If
                        Next
                    End If

                End If

                Return True
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Runs Valid, resolves the book, then inserts or updates the voucher and its cheques. It
    ''' finally reloads dt and returns to browse mode. Any exception is logged, and the form stays
    ''' in edit mode when the failure happens before the reload.
    ''' </summary>
    Private Sub saverecord()

        Try
            If Not Valid() Then
                Exit Sub
            End If

            Dim nType As Integer

            If rbChq.Checked Then
                nType = 1
            ElseIf rbCash.Checked Then
                nType = 2
            ElseIf rbVisa.Checked Then
                nType = 3
            Else
                nType = 4
            End If


            Dim id As Integer = 1

            ' When the current book has no record, frmBook asks for one. A result of -1 aborts the
            ' save. The chosen id is used for the voucher and its cheques, but iNotebook itself is
            ' not changed here.
            If objMain.GetVoucherReceiptBook(iNotebook).Rows.Count = 0 Then
                Using frmb As New frmBook
                    frmb.ReceiptPayment = True
                    id = frmb.startForm()
                End Using
                If id = -1 Then
                    MsgBox("يجب اختيار دفتر ")
                    Exit Sub
                End If
            Else
                id = iNotebook
            End If
            If BAdd Then
                Dim returnid As Integer
                ' Dates are stored as the integer form of their yyyyMMdd text. The payer type and
                ' description are stored as combo indexes, which FillData restores by index.
                ' returnid receives the new voucher id and then goes into lblid for linking the
                ' cheques.
                objMain.insertReceiptVouchers(CInt(txtVoucherNo.Text.Trim), CInt(dtpVoucherDate.Value.ToString("yyyyMMdd")), cmbPayTo.SelectedIndex, _
                   txtPayName.Text.Trim, cmbPayDesc.SelectedIndex, txtAmount.Text.Trim, cmbCurrency.SelectedValue, nType, _
                   txtDesc.Text.Trim, id, CInt(lblCounter.Text), returnid, txtTransferNo.Text.Trim, cmbBank.SelectedValue, cmbBank.Text)

                lblid.Text = returnid

                If rbChq.Checked Then
                    Dim idcheque As Integer
                    For Each item As DataGridViewRow In DGVPayVoucher.Rows
                        ' Only rows whose four cells all have values are saved, so the grid's
                        ' empty new row is skipped.
                        If Not String.IsNullOrEmpty(item.Cells(0).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(1).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(2).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(3).Value) Then

                            ' Each cheque takes the book's next cheque number. It shares the
                            ' voucher's payee, currency and description, today's date as yyyyMMdd,
                            ' and the single crossing and keeping values shown on the form.
                            objMain.insertPayableCheque(objMain.GetNextPayableChequesNo(id), _
                                item.Cells("BankName").Value, item.Cells("BankName").FormattedValue, item.Cells("chqno").Value, _
                                0, "", CInt(CDate(item.Cells("IssueDate").Value).ToString("yyyyMMdd")), txtPayName.Text.Trim, _
                                item.Cells("Amount").Value, cmbCurrency.SelectedValue, txtDesc.Text.Trim, CInt(Now.Date.ToString("yyyyMMdd")), _
                                CkBCrossing.Checked, cmbCrossing.Text.Trim, cmbkeeping.SelectedValue, cmbkeeping.Text.Trim, id, idcheque, lblid.Text)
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

                objMain.updateReceiptVouchers(CInt(txtVoucherNo.Text.Trim), CInt(dtpVoucherDate.Value.ToString("yyyyMMdd")), cmbPayTo.SelectedIndex, _
                txtPayName.Text.Trim, cmbPayDesc.SelectedIndex, txtAmount.Text.Trim, cmbCurrency.SelectedValue, nType, _
                txtDesc.Text.Trim, id, CInt(lblCounter.Text), lblid.Text, txtTransferNo.Text.Trim, cmbBank.SelectedValue, cmbBank.Text)

                ' The update first removes the stored cheques of this voucher whose numbers are no
                ' longer in the grid, comparing the numbers as text. It then updates each
                ' remaining row whose number is already stored, by its idno and id, and inserts
                ' the rest.
                If rbChq.Checked Then
                    ' A cheque of this voucher whose row was removed from the grid is deleted.
                    For Each r As DataRow In objMain.GetPayablebyVoucher(lblid.Text).Rows
                        If Not DGVPayVoucher.Rows.Cast(Of DataGridViewRow).Any(Function(g) CStr(g.Cells("chqno").Value) = CStr(r("ChqNo"))) Then objMain.deletePayableCheque(r("id"))
                    Next

                    For Each item As DataGridViewRow In DGVPayVoucher.Rows
                        Dim dttemp As New DataTable()
                        If Not String.IsNullOrEmpty(item.Cells(0).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(1).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(2).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(3).Value) Then
                            dttemp = objMain.GetReceiptChequesBychqno(item.Cells("chqno").Value)

                            If dttemp.Rows.Count <> 0 Then
                                objMain.updatePayableCheque(CInt(dttemp.Rows(0).Item("idno")), item.Cells("BankName").Value, item.Cells("BankName").FormattedValue, item.Cells("chqno").Value, _
                                            0, "", CInt(CDate(item.Cells("IssueDate").Value).ToString("yyyyMMdd")), txtPayName.Text.Trim, _
                                            item.Cells("Amount").Value, cmbCurrency.SelectedValue, txtDesc.Text.Trim, CInt(Now.Date.ToString("yyyyMMdd")), _
                                            CkBCrossing.Checked, cmbCrossing.Text.Trim, cmbkeeping.SelectedValue, cmbkeeping.Text.Trim, id, CInt(dttemp.Rows(0).Item("id")), lblid.Text)
                            Else
                                Dim idcheque As Integer

                                objMain.insertPayableCheque(objMain.GetNextPayableChequesNo(id), _
                                   item.Cells("BankName").Value, item.Cells("BankName").FormattedValue, item.Cells("chqno").Value, _
                                   0, "", CInt(CDate(item.Cells("IssueDate").Value).ToString("yyyyMMdd")), txtPayName.Text.Trim, _
                                   item.Cells("Amount").Value, cmbCurrency.SelectedValue, txtDesc.Text.Trim, CInt(Now.Date.ToString("yyyyMMdd")), _
                                   CkBCrossing.Checked, cmbCrossing.Text.Trim, cmbkeeping.SelectedValue, cmbkeeping.Text.Trim, id, idcheque, lblid.Text)

                            End If
                        End If
                    Next
                End If

                Using frmmsg1 As New frmMessage
                    frmmsg1.cBackColor = Color.Transparent
                    frmmsg1.lblMessage.Text = "تمت العملية بنجاح "
                    frmmsg1.ShowDialog()
                End Using
            End If
            ' Only the cache is reloaded. The fields keep the values as entered, and iCount keeps
            ' its old index.
            dt = objMain.GetReceiptVouchers(iNotebook)

            addcommatonumber()
            EnableDisableControl(True)
            EnableToolBar(False, True, True, True, True, True, True, True, True, True, True, True)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' A row counts as complete when cells 0 to 2 have values and cell 3 shows a bank, read through
    ''' EditedFormattedValue so an uncommitted combo choice counts. It also passes when cells 0, 1
    ''' and 3 are all empty, whatever cell 2 holds. For example, a number and amount without a date
    ''' fails, while a row holding only a date passes as empty.
    ''' </summary>
    Private Function checkValidRow(ByVal item As DataGridViewRow) As Boolean
        Try
            If Not String.IsNullOrEmpty(item.Cells(0).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(1).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(2).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(3).EditedFormattedValue) Then
                Return True
            ElseIf String.IsNullOrEmpty(item.Cells(0).Value) AndAlso String.IsNullOrEmpty(item.Cells(1).Value) AndAlso String.IsNullOrEmpty(item.Cells(3).EditedFormattedValue) Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub btnfirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfirst.Click
        first1()
    End Sub

    ''' <summary>
    ''' On an empty dt, FillData only blanks the labels. Exceptions propagate to the click handler,
    ''' which does not catch them.
    ''' </summary>
    Private Sub first1()
        Try
            iCount = 0
            FillData(0)
            EnableDisableControl(True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub btnprevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprevious.Click
        Try

            Preivous()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Steps back one row. At the first row the decrement is undone, so nothing changes.
    ''' </summary>
    Private Sub Preivous()
        Try
            iCount -= 1
            If iCount >= 0 Then
                iTotRecord = dt.Rows.Count
                FillData(iCount)
                EnableDisableControl(True)
            Else
                iCount += 1
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub btnnextrec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnextrec.Click
        Try
            TabNext()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Steps forward one row. At the last row the increment is undone, so the shown voucher stays.
    ''' </summary>
    Private Sub TabNext()
        Try
            iCount += 1
            If (iCount < dt.Rows.Count) Then
                iTotRecord = dt.Rows.Count

                FillData(iCount)
                EnableDisableControl(True)
            Else
                iCount -= 1
            End If
        Catch ex As Exception
            Throw
        End Try

    End Sub

    Private Sub btnlast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlast.Click
        last1()
    End Sub

    ''' <summary>
    ''' On an empty dt, iCount becomes -1 and FillData returns early, so TabNext's next step lands
    ''' on 0.
    ''' </summary>
    Private Sub last1()
        Try
            iCount = dt.Rows.Count - 1
            FillData(iCount)
            EnableDisableControl(True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The button has two modes, decided by its caption. With the delete caption, only iLevel 0 may
    ''' delete. The first dialog confirms the deletion, and the second asks whether to undo it, so
    ''' the deletion happens only on No. The list is then reloaded, which shows the last voucher.
    ''' Any other caption is reset, the toolbar returns to browse mode, and row iCount is
    ''' redisplayed.
    ''' </summary>
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Try
            If btndelete.Text = "حذف" Then
                If iLevel <> 0 Then
                    MsgBox("هذه العملية خاصة بمدير النظام")
                    Exit Sub
                End If

                If MessageBox.Show("حذف السند ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                    If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.No Then
                        objMain.deleteReceiptVouchers(CLng(lblid.Text))

                        FillReceiptVouchers()
                    End If
                End If
            Else
                btndelete.Text = "حذف"

                EnableToolBar(False, True, True, True, True, True, True, True, True, True, True, True)
                FillData(iCount)
                EnableDisableControl(True)
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        Search1()
    End Sub

    ''' <summary>
    ''' The search form returns a voucher id, with 0 meaning none. The id is matched against the ID
    ''' column of dt, and when nothing matches the display stays unchanged.
    ''' </summary>
    Private Sub Search1()
        Dim frmB As New frmReceiptVouchersSearch
        Dim nReturn As Double

        nReturn = frmB.StartForm(iNotebook)
        frmB.Dispose()

        If nReturn <> 0 Then

            For i As Integer = 0 To dt.Rows.Count - 1


                If nReturn = dt.Rows(i).Item("ID") Then
                    iCount = i
                    FillData(iCount)
                    Exit For

                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Builds the print fields from the controls as currently shown, not from the stored record. In
    ''' Arabic, the order of the payer text depends on CheckISEnglishtext for the payer name. The
    ''' amount is wrapped in # marks. The payment method line checks one box with ☑ and leaves the
    ''' others ☐, and the transfer entry appears only when transfer is selected.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            Dim frm As New frmPrinterVoucherReceipt
            frm.iVochNo = txtVoucherNo.Text
            frm.dVochDate = dtpVoucherDate.Value.ToString("dd-MM-yyyy")
            If language = "ar-JO" Then
                If cmbPayDesc.Visible = True Then
                    If CheckISEnglishtext(txtPayName.Text) Then
                        frm.sPayee = cmbPayDesc.Text + " " + txtPayName.Text.Trim + " استلمنا من " + cmbPayTo.Text
                    Else
                        frm.sPayee = "استلمنا من " + cmbPayTo.Text + " " + txtPayName.Text + " " + cmbPayDesc.Text.Trim
                    End If
                Else
                    If CheckISEnglishtext(txtPayName.Text) Then

                        frm.sPayee = txtPayName.Text.Trim + " استلمنا من " + cmbPayTo.Text
                    Else
                        frm.sPayee = "استلمنا من " + cmbPayTo.Text + " " + txtPayName.Text
                    End If
                End If
                frm.sAmount = "مبلغاً وقدره #" + txtAmount.Text + "# " + cmbCurrency.Text.Trim
                frm.Tafaqet = lblTafaqet.Text
                frm.Desc = "وذلك لقاء " + txtDesc.Text

                Dim senc As String = "☑"
                Dim nsenc As String = "☐"
                ' The cheque grid is handed to the print form only for cheque vouchers. Otherwise
                ' it stays Nothing.
                frm.DGVPayCheq = Nothing

                If rbChq.Checked = True Then
                    frm.Paytype = "طريقة القبض   " + senc + " شيكات " + nsenc + "  نقدا  " + nsenc + "  فيزا  "
                    frm.DGVPayCheq = DGVPayVoucher
                ElseIf rbCash.Checked = True Then
                    frm.Paytype = "طريقة القبض   " + nsenc + " شيكات " + senc + "  نقدا  " + nsenc + "  فيزا  "

                ElseIf rbVisa.Checked = True Then
                    frm.Paytype = "طريقة القبض   " + nsenc + " شيكات " + nsenc + "  نقدا  " + senc + "  فيزا  "
                Else
                    frm.Paytype = "طريقة القبض   " + nsenc + " شيكات " + nsenc + "  نقدا  " + nsenc + "  فيزا  " + senc + "  حوالة  "
                End If
            Else
                If cmbPayDesc.Visible = True Then

                    frm.sPayee = "( " + cmbPayTo.Text + " " + txtPayName.Text + " " + cmbPayDesc.Text.Trim + " )"
                Else
                    frm.sPayee = "( " + cmbPayTo.Text + " " + txtPayName.Text + " )"

                End If
                frm.sAmount = "Only #" + txtAmount.Text + "# " + cmbCurrency.Text.Trim
                frm.Tafaqet = lblTafaqet.Text
                frm.Desc = txtDesc.Text

                Dim senc As String = "☑"
                Dim nsenc As String = "☐"
                frm.DGVPayCheq = Nothing

                If rbChq.Checked = True Then
                    frm.Paytype = senc + " Cheques  " + nsenc + " Cash  " + nsenc + " Visa  "
                    frm.DGVPayCheq = DGVPayVoucher
                ElseIf rbCash.Checked = True Then
                    frm.Paytype = nsenc + " Cheques  " + senc + " Cash  " + nsenc + " Visa  "

                ElseIf rbVisa.Checked = True Then
                    frm.Paytype = nsenc + " Cheques  " + nsenc + " Cash  " + senc + " Visa  "
                Else
                    frm.Paytype = nsenc + " Cheques  " + nsenc + " Cash  " + nsenc + " Visa  " + senc + " Transfer  "
                End If

            End If
            frm.ShowDialog()
            frm.Dispose()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    ''' <summary>
    ''' A book id of 0 or more switches iNotebook and reloads the vouchers. A negative result keeps
    ''' the current book.
    ''' </summary>
    Private Sub btnCheckExchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckExchange.Click
        Try
            Using frm As New frmBook
                frm.ReceiptPayment = True
                Dim excid As Integer = frm.startForm()
                If excid >= 0 Then
                    iNotebook = excid
                    FillReceiptVouchers()
                End If
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        NumericTextWithNumberDecimalSeparator(sender, e)
    End Sub

    Private Sub btnPayto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayto.Click
        Search2()
    End Sub

    ''' <summary>
    ''' txtPayName changes only when the client search leaves a non-empty name in str_make.
    ''' </summary>
    Private Sub Search2()
        Using frm As New frmClientsSearch
            Dim str_make As String = ""
            Dim ReturnVal As Double

            ReturnVal = frm.StartForm(str_make)

            If Not String.IsNullOrEmpty(str_make) Then
                txtPayName.Text = str_make
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Only clicks on a button column in a data row open the calendar. An empty result means no
    ''' date was chosen. Otherwise the text is written into the grid's current cell.
    ''' </summary>
    Private Sub DGVPayVoucher_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVPayVoucher.CellContentClick
        Try
            Dim dgv As DataGridView = CType(sender, DataGridView)
            Dim cc = TryCast(dgv.Columns(e.ColumnIndex), DataGridViewButtonColumn)
            If Not (cc Is Nothing) AndAlso e.RowIndex >= 0 Then
                Using frmc As New frmCalender
                    Dim strdate As String = frmc.startForm
                    If strdate = "" Then

                    Else
                        DGVPayVoucher.CurrentCell.Value = strdate
                    End If
                End Using
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    Private Sub DateTimePickerChange(sender As Object, e As EventArgs)
        DGVPayVoucher.CurrentCell.Value = dateTimePicker1.Text.ToString()
    End Sub

    Private Sub DateTimePickerClose(sender As Object, e As EventArgs)
        dateTimePicker1.Visible = False
    End Sub

    ''' <summary>
    ''' The cheque number and amount columns, 0 and 1, get the key filter below. The cast assumes
    ''' that their editing control is a TextBox.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DGVPayVoucher.EditingControlShowing
        Try
            If DGVPayVoucher.CurrentCell.ColumnIndex = 0 Or DGVPayVoucher.CurrentCell.ColumnIndex = 1 Then
                Dim tb As TextBox = CType(e.Control, TextBox)
                AddHandler tb.KeyPress, New KeyPressEventHandler(AddressOf TextBox_keyPress1)
            End If
            'Referencing the DataGridView Control
            Dim dataGridView1 As DataGridView = CType(sender, DataGridView)

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Lets through digits, Backspace and the current culture's decimal separator, and swallows
    ''' other keys. Char.IsNumber also accepts non-Latin digits such as Arabic-Indic ones.
    ''' </summary>
    Private Sub TextBox_keyPress1(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso (e.KeyChar.ToString <> NumberFormatInfo.CurrentInfo.NumberDecimalSeparator) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' A new row copies the bank from the row above and takes the previous cheque number plus 1, so
    ''' 1005 is followed by 1006. VB late binding turns a numeric string into a Double for the
    ''' addition, and a Nothing value gives 1.
    ''' </summary>
    Private Sub DGVPayVoucher_DefaultValuesNeeded(ByVal sender As Object, ByVal e As DataGridViewRowEventArgs) Handles DGVPayVoucher.DefaultValuesNeeded
        If e.Row.Index > 0 Then
            e.Row.Cells("BankName").Value = DGVPayVoucher.Rows(e.Row.Index - 1).Cells("BankName").Value
            e.Row.Cells("chqno").Value = DGVPayVoucher.Rows(e.Row.Index - 1).Cells("chqno").Value + 1
        End If
    End Sub

    Private Sub TSBHeader_Click(sender As Object, e As EventArgs) Handles TSBHeader.Click
        Using frm As New frmHeaderReceipt
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub TSBFooter_Click(sender As Object, e As EventArgs) Handles TSBFooter.Click
        Using frm As New frmFooterReceipt
            frm.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' After confirmation, removes the row of the first selected cell and then resizes the rows.
    ''' The grid's new row cannot be removed and is skipped. The selection mode is returned to
    ''' CellSelect afterward.
    ''' </summary>
    Private Sub btnDeleteRow_Click(sender As Object, e As EventArgs) Handles btnDeleteRow.Click
        Try
            If DGVPayVoucher.SelectedCells.Count > 0 Then


                If MessageBox.Show("حذف سطر  ", "تنبيه", MessageBoxButtons.YesNo, _
                               MessageBoxIcon.None, MessageBoxDefaultButton.Button1, _
                               MessageBoxOptions.RightAlign Or _
                               MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                    Dim selectedRowIndex As Integer = DGVPayVoucher.SelectedCells(0).RowIndex
                    DGVPayVoucher.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    If DGVPayVoucher.Rows(selectedRowIndex).IsNewRow Then

                    Else
                        DGVPayVoucher.Rows.RemoveAt(selectedRowIndex)
                        FitRowHeights(DGVPayVoucher)
                        DGVPayVoucher.Refresh()
                    End If

                    DGVPayVoucher.SelectionMode = DataGridViewSelectionMode.CellSelect
                End If

            End If


        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Without demo mode, license type 1 only shows frmInfo and stops. An expired validity counter
    ''' blocks everyone. Demo mode shows frmInfo and then continues. The amount and payer must be
    ''' filled.
    ''' </summary>
    Private Sub btnAddAll_Click(sender As Object, e As EventArgs) Handles btnAddAll.Click
        Try
            If Not bActiveDemo Then
                If iLicType = 1 Then
                    Using frm As New frmInfo
                        frm.ShowDialog()
                    End Using
                    Exit Sub
                End If
            End If

            If iDateValidUntil <= 0 Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Exit Sub
            End If

            If bActiveDemo Then
                Using frm As New frmInfo
                    frm.ShowDialog()
                End Using
            End If

            If String.IsNullOrEmpty(txtAmount.Text.Trim) Then
                MsgBox(" يجب تعبئة المبلغ ")
                Exit Sub
            End If
            If String.IsNullOrEmpty(txtPayName.Text.Trim) Then
                MsgBox(" يجب تعبئة اسم المستفيد ")
                Exit Sub
            End If
            Dim frmA As New frmMultiAddPayable
            frmA.iNotebook = iNotebook
            frmA.cmbcurrency = CInt(cmbCurrency.SelectedValue)
            frmA.BeneficiaryName = txtPayName.Text
            frmA.bPaymentVoucher = True

            ' The first grid row, if any, supplies the starting cheque number and the bank for the
            ' multi-add form.
            If DGVPayVoucher.Rows.Count > 0 Then
                If Not IsNothing(DGVPayVoucher.Rows(0).Cells(0).Value) Then
                    frmA.ChequeNo = DGVPayVoucher.Rows(0).Cells(0).Value
                End If

                If Not IsNothing(DGVPayVoucher.Rows(0).Cells(3).Value) Then
                    frmA.sBankvalue = DGVPayVoucher.Rows(0).Cells(3).Value
                Else
                    frmA.sBankvalue = ""
                End If
            End If
            If Not String.IsNullOrEmpty(txtAmount.Text) Then
                frmA.TotalAmount = CDbl(txtAmount.Text)
            End If

            ' The four-column table is filled by frmStart. When it returns True, its rows replace
            ' the whole grid, mapped to the same cells that FillData fills.
            Dim dttemp As New DataTable
            Dim strResult As String = Nothing
            dttemp.Columns.Clear()
            dttemp.Columns.Add(New DataColumn("ChequeNo", GetType(Long)))
            dttemp.Columns.Add(New DataColumn("Amount", GetType(Double)))
            dttemp.Columns.Add(New DataColumn("CheqDate", GetType(String)))
            dttemp.Columns.Add(New DataColumn("bankid", GetType(Long)))
            If frmA.frmStart(dttemp, strResult) Then
                DGVPayVoucher.Rows.Clear()

                For Each item As DataRow In dttemp.Rows()
                    Dim k As Integer = DGVPayVoucher.Rows.Add
                    Dim row1 As DataGridViewRow = DGVPayVoucher.Rows(k)
                    row1.Cells("chqno").Value = item.Item("ChequeNo")
                    row1.Cells("Amount").Value = item.Item("Amount")
                    row1.Cells("IssueDate").Value = item.Item("CheqDate")
                    row1.Cells("BankName").Value = item.Item("bankid")
                Next
            End If
            frmA.Dispose()


        Catch ex As Exception

            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub DGVPayVoucher_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DGVPayVoucher.CellFormatting
        FormatComboCell(DGVPayVoucher, e)
    End Sub

    Private Sub txtAmount_Leave(sender As Object, e As EventArgs) Handles txtAmount.Leave
        addcommatonumber()
    End Sub

    ''' <summary>
    ''' Prefixes a leading separator with 0 and then regroups the amount. In the CheckValInt branch,
    ''' an all-zero fraction is kept as typed: "1234.00" becomes "1,234" + "." + "00", giving
    ''' "1,234.00". Other values use the #,##0 pattern, and the other branch formats with sDigit as
    ''' the fraction pattern. Setting the text fires txtAmount_TextChanged again. Any conversion
    ''' error is ignored and leaves the text as it was.
    ''' </summary>
    Private Sub addcommatonumber()
        Try

            Dim str As String
            If txtAmount.Text.StartsWith(".") Then
                str = "0" & txtAmount.Text
            Else
                str = txtAmount.Text
            End If
            If CheckValInt(str) Then
                Dim amountarr() As String = str.Split(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                If amountarr.Length > 1 AndAlso Not IsNothing(amountarr(1)) AndAlso amountarr(1) <> "" Then
                    If CInt(amountarr(1)) = 0 Then
                        str = String.Format("{0:#,##0}", CDbl(str)) + System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator + amountarr(1)
                    Else
                        str = String.Format("{0:#,##0}", CDbl(str))
                    End If
                Else
                    str = String.Format("{0:#,##0}", CDbl(str))
                End If
            Else
                str = String.Format("{0:#,##0." + sDigit + "}", CDbl(str))
            End If


            txtAmount.Text = str


        Catch ex As Exception

        End Try
    End Sub
End Class
