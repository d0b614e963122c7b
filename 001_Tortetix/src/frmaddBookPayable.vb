Public Class frmaddBookPayable
    Inherits Form
    Public bnew As Boolean
    Public bReceivable As Boolean
    Public id As Integer
    Public bookname As String
    Public Function startForm() As Boolean
        Return False
    End Function
End Class
