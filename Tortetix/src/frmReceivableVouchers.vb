' Keeps receipt vouchers for one voucher book (iNotebook) and lets the user browse, add, repeat,
' edit, delete, search and print them, storing each voucher and its cheques through objMain and
' looking up banks and currencies through objTools. Load binds the combos and the bank grid
' column, then FillReceivableVouchers fills the shared table dt and shows its last row. The
' navigation buttons move iCount within dt and call FillData, which redraws the fields and the
' cheque grid. Add, repeat and Edit set BAdd and unlock the fields; saverecord checks the input
' with Valid, inserts or updates, then reloads dt. EnableToolBar and EnableDisableControl switch
' buttons and fields together between browse mode and edit mode.
Imports System.Globalization
Imports System.Threading

Public Class frmReceivableVouchers


    ''' <summary>
    ''' Book whose vouchers are loaded, saved and numbered; starts at 1 and changes only when
    ''' btnCheckExchange picks another book.
    ''' </summary>
    Public iNotebook As Integer = 1
    ''' <summary>
    ''' Voucher rows of the current book; iCount indexes into it, and FillData reads only from it.
    ''' </summary>
    Protected dt As DataTable = New DataTable
    ''' <summary>
    ''' Zero-based position of the shown voucher in dt; Preivous and TabNext undo their step when it
    ''' would leave 0..Count-1.
    ''' </summary>
    Protected iCount As Integer = 0
    ''' <summary>
    ''' True after Add or repeat and False after Edit; saverecord uses it to choose insert or
    ''' update, and Valid uses it to choose the cheque-number lookup.
    ''' </summary>
    Protected BAdd As Boolean

    ''' <summary>
    ''' Set to dt's row count on load and on each step forward or back.
    ''' </summary>
    Protected iTotRecord As Integer = 0
    Dim iDefaultBank As String
    ''' <summary>
    ''' Sum of the grid's cheque amounts, worked out by Valid and compared there with the voucher
    ''' amount.
    ''' </summary>
    Protected dTotal As Decimal

    Public Sub New()

        ' The cultures are set before InitializeComponent, so resources and number parsing follow
        ' the global language, including the decimal separator that addcommatonumber and the key
        ' filters use.
        Thread.CurrentThread.CurrentCulture = New CultureInfo(language)
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(language)
        InitializeComponent()


    End Sub


    ''' <summary>
    ''' WS_EX_COMPOSITED makes Windows paint the form and all its child controls in one
    ''' double-buffered pass, which cuts flicker when many controls redraw at once.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            'Active WS_EX_COMPOSITED 
            Const WS_EX_COMPOSITED As Integer = &H2000000
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or WS_EX_COMPOSITED
            Return cp
        End Get
    End Property

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Removes the main form's selected tab, assuming this form is hosted there, then selects
        ' the last remaining tab or hides the TabControl when none are left.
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
    ''' Order matters: every combo and the bank grid column are bound before FillReceivableVouchers,
    ''' because FillData sets their SelectedValue and writes Cells("BankName"). Any exception is
    ''' logged and ends the load without a message.
    ''' </summary>
    Private Sub frmPaymentVouchers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Centers Panel1 horizontally and leaves its vertical position unchanged.
            Panel1.Location = New Point((Me.Width - Panel1.Width) \ 2, Panel1.Location.Y)

            ' Bank column built in code with ValueMember and DataPropertyName set to "id", so each
            ' cell holds a bank id while the drop-down shows the name column picked below.
            Dim cmbcolumn As New DataGridViewComboBoxColumn
            cmbcolumn.DisplayStyle = DataGridViewComboBoxDisplayStyle.DropDownButton
            cmbcolumn.HeaderText = ResCheque.GetString("BankName")
            cmbcolumn.Name = "BankName"
            cmbcolumn.Resizable = DataGridViewTriState.[True]
            cmbcolumn.SortMode = DataGridViewColumnSortMode.Automatic

            Dim dt As New DataTable
            dt = objTools.GetBank(CountryValue, "")

            cmbcolumn.ValueMember = "id"
            cmbcolumn.DataPropertyName = "id"
            ' Only Arabic shows cmbPayDesc, and FillData restores the stored PayDesc only in
            ' Arabic.
            If language = "ar-JO" Then
                cmbcolumn.DisplayMember = "ar_name"
                cmbPayDesc.Visible = True
            Else
                cmbcolumn.DisplayMember = "en_name"
                cmbPayDesc.Visible = False
            End If

            cmbcolumn.DataSource = dt
            cmbcolumn.AutoComplete = True

            ' cmbBank picks among three name columns, while the grid column above picks between
            ' two.
            cmbBank.ValueMember = "id"
            If language = "ar-JO" Then
                cmbBank.DisplayMember = "ar_name"

            ElseIf language = "en-GB" Then
                cmbBank.DisplayMember = "en_name"
            Else
                cmbBank.DisplayMember = "fr_name"

            End If
            Dim dt1 As New DataTable
            dt1 = objTools.Getbankcatch(CountryValue, "")
            ' A blank row with id -1 goes in at index 0, so index 0 means no bank. Clear returns
            ' to it, and saverecord then stores -1 as the bank value.
            Dim drbank As DataRow = dt1.NewRow()
            drbank("id") = "-1"
            drbank("ar_name") = ""
            drbank("en_name") = ""
            dt1.Rows.InsertAt(drbank, 0)
            cmbBank.DataSource = dt1
            If cmbBank.Items.Count > 0 Then
                cmbBank.SelectedIndex = 0
            End If

            ' dt.Rows(0) needs at least one bank from GetBank. With none, the exception is logged
            ' and the rest of Load is skipped, including adding the grid column and loading the
            ' vouchers.
            If language = "ar-JO" Then
                iDefaultBank = dt.Rows(0)("ar_name")
            Else
                ' Outside Arabic, an empty bank cell displays the first bank through NullValue,
                ' while its Value stays empty.
                cmbcolumn.DefaultCellStyle.NullValue = dt.Rows(0)("ar_name")
                iDefaultBank = dt.Rows(0)("ar_name")

            End If


            ' Setting cmbPayTo also fires its SelectedIndexChanged handler, which copies the index
            ' to cmbPayDesc; the next line then sets it explicitly anyway.
            If language = "ar-JO" Then
                cmbPayTo.SelectedIndex = 1
                cmbPayDesc.SelectedIndex = 1
            Else
                cmbPayTo.SelectedIndex = 0
                cmbPayDesc.SelectedIndex = 0
            End If

            ' The later index-based checks read Cells(0) to Cells(3), and btnAddAll reads Cells(3)
            ' as the bank, so this added column is expected to sit at position 3.
            DGVPayVoucher.Columns.Add(cmbcolumn)

            txtVoucherNo.Text = "1"
            ' The currency combo must be bound before Clear or FillData sets its SelectedValue.
            FillCurrencyRec()

            cmbkeeping.ValueMember = "id"
            If language = "ar-JO" Then
                cmbkeeping.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbkeeping.DisplayMember = "en_name"
            Else
                cmbkeeping.DisplayMember = "fr_name"
            End If
            Dim dtkeep As New DataTable
            ' Cheque-keeping choices; FillData selects the one stored on a voucher's first cheque,
            ' and saverecord passes the choice to every cheque.
            dtkeep = objMain.GetChqKeeping()
            cmbkeeping.DataSource = dtkeep
            If cmbkeeping.Items.Count > 0 Then
                cmbkeeping.SelectedIndex = 0
            End If
            FillReceivableVouchers()

        Catch ex As Exception
            ' Log entry: time, blank line, message immediately followed by the stack trace, then a
            ' dashed separator.
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub


#Region "Button"
    ''' <summary>
    ''' Reloads dt for iNotebook. With rows it shows the last one: for 5 rows, iCount becomes 4 and
    ''' FillData(4) runs, with every button on except Save. With none it clears the form and enables
    ''' only Add and CheckExchange (flags 7 and 10). Errors are rethrown, so each caller logs them.
    ''' </summary>
    Protected Overridable Sub FillReceivableVouchers()
        Try
            dt = New DataTable
            dt = objMain.GetReceivableVouchers(iNotebook)

            If dt.Rows.Count > 0 Then


                iCount = dt.Rows.Count - 1
                iTotRecord = dt.Rows.Count
                btnsave.Enabled = False
                ' Browse-mode button set: every flag True except Save, the same set saverecord and
                ' the delete-cancel path use.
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
    ''' Twelve flags in fixed order. Update, Add, Repeat and Delete are honored only while
    ''' bDateValidUntil is True and iLevel is not 2; otherwise they are forced off. btnAddAll and
    ''' btnDeleteRow follow the inverse of _bAdd: off in browse mode, where Add is on, and on in
    ''' edit mode, where Add is off.
    ''' </summary>
    Protected Sub EnableToolBar(ByVal bSave As Boolean, ByVal bNext As Boolean, ByVal bPreivous As Boolean, ByVal bUpdate As Boolean, ByVal bSearch As Boolean, ByVal bDelete As Boolean, ByVal _bAdd As Boolean, ByVal _last As Boolean, ByVal _first As Boolean, ByVal bCheckExchange As Boolean, ByVal bPrint As Boolean, ByVal bRepeat As Boolean)

        btnsave.Enabled = bSave
        btnnextrec.Enabled = bNext
        btnprevious.Enabled = bPreivous

        If bDateValidUntil And Not iLevel = 2 Then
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
    ''' iIndex must be within 0..dt.Rows.Count-1. Clear runs first, so fields the row leaves empty
    ''' (DBNull transfer number or bank) fall back to new-voucher defaults rather than keeping the
    ''' previous voucher's values.
    ''' </summary>
    Protected Overridable Sub FillData(ByVal iIndex As Integer)
        Try

            If dt.Rows.Count = 0 Then
                lblid.Text = ""
                lblCounter.Text = ""

            Else
                Clear()
                lblid.Text = dt.Rows(iIndex)("id")
                lblCounter.Text = dt.Rows(iIndex)("idno")
                txtVoucherNo.Text = dt.Rows(iIndex)("VoucherNo")

                ' VoucherDate is stored as an integer; saverecord writes it as a yyyyMMdd string,
                ' and ConvertIntToDate turns it back.
                dtpVoucherDate.Value = objMain.ConvertIntToDate(dt.Rows(iIndex)("VoucherDate"))

                ' Setting cmbPayTo copies the same index into cmbPayDesc through its handler; in
                ' Arabic the stored PayDesc then overrides that copy below.
                cmbPayTo.SelectedIndex = dt.Rows(iIndex)("PayTo")
                txtPayName.Text = dt.Rows(iIndex)("PayName")

                txtClientName.Text = dt.Rows(iIndex)("ClientName")
                If (language = "ar-JO") Then
                    cmbPayDesc.SelectedIndex = dt.Rows(iIndex)("PayDesc")
                End If


                txtAmount.Text = dt.Rows(iIndex)("Amount")
                ' Reformats the amount that was just loaded with group separators.
                addcommatonumber()

                ' A currency change also fires txtAmount_TextChanged, which rebuilds lblTafaqet
                ' for the new currency.
                cmbCurrency.SelectedValue = dt.Rows(iIndex)("currencyid")
                ' Payby codes 1 to 4 match the iChequeType values saverecord writes. Any other
                ' value leaves the cheque radio that Clear checked.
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

                If Not IsDBNull(dt.Rows(iIndex)("transferno")) Then
                    txtTransferNo.Text = dt.Rows(iIndex)("transferno")
                End If
                If Not IsDBNull(dt.Rows(iIndex)("bankid")) Then
                    cmbBank.SelectedValue = dt.Rows(iIndex)("bankid")
                End If

                DGVPayVoucher.Rows.Clear()
                ' Cheque rows are reloaded only for cheque vouchers. The keeping combo takes the
                ' value on the first cheque, and each row is filled by column name, with the bank
                ' id shown as a name through the combo column.
                If rbChq.Checked Then
                    Dim dttemp As New DataTable
                    dttemp = objMain.GetReceivableChequesbyVoucher(lblid.Text)
                    If dttemp.Rows.Count > 0 Then
                        cmbkeeping.SelectedValue = dttemp.Rows(0)("ChqKeeping")
                    End If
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
    ''' Formats txtAmount with group separators. A leading separator gets a 0 in front. When
    ''' CheckValInt passes and the part after the decimal separator parses to zero, that part is
    ''' kept as typed: "1234.00" becomes "1,234" &amp; "." &amp; "00" = "1,234.00" in an English
    ''' culture. When CheckValInt fails, the pattern takes its decimals from sDigit. Empty or
    ''' unparsable text throws inside CDbl, and the empty Catch leaves the text as it was.
    ''' </summary>
    Protected Sub addcommatonumber()
        Try

            Dim sValue As String

            If txtAmount.Text.StartsWith(".") Then
                sValue = "0" & txtAmount.Text
            Else
                sValue = txtAmount.Text
            End If

            If CheckValInt(sValue) Then
                Dim stempnumber() As String = sValue.Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                If stempnumber.Length > 1 Then
                    If Not IsNothing(stempnumber(1)) AndAlso stempnumber(1) <> "" Then

                        If CInt(stempnumber(1)) = 0 Then

                            sValue = String.Format("{0:#,##0}", CDbl(sValue)) & NumberFormatInfo.CurrentInfo.NumberDecimalSeparator & stempnumber(1)
                        Else
                            sValue = String.Format("{0:#,##0}", CDbl(sValue))
                        End If

                    Else
                        sValue = String.Format("{0:#,##0}", CDbl(sValue))
                    End If
                Else
                    sValue = String.Format("{0:#,##0}", CDbl(sValue))
                End If


            Else

                sValue = String.Format("{0:#,##0." & sDigit & "}", CDbl(sValue))
            End If

            txtAmount.Text = sValue

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' True locks the fields (read-only or disabled) and False unlocks them, the grid included.
    ''' </summary>
    Protected Overridable Sub EnableDisableControl(ByVal bEnable As Boolean)



        ' Text boxes lock through ReadOnly = True, while combos, the picker and the group boxes
        ' lock through Enabled = False, which is why those lines use Not.
        txtAmount.ReadOnly = bEnable
        txtVoucherNo.ReadOnly = bEnable
        dtpVoucherDate.Enabled = Not bEnable
        cmbPayTo.Enabled = Not bEnable

        cmbCurrency.Enabled = Not bEnable

        cmbkeeping.Enabled = Not bEnable

        cmbPayDesc.Enabled = Not bEnable
        txtClientName.ReadOnly = bEnable
        txtDesc.ReadOnly = bEnable
        txtPayName.ReadOnly = bEnable
        GBTransfer.Enabled = Not bEnable

        GroupBox4.Enabled = Not bEnable
        btnClient.Enabled = Not bEnable


        If bEnable Then
            DGVPayVoucher.ReadOnly = True


        Else
            DGVPayVoucher.ReadOnly = False
        End If

    End Sub
    ''' <summary>
    ''' Resets the fields to new-voucher defaults: the country's first currency, the cheque radio,
    ''' today's date, the blank bank row and the first keeping. The local dt shadows the field, so
    ''' the loaded voucher list is not touched.
    ''' </summary>
    Protected Overridable Sub Clear()
        Try

            Dim dt As New DataTable
            dt = objTools.GetcurrencybyCountry(CountryValue)
            If dt.Rows.Count > 0 Then
                cmbCurrency.SelectedValue = dt.Rows(0)("id")

            End If

            DGVPayVoucher.Rows.Clear()
            txtVoucherNo.Text = ""

            txtClientName.Text = ""

            ' Checking rbChq raises rbChq_CheckedChanged, which shows the cheque grid and its row
            ' buttons.
            rbChq.Checked = True
            txtDesc.Text = ""
            txtAmount.Text = ""
            txtPayName.Text = ""

            lblid.Text = ""
            lblCounter.Text = ""
            ' The date is set as dd/MM/yyyy text, which the picker parses in the current culture.
            dtpVoucherDate.Text = Now.Date.ToString("dd/MM/yyyy")
            lblTafaqet.Text = ""
            txtTransferNo.Text = ""
            ' Index 0 is the blank -1 row that Load inserted, so Clear needs cmbBank to be bound
            ' first; otherwise the exception is rethrown to the caller.
            cmbBank.SelectedIndex = 0
            If cmbkeeping.Items.Count > 0 Then
                cmbkeeping.SelectedIndex = 0
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Binds the currency combo to GetcurrencyRec, picking the name column by language; errors are
    ''' logged, and the combo is left unbound.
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
            Dim dt As New DataTable
            dt = objTools.GetcurrencyRec()
            cmbCurrency.DataSource = dt

        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

