''' <summary>
''' frmaddBook for the books of received cheques and of the older receipt family, under its own title.
''' </summary>
Public Class frmaddBookPayable
    Inherits frmaddBook
    ''' <summary>
    ''' True for a received-cheque book (Receivablebook); False for the older receipt family's
    ''' books (Payablebook).
    ''' </summary>
    Public bReceivable As Boolean

    Public Sub New()
        Call New System.ComponentModel.ComponentResourceManager(GetType(frmaddBookPayable)).ApplyResources(Me, "$this")
    End Sub

    Protected Overrides Sub SaveBook(ByVal name As String)
        If bReceivable Then
            If bnew Then
                objMain.AddReceivableBook(name)
            Else
                objMain.UpdateReceivableBook(name, id)
            End If
        Else
            If bnew Then
                objMain.AddPayableBook(name)
            Else
                objMain.UpdatePayableBook(name, id)
            End If
        End If
    End Sub
End Class
