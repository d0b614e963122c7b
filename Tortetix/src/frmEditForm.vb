''' <summary>
''' Edits one instalment row of the multi-cheque grids: its amount and due date. The caller reads
''' txtAmount and DateTimePicker1 back after OK.
''' </summary>
Public Class frmEditForm

    Public Sub New(ByVal row As DataGridViewRow)
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
        txtAmount.Text = row.Cells("amount").Value.ToString
        ' Rows without a date hold "", which keeps today's date in the picker.
        If IsDate(row.Cells("Chq_date").Value) Then
            DateTimePicker1.Value = CDate(row.Cells("Chq_date").Value)
        End If
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        NumericTextWithDot(sender, e)
    End Sub
End Class
