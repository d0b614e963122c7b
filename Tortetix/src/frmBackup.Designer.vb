<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBackup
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBackup))
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnManualBrowse = New System.Windows.Forms.Button
        Me.txtManualPath = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.CkBAutoBackUp = New System.Windows.Forms.CheckBox
        Me.btnAutoBrowse = New System.Windows.Forms.Button
        Me.txtAutoPath = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOk
        '
        Me.btnOk.BackColor = System.Drawing.Color.Transparent
        Me.btnOk.Font = New System.Drawing.Font("Times New Roman", 12.75!)
        Me.btnOk.ForeColor = System.Drawing.Color.Black
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(146, 18)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(108, 31)
        Me.btnOk.TabIndex = 10
        Me.btnOk.Text = "موافق"
        Me.btnOk.UseVisualStyleBackColor = False
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(30, 18)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(108, 31)
        Me.btnClose.TabIndex = 11
        Me.btnClose.Text = "الغاء الامر"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(694, 151)
        Me.TabControl1.TabIndex = 16
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnManualBrowse)
        Me.TabPage1.Controls.Add(Me.txtManualPath)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 28)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(686, 119)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "تخزين يدوي"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'btnManualBrowse
        '
        Me.btnManualBrowse.BackColor = System.Drawing.Color.Transparent
        Me.btnManualBrowse.Font = New System.Drawing.Font("Times New Roman", 12.75!)
        Me.btnManualBrowse.ForeColor = System.Drawing.Color.Black
        Me.btnManualBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnManualBrowse.Location = New System.Drawing.Point(6, 61)
        Me.btnManualBrowse.Name = "btnManualBrowse"
        Me.btnManualBrowse.Size = New System.Drawing.Size(33, 31)
        Me.btnManualBrowse.TabIndex = 20
        Me.btnManualBrowse.Text = "..."
        Me.btnManualBrowse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnManualBrowse.UseVisualStyleBackColor = False
        '
        'txtManualPath
        '
        Me.txtManualPath.BackColor = System.Drawing.Color.White
        Me.txtManualPath.Location = New System.Drawing.Point(45, 62)
        Me.txtManualPath.MaxLength = 200
        Me.txtManualPath.Name = "txtManualPath"
        Me.txtManualPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtManualPath.Size = New System.Drawing.Size(635, 27)
        Me.txtManualPath.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(158, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(364, 19)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "سيتم تخزين البيانات في ملف مضغوط zip file في المسار التالي :"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.TextBox1)
        Me.TabPage2.Controls.Add(Me.CkBAutoBackUp)
        Me.TabPage2.Controls.Add(Me.btnAutoBrowse)
        Me.TabPage2.Controls.Add(Me.txtAutoPath)
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 28)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(686, 119)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "تخزين آلي"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(238, 33)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 19)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "يوم ، ضمن المسار التالي :"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(397, 29)
        Me.TextBox1.MaxLength = 200
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextBox1.Size = New System.Drawing.Size(39, 27)
        Me.TextBox1.TabIndex = 25
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CkBAutoBackUp
        '
        Me.CkBAutoBackUp.AutoSize = True
        Me.CkBAutoBackUp.Location = New System.Drawing.Point(343, 7)
        Me.CkBAutoBackUp.Name = "CkBAutoBackUp"
        Me.CkBAutoBackUp.Size = New System.Drawing.Size(161, 23)
        Me.CkBAutoBackUp.TabIndex = 24
        Me.CkBAutoBackUp.Text = "تفعيل ميزة التخزين الآلي"
        Me.CkBAutoBackUp.UseVisualStyleBackColor = True
        '
        'btnAutoBrowse
        '
        Me.btnAutoBrowse.BackColor = System.Drawing.Color.Transparent
        Me.btnAutoBrowse.Font = New System.Drawing.Font("Times New Roman", 12.75!)
        Me.btnAutoBrowse.ForeColor = System.Drawing.Color.Black
        Me.btnAutoBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAutoBrowse.Location = New System.Drawing.Point(7, 58)
        Me.btnAutoBrowse.Name = "btnAutoBrowse"
        Me.btnAutoBrowse.Size = New System.Drawing.Size(33, 31)
        Me.btnAutoBrowse.TabIndex = 23
        Me.btnAutoBrowse.Text = "..."
        Me.btnAutoBrowse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnAutoBrowse.UseVisualStyleBackColor = False
        '
        'txtAutoPath
        '
        Me.txtAutoPath.BackColor = System.Drawing.Color.White
        Me.txtAutoPath.Location = New System.Drawing.Point(46, 60)
        Me.txtAutoPath.MaxLength = 200
        Me.txtAutoPath.Name = "txtAutoPath"
        Me.txtAutoPath.ReadOnly = True
        Me.txtAutoPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAutoPath.Size = New System.Drawing.Size(634, 27)
        Me.txtAutoPath.TabIndex = 22
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(436, 33)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(140, 19)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "القيام بالتخزين الآلي كل "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnOk)
        Me.GroupBox1.Controls.Add(Me.btnClose)
        Me.GroupBox1.Location = New System.Drawing.Point(213, 155)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(285, 60)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.AutoUpgradeEnabled = False
        Me.SaveFileDialog1.CheckPathExists = False
        Me.SaveFileDialog1.DefaultExt = "zip"
        '
        'frmBackup
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(710, 217)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Times New Roman", 12.75!)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBackup"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "تخزين البيانات "
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnManualBrowse As System.Windows.Forms.Button
    Friend WithEvents txtManualPath As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CkBAutoBackUp As System.Windows.Forms.CheckBox
    Friend WithEvents btnAutoBrowse As System.Windows.Forms.Button
    Friend WithEvents txtAutoPath As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class
