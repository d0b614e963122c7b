<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceiptVouchers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReceiptVouchers))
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbPayTo = New System.Windows.Forms.ComboBox()
        Me.txtPayName = New System.Windows.Forms.TextBox()
        Me.cmbPayDesc = New System.Windows.Forms.ComboBox()
        Me.btnPayto = New System.Windows.Forms.Button()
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
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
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
        Me.GBCheque = New System.Windows.Forms.GroupBox()
        Me.DGVPayVoucher = New System.Windows.Forms.DataGridView()
        Me.chqno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IssueDate = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnDeleteRow = New System.Windows.Forms.Button()
        Me.btnAddAll = New System.Windows.Forms.Button()
        Me.lblUnderline = New System.Windows.Forms.Label()
        Me.CkBCrossing = New System.Windows.Forms.CheckBox()
        Me.cmbCrossing = New System.Windows.Forms.ComboBox()
        Me.cmbkeeping = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GBTransfer = New System.Windows.Forms.GroupBox()
        Me.cmbBank = New System.Windows.Forms.ComboBox()
        Me.txtTransferNo = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GBCheque.SuspendLayout()
        CType(Me.DGVPayVoucher, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBTransfer.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtVoucherNo
        '
        resources.ApplyResources(Me.txtVoucherNo, "txtVoucherNo")
        Me.txtVoucherNo.Name = "txtVoucherNo"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'dtpVoucherDate
        '
        resources.ApplyResources(Me.dtpVoucherDate, "dtpVoucherDate")
        Me.dtpVoucherDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVoucherDate.Name = "dtpVoucherDate"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.dtpVoucherDate)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtVoucherNo)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'cmbPayTo
        '
        Me.cmbPayTo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayTo.FormattingEnabled = True
        Me.cmbPayTo.Items.AddRange(New Object() {resources.GetString("cmbPayTo.Items"), resources.GetString("cmbPayTo.Items1"), resources.GetString("cmbPayTo.Items2")})
        resources.ApplyResources(Me.cmbPayTo, "cmbPayTo")
        Me.cmbPayTo.Name = "cmbPayTo"
        '
        'txtPayName
        '
        resources.ApplyResources(Me.txtPayName, "txtPayName")
        Me.txtPayName.Name = "txtPayName"
        '
        'cmbPayDesc
        '
        Me.cmbPayDesc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPayDesc.FormattingEnabled = True
        Me.cmbPayDesc.Items.AddRange(New Object() {resources.GetString("cmbPayDesc.Items"), resources.GetString("cmbPayDesc.Items1"), resources.GetString("cmbPayDesc.Items2")})
        resources.ApplyResources(Me.cmbPayDesc, "cmbPayDesc")
        Me.cmbPayDesc.Name = "cmbPayDesc"
        '
        'btnPayto
        '
        resources.ApplyResources(Me.btnPayto, "btnPayto")
        Me.btnPayto.Name = "btnPayto"
        Me.btnPayto.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.btnPayto)
        Me.GroupBox2.Controls.Add(Me.cmbPayTo)
        Me.GroupBox2.Controls.Add(Me.cmbPayDesc)
        Me.GroupBox2.Controls.Add(Me.txtPayName)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'lblTafaqet
        '
        resources.ApplyResources(Me.lblTafaqet, "lblTafaqet")
        Me.lblTafaqet.Name = "lblTafaqet"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtAmount
        '
        resources.ApplyResources(Me.txtAmount, "txtAmount")
        Me.txtAmount.Name = "txtAmount"
        '
        'cmbCurrency
        '
        Me.cmbCurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbCurrency, "cmbCurrency")
        Me.cmbCurrency.FormattingEnabled = True
        Me.cmbCurrency.Items.AddRange(New Object() {resources.GetString("cmbCurrency.Items"), resources.GetString("cmbCurrency.Items1")})
        Me.cmbCurrency.Name = "cmbCurrency"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbTransfer)
        Me.GroupBox4.Controls.Add(Me.rbVisa)
        Me.GroupBox4.Controls.Add(Me.rbChq)
        Me.GroupBox4.Controls.Add(Me.rbCash)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'rbTransfer
        '
        resources.ApplyResources(Me.rbTransfer, "rbTransfer")
        Me.rbTransfer.Name = "rbTransfer"
        Me.rbTransfer.UseVisualStyleBackColor = True
        '
        'rbVisa
        '
        resources.ApplyResources(Me.rbVisa, "rbVisa")
        Me.rbVisa.Name = "rbVisa"
        Me.rbVisa.UseVisualStyleBackColor = True
        '
        'rbChq
        '
        resources.ApplyResources(Me.rbChq, "rbChq")
        Me.rbChq.Checked = True
        Me.rbChq.Name = "rbChq"
        Me.rbChq.TabStop = True
        Me.rbChq.UseVisualStyleBackColor = True
        '
        'rbCash
        '
        resources.ApplyResources(Me.rbCash, "rbCash")
        Me.rbCash.Name = "rbCash"
        Me.rbCash.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.txtDesc)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtDesc
        '
        resources.ApplyResources(Me.txtDesc, "txtDesc")
        Me.txtDesc.Name = "txtDesc"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnadd, Me.btnrepeat, Me.btnupdate, Me.btnsave, Me.btnsearch, Me.btnfirst, Me.btnprevious, Me.lblCounter, Me.btnnextrec, Me.btnlast, Me.btndelete, Me.btnExit, Me.btnPrint, Me.TSBHeader, Me.TSBFooter, Me.btnCheckExchange})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'btnadd
        '
        resources.ApplyResources(Me.btnadd, "btnadd")
        Me.btnadd.Name = "btnadd"
        '
        'btnrepeat
        '
        resources.ApplyResources(Me.btnrepeat, "btnrepeat")
        Me.btnrepeat.Image = Global.Tortetix.My.Resources.Resources.repeat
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
        Me.btnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btnExit, "btnExit")
        Me.btnExit.DoubleClickEnabled = True
        Me.btnExit.Image = Global.Tortetix.My.Resources.Resources.close1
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
        Me.TSBFooter.Image = Global.Tortetix.My.Resources.Resources.footer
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
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GBCheque)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GBTransfer)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'GBCheque
        '
        Me.GBCheque.Controls.Add(Me.DGVPayVoucher)
        Me.GBCheque.Controls.Add(Me.btnDeleteRow)
        Me.GBCheque.Controls.Add(Me.btnAddAll)
        Me.GBCheque.Controls.Add(Me.lblUnderline)
        Me.GBCheque.Controls.Add(Me.CkBCrossing)
        Me.GBCheque.Controls.Add(Me.cmbCrossing)
        Me.GBCheque.Controls.Add(Me.cmbkeeping)
        Me.GBCheque.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.GBCheque, "GBCheque")
        Me.GBCheque.Name = "GBCheque"
        Me.GBCheque.TabStop = False
        '
        'DGVPayVoucher
        '
        Me.DGVPayVoucher.AllowUserToAddRows = False
        Me.DGVPayVoucher.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DGVPayVoucher, "DGVPayVoucher")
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
        'btnDeleteRow
        '
        resources.ApplyResources(Me.btnDeleteRow, "btnDeleteRow")
        Me.btnDeleteRow.Image = Global.Tortetix.My.Resources.Resources.delRow
        Me.btnDeleteRow.Name = "btnDeleteRow"
        Me.btnDeleteRow.UseVisualStyleBackColor = True
        '
        'btnAddAll
        '
        resources.ApplyResources(Me.btnAddAll, "btnAddAll")
        Me.btnAddAll.Image = Global.Tortetix.My.Resources.Resources.multiRow
        Me.btnAddAll.Name = "btnAddAll"
        Me.btnAddAll.UseVisualStyleBackColor = True
        '
        'lblUnderline
        '
        resources.ApplyResources(Me.lblUnderline, "lblUnderline")
        Me.lblUnderline.Name = "lblUnderline"
        '
        'CkBCrossing
        '
        resources.ApplyResources(Me.CkBCrossing, "CkBCrossing")
        Me.CkBCrossing.Name = "CkBCrossing"
        Me.CkBCrossing.UseVisualStyleBackColor = True
        '
        'cmbCrossing
        '
        resources.ApplyResources(Me.cmbCrossing, "cmbCrossing")
        Me.cmbCrossing.FormattingEnabled = True
        Me.cmbCrossing.Items.AddRange(New Object() {resources.GetString("cmbCrossing.Items"), resources.GetString("cmbCrossing.Items1")})
        Me.cmbCrossing.Name = "cmbCrossing"
        '
        'cmbkeeping
        '
        Me.cmbkeeping.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbkeeping.FormattingEnabled = True
        resources.ApplyResources(Me.cmbkeeping, "cmbkeeping")
        Me.cmbkeeping.Name = "cmbkeeping"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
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
        '
        'cmbBank
        '
        Me.cmbBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBank.FormattingEnabled = True
        resources.ApplyResources(Me.cmbBank, "cmbBank")
        Me.cmbBank.Name = "cmbBank"
        '
        'txtTransferNo
        '
        resources.ApplyResources(Me.txtTransferNo, "txtTransferNo")
        Me.txtTransferNo.Name = "txtTransferNo"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'frmReceiptVouchers
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblid)
        Me.Controls.Add(Me.ToolStrip2)
        Me.DoubleBuffered = True
        Me.Name = "frmReceiptVouchers"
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
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.GBCheque.ResumeLayout(False)
        Me.GBCheque.PerformLayout()
        CType(Me.DGVPayVoucher, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents txtPayName As System.Windows.Forms.TextBox
    Friend WithEvents cmbPayDesc As System.Windows.Forms.ComboBox
    Friend WithEvents btnPayto As System.Windows.Forms.Button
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
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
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
    Friend WithEvents GBCheque As System.Windows.Forms.GroupBox
    Friend WithEvents lblUnderline As System.Windows.Forms.Label
    Friend WithEvents CkBCrossing As System.Windows.Forms.CheckBox
    Friend WithEvents cmbCrossing As System.Windows.Forms.ComboBox
    Friend WithEvents cmbkeeping As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rbTransfer As System.Windows.Forms.RadioButton
    Friend WithEvents btnDeleteRow As System.Windows.Forms.Button
    Friend WithEvents btnAddAll As System.Windows.Forms.Button
    Friend WithEvents DGVPayVoucher As System.Windows.Forms.DataGridView
    Friend WithEvents chqno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IssueDate As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents GBTransfer As System.Windows.Forms.GroupBox
    Friend WithEvents cmbBank As System.Windows.Forms.ComboBox
    Friend WithEvents txtTransferNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label

End Class
