' Builds a schedule of receivable cheques from a total amount, a cheque count, a start date and a
' spacing choice, shows it in DGVCheuqe, and on OK either hands the rows back to a caller or
' inserts each one as a receivable cheque. Callers set the public fields before showing the form,
' because Form1_Load reads them to prefill the inputs. Most input change handlers call FillGrid,
' which empties the shared dtChq table, refills it and rebinds the grid. frmStart shows the form
' modally and, when btnOk_Click has set DialogResult to OK, copies the grid's number, amount and
' date cells into the caller's table.
Imports System.ComponentModel
Imports System.Globalization
Public Class frmReceivableMultiAdd
    ''' <summary>
    ''' Bank id held as text; Form1_Load converts it with CInt and selects that bank before the
    ''' saved MultiAddBank default is applied.
    ''' </summary>
    Public sBankvalue As String
    ''' <summary>
    ''' Passed to every cheque-number lookup and to each insert, so numbering follows this notebook.
    ''' </summary>
    Public iNotebook As Integer
    ''' <summary>
    ''' Currency id that FillCurrencyRec selects in cmbcurrency1 once the currency list is bound.
    ''' </summary>
    Public cmbcurrency As Integer
    ''' <summary>
    ''' When True, Load prefills from ChequeNo, ClientName, PayName and TotalAmount, and btnOk
    ''' returns the rows to the caller without inserting anything.
    ''' </summary>
    Public bPaymentVoucher As Boolean
    Public ChequeNo As String
    Public ClientName As String
    Public TotalAmount As Double
    Public PayName As String
    ''' <summary>
    ''' Holds up to two saved signature names offered as suggestions in txtsignaturename.
    ''' </summary>
    Private autoCompleteData As AutoCompleteStringCollection = New AutoCompleteStringCollection()
    Public Sub New()
        ' The thread culture is set before the controls are built, so every later CDbl,
        ' Convert.ToDecimal and NumberFormatInfo.CurrentInfo lookup on this form uses the chosen
        ' language's number and date formats.
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(language)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adds one extended window style bit to the flags the base class supplies, leaving the
            ' other flags as they were.
            cp.ExStyle = cp.ExStyle Or 33554432
            Return cp
        End Get
    End Property

    Private Sub BunifuThinButton22_Click(sender As System.Object, e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Returns True only when the dialog closed with OK. The grid cells are read by position, so
    ''' cells 1, 2 and 3 must stay No_chq, amount and Chq_date, as addCol lays them out. The new
    ''' rows are committed with AcceptChanges. iBankID receives the bank's display text, not its id.
    ''' </summary>
    Public Function frmStart(ByRef dg As DataTable, ByRef iBankID As String) As Boolean

        Me.ShowDialog()
        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            For Each dgr As DataGridViewRow In DGVCheuqe.Rows
                Dim drNew As DataRow = dg.NewRow
                drNew("ChequeNo") = dgr.Cells(1).Value
                drNew("Amount") = dgr.Cells(2).Value
                drNew("CheqDate") = dgr.Cells(3).Value
                drNew("bankid") = cmbBankName.SelectedValue
                dg.Rows.Add(drNew)
            Next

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
            ' This fires cmbDist_SelectedIndexChanged and FillGrid, which returns early because the
            ' cheque number is still empty.
            cmbDist.SelectedIndex = 0
            ' The language picks which name column the combo shows; the same column name is passed
            ' to GetBank so the query returns it. "ar-JO" and "en-GB" are matched, and any other
            ' language falls back to the French column.
            cmbBankName.ValueMember = "id"
            Dim BankDisplayMember As String

            If language = "ar-JO" Then
                cmbBankName.DisplayMember = "ar_name"
                BankDisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbBankName.DisplayMember = "en_name"
                BankDisplayMember = "en_name"
            Else
                cmbBankName.DisplayMember = "fr_name"
                BankDisplayMember = "fr_name"
            End If
            Dim dtBank As New DataTable
            dtBank = objTools.GetBank(CountryValue, BankDisplayMember)
            Dim signaturename1 As String = sSignReceivable
            Dim signaturename2 As String = sSign2Receivable
            Dim sPlace As String = sPlaceReceivable
            ' Binding fires cmbBankName_SelectedIndexChanged, which fills txtChequeNo. The next
            ' statement then sets it again for the bank chosen from sBankvalue.
            cmbBankName.DataSource = dtBank
            If (cmbBankName.Items.Count > 0 And Not String.IsNullOrEmpty(sBankvalue)) Then
                ' The bound ids are Integers and Mono matches SelectedValue with Equals, so the ids
                ' kept as text are converted.
                cmbBankName.SelectedValue = CInt(sBankvalue)
            End If
            ' Recomputed here so the number matches whichever bank ended up selected after the
            ' binding and the sBankvalue selection.
            txtChequeNo.Text = objMain.GetNextReceivableChequeNo(CInt(cmbBankName.SelectedValue), iNotebook)

            cmbkeeping.ValueMember = "id"
            If language = "ar-JO" Then
                cmbkeeping.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbkeeping.DisplayMember = "en_name"
            Else
                cmbkeeping.DisplayMember = "fr_name"
            End If
            Dim dtChqkeeping As New DataTable
            dtChqkeeping = objMain.GetChqKeeping()
            cmbkeeping.DataSource = dtChqkeeping
            If cmbkeeping.Items.Count > 0 Then
                cmbkeeping.SelectedIndex = 0
            End If
            Dim dtCheckDefault6 As New DataTable
            ' Up to three non-empty crossing texts from the first row, in the current language,
            ' become the choices of txtUnderlinecheck; an empty result leaves the list as
            ' designed.
            dtCheckDefault6 = objMain.GetReceivableCrossingdefault
            If dtCheckDefault6.Rows.Count > 0 Then
                txtUnderlinecheck.Items.Clear()
                If language = "ar-JO" Then
                    If Not String.IsNullOrEmpty(dtCheckDefault6.Rows(0)("Val1_AR")) Then
                        txtUnderlinecheck.Items.Add(dtCheckDefault6.Rows(0)("Val1_AR"))
                    End If
                    If Not String.IsNullOrEmpty(dtCheckDefault6.Rows(0)("Val2_AR")) Then
                        txtUnderlinecheck.Items.Add(dtCheckDefault6.Rows(0)("Val2_AR"))
                    End If
                    If Not String.IsNullOrEmpty(dtCheckDefault6.Rows(0)("Val3_AR")) Then
                        txtUnderlinecheck.Items.Add(dtCheckDefault6.Rows(0)("Val3_AR"))
                    End If
                ElseIf language = "en-GB" Then
                    If Not String.IsNullOrEmpty(dtCheckDefault6.Rows(0)("Val1_EN")) Then
                        txtUnderlinecheck.Items.Add(dtCheckDefault6.Rows(0)("Val1_EN"))
                    End If
                    If Not String.IsNullOrEmpty(dtCheckDefault6.Rows(0)("Val2_EN")) Then
                        txtUnderlinecheck.Items.Add(dtCheckDefault6.Rows(0)("Val2_EN"))
                    End If
                    If Not String.IsNullOrEmpty(dtCheckDefault6.Rows(0)("Val3_EN")) Then
                        txtUnderlinecheck.Items.Add(dtCheckDefault6.Rows(0)("Val3_EN"))
                    End If
                Else
                    If Not String.IsNullOrEmpty(dtCheckDefault6.Rows(0)("Val1_FR")) Then
                        txtUnderlinecheck.Items.Add(dtCheckDefault6.Rows(0)("Val1_FR"))
                    End If
                    If Not String.IsNullOrEmpty(dtCheckDefault6.Rows(0)("Val2_FR")) Then
                        txtUnderlinecheck.Items.Add(dtCheckDefault6.Rows(0)("Val2_FR"))
                    End If
                    If Not String.IsNullOrEmpty(dtCheckDefault6.Rows(0)("Val3_FR")) Then
                        txtUnderlinecheck.Items.Add(dtCheckDefault6.Rows(0)("Val3_FR"))
                    End If
                End If

            End If
            ' Rebuilds the schedule from the prefilled values. FillGrid only fills rows once a
            ' total and a count are present.
            FillGrid()
            FillCurrencyRec()
            ' The first signature name prefills the box, and both names are offered as
            ' autocomplete suggestions.
            If Not String.IsNullOrEmpty(signaturename1) Then
                txtsignaturename.Text = signaturename1
            End If

            txtsignaturename.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            txtsignaturename.AutoCompleteSource = AutoCompleteSource.CustomSource
            If Not String.IsNullOrEmpty(signaturename1) Then
                autoCompleteData.Add(signaturename1)
            End If
            If Not String.IsNullOrEmpty(signaturename2) Then
                autoCompleteData.Add(signaturename2)
            End If
            txtsignaturename.AutoCompleteCustomSource = autoCompleteData
            If Not String.IsNullOrEmpty(sPlace) Then
                txtPlace.Text = sPlace
            End If

            ' Setting txtChequeNo and txtTotalAmount raises their TextChanged handlers, so the
            ' grid is rebuilt with the caller's values.
            If bPaymentVoucher Then
                If Not String.IsNullOrEmpty(ChequeNo) Then
                    txtChequeNo.Text = ChequeNo
                End If
                txtClientName.Text = ClientName
                txtClientName.Text = ClientName
                txtBeneficiaryName.Text = PayName
                txtTotalAmount.Text = TotalAmount
            End If
            Dim dtcashaccountconfig = New DataTable()
            ' A saved MultiAddBank value is applied last and overrides the bank chosen from
            ' sBankvalue. When the index changes, cmbBankName_SelectedIndexChanged writes that
            ' bank's next cheque number into txtChequeNo.
            dtcashaccountconfig = objMain.GetReceivableConfigDefualtByKey("MultiAddBank")
            If dtcashaccountconfig.Rows.Count > 0 Then
                If dtcashaccountconfig.Rows(0)("Value").ToString() <> "" Then
                    cmbBankName.SelectedValue = CInt(dtcashaccountconfig.Rows(0)("Value"))
                End If

            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Binds the receivable currency list, shows the name column for the current language and
    ''' selects the id passed in cmbcurrency. Failures are logged.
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
            Dim dtCurr As New DataTable
            dtCurr = objTools.GetcurrencyRec()
            cmbcurrency1.DataSource = dtCurr
            cmbcurrency1.SelectedValue = cmbcurrency

        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Index 0 spaces the cheques monthly and needs no interval. Index 1 takes a number of days in
    ''' txtdaydist, and index 2 takes a number of months, clearing any earlier value. The grid is
    ''' rebuilt for the new choice.
    ''' </summary>
    Private Sub cmbDist_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDist.SelectedIndexChanged
        If (cmbDist.SelectedIndex = 0) Then
            Me.txtdaydist.Visible = False
            Me.lblDist.Visible = False
        ElseIf (cmbDist.SelectedIndex = 1) Then
            Me.txtdaydist.Visible = True
            Me.lblDist.Visible = True
            Me.lblDist.Text = ResCheque.GetString("Day")
        Else
            Me.lblDist.Visible = True
            Me.txtdaydist.Visible = True
            Me.txtdaydist.Text = ""
            Me.lblDist.Text = ResCheque.GetString("Month")
        End If
        FillGrid()
    End Sub

    ''' <summary>
    ''' The same KeyPress filter serves the installment, interval and count boxes.
    ''' </summary>
    Private Sub txtmonthlyInstallment_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmonthlyInstallment.KeyPress, txtdaydist.KeyPress, txtChequecount.KeyPress
        NumericText(sender, e)
    End Sub

    ''' <summary>
    ''' Backing table for DGVCheuqe; addCol shapes it, FillGrid fills it and frmStart and
    ''' btnOk_Click read it back through the grid.
    ''' </summary>
    Dim dtChq As New DataTable

    ''' <summary>
    ''' Untyped columns, so every cell holds text. The order fixes the cell indexes used elsewhere:
    ''' 1 is the cheque number, 2 the amount and 3 the date.
    ''' </summary>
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
    ''' Each call starts from an empty table, so any manual edit to the rows is lost on the next
    ''' rebuild. With no cheque number the method leaves the table empty. Any parse failure is
    ''' caught and logged, and the rows added up to that point remain.
    ''' </summary>
    Private Sub FillGrid()
        Try
            dtChq.Rows.Clear()
            Dim DateSeparator As String = DateSeparatorReceivable

            If txtChequeNo.Text.Trim = "" Then
                Exit Sub
            Else

                ' The starting cheque number; each row takes the next one, so starting at 1000
                ' with four cheques gives 1000 to 1003.
                Dim noChq As Long = txtChequeNo.Text
                Dim ser As Integer = 1
                Dim chqDate As New DateTime
                chqDate = DTPStart.Value
                Dim Filllgrid As Boolean = False
                Dim DistOption As Integer = 1
                ' DistOption 1 is monthly (combo index 0), 0 is every N days (index 1) and 2 is
                ' every N months (index 2). Rows are built only when the total, the count and, for
                ' indexes 1 and 2, the interval are all filled.
                If Not txtTotalAmount.Text.Trim = "" AndAlso Not txtChequecount.Text.Trim = "" AndAlso cmbDist.SelectedIndex = 0 Then
                    Filllgrid = True
                    DistOption = 1
                ElseIf Not txtTotalAmount.Text.Trim = "" AndAlso Not txtChequecount.Text.Trim = "" AndAlso cmbDist.SelectedIndex = 1 AndAlso Not txtdaydist.Text.Trim = "" Then
                    Filllgrid = True
                    DistOption = 0
                ElseIf Not txtTotalAmount.Text.Trim = "" AndAlso Not txtChequecount.Text.Trim = "" AndAlso cmbDist.SelectedIndex = 2 AndAlso Not txtdaydist.Text.Trim = "" Then
                    Filllgrid = True
                    DistOption = 2
                End If
                If Filllgrid Then
                    Dim dtcurr As New DataTable
                    Dim dp As Integer
                    dtcurr = objTools.Getcurrencybyid(cmbcurrency1.SelectedValue)
                    ' The currency's parts decide how many decimals amounts are rounded to: a
                    ' currency of 1000 parts rounds to 3 places, and one of 100 parts rounds to 2.
                    If CInt(dtcurr.Rows(0).Item("parts")) > 100 Then
                        dp = 3
                    Else
                        dp = 2
                    End If
                    Dim StartDate As DateTime = chqDate
                    Dim bStartLastDay As Boolean = False
                    ' A start on day 31 makes monthly dates below snap to the last day of their
                    ' month.
                    If CDbl(StartDate.ToString("dd")) = 31 Then
                        bStartLastDay = True
                    End If
                    ' With a first installment, the first cheque carries that amount as typed and
                    ' the rest of the total is shared among the remaining count minus one cheques.
                    If Not txtmonthlyInstallment.Text.Trim = "" Then
                        Dim drChq As DataRow = dtChq.NewRow()
                        drChq("ser") = ser
                        drChq("No_chq") = noChq
                        drChq("amount") = txtmonthlyInstallment.Text.Trim
                        If CkBDate.Checked = False Then
                            drChq("Chq_date") = chqDate.Date.ToString("yyyy/MM/dd")
                        Else
                            drChq("Chq_date") = ""
                        End If
                        drChq("Chq_name") = txtClientName.Text
                        dtChq.Rows.Add(drChq)

                        ' Ticking CkBDate leaves every date blank and stops the date from moving
                        ' forward.
                        If CkBDate.Checked = False Then
                            If DistOption = 1 Then
                                chqDate = chqDate.AddMonths(1)
                            ElseIf DistOption = 0 Then
                                chqDate = chqDate.AddDays(txtdaydist.Text.Trim)
                            Else
                                chqDate = chqDate.AddMonths(txtdaydist.Text.Trim)
                            End If
                        End If
                        noChq += 1
                        ser += 1
                        ' Group separators are stripped from the total before parsing, so "1,500"
                        ' is read as 1500 under a culture that groups with commas.
                        Dim l As Decimal = (Convert.ToDecimal(txtTotalAmount.Text.Replace(NumberFormatInfo.CurrentInfo.NumberGroupSeparator, "")) - Convert.ToDecimal(txtmonthlyInstallment.Text))


                        ' A count of 1 makes this divisor zero; the exception is caught and
                        ' logged, and only the first-installment row remains.
                        Dim lll As Decimal = l / (CInt(txtChequecount.Text) - 1)
                        Dim llll As Decimal = 0
                        Dim SumFitstYear As Decimal = 0
                        For i = 0 To CInt(txtChequecount.Text) - 2
                            SumFitstYear += Math.Round(lll, dp)
                        Next
                        ' The rounding shortfall or excess goes onto the last cheque. For example,
                        ' a total of 100, a first installment of 20 and a count of 4 leave 80: the
                        ' share 26.666… rounds to 26.67, three of them make 80.01, so llll is
                        ' -0.01 and the rows are 20, 26.67, 26.67 and 26.66.
                        If SumFitstYear <> l Then
                            llll = l - (Math.Round(lll, dp) * (CInt(txtChequecount.Text) - 1))

                        End If
                        For i = 0 To CInt(txtChequecount.Text) - 2

                            Dim drChq1 As DataRow = dtChq.NewRow()
                            drChq1("ser") = ser
                            drChq1("No_chq") = noChq

                            If Not i = CInt(txtChequecount.Text) - 2 Then
                                drChq1("amount") = Math.Round(lll, dp)
                            Else

                                drChq1("amount") = Math.Round(lll + llll, dp)
                            End If
                            If CkBDate.Checked = False Then
                                drChq1("Chq_date") = chqDate.Date.ToString("yyyy/MM/dd")
                            Else
                                drChq1("Chq_date") = ""
                            End If
                            drChq1("Chq_name") = txtClientName.Text
                            dtChq.Rows.Add(drChq1)
                            If CkBDate.Checked = False Then
                                If DistOption = 1 Then
                                    ' Monthly dates are counted from StartDate rather than from
                                    ' the previous date, so a short month's clamp doesn't carry
                                    ' forward. The first row used month 0, so loop row i sits at
                                    ' month i+1 and the next row is i+2.
                                    chqDate = StartDate.AddMonths(i + 2)
                                    If bStartLastDay Then
                                        ' Rebuilds the date as year, month and that month's day
                                        ' count, joined with DateSeparatorReceivable and read back
                                        ' by CDate in the current culture.
                                        chqDate = CDate(chqDate.Year & DateSeparator & chqDate.Month & DateSeparator & System.DateTime.DaysInMonth(chqDate.Year, chqDate.Month))
                                    End If
                                ElseIf DistOption = 0 Then
                                    ' Day and month intervals chain from the previous cheque's
                                    ' date.
                                    chqDate = chqDate.AddDays(txtdaydist.Text.Trim)
                                Else
                                    chqDate = chqDate.AddMonths(txtdaydist.Text.Trim)
                                End If
                            End If
                            noChq += 1
                            ser += 1
                        Next
                    Else
                        ' Without a first installment the total is split evenly. For example, 100
                        ' over 3 cheques with 2 decimals rounds each to 33.33; the three make
                        ' 99.99, so 0.01 is added and the last cheque is 33.34.
                        Dim Average As Decimal = Convert.ToDecimal(txtTotalAmount.Text) / CInt(txtChequecount.Text)
                        Dim UnderOverAmout As Decimal = 0.0
                        Dim SumChqAmout As Decimal = 0.0
                        For i = 0 To CInt(txtChequecount.Text) - 1
                            SumChqAmout += Math.Round(Average, dp)
                        Next
                        If SumChqAmout <> Convert.ToDecimal(txtTotalAmount.Text) Then
                            UnderOverAmout = Convert.ToDecimal(txtTotalAmount.Text) - (Math.Round(Average, dp) * CInt(txtChequecount.Text))

                        End If
                        For i = 0 To CInt(txtChequecount.Text) - 1
                            Dim drChq As DataRow = dtChq.NewRow()
                            drChq("ser") = ser
                            drChq("No_chq") = noChq
                            If Not i = CInt(txtChequecount.Text) - 1 Then
                                drChq("amount") = Math.Round(Average, dp)
                            Else

                                drChq("amount") = Math.Round(Average + UnderOverAmout, dp)
                            End If
                            If CkBDate.Checked Then
                                drChq("Chq_date") = ""
                            Else
                                drChq("Chq_date") = chqDate.Date.ToString("yyyy/MM/dd")
                            End If

                            drChq("Chq_name") = txtClientName.Text
                            dtChq.Rows.Add(drChq)

                            If CkBDate.Checked = False Then
                                If DistOption = 1 Then
                                    ' Row i sits at month i from StartDate, so the next row is
                                    ' month i+1.
                                    chqDate = StartDate.AddMonths(i + 1)
                                    If bStartLastDay Then
                                        chqDate = CDate(chqDate.Year & DateSeparator & chqDate.Month & DateSeparator & System.DateTime.DaysInMonth(chqDate.Year, chqDate.Month))
                                    End If
                                ElseIf DistOption = 0 Then
                                    chqDate = chqDate.AddDays(txtdaydist.Text.Trim)
                                Else
                                    chqDate = chqDate.AddMonths(txtdaydist.Text.Trim)
                                End If
                            End If

                            noChq += 1
                            ser += 1
                        Next

                    End If

                End If
                ' Commits the rebuilt rows before the grid is bound to them.
                dtChq.AcceptChanges()

            End If
            DGVCheuqe.DataSource = dtChq

        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' True when the date is the last day of its month, such as 28 Feb 2023, but not 28 Feb 2024.
    ''' </summary>
    Public Function IsLastDay(ByVal myDate As DateTime) As Boolean

        Return myDate.Day = System.DateTime.DaysInMonth(myDate.Year, myDate.Month)

    End Function
    ''' <summary>
    ''' The first installment can only be entered after the total and must stay below it. An equal
    ''' or larger value is cleared with a message; a valid one rebuilds the grid.
    ''' </summary>
    Private Sub txtmonthlyInstallment_TextChanged(sender As Object, e As EventArgs) Handles txtmonthlyInstallment.TextChanged
        If txtTotalAmount.Text.Trim = "" Then
            txtmonthlyInstallment.Text = ""
            txtTotalAmount.SelectAll()
            MsgBox("الرجاء ادخال الميلغ الكلي اولا")
        Else
            If txtmonthlyInstallment.Text.Trim = "" Then
                Exit Sub
            Else
                If CDbl(txtmonthlyInstallment.Text) >= CDbl(txtTotalAmount.Text) Then
                    txtmonthlyInstallment.Text = ""
                    txtmonthlyInstallment.SelectAll()
                    MsgBox("قسط اول شهر يجب ان يكون اقل من المبلغ الكلي")
                Else
                    FillGrid()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clearing the total also clears the first installment. Val reads from the start of the text
    ''' up to the first character it cannot use, so group separators are stripped from the total
    ''' before it is compared with the installment.
    ''' </summary>
    Private Sub txtTotalAmount_TextChanged(sender As Object, e As EventArgs) Handles txtTotalAmount.TextChanged
        If txtTotalAmount.Text.Trim = "" Then
            txtmonthlyInstallment.Text = ""
            FillGrid()
        ElseIf Val(txtmonthlyInstallment.Text) >= Val(txtTotalAmount.Text.Replace(NumberFormatInfo.CurrentInfo.NumberGroupSeparator, "")) Then
            txtmonthlyInstallment.Text = ""
            txtmonthlyInstallment.SelectAll()
            MsgBox("قسط اول شهر يجب ان يكون اقل من المبلغ الكلي")
        Else
            FillGrid()
        End If

    End Sub

    ''' <summary>
    ''' One handler for the start date, cheque number, no-date box and count, each of which rebuilds
    ''' the schedule.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DTPStart.ValueChanged, txtChequeNo.TextChanged, CkBDate.CheckedChanged, txtChequecount.TextChanged
        FillGrid()
    End Sub

    ''' <summary>
    ''' The checks run in this order: beneficiary, client, cheque-number length, existing cheque
    ''' numbers, then sum against total. Any failure returns with the form still open.
    ''' </summary>
    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        Try

            If txtBeneficiaryName.Text.Trim = "" Then
                MsgBox("الرجاء ادخال اسم المستفيد")
                txtBeneficiaryName.Focus()
                txtBeneficiaryName.SelectAll()
                Exit Sub
            End If
            If txtClientName.Text.Trim = "" Then
                MsgBox("الرجاء ادخال اسم العميل")
                txtClientName.Focus()
                txtClientName.SelectAll()
                Exit Sub
            End If
            If Not String.IsNullOrEmpty(sMaxNodigitsReceivable) Then
                For i = 0 To DGVCheuqe.Rows.Count - 1
                    ' Cells hold text, so Length is the digit count of the generated cheque
                    ' number.
                    If DGVCheuqe.Rows(i).Cells(1).Value.Length > CInt(sMaxNodigitsReceivable) Then
                        MsgBox("رقم الشيك اكبد من الحد الاعلى المسموح")
                        txtChequeNo.Select()
                        Exit Sub
                    End If

                Next
            End If
            For idco = 0 To DGVCheuqe.Rows.Count - 1
                ' Each number is checked against this bank. The user may keep a duplicate by
                ' answering Yes; No stops the whole operation.
                If objMain.CheckReceivableChequeNoExist(CInt(cmbBankName.SelectedValue), CLng(DGVCheuqe.Rows(idco).Cells(1).Value), 0) Then
                    If MsgBox("رقم الشيك المدخل موجود سابقا هل ترغب تكرار رقم الشيك مع رقم البنك  " & DGVCheuqe.Rows(idco).Cells(1).Value, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        txtChequeNo.Select()
                        Exit Sub
                    End If
                End If

            Next

            Dim sum As Decimal = 0

            ' Amounts are read by column name; rows whose amount cell is Nothing add nothing to
            ' the sum.
            For Each drChq As DataGridViewRow In DGVCheuqe.Rows
                If Not IsNothing(drChq.Cells("amount").Value) Then
                    sum += Convert.ToDecimal(drChq.Cells("amount").Value)
                End If
            Next
            If String.IsNullOrEmpty(txtTotalAmount.Text.Trim) AndAlso sum = 0 Then
            Else


                ' The comparison is exact. FillGrid's remainder handling makes generated rows sum
                ' to the total, but rows edited through btnUpdateRow can change the sum.
                If Not Convert.ToDouble(sum) = Convert.ToDouble(txtTotalAmount.Text.Trim) Then
                    MsgBox(" مجموع الشيكات لا يساوي المبلغ الاجمالي")
                    txtTotalAmount.Select()
                    Exit Sub
                End If
            End If

            If DGVCheuqe.Rows.Count > 0 Then
                ' In voucher mode nothing is inserted: the OK result lets frmStart copy the rows,
                ' and the chosen bank is saved as the next default.
                If bPaymentVoucher Then
                    Me.DialogResult = System.Windows.Forms.DialogResult.OK
                    objMain.UpdateReceivableConfigDefualtByKey("MultiAddBank", cmbBankName.SelectedValue)
                    Me.Close()
                    Exit Sub
                End If
                For i = 0 To DGVCheuqe.Rows.Count - 1
                    If bActiveDemo Then
                        ' In demo mode the count is checked before each insert, so rows inserted
                        ' before the limit is reached stay inserted.
                        If objMain.getMaxReceivableCheuqeForDemoVersion > 20 Then
                            MsgBox("(عدد الشيكات المسموح اضافتها على النسخة التجريبية (20" & vbCrLf & vbCrLf & _
                            "      هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة    ")
                            Exit Sub
                        End If
                    End If
                    Dim DuCheckDate As String
                    If Not CkBDate.Checked Then
                        ' Undated cheques are stored as 0; dated ones are stored as a yyyyMMdd
                        ' integer, for example 2024/03/15 becomes 20240315.
                        Dim ChkDate As Date = DGVCheuqe.Rows(i).Cells(3).Value
                        DuCheckDate = ChkDate.ToString("yyyyMMdd")
                    Else
                        DuCheckDate = "0"
                    End If

                    Dim iChequeID As Integer
                    ' The amount is passed as an invariant-culture string, so the decimal
                    ' separator is always a dot whatever the UI language.
                    ' GetNextReceivableChequesNo is called once per row, so each insert requests
                    ' the notebook's next number.
                    objMain.insertReceivableCheque(CStr(cmbBankName.SelectedValue), CInt(DuCheckDate), txtPlace.Text.Trim, _
                                  txtBeneficiaryName.Text.Trim, Convert.ToDecimal(DGVCheuqe.Rows(i).Cells(2).Value).ToString(CultureInfo.InvariantCulture), CStr(cmbcurrency1.SelectedValue), _
                                 txtCheckstatement.Text.Trim, txtUnderlinecheck.Text.Trim, txtsignaturename.Text.Trim, CInt(Now.Date.ToString("yyyyMMdd")), "", _
                                  0, CkBUnderline.Checked, CStr(DGVCheuqe.Rows(i).Cells(1).Value), "", cmbBankName.Text, iNotebook, _
                                  CInt(objMain.GetNextReceivableChequesNo(iNotebook)), CInt(Now.Date.ToString("yyyyMMdd")), 0, iChequeID, CInt(cmbkeeping.SelectedValue), cmbkeeping.Text.Trim, txtClientName.Text.Trim, 0)
                Next
                objMain.UpdateReceivableConfigDefualtByKey("MultiAddBank", cmbBankName.SelectedValue)
                Using frm As New frmMessage
                    frm.cBackColor = System.Drawing.Color.Transparent

                    frm.lblMessage.Text = "تمت العملية بنجاح "
                    frm.ShowDialog()
                End Using
                ' Setting DialogResult on the modal form closes it, and because the result is OK,
                ' frmStart also copies the inserted rows into the caller's table.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    Private Sub btnBeneficiaryName_Click(sender As Object, e As EventArgs) Handles btnBeneficiaryName.Click
        Search2()
    End Sub

    ''' <summary>
    ''' A non-empty name left in sSearchvla after the payee search becomes the beneficiary name; an
    ''' empty one leaves the field as it was.
    ''' </summary>
    Private Sub Search2()

        Using frm As New frmPayessSearch
            Dim sSearchvla As String = ""
            Dim id As Double = frm.StartForm(sSearchvla)
            If Not String.IsNullOrEmpty(sSearchvla) Then
                txtBeneficiaryName.Text = sSearchvla
            End If
        End Using

    End Sub
    ''' <summary>
    ''' In month-interval mode more than 12 months is refused: "15" clears the box, and that clear
    ''' raises this handler again with 0, which rebuilds the grid. Val reads leading digits only, so
    ''' letters count as 0.
    ''' </summary>
    Private Sub txtdaydist_TextChanged(sender As Object, e As EventArgs) Handles txtdaydist.TextChanged
        If cmbDist.SelectedIndex = 2 And CInt(Val(txtdaydist.Text.Trim)) > 12 Then
            MsgBox("عدد الاشهر يجب ان لا يكون اكبر من 12")
            txtdaydist.Text = ""
            txtdaydist.SelectAll()
            txtdaydist.Focus()
        Else
            FillGrid()
        End If


    End Sub

    ''' <summary>
    ''' Shows the total in words in lblTafaqet by passing the number and the selected currency id to
    ''' the current language's helper. A trailing decimal point is dropped first, so "12." is read
    ''' as 12; text that is empty after this leaves the label unchanged.
    ''' </summary>
    Private Sub txtTotalAmount_KeyUp(sender As Object, e As KeyEventArgs) Handles txtTotalAmount.KeyUp
        Try

            If Not String.IsNullOrEmpty(txtTotalAmount.Text) Then

                Dim s As String = ""

                Dim num As String = ""
                If txtTotalAmount.Text.EndsWith(".") Then
                    num = txtTotalAmount.Text.Replace(".", "")
                Else
                    num = txtTotalAmount.Text
                End If
                If String.IsNullOrEmpty(num) Then
                    Exit Sub
                End If
                If language = "ar-JO" Then
                    s = ZALRETRA(CDbl(num), cmbcurrency1.SelectedValue, False, True)
                ElseIf language = "en-GB" Then
                    s = ZALRETRAEnglish(CDbl(num), cmbcurrency1.SelectedValue, False, True)
                Else

                    ' The total is typed with the culture's decimal separator, so it is parsed
                    ' with the thread culture.
                    s = ZALRETRAFrance(Double.Parse(num), cmbcurrency1.SelectedValue, False, True)
                End If


                lblTafaqet.Text = s
            Else
                lblTafaqet.Text = ""
            End If

        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try

    End Sub
    ''' <summary>
    ''' Reformats the total with group separators when focus leaves the box. Setting Text raises
    ''' TextChanged, so the grid is rebuilt from the reformatted value.
    ''' </summary>
    Private Sub txtTotalAmount_Leave(sender As Object, e As EventArgs) Handles txtTotalAmount.Leave
        Try
            Dim num As String = txtTotalAmount.Text
            If Not String.IsNullOrEmpty(num) Then
                If CheckValInt(num) Then
                    ' An all-zero fraction is kept as typed: "1500.00" becomes "1,500.00" under a
                    ' culture with comma grouping and a dot decimal point.
                    Dim words As String() = num.Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                    If (words.Length > 1 AndAlso Not IsNothing(words(1)) AndAlso Not words(1) = "") AndAlso CInt(words(1)) = 0 Then
                        num = String.Format("{0:#,##0}", CDbl(num)) + NumberFormatInfo.CurrentInfo.NumberDecimalSeparator + words(1)
                    Else
                        num = String.Format("{0:#,##0}", CDbl(num))
                    End If
                Else
                    Try
                        If language = "fr-FR" Then
                            Dim C As CultureInfo = New CultureInfo("fr-FR")
                            Dim separator As String = NumberFormatInfo.CurrentInfo.NumberDecimalSeparator

                            ' For French, whichever of "." or "," appears in the text is treated
                            ' as the decimal mark, so "1500,25" keeps its fraction after the
                            ' grouped whole part. A trailing mark with no digits is dropped.
                            If num.Contains(".") Then
                                separator = "."
                            ElseIf num.Contains(",") Then
                                separator = ","
                            End If
                            Dim words As String() = num.Split(separator)
                            If (words.Length > 1 AndAlso Not IsNothing(words(1)) AndAlso Not words(1) = "") AndAlso CInt(words(1)) <> 0 Then
                                num = String.Format("{0:#,##0}", CDbl(words(0))) + separator + words(1)
                            ElseIf (words.Length > 1 AndAlso Not IsNothing(words(1)) AndAlso words(1) = "") Then
                                num = String.Format("{0:#,##0}", CDbl(words(0)))
                            Else
                                num = String.Format("{0:#,##0}", CDbl(num))
                            End If
                        Else
                            ' Other languages format the whole value with the fraction pattern
                            ' held in sDigit. Parse failures are swallowed, and the text is then
                            ' written back unchanged.
                            num = String.Format("{0:#,##0." & sDigit & "}", CDbl(num))
                        End If
                    Catch ex As Exception

                    End Try
                End If

            End If

            txtTotalAmount.Text = num
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    Private Sub txtTotalAmount_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtTotalAmount.KeyPress
        NumericTextWithNumberDecimalSeparator(sender, e)
    End Sub


    Private Sub cmbBankName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBankName.SelectedIndexChanged
        Try
            ' Negative or missing selections are ignored. Otherwise the bank's next cheque number
            ' for this notebook goes into txtChequeNo, whose TextChanged rebuilds the grid.
            If cmbBankName.SelectedValue < 0 Or IsNothing(cmbBankName.SelectedValue) Then
                Exit Sub
            End If

            txtChequeNo.Text = objMain.GetNextReceivableChequeNo(CInt(cmbBankName.SelectedValue), iNotebook)
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub


    ''' <summary>
    ''' Both the button and a double-click edit the first selected row in frmEditForm. On OK the
    ''' amount text and the picker's date are written into the bound row, and any later FillGrid
    ''' call discards these edits.
    ''' </summary>
    Private Sub btnUpdateRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateRow.Click, DGVCheuqe.CellDoubleClick
        Try
            If DGVCheuqe.SelectedRows.Count > 0 Then
                Dim row As DataGridViewRow = DGVCheuqe.SelectedRows(0)
                Using editform As New frmEditForm(row)
                    If editform.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                        row.Cells("amount").Value = editform.txtAmount.Text
                        row.Cells("Chq_date").Value = editform.DateTimePicker1.Value
                    End If
                End Using
            Else
                MessageBox.Show("Please select a row to edit.")
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    Private Sub btnClientName_Click(sender As Object, e As EventArgs) Handles btnClientName.Click
        Search3()
    End Sub

    ''' <summary>
    ''' A non-empty name left in sSearchvla after the client search becomes the client name; an
    ''' empty one changes nothing.
    ''' </summary>
    Private Sub Search3()

        Using frm As New frmClientsSearch
            Dim sSearchvla As String = ""
            Dim id As Double = frm.StartForm(sSearchvla)
            If Not String.IsNullOrEmpty(sSearchvla) Then
                txtClientName.Text = sSearchvla
            End If
        End Using

    End Sub
End Class
