Public Class frmPayCheqDeletedTable
    Inherits Form
    Public dt As DataTable
End Class
