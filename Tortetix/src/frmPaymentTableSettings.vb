''' <summary>
''' Which columns the payment cheque table shows, and thousands commas in it. Saved through
''' UpdatePaymentTableSettings and applied to the globals at once.
''' </summary>
Public Class frmPaymentTableSettings
    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Each box is checked only when its stored value is 1, so a value such as 2 reads like 0. With
    ''' no settings row, every box keeps its designer state.
    ''' </summary>
    Private Sub frmPaymentTableSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim dt As DataTable = objMain.GetPaymentSettings
            If dt.Rows.Count > 0 Then
                CkBThousandcommaTable.Checked = CInt(dt.Rows(0)("ThousandcommaTable")) = 1
                CkBShowSignCheqTable.Checked = CInt(dt.Rows(0)("ShowSignCheqTable")) = 1
                CkBShowNameCostCenter.Checked = CInt(dt.Rows(0)("ShowNameCostCenter")) = 1
                CkBShowCodeCostCenter.Checked = CInt(dt.Rows(0)("ShowCodeCostCenter")) = 1
                CkBShowIssuancedate.Checked = CInt(dt.Rows(0)("ShowIssuancedate")) = 1
                CkBShowExecutiondate.Checked = CInt(dt.Rows(0)("ShowExecutiondate")) = 1
                CkBShowCurrency.Checked = CInt(dt.Rows(0)("ShowCurrency")) = 1
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' The globals change before the save, so the open session uses the new choices even if
    ''' UpdatePaymentTableSettings throws. In that case the error is logged and the form stays open.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            bThousandcommaTable = CkBThousandcommaTable.Checked
            bShowSignCheqTable = CkBShowSignCheqTable.Checked
            bShowNameCostCenter = CkBShowNameCostCenter.Checked
            bShowCodeCostCenter = CkBShowCodeCostCenter.Checked
            bShowIssuancedate = CkBShowIssuancedate.Checked
            bShowExecutiondate = CkBShowExecutiondate.Checked
            bShowCurrency = CkBShowCurrency.Checked
            ' Each flag is stored as 1 or 0, the value the load tests for.
            objMain.UpdatePaymentTableSettings(If(bThousandcommaTable, 1, 0), If(bShowSignCheqTable, 1, 0), If(bShowNameCostCenter, 1, 0), If(bShowCodeCostCenter, 1, 0), If(bShowIssuancedate, 1, 0), If(bShowExecutiondate, 1, 0), If(bShowCurrency, 1, 0))
            Me.Close()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
