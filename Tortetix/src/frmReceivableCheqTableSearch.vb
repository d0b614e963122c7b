''' <summary>
''' Search form for receivable cheques: on load it fills the bank and currency lists, each with a
''' blank first entry, and presets both date ranges from stored cheque data. The lookup buttons open
''' search dialogs that write their picks into the filter text boxes. OK sends every filter to
''' objMain, appends a spacer row and one total row per currency row returned, and shows the results
''' in a frmReceivableCheqTable hosted in a new tab of frmM.TabControl1. Any tab with the same
''' caption is removed first.
''' </summary>
Public Class frmReceivableCheqTableSearch

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Dim dt, dt_scan, dataTbl As New DataTable
            Dim Ssql As String
            Dim d1, d2 As Integer
            d1 = 0 : d2 = 0

            ' Dates become yyyyMMdd integers (year*10000 + month*100 + day), so integer order
            ' matches calendar order for the range filters.
            d1 = CInt(DTPIssuedDateStart.Value.ToString("yyyyMMdd"))
            d2 = CInt(DTPIssuedDateEnd.Value.ToString("yyyyMMdd"))
            Dim CostCenter As Integer = 0
            ' Zero means no cost center; a non-empty box reads the id that btnCostCenter_Click
            ' stored in the box's Tag.
            If Not String.IsNullOrEmpty(txtCostCenter.Text) Then
                CostCenter = CInt(txtCostCenter.Tag)
            End If
            dt = objMain.GetReceivableChequesbyValue(CInt(cmbBank.SelectedValue), txtPayee.Text.Trim,
                                                     CInt(DTPStart.Value.ToString("yyyyMMdd")),
                                                     CInt(DTPEnd.Value.ToString("yyyyMMdd")),
                                                     txtDesc.Text.Trim, Ssql, d1, d2,
                                                     txtNotebookNo.Text.Trim, cmbChequeStatus.SelectedIndex, txtsignaturename.Text.Trim, CostCenter, CInt(cmbcurrency.SelectedValue), txtAmount.Text.Trim, txtClientName.Text.Trim)


            ' An empty result only shows the message and returns, so no existing tab is removed
            ' and no table form is created.
            If dt.Rows.Count = 0 Then
                Using frm As New frmMessage
                    frm.cBackColor = Color.Transparent
                    frm.lblMessage.Text = "  " & "لا يوجد نتائج للعرض"
                    Call frm.ShowDialog()
                End Using
                Exit Sub
            End If


            ' The loop stops after the first match because RemoveAt shifts every later page down
            ' one index.
            For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
                If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("PayableCheqTable") Then
                    frmM.TabControl1.TabPages.RemoveAt(i)
                    Exit For

                End If
            Next


            _frmReceivableCheqTable = New frmReceivableCheqTable
            payReport = False
            _frmReceivableCheqTable.sSql = Ssql
            Dim dtTotal = New DataTable
            dtTotal = objMain.GetReceivableChequesbyValueSum(CInt(cmbBank.SelectedValue), txtPayee.Text.Trim,
                                                    CInt(DTPStart.Value.ToString("yyyyMMdd")),
                                                    CInt(DTPEnd.Value.ToString("yyyyMMdd")),
                                                    txtDesc.Text.Trim, d1, d2, txtNotebookNo.Text.Trim, cmbChequeStatus.SelectedIndex, txtsignaturename.Text.Trim, CostCenter, CInt(cmbcurrency.SelectedValue), txtAmount.Text.Trim, txtClientName.Text.Trim)
            ' Close does not end this handler, so the remaining steps still run and build the
            ' results tab.
            Me.Close()
            Me.Hide()
            ' One blank spacer row goes between the cheque rows and the totals.
            dt.Rows.Add(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            For Each aRow As DataRow In dtTotal.Rows
                ' Each totals row has the sum in column 0 and a currency key in column 1; the
                ' caption goes into the fourth column and the sum into the fifth.
                dt.Rows.Add(Nothing, Nothing, Nothing, "المجموع " + objMain.GetCurrencyDesc(aRow.Item(1)), aRow.Item(0), Nothing, Nothing)

            Next


            _frmReceivableCheqTable.dt = dt

            ' A form must have TopLevel False before WinForms accepts it as a child control of a
            ' tab page.
            _frmReceivableCheqTable.TopLevel = False

            frmM.TabControl1.Show()

            If frmM.TabControl1.TabPages.Count = 0 Then
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("PayableCheqTable"))
                frmM.TabControl1.TabPages.Item(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("PayableCheqTable")
                frmM.TabControl1.TabPages.Item(frmM.TabControl1.TabPages.Count - 1).Controls.Add(_frmReceivableCheqTable)
            Else
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("PayableCheqTable"))
                frmM.TabControl1.TabPages.Item(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("PayableCheqTable")
                frmM.TabControl1.TabPages.Item(frmM.TabControl1.TabPages.Count - 1).Controls.Add(_frmReceivableCheqTable)
            End If
            _frmReceivableCheqTable.Dock = DockStyle.Fill
            _frmReceivableCheqTable.Show()
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1

        Catch ex As Exception
            ' Failures are logged after the failure notice.
            WriteToLog(Date.Now.ToString + Environment.NewLine + Environment.NewLine + ex.Message + ex.StackTrace + Environment.NewLine + "------------------------------" + Environment.NewLine + Environment.NewLine)
        End Try
    End Sub

    ''' <summary>
    ''' The caller sets this before the form loads, and the load handler copies it into the
    ''' client-name box.
    ''' </summary>
    Public ClientName As String

    Private Sub frmSpecificTaxDeclSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            txtClientName.Text = ClientName
            ' The list shows names in the current language's column; any language other than the
            ' two checked falls back to the French column.
            cmbBank.ValueMember = "id"
            If language = "ar-JO" Then
                cmbBank.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbBank.DisplayMember = "en_name"

            Else
                cmbBank.DisplayMember = "fr_name"

            End If

            Dim OwnerTypeTbl As New DataTable
            OwnerTypeTbl = objTools.GetBank(CountryValue, "")
            Dim dr As DataRow = OwnerTypeTbl.NewRow

            ' The blank row with id -1 goes first, and selecting index 0 leaves the bank filter
            ' empty, so CInt(cmbBank.SelectedValue) yields -1.
            dr("id") = "-1"


            dr("ar_name") = ""
            dr("en_name") = ""
            dr("fr_name") = ""


            OwnerTypeTbl.Rows.InsertAt(dr, 0)
            cmbBank.DataSource = OwnerTypeTbl
            If cmbBank.Items.Count > 0 Then
                cmbBank.SelectedIndex = 0
            End If
            ' Currency gets the same blank -1 first entry, but this method sets no selected index.
            FillCurrencyRec()

            ' Both date ranges start out covering the due and issue dates stored for receivables.
            DTPEnd.Value = objMain.GetReceivableLastDate()
            DTPStart.Value = objMain.GetReceivableFirstDate()
            DTPIssuedDateEnd.Value = objMain.GetReceivableLastIssueDate()
            DTPIssuedDateStart.Value = objMain.GetReceivableFirstIssueDate()
            txtPayee.SelectAll()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + Environment.NewLine + Environment.NewLine + ex.Message + ex.StackTrace + Environment.NewLine + "------------------------------" + Environment.NewLine + Environment.NewLine)
        End Try
    End Sub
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

            Dim OwnerTypeTbl As New DataTable
            OwnerTypeTbl = objTools.GetcurrencyRec
            Dim dr As DataRow = OwnerTypeTbl.NewRow

            dr("id") = "-1"


            dr("ar_name") = ""
            dr("en_name") = ""
            dr("fr_name") = ""


            OwnerTypeTbl.Rows.InsertAt(dr, 0)
            cmbcurrency.DataSource = OwnerTypeTbl
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + Environment.NewLine + Environment.NewLine + ex.Message + ex.StackTrace + Environment.NewLine + "------------------------------" + Environment.NewLine + Environment.NewLine)

        End Try

    End Sub

    Private Sub btnBeneficiaryName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBeneficiaryName.Click
        Search2()
    End Sub
    Private Sub Search2()
        Using frm As New frmPayessSearch
            Dim des As String = ""
            ' Only the returned description is used; if it stays empty the payee box keeps its
            ' text.
            Dim ID As Double = frm.StartForm(des)
            If Not String.IsNullOrEmpty(des) Then
                txtPayee.Text = des
            End If
        End Using
    End Sub


    Private Sub btnBookNo_Click(sender As System.Object, e As System.EventArgs) Handles btnBookNo.Click
        Try
            Using Frm = New frmBookPayable()
                Frm.bReceivable = True
                Dim StartNo As Integer = Frm.startForm()
                ' A non-negative number fills the notebook box, and a negative one clears it.
                If StartNo >= 0 Then
                    txtNotebookNo.Text = StartNo
                Else
                    txtNotebookNo.Text = ""
                End If
            End Using
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnCostCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCostCenter.Click
        Try
            Using frm As New frmCostCenterSearch
                Dim des As String = ""
                Dim ID As Double = frm.StartForm(des)
                If Not String.IsNullOrEmpty(des) Then
                    ' The text and the Tag are set together because btnOK_Click reads the
                    ' cost-center id from the Tag whenever the text is non-empty.
                    txtCostCenter.Text = des
                    txtCostCenter.Tag = ID
                End If
            End Using
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + Environment.NewLine + Environment.NewLine + ex.Message + ex.StackTrace + Environment.NewLine + "------------------------------" + Environment.NewLine + Environment.NewLine)

        End Try
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        ' Keystrokes go to the shared NumericTextWithDot handler, and the amount text is still
        ' passed to the query as a string.
        NumericTextWithDot(sender, e)
    End Sub


    Private Sub btnClientName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientName.Click
        SearchClient()
    End Sub
    Private Sub SearchClient()
        Using frm As New frmClientsSearch
            Dim des As String = ""
            ' As with the payee search, the id is discarded, and an empty description leaves the
            ' client box unchanged.
            Dim ID As Double = frm.StartForm(des)
            If Not String.IsNullOrEmpty(des) Then
                txtClientName.Text = des
            End If
        End Using
    End Sub
End Class
