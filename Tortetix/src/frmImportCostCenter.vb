''' <summary>
''' frmImportPayees for cost centres: names (column A) and numbers (column B), the number column
''' named "CostCenterID" as FrmCostCenter reads it.
''' </summary>
Public Class frmImportCostCenter
End Class
