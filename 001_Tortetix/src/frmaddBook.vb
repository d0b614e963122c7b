Public Class frmaddBook
    Inherits Form
    Public bnew As Boolean
    Public VoucherPayment As Boolean
    Public ReceiptPayment As Boolean
    Public id As Integer
    Public bookname As String
    Public Function startForm() As Boolean
        Return False
    End Function
End Class
