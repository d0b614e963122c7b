<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceivableTableSettings
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReceivableTableSettings))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CkBThousandcommaTable = New System.Windows.Forms.CheckBox()
        Me.CkBShowSignCheqTable = New System.Windows.Forms.CheckBox()
        Me.CkBShowNameCostCenter = New System.Windows.Forms.CheckBox()
        Me.CkBShowCodeCostCenter = New System.Windows.Forms.CheckBox()
        Me.CkBShowIssuancedate = New System.Windows.Forms.CheckBox()
        Me.CkBShowExecutiondate = New System.Windows.Forms.CheckBox()
        Me.CkBShowCurrency = New System.Windows.Forms.CheckBox()
        Me.CkBShowBeneficiaryName = New System.Windows.Forms.CheckBox()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CkBThousandcommaTable)
        Me.GroupBox1.Controls.Add(Me.CkBShowSignCheqTable)
        Me.GroupBox1.Controls.Add(Me.CkBShowNameCostCenter)
        Me.GroupBox1.Controls.Add(Me.CkBShowCodeCostCenter)
        Me.GroupBox1.Controls.Add(Me.CkBShowIssuancedate)
        Me.GroupBox1.Controls.Add(Me.CkBShowExecutiondate)
        Me.GroupBox1.Controls.Add(Me.CkBShowCurrency)
        Me.GroupBox1.Controls.Add(Me.CkBShowBeneficiaryName)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'CkBThousandcommaTable
        '
        resources.ApplyResources(Me.CkBThousandcommaTable, "CkBThousandcommaTable")
        Me.CkBThousandcommaTable.Name = "CkBThousandcommaTable"
        Me.CkBThousandcommaTable.UseVisualStyleBackColor = True
        '
        'CkBShowSignCheqTable
        '
        resources.ApplyResources(Me.CkBShowSignCheqTable, "CkBShowSignCheqTable")
        Me.CkBShowSignCheqTable.Name = "CkBShowSignCheqTable"
        Me.CkBShowSignCheqTable.UseVisualStyleBackColor = True
        '
        'CkBShowNameCostCenter
        '
        resources.ApplyResources(Me.CkBShowNameCostCenter, "CkBShowNameCostCenter")
        Me.CkBShowNameCostCenter.Name = "CkBShowNameCostCenter"
        Me.CkBShowNameCostCenter.UseVisualStyleBackColor = True
        '
        'CkBShowCodeCostCenter
        '
        resources.ApplyResources(Me.CkBShowCodeCostCenter, "CkBShowCodeCostCenter")
        Me.CkBShowCodeCostCenter.Name = "CkBShowCodeCostCenter"
        Me.CkBShowCodeCostCenter.UseVisualStyleBackColor = True
        '
        'CkBShowIssuancedate
        '
        resources.ApplyResources(Me.CkBShowIssuancedate, "CkBShowIssuancedate")
        Me.CkBShowIssuancedate.Name = "CkBShowIssuancedate"
        Me.CkBShowIssuancedate.UseVisualStyleBackColor = True
        '
        'CkBShowExecutiondate
        '
        resources.ApplyResources(Me.CkBShowExecutiondate, "CkBShowExecutiondate")
        Me.CkBShowExecutiondate.Name = "CkBShowExecutiondate"
        Me.CkBShowExecutiondate.UseVisualStyleBackColor = True
        '
        'CkBShowCurrency
        '
        resources.ApplyResources(Me.CkBShowCurrency, "CkBShowCurrency")
        Me.CkBShowCurrency.Name = "CkBShowCurrency"
        Me.CkBShowCurrency.UseVisualStyleBackColor = True
        '
        'CkBShowBeneficiaryName
        '
        resources.ApplyResources(Me.CkBShowBeneficiaryName, "CkBShowBeneficiaryName")
        Me.CkBShowBeneficiaryName.Name = "CkBShowBeneficiaryName"
        Me.CkBShowBeneficiaryName.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.Name = "btnOk"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmReceivableTableSettings
        '
        Me.AcceptButton = Me.btnOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReceivableTableSettings"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CkBThousandcommaTable As System.Windows.Forms.CheckBox
    Friend WithEvents CkBShowSignCheqTable As System.Windows.Forms.CheckBox
    Friend WithEvents CkBShowNameCostCenter As System.Windows.Forms.CheckBox
    Friend WithEvents CkBShowCodeCostCenter As System.Windows.Forms.CheckBox
    Friend WithEvents CkBShowIssuancedate As System.Windows.Forms.CheckBox
    Friend WithEvents CkBShowExecutiondate As System.Windows.Forms.CheckBox
    Friend WithEvents CkBShowCurrency As System.Windows.Forms.CheckBox
    Friend WithEvents CkBShowBeneficiaryName As System.Windows.Forms.CheckBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
