''' <summary>
''' Asks for the main bank and the first day, then opens the weekly analysis (seven days from
''' sDate) in a tab of frmM: the receivable form, or the old payable one when bOldFormReceipt.
''' </summary>
Public Class frmWeeklyCustomerAnalysisSearch

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub frmWeeklyCustomerAnalysisSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            frmMonthlyCustomerAnalysisSearch.FillMainBanks(cmbBank)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            Dim f As Object
            If bOldFormReceipt Then
                f = New frmWeeklyCustomerAnalysis
            Else
                f = New frmWeeklyCustomerAnalysisReceivable
            End If
            f.iBank = CInt(cmbBank.SelectedValue)
            f.sDate = dtpFrom.Value.Date
            f.eDate = dtpFrom.Value.Date.AddDays(6)
            frmMonthlyCustomerAnalysisSearch.ShowAnalysisTab(f, ResCheque.GetString("WeeklyCustomerAnalysis"))
            Me.Close()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
