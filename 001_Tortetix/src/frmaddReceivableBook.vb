Public Class frmaddReceivableBook
    Public bnew As Boolean
    Public id As Integer
    Public bookname As String
    ''' <summary>
    ''' Set only when Save stored the name, so startForm tells the caller to refresh its grid.
    ''' </summary>
    Private bOk As Boolean = False

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Adds a receipt-voucher book (bnew) or renames book id; True when it was saved.
    ''' </summary>
    Public Function startForm() As Boolean
        If Not bnew Then txtName.Text = bookname
        Me.ShowDialog()
        Return bOk
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If txtName.Text.Trim = "" Then
                MsgBox("يجب ادخال اسم الدفتر")
                txtName.Select()
                Exit Sub
            End If
            If bnew Then
                objMain.AddBookVoucherReceivableBook(txtName.Text.Trim)
            Else
                objMain.UpdateVoucherReceivableBookBook(txtName.Text.Trim, id)
            End If
            bOk = True
            Me.Close()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
