<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayCheqTableSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayCheqTableSearch))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cmbcurrency = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.btnCostCenter = New System.Windows.Forms.Button
        Me.txtCostCenter = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.txtsignaturename = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmbChequeStatus = New System.Windows.Forms.ComboBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtNotebookNo = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.btnBookNo = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.DTPIssuedDateStart = New System.Windows.Forms.DateTimePicker
        Me.Label17 = New System.Windows.Forms.Label
        Me.DTPIssuedDateEnd = New System.Windows.Forms.DateTimePicker
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.DTPEnd = New System.Windows.Forms.DateTimePicker
        Me.DTPStart = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.btnBeneficiaryName = New System.Windows.Forms.Button
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtDesc = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbBank = New System.Windows.Forms.ComboBox
        Me.txtPayee = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.Label1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(307, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(159, 27)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = " محددات البحث   "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(448, 38)
        Me.Panel1.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.Label9.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(1, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(159, 27)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Search specification"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Times New Roman", 12.75!)
        Me.btnOK.Location = New System.Drawing.Point(17, 22)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(84, 36)
        Me.btnOK.TabIndex = 6
        Me.btnOK.Text = "Ok"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(116, 22)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(84, 36)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "Cancel"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnOK)
        Me.GroupBox1.Controls.Add(Me.btnClose)
        Me.GroupBox1.Location = New System.Drawing.Point(116, 586)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(216, 72)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(360, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 19)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "بنك محدد"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(344, 53)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(75, 19)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "مستفيد محدد"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.txtAmount)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.cmbcurrency)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.btnCostCenter)
        Me.GroupBox2.Controls.Add(Me.txtCostCenter)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.txtsignaturename)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.cmbChequeStatus)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.Label21)
        Me.GroupBox2.Controls.Add(Me.txtNotebookNo)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.btnBookNo)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.btnBeneficiaryName)
        Me.GroupBox2.Controls.Add(Me.TextBox2)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.txtDesc)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.cmbBank)
        Me.GroupBox2.Controls.Add(Me.txtPayee)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 40)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(434, 540)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'cmbcurrency
        '
        Me.cmbcurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcurrency.FormattingEnabled = True
        Me.cmbcurrency.Items.AddRange(New Object() {"الكل", "معلق", "منفذ", "مجير", "ملغى"})
        Me.cmbcurrency.Location = New System.Drawing.Point(118, 461)
        Me.cmbcurrency.Name = "cmbcurrency"
        Me.cmbcurrency.Size = New System.Drawing.Size(204, 27)
        Me.cmbcurrency.TabIndex = 72
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(7, 465)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 19)
        Me.Label26.TabIndex = 70
        Me.Label26.Text = "Currency"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(385, 465)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(41, 19)
        Me.Label27.TabIndex = 71
        Me.Label27.Text = "العملة"
        '
        'btnCostCenter
        '
        Me.btnCostCenter.BackColor = System.Drawing.Color.Transparent
        Me.btnCostCenter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnCostCenter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnCostCenter.Location = New System.Drawing.Point(88, 423)
        Me.btnCostCenter.Name = "btnCostCenter"
        Me.btnCostCenter.Size = New System.Drawing.Size(27, 25)
        Me.btnCostCenter.TabIndex = 69
        Me.btnCostCenter.Text = "..."
        Me.btnCostCenter.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCostCenter.UseVisualStyleBackColor = False
        '
        'txtCostCenter
        '
        Me.txtCostCenter.BackColor = System.Drawing.Color.White
        Me.txtCostCenter.Location = New System.Drawing.Point(118, 422)
        Me.txtCostCenter.Name = "txtCostCenter"
        Me.txtCostCenter.ReadOnly = True
        Me.txtCostCenter.Size = New System.Drawing.Size(204, 27)
        Me.txtCostCenter.TabIndex = 66
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(3, 426)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(88, 19)
        Me.Label24.TabIndex = 67
        Me.Label24.Text = "Cost center"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(330, 426)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(96, 19)
        Me.Label25.TabIndex = 68
        Me.Label25.Text = "مركز كلفة محدد"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(4, 387)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(114, 19)
        Me.Label22.TabIndex = 64
        Me.Label22.Text = "Signatory name"
        '
        'txtsignaturename
        '
        Me.txtsignaturename.Location = New System.Drawing.Point(118, 383)
        Me.txtsignaturename.MaxLength = 200
        Me.txtsignaturename.Name = "txtsignaturename"
        Me.txtsignaturename.Size = New System.Drawing.Size(204, 27)
        Me.txtsignaturename.TabIndex = 63
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(333, 387)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(94, 19)
        Me.Label23.TabIndex = 65
        Me.Label23.Text = "اسم موقع الشيك"
        '
        'cmbChequeStatus
        '
        Me.cmbChequeStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChequeStatus.FormattingEnabled = True
        Me.cmbChequeStatus.Items.AddRange(New Object() {"الكل", "معلق", "منفذ", "مجير", "ملغى"})
        Me.cmbChequeStatus.Location = New System.Drawing.Point(118, 344)
        Me.cmbChequeStatus.Name = "cmbChequeStatus"
        Me.cmbChequeStatus.Size = New System.Drawing.Size(204, 27)
        Me.cmbChequeStatus.TabIndex = 62
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 348)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(103, 19)
        Me.Label20.TabIndex = 60
        Me.Label20.Text = "Cheque status"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(354, 348)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(73, 19)
        Me.Label21.TabIndex = 61
        Me.Label21.Text = "وضع الشيك"
        '
        'txtNotebookNo
        '
        Me.txtNotebookNo.Location = New System.Drawing.Point(118, 305)
        Me.txtNotebookNo.Name = "txtNotebookNo"
        Me.txtNotebookNo.Size = New System.Drawing.Size(204, 27)
        Me.txtNotebookNo.TabIndex = 59
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(7, 309)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(71, 19)
        Me.Label19.TabIndex = 58
        Me.Label19.Text = "Book No"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(327, 309)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(100, 19)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "بيانات دفتر محدد"
        '
        'btnBookNo
        '
        Me.btnBookNo.BackColor = System.Drawing.Color.Transparent
        Me.btnBookNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnBookNo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnBookNo.Location = New System.Drawing.Point(85, 306)
        Me.btnBookNo.Name = "btnBookNo"
        Me.btnBookNo.Size = New System.Drawing.Size(27, 25)
        Me.btnBookNo.TabIndex = 56
        Me.btnBookNo.Text = "..."
        Me.btnBookNo.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBookNo.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.DTPIssuedDateStart)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.DTPIssuedDateEnd)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 172)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(415, 83)
        Me.GroupBox4.TabIndex = 52
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "تاريخ التسجيل"
        '
        'DTPIssuedDateStart
        '
        Me.DTPIssuedDateStart.CustomFormat = "dd/MM/yyyy"
        Me.DTPIssuedDateStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPIssuedDateStart.Location = New System.Drawing.Point(141, 15)
        Me.DTPIssuedDateStart.Name = "DTPIssuedDateStart"
        Me.DTPIssuedDateStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DTPIssuedDateStart.RightToLeftLayout = True
        Me.DTPIssuedDateStart.Size = New System.Drawing.Size(144, 27)
        Me.DTPIssuedDateStart.TabIndex = 45
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(340, 19)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(66, 19)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "اعتبارا من"
        '
        'DTPIssuedDateEnd
        '
        Me.DTPIssuedDateEnd.CustomFormat = "dd/MM/yyyy"
        Me.DTPIssuedDateEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPIssuedDateEnd.Location = New System.Drawing.Point(141, 50)
        Me.DTPIssuedDateEnd.Name = "DTPIssuedDateEnd"
        Me.DTPIssuedDateEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DTPIssuedDateEnd.RightToLeftLayout = True
        Me.DTPIssuedDateEnd.Size = New System.Drawing.Size(144, 27)
        Me.DTPIssuedDateEnd.TabIndex = 46
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(18, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(46, 19)
        Me.Label16.TabIndex = 47
        Me.Label16.Text = "From"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(18, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(26, 19)
        Me.Label14.TabIndex = 49
        Me.Label14.Text = "To"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(372, 54)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(34, 19)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "لغاية"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.DTPEnd)
        Me.GroupBox3.Controls.Add(Me.DTPStart)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 80)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(415, 83)
        Me.GroupBox3.TabIndex = 51
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "تاريخ الشيك"
        '
        'DTPEnd
        '
        Me.DTPEnd.CustomFormat = "dd/MM/yyyy"
        Me.DTPEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPEnd.Location = New System.Drawing.Point(140, 52)
        Me.DTPEnd.Name = "DTPEnd"
        Me.DTPEnd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DTPEnd.RightToLeftLayout = True
        Me.DTPEnd.Size = New System.Drawing.Size(144, 27)
        Me.DTPEnd.TabIndex = 3
        '
        'DTPStart
        '
        Me.DTPStart.CustomFormat = "dd/MM/yyyy"
        Me.DTPStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DTPStart.Location = New System.Drawing.Point(140, 17)
        Me.DTPStart.Name = "DTPStart"
        Me.DTPStart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.DTPStart.RightToLeftLayout = True
        Me.DTPStart.Size = New System.Drawing.Size(144, 27)
        Me.DTPStart.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(337, 21)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 19)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "اعتبارا من"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(15, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 19)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "From"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(369, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 19)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "لغاية"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(15, 56)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 19)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "To"
        '
        'btnBeneficiaryName
        '
        Me.btnBeneficiaryName.BackColor = System.Drawing.Color.Transparent
        Me.btnBeneficiaryName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnBeneficiaryName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnBeneficiaryName.Location = New System.Drawing.Point(78, 50)
        Me.btnBeneficiaryName.Name = "btnBeneficiaryName"
        Me.btnBeneficiaryName.Size = New System.Drawing.Size(27, 25)
        Me.btnBeneficiaryName.TabIndex = 44
        Me.btnBeneficiaryName.Text = "..."
        Me.btnBeneficiaryName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnBeneficiaryName.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(-253, 191)
        Me.TextBox2.MaxLength = 200
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(205, 27)
        Me.TextBox2.TabIndex = 41
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 270)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(90, 19)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Description"
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(118, 266)
        Me.txtDesc.MaxLength = 200
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(204, 27)
        Me.txtDesc.TabIndex = 4
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(365, 270)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(62, 19)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "بيان محدد"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(-240, 148)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(34, 19)
        Me.Label13.TabIndex = 29
        Me.Label13.Text = "لغاية"
        '
        'cmbBank
        '
        Me.cmbBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBank.FormattingEnabled = True
        Me.cmbBank.Items.AddRange(New Object() {"الكل", "قيد التجهيز", "مسلم", "مدقق"})
        Me.cmbBank.Location = New System.Drawing.Point(121, 14)
        Me.cmbBank.Name = "cmbBank"
        Me.cmbBank.Size = New System.Drawing.Size(204, 27)
        Me.cmbBank.TabIndex = 43
        '
        'txtPayee
        '
        Me.txtPayee.Location = New System.Drawing.Point(121, 49)
        Me.txtPayee.Name = "txtPayee"
        Me.txtPayee.Size = New System.Drawing.Size(204, 27)
        Me.txtPayee.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(7, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 19)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Bank"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 53)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 19)
        Me.Label3.TabIndex = 29
        Me.Label3.Text = "Payee"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(6, 502)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(63, 19)
        Me.Label28.TabIndex = 74
        Me.Label28.Text = "Amount"
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(120, 498)
        Me.txtAmount.MaxLength = 200
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(204, 27)
        Me.txtAmount.TabIndex = 73
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(362, 502)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(64, 19)
        Me.Label29.TabIndex = 75
        Me.Label29.Text = "مبلغ محدد"
        '
        'frmPayCheqTableSearch
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 19.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(448, 669)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Panel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Times New Roman", 12.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPayCheqTableSearch"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DTPEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DTPStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbBank As System.Windows.Forms.ComboBox
    Friend WithEvents txtPayee As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnBeneficiaryName As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents DTPIssuedDateStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents DTPIssuedDateEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBookNo As System.Windows.Forms.Button
    Friend WithEvents txtNotebookNo As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmbChequeStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtsignaturename As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnCostCenter As System.Windows.Forms.Button
    Friend WithEvents txtCostCenter As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents cmbcurrency As System.Windows.Forms.ComboBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
End Class