#End Region

#Region "MenuBar Buttons"
    Private Sub cmbPayTo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPayTo.SelectedIndexChanged
        ' Keeps the description index equal to the pay-to index, so cmbPayDesc needs at least as
        ' many items as cmbPayTo, or the assignment throws.
        cmbPayDesc.SelectedIndex = cmbPayTo.SelectedIndex
    End Sub
    ''' <summary>
    ''' Handles both rbChq and rbTransfer. Radio buttons in one group uncheck each other, so moving
    ''' to or from either of these raises it. For example, going from cheque to cash hides the grid
    ''' and the transfer box, and going from cash to visa raises nothing while both stay hidden.
    ''' </summary>
    Private Sub rbChq_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbChq.CheckedChanged, rbTransfer.CheckedChanged
        GBTransfer.Visible = False
        If rbChq.Checked Then
            DGVPayVoucher.Visible = True
            btnAddAll.Visible = True
            btnDeleteRow.Visible = True
        Else
            DGVPayVoucher.Visible = False
            btnAddAll.Visible = False
            btnDeleteRow.Visible = False
            If rbTransfer.Checked Then
                GBTransfer.Visible = True
            Else

            End If
        End If

    End Sub
    ''' <summary>
    ''' Group separators are added when the box loses focus rather than on each keystroke, so typing
    ''' is not rewritten under the cursor.
    ''' </summary>
    Private Sub txtAmount_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmount.Leave
        addcommatonumber()
    End Sub

    ''' <summary>
    ''' Runs on amount edits and on currency changes. A trailing separator is removed first; Replace
    ''' removes every ".", so "12." becomes "12". The routine is chosen by language, its result goes
    ''' to lblTafaqet, and any exception is logged, leaving the label unchanged.
    ''' </summary>
    Private Sub txtAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmount.TextChanged, cmbCurrency.SelectedIndexChanged

        Try
            If Not String.IsNullOrEmpty(txtAmount.Text) Then
                Dim s As String = ""
                Dim sValue As String

                If txtAmount.Text.EndsWith(".") Then
                    sValue = txtAmount.Text.Replace(".", "")
                Else
                    sValue = txtAmount.Text
                End If
                If String.IsNullOrEmpty(sValue) Then Exit Sub
                If language = "ar-JO" Then
                    s = ZALRETRA(CDbl(sValue), CInt(cmbCurrency.SelectedValue), False, True)

                ElseIf language = "en-GB" Then
                    s = ZALRETRAEnglish(CDbl(sValue), CInt(cmbCurrency.SelectedValue), False, True)
                Else
                    s = ZALRETRAFrance(CDbl(sValue), CInt(cmbCurrency.SelectedValue), False, True)
                End If

                lblTafaqet.Text = s
            Else
                lblTafaqet.Text = ""
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Add()

    End Sub
    ''' <summary>
    ''' Licence gate shared with repeat and Edit: demo copies need iDateValidUntil &gt; 0, and other
    ''' copies also need iLicType &gt;= 3. If the gate fails, a message is shown and nothing
    ''' changes. Otherwise the form clears, unlocks, and takes the next counter and voucher number
    ''' for this book.
    ''' </summary>
    Protected Overridable Sub Add()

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
        lblCounter.Text = objMain.GetNextReceivableVoucherNoIDbyNootBook(iNotebook)
        txtVoucherNo.Text = objMain.GetNextReceivableVoucherNo(iNotebook)

        ' Edit-mode button set: only Save is on, and because _bAdd is False, btnAddAll and
        ' btnDeleteRow are on too.
        EnableToolBar(True, False, False, False, False, False, False, False, False, False, False, False)
    End Sub

    Private Sub btnrepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrepeat.Click
        repeat()
    End Sub
    ''' <summary>
    ''' Same licence gate as Add, but the shown voucher's fields are kept as a template. Only the
    ''' cheque rows are dropped, because Valid rejects any cheque number already stored when BAdd is
    ''' True. lblid still holds the old id until saverecord overwrites it with the new one.
    ''' </summary>
    Protected Overridable Sub repeat()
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

            lblCounter.Text = objMain.GetNextReceivableVoucherNoIDbyNootBook(iNotebook)
            txtVoucherNo.Text = objMain.GetNextReceivableVoucherNo(iNotebook)
            EnableDisableControl(False)
            EnableToolBar(True, False, False, False, False, False, False, False, False, False, False, False)
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        Edit()

    End Sub

    ''' <summary>
    ''' Same licence gate. With BAdd False, saverecord updates the voucher whose id is in lblid and
    ''' keeps its counter and number.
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
                Else
                    If iDateValidUntil <= 0 Then
                        MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                        Exit Sub
                    End If
                End If
            End If
            BAdd = False

            EnableDisableControl(False)

            EnableToolBar(True, False, False, False, False, False, False, False, False, False, False, False)
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try


    End Sub
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        saverecord()

    End Sub
    ''' <summary>
    ''' Returns False after showing a message and focusing the field when the input is not
    ''' acceptable. Cheque vouchers first lose rows whose amount is empty or zero; the remaining
    ''' amounts must then add up to txtAmount. For example, an amount of 300 with cheques of 100 and
    ''' 200 gives dTotal 300 and passes. Every remaining row must be complete, and its cheque number
    ''' must not already be found.
    ''' </summary>
    Protected Overridable Function Valid() As Boolean
        Try
            If (txtVoucherNo.Text.Trim = String.Empty) Then
                MsgBox("يجب ادخال رقم سند القبض")
                txtVoucherNo.Select()
                Return False

            End If
            If rbChq.Checked Then

                dTotal = 0
                DGVPayVoucher.SelectionMode = DataGridViewSelectionMode.FullRowSelect
                ' DataGridView Amount Null And Not End Row. A copy of the rows is walked, so
                ' removing one skips none after it.
                For Each Row As DataGridViewRow In DGVPayVoucher.Rows.Cast(Of DataGridViewRow)().ToList()
                    ' CInt throws on a non-numeric amount; the exception is rethrown to
                    ' saverecord, which only logs it.
                    If String.IsNullOrEmpty(Convert.ToString(Row.Cells("Amount").Value)) OrElse CInt(Row.Cells("Amount").Value) = 0 Then
                        If Not Row.IsNewRow Then DGVPayVoucher.Rows.Remove(Row)
                    End If
                Next
                DGVPayVoucher.SelectionMode = DataGridViewSelectionMode.CellSelect

                ' The new-row placeholder has a Nothing amount and is skipped when summing.
                For Each item As DataGridViewRow In DGVPayVoucher.Rows
                    If Not IsNothing(item.Cells("Amount").Value) Then
                        dTotal = dTotal + Convert.ToDecimal(item.Cells("Amount").Value)
                    End If
                Next
                ' An empty voucher amount with no cheque amounts passes the check; any other pair
                ' must be equal as doubles.
                If (String.IsNullOrEmpty(txtAmount.Text.Trim)) AndAlso dTotal = 0 Then

                ElseIf Not Convert.ToDouble(dTotal) = Convert.ToDouble(txtAmount.Text.Trim) Then
                    MsgBox(" مجموع الشيكات لا يساوي مبلغ السند")
                    txtAmount.Select()
                    Return False
                End If

                ' In add mode any stored cheque with the same number rejects the save. In edit
                ' mode the lookup also receives this voucher's id, through
                ' GetReceivableChequesBychqno_VoucherID.
                If BAdd Then
                    For Each item As DataGridViewRow In DGVPayVoucher.Rows
                        If checkValidRow(item) Then
                            If objMain.GetReceivableChequesBychqno(item.Cells("chqno").Value).Rows.Count <> 0 Then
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
                            If objMain.GetReceivableChequesBychqno_VoucherID(item.Cells("chqno").Value, lblid.Text).Rows.Count <> 0 Then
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
    ''' Validates, maps the payment radio to codes 1 to 4, and resolves the book. If
    ''' GetVoucherReceivableBook finds no row for iNotebook, frmReceivableBook picks one, and -1
    ''' cancels. Add mode then inserts the voucher and its cheques; edit mode updates it and syncs
    ''' the cheques. Afterwards dt is reloaded and the form returns to browse mode. Exceptions are
    ''' only logged, so a failed save shows no message.
    ''' </summary>
    Protected Overridable Sub saverecord()
        Dim iChequeType As Integer
        Dim iNotebookID As Integer
        Dim iChequeID As Integer
        Try

            If Not Valid() Then
                Exit Sub

            End If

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
            If objMain.GetVoucherReceivableBook(iNotebook).Rows.Count = 0 Then


                Using s As New frmReceivableBook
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
                ' iVoucherID is declared without a value, and the code reads it afterwards as the
                ' new voucher's id, so this call must fill it in.
                objMain.insertReceivableVouchers(txtVoucherNo.Text.Trim, dtpVoucherDate.Value.ToString("yyyyMMdd"), cmbPayTo.SelectedIndex, txtPayName.Text.Trim, cmbPayDesc.SelectedIndex,
                                         txtAmount.Text.Trim, cmbCurrency.SelectedValue, iChequeType, txtDesc.Text.Trim, iNotebookID, lblCounter.Text, iVoucherID, txtTransferNo.Text.Trim, cmbBank.SelectedValue, cmbBank.Text, txtClientName.Text.Trim, cmbkeeping.SelectedValue)

                lblid.Text = iVoucherID

                If rbChq.Checked Then
                    Dim sclient As String = txtClientName.Text
                    For Each item As DataGridViewRow In DGVPayVoucher.Rows

                        ' Only rows with all four cells filled are stored. Each cheque gets the
                        ' book's next cheque number, yyyyMMdd dates, and the bank's displayed name
                        ' from EditedFormattedValue alongside its id.
                        If Not String.IsNullOrEmpty(item.Cells(0).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(1).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(2).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(3).Value) Then

                            objMain.insertReceivableCheque(item.Cells("BankName").Value, CDate(item.Cells("IssueDate").Value).ToString("yyyyMMdd"), "", txtPayName.Text.Trim, item.Cells("Amount").Value, cmbCurrency.SelectedValue, txtDesc.Text.Trim, "", "", Now.Date.ToString("yyyyMMdd"), "", 0, False, item.Cells("chqno").Value, "", item.Cells("BankName").EditedFormattedValue, iNotebookID, objMain.GetNextReceivableChequesNo(iNotebookID), Now.Date.ToString("yyyyMMdd"), 0, iChequeID, cmbkeeping.SelectedValue, cmbkeeping.Text.Trim, txtClientName.Text.Trim, iVoucherID)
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
                ' Updates the voucher in place by lblid, keeping the counter shown in lblCounter.
                objMain.updateReceivableVouchers(txtVoucherNo.Text.Trim, dtpVoucherDate.Value.ToString("yyyyMMdd"), cmbPayTo.SelectedIndex, txtPayName.Text.Trim, cmbPayDesc.SelectedIndex,
                                        txtAmount.Text.Trim, cmbCurrency.SelectedValue, iChequeType, txtDesc.Text.Trim, iNotebookID, lblCounter.Text, lblid.Text, txtTransferNo.Text.Trim, cmbBank.SelectedValue, cmbBank.Text, txtClientName.Text.Trim, cmbkeeping.SelectedValue)

                If rbChq.Checked Then
                    ' A cheque of this voucher whose row was removed from the grid is deleted.
                    For Each r As DataRow In objMain.GetReceivableChequesbyVoucher(lblid.Text).Rows
                        If Not DGVPayVoucher.Rows.Cast(Of DataGridViewRow).Any(Function(g) CStr(g.Cells("chqno").Value) = CStr(r("ChequeNo"))) Then objMain.deleteReceivableCheque(r("id"), sUserID)
                    Next
                    For Each item As DataGridViewRow In DGVPayVoucher.Rows
                        Dim dtCheque As New DataTable()
                        ' Upsert by cheque number: an existing cheque is updated through its
                        ' stored id, and a new number is inserted with the book's next cheque
                        ' number and linked to lblid.
                        If Not String.IsNullOrEmpty(item.Cells(0).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(1).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(2).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(3).Value) Then
                            dtCheque = objMain.GetReceivableChequesBychqno(item.Cells("chqno").Value)
                            If dtCheque.Rows.Count <> 0 Then

                                objMain.updateReceivableCheque(item.Cells("BankName").Value, CDate(item.Cells("IssueDate").Value).ToString("yyyyMMdd"), "", txtPayName.Text.Trim, item.Cells("Amount").Value, cmbCurrency.SelectedValue, txtDesc.Text.Trim, "", "", Now.Date.ToString("yyyyMMdd"), "", 0, False, item.Cells("chqno").Value, "", item.Cells("BankName").FormattedValue, iNotebookID, 0, dtCheque.Rows(0)("id"), cmbkeeping.SelectedValue, cmbkeeping.Text.Trim, txtClientName.Text.Trim, lblid.Text)
                            Else
                                objMain.insertReceivableCheque(item.Cells("BankName").Value, CDate(item.Cells("IssueDate").Value).ToString("yyyyMMdd"), "", txtPayName.Text.Trim, item.Cells("Amount").Value, cmbCurrency.SelectedValue, txtDesc.Text.Trim, "", "", Now.Date.ToString("yyyyMMdd"), "", 0, False, item.Cells("chqno").Value, "", item.Cells("BankName").EditedFormattedValue, iNotebookID, objMain.GetNextReceivableChequesNo(iNotebookID), Now.Date.ToString("yyyyMMdd"), 0, iChequeID, cmbkeeping.SelectedValue, cmbkeeping.Text.Trim, txtClientName.Text.Trim, lblid.Text)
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

            ' dt is reloaded but iCount is not moved, so the next step through the records starts
            ' from the old position in the new list.
            dt = objMain.GetReceivableVouchers(iNotebook)
            addcommatonumber()
            EnableDisableControl(True)
            EnableToolBar(False, True, True, True, True, True, True, True, True, True, True, True)
            ' Refreshes a count on the main form after cheques may have changed.
            frmM.fillChequeWaitNo()


        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' The first three cells are checked by raw value and the bank cell by EditedFormattedValue, so
    ''' a bank counts as filled when the combo column shows a name for it.
    ''' </summary>
    Protected Function checkValidRow(ByVal item As DataGridViewRow) As Boolean
        Try
            If Not String.IsNullOrEmpty(item.Cells(0).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(1).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(2).Value) AndAlso Not String.IsNullOrEmpty(item.Cells(3).EditedFormattedValue) Then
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
    ''' Jumps to row 0; with an empty dt, FillData just blanks the id and counter labels.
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
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub

    ''' <summary>
    ''' Steps back, undoing the step at the start: at iCount 0 it goes to -1 and returns to 0, so
    ''' nothing is redrawn.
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
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Steps forward, undoing the step past the end: with 5 rows at iCount 4, it tries 5, fails 5
    ''' &lt; 5, and returns to 4.
    ''' </summary>
    Private Sub TabNext()
        Try

            iCount += 1
            If iCount < dt.Rows.Count Then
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
    ''' With an empty dt, iCount becomes -1 and FillData takes its Count = 0 branch.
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
    ''' Only iLevel 0 may delete. Both prompts must be confirmed: Yes to the first and No to the
    ''' second. The voucher is then deleted by lblid and the book reloaded. When the caption is
    ''' anything other than the delete text, the button cancels instead: it restores the caption,
    ''' restores browse mode and redraws the current voucher.
    ''' </summary>
    Protected Overridable Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Try

            If btndelete.Text = "حذف" Then
                If iLevel <> 0 Then
                    MsgBox("هذه العملية خاصة بمدير النظام")
                    Exit Sub
                End If
                If MessageBox.Show("حذف السند ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                    If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.No Then
                        objMain.deleteReceivableVouchers(CLng(lblid.Text))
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

    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        Search1()

    End Sub
    ''' <summary>
    ''' The search form returns a voucher id, with 0 when none was chosen, and dt is scanned for it.
    ''' If the id is not in the loaded book, the display stays the same.
    ''' </summary>
    Protected Overridable Sub Search1()


        Using s As New frmReceiptVouchersSearch
            s.FormOld = True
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
    ''' Fills frmPrinterVoucher from the shown fields. Arabic builds the payee from the client name,
    ''' and other languages build it from txtPayName. Only cheque vouchers pass the grid to the
    ''' printer. The payment method prints as a row of U+2611 (checked) and U+2610 (empty) ballot
    ''' boxes.
    ''' </summary>
    Protected Overridable Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        Try
            Dim frmP As New frmPrinterVoucher
            frmP.bReceivable = True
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
            If language = "ar-JO" Then

                ' In Arabic, the order of the payee parts depends on whether CheckISEnglishtext
                ' reports the client name as English.
                If (cmbPayDesc.Visible) Then
                    If CheckISEnglishtext(txtClientName.Text) Then
                        frmP.sPayee = cmbPayDesc.Text & " " & txtClientName.Text.Trim & " " & Label3.Text & " " & cmbPayTo.Text

                    Else
                        frmP.sPayee = Label3.Text & " " & cmbPayTo.Text & " " & txtClientName.Text & " " & cmbPayDesc.Text.Trim
                    End If
                Else
                    If CheckISEnglishtext(txtClientName.Text) Then
                        frmP.sPayee = txtClientName.Text.Trim & " " & Label3.Text & " " & cmbPayTo.Text
                    Else
                        frmP.sPayee = Label3.Text & " " & cmbPayTo.Text & " " & txtClientName.Text
                    End If
                End If
                frmP.sAmount = "مبلغاً وقدره #" & txtAmount.Text & "# " & cmbCurrency.Text.Trim
                frmP.Tafaqet = lblTafaqet.Text
                frmP.Desc = "وذلك لقاء " & txtDesc.Text
                Dim sCheckTrue As String = ChrW(&H2611)
                Dim sCheckFalse As String = ChrW(&H2610)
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
                    frmP.sPayee = "( " + cmbPayTo.Text & " " & txtPayName.Text & " " & cmbPayDesc.Text.Trim & " )"
                Else
                    frmP.sPayee = "( " + cmbPayTo.Text & " " & txtPayName.Text & " )"
                End If
                frmP.sPayee2 = Label3.Text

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

            ' The printer form is created with New rather than in a Using block, so it is disposed
            ' explicitly after the dialog closes.
            frmP.ShowDialog()
            frmP.Dispose()

        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try




    End Sub

    ''' <summary>
    ''' Lets the user switch to another book; a negative result means cancelled. Otherwise the
    ''' vouchers of the chosen book are loaded and the last one is shown.
    ''' </summary>
    Protected Overridable Sub btnCheckExchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckExchange.Click
        Try


            Using s As New frmReceivableBook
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
#End Region
#Region "Controls"

    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtAmount.KeyPress
        ' Key filtering is handed to the shared helper, which is named for digits and the
        ' culture's decimal separator.
        NumericTextWithNumberDecimalSeparator(sender, e)
    End Sub

    Private Sub btnClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClient.Click
        SearchClient()
    End Sub

    ''' <summary>
    ''' Only the name returned by the client search is used; the returned id is not read.
    ''' </summary>
    Private Sub SearchClient()

        Using s As New frmClientsSearch
            Dim sName As String = ""
            Dim iID As Double = s.StartForm(sName)
            If Not String.IsNullOrEmpty(sName) Then
                txtClientName.Text = sName

            End If
        End Using

    End Sub
#End Region
    ''' <summary>
    ''' Date picker field used by the two handlers below, which write its text into the grid's
    ''' current cell and hide it.
    ''' </summary>
    Dim dateTimePicker1 As DateTimePicker


    Private Sub DateTimePickerChange(ByVal sender As Object, ByVal e As EventArgs)
        DGVPayVoucher.CurrentCell.Value = dateTimePicker1.Text.ToString()
    End Sub
    Private Sub DateTimePickerClose(ByVal sender As Object, ByVal e As EventArgs)
        dateTimePicker1.Visible = False
    End Sub
    ''' <summary>
    ''' Lets through digits, backspace and the current culture's decimal separator; any other key is
    ''' marked handled and dropped.
    ''' </summary>
    Private Sub TextBox_keyPress1(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        If Not Char.IsNumber(e.KeyChar) AndAlso e.KeyChar <> ControlChars.Back AndAlso Not e.KeyChar = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator Then
            e.Handled = True
        End If


    End Sub

    Protected Overridable Sub TSBHeader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBHeader.Click
        Using f As New frmHeaderReceipt
            f.ShowDialog()
        End Using

    End Sub

    Protected Overridable Sub TSBFooter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBFooter.Click
        Using f As New frmFooterReceipt
            f.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Removes the row of the first selected cell after a confirmation. The new-row placeholder
    ''' cannot be removed. Selection switches to full-row mode during the removal and back to cell
    ''' mode afterwards.
    ''' </summary>
    Private Sub btnDeleteRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteRow.Click
        Try

            If DGVPayVoucher.SelectedCells.Count > 0 Then
                If MessageBox.Show("حذف سطر  ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then

                    Dim i As Integer = DGVPayVoucher.SelectedCells(0).RowIndex


                    DGVPayVoucher.SelectionMode = DataGridViewSelectionMode.FullRowSelect

                    If Not DGVPayVoucher.Rows(i).IsNewRow Then
                        DGVPayVoucher.Rows.RemoveAt(i)

                        FitRowHeights(DGVPayVoucher)
                        DGVPayVoucher.Refresh()
                    End If
                    DGVPayVoucher.SelectionMode = DataGridViewSelectionMode.CellSelect
                End If
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when whole rows are selected, then clears every cheque row after a confirmation.
    ''' </summary>
    Private Sub btnDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            If DGVPayVoucher.SelectedRows.Count > 0 Then
                If MessageBox.Show("حذف البيانات  ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                    DGVPayVoucher.Rows.Clear()
                    FitRowHeights(DGVPayVoucher)
                    DGVPayVoucher.Refresh()
                End If
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Gates: a non-demo copy with iLicType 1 shows frmInfo and stops, an expired date stops, and a
    ''' demo copy shows frmInfo but goes on. The amount and client name must be filled in. The first
    ''' grid row's cheque number and bank seed frmReceivableMultiAdd. If it returns True, the grid
    ''' is replaced with its rows.
    ''' </summary>
    Protected Overridable Sub btnAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddAll.Click
        Try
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


            If String.IsNullOrEmpty(txtAmount.Text.Trim) Then
                MsgBox(" يجب تعبئة المبلغ ")
                Exit Sub
            End If
            If String.IsNullOrEmpty(txtClientName.Text.Trim) Then
                MsgBox(" يجب تعبئة اسم المستفيد ")
                Exit Sub
            End If
            Dim frmreceive As New frmReceivableMultiAdd
            frmreceive.iNotebook = iNotebook
            frmreceive.cmbcurrency = cmbCurrency.SelectedValue
            frmreceive.ClientName = txtClientName.Text
            frmreceive.PayName = txtPayName.Text
            frmreceive.bPaymentVoucher = True
            If DGVPayVoucher.Rows.Count > 0 Then

                If Not IsNothing(DGVPayVoucher.Rows(0).Cells(0).Value) Then
                    frmreceive.ChequeNo = DGVPayVoucher.Rows(0).Cells(0).Value
                End If

                If Not IsNothing(DGVPayVoucher.Rows(0).Cells(3).Value) Then
                    frmreceive.sBankvalue = DGVPayVoucher.Rows(0).Cells(3).Value
                Else
                    frmreceive.sBankvalue = ""
                End If

            End If

            If Not String.IsNullOrEmpty(txtAmount.Text) Then
                frmreceive.TotalAmount = txtAmount.Text
            End If

            ' Column names match those FillData reads from stored cheques, so the returned rows
            ' are copied into the grid in the same way.
            Dim dtreceipt As New DataTable
            dtreceipt.Columns.Clear()
            dtreceipt.Columns.Add(New DataColumn("ChequeNo", GetType(Long)))

            dtreceipt.Columns.Add(New DataColumn("Amount", GetType(Double)))

            dtreceipt.Columns.Add(New DataColumn("CheqDate", GetType(String)))
            dtreceipt.Columns.Add(New DataColumn("bankid", GetType(Long)))
            Dim sBankValue As String

            If frmreceive.frmStart(dtreceipt, sBankValue) Then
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
            frmreceive.Dispose()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub

    ''' <summary>
    ''' Suppresses the exception only when the context equals exactly the combined Formatting and
    ''' PreferredSize flags; every other context keeps the default handling.
    ''' </summary>
    Private Sub DataGridView_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs)

        If e.Context = (DataGridViewDataErrorContexts.Formatting Or _
          DataGridViewDataErrorContexts.PreferredSize) Then
            e.ThrowException = False
        End If
    End Sub
    Private Sub DGVPayVoucher_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles DGVPayVoucher.CellFormatting
        ' FormatComboCell handles how the bank combo cells are formatted.
        FormatComboCell(DGVPayVoucher, e)
    End Sub
    Private Sub DGVPayVoucher_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles DGVPayVoucher.DataError
        If e.Context = (DataGridViewDataErrorContexts.Formatting Or _
     DataGridViewDataErrorContexts.PreferredSize) Then
            e.ThrowException = False
        End If

    End Sub

    Private Sub btnPayto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayto.Click
        Search2()
    End Sub
    ''' <summary>
    ''' Only the name returned by the payee search is used, and it fills txtPayName; the returned id
    ''' is not read.
    ''' </summary>
    Private Sub Search2()


        Using s As New frmPayessSearch
            Dim sName As String = ""
            Dim iID As Double = s.StartForm(sName)
            If Not String.IsNullOrEmpty(sName) Then
                txtPayName.Text = sName

            End If
        End Using

    End Sub

End Class
