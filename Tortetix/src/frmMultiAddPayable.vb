Public Class frmMultiAddPayable

    ''' <summary>
    ''' Bank id to preselect on load; it is applied only when the bank list has items and this value
    ''' is not empty.
    ''' </summary>
    Public sBankvalue As String
    ''' <summary>
    ''' Notebook id, used both to draw each new cheque id and to tag every inserted cheque in
    ''' btnOk_Click.
    ''' </summary>
    Public iNotebook As Integer
    ''' <summary>
    ''' Currency id, despite the name: FillGrid reads its "parts" to choose the rounding digits, and
    ''' btnOk_Click stores it with each cheque.
    ''' </summary>
    Public cmbcurrency As Integer

    ''' <summary>
    ''' When True, the load fills the cheque number, beneficiary and total from the next three
    ''' fields, and OK only closes the form so that frmStart can copy the rows out, without
    ''' inserting anything.
    ''' </summary>
    Public bPaymentVoucher As Boolean
    Public ChequeNo As String
    Public BeneficiaryName As String
    Public TotalAmount As Double

    ''' <summary>
    ''' Backs the grid; its column order (ser, No_chq, amount, Chq_date, Chq_name) is why cell
    ''' indexes 1, 2 and 3 mean number, amount and date in frmStart and btnOk_Click.
    ''' </summary>
    Private dtChq As New DataTable()

    Private Sub BunifuThinButton22_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows the form modally and, on OK, copies each grid row into the caller's table, which must
    ''' have ChequeNo, Amount, CheqDate and bankid columns; every row gets the selected bank id,
    ''' while iBankID receives the bank's display text, not its id.
    ''' </summary>
    Public Function frmStart(ByRef dg As DataTable, ByRef iBankID As String) As Boolean
        Me.ShowDialog()
        If Me.DialogResult = System.Windows.Forms.DialogResult.OK Then
            Dim dr As DataRow
            For Each row As DataGridViewRow In DGVCheuqe.Rows
                dr = dg.NewRow()
                dr("ChequeNo") = row.Cells(1).Value
                dr("Amount") = row.Cells(2).Value
                dr("CheqDate") = row.Cells(3).Value
                dr("bankid") = cmbBankName.SelectedValue
                dg.Rows.Add(dr)
            Next
            ' Marks the added rows as Unchanged in the caller's table.
            dg.AcceptChanges()
            iBankID = cmbBankName.Text
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub Form1_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            cmbDist.SelectedIndex = 0

            cmbBankName.ValueMember = "id"
            Dim sName As String
            ' The global language picks the name column: ar-JO gives ar_name, en-GB gives en_name,
            ' and any other value falls back to fr_name; the same column name is passed to
            ' GetBank.
            If language = "ar-JO" Then
                cmbBankName.DisplayMember = "ar_name"
                sName = "ar_name"
            ElseIf language = "en-GB" Then
                cmbBankName.DisplayMember = "en_name"
                sName = "en_name"
            Else
                cmbBankName.DisplayMember = "fr_name"
                sName = "fr_name"
            End If

            Dim ds As New DataTable
            ds = objTools.GetBank(CountryValue, sName)
            cmbBankName.DataSource = ds

            If cmbBankName.Items.Count > 0 And (Not String.IsNullOrEmpty(sBankvalue)) Then
                cmbBankName.SelectedValue = sBankvalue
            End If

            cmbkeeping.ValueMember = "id"
            If language = "ar-JO" Then
                cmbkeeping.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbkeeping.DisplayMember = "en_name"
            Else
                cmbkeeping.DisplayMember = "fr_name"
            End If
            Dim ds2 As New DataTable
            ds2 = objMain.GetChqKeeping
            cmbkeeping.DataSource = ds2
            If cmbkeeping.Items.Count > 0 Then
                cmbkeeping.SelectedIndex = 0
            End If

            ' The columns are added before setting the text raises FillGrid, which binds the
            ' grid to dtChq; the grid then takes its columns from that first binding.
            addCol()
            ' Setting the text raises txtChequeNo.TextChanged, which already rebuilds the grid
            ' from this starting number.
            txtChequeNo.Text = objMain.GetNextPayableChqNo(cmbBankName.SelectedValue)
            FillGrid()

            ' In voucher mode the generated number is kept unless a ChequeNo was supplied;
            ' assigning the total raises its TextChanged handler, which rebuilds the grid again.
            If bPaymentVoucher Then

                If Not String.IsNullOrEmpty(ChequeNo) Then
                    txtChequeNo.Text = ChequeNo
                End If
                txtClientName.Text = BeneficiaryName
                txtTotalAmount.Text = TotalAmount
            End If
        Catch ex As Exception
            ' Any load failure is only logged, so the form still opens with whatever was filled
            ' before the error.
            WriteToLog(Date.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub cmbDist_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDist.SelectedIndexChanged
        ' Index 0 steps one month with no interval box; index 1 steps the typed number of days;
        ' index 2 steps the typed number of months and clears the box, so no rows are drawn until
        ' a new interval is typed.
        If cmbDist.SelectedIndex = 0 Then
            txtdaydist.Visible = False
            lblDist.Visible = False
        ElseIf cmbDist.SelectedIndex = 1 Then
            txtdaydist.Visible = True
            lblDist.Visible = True
            lblDist.Text = "يوم"
        Else
            lblDist.Visible = True
            txtdaydist.Visible = True
            txtdaydist.Text = ""
            lblDist.Text = "شهر"
        End If
        ' Rebuilds the schedule for the new spacing mode.
        FillGrid()
    End Sub

    Private Sub txtmonthlyInstallment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTotalAmount.KeyPress, _
         txtChequecount.KeyPress, _
         txtmonthlyInstallment.KeyPress, _
         txtdaydist.KeyPress
        NumericText(sender, e)
    End Sub

    Private Sub addCol()
        Try


            ' Columns are added without a type, so every cell holds text.
            dtChq.Columns.Clear()
            dtChq.Columns.Add("ser")
            dtChq.Columns.Add("No_chq")
            dtChq.Columns.Add("amount")
            dtChq.Columns.Add("Chq_date")
            dtChq.Columns.Add("Chq_name")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds dtChq from the inputs; drawing needs a total and a count, and for modes 1 and 2
    ''' also an interval, otherwise the table is left empty but is still bound at the end.
    ''' </summary>
    Private Sub FillGrid()

        Try

            dtChq.Rows.Clear()
            If txtChequeNo.Text.Trim = "" Then
                Exit Sub
            End If

            Dim ChequeNo As String = txtChequeNo.Text
            Dim ser As Integer = 1
            Dim dStartDate As Date
            dStartDate = DTPStart.Value
            Dim bDraw As Boolean = False
            Dim iLenght As Integer = 1
            If txtTotalAmount.Text.Trim <> "" AndAlso txtChequecount.Text.Trim <> "" AndAlso cmbDist.SelectedIndex = 0 Then
                bDraw = True
                iLenght = 1
            ElseIf txtTotalAmount.Text.Trim <> "" AndAlso txtChequecount.Text.Trim <> "" AndAlso cmbDist.SelectedIndex = 1 AndAlso txtdaydist.Text.Trim <> "" Then
                bDraw = True
                iLenght = 0
            ElseIf txtTotalAmount.Text.Trim <> "" AndAlso txtChequecount.Text.Trim <> "" AndAlso cmbDist.SelectedIndex = 2 AndAlso txtdaydist.Text.Trim <> "" Then
                bDraw = True
                iLenght = 2
            End If

            If bDraw Then


                Dim dtcurr As New DataTable
                dtcurr = objTools.Getcurrencybyid(cmbcurrency)
                Dim i1 As Integer
                ' Decimal places follow the currency's parts: for example parts 1000 gives 3
                ' decimals, and parts 100 gives 2.
                If CInt(dtcurr.Rows(0).Item("parts")) > 100 Then
                    i1 = 3
                Else
                    i1 = 2
                End If

                ' With a first installment, the first row takes the typed value as it is and the
                ' other count - 1 rows share the rest; for example total 1000, first 100 and count
                ' 4 give 100, then 300, 300 and 300, dated start, +1, +2 and +3 months in mode 0.
                If txtmonthlyInstallment.Text.Trim <> "" Then
                    Dim dr As DataRow = dtChq.NewRow()
                    dr("ser") = ser
                    dr("No_chq") = ChequeNo
                    dr("amount") = txtmonthlyInstallment.Text.Trim
                    ' The date is stored as formatted text; btnOk_Click converts the cell back to
                    ' a Date before inserting.
                    dr("Chq_date") = dStartDate.Date.ToString("yyyy/MM/dd")
                    dr("Chq_name") = txtClientName.Text
                    dtChq.Rows.Add(dr)

                    If iLenght = 1 Then ' Monthly
                        dStartDate = dStartDate.AddMonths(1)
                    ElseIf iLenght = 0 Then 'Daily
                        ' The interval text is converted implicitly to a number; non-numeric text
                        ' throws, and the error is caught and logged at the end of this method.
                        dStartDate = dStartDate.AddDays(txtdaydist.Text.Trim)
                    Else
                        dStartDate = dStartDate.AddMonths(txtdaydist.Text.Trim)
                    End If

                    ' String plus Integer is numeric addition, and the result is turned back into
                    ' text, so "0045" becomes "46"; a non-numeric cheque number throws here.
                    ChequeNo = ChequeNo + 1
                    ser = ser + 1
                    Dim amount As Double = txtTotalAmount.Text - txtmonthlyInstallment.Text
                    ' With a count of 1 this divides a Double by zero, giving Infinity rather than
                    ' an error, but the loop below then runs zero times, so only the first row
                    ' appears.
                    Dim amount2 As Double = amount / (CInt(txtChequecount.Text) - 1)
                    For i As Integer = 0 To CInt(txtChequecount.Text) - 2
                        Dim dr2 As DataRow = dtChq.NewRow()
                        dr2("ser") = ser
                        dr2("No_chq") = ChequeNo
                        dr2("amount") = Math.Round(amount2, i1)
                        dr2("Chq_date") = dStartDate.Date.ToString("yyyy/MM/dd")
                        dr2("Chq_name") = txtClientName.Text
                        dtChq.Rows.Add(dr2)

                        If iLenght = 1 Then ' Monthly
                            dStartDate = dStartDate.AddMonths(1)
                        ElseIf iLenght = 0 Then 'Daily
                            dStartDate = dStartDate.AddDays(txtdaydist.Text.Trim)
                        Else
                            dStartDate = dStartDate.AddMonths(txtdaydist.Text.Trim)
                        End If

                        ChequeNo = ChequeNo + 1
                        ser = ser + 1
                    Next
                Else

                    ' Without a first installment the total is split evenly and each share is
                    ' rounded; for example 1000 over 3 cheques with 2 decimals gives 333.33 per
                    ' row.
                    Dim amount2 As Double = txtTotalAmount.Text / CInt(txtChequecount.Text)
                    For i As Integer = 0 To CInt(txtChequecount.Text) - 1
                        Dim dr2 As DataRow = dtChq.NewRow()
                        dr2("ser") = ser
                        dr2("No_chq") = ChequeNo
                        dr2("amount") = Math.Round(amount2, i1)
                        dr2("Chq_date") = dStartDate.Date.ToString("yyyy/MM/dd")
                        dr2("Chq_name") = txtClientName.Text
                        dtChq.Rows.Add(dr2)

                        If iLenght = 1 Then ' Monthly
                            dStartDate = dStartDate.AddMonths(1)
                        ElseIf iLenght = 0 Then 'Daily
                            dStartDate = dStartDate.AddDays(txtdaydist.Text.Trim)
                        Else
                            dStartDate = dStartDate.AddMonths(txtdaydist.Text.Trim)
                        End If

                        ChequeNo = ChequeNo + 1
                        ser = ser + 1
                    Next
                End If

            End If
            dtChq.AcceptChanges()
            ' Rebinding the same table refreshes the grid even when no rows were drawn.
            DGVCheuqe.DataSource = dtChq

        Catch ex As Exception
            WriteToLog(Date.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    Private Sub txtmonthlyInstallment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmonthlyInstallment.TextChanged
        ' The first installment may only be typed after a total; otherwise it is cleared and the
        ' user is warned.
        If txtTotalAmount.Text.Trim = "" Then
            txtmonthlyInstallment.Text = ""
            txtTotalAmount.SelectAll()
            MsgBox("الرجاء ادخال الميلغ الكلي اولا")
        Else
            ' Val compares the numeric prefixes: with a total of 1000, an installment of 1000 is
            ' rejected and 999 is accepted; clearing the box raises this handler again with an
            ' empty value, which then rebuilds the grid without an installment.
            If Val(txtmonthlyInstallment.Text) >= Val(txtTotalAmount.Text) Then
                txtmonthlyInstallment.Text = ""
                txtmonthlyInstallment.SelectAll()
                MsgBox("قسط اول شهر يجب ان يكون اقل من المبلغ الكلي")
                Exit Sub
            End If
            FillGrid()
        End If
    End Sub

    Private Sub txtTotalAmount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalAmount.TextChanged
        If txtTotalAmount.Text.Trim = "" Then
            ' Clearing the total also drops the installment, since an installment is meaningless
            ' without one.
            txtmonthlyInstallment.Text = ""
            FillGrid()
        Else

            ' Raising the total is checked against the existing installment by the same rule as
            ' the installment handler.
            If Val(txtmonthlyInstallment.Text) >= Val(txtTotalAmount.Text) Then
                txtmonthlyInstallment.Text = ""
                txtmonthlyInstallment.SelectAll()
                MsgBox("قسط اول شهر يجب ان يكون اقل من المبلغ الكلي")
                Exit Sub
            End If
            FillGrid()
        End If
    End Sub

    ''' <summary>
    ''' Any change to the start date, interval, first number, name or count rebuilds the whole
    ''' schedule.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DTPStart.ValueChanged, _
         txtdaydist.TextChanged, _
         txtChequeNo.TextChanged, _
         txtClientName.TextChanged, _
         txtChequecount.TextChanged
        FillGrid()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try

            ' A client name is required before anything is saved or returned.
            If txtClientName.Text.Trim = "" Then
                MsgBox("الرجاء ادخال اسم العميل")
                txtClientName.Focus()
                txtClientName.SelectAll()
                Exit Sub
            End If

            ' With no rows the click does nothing and the form stays open.
            If DGVCheuqe.Rows.Count > 0 Then
                ' Voucher mode only closes with OK; frmStart then copies the grid rows to its
                ' caller.
                If bPaymentVoucher Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    Me.Close()
                    Exit Sub
                End If


                Dim Notes As String
                For k As Integer = 0 To DGVCheuqe.Rows.Count - 1
                    Dim outputvoucherID As Integer = 0
                    Dim chequeID As Long
                    ' Each row gets its own cheque id drawn from the notebook.
                    chequeID = objMain.GetNextPayableChequesNo(iNotebook)
                    Dim BankID As String = cmbBankName.SelectedValue
                    Dim BankName As String = cmbBankName.Text
                    Dim CChequeNo As String = DGVCheuqe.Rows(k).Cells(1).Value
                    Dim Payer As String = ""
                    Dim dt As Date = DGVCheuqe.Rows(k).Cells(3).Value
                    ' Packs the cheque date as the integer yyyyMMdd, that is year * 10000 + month
                    ' * 100 + day.
                    Dim ChequeDate As Integer = CInt(dt.ToString("yyyyMMdd"))
                    Dim Receiver As String = txtClientName.Text.Trim
                    Dim obj As String = DGVCheuqe.Rows(k).Cells(2).Value
                    Dim CCurrency As String = cmbcurrency
                    Notes = txtDesc.Text.Trim

                    ' Today's date is passed in the same yyyyMMdd form, together with the
                    ' underline flag and text and the keeping id and name; the payer is empty and
                    ' the output voucher id is 0.
                    objMain.insertPayableCheque(chequeID, BankID, BankName, CChequeNo, 0, Payer, ChequeDate, Receiver, obj, CCurrency, Notes, _
                                                CInt(Now.Date.ToString("yyyyMMdd")), CkBUnderline.Checked, txtUnderlinecheck.Text.Trim, cmbkeeping.SelectedValue, cmbkeeping.Text, iNotebook, outputvoucherID, 0)
                Next

                Using sform As New frmMessage
                    sform.cBackColor = Color.Transparent
                    sform.lblMessage.Text = "تمت العملية بنجاح "

                    sform.ShowDialog()
                End Using
                ' Setting DialogResult on the modal form closes it, so frmStart also copies these
                ' rows when the form was opened through it.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            ' A failure partway through is only logged; cheques already inserted remain, and the
            ' form stays open.
            WriteToLog(Date.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    Private Sub btnClientName_Click(sender As Object, e As EventArgs) Handles btnClientName.Click
        Search2()
    End Sub

    Private Sub Search2()
        ' Only a non-empty name from the client search is applied; setting it raises TextChanged
        ' and so refreshes Chq_name in every row.
        Using s As New frmClientsSearch()
            Dim sClientName As String = ""
            Dim dClientID As Double = s.StartForm(sClientName)
            If Not String.IsNullOrEmpty(sClientName) Then
                txtClientName.Text = sClientName
            End If
        End Using

    End Sub

End Class
