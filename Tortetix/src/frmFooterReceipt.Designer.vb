<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFooterReceipt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFooter))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnAlignLeft = New System.Windows.Forms.Button()
        Me.btnAlignCenter = New System.Windows.Forms.Button()
        Me.btnAlignRight = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnfont4 = New System.Windows.Forms.Button()
        Me.btnfont3 = New System.Windows.Forms.Button()
        Me.btnfont2 = New System.Windows.Forms.Button()
        Me.btnfont1 = New System.Windows.Forms.Button()
        Me.txt4 = New System.Windows.Forms.TextBox()
        Me.txt3 = New System.Windows.Forms.TextBox()
        Me.txt2 = New System.Windows.Forms.TextBox()
        Me.txt1 = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(3, 20)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TabControl1.RightToLeftLayout = True
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(971, 346)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 34)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(963, 308)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = " التذييلة  Footer"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnAlignLeft)
        Me.GroupBox2.Controls.Add(Me.btnAlignCenter)
        Me.GroupBox2.Controls.Add(Me.btnAlignRight)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Location = New System.Drawing.Point(306, 228)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(349, 66)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'btnAlignLeft
        '
        Me.btnAlignLeft.Image = CType(resources.GetObject("btnAlignLeft.Image"), System.Drawing.Image)
        Me.btnAlignLeft.Location = New System.Drawing.Point(127, 25)
        Me.btnAlignLeft.Name = "btnAlignLeft"
        Me.btnAlignLeft.Size = New System.Drawing.Size(30, 30)
        Me.btnAlignLeft.TabIndex = 9
        Me.btnAlignLeft.UseVisualStyleBackColor = True
        '
        'btnAlignCenter
        '
        Me.btnAlignCenter.Image = CType(resources.GetObject("btnAlignCenter.Image"), System.Drawing.Image)
        Me.btnAlignCenter.Location = New System.Drawing.Point(167, 25)
        Me.btnAlignCenter.Name = "btnAlignCenter"
        Me.btnAlignCenter.Size = New System.Drawing.Size(30, 30)
        Me.btnAlignCenter.TabIndex = 8
        Me.btnAlignCenter.UseVisualStyleBackColor = True
        '
        'btnAlignRight
        '
        Me.btnAlignRight.Image = CType(resources.GetObject("btnAlignRight.Image"), System.Drawing.Image)
        Me.btnAlignRight.Location = New System.Drawing.Point(208, 25)
        Me.btnAlignRight.Name = "btnAlignRight"
        Me.btnAlignRight.Size = New System.Drawing.Size(30, 30)
        Me.btnAlignRight.TabIndex = 7
        Me.btnAlignRight.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 22)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Text align"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(259, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 22)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "اتجاه النص"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnfont4)
        Me.GroupBox1.Controls.Add(Me.btnfont3)
        Me.GroupBox1.Controls.Add(Me.btnfont2)
        Me.GroupBox1.Controls.Add(Me.btnfont1)
        Me.GroupBox1.Controls.Add(Me.txt4)
        Me.GroupBox1.Controls.Add(Me.txt3)
        Me.GroupBox1.Controls.Add(Me.txt2)
        Me.GroupBox1.Controls.Add(Me.txt1)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(934, 196)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        '
        'btnfont4
        '
        Me.btnfont4.Location = New System.Drawing.Point(16, 157)
        Me.btnfont4.Name = "btnfont4"
        Me.btnfont4.Size = New System.Drawing.Size(30, 30)
        Me.btnfont4.TabIndex = 13
        Me.btnfont4.Text = "A"
        Me.btnfont4.UseVisualStyleBackColor = True
        '
        'btnfont3
        '
        Me.btnfont3.Location = New System.Drawing.Point(16, 113)
        Me.btnfont3.Name = "btnfont3"
        Me.btnfont3.Size = New System.Drawing.Size(30, 30)
        Me.btnfont3.TabIndex = 12
        Me.btnfont3.Text = "A"
        Me.btnfont3.UseVisualStyleBackColor = True
        '
        'btnfont2
        '
        Me.btnfont2.Location = New System.Drawing.Point(16, 69)
        Me.btnfont2.Name = "btnfont2"
        Me.btnfont2.Size = New System.Drawing.Size(30, 30)
        Me.btnfont2.TabIndex = 11
        Me.btnfont2.Text = "A"
        Me.btnfont2.UseVisualStyleBackColor = True
        '
        'btnfont1
        '
        Me.btnfont1.Location = New System.Drawing.Point(16, 25)
        Me.btnfont1.Name = "btnfont1"
        Me.btnfont1.Size = New System.Drawing.Size(30, 30)
        Me.btnfont1.TabIndex = 10
        Me.btnfont1.Text = "A"
        Me.btnfont1.UseVisualStyleBackColor = True
        '
        'txt4
        '
        Me.txt4.Location = New System.Drawing.Point(61, 158)
        Me.txt4.Name = "txt4"
        Me.txt4.Size = New System.Drawing.Size(865, 29)
        Me.txt4.TabIndex = 3
        Me.txt4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt3
        '
        Me.txt3.Location = New System.Drawing.Point(61, 114)
        Me.txt3.Name = "txt3"
        Me.txt3.Size = New System.Drawing.Size(865, 29)
        Me.txt3.TabIndex = 2
        Me.txt3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt2
        '
        Me.txt2.Location = New System.Drawing.Point(61, 70)
        Me.txt2.Name = "txt2"
        Me.txt2.Size = New System.Drawing.Size(865, 29)
        Me.txt2.TabIndex = 1
        Me.txt2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt1
        '
        Me.txt1.Location = New System.Drawing.Point(61, 26)
        Me.txt1.Name = "txt1"
        Me.txt1.Size = New System.Drawing.Size(865, 29)
        Me.txt1.TabIndex = 0
        Me.txt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(424, 372)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(130, 40)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "OK    موافق"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'frmFooter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(978, 429)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFooter"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Footer"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt4 As System.Windows.Forms.TextBox
    Friend WithEvents txt3 As System.Windows.Forms.TextBox
    Friend WithEvents txt2 As System.Windows.Forms.TextBox
    Friend WithEvents txt1 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnAlignLeft As System.Windows.Forms.Button
    Friend WithEvents btnAlignCenter As System.Windows.Forms.Button
    Friend WithEvents btnAlignRight As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnfont4 As System.Windows.Forms.Button
    Friend WithEvents btnfont3 As System.Windows.Forms.Button
    Friend WithEvents btnfont2 As System.Windows.Forms.Button
    Friend WithEvents btnfont1 As System.Windows.Forms.Button
End Class
