<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmActivatePay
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmActivatePay))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnIP = New System.Windows.Forms.Button()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.groupBox1 = New System.Windows.Forms.GroupBox()
        Me.CMBCountry = New System.Windows.Forms.ComboBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.txtMobile = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblExtra = New System.Windows.Forms.Label()
        Me.nUDDB = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.btnPaytoTransfer = New System.Windows.Forms.Button()
        Me.btnPayonline = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CMBLicenseType = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.groupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nUDDB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.pictureBox1)
        Me.Panel1.Controls.Add(Me.btnIP)
        Me.Panel1.Controls.Add(Me.btnNext)
        Me.Panel1.Controls.Add(Me.groupBox1)
        Me.Panel1.Controls.Add(Me.label1)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'pictureBox1
        '
        resources.ApplyResources(Me.pictureBox1, "pictureBox1")
        Me.pictureBox1.BackgroundImage = My.Resources.Resources.helpActivate
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.pictureBox1, resources.GetString("pictureBox1.ToolTip"))
        '
        'btnIP
        '
        resources.ApplyResources(Me.btnIP, "btnIP")
        Me.btnIP.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnIP.Name = "btnIP"
        Me.ToolTip1.SetToolTip(Me.btnIP, resources.GetString("btnIP.ToolTip"))
        Me.btnIP.UseVisualStyleBackColor = True
        '
        'btnNext
        '
        resources.ApplyResources(Me.btnNext, "btnNext")
        Me.btnNext.BackColor = System.Drawing.Color.Teal
        Me.btnNext.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnNext.Image = My.Resources.Resources.next2
        Me.btnNext.Name = "btnNext"
        Me.ToolTip1.SetToolTip(Me.btnNext, resources.GetString("btnNext.ToolTip"))
        Me.btnNext.UseVisualStyleBackColor = False
        '
        'groupBox1
        '
        resources.ApplyResources(Me.groupBox1, "groupBox1")
        Me.groupBox1.Controls.Add(Me.CMBCountry)
        Me.groupBox1.Controls.Add(Me.txtName)
        Me.groupBox1.Controls.Add(Me.txtMobile)
        Me.groupBox1.Controls.Add(Me.label2)
        Me.groupBox1.Controls.Add(Me.label5)
        Me.groupBox1.Controls.Add(Me.label3)
        Me.groupBox1.Controls.Add(Me.txtEmail)
        Me.groupBox1.Controls.Add(Me.txtCompany)
        Me.groupBox1.Controls.Add(Me.label4)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.groupBox1, resources.GetString("groupBox1.ToolTip"))
        '
        'CMBCountry
        '
        resources.ApplyResources(Me.CMBCountry, "CMBCountry")
        Me.CMBCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMBCountry.FormattingEnabled = True
        Me.CMBCountry.Name = "CMBCountry"
        Me.CMBCountry.TabStop = False
        Me.ToolTip1.SetToolTip(Me.CMBCountry, resources.GetString("CMBCountry.ToolTip"))
        '
        'txtName
        '
        resources.ApplyResources(Me.txtName, "txtName")
        Me.txtName.Name = "txtName"
        Me.ToolTip1.SetToolTip(Me.txtName, resources.GetString("txtName.ToolTip"))
        '
        'txtMobile
        '
        resources.ApplyResources(Me.txtMobile, "txtMobile")
        Me.txtMobile.Name = "txtMobile"
        Me.ToolTip1.SetToolTip(Me.txtMobile, resources.GetString("txtMobile.ToolTip"))
        '
        'label2
        '
        resources.ApplyResources(Me.label2, "label2")
        Me.label2.Name = "label2"
        Me.ToolTip1.SetToolTip(Me.label2, resources.GetString("label2.ToolTip"))
        '
        'label5
        '
        resources.ApplyResources(Me.label5, "label5")
        Me.label5.Name = "label5"
        Me.ToolTip1.SetToolTip(Me.label5, resources.GetString("label5.ToolTip"))
        '
        'label3
        '
        resources.ApplyResources(Me.label3, "label3")
        Me.label3.Name = "label3"
        Me.ToolTip1.SetToolTip(Me.label3, resources.GetString("label3.ToolTip"))
        '
        'txtEmail
        '
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        Me.ToolTip1.SetToolTip(Me.txtEmail, resources.GetString("txtEmail.ToolTip"))
        '
        'txtCompany
        '
        resources.ApplyResources(Me.txtCompany, "txtCompany")
        Me.txtCompany.Name = "txtCompany"
        Me.ToolTip1.SetToolTip(Me.txtCompany, resources.GetString("txtCompany.ToolTip"))
        '
        'label4
        '
        resources.ApplyResources(Me.label4, "label4")
        Me.label4.Name = "label4"
        Me.ToolTip1.SetToolTip(Me.label4, resources.GetString("label4.ToolTip"))
        '
        'label1
        '
        resources.ApplyResources(Me.label1, "label1")
        Me.label1.Name = "label1"
        Me.ToolTip1.SetToolTip(Me.label1, resources.GetString("label1.ToolTip"))
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.GroupBox3)
        Me.Panel2.Controls.Add(Me.lblEmail)
        Me.Panel2.Controls.Add(Me.btnPaytoTransfer)
        Me.Panel2.Controls.Add(Me.btnPayonline)
        Me.Panel2.Controls.Add(Me.GroupBox2)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtCode)
        Me.Panel2.Name = "Panel2"
        Me.ToolTip1.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.next21
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, resources.GetString("PictureBox2.ToolTip"))
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.lblExtra)
        Me.GroupBox3.Controls.Add(Me.nUDDB)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox3, resources.GetString("GroupBox3.ToolTip"))
        '
        'lblExtra
        '
        resources.ApplyResources(Me.lblExtra, "lblExtra")
        Me.lblExtra.Name = "lblExtra"
        Me.ToolTip1.SetToolTip(Me.lblExtra, resources.GetString("lblExtra.ToolTip"))
        '
        'nUDDB
        '
        resources.ApplyResources(Me.nUDDB, "nUDDB")
        Me.nUDDB.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nUDDB.Name = "nUDDB"
        Me.ToolTip1.SetToolTip(Me.nUDDB, resources.GetString("nUDDB.ToolTip"))
        Me.nUDDB.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        Me.ToolTip1.SetToolTip(Me.Label10, resources.GetString("Label10.ToolTip"))
        '
        'lblEmail
        '
        resources.ApplyResources(Me.lblEmail, "lblEmail")
        Me.lblEmail.Name = "lblEmail"
        Me.ToolTip1.SetToolTip(Me.lblEmail, resources.GetString("lblEmail.ToolTip"))
        '
        'btnPaytoTransfer
        '
        resources.ApplyResources(Me.btnPaytoTransfer, "btnPaytoTransfer")
        Me.btnPaytoTransfer.BackColor = System.Drawing.Color.Teal
        Me.btnPaytoTransfer.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnPaytoTransfer.Image = My.Resources.Resources.card6
        Me.btnPaytoTransfer.Name = "btnPaytoTransfer"
        Me.ToolTip1.SetToolTip(Me.btnPaytoTransfer, resources.GetString("btnPaytoTransfer.ToolTip"))
        Me.btnPaytoTransfer.UseVisualStyleBackColor = False
        '
        'btnPayonline
        '
        resources.ApplyResources(Me.btnPayonline, "btnPayonline")
        Me.btnPayonline.BackColor = System.Drawing.Color.Teal
        Me.btnPayonline.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.btnPayonline.Image = My.Resources.Resources.card5
        Me.btnPayonline.Name = "btnPayonline"
        Me.ToolTip1.SetToolTip(Me.btnPayonline, resources.GetString("btnPayonline.ToolTip"))
        Me.btnPayonline.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.CMBLicenseType)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox2, resources.GetString("GroupBox2.ToolTip"))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Teal
        Me.Label6.Name = "Label6"
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'CMBLicenseType
        '
        resources.ApplyResources(Me.CMBLicenseType, "CMBLicenseType")
        Me.CMBLicenseType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMBLicenseType.FormattingEnabled = True
        Me.CMBLicenseType.Items.AddRange(New Object() {resources.GetString("CMBLicenseType.Items"), resources.GetString("CMBLicenseType.Items1"), resources.GetString("CMBLicenseType.Items2"), resources.GetString("CMBLicenseType.Items3")})
        Me.CMBLicenseType.Name = "CMBLicenseType"
        Me.ToolTip1.SetToolTip(Me.CMBLicenseType, resources.GetString("CMBLicenseType.ToolTip"))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.ToolTip1.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        Me.ToolTip1.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'txtCode
        '
        resources.ApplyResources(Me.txtCode, "txtCode")
        Me.txtCode.Name = "txtCode"
        Me.ToolTip1.SetToolTip(Me.txtCode, resources.GetString("txtCode.ToolTip"))
        '
        'FrmActivatePay
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmActivatePay"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.groupBox1.ResumeLayout(False)
        Me.groupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nUDDB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Private WithEvents btnIP As System.Windows.Forms.Button
    Private WithEvents btnNext As System.Windows.Forms.Button
    Private WithEvents groupBox1 As System.Windows.Forms.GroupBox
    Private WithEvents txtName As System.Windows.Forms.TextBox
    Private WithEvents txtMobile As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents txtEmail As System.Windows.Forms.TextBox
    Private WithEvents txtCompany As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents btnPaytoTransfer As System.Windows.Forms.Button
    Private WithEvents btnPayonline As System.Windows.Forms.Button
    Private WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Private WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents CMBLicenseType As System.Windows.Forms.ComboBox
    Private WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents CMBCountry As System.Windows.Forms.ComboBox
    Friend WithEvents lblEmail As System.Windows.Forms.Label
    Private WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Private WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Private WithEvents nUDDB As System.Windows.Forms.NumericUpDown
    Private WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Private WithEvents lblExtra As System.Windows.Forms.Label
End Class
