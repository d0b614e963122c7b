<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class changelocation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(changelocation))
        Me.lblH = New System.Windows.Forms.Label()
        Me.nudH = New System.Windows.Forms.NumericUpDown()
        Me.lblV = New System.Windows.Forms.Label()
        Me.nudV = New System.Windows.Forms.NumericUpDown()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.nudH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblH
        '
        resources.ApplyResources(Me.lblH, "lblH")
        Me.lblH.Name = "lblH"
        '
        'nudH
        '
        resources.ApplyResources(Me.nudH, "nudH")
        Me.nudH.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudH.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.nudH.Name = "nudH"
        '
        'lblV
        '
        resources.ApplyResources(Me.lblV, "lblV")
        Me.lblV.Name = "lblV"
        '
        'nudV
        '
        resources.ApplyResources(Me.nudV, "nudV")
        Me.nudV.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudV.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.nudV.Name = "nudV"
        '
        'btnOk
        '
        resources.ApplyResources(Me.btnOk, "btnOk")
        Me.btnOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOk.UseVisualStyleBackColor = True
        Me.btnOk.Name = "btnOk"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.UseVisualStyleBackColor = True
        Me.btnCancel.Name = "btnCancel"
        '
        'changelocation
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.nudV)
        Me.Controls.Add(Me.lblV)
        Me.Controls.Add(Me.nudH)
        Me.Controls.Add(Me.lblH)
        Me.AcceptButton = Me.btnOk
        Me.CancelButton = Me.btnCancel
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "changelocation"
        CType(Me.nudH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblH As System.Windows.Forms.Label
    Friend WithEvents nudH As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblV As System.Windows.Forms.Label
    Friend WithEvents nudV As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
