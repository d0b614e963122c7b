<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMultiAddPayable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMultiAddPayable))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTotalAmount = New System.Windows.Forms.TextBox()
        Me.txtChequecount = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtChequeNo = New System.Windows.Forms.TextBox()
        Me.txtmonthlyInstallment = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.DTPStart = New System.Windows.Forms.DateTimePicker()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cmbDist = New System.Windows.Forms.ComboBox()
        Me.txtdaydist = New System.Windows.Forms.TextBox()
        Me.lblDist = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbBankName = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnClientName = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.CkBUnderline = New System.Windows.Forms.CheckBox()
        Me.txtUnderlinecheck = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DGVCheuqe = New System.Windows.Forms.DataGridView()
        Me.ser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.No_chq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chq_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chq_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cmbkeeping = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DGVCheuqe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(383, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(216, 32)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "إضافة جماعية للشيكات"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(320, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(98, 22)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "المبلغ الإجمالي"
        '
        'txtTotalAmount
        '
        Me.txtTotalAmount.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTotalAmount.Location = New System.Drawing.Point(171, 17)
        Me.txtTotalAmount.Name = "txtTotalAmount"
        Me.txtTotalAmount.Size = New System.Drawing.Size(144, 29)
        Me.txtTotalAmount.TabIndex = 4
        '
        'txtChequecount
        '
        Me.txtChequecount.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChequecount.Location = New System.Drawing.Point(14, 17)
        Me.txtChequecount.Name = "txtChequecount"
        Me.txtChequecount.Size = New System.Drawing.Size(60, 29)
        Me.txtChequecount.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(80, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 22)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "عدد الشيكات"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(516, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 22)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "ابتداءً من الشيك"
        '
        'txtChequeNo
        '
        Me.txtChequeNo.BackColor = System.Drawing.Color.White
        Me.txtChequeNo.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtChequeNo.Location = New System.Drawing.Point(333, 19)
        Me.txtChequeNo.Name = "txtChequeNo"
        Me.txtChequeNo.Size = New System.Drawing.Size(182, 29)
        Me.txtChequeNo.TabIndex = 2
        Me.txtChequeNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtmonthlyInstallment
        '
        Me.txtmonthlyInstallment.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmonthlyInstallment.Location = New System.Drawing.Point(703, 19)
        Me.txtmonthlyInstallment.Name = "txtmonthlyInstallment"
        Me.txtmonthlyInstallment.Size = New System.Drawing.Size(99, 29)
        Me.txtmonthlyInstallment.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(806, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 22)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "قسط أول مختلف"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(398, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(73, 22)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "اعتبارا من"
        '
        'DTPStart
        '
        Me.DTPStart.CalendarFont = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPStart.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPStart.Location = New System.Drawing.Point(253, 16)
        Me.DTPStart.Name = "DTPStart"
        Me.DTPStart.Size = New System.Drawing.Size(140, 29)
        Me.DTPStart.TabIndex = 6
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(180, 18)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 22)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "بتوزيع"
        '
        'cmbDist
        '
        Me.cmbDist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDist.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.cmbDist.FormattingEnabled = True
        Me.cmbDist.Items.AddRange(New Object() {"شهري", "يومي", "عدة اشهر"})
        Me.cmbDist.Location = New System.Drawing.Point(98, 15)
        Me.cmbDist.Name = "cmbDist"
        Me.cmbDist.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbDist.Size = New System.Drawing.Size(77, 30)
        Me.cmbDist.TabIndex = 7
        '
        'txtdaydist
        '
        Me.txtdaydist.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdaydist.Location = New System.Drawing.Point(42, 15)
        Me.txtdaydist.Name = "txtdaydist"
        Me.txtdaydist.Size = New System.Drawing.Size(48, 29)
        Me.txtdaydist.TabIndex = 8
        '
        'lblDist
        '
        Me.lblDist.AutoSize = True
        Me.lblDist.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDist.Location = New System.Drawing.Point(7, 18)
        Me.lblDist.Name = "lblDist"
        Me.lblDist.Size = New System.Drawing.Size(29, 22)
        Me.lblDist.TabIndex = 25
        Me.lblDist.Text = "يوم"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(408, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 22)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "البيان"
        '
        'txtDesc
        '
        Me.txtDesc.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDesc.Location = New System.Drawing.Point(252, 17)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtDesc.Size = New System.Drawing.Size(150, 29)
        Me.txtDesc.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(847, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(39, 22)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "البنك"
        '
        'cmbBankName
        '
        Me.cmbBankName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBankName.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.cmbBankName.FormattingEnabled = True
        Me.cmbBankName.Location = New System.Drawing.Point(623, 19)
        Me.cmbBankName.Name = "cmbBankName"
        Me.cmbBankName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbBankName.Size = New System.Drawing.Size(222, 30)
        Me.cmbBankName.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(260, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(72, 22)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "اسم العميل"
        '
        'txtClientName
        '
        Me.txtClientName.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClientName.Location = New System.Drawing.Point(48, 21)
        Me.txtClientName.Name = "txtClientName"
        Me.txtClientName.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtClientName.Size = New System.Drawing.Size(209, 29)
        Me.txtClientName.TabIndex = 3
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnClientName)
        Me.GroupBox1.Controls.Add(Me.txtClientName)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cmbBankName)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtChequeNo)
        Me.GroupBox1.Location = New System.Drawing.Point(50, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(890, 63)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        '
        'btnClientName
        '
        Me.btnClientName.BackColor = System.Drawing.Color.Transparent
        Me.btnClientName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btnClientName.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClientName.Location = New System.Drawing.Point(14, 23)
        Me.btnClientName.Margin = New System.Windows.Forms.Padding(4)
        Me.btnClientName.Name = "btnClientName"
        Me.btnClientName.Size = New System.Drawing.Size(27, 25)
        Me.btnClientName.TabIndex = 81
        Me.btnClientName.Text = "..."
        Me.btnClientName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClientName.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtTotalAmount)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtChequecount)
        Me.GroupBox2.Location = New System.Drawing.Point(531, 124)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(432, 55)
        Me.GroupBox2.TabIndex = 33
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.DTPStart)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.cmbDist)
        Me.GroupBox3.Controls.Add(Me.txtdaydist)
        Me.GroupBox3.Controls.Add(Me.lblDist)
        Me.GroupBox3.Location = New System.Drawing.Point(39, 125)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(479, 55)
        Me.GroupBox3.TabIndex = 34
        Me.GroupBox3.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(606, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 22)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "مكان التحرير"
        '
        'txtPlace
        '
        Me.txtPlace.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPlace.Location = New System.Drawing.Point(456, 19)
        Me.txtPlace.Name = "txtPlace"
        Me.txtPlace.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtPlace.Size = New System.Drawing.Size(136, 29)
        Me.txtPlace.TabIndex = 10
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.CkBUnderline)
        Me.GroupBox4.Controls.Add(Me.txtUnderlinecheck)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txtPlace)
        Me.GroupBox4.Controls.Add(Me.txtmonthlyInstallment)
        Me.GroupBox4.Controls.Add(Me.txtDesc)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Location = New System.Drawing.Point(39, 186)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(924, 58)
        Me.GroupBox4.TabIndex = 37
        Me.GroupBox4.TabStop = False
        '
        'CkBUnderline
        '
        Me.CkBUnderline.AutoSize = True
        Me.CkBUnderline.Location = New System.Drawing.Point(169, 26)
        Me.CkBUnderline.Name = "CkBUnderline"
        Me.CkBUnderline.Size = New System.Drawing.Size(15, 14)
        Me.CkBUnderline.TabIndex = 39
        Me.CkBUnderline.UseVisualStyleBackColor = True
        '
        'txtUnderlinecheck
        '
        Me.txtUnderlinecheck.Font = New System.Drawing.Font("Arial", 14.25!)
        Me.txtUnderlinecheck.FormattingEnabled = True
        Me.txtUnderlinecheck.Items.AddRange(New Object() {"يصرف للمستفيد الأول", "غير قابل للتداول"})
        Me.txtUnderlinecheck.Location = New System.Drawing.Point(11, 16)
        Me.txtUnderlinecheck.Name = "txtUnderlinecheck"
        Me.txtUnderlinecheck.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtUnderlinecheck.Size = New System.Drawing.Size(152, 30)
        Me.txtUnderlinecheck.TabIndex = 38
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(186, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 22)
        Me.Label7.TabIndex = 40
        Me.Label7.Text = "التسطير"
        '
        'DGVCheuqe
        '
        Me.DGVCheuqe.AllowUserToAddRows = False
        Me.DGVCheuqe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVCheuqe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ser, Me.No_chq, Me.amount, Me.Chq_date, Me.Chq_name})
        Me.DGVCheuqe.Location = New System.Drawing.Point(39, 318)
        Me.DGVCheuqe.MultiSelect = False
        Me.DGVCheuqe.Name = "DGVCheuqe"
        Me.DGVCheuqe.ReadOnly = True
        Me.DGVCheuqe.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.DGVCheuqe.RowHeadersVisible = False
        Me.DGVCheuqe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVCheuqe.Size = New System.Drawing.Size(904, 151)
        Me.DGVCheuqe.TabIndex = 38
        '
        'ser
        '
        Me.ser.DataPropertyName = "ser"
        Me.ser.HeaderText = "تسلسل"
        Me.ser.Name = "ser"
        Me.ser.ReadOnly = True
        Me.ser.Width = 70
        '
        'No_chq
        '
        Me.No_chq.DataPropertyName = "No_chq"
        Me.No_chq.HeaderText = "رقم الشيك"
        Me.No_chq.Name = "No_chq"
        Me.No_chq.ReadOnly = True
        '
        'amount
        '
        Me.amount.DataPropertyName = "amount"
        Me.amount.HeaderText = "قيمة الشيك"
        Me.amount.Name = "amount"
        Me.amount.ReadOnly = True
        '
        'Chq_date
        '
        Me.Chq_date.DataPropertyName = "Chq_date"
        Me.Chq_date.HeaderText = "تاريخ الاستحقاق"
        Me.Chq_date.Name = "Chq_date"
        Me.Chq_date.ReadOnly = True
        Me.Chq_date.Width = 150
        '
        'Chq_name
        '
        Me.Chq_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Chq_name.DataPropertyName = "Chq_name"
        Me.Chq_name.HeaderText = "اسم العميل"
        Me.Chq_name.Name = "Chq_name"
        Me.Chq_name.ReadOnly = True
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(537, 500)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(101, 38)
        Me.btnOk.TabIndex = 12
        Me.btnOk.Text = "موافق"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(344, 500)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(101, 38)
        Me.btnClose.TabIndex = 13
        Me.btnClose.Text = "إلغاء"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cmbkeeping)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Location = New System.Drawing.Point(532, 247)
        Me.GroupBox5.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox5.Size = New System.Drawing.Size(430, 62)
        Me.GroupBox5.TabIndex = 39
        Me.GroupBox5.TabStop = False
        '
        'cmbkeeping
        '
        Me.cmbkeeping.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbkeeping.FormattingEnabled = True
        Me.cmbkeeping.Location = New System.Drawing.Point(47, 24)
        Me.cmbkeeping.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.cmbkeeping.Name = "cmbkeeping"
        Me.cmbkeeping.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.cmbkeeping.Size = New System.Drawing.Size(255, 21)
        Me.cmbkeeping.TabIndex = 14
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(309, 27)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 18)
        Me.Label13.TabIndex = 59
        Me.Label13.Text = "عهدة الشيك"
        '
        'frmMultiAddPayable
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(983, 550)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.DGVCheuqe)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMultiAddPayable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "إضافة جماعية للشيكات"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.DGVCheuqe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTotalAmount As System.Windows.Forms.TextBox
    Friend WithEvents txtChequecount As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtChequeNo As System.Windows.Forms.TextBox
    Friend WithEvents txtmonthlyInstallment As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents DTPStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbDist As System.Windows.Forms.ComboBox
    Friend WithEvents txtdaydist As System.Windows.Forms.TextBox
    Friend WithEvents lblDist As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbBankName As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPlace As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents DGVCheuqe As System.Windows.Forms.DataGridView
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents CkBUnderline As System.Windows.Forms.CheckBox
    Friend WithEvents txtUnderlinecheck As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents No_chq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chq_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chq_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbkeeping As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnClientName As System.Windows.Forms.Button
End Class
