''' <summary>
''' Asks for the main bank and the period, then opens the monthly analysis in a tab of frmM: the
''' receivable form, or the old payable one when bOldFormReceipt. The analysis shows six months
''' from sDate; eDate bounds the list of clients.
''' </summary>
Public Class frmMonthlyCustomerAnalysisSearch

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub frmMonthlyCustomerAnalysisSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FillMainBanks(cmbBank)
            dtpFrom.Value = New Date(Now.Year, Now.Month, 1)
            dtpTo.Value = dtpFrom.Value.AddMonths(5)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            Dim f As Object
            If bOldFormReceipt Then
                f = New frmMonthlyCustomerAnalysis
            Else
                f = New frmMonthlyCustomerAnalysisReceivable
            End If
            f.iBank = CInt(cmbBank.SelectedValue)
            f.sDate = dtpFrom.Value.Date
            f.eDate = dtpTo.Value.Date
            ShowAnalysisTab(f, ResCheque.GetString("MonthlyCustomerAnalysis"))
            Me.Close()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' The main banks (bankcatch) of the country; the analyses take their branches by mainbank.
    ''' </summary>
    Friend Shared Sub FillMainBanks(ByVal cmb As ComboBox)
        cmb.ValueMember = "id"
        If language = "ar-JO" Then
            cmb.DisplayMember = "ar_name"
        ElseIf language = "en-GB" Then
            cmb.DisplayMember = "en_name"
        Else
            cmb.DisplayMember = "fr_name"
        End If
        cmb.DataSource = objTools.Getbankcatch(CountryValue, "")
    End Sub

    ''' <summary>
    ''' Adds a tab to frmM holding the analysis form, as frmMain opens its tab forms.
    ''' </summary>
    Friend Shared Sub ShowAnalysisTab(ByVal f As Form, ByVal sTitle As String)
        f.TopLevel = False
        frmM.TabControl1.Show()
        frmM.TabControl1.TabPages.Add(sTitle)
        frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(f)
        f.Dock = DockStyle.Fill
        f.Show()
        frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
