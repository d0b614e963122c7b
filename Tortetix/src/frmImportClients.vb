''' <summary>
''' frmImportPayees for client names (column A). The number column stays hidden: FrmClient reads
''' only "Name".
''' </summary>
Public Class frmImportClients
End Class
