''' <summary>
''' The received-cheque table's own options. They are saved with UpdateReceivableTableSettings and
''' put straight into the Receivable globals, because the menu does not reload the settings after
''' this dialog.
''' </summary>
Public Class frmReceivableTableSettings
    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only the first row is read, and each column counts as on only when it equals 1, so 0 or any
    ''' other number leaves its box unchecked. With no rows, every box keeps its designer default.
    ''' </summary>
    Private Sub frmReceivableTableSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim dt As DataTable = objMain.GetReceivableSettings()
            If dt.Rows.Count > 0 Then
                ' A null or non-numeric value makes CInt throw. The catch then logs it, and this
                ' box and the ones after it keep their defaults.
                CkBThousandcommaTable.Checked = CInt(dt.Rows(0)("ThousandcommaTable")) = 1
                CkBShowSignCheqTable.Checked = CInt(dt.Rows(0)("ShowSignCheqTable")) = 1
                CkBShowNameCostCenter.Checked = CInt(dt.Rows(0)("ShowNameCostCenter")) = 1
                CkBShowCodeCostCenter.Checked = CInt(dt.Rows(0)("ShowCodeCostCenter")) = 1
                CkBShowIssuancedate.Checked = CInt(dt.Rows(0)("ShowIssuancedate")) = 1
                CkBShowExecutiondate.Checked = CInt(dt.Rows(0)("ShowExecutiondate")) = 1
                CkBShowCurrency.Checked = CInt(dt.Rows(0)("ShowCurrency")) = 1
                CkBShowBeneficiaryName.Checked = CInt(dt.Rows(0)("ShowBeneficiaryName")) = 1
            End If
        Catch ex As Exception
            ' Each log entry is a timestamp, a blank line, the message with its stack trace, and a
            ' dashed separator.
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            ' The globals are assigned before the save call. If the save throws, they already hold
            ' the new choices, but the dialog stays open and the error is only logged.
            bThousandcommaTableReceivable = CkBThousandcommaTable.Checked
            bShowSignCheqTableReceivable = CkBShowSignCheqTable.Checked
            bShowNameCostCenterReceivable = CkBShowNameCostCenter.Checked
            bShowCodeCostCenterReceivable = CkBShowCodeCostCenter.Checked
            bShowIssuancedateReceivable = CkBShowIssuancedate.Checked
            bShowExecutiondateReceivable = CkBShowExecutiondate.Checked
            bShowCurrencyReceivable = CkBShowCurrency.Checked
            bShowBeneficiaryNameReceivable = CkBShowBeneficiaryName.Checked
            ' Each flag goes in as 1 or 0, matching the "= 1" test on load. The eight arguments
            ' must stay in this order to land in the matching columns.
            objMain.UpdateReceivableTableSettings(If(bThousandcommaTableReceivable, 1, 0), If(bShowSignCheqTableReceivable, 1, 0), If(bShowNameCostCenterReceivable, 1, 0), If(bShowCodeCostCenterReceivable, 1, 0),
                                                  If(bShowIssuancedateReceivable, 1, 0), If(bShowExecutiondateReceivable, 1, 0), If(bShowCurrencyReceivable, 1, 0), If(bShowBeneficiaryNameReceivable, 1, 0))
            ' The dialog closes only when the save returns without an exception.
            Me.Close()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
