' Builds a run of cheques for one bank from a starting cheque number, a start date, a total and a
' cheque count, and then either saves the cheques or hands them back to a caller. FillGrid
' rebuilds the shared dtChq table, which is bound to DGVCheuqe, whenever an input that shapes the
' run changes. It splits the total into rounded amounts and spaces the dates monthly, by a number
' of days or by a number of months. A caller sets the public fields and then calls frmStart, which
' shows the form modally. In payment-voucher mode btnOk only validates and closes, and frmStart
' copies the grid rows into the caller's table; in any other mode btnOk inserts each row through
' objMain.
Imports Ionic.Zip
Imports System.Globalization
Imports System.IO.File
Imports System.Data.SQLite
Imports System.Threading
Imports Microsoft.Office.Interop

Public Class frmMultiAdd

    ''' <summary>
    ''' Bank id held as text; when it is set before the form loads, Load preselects that bank.
    ''' </summary>
    Public sBankvalue As String
    ''' <summary>
    ''' Passed through to GetNextChequeNo, insertCheque and GetNextRegisterChequesNo, so the cheque
    ''' numbers and register numbers follow this value.
    ''' </summary>
    Public iNotebook As Integer

    ''' <summary>
    ''' Currency id that FillCurrencyRec selects in cmbcurrency1 when the form loads.
    ''' </summary>
    Public cmbcurrency As Integer 'cmbcurrency1
    ''' <summary>
    ''' When True, btnOk validates the rows and closes the form without inserting anything, and Load
    ''' prefills the cheque number, beneficiary and total from the three fields below.
    ''' </summary>
    Public bPaymentVoucher As Boolean
    Public ChequeNo As String
    Public BeneficiaryName As String
    Public TotalAmount As Double

    ''' <summary>
    ''' The thread culture and UI culture are set before InitializeComponent, so the designer code
    ''' and all later parsing and formatting of numbers and dates use the `language` culture.
    ''' </summary>
    Sub New()
        ' This call is required by the designer.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            'this code to avoid screen flashing when open new Form
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adds WS_EX_COMPOSITED, so Windows double-buffers the painting of the form together
            ' with its child controls.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Private Sub BunifuThinButton22_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Suggestion list for the signature box, filled in Load from Module1.sSign and sSign2.
    ''' </summary>
    Dim autoCompleteData As AutoCompleteStringCollection = New AutoCompleteStringCollection()
    ''' <summary>
    ''' Shows the form modally and reports through its return value whether the user confirmed. On
    ''' OK, each grid row is appended to dg: cells 1, 2 and 3 follow dtChq's No_chq, amount and
    ''' Chq_date columns, and every row gets the selected bank id. The bank's display text comes
    ''' back to the caller through iBankID.
    ''' </summary>
    Public Function frmStart(ByRef dg As DataTable, ByRef iBankID As String) As Boolean

        Me.ShowDialog()
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then

            For Each Rows As DataGridViewRow In DGVCheuqe.Rows
                Dim dr = dg.NewRow()
                dr("ChequeNo") = Rows.Cells(1).Value
                dr("Amount") = Rows.Cells(2).Value
                dr("CheqDate") = Rows.Cells(3).Value
                dr("bankid") = cmbBankName.SelectedValue
                dg.Rows.Add(dr)
            Next
            ' Marks the appended rows as unchanged, so the caller's table holds no pending row
            ' states.
            dg.AcceptChanges()
            iBankID = cmbBankName.Text
            Return True
        Else
            Return False

        End If

    End Function

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The columns are added before the first FillGrid binds the grid to dtChq: the grid takes
            ' its columns from that first binding.
            addCol()
            ' Setting the index raises cmbDist_SelectedIndexChanged, which runs FillGrid. That
            ' call builds no rows while txtChequeNo is still empty.
            cmbDist.SelectedIndex = 0
            cmbBankName.ValueMember = "id"

            If language = "ar-JO" Then
                cmbBankName.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbBankName.DisplayMember = "en_name"
            Else
                cmbBankName.DisplayMember = "fr_name"
            End If

            Dim dt2 As New DataTable
            dt2 = objTools.GetBank(CountryValue, "")
            Dim sSign As String = Module1.sSign
            Dim sSign2 As String = Module1.sSign2
            Dim sPlace As String = Module1.sPlace
            ' Binding the bank list raises cmbBankName_SelectedIndexChanged, which fetches a next
            ' cheque number.
            cmbBankName.DataSource = dt2
            If cmbBankName.Items.Count > 0 And Not String.IsNullOrEmpty(sBankvalue) Then
                ' The bound ids are Integers and Mono matches SelectedValue with Equals, so the ids
                ' kept as text are converted.
                cmbBankName.SelectedValue = CInt(sBankvalue)
            End If


            ' Fetches the next number again for the bank now selected, which may be the one
            ' preselected from sBankvalue.
            txtChequeNo.Text = objMain.GetNextChequeNo(cmbBankName.SelectedValue, iNotebook)

            Dim dtCro As New DataTable
            dtCro = objMain.GetCrossingdefault()
            ' Only the first row of the crossing defaults is used: up to three non-empty texts in
            ' the current language become the choices of txtUnderlinecheck.
            If dtCro.Rows.Count > 0 Then

                txtUnderlinecheck.Items.Clear()
                If language = "ar-JO" Then
                    If Not String.IsNullOrEmpty(dtCro.Rows(0)("Val1_AR")) Then
                        txtUnderlinecheck.Items.Add(dtCro.Rows(0)("Val1_AR"))
                    End If
                    If Not String.IsNullOrEmpty(dtCro.Rows(0)("Val2_AR")) Then
                        txtUnderlinecheck.Items.Add(dtCro.Rows(0)("Val2_AR"))
                    End If
                    If Not String.IsNullOrEmpty(dtCro.Rows(0)("Val3_AR")) Then
                        txtUnderlinecheck.Items.Add(dtCro.Rows(0)("Val3_AR"))
                    End If

                ElseIf language = "en-GB" Then

                    If Not String.IsNullOrEmpty(dtCro.Rows(0)("Val1_EN")) Then
                        txtUnderlinecheck.Items.Add(dtCro.Rows(0)("Val1_EN"))
                    End If
                    If Not String.IsNullOrEmpty(dtCro.Rows(0)("Val2_EN")) Then
                        txtUnderlinecheck.Items.Add(dtCro.Rows(0)("Val2_EN"))
                    End If
                    If Not String.IsNullOrEmpty(dtCro.Rows(0)("Val3_EN")) Then
                        txtUnderlinecheck.Items.Add(dtCro.Rows(0)("Val3_EN"))
                    End If

                Else
                    If Not String.IsNullOrEmpty(dtCro.Rows(0)("Val1_FR")) Then
                        txtUnderlinecheck.Items.Add(dtCro.Rows(0)("Val1_FR"))
                    End If
                    If Not String.IsNullOrEmpty(dtCro.Rows(0)("Val2_FR")) Then
                        txtUnderlinecheck.Items.Add(dtCro.Rows(0)("Val2_FR"))
                    End If
                    If Not String.IsNullOrEmpty(dtCro.Rows(0)("Val3_FR")) Then
                        txtUnderlinecheck.Items.Add(dtCro.Rows(0)("Val3_FR"))
                    End If
                End If

            End If


            ' The first binding of dtChq to the grid happens here, once the cheque number has been
            ' set.
            FillGrid()
            FillCurrencyRec()

            If Not String.IsNullOrEmpty(sSign) Then
                txtsignaturename.Text = sSign
            End If

            txtsignaturename.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            txtsignaturename.AutoCompleteSource = AutoCompleteSource.CustomSource
            If Not String.IsNullOrEmpty(sSign) Then
                autoCompleteData.Add(sSign)
            End If
            If Not String.IsNullOrEmpty(sSign2) Then
                autoCompleteData.Add(sSign2)
            End If

            txtsignaturename.AutoCompleteCustomSource = autoCompleteData
            If Not String.IsNullOrEmpty(sPlace) Then
                txtPlace.Text = sPlace
            End If

            ' The voucher values are applied after the first FillGrid. Changing the text boxes
            ' raises their TextChanged handlers, which rebuild the grid with these values.
            If bPaymentVoucher Then
                If Not String.IsNullOrEmpty(ChequeNo) Then
                    txtChequeNo.Text = ChequeNo
                End If

                txtBeneficiaryName.Text = BeneficiaryName

                ' The Double is turned into text with the thread culture.
                txtTotalAmount.Text = TotalAmount

            End If
            'MultiAddBank
            Dim dt As New DataTable

            ' The bank stored by the last confirmed run is applied last, so it overrides
            ' sBankvalue whenever the stored value is not empty.
            dt = objMain.GetConfigDefualtByKey("MultiAddBank")
            If dt.Rows.Count > 0 Then
                If Not dt.Rows(0).Item("Value").ToString = "" Then
                    cmbBankName.SelectedValue = CInt(dt.Rows(0).Item("Value"))

                End If
            End If

        Catch ex As Exception
            ' Any failure during loading is only written to the log, and the form still opens with
            ' whatever was filled in up to that point.
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try


    End Sub

    ''' <summary>
    ''' Binds the currency list with the display column for the current language and selects
    ''' cmbcurrency. FillGrid reads the selected currency to choose its rounding, and the total's
    ''' KeyUp handler reads it to build the wording.
    ''' </summary>
    Private Sub FillCurrencyRec()
        Try
            cmbcurrency1.ValueMember = "id"
            If language = "ar-JO" Then
                cmbcurrency1.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbcurrency1.DisplayMember = "en_name"
            Else
                cmbcurrency1.DisplayMember = "fr_name"
            End If
            Dim dtValue As New DataTable
            dtValue = objTools.GetcurrencyRec()
            cmbcurrency1.DataSource = dtValue
            cmbcurrency1.SelectedValue = cmbcurrency
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Index 0 spaces the cheques one month apart and hides the spacing box. Index 1 spaces them by
    ''' the number of days typed, and index 2 by the number of months typed, which clears the box.
    ''' Any change rebuilds the grid.
    ''' </summary>
    Private Sub cmbDist_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbDist.SelectedIndexChanged
        If cmbDist.SelectedIndex = 0 Then
            txtdaydist.Visible = False
            lblDist.Visible = False
        ElseIf cmbDist.SelectedIndex = 1 Then
            txtdaydist.Visible = True
            lblDist.Visible = True
            lblDist.Text = ResCheque.GetString("Day")
        Else
            lblDist.Visible = True
            txtdaydist.Visible = True
            txtdaydist.Text = ""
            lblDist.Text = ResCheque.GetString("Month")
        End If
        FillGrid()
    End Sub

    ''' <summary>
    ''' The count, spacing and first-instalment boxes share one keystroke filter.
    ''' </summary>
    Private Sub txtmonthlyInstallment_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtChequecount.KeyPress, txtdaydist.KeyPress, txtmonthlyInstallment.KeyPress
        NumericText(sender, e)
    End Sub
    ''' <summary>
    ''' Working table behind DGVCheuqe, with the columns ser, No_chq, amount, Chq_date and Chq_name
    ''' in that order. FillGrid empties and refills it. frmStart, btnOk and btnUpdateRow reach its
    ''' values through the grid cells.
    ''' </summary>
    Dim dtChq As New DataTable
    Private Sub addCol()
        Try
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
    ''' Rebuilds every row from the current inputs. Because it clears dtChq first, any amount or
    ''' date edited through btnUpdateRow is lost the next time an input changes. Dates are stored as
    ''' yyyy/MM/dd text, or as empty text when CkBDate is checked. Both the serial and the cheque
    ''' number go up by one for each row.
    ''' </summary>
    Private Sub FillGrid()
        Try
            dtChq.Rows.Clear()
            Dim DateSeparator As String
            DateSeparator = Module1.DateSeparator
            ' With no starting number the table is left empty, and the return skips the rebinding
            ' below.
            If Me.txtChequeNo.Text.Trim = ("") Then Return
            Dim chqNumber As Long = CLng(Me.txtChequeNo.Text)
            Dim sqlNum As Integer = 1
            Dim chq As Date = Me.DTPStart.Value
            Dim bCredditFill As Boolean = False
            Dim iTypeDate As Integer = 1
            ' Rows are built only when both the total and the count are filled in. The day and
            ' month modes also need a spacing value. iTypeDate records the mode: 1 for monthly, 0
            ' for days and 2 for months. If none of these cases matches, the table stays empty.
            If Me.txtTotalAmount.Text.Trim <> "" AndAlso Me.txtChequecount.Text.Trim <> "" AndAlso cmbDist.SelectedIndex = 0 Then
                bCredditFill = True
                iTypeDate = 1
            ElseIf Me.txtTotalAmount.Text.Trim <> "" AndAlso Me.txtChequecount.Text.Trim <> "" AndAlso cmbDist.SelectedIndex = 1 AndAlso Me.txtdaydist.Text.Trim <> "" Then
                bCredditFill = True
                iTypeDate = 0
            ElseIf Me.txtTotalAmount.Text.Trim <> "" AndAlso Me.txtChequecount.Text.Trim <> "" AndAlso cmbDist.SelectedIndex = 2 AndAlso Me.txtdaydist.Text.Trim <> "" Then
                bCredditFill = True
                iTypeDate = 2
            End If

            If bCredditFill Then

                Dim curr As New DataTable
                curr = objTools.Getcurrencybyid(cmbcurrency1.SelectedValue)
                Dim iglist As Integer
                ' The currency's parts choose the rounding. For example, 1000 parts round amounts
                ' to 3 decimals, while 100 parts round them to 2.
                If CInt(curr.Rows(0).Item("parts")) > 100 Then
                    iglist = 3
                Else
                    iglist = 2
                End If
                Dim d As Date
                d = chq
                Dim e As Boolean = False
                ' When the start date falls on the 31st, later monthly dates are moved to the last
                ' day of their month.
                If d.ToString("dd") = 31 Then
                    e = True
                End If

                ' With a first instalment, that amount goes on the first cheque unchanged. The
                ' remaining count − 1 cheques split the rest of the total.
                If Me.txtmonthlyInstallment.Text.Trim <> "" Then
                    Dim drow1 = dtChq.NewRow
                    drow1("ser") = sqlNum
                    drow1("No_chq") = chqNumber
                    drow1("amount") = Me.txtmonthlyInstallment.Text.Trim
                    If Not Me.CkBDate.Checked Then
                        drow1("Chq_date") = chq.Date.ToString("yyyy/MM/dd")
                    Else
                        drow1("Chq_date") = ""
                    End If

                    drow1("Chq_name") = txtBeneficiaryName.Text

                    dtChq.Rows.Add(drow1)

                    If Not Me.CkBDate.Checked Then
                        If iTypeDate = 1 Then
                            chq = chq.AddMonths(1)
                        ElseIf iTypeDate = 0 Then
                            chq = chq.AddDays(Me.txtdaydist.Text.Trim)
                        Else
                            chq = chq.AddMonths(CInt(Me.txtdaydist.Text.Trim))
                        End If
                    End If
                    chqNumber += 1
                    sqlNum += 1

                    ' The culture's group separators are stripped from the total before parsing.
                    ' The first instalment goes on its own cheque and the other count − 1 cheques
                    ' share the rest.
                    Dim restAmount As Decimal = Decimal.Subtract(Convert.ToDecimal(Me.txtTotalAmount.Text.Replace(Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator, "")), Convert.ToDecimal(Me.txtmonthlyInstallment.Text))
                    ' A count of 1 makes the divisor zero. Decimal.Divide then throws, the
                    ' exception is logged, and only the first row remains.
                    Dim monylestAmo As Decimal = Decimal.Divide(restAmount, (CInt(Me.txtChequecount.Text) - 1))

                    Dim pDifrence As Decimal = 0
                    Dim mytotal As Decimal = 0

                    ' The count − 1 rounded shares are added up to see whether rounding lost or
                    ' gained anything against the rest of the total.
                    For i = 0 To CInt(Me.txtChequecount.Text) - 2
                        mytotal += Math.Round(monylestAmo, iglist)

                    Next
                    If mytotal <> restAmount Then
                        ' For example, a total of 100, a first instalment of 20 and 4 cheques
                        ' leave 80. 80/3 rounds to 26.67, so the shares sum to 80.01 and the
                        ' difference is −0.01. The cheques come out as 20, 26.67, 26.67 and 26.66.
                        pDifrence = Decimal.Subtract(restAmount, (Decimal.Multiply(Math.Round(monylestAmo, iglist), CInt(Me.txtChequecount.Text) - 1)))
                    End If


                    For i = 0 To CInt(Me.txtChequecount.Text) - 2

                        Dim drowMonth = dtChq.NewRow
                        drowMonth("ser") = sqlNum
                        drowMonth("No_chq") = chqNumber

                        ' Every cheque except the last takes the rounded share. The last one
                        ' absorbs the rounding difference, so the amounts add up exactly to the
                        ' total.
                        If i <> CInt(Me.txtChequecount.Text) - 2 Then
                            drowMonth("amount") = Math.Round(monylestAmo, iglist)
                        Else
                            drowMonth("amount") = Math.Round(Decimal.Add(monylestAmo, pDifrence), iglist)
                        End If

                        If Not Me.CkBDate.Checked Then
                            drowMonth("Chq_date") = chq.Date.ToString("yyyy/MM/dd")
                        Else
                            drowMonth("Chq_date") = ""
                        End If

                        drowMonth("Chq_name") = txtBeneficiaryName.Text
                        dtChq.Rows.Add(drowMonth)

                        If Not Me.CkBDate.Checked Then
                            If iTypeDate = 1 Then
                                ' The monthly date is always measured from the start date d, not
                                ' from the previous cheque. Because of this, a clamp in a short
                                ' month does not carry forward: from 31 Jan, adding 1 month gives
                                ' the end of February, while adding 2 months still gives 31 Mar.
                                ' The first cheque already took d, and the instalment row took d +
                                ' 1 month, hence i + 2.
                                chq = d.AddMonths(i + 2)

                                If e Then
                                    ' Builds year, month and the month's day count as text joined
                                    ' by DateSeparator, and this text is converted back to a Date
                                    ' for the next row.
                                    chq = (chq.Year & DateSeparator & chq.Month & DateSeparator & System.DateTime.DaysInMonth(chq.Year, chq.Month))
                                End If
                            ElseIf iTypeDate = 0 Then
                                ' Day and month spacing build on the previous cheque's date, so
                                ' each step adds the value typed in txtdaydist once more.
                                chq = chq.AddDays(Me.txtdaydist.Text.Trim)
                            Else
                                chq = chq.AddMonths(CInt(Me.txtdaydist.Text.Trim))
                            End If

                        End If

                        chqNumber += 1
                        sqlNum += 1

                    Next
                Else
                    ' Without a first instalment, the total is split evenly over every cheque. For
                    ' example, 100 over 3 cheques at 2 decimals rounds to 33.33 each, which sums
                    ' to 99.99. The difference of 0.01 goes on the last cheque, giving 33.33,
                    ' 33.33 and 33.34.
                    Dim monylestAmo As Decimal = Decimal.Divide(Convert.ToDecimal(Me.txtTotalAmount.Text), CInt(Me.txtChequecount.Text))
                    Dim pDifrence As Decimal = 0
                    Dim mytotal As Decimal = 0

                    For i = 0 To CInt(Me.txtChequecount.Text) - 1
                        mytotal += Math.Round(monylestAmo, iglist)

                    Next
                    If mytotal <> Convert.ToDecimal(Me.txtTotalAmount.Text) Then
                        pDifrence = Convert.ToDecimal(Me.txtTotalAmount.Text) - (Math.Round(monylestAmo, iglist) * CInt(Me.txtChequecount.Text))
                    End If
                    For i = 0 To CInt(Me.txtChequecount.Text) - 1

                        Dim drowMonth = dtChq.NewRow
                        drowMonth("ser") = sqlNum
                        drowMonth("No_chq") = chqNumber
                        If i <> CInt(Me.txtChequecount.Text) - 1 Then
                            drowMonth("amount") = Math.Round(monylestAmo, iglist)
                        Else
                            drowMonth("amount") = Math.Round(CDec(monylestAmo + pDifrence), iglist)
                        End If

                        If CkBDate.Checked = True Then
                            drowMonth("Chq_date") = ""
                        Else
                            drowMonth("Chq_date") = chq.Date.ToString("yyyy/MM/dd")
                        End If

                        drowMonth("Chq_name") = txtBeneficiaryName.Text
                        dtChq.Rows.Add(drowMonth)

                        If Not Me.CkBDate.Checked Then

                            If iTypeDate = 1 Then
                                ' The first cheque carries d, so the cheque that follows row i is
                                ' dated d plus i + 1 months.
                                chq = d.AddMonths(i + 1)
                                If e Then
                                    chq = (chq.Year & DateSeparator & chq.Month & DateSeparator & System.DateTime.DaysInMonth(chq.Year, chq.Month))
                                End If
                            ElseIf iTypeDate = 0 Then
                                chq = chq.AddDays(Me.txtdaydist.Text.Trim)
                            Else
                                chq = chq.AddMonths(CInt(Me.txtdaydist.Text.Trim))

                            End If
                        End If

                        chqNumber += 1
                        sqlNum += 1

                    Next
                End If


            End If
            ' The rebuilt rows are accepted before the table is bound, so they carry no pending
            ' row states.
            dtChq.AcceptChanges()

            DGVCheuqe.DataSource = dtChq

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' True when the day equals the number of days in that month; for example, 29 Feb 2024 gives
    ''' True and 28 Feb 2024 gives False.
    ''' </summary>
    Public Function IsLastDay(myDate As DateTime) As Boolean
        Return (myDate.Day = DateTime.DaysInMonth(myDate.Year, myDate.Month))
    End Function

    ''' <summary>
    ''' The first instalment can only be typed after a total exists, and it must be smaller than the
    ''' total. A rejected value is cleared and the grid is not rebuilt.
    ''' </summary>
    Private Sub txtmonthlyInstallment_TextChanged(sender As Object, e As EventArgs) Handles txtmonthlyInstallment.TextChanged
        If Me.txtTotalAmount.Text.Trim = "" Then
            Me.txtmonthlyInstallment.Text = ""
            Me.txtTotalAmount.SelectAll()
            MsgBox("الرجاء ادخال الميلغ الكلي اولا")
            Return
        End If

        If Me.txtmonthlyInstallment.Text.Trim = "" Then
            Return
        End If
        If CDbl(Me.txtmonthlyInstallment.Text) >= CDbl(Me.txtTotalAmount.Text) Then
            Me.txtmonthlyInstallment.Text = ""
            Me.txtmonthlyInstallment.SelectAll()

            MsgBox("قسط اول شهر يجب ان يكون اقل من المبلغ الكلي")
            Return
        End If
        FillGrid()

    End Sub

    ''' <summary>
    ''' Clearing the total also clears the instalment. Before the comparison, group separators are
    ''' removed from the total so that Val reads the whole number and does not stop at the first
    ''' separator.
    ''' </summary>
    Private Sub txtTotalAmount_TextChanged(sender As Object, e As EventArgs) Handles txtTotalAmount.TextChanged
        If Me.txtTotalAmount.Text.Trim = "" Then
            Me.txtmonthlyInstallment.Text = ""
            FillGrid()
            Return
        End If
        If Val(Me.txtmonthlyInstallment.Text) >= Val(Me.txtTotalAmount.Text.Replace(Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator, "")) Then
            Me.txtmonthlyInstallment.Text = ""
            Me.txtmonthlyInstallment.SelectAll()
            MsgBox("قسط اول شهر يجب ان يكون اقل من المبلغ الكلي")
            Return

        End If
        FillGrid()
    End Sub

    ''' <summary>
    ''' Every input that changes the numbers, the dates or the beneficiary of the run rebuilds the
    ''' grid.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DTPStart.ValueChanged, txtChequeNo.TextChanged, _
        txtChequecount.TextChanged, txtBeneficiaryName.TextChanged, CkBDate.CheckedChanged
        FillGrid()
    End Sub

    ''' <summary>
    ''' The checks run in order: a beneficiary name, the cheque number lengths, duplicate numbers
    ''' for the bank, and the sum of the amounts. The first failing check stops the save.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Try

            If Me.txtBeneficiaryName.Text.Trim = "" Then
                MsgBox("الرجاء ادخال اسم المستفيد")
                Me.txtBeneficiaryName.Focus()
                Me.txtBeneficiaryName.SelectAll()
                Return
            End If

            ' When a maximum digit count is configured, every cheque number is measured as text
            ' against it.
            If Not String.IsNullOrEmpty(sMaxNodigits) Then

                For i As Integer = 0 To Me.DGVCheuqe.Rows.Count - 1

                    If Me.DGVCheuqe.Rows(i).Cells(1).Value.Length > CInt(sMaxNodigits) Then
                        MsgBox("رقم الشيك اكبد من الحد الاعلى المسموح")
                        Me.txtChequeNo.Select()
                        Return
                    End If
                Next


            End If
            For i As Integer = 0 To Me.DGVCheuqe.Rows.Count - 1

                ' A cheque number already recorded for the bank does not block the save. The user
                ' confirms each duplicate, and answering No stops the whole save.
                If objMain.CheckChequeNoExist(Me.cmbBankName.SelectedValue, Me.DGVCheuqe.Rows(i).Cells(1).Value, 0) Then
                    If MsgBox("رقم الشيك المدخل موجود سابقا هل ترغب تكرار رقم الشيك مع رقم البنك  " & Me.DGVCheuqe.Rows(i).Cells(1).Value, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        Me.txtChequeNo.Select()
                        Return
                    End If
                End If
            Next

            Dim tamount As Decimal = 0
            For Each row As DataGridViewRow In DGVCheuqe.Rows
                If Not IsNothing(row.Cells("amount").Value) Then
                    tamount += Convert.ToDecimal(row.Cells("amount").Value)
                End If

            Next
            ' An empty total with a zero sum passes. In any other case the sum of the grid amounts
            ' must equal the typed total exactly.
            If String.IsNullOrEmpty(txtTotalAmount.Text.Trim) AndAlso (tamount = 0) Then
            Else
                If Convert.ToDouble(tamount) = Convert.ToDouble(txtTotalAmount.Text.Trim) Then
                Else
                    MsgBox(" مجموع الشيكات لا يساوي المبلغ الاجمالي")
                    txtTotalAmount.Select()
                    Return
                End If
            End If



            If DGVCheuqe.Rows.Count > 0 Then

                ' In voucher mode nothing is written here: the rows go back to the caller through
                ' frmStart. The chosen bank is still stored as the next default.
                If bPaymentVoucher Then

                    Me.DialogResult = DialogResult.OK

                    objMain.UpdateConfigDefualtByKey("MultiAddBank", cmbBankName.SelectedValue)

                    Me.Close()
                    Return

                End If
                Dim chqNo As Integer
                For i As Integer = 0 To Me.DGVCheuqe.Rows.Count - 1
                    ' While bActiveDemo is set, the save stops at the first row for which
                    ' getMaxCheuqeForDemoVersion returns more than 20. Rows inserted before that
                    ' point remain.
                    If bActiveDemo Then
                        If objMain.getMaxCheuqeForDemoVersion() > 20 Then
                            MsgBox("(عدد الشيكات المسموح اضافتها على النسخة التجريبية (20" & vbCrLf & vbCrLf &
                                "      هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة    "
                               )
                            Return
                        End If

                    End If

                    Dim chqDate As String
                    If Not CkBDate.Checked Then
                        ' Dates go to storage as yyyyMMdd text, and as "0" when CkBDate is
                        ' checked. CDate also accepts a DateTime written into the cell by
                        ' btnUpdateRow.
                        chqDate = CDate(Me.DGVCheuqe.Rows(i).Cells(3).Value).ToString("yyyyMMdd")
                    Else
                        chqDate = "0"
                    End If
                    ' The amount is written with the invariant culture, whatever the interface
                    ' language. Today's date is passed twice as a yyyyMMdd integer, and a register
                    ' number is fetched separately for each row.
                    objMain.insertCheque(cmbBankName.SelectedValue, chqDate, Me.txtPlace.Text.Trim, Me.txtBeneficiaryName.Text.Trim, Convert.ToDecimal(DGVCheuqe.Rows(i).Cells(2).Value).ToString(CultureInfo.InvariantCulture), Me.cmbcurrency1.SelectedValue, (txtCheckstatement.Text.Trim), (txtUnderlinecheck.Text.Trim), (txtsignaturename.Text.Trim), CInt(Now.Date.ToString("yyyyMMdd")), "", 0, CkBUnderline.Checked, DGVCheuqe.Rows(i).Cells(1).Value, "", cmbBankName.Text, iNotebook, objMain.GetNextRegisterChequesNo(iNotebook), CInt(Now.Date.ToString("yyyyMMdd")), 0, chqNo, 0)
                Next
                ' The bank is stored so that the next Load selects it again.
                objMain.UpdateConfigDefualtByKey("MultiAddBank", cmbBankName.SelectedValue)
                Using frmMessage As New frmMessage
                    frmMessage.cBackColor = Color.Transparent
                    frmMessage.lblMessage.Text = "تمت العملية بنجاح "
                    frmMessage.ShowDialog()
                End Using

                ' Setting DialogResult on a modal form closes it.
                Me.DialogResult = DialogResult.OK

            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try
    End Sub

    Private Sub btnBeneficiaryName_Click(sender As Object, e As EventArgs) Handles btnBeneficiaryName.Click
        Search2()
    End Sub

    ''' <summary>
    ''' Opens the payee search. A name returned through NameEn replaces the beneficiary, and that
    ''' change rebuilds the grid.
    ''' </summary>
    Private Sub Search2()
        Using frm As New frmPayessSearch
            Dim NameEn As String = ""

            Dim id As Double = frm.StartForm(NameEn)
            If Not String.IsNullOrEmpty(NameEn) Then
                Me.txtBeneficiaryName.Text = NameEn
            End If
        End Using
    End Sub

    Private Sub txtdaydist_TextChanged(sender As Object, e As EventArgs) Handles txtdaydist.TextChanged
        ' In month mode a spacing above 12 is refused and cleared. Val turns any text that is not
        ' a number into 0, so such text passes this check.
        If cmbDist.SelectedIndex = 2 And CInt(Val(Me.txtdaydist.Text.Trim)) > 12 Then

            MsgBox("عدد الاشهر يجب ان لا يكون اكبر من 12")
            Me.txtdaydist.Text = ""
            Me.txtdaydist.SelectAll()
            Me.txtdaydist.Focus()
            Return
        Else
            FillGrid()
        End If

    End Sub


    ''' <summary>
    ''' Shows the total in words as the user types. A trailing "." is dropped first so an unfinished
    ''' decimal like "12." still parses. The French wording parses with the thread culture, whose
    ''' decimal separator the box takes.
    ''' </summary>
    Private Sub txtTotalAmount_KeyUp(sender As Object, e As KeyEventArgs) Handles txtTotalAmount.KeyUp
        Try
            If Not String.IsNullOrEmpty(Me.txtTotalAmount.Text) Then
                Dim strr As String = ""
                Dim ss As String
                If Me.txtTotalAmount.Text.EndsWith(".") Then
                    ss = Me.txtTotalAmount.Text.Replace(".", "")
                Else
                    ss = Me.txtTotalAmount.Text
                End If
                ' A box holding only "." becomes empty after the replacement, and the previous
                ' wording stays on the label.
                If String.IsNullOrEmpty(ss) Then
                    Return
                End If
                If language = "ar-JO" Then
                    ' Each language has its own Module1 routine, and each routine receives the
                    ' amount together with the selected currency id.
                    strr = Module1.ZALRETRA(CDbl(ss), CInt(cmbcurrency1.SelectedValue), False, False)
                ElseIf language = "en-GB" Then
                    strr = Module1.ZALRETRAEnglish(CDbl(ss), CInt(cmbcurrency1.SelectedValue), False, False)
                Else
                    strr = Module1.ZALRETRAFrance(Double.Parse(ss), CInt(cmbcurrency1.SelectedValue), False, False)
                End If

                Me.lblTafaqet.Text = strr
            Else
                Me.lblTafaqet.Text = ""
            End If

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try
    End Sub


    ''' <summary>
    ''' On leaving the box, the total is rewritten with group separators, for example 1234567
    ''' becomes 1,234,567 in a culture that uses commas.
    ''' </summary>
    Private Sub txtTotalAmount_Leave(sender As Object, e As EventArgs) Handles txtTotalAmount.Leave
        Try

            Dim ss As String = Me.txtTotalAmount.Text
            If Not String.IsNullOrEmpty(ss) Then
                ' Here the text is split on the culture's decimal separator. A decimal part that
                ' is all zeros, such as "12.00", is kept after the grouped whole part. Any other
                ' decimal part is dropped when formatted with {0:#,##0}.
                If Module1.CheckValInt(ss) Then

                    Dim ssDec = ss.Split(Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)

                    If ssDec.Length > 1 AndAlso Not IsNothing(ssDec(1)) AndAlso ssDec(1) <> "" AndAlso CInt(ssDec(1)) = 0 Then
                        ss = String.Format("{0:#,##0}", CDbl(ss)) + Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator + ssDec(1)
                    Else
                        ss = String.Format("{0:#,##0}", CDbl(ss))
                    End If

                Else
                    Try

                        If language = "fr-FR" Then
                            Dim ci As New Globalization.CultureInfo("fr-FR")
                            Dim sepa As String = Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
                            ' For French, the separator is whichever of "." or "," the text
                            ' contains. For example, "1234,5" keeps ",5" after the grouped whole
                            ' part, and "1234," drops the empty decimal part.
                            If ss.Contains(".") Then
                                sepa = "."
                            ElseIf ss.Contains(",") Then
                                sepa = ","
                            End If
                            Dim ssDec = ss.Split(sepa)

                            If ssDec.Length > 1 AndAlso Not IsNothing(ssDec(1)) AndAlso ssDec(1) <> "" AndAlso CInt(ssDec(1)) <> 0 Then
                                ss = String.Format("{0:#,##0}", CDbl(ssDec(0))) + sepa + ssDec(1)
                            ElseIf ssDec.Length > 1 AndAlso Not IsNothing(ssDec(1)) AndAlso ssDec(1) = "" Then
                                ss = String.Format("{0:#,##0}", CDbl(ssDec(0)))
                            Else
                                ss = String.Format("{0:#,##0}", CDbl(ss))
                            End If


                        Else
                            ' Other languages add sDigit to the format pattern after the decimal
                            ' point.
                            ss = String.Format("{0:#,##0." & sDigit & "}", CDbl(ss))
                        End If
                    Catch ex1 As Exception

                    End Try


                End If

            End If
            Me.txtTotalAmount.Text = ss

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try
    End Sub

    Private Sub txtTotalAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTotalAmount.KeyPress

        NumericTextWithNumberDecimalSeparator(sender, e)

    End Sub

    ''' <summary>
    ''' A bank change fetches that bank's next cheque number. Writing txtChequeNo triggers its
    ''' TextChanged handler, which rebuilds the grid.
    ''' </summary>
    Private Sub cmbBankName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBankName.SelectedIndexChanged
        Try
            If cmbBankName.SelectedValue < 0 Or IsNothing(cmbBankName.SelectedValue) Then
                Return
            End If

            txtChequeNo.Text = objMain.GetNextChequeNo(cmbBankName.SelectedValue, iNotebook)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try
    End Sub

    ''' <summary>
    ''' The first selected row is edited in frmEditForm, opened with a button or a double click. The
    ''' amount and date are written into the bound cells and so reach dtChq. The next FillGrid
    ''' replaces them with computed values.
    ''' </summary>
    Private Sub btnUpdateRow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpdateRow.Click, DGVCheuqe.CellDoubleClick
        Try


            If DGVCheuqe.SelectedRows.Count > 0 Then
                Dim row As DataGridViewRow = DGVCheuqe.SelectedRows(0)
                Using EditForm As New frmEditForm(row)
                    If EditForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        row.Cells("amount").Value = EditForm.txtAmount.Text
                        row.Cells("Chq_date").Value = EditForm.DateTimePicker1.Value

                    End If
                End Using
            Else
                MessageBox.Show("Please select a row to edit.")

            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try
    End Sub


End Class
