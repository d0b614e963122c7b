''' <summary>
''' Print settings of payment vouchers (one PaymentVoucherSettings row), read by frmPrinterVoucher
''' and by frmPaymentVouchers' print: title, bottom line, company line and its font, header and
''' footer margins in mm, the titles around the payee (AddMr) and the phrase before it.
''' </summary>
Public Class frmPaySetting

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' With no settings row, the controls keep their designer values. The flags are stored as 1 for
    ''' on. A margin outside a NumericUpDown's range throws and is logged, and the fields read after
    ''' it stay unfilled.
    ''' </summary>
    Private Sub frmPaySetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim dt As DataTable = objMain.GetPaymentVoucherSettings
            If dt.Rows.Count > 0 Then
                txtVocherName.Text = dt.Rows(0)("VocherName")
                CkBLine.Checked = dt.Rows(0)("CkBLine") = 1
                txtCompanyInfo.Text = dt.Rows(0)("CompanyInfo")
                ' The font is kept as an invariant-culture string, matching the save below, so it
                ' reads back the same under any UI culture.
                txtCompanyInfo.Font = DirectCast(ConvertFont.ConvertFromInvariantString(dt.Rows(0)("CompanyInfoFont")), Font)
                nudHeaderMargin.Value = dt.Rows(0)("HeaderMargin")
                nudFooterMargin.Value = dt.Rows(0)("FooterMargin")
                CkBAddMr.Checked = dt.Rows(0)("AddMr") = 1
                txtPhrase.Text = dt.Rows(0)("phrase")
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' The dialog starts from the current company-line font, and cancelling leaves that font
    ''' unchanged.
    ''' </summary>
    Private Sub btnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFont.Click
        Dim newFont As New FontDialog
        newFont.Font = txtCompanyInfo.Font
        If newFont.ShowDialog() = DialogResult.OK Then
            txtCompanyInfo.Font = newFont.Font
        End If
    End Sub

    ''' <summary>
    ''' Nothing is written before Save. The form closes only when the writes succeed; otherwise the
    ''' error is logged and the form stays open with the entered values.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' Each check box is saved as 1 or 0, the same values the load compares against.
            Dim sFont As String = ConvertFont.ConvertToInvariantString(txtCompanyInfo.Font)
            ' The insert does not take AddMr and phrase, so the update follows it.
            If objMain.GetPaymentVoucherSettings.Rows.Count = 0 Then
                objMain.AddPaymentVoucherSettings(txtVocherName.Text.Trim, IIf(CkBLine.Checked, 1, 0), txtCompanyInfo.Text.Trim, sFont, CInt(nudHeaderMargin.Value), CInt(nudFooterMargin.Value))
            End If
            objMain.UpdatePaymentVoucherSettings(txtVocherName.Text.Trim, IIf(CkBLine.Checked, 1, 0), txtCompanyInfo.Text.Trim, sFont, CInt(nudHeaderMargin.Value), CInt(nudFooterMargin.Value), IIf(CkBAddMr.Checked, 1, 0), txtPhrase.Text.Trim)
            Using frmmsg As New frmMessage
                frmmsg.cBackColor = Color.Transparent
                frmmsg.lblMessage.Text = "تمت العملية بنجاح "
                frmmsg.ShowDialog()
            End Using
            Me.Close()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
