<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportCostCenter
    Inherits frmImportPayees

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportCostCenter))
        Me.SuspendLayout()
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        resources.ApplyResources(Me.lblColumns, "lblColumns")
        resources.ApplyResources(Me.colName, "colName")
        resources.ApplyResources(Me.colID, "colID")
        Me.colID.Name = "CostCenterID"
        '
        'frmImportCostCenter
        '
        resources.ApplyResources(Me, "$this")
        Me.Name = "frmImportCostCenter"
        Me.ResumeLayout(False)

    End Sub
End Class
