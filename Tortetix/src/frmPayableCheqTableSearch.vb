''' <summary>
''' Collects search filters for payable cheques and opens the matching list, with one total row per
''' currency, in a tab of frmM. Load binds the bank list with a leading blank row of id -1, fills
''' the status list behind a leading blank item, and sets the date range from GetFirstPayableDate to
''' GetLastPayableDate. OK turns both dates into yyyyMMdd integers and runs GetPayableChequesbyValue
''' and GetPayableChequesbyValueSum with the same filters. It then removes an earlier tab of the
''' same title and docks a new frmPayableCheqTable, kept in the shared _frmPayableCheqTable, holding
''' the rows and their totals.
''' </summary>
Public Class frmPayableCheqTableSearch

    Sub New()
        ' The culture is set before InitializeComponent so that ApplyResources loads the localized
        ' texts and layout for that language.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            Dim Ssql As String = ""
            ' yyyyMMdd gives an eight-digit integer whose numeric order is the date order, so the
            ' query can compare dates as plain numbers. The time of day is dropped.
            Dim d1 As Integer = CInt(DTPStart.Value.ToString("yyyyMMdd"))
            Dim d2 As Integer = CInt(DTPEnd.Value.ToString("yyyyMMdd"))
            ' Row 0 of the status list is blank and means any status; the query subtracts one
            ' from the index to get the stored ChqStatus.
            Dim dt As DataTable = objMain.GetPayableChequesbyValue(CInt(cmbBank.SelectedValue), txtClientName.Text.Trim, d1, d2,
                                                                  txtDesc.Text.Trim, Ssql, cmbChequeStatus.SelectedIndex)
            ' With no match, the message is shown and the search form stays open with its filters.
            ' An earlier result tab is left in place.
            If dt.Rows.Count = 0 Then
                Using frm As New frmMessage
                    frm.cBackColor = Color.Transparent
                    frm.lblMessage.Text = "  " & "لا يوجد نتائج للعرض"
                    Call frm.ShowDialog()
                End Using
                Exit Sub
            End If

            ' Only the first tab with this title is removed. The loop must stop there because
            ' RemoveAt shifts the later indexes.
            For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
                If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("PayableCheqTable") Then
                    frmM.TabControl1.TabPages.RemoveAt(i)
                    Exit For
                End If
            Next

            _frmPayableCheqTable = New frmPayableCheqTable
            payReport = False
            _frmPayableCheqTable.sSql = Ssql
            Dim sSqlSum As String = ""
            Dim dtTotal As DataTable = objMain.GetPayableChequesbyValueSum(CInt(cmbBank.SelectedValue), txtClientName.Text.Trim, d1, d2,
                                                                          txtDesc.Text.Trim, sSqlSum, cmbChequeStatus.SelectedIndex)
            ' Every filter has been read by now and nothing below touches this form's controls, so
            ' closing here does not affect how the tab is built.
            Me.Close()
            ' A blank separator row, then one total row per currency under the client and amount
            ' columns.
            dt.Rows.Add(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            ' Each total row puts the currency's sum from column 0 under the amount, with a label
            ' naming the currency from column 1. For example, two currencies add the blank row
            ' plus two totals. These rows live only in the DataTable handed to the form.
            For Each aRow As DataRow In dtTotal.Rows
                dt.Rows.Add(Nothing, Nothing, Nothing, "المجموع " + objMain.GetCurrencyDesc(aRow.Item(1)), aRow.Item(0), Nothing, Nothing)
            Next
            _frmPayableCheqTable.dt = dt
            ' A form must stop being top-level before it can be added to a tab page's controls;
            ' WinForms throws otherwise.
            _frmPayableCheqTable.TopLevel = False

            frmM.TabControl1.Show()
            frmM.TabControl1.TabPages.Add(ResCheque.GetString("PayableCheqTable"))
            frmM.TabControl1.TabPages.Item(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("PayableCheqTable")
            frmM.TabControl1.TabPages.Item(frmM.TabControl1.TabPages.Count - 1).Controls.Add(_frmPayableCheqTable)
            _frmPayableCheqTable.Dock = DockStyle.Fill
            _frmPayableCheqTable.Show()
            ' The new tab is the last one, so selecting Count - 1 brings the result to the front.
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + Environment.NewLine + Environment.NewLine + ex.Message + ex.StackTrace + Environment.NewLine + "------------------------------" + Environment.NewLine + Environment.NewLine)
        End Try
    End Sub

    Private Sub frmPayableCheqTableSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The display column follows the UI language, with French for any language other than
            ' ar-JO and en-GB.
            cmbBank.ValueMember = "id"
            If language = "ar-JO" Then
                cmbBank.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbBank.DisplayMember = "en_name"
            Else
                cmbBank.DisplayMember = "fr_name"
            End If
            Dim dtBank As DataTable = objTools.Getbankcatch(CountryValue, "")
            ' A blank row with id -1 comes first, so the default selection means all banks.
            Dim dr As DataRow = dtBank.NewRow
            dr("id") = "-1"
            dr("ar_name") = ""
            dr("en_name") = ""
            dr("fr_name") = ""
            dtBank.Rows.InsertAt(dr, 0)
            cmbBank.DataSource = dtBank

            cmbChequeStatus.Items.Clear()
            cmbChequeStatus.Items.Add("")
            ' Item k + 1 shows the k-th row of GetPayableChqStatusList, so that list's order is
            ' what links each text to its stored status.
            Dim dtStatus As DataTable = objMain.GetPayableChqStatusList
            For i = 0 To dtStatus.Rows.Count - 1
                cmbChequeStatus.Items.Add(dtStatus.Rows(i)(0))
            Next
            cmbChequeStatus.SelectedIndex = 0

            DTPEnd.Value = objMain.GetLastPayableDate()
            DTPStart.Value = objMain.GetFirstPayableDate()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + Environment.NewLine + Environment.NewLine + ex.Message + ex.StackTrace + Environment.NewLine + "------------------------------" + Environment.NewLine + Environment.NewLine)
        End Try
    End Sub

    ''' <summary>
    ''' An empty result from the client search leaves the typed name unchanged.
    ''' </summary>
    Private Sub btnClientName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientName.Click
        Using frm As New frmClientsSearch
            Dim des As String = ""
            frm.StartForm(des)
            If Not String.IsNullOrEmpty(des) Then
                txtClientName.Text = des
            End If
        End Using
    End Sub
End Class
