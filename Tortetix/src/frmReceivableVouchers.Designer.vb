<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceivableVouchers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReceivableVouchers))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtVoucherNo = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpVoucherDate = New System.Windows.Forms.DateTimePicker()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbkeeping = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbPayTo = New System.Windows.Forms.ComboBox()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.cmbPayDesc = New System.Windows.Forms.ComboBox()
        Me.btnClient = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTafaqet = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.cmbCurrency = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbTransfer = New System.Windows.Forms.RadioButton()
        Me.rbVisa = New System.Windows.Forms.RadioButton()
        Me.rbChq = New System.Windows.Forms.RadioButton()
        Me.rbCash = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnPayto = New System.Windows.Forms.Button()
        Me.txtPayName = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.DGVPayVoucher = New System.Windows.Forms.DataGridView()
        Me.chqno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IssueDate = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnadd = New System.Windows.Forms.ToolStripButton()
        Me.btnrepeat = New System.Windows.Forms.ToolStripButton()
        Me.btnupdate = New System.Windows.Forms.ToolStripButton()
        Me.btnsave = New System.Windows.Forms.ToolStripButton()
        Me.btnsearch = New System.Windows.Forms.ToolStripButton()
        Me.btnfirst = New System.Windows.Forms.ToolStripButton()
        Me.btnprevious = New System.Windows.Forms.ToolStripButton()
        Me.lblCounter = New System.Windows.Forms.ToolStripButton()
        Me.btnnextrec = New System.Windows.Forms.ToolStripButton()
        Me.btnlast = New System.Windows.Forms.ToolStripButton()
        Me.btndelete = New System.Windows.Forms.ToolStripButton()
        Me.btnExit = New System.Windows.Forms.ToolStripButton()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        Me.TSBHeader = New System.Windows.Forms.ToolStripButton()
        Me.TSBFooter = New System.Windows.Forms.ToolStripButton()
        Me.btnCheckExchange = New System.Windows.Forms.ToolStripButton()
        Me.lblid = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnDeleteRow = New System.Windows.Forms.Button()
        Me.btnAddAll = New System.Windows.Forms.Button()
        Me.GBTransfer = New System.Windows.Forms.GroupBox()
        Me.cmbBank = New System.Windows.Forms.ComboBox()
        Me.txtTransferNo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.DGVPayVoucher, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GBTransfer.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'txtVoucherNo
        '
        resources.ApplyResources(Me.txtVoucherNo, "txtVoucherNo")
        Me.txtVoucherNo.Name = "txtVoucherNo"
        Me.ToolTip1.SetToolTip(Me.txtVoucherNo, resources.GetString("txtVoucherNo.ToolTip"))
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'dtpVoucherDate
        '
        resources.ApplyResources(Me.dtpVoucherDate, "dtpVoucherDate")
        Me.dtpVoucherDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVoucherDate.Name = "dtpVoucherDate"
        Me.ToolTip1.SetToolTip(Me.dtpVoucherDate, resources.GetString("dtpVoucherDate.ToolTip"))
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.cmbkeeping)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.dtpVoucherDate)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtVoucherNo)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox1, resources.GetString("GroupBox1.ToolTip"))
        '
        'cmbkeeping
        '
        resources.ApplyResources(Me.cmbkeeping, "cmbkeeping")
        Me.cmbkeeping.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbkeeping.FormattingEnabled = True
        Me.cmbkeeping.Name = "cmbkeeping"
        Me.ToolTip1.SetToolTip(Me.cmbkeeping, resources.GetString("cmbkeeping.ToolTip"))
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        Me.ToolTip1.SetToolTip(Me.Label11, resources.GetString("Label11.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'cmbPayTo
        '
        resources.ApplyResources(Me.cmbPayTo, "cmbPayTo")
        Me.cmbPayTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayTo.FormattingEnabled = True
        Me.cmbPayTo.Items.AddRange(New Object() {resources.GetString("cmbPayTo.Items"), resources.GetString("cmbPayTo.Items1"), resources.GetString("cmbPayTo.Items2")})
        Me.cmbPayTo.Name = "cmbPayTo"
        Me.ToolTip1.SetToolTip(Me.cmbPayTo, resources.GetString("cmbPayTo.ToolTip"))
        '
        'txtClientName
        '
        resources.ApplyResources(Me.txtClientName, "txtClientName")
        Me.txtClientName.Name = "txtClientName"
        Me.ToolTip1.SetToolTip(Me.txtClientName, resources.GetString("txtClientName.ToolTip"))
        '
        'cmbPayDesc
        '
        resources.ApplyResources(Me.cmbPayDesc, "cmbPayDesc")
        Me.cmbPayDesc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayDesc.FormattingEnabled = True
        Me.cmbPayDesc.Items.AddRange(New Object() {resources.GetString("cmbPayDesc.Items"), resources.GetString("cmbPayDesc.Items1"), resources.GetString("cmbPayDesc.Items2")})
        Me.cmbPayDesc.Name = "cmbPayDesc"
        Me.ToolTip1.SetToolTip(Me.cmbPayDesc, resources.GetString("cmbPayDesc.ToolTip"))
        '
        'btnClient
        '
        resources.ApplyResources(Me.btnClient, "btnClient")
        Me.btnClient.Name = "btnClient"
        Me.ToolTip1.SetToolTip(Me.btnClient, resources.GetString("btnClient.ToolTip"))
        Me.btnClient.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.btnClient)
        Me.GroupBox2.Controls.Add(Me.cmbPayTo)
        Me.GroupBox2.Controls.Add(Me.cmbPayDesc)
        Me.GroupBox2.Controls.Add(Me.txtClientName)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox2, resources.GetString("GroupBox2.ToolTip"))
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.lblTafaqet)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.txtAmount)
        Me.GroupBox3.Controls.Add(Me.cmbCurrency)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox3, resources.GetString("GroupBox3.ToolTip"))
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        Me.ToolTip1.SetToolTip(Me.Label7, resources.GetString("Label7.ToolTip"))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        Me.ToolTip1.SetToolTip(Me.Label4, resources.GetString("Label4.ToolTip"))
        '
        'lblTafaqet
        '
        resources.ApplyResources(Me.lblTafaqet, "lblTafaqet")
        Me.lblTafaqet.Name = "lblTafaqet"
        Me.ToolTip1.SetToolTip(Me.lblTafaqet, resources.GetString("lblTafaqet.ToolTip"))
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        Me.ToolTip1.SetToolTip(Me.Label5, resources.GetString("Label5.ToolTip"))
        '
        'txtAmount
        '
        resources.ApplyResources(Me.txtAmount, "txtAmount")
        Me.txtAmount.Name = "txtAmount"
        Me.ToolTip1.SetToolTip(Me.txtAmount, resources.GetString("txtAmount.ToolTip"))
        '
        'cmbCurrency
        '
        resources.ApplyResources(Me.cmbCurrency, "cmbCurrency")
        Me.cmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCurrency.FormattingEnabled = True
        Me.cmbCurrency.Items.AddRange(New Object() {resources.GetString("cmbCurrency.Items"), resources.GetString("cmbCurrency.Items1")})
        Me.cmbCurrency.Name = "cmbCurrency"
        Me.ToolTip1.SetToolTip(Me.cmbCurrency, resources.GetString("cmbCurrency.ToolTip"))
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.rbTransfer)
        Me.GroupBox4.Controls.Add(Me.rbVisa)
        Me.GroupBox4.Controls.Add(Me.rbChq)
        Me.GroupBox4.Controls.Add(Me.rbCash)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox4, resources.GetString("GroupBox4.ToolTip"))
        '
        'rbTransfer
        '
        resources.ApplyResources(Me.rbTransfer, "rbTransfer")
        Me.rbTransfer.Name = "rbTransfer"
        Me.ToolTip1.SetToolTip(Me.rbTransfer, resources.GetString("rbTransfer.ToolTip"))
        Me.rbTransfer.UseVisualStyleBackColor = True
        '
        'rbVisa
        '
        resources.ApplyResources(Me.rbVisa, "rbVisa")
        Me.rbVisa.Name = "rbVisa"
        Me.ToolTip1.SetToolTip(Me.rbVisa, resources.GetString("rbVisa.ToolTip"))
        Me.rbVisa.UseVisualStyleBackColor = True
        '
        'rbChq
        '
        resources.ApplyResources(Me.rbChq, "rbChq")
        Me.rbChq.Checked = True
        Me.rbChq.Name = "rbChq"
        Me.rbChq.TabStop = True
        Me.ToolTip1.SetToolTip(Me.rbChq, resources.GetString("rbChq.ToolTip"))
        Me.rbChq.UseVisualStyleBackColor = True
        '
        'rbCash
        '
        resources.ApplyResources(Me.rbCash, "rbCash")
        Me.rbCash.Name = "rbCash"
        Me.ToolTip1.SetToolTip(Me.rbCash, resources.GetString("rbCash.ToolTip"))
        Me.rbCash.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.btnPayto)
        Me.GroupBox5.Controls.Add(Me.txtPayName)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.txtDesc)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GroupBox5, resources.GetString("GroupBox5.ToolTip"))
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        Me.ToolTip1.SetToolTip(Me.Label6, resources.GetString("Label6.ToolTip"))
        '
        'btnPayto
        '
        resources.ApplyResources(Me.btnPayto, "btnPayto")
        Me.btnPayto.Name = "btnPayto"
        Me.ToolTip1.SetToolTip(Me.btnPayto, resources.GetString("btnPayto.ToolTip"))
        Me.btnPayto.UseVisualStyleBackColor = True
        '
        'txtPayName
        '
        resources.ApplyResources(Me.txtPayName, "txtPayName")
        Me.txtPayName.Name = "txtPayName"
        Me.ToolTip1.SetToolTip(Me.txtPayName, resources.GetString("txtPayName.ToolTip"))
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        Me.ToolTip1.SetToolTip(Me.Label8, resources.GetString("Label8.ToolTip"))
        '
        'txtDesc
        '
        resources.ApplyResources(Me.txtDesc, "txtDesc")
        Me.txtDesc.Name = "txtDesc"
        Me.ToolTip1.SetToolTip(Me.txtDesc, resources.GetString("txtDesc.ToolTip"))
        '
        'DGVPayVoucher
        '
        resources.ApplyResources(Me.DGVPayVoucher, "DGVPayVoucher")
        Me.DGVPayVoucher.AllowUserToAddRows = False
        Me.DGVPayVoucher.AllowUserToDeleteRows = False
        Me.DGVPayVoucher.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGVPayVoucher.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.DisplayedCellsExceptHeaders
        Me.DGVPayVoucher.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 14.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVPayVoucher.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVPayVoucher.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVPayVoucher.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.chqno, Me.Amount, Me.IssueDate})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 14.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPayVoucher.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVPayVoucher.EnableHeadersVisualStyles = False
        Me.DGVPayVoucher.MultiSelect = False
        Me.DGVPayVoucher.Name = "DGVPayVoucher"
        Me.DGVPayVoucher.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        Me.DGVPayVoucher.RowTemplate.Height = 29
        Me.DGVPayVoucher.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGVPayVoucher.ShowCellErrors = False
        Me.DGVPayVoucher.ShowRowErrors = False
        Me.ToolTip1.SetToolTip(Me.DGVPayVoucher, resources.GetString("DGVPayVoucher.ToolTip"))
        '
        'chqno
        '
        Me.chqno.DataPropertyName = "chqno"
        DataGridViewCellStyle3.NullValue = Nothing
        Me.chqno.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.chqno, "chqno")
        Me.chqno.Name = "chqno"
        '
        'Amount
        '
        Me.Amount.DataPropertyName = "Amount"
        DataGridViewCellStyle4.Format = "N3"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Amount, "Amount")
        Me.Amount.Name = "Amount"
        '
        'IssueDate
        '
        Me.IssueDate.DataPropertyName = "IssueDate"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.Format = "d"
        Me.IssueDate.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.IssueDate, "IssueDate")
        Me.IssueDate.Name = "IssueDate"
        Me.IssueDate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.IssueDate.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnadd, Me.btnrepeat, Me.btnupdate, Me.btnsave, Me.btnsearch, Me.btnfirst, Me.btnprevious, Me.lblCounter, Me.btnnextrec, Me.btnlast, Me.btndelete, Me.btnExit, Me.btnPrint, Me.TSBHeader, Me.TSBFooter, Me.btnCheckExchange})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolTip1.SetToolTip(Me.ToolStrip2, resources.GetString("ToolStrip2.ToolTip"))
        '
        'btnadd
        '
        resources.ApplyResources(Me.btnadd, "btnadd")
        Me.btnadd.Name = "btnadd"
        '
        'btnrepeat
        '
        resources.ApplyResources(Me.btnrepeat, "btnrepeat")
        Me.btnrepeat.Image = My.Resources.Resources.repeat
        Me.btnrepeat.Name = "btnrepeat"
        '
        'btnupdate
        '
        resources.ApplyResources(Me.btnupdate, "btnupdate")
        Me.btnupdate.Name = "btnupdate"
        '
        'btnsave
        '
        resources.ApplyResources(Me.btnsave, "btnsave")
        Me.btnsave.Name = "btnsave"
        '
        'btnsearch
        '
        resources.ApplyResources(Me.btnsearch, "btnsearch")
        Me.btnsearch.Name = "btnsearch"
        '
        'btnfirst
        '
        resources.ApplyResources(Me.btnfirst, "btnfirst")
        Me.btnfirst.Name = "btnfirst"
        '
        'btnprevious
        '
        resources.ApplyResources(Me.btnprevious, "btnprevious")
        Me.btnprevious.Name = "btnprevious"
        '
        'lblCounter
        '
        resources.ApplyResources(Me.lblCounter, "lblCounter")
        Me.lblCounter.BackColor = System.Drawing.Color.White
        Me.lblCounter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblCounter.Name = "lblCounter"
        '
        'btnnextrec
        '
        resources.ApplyResources(Me.btnnextrec, "btnnextrec")
        Me.btnnextrec.Name = "btnnextrec"
        '
        'btnlast
        '
        resources.ApplyResources(Me.btnlast, "btnlast")
        Me.btnlast.Name = "btnlast"
        '
        'btndelete
        '
        resources.ApplyResources(Me.btndelete, "btndelete")
        Me.btndelete.Name = "btndelete"
        '
        'btnExit
        '
        resources.ApplyResources(Me.btnExit, "btnExit")
        Me.btnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnExit.DoubleClickEnabled = True
        Me.btnExit.Image = My.Resources.Resources.close1
        Me.btnExit.Name = "btnExit"
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        '
        'TSBHeader
        '
        resources.ApplyResources(Me.TSBHeader, "TSBHeader")
        Me.TSBHeader.Name = "TSBHeader"
        '
        'TSBFooter
        '
        resources.ApplyResources(Me.TSBFooter, "TSBFooter")
        Me.TSBFooter.Image = My.Resources.Resources.footer
        Me.TSBFooter.Name = "TSBFooter"
        '
        'btnCheckExchange
        '
        resources.ApplyResources(Me.btnCheckExchange, "btnCheckExchange")
        Me.btnCheckExchange.Name = "btnCheckExchange"
        '
        'lblid
        '
        resources.ApplyResources(Me.lblid, "lblid")
        Me.lblid.Name = "lblid"
        Me.ToolTip1.SetToolTip(Me.lblid, resources.GetString("lblid.ToolTip"))
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.btnDeleteRow)
        Me.Panel1.Controls.Add(Me.btnAddAll)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.DGVPayVoucher)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.GBTransfer)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'btnDeleteRow
        '
        resources.ApplyResources(Me.btnDeleteRow, "btnDeleteRow")
        Me.btnDeleteRow.Image = My.Resources.Resources.delRow
        Me.btnDeleteRow.Name = "btnDeleteRow"
        Me.ToolTip1.SetToolTip(Me.btnDeleteRow, resources.GetString("btnDeleteRow.ToolTip"))
        Me.btnDeleteRow.UseVisualStyleBackColor = True
        '
        'btnAddAll
        '
        resources.ApplyResources(Me.btnAddAll, "btnAddAll")
        Me.btnAddAll.Image = My.Resources.Resources.multiRow
        Me.btnAddAll.Name = "btnAddAll"
        Me.ToolTip1.SetToolTip(Me.btnAddAll, resources.GetString("btnAddAll.ToolTip"))
        Me.btnAddAll.UseVisualStyleBackColor = True
        '
        'GBTransfer
        '
        resources.ApplyResources(Me.GBTransfer, "GBTransfer")
        Me.GBTransfer.Controls.Add(Me.cmbBank)
        Me.GBTransfer.Controls.Add(Me.txtTransferNo)
        Me.GBTransfer.Controls.Add(Me.Label9)
        Me.GBTransfer.Controls.Add(Me.Label10)
        Me.GBTransfer.Name = "GBTransfer"
        Me.GBTransfer.TabStop = False
        Me.ToolTip1.SetToolTip(Me.GBTransfer, resources.GetString("GBTransfer.ToolTip"))
        '
        'cmbBank
        '
        resources.ApplyResources(Me.cmbBank, "cmbBank")
        Me.cmbBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBank.FormattingEnabled = True
        Me.cmbBank.Name = "cmbBank"
        Me.ToolTip1.SetToolTip(Me.cmbBank, resources.GetString("cmbBank.ToolTip"))
        '
        'txtTransferNo
        '
        resources.ApplyResources(Me.txtTransferNo, "txtTransferNo")
        Me.txtTransferNo.Name = "txtTransferNo"
        Me.ToolTip1.SetToolTip(Me.txtTransferNo, resources.GetString("txtTransferNo.ToolTip"))
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        Me.ToolTip1.SetToolTip(Me.Label9, resources.GetString("Label9.ToolTip"))
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        Me.ToolTip1.SetToolTip(Me.Label10, resources.GetString("Label10.ToolTip"))
        '
        'frmReceivableVouchers
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblid)
        Me.Controls.Add(Me.ToolStrip2)
        Me.DoubleBuffered = True
        Me.Name = "frmReceivableVouchers"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.DGVPayVoucher, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GBTransfer.ResumeLayout(False)
        Me.GBTransfer.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtVoucherNo As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpVoucherDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbPayTo As System.Windows.Forms.ComboBox
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents cmbPayDesc As System.Windows.Forms.ComboBox
    Friend WithEvents btnClient As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbVisa As System.Windows.Forms.RadioButton
    Friend WithEvents rbCash As System.Windows.Forms.RadioButton
    Friend WithEvents rbChq As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents cmbCurrency As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblTafaqet As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents DGVPayVoucher As System.Windows.Forms.DataGridView
    Friend WithEvents btnadd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnrepeat As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnupdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnfirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnprevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblCounter As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnnextrec As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnlast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btndelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCheckExchange As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblid As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TSBHeader As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBFooter As System.Windows.Forms.ToolStripButton
    Friend WithEvents rbTransfer As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnAddAll As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnDeleteRow As System.Windows.Forms.Button
    Friend WithEvents chqno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IssueDate As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents GBTransfer As System.Windows.Forms.GroupBox
    Friend WithEvents txtTransferNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbBank As System.Windows.Forms.ComboBox
    Friend WithEvents cmbkeeping As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnPayto As System.Windows.Forms.Button
    Friend WithEvents txtPayName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
