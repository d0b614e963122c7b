<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceivableMultiAdd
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReceivableMultiAdd))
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
        Me.txtCheckstatement = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbBankName = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbkeeping = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CkBUnderline = New System.Windows.Forms.CheckBox()
        Me.txtUnderlinecheck = New System.Windows.Forms.ComboBox()
        Me.DGVCheuqe = New System.Windows.Forms.DataGridView()
        Me.ser = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.No_chq = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chq_date = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chq_name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtsignaturename = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblTafaqet = New System.Windows.Forms.Label()
        Me.CkBDate = New System.Windows.Forms.CheckBox()
        Me.lblcurrency = New System.Windows.Forms.Label()
        Me.cmbcurrency1 = New System.Windows.Forms.ComboBox()
        Me.btnUpdateRow = New System.Windows.Forms.Button()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtBeneficiaryName = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnBeneficiaryName = New System.Windows.Forms.Button()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btnClientName = New System.Windows.Forms.Button()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DGVCheuqe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtTotalAmount
        '
        resources.ApplyResources(Me.txtTotalAmount, "txtTotalAmount")
        Me.txtTotalAmount.Name = "txtTotalAmount"
        '
        'txtChequecount
        '
        resources.ApplyResources(Me.txtChequecount, "txtChequecount")
        Me.txtChequecount.Name = "txtChequecount"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtChequeNo
        '
        resources.ApplyResources(Me.txtChequeNo, "txtChequeNo")
        Me.txtChequeNo.BackColor = System.Drawing.Color.White
        Me.txtChequeNo.Name = "txtChequeNo"
        '
        'txtmonthlyInstallment
        '
        resources.ApplyResources(Me.txtmonthlyInstallment, "txtmonthlyInstallment")
        Me.txtmonthlyInstallment.Name = "txtmonthlyInstallment"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'DTPStart
        '
        resources.ApplyResources(Me.DTPStart, "DTPStart")
        Me.DTPStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DTPStart.Name = "DTPStart"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'cmbDist
        '
        resources.ApplyResources(Me.cmbDist, "cmbDist")
        Me.cmbDist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDist.FormattingEnabled = True
        Me.cmbDist.Items.AddRange(New Object() {resources.GetString("cmbDist.Items"), resources.GetString("cmbDist.Items1"), resources.GetString("cmbDist.Items2")})
        Me.cmbDist.Name = "cmbDist"
        '
        'txtdaydist
        '
        resources.ApplyResources(Me.txtdaydist, "txtdaydist")
        Me.txtdaydist.Name = "txtdaydist"
        '
        'lblDist
        '
        resources.ApplyResources(Me.lblDist, "lblDist")
        Me.lblDist.Name = "lblDist"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtCheckstatement
        '
        resources.ApplyResources(Me.txtCheckstatement, "txtCheckstatement")
        Me.txtCheckstatement.Name = "txtCheckstatement"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'cmbBankName
        '
        resources.ApplyResources(Me.cmbBankName, "cmbBankName")
        Me.cmbBankName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBankName.FormattingEnabled = True
        Me.cmbBankName.Name = "cmbBankName"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.cmbkeeping)
        Me.GroupBox1.Controls.Add(Me.cmbBankName)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtChequeNo)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cmbkeeping
        '
        resources.ApplyResources(Me.cmbkeeping, "cmbkeeping")
        Me.cmbkeeping.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbkeeping.FormattingEnabled = True
        Me.cmbkeeping.Name = "cmbkeeping"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtTotalAmount)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtChequecount)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.DTPStart)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.cmbDist)
        Me.GroupBox3.Controls.Add(Me.txtdaydist)
        Me.GroupBox3.Controls.Add(Me.lblDist)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtPlace
        '
        resources.ApplyResources(Me.txtPlace, "txtPlace")
        Me.txtPlace.Name = "txtPlace"
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.CkBUnderline)
        Me.GroupBox4.Controls.Add(Me.txtUnderlinecheck)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.txtmonthlyInstallment)
        Me.GroupBox4.Controls.Add(Me.txtPlace)
        Me.GroupBox4.Controls.Add(Me.txtCheckstatement)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'CkBUnderline
        '
        resources.ApplyResources(Me.CkBUnderline, "CkBUnderline")
        Me.CkBUnderline.Name = "CkBUnderline"
        Me.CkBUnderline.UseVisualStyleBackColor = True
        '
        'txtUnderlinecheck
        '
        resources.ApplyResources(Me.txtUnderlinecheck, "txtUnderlinecheck")
        Me.txtUnderlinecheck.FormattingEnabled = True
        Me.txtUnderlinecheck.Items.AddRange(New Object() {resources.GetString("txtUnderlinecheck.Items"), resources.GetString("txtUnderlinecheck.Items1")})
        Me.txtUnderlinecheck.Name = "txtUnderlinecheck"
        '
        'DGVCheuqe
        '
        resources.ApplyResources(Me.DGVCheuqe, "DGVCheuqe")
        Me.DGVCheuqe.AllowUserToAddRows = False
        Me.DGVCheuqe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVCheuqe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ser, Me.No_chq, Me.amount, Me.Chq_date, Me.Chq_name})
        Me.DGVCheuqe.MultiSelect = False
        Me.DGVCheuqe.Name = "DGVCheuqe"
        Me.DGVCheuqe.ReadOnly = True
        Me.DGVCheuqe.RowHeadersVisible = False
        Me.DGVCheuqe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ser
        '
        Me.ser.DataPropertyName = "ser"
        resources.ApplyResources(Me.ser, "ser")
        Me.ser.Name = "ser"
        Me.ser.ReadOnly = True
        '
        'No_chq
        '
        Me.No_chq.DataPropertyName = "No_chq"
        resources.ApplyResources(Me.No_chq, "No_chq")
        Me.No_chq.Name = "No_chq"
        Me.No_chq.ReadOnly = True
        '
        'amount
        '
        Me.amount.DataPropertyName = "amount"
        resources.ApplyResources(Me.amount, "amount")
        Me.amount.Name = "amount"
        Me.amount.ReadOnly = True
        '
        'Chq_date
        '
        Me.Chq_date.DataPropertyName = "Chq_date"
        resources.ApplyResources(Me.Chq_date, "Chq_date")
        Me.Chq_date.Name = "Chq_date"
        Me.Chq_date.ReadOnly = True
        '
        'Chq_name
        '
        Me.Chq_name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.Chq_name.DataPropertyName = "Chq_name"
        resources.ApplyResources(Me.Chq_name, "Chq_name")
        Me.Chq_name.Name = "Chq_name"
        Me.Chq_name.ReadOnly = True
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
        'GroupBox5
        '
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Controls.Add(Me.txtsignaturename)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'txtsignaturename
        '
        resources.ApplyResources(Me.txtsignaturename, "txtsignaturename")
        Me.txtsignaturename.Name = "txtsignaturename"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'lblTafaqet
        '
        resources.ApplyResources(Me.lblTafaqet, "lblTafaqet")
        Me.lblTafaqet.Name = "lblTafaqet"
        '
        'CkBDate
        '
        resources.ApplyResources(Me.CkBDate, "CkBDate")
        Me.CkBDate.Name = "CkBDate"
        Me.CkBDate.UseVisualStyleBackColor = True
        '
        'lblcurrency
        '
        resources.ApplyResources(Me.lblcurrency, "lblcurrency")
        Me.lblcurrency.Name = "lblcurrency"
        '
        'cmbcurrency1
        '
        resources.ApplyResources(Me.cmbcurrency1, "cmbcurrency1")
        Me.cmbcurrency1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcurrency1.FormattingEnabled = True
        Me.cmbcurrency1.Name = "cmbcurrency1"
        '
        'btnUpdateRow
        '
        resources.ApplyResources(Me.btnUpdateRow, "btnUpdateRow")
        Me.btnUpdateRow.BackColor = System.Drawing.Color.Transparent
        Me.btnUpdateRow.BackgroundImage = My.Resources.Resources._1458249123_file_document_paper_blue_g38802
        Me.btnUpdateRow.Name = "btnUpdateRow"
        Me.btnUpdateRow.UseVisualStyleBackColor = False
        '
        'GroupBox6
        '
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Controls.Add(Me.txtBeneficiaryName)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.btnBeneficiaryName)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'txtBeneficiaryName
        '
        resources.ApplyResources(Me.txtBeneficiaryName, "txtBeneficiaryName")
        Me.txtBeneficiaryName.Name = "txtBeneficiaryName"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'btnBeneficiaryName
        '
        resources.ApplyResources(Me.btnBeneficiaryName, "btnBeneficiaryName")
        Me.btnBeneficiaryName.BackColor = System.Drawing.Color.Transparent
        Me.btnBeneficiaryName.Name = "btnBeneficiaryName"
        Me.btnBeneficiaryName.UseVisualStyleBackColor = False
        '
        'txtClientName
        '
        resources.ApplyResources(Me.txtClientName, "txtClientName")
        Me.txtClientName.Name = "txtClientName"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'btnClientName
        '
        resources.ApplyResources(Me.btnClientName, "btnClientName")
        Me.btnClientName.BackColor = System.Drawing.Color.Transparent
        Me.btnClientName.Name = "btnClientName"
        Me.btnClientName.UseVisualStyleBackColor = False
        '
        'GroupBox7
        '
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Controls.Add(Me.btnClientName)
        Me.GroupBox7.Controls.Add(Me.txtClientName)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'frmReceivableMultiAdd
        '
        Me.AcceptButton = Me.btnOk
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.btnUpdateRow)
        Me.Controls.Add(Me.cmbcurrency1)
        Me.Controls.Add(Me.lblcurrency)
        Me.Controls.Add(Me.CkBDate)
        Me.Controls.Add(Me.lblTafaqet)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.DGVCheuqe)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox6)
        Me.DoubleBuffered = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReceivableMultiAdd"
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
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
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
    Friend WithEvents txtCheckstatement As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbBankName As System.Windows.Forms.ComboBox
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
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtsignaturename As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblTafaqet As System.Windows.Forms.Label
    Friend WithEvents CkBDate As System.Windows.Forms.CheckBox
    Friend WithEvents lblcurrency As System.Windows.Forms.Label
    Friend WithEvents cmbcurrency1 As System.Windows.Forms.ComboBox
    Friend WithEvents btnUpdateRow As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents btnClientName As System.Windows.Forms.Button
    Friend WithEvents txtBeneficiaryName As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnBeneficiaryName As System.Windows.Forms.Button
    Friend WithEvents cmbkeeping As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents No_chq As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chq_date As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chq_name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
End Class
