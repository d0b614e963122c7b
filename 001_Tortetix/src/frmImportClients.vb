Public Class frmImportClients
    Inherits Form
    Public Function sStartForm() As DataGridView
        Return Nothing
    End Function
End Class
