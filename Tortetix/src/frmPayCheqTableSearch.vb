' A search dialog gathers cheque filters (bank, payee, two date ranges, description, notebook,
' status, signature, cost center, currency and amount). On OK it passes them to
' objMain.GetChequesbyValue. When rows come back, it appends per-currency totals from
' GetChequesbyValueSum. It then hands the table and sSql to a new frmPayCheqTable, which is hosted
' as the last tab of frmM.TabControl1. The Load handler fills the bank and currency combos, each
' with a leading blank row, and seeds the date pickers. Picker buttons fill the payee, notebook
' and cost-center boxes.
Imports System
Imports System.Text
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SQLite

Public Class frmPayCheqTableSearch
    ''' <summary>
    ''' Set by the caller before the form loads. Load copies it into txtPayee and selects the text,
    ''' so typing replaces it.
    ''' </summary>
    Public BeneficiaryName As String
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Dim dt, dtTemp As New DataTable
            Dim dtCheck As New DataTable
            Dim sSql As String
            Dim fromdate As Integer = 0
            Dim todate As Integer = 0
            ' Formatting with yyyyMMdd gives an eight-digit string that is implicitly converted to
            ' Integer. Later dates therefore give larger numbers, so the range can be compared
            ' numerically.
            fromdate = Me.DTPIssuedDateStart.Value.ToString("yyyyMMdd")
            todate = Me.DTPIssuedDateEnd.Value.ToString("yyyyMMdd")
            ' Stays 0 while the cost-center box is empty. Otherwise the id is read from Tag, which
            ' btnCostCenter sets together with the text.
            Dim CostCenterId As Integer = 0
            If Not String.IsNullOrEmpty(txtCostCenter.Text) Then
                CostCenterId = CInt(txtCostCenter.Tag)
            End If
            ' Choosing the blank first row of the bank or currency combo sends -1 as its id. The
            ' cheque status is sent as the combo's index, not a bound value.
            dt = objMain.GetChequesbyValue(CInt(cmbBank.SelectedValue), Me.txtPayee.Text.Trim, CInt(DTPStart.Value.ToString("yyyyMMdd")), CInt(DTPEnd.Value.ToString("yyyyMMdd")), _
                                           Me.txtDesc.Text.Trim, sSql, fromdate, todate, txtNotebookNo.Text.Trim, Me.cmbChequeStatus.SelectedIndex, txtsignaturename.Text.Trim, CostCenterId, CInt(Me.cmbcurrency.SelectedValue), txtAmount.Text.Trim)
            ' With no rows, only the message is shown and the dialog stays open, so the filters
            ' can be changed and OK pressed again.
            If dt.Rows.Count = 0 Then
                Using fMsg As New frmMessage
                    fMsg.cBackColor = Color.Transparent
                    fMsg.lblMessage.Text = "  لا يوجد نتائج للعرض"
                    fMsg.ShowDialog()
                End Using
            Else
                ' Removes the first tab whose title matches the results title, so only one results
                ' tab is open. Exit For is needed because RemoveAt shifts the later indexes and
                ' lowers the count.
                For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
                    If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("PayCheqTable") Then
                        frmM.TabControl1.TabPages.RemoveAt(i)
                        Exit For
                    End If
                Next

                _frmPayCheqTable = New frmPayCheqTable()
                payReport = False
                _frmPayCheqTable.sSql = sSql

                Dim dtSum As New DataTable
                ' Uses the same filters as the main query. Each returned row holds the sum in
                ' column 0 and the currency id in column 1.
                dtSum = objMain.GetChequesbyValueSum(CInt(cmbBank.SelectedValue), Me.txtPayee.Text.Trim, CInt(DTPStart.Value.ToString("yyyyMMdd")), CInt(DTPEnd.Value.ToString("yyyyMMdd")), _
                                           Me.txtDesc.Text.Trim, fromdate, todate, txtNotebookNo.Text.Trim, Me.cmbChequeStatus.SelectedIndex, txtsignaturename.Text.Trim, CostCenterId, CInt(Me.cmbcurrency.SelectedValue), txtAmount.Text.Trim)
                Me.Close()
                Me.Hide()


                ' Appends a blank separator row, then one total row per currency. The label goes
                ' in column 3 and the sum in column 4. For example, results in two currencies add
                ' three rows under the cheques.
                dt.Rows.Add(New Object() {Nothing, Nothing, Nothing, Nothing, Nothing, Nothing})
                For Each drSum As DataRow In dtSum.Rows
                    dt.Rows.Add(New Object() {Nothing, Nothing, Nothing, "المجموع " & objMain.GetCurrencyDesc(CInt(drSum(1))), drSum(0), Nothing, Nothing})
                Next

                _frmPayCheqTable.dt = dt
                ' A form must stop being top-level before it can be added to a tab's Controls.
                ' WinForms rejects adding a top-level control as a child.
                _frmPayCheqTable.TopLevel = 0
                frmM.TabControl1.Show()
                ' Both branches do the same thing: add a titled tab at the end and place the table
                ' form inside it.
                If frmM.TabControl1.TabPages.Count = 0 Then
                    frmM.TabControl1.TabPages.Add(ResCheque.GetString("PayCheqTable"))
                    frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("PayCheqTable")
                    frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(_frmPayCheqTable)
                Else

                    frmM.TabControl1.TabPages.Add(ResCheque.GetString("PayCheqTable"))
                    frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("PayCheqTable")
                    frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(_frmPayCheqTable)
                End If

                _frmPayCheqTable.Dock = DockStyle.Fill
                _frmPayCheqTable.Show()
                ' Brings the newly appended results tab to the front.
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            End If
        Catch ex As Exception
            ' Failures are logged after the failure notice.
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub


    Private Sub frmSpecificTaxDeclSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            txtPayee.Text = BeneficiaryName
            cmbBank.ValueMember = "id"
            ' Any language other than ar-JO or en-GB falls back to the French name column.
            If language = "ar-JO" Then
                cmbBank.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbBank.DisplayMember = "en_name"
            Else
                cmbBank.DisplayMember = "fr_name"
            End If
            Dim Dt As New DataTable
            Dt = objTools.GetBank(CountryValue, "")
            Dim rowdef As DataRow
            rowdef = Dt.NewRow
            ' Inserted at index 0 and selected below, so the default is the empty entry with id
            ' -1, which btnOK sends as the bank value.
            rowdef.Item("id") = "-1"
            rowdef.Item("ar_name") = ""
            rowdef.Item("en_name") = ""
            rowdef.Item("fr_name") = ""
            Dt.Rows.InsertAt(rowdef, 0)
            cmbBank.DataSource = Dt
            If cmbBank.Items.Count > 0 Then
                cmbBank.SelectedIndex = 0
            End If
            FillCurrencyRec()
            ' Date pickers start at the bounds returned by objMain, so the default filter spans
            ' that whole range.
            DTPEnd.Value = objMain.GetLastDate()
            DTPStart.Value = objMain.GetFirstDate

            DTPIssuedDateEnd.Value = objMain.GetLastIssueDate()
            DTPIssuedDateStart.Value = objMain.GetFirstIssueDate
            Me.txtPayee.SelectAll()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Binds the currency combo in the same way as the bank combo: the display column depends on
    ''' the language, and there is a leading blank row with id -1.
    ''' </summary>
    Private Sub FillCurrencyRec()
        Try
            cmbcurrency.ValueMember = "id"

            If language = "ar-JO" Then
                cmbcurrency.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbcurrency.DisplayMember = "en_name"
            Else
                cmbcurrency.DisplayMember = "fr_name"
            End If
            Dim Dt As New DataTable
            Dt = objTools.GetcurrencyRec
            Dim rowdef As DataRow
            rowdef = Dt.NewRow
            rowdef.Item("id") = "-1"
            rowdef.Item("ar_name") = ""
            rowdef.Item("en_name") = ""
            rowdef.Item("fr_name") = ""
            Dt.Rows.InsertAt(rowdef, 0)
            cmbcurrency.DataSource = Dt
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Adds five string columns to the given table. A duplicate column name makes Columns.Add
    ''' throw, and the exception is rethrown to the caller.
    ''' </summary>
    Private Sub BuildDTColumn(ByRef DT As DataTable)
        Try
            DT.Columns.Add("ID", GetType(String))
            DT.Columns.Add("TaxNo", GetType(String))
            DT.Columns.Add("TaxpayerName", GetType(String))
            DT.Columns.Add("mainbalance", GetType(String))
            DT.Columns.Add("SubmissionDate", GetType(String))
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub btnBeneficiaryName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBeneficiaryName.Click
        Search2()
    End Sub
    ''' <summary>
    ''' The payee box is overwritten only when the picker leaves sText non-empty, so closing the
    ''' picker without a choice keeps the current text.
    ''' </summary>
    Private Sub Search2()
        Using fSearch As New frmPayessSearch
            Dim sText As String = ""
            Dim payerId As Double
            payerId = fSearch.StartForm(sText)
            If Not String.IsNullOrEmpty(sText) Then
                Me.txtPayee.Text = sText
            End If
        End Using

    End Sub
    Private Sub btnBookNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBookNo.Click
        Try
            Using fBook As New frmBook
                Dim Id As Integer = fBook.startForm
                ' A negative id from the book picker clears the notebook filter instead of writing
                ' the number.
                If Id >= 0 Then
                    txtNotebookNo.Text = Id
                Else
                    txtNotebookNo.Text = ""
                End If
            End Using
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnCostCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCostCenter.Click
        Try
            Using fSearch As New frmCostCenterSearch
                Dim sText As String = ""
                Dim payerId As Double
                payerId = fSearch.StartForm(sText)
                If Not String.IsNullOrEmpty(sText) Then
                    Me.txtCostCenter.Text = sText
                    ' The picker's id is stored in Tag next to the shown name. btnOK later
                    ' converts it with CInt, which rounds the Double.
                    Me.txtCostCenter.Tag = payerId
                End If
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Key filtering for the amount box is handled by the shared NumericTextWithDot routine.
    ''' </summary>
    Private Sub txtAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        NumericTextWithDot(sender, e)
    End Sub
End Class
