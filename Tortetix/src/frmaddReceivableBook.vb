''' <summary>
''' frmaddBook for the receipt-voucher books, under its own title.
''' </summary>
Public Class frmaddReceivableBook
    Inherits frmaddBook

    Public Sub New()
        Call New System.ComponentModel.ComponentResourceManager(GetType(frmaddReceivableBook)).ApplyResources(Me, "$this")
    End Sub

    Protected Overrides Sub SaveBook(ByVal name As String)
        If bnew Then
            objMain.AddBookVoucherReceivableBook(name)
        Else
            objMain.UpdateVoucherReceivableBookBook(name, id)
        End If
    End Sub
End Class
