''' <summary>
''' Print settings of receipt vouchers (one ReceiptVoucherSettings row), read by
''' frmPrinterVoucher with bReceivable: title, bottom line, company line and its font, header and
''' footer margins in mm.
''' </summary>
Public Class frmReceiptSetting

    Public Sub New()
        ' Both culture settings are applied before InitializeComponent, so the controls are built
        ' with the chosen language's resources and formats.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub frmReceiptSetting_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Only the first row is read. With no row, the controls keep their designer defaults,
            ' and a failing conversion stops the remaining assignments and is logged.
            Dim dt As DataTable = objMain.GetReceiptVoucherSettings
            If dt.Rows.Count > 0 Then
                txtVocherName.Text = dt.Rows(0)("VocherName")
                ' A stored 1 checks the box, and any other value leaves it unchecked.
                CkBLine.Checked = dt.Rows(0)("CkBLine") = 1
                txtCompanyInfo.Text = dt.Rows(0)("CompanyInfo")
                txtCompanyInfo.Font = DirectCast(ConvertFont.ConvertFromInvariantString(dt.Rows(0)("CompanyInfoFont")), Font)
                ' Assigning a value outside the control's Minimum to Maximum range throws, which
                ' skips the footer margin.
                nudHeaderMargin.Value = dt.Rows(0)("HeaderMargin")
                nudFooterMargin.Value = dt.Rows(0)("FooterMargin")
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFont.Click
        Dim newFont As New FontDialog
        ' Seeding the dialog with the current font means a Cancel leaves the font unchanged.
        newFont.Font = txtCompanyInfo.Font
        If newFont.ShowDialog() = DialogResult.OK Then
            txtCompanyInfo.Font = newFont.Font
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' The font is kept as an invariant string so that Load can parse it back under any
            ' culture.
            Dim sFont As String = ConvertFont.ConvertToInvariantString(txtCompanyInfo.Font)
            ' An insert happens only when no row exists and an update otherwise, so a single
            ' settings row is kept.
            If objMain.GetReceiptVoucherSettings.Rows.Count = 0 Then
                ' CInt rounds half to even, so a margin of 2.5 is saved as 2.
                objMain.AddReceiptVoucherSettings(txtVocherName.Text.Trim, IIf(CkBLine.Checked, 1, 0), txtCompanyInfo.Text.Trim, sFont, CInt(nudHeaderMargin.Value), CInt(nudFooterMargin.Value))
            Else
                objMain.UpdateReceiptVoucherSettings(txtVocherName.Text.Trim, IIf(CkBLine.Checked, 1, 0), txtCompanyInfo.Text.Trim, sFont, CInt(nudHeaderMargin.Value), CInt(nudFooterMargin.Value))
            End If
            Using frmmsg As New frmMessage
                frmmsg.cBackColor = Color.Transparent
                frmmsg.lblMessage.Text = "تمت العملية بنجاح "
                frmmsg.ShowDialog()
            End Using
            ' The form closes only after a successful save, and on an exception it stays open.
            Me.Close()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
