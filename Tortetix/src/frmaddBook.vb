Public Class frmaddBook
    Public bnew As Boolean
    ''' <summary>
    ''' With neither flag set the book is a cheque book; VoucherPayment is checked first, as in
    ''' frmBook.
    ''' </summary>
    Public VoucherPayment As Boolean
    Public ReceiptPayment As Boolean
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
    ''' Adds a book (bnew) or renames book id; True when it was saved.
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
            SaveBook(txtName.Text.Trim)
            bOk = True
            Me.Close()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the name as a new book (bnew) or as book id's new name, in the table the form is for.
    ''' </summary>
    Protected Overridable Sub SaveBook(ByVal name As String)
        If VoucherPayment Then
            If bnew Then
                objMain.AddVoucherPaymentBook(name)
            Else
                objMain.UpdateVoucherPaymentBook(name, id)
            End If
        ElseIf ReceiptPayment Then
            If bnew Then
                objMain.AddVoucherReceiptBook(name)
            Else
                objMain.UpdateVoucherReceiptBook(name, id)
            End If
        Else
            If bnew Then
                objMain.AddBook(name)
            Else
                objMain.UpdateBook(name, id)
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
