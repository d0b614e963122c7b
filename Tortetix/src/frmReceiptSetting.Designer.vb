<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceiptSetting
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReceiptSetting))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtVocherName = New System.Windows.Forms.TextBox()
        Me.CkBLine = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCompanyInfo = New System.Windows.Forms.TextBox()
        Me.btnFont = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudHeaderMargin = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudFooterMargin = New System.Windows.Forms.NumericUpDown()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.nudHeaderMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFooterMargin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtVocherName
        '
        resources.ApplyResources(Me.txtVocherName, "txtVocherName")
        Me.txtVocherName.Name = "txtVocherName"
        '
        'CkBLine
        '
        resources.ApplyResources(Me.CkBLine, "CkBLine")
        Me.CkBLine.Name = "CkBLine"
        Me.CkBLine.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtCompanyInfo
        '
        resources.ApplyResources(Me.txtCompanyInfo, "txtCompanyInfo")
        Me.txtCompanyInfo.Name = "txtCompanyInfo"
        '
        'btnFont
        '
        resources.ApplyResources(Me.btnFont, "btnFont")
        Me.btnFont.Name = "btnFont"
        Me.btnFont.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'nudHeaderMargin
        '
        resources.ApplyResources(Me.nudHeaderMargin, "nudHeaderMargin")
        Me.nudHeaderMargin.Name = "nudHeaderMargin"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'nudFooterMargin
        '
        resources.ApplyResources(Me.nudFooterMargin, "nudFooterMargin")
        Me.nudFooterMargin.Name = "nudFooterMargin"
        '
        'btnSave
        '
        resources.ApplyResources(Me.btnSave, "btnSave")
        Me.btnSave.Name = "btnSave"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmReceiptSetting
        '
        Me.AcceptButton = Me.btnSave
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.nudFooterMargin)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.nudHeaderMargin)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnFont)
        Me.Controls.Add(Me.txtCompanyInfo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CkBLine)
        Me.Controls.Add(Me.txtVocherName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReceiptSetting"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.nudHeaderMargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFooterMargin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtVocherName As System.Windows.Forms.TextBox
    Friend WithEvents CkBLine As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyInfo As System.Windows.Forms.TextBox
    Friend WithEvents btnFont As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudHeaderMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudFooterMargin As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
