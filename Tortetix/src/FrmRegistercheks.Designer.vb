Partial Class FrmRegistercheks
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmRegistercheks))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnCostCenter = New System.Windows.Forms.Button()
        Me.txtCostCenter = New System.Windows.Forms.TextBox()
        Me.lblCostCenter = New System.Windows.Forms.Label()
        Me.btntpcc = New System.Windows.Forms.Button()
        Me.PanelBook = New System.Windows.Forms.Panel()
        Me.lblBook = New System.Windows.Forms.Label()
        Me.PanelPrinted = New System.Windows.Forms.Panel()
        Me.lblPrinted = New System.Windows.Forms.Label()
        Me.CkBDate = New System.Windows.Forms.CheckBox()
        Me.lblUnderline = New System.Windows.Forms.Label()
        Me.btnBeneficiaryName = New System.Windows.Forms.Button()
        Me.CkBUnderline = New System.Windows.Forms.CheckBox()
        Me.txtCheckstatement = New System.Windows.Forms.TextBox()
        Me.lblCheckstatement = New System.Windows.Forms.Label()
        Me.txtduedate = New System.Windows.Forms.DateTimePicker()
        Me.txtAccountNo = New System.Windows.Forms.TextBox()
        Me.lblduedate = New System.Windows.Forms.Label()
        Me.lblsignaturename = New System.Windows.Forms.Label()
        Me.txtsignaturename = New System.Windows.Forms.ComboBox()
        Me.lblAccountNo = New System.Windows.Forms.Label()
        Me.cmbcurrency = New System.Windows.Forms.ComboBox()
        Me.lblcurrency = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.lblAmount = New System.Windows.Forms.Label()
        Me.txtBeneficiaryName = New System.Windows.Forms.TextBox()
        Me.lblBeneficiaryName = New System.Windows.Forms.Label()
        Me.txtPlace = New System.Windows.Forms.TextBox()
        Me.lblPlace = New System.Windows.Forms.Label()
        Me.txtdate = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtUnderlinecheck = New System.Windows.Forms.ComboBox()
        Me.txtDate1 = New System.Windows.Forms.TextBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnadd = New System.Windows.Forms.ToolStripButton()
        Me.btnrepeat = New System.Windows.Forms.ToolStripButton()
        Me.TSBAddMulti = New System.Windows.Forms.ToolStripButton()
        Me.btnupdate = New System.Windows.Forms.ToolStripButton()
        Me.btnsave = New System.Windows.Forms.ToolStripButton()
        Me.btnfirst = New System.Windows.Forms.ToolStripButton()
        Me.btnprevious = New System.Windows.Forms.ToolStripButton()
        Me.lblCounter = New System.Windows.Forms.ToolStripButton()
        Me.btnnextrec = New System.Windows.Forms.ToolStripButton()
        Me.btnlast = New System.Windows.Forms.ToolStripButton()
        Me.btndelete = New System.Windows.Forms.ToolStripButton()
        Me.btnExit = New System.Windows.Forms.ToolStripButton()
        Me.btnsearch = New System.Windows.Forms.ToolStripButton()
        Me.TSBPrintMulti = New System.Windows.Forms.ToolStripButton()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        Me.btnCheckExchange = New System.Windows.Forms.ToolStripButton()
        Me.txttemp = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbBank = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.txtChequeNo = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.cmbChequeStatus = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripLabel10 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.lblissuedDate = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel9 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel11 = New System.Windows.Forms.ToolStripLabel()
        Me.btnNotes = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.PanelCheck = New System.Windows.Forms.Panel()
        Me.lblid = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel15 = New System.Windows.Forms.ToolStripLabel()
        Me.lblFont = New System.Windows.Forms.ToolStripLabel()
        Me.txtfontsize = New System.Windows.Forms.ToolStripTextBox()
        Me.lblAlignment = New System.Windows.Forms.ToolStripLabel()
        Me.cmbAlignment = New System.Windows.Forms.ToolStripComboBox()
        Me.lblweight = New System.Windows.Forms.ToolStripLabel()
        Me.cmbLineweight = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblx = New System.Windows.Forms.ToolStripLabel()
        Me.txthorizontaldimension = New System.Windows.Forms.ToolStripTextBox()
        Me.lblY = New System.Windows.Forms.ToolStripLabel()
        Me.txtVerticaldimension = New System.Windows.Forms.ToolStripTextBox()
        Me.lblWidth = New System.Windows.Forms.ToolStripLabel()
        Me.txtwidth = New System.Windows.Forms.ToolStripTextBox()
        Me.tslNote = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel12 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBSave = New System.Windows.Forms.ToolStripButton()
        Me.TSBCancel = New System.Windows.Forms.ToolStripButton()
        Me.TSBReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtUnderlinecheck2 = New System.Windows.Forms.Label()
        Me.txtAccountNo2 = New System.Windows.Forms.Label()
        Me.txtduedate2 = New System.Windows.Forms.Label()
        Me.txtsignaturename2 = New System.Windows.Forms.Label()
        Me.txtCheckstatement2 = New System.Windows.Forms.Label()
        Me.txtCurrency2 = New System.Windows.Forms.Label()
        Me.txtSpotting2 = New System.Windows.Forms.Label()
        Me.txtFractionalamount2 = New System.Windows.Forms.Label()
        Me.txtCorrectamount2 = New System.Windows.Forms.Label()
        Me.txtFullamount2 = New System.Windows.Forms.Label()
        Me.txtPlace2 = New System.Windows.Forms.Label()
        Me.txtdate2 = New System.Windows.Forms.Label()
        Me.txtBeneficiaryName2 = New System.Windows.Forms.Label()
        Me.PBCheque = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.PanelBook.SuspendLayout()
        Me.PanelPrinted.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelCheck.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PBCheque, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.White
        Me.GroupBox1.Controls.Add(Me.btnCostCenter)
        Me.GroupBox1.Controls.Add(Me.txtCostCenter)
        Me.GroupBox1.Controls.Add(Me.lblCostCenter)
        Me.GroupBox1.Controls.Add(Me.btntpcc)
        Me.GroupBox1.Controls.Add(Me.PanelBook)
        Me.GroupBox1.Controls.Add(Me.PanelPrinted)
        Me.GroupBox1.Controls.Add(Me.CkBDate)
        Me.GroupBox1.Controls.Add(Me.lblUnderline)
        Me.GroupBox1.Controls.Add(Me.btnBeneficiaryName)
        Me.GroupBox1.Controls.Add(Me.CkBUnderline)
        Me.GroupBox1.Controls.Add(Me.txtCheckstatement)
        Me.GroupBox1.Controls.Add(Me.lblCheckstatement)
        Me.GroupBox1.Controls.Add(Me.txtduedate)
        Me.GroupBox1.Controls.Add(Me.txtAccountNo)
        Me.GroupBox1.Controls.Add(Me.lblduedate)
        Me.GroupBox1.Controls.Add(Me.lblsignaturename)
        Me.GroupBox1.Controls.Add(Me.txtsignaturename)
        Me.GroupBox1.Controls.Add(Me.lblAccountNo)
        Me.GroupBox1.Controls.Add(Me.cmbcurrency)
        Me.GroupBox1.Controls.Add(Me.lblcurrency)
        Me.GroupBox1.Controls.Add(Me.txtAmount)
        Me.GroupBox1.Controls.Add(Me.lblAmount)
        Me.GroupBox1.Controls.Add(Me.txtBeneficiaryName)
        Me.GroupBox1.Controls.Add(Me.lblBeneficiaryName)
        Me.GroupBox1.Controls.Add(Me.txtPlace)
        Me.GroupBox1.Controls.Add(Me.lblPlace)
        Me.GroupBox1.Controls.Add(Me.txtdate)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtUnderlinecheck)
        Me.GroupBox1.Controls.Add(Me.txtDate1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnCostCenter
        '
        Me.btnCostCenter.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnCostCenter, "btnCostCenter")
        Me.btnCostCenter.Name = "btnCostCenter"
        Me.ToolTip1.SetToolTip(Me.btnCostCenter, resources.GetString("btnCostCenter.ToolTip"))
        Me.btnCostCenter.UseVisualStyleBackColor = False
        '
        'txtCostCenter
        '
        Me.txtCostCenter.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCostCenter, "txtCostCenter")
        Me.txtCostCenter.Name = "txtCostCenter"
        Me.txtCostCenter.ReadOnly = True
        '
        'lblCostCenter
        '
        resources.ApplyResources(Me.lblCostCenter, "lblCostCenter")
        Me.lblCostCenter.Name = "lblCostCenter"
        '
        'btntpcc
        '
        Me.btntpcc.BackColor = System.Drawing.Color.Transparent
        Me.btntpcc.BackgroundImage = My.Resources.Resources.BeneficiaryName
        resources.ApplyResources(Me.btntpcc, "btntpcc")
        Me.btntpcc.Name = "btntpcc"
        Me.btntpcc.UseVisualStyleBackColor = False
        '
        'PanelBook
        '
        Me.PanelBook.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelBook.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBook.Controls.Add(Me.lblBook)
        resources.ApplyResources(Me.PanelBook, "PanelBook")
        Me.PanelBook.Name = "PanelBook"
        '
        'lblBook
        '
        resources.ApplyResources(Me.lblBook, "lblBook")
        Me.lblBook.ForeColor = System.Drawing.Color.Blue
        Me.lblBook.Name = "lblBook"
        '
        'PanelPrinted
        '
        Me.PanelPrinted.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelPrinted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPrinted.Controls.Add(Me.lblPrinted)
        resources.ApplyResources(Me.PanelPrinted, "PanelPrinted")
        Me.PanelPrinted.Name = "PanelPrinted"
        '
        'lblPrinted
        '
        resources.ApplyResources(Me.lblPrinted, "lblPrinted")
        Me.lblPrinted.ForeColor = System.Drawing.Color.Blue
        Me.lblPrinted.Name = "lblPrinted"
        '
        'CkBDate
        '
        resources.ApplyResources(Me.CkBDate, "CkBDate")
        Me.CkBDate.Name = "CkBDate"
        Me.ToolTip1.SetToolTip(Me.CkBDate, resources.GetString("CkBDate.ToolTip"))
        Me.CkBDate.UseVisualStyleBackColor = True
        '
        'lblUnderline
        '
        resources.ApplyResources(Me.lblUnderline, "lblUnderline")
        Me.lblUnderline.Name = "lblUnderline"
        '
        'btnBeneficiaryName
        '
        Me.btnBeneficiaryName.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnBeneficiaryName, "btnBeneficiaryName")
        Me.btnBeneficiaryName.Name = "btnBeneficiaryName"
        Me.ToolTip1.SetToolTip(Me.btnBeneficiaryName, resources.GetString("btnBeneficiaryName.ToolTip"))
        Me.btnBeneficiaryName.UseVisualStyleBackColor = False
        '
        'CkBUnderline
        '
        resources.ApplyResources(Me.CkBUnderline, "CkBUnderline")
        Me.CkBUnderline.Name = "CkBUnderline"
        Me.ToolTip1.SetToolTip(Me.CkBUnderline, resources.GetString("CkBUnderline.ToolTip"))
        Me.CkBUnderline.UseVisualStyleBackColor = True
        '
        'txtCheckstatement
        '
        resources.ApplyResources(Me.txtCheckstatement, "txtCheckstatement")
        Me.txtCheckstatement.Name = "txtCheckstatement"
        '
        'lblCheckstatement
        '
        resources.ApplyResources(Me.lblCheckstatement, "lblCheckstatement")
        Me.lblCheckstatement.Name = "lblCheckstatement"
        '
        'txtduedate
        '
        resources.ApplyResources(Me.txtduedate, "txtduedate")
        Me.txtduedate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtduedate.Name = "txtduedate"
        '
        'txtAccountNo
        '
        resources.ApplyResources(Me.txtAccountNo, "txtAccountNo")
        Me.txtAccountNo.Name = "txtAccountNo"
        '
        'lblduedate
        '
        resources.ApplyResources(Me.lblduedate, "lblduedate")
        Me.lblduedate.Name = "lblduedate"
        '
        'lblsignaturename
        '
        resources.ApplyResources(Me.lblsignaturename, "lblsignaturename")
        Me.lblsignaturename.Name = "lblsignaturename"
        '
        'txtsignaturename
        '
        resources.ApplyResources(Me.txtsignaturename, "txtsignaturename")
        Me.txtsignaturename.Name = "txtsignaturename"
        '
        'lblAccountNo
        '
        resources.ApplyResources(Me.lblAccountNo, "lblAccountNo")
        Me.lblAccountNo.Name = "lblAccountNo"
        '
        'cmbcurrency
        '
        Me.cmbcurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbcurrency, "cmbcurrency")
        Me.cmbcurrency.FormattingEnabled = True
        Me.cmbcurrency.Name = "cmbcurrency"
        '
        'lblcurrency
        '
        resources.ApplyResources(Me.lblcurrency, "lblcurrency")
        Me.lblcurrency.Name = "lblcurrency"
        '
        'txtAmount
        '
        resources.ApplyResources(Me.txtAmount, "txtAmount")
        Me.txtAmount.Name = "txtAmount"
        '
        'lblAmount
        '
        resources.ApplyResources(Me.lblAmount, "lblAmount")
        Me.lblAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblAmount.Name = "lblAmount"
        '
        'txtBeneficiaryName
        '
        resources.ApplyResources(Me.txtBeneficiaryName, "txtBeneficiaryName")
        Me.txtBeneficiaryName.Name = "txtBeneficiaryName"
        '
        'lblBeneficiaryName
        '
        resources.ApplyResources(Me.lblBeneficiaryName, "lblBeneficiaryName")
        Me.lblBeneficiaryName.Name = "lblBeneficiaryName"
        '
        'txtPlace
        '
        resources.ApplyResources(Me.txtPlace, "txtPlace")
        Me.txtPlace.Name = "txtPlace"
        '
        'lblPlace
        '
        resources.ApplyResources(Me.lblPlace, "lblPlace")
        Me.lblPlace.Name = "lblPlace"
        '
        'txtdate
        '
        resources.ApplyResources(Me.txtdate, "txtdate")
        Me.txtdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdate.Name = "txtdate"
        Me.txtdate.Value = New Date(2022, 5, 31, 0, 0, 0, 0)
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtUnderlinecheck
        '
        Me.txtUnderlinecheck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtUnderlinecheck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        resources.ApplyResources(Me.txtUnderlinecheck, "txtUnderlinecheck")
        Me.txtUnderlinecheck.FormattingEnabled = True
        Me.txtUnderlinecheck.Items.AddRange(New Object() {resources.GetString("txtUnderlinecheck.Items"), resources.GetString("txtUnderlinecheck.Items1"), resources.GetString("txtUnderlinecheck.Items2")})
        Me.txtUnderlinecheck.Name = "txtUnderlinecheck"
        '
        'txtDate1
        '
        resources.ApplyResources(Me.txtDate1, "txtDate1")
        Me.txtDate1.Name = "txtDate1"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnadd, Me.btnrepeat, Me.TSBAddMulti, Me.btnupdate, Me.btnsave, Me.btnfirst, Me.btnprevious, Me.lblCounter, Me.btnnextrec, Me.btnlast, Me.btndelete, Me.btnExit, Me.btnsearch, Me.TSBPrintMulti, Me.btnPrint, Me.btnCheckExchange})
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
        Me.btnrepeat.Image = My.Resources.Resources.repeat
        Me.btnrepeat.Name = "btnrepeat"
        '
        'TSBAddMulti
        '
        resources.ApplyResources(Me.TSBAddMulti, "TSBAddMulti")
        Me.TSBAddMulti.Image = My.Resources.Resources.Addmulti
        Me.TSBAddMulti.Name = "TSBAddMulti"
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
        Me.btnExit.Image = My.Resources.Resources.close1
        Me.btnExit.Name = "btnExit"
        '
        'btnsearch
        '
        resources.ApplyResources(Me.btnsearch, "btnsearch")
        Me.btnsearch.Name = "btnsearch"
        '
        'TSBPrintMulti
        '
        resources.ApplyResources(Me.TSBPrintMulti, "TSBPrintMulti")
        Me.TSBPrintMulti.Image = My.Resources.Resources.print4
        Me.TSBPrintMulti.Name = "TSBPrintMulti"
        '
        'btnPrint
        '
        resources.ApplyResources(Me.btnPrint, "btnPrint")
        Me.btnPrint.Name = "btnPrint"
        '
        'btnCheckExchange
        '
        resources.ApplyResources(Me.btnCheckExchange, "btnCheckExchange")
        Me.btnCheckExchange.Name = "btnCheckExchange"
        '
        'txttemp
        '
        resources.ApplyResources(Me.txttemp, "txttemp")
        Me.txttemp.Name = "txttemp"
        Me.txttemp.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cmbBank, Me.ToolStripLabel7, Me.ToolStripLabel2, Me.txtChequeNo, Me.ToolStripLabel8, Me.ToolStripLabel3, Me.cmbChequeStatus, Me.ToolStripLabel10, Me.ToolStripLabel4, Me.lblissuedDate, Me.ToolStripLabel9, Me.ToolStripLabel11, Me.btnNotes})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'cmbBank
        '
        Me.cmbBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBank.DropDownWidth = 121
        resources.ApplyResources(Me.cmbBank, "cmbBank")
        Me.cmbBank.Items.AddRange(New Object() {resources.GetString("cmbBank.Items"), resources.GetString("cmbBank.Items1"), resources.GetString("cmbBank.Items2"), resources.GetString("cmbBank.Items3")})
        Me.cmbBank.Name = "cmbBank"
        '
        'ToolStripLabel7
        '
        resources.ApplyResources(Me.ToolStripLabel7, "ToolStripLabel7")
        Me.ToolStripLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'txtChequeNo
        '
        resources.ApplyResources(Me.txtChequeNo, "txtChequeNo")
        Me.txtChequeNo.Name = "txtChequeNo"
        '
        'ToolStripLabel8
        '
        resources.ApplyResources(Me.ToolStripLabel8, "ToolStripLabel8")
        Me.ToolStripLabel8.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'cmbChequeStatus
        '
        Me.cmbChequeStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChequeStatus.DropDownWidth = 140
        resources.ApplyResources(Me.cmbChequeStatus, "cmbChequeStatus")
        Me.cmbChequeStatus.Items.AddRange(New Object() {resources.GetString("cmbChequeStatus.Items"), resources.GetString("cmbChequeStatus.Items1"), resources.GetString("cmbChequeStatus.Items2"), resources.GetString("cmbChequeStatus.Items3")})
        Me.cmbChequeStatus.Name = "cmbChequeStatus"
        '
        'ToolStripLabel10
        '
        resources.ApplyResources(Me.ToolStripLabel10, "ToolStripLabel10")
        Me.ToolStripLabel10.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel10.Name = "ToolStripLabel10"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        '
        'lblissuedDate
        '
        Me.lblissuedDate.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.lblissuedDate, "lblissuedDate")
        Me.lblissuedDate.Name = "lblissuedDate"
        '
        'ToolStripLabel9
        '
        resources.ApplyResources(Me.ToolStripLabel9, "ToolStripLabel9")
        Me.ToolStripLabel9.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel9.Name = "ToolStripLabel9"
        '
        'ToolStripLabel11
        '
        Me.ToolStripLabel11.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.ToolStripLabel11, "ToolStripLabel11")
        Me.ToolStripLabel11.Name = "ToolStripLabel11"
        '
        'btnNotes
        '
        Me.btnNotes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNotes.Image = My.Resources.Resources.pen
        resources.ApplyResources(Me.btnNotes, "btnNotes")
        Me.btnNotes.Name = "btnNotes"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Splitter1
        '
        resources.ApplyResources(Me.Splitter1, "Splitter1")
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.TabStop = False
        '
        'PanelCheck
        '
        Me.PanelCheck.Controls.Add(Me.lblid)
        Me.PanelCheck.Controls.Add(Me.ToolStrip3)
        Me.PanelCheck.Controls.Add(Me.Panel2)
        Me.PanelCheck.Controls.Add(Me.Label3)
        Me.PanelCheck.Controls.Add(Me.txttemp)
        resources.ApplyResources(Me.PanelCheck, "PanelCheck")
        Me.PanelCheck.Name = "PanelCheck"
        '
        'lblid
        '
        resources.ApplyResources(Me.lblid, "lblid")
        Me.lblid.Name = "lblid"
        '
        'ToolStrip3
        '
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel15, Me.lblFont, Me.txtfontsize, Me.lblAlignment, Me.cmbAlignment, Me.lblweight, Me.cmbLineweight, Me.ToolStripSeparator2, Me.lblx, Me.txthorizontaldimension, Me.lblY, Me.txtVerticaldimension, Me.lblWidth, Me.txtwidth, Me.tslNote, Me.ToolStripLabel12, Me.ToolStripSeparator1, Me.TSBSave, Me.TSBCancel, Me.TSBReset, Me.ToolStripLabel5})
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripLabel15
        '
        resources.ApplyResources(Me.ToolStripLabel15, "ToolStripLabel15")
        Me.ToolStripLabel15.Name = "ToolStripLabel15"
        '
        'lblFont
        '
        Me.lblFont.Name = "lblFont"
        resources.ApplyResources(Me.lblFont, "lblFont")
        '
        'txtfontsize
        '
        Me.txtfontsize.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.txtfontsize, "txtfontsize")
        Me.txtfontsize.Name = "txtfontsize"
        '
        'lblAlignment
        '
        Me.lblAlignment.Name = "lblAlignment"
        resources.ApplyResources(Me.lblAlignment, "lblAlignment")
        '
        'cmbAlignment
        '
        Me.cmbAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlignment.Items.AddRange(New Object() {resources.GetString("cmbAlignment.Items"), resources.GetString("cmbAlignment.Items1"), resources.GetString("cmbAlignment.Items2")})
        Me.cmbAlignment.Name = "cmbAlignment"
        resources.ApplyResources(Me.cmbAlignment, "cmbAlignment")
        '
        'lblweight
        '
        Me.lblweight.Name = "lblweight"
        resources.ApplyResources(Me.lblweight, "lblweight")
        '
        'cmbLineweight
        '
        Me.cmbLineweight.BackColor = System.Drawing.SystemColors.Control
        Me.cmbLineweight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cmbLineweight, "cmbLineweight")
        Me.cmbLineweight.Items.AddRange(New Object() {resources.GetString("cmbLineweight.Items"), resources.GetString("cmbLineweight.Items1")})
        Me.cmbLineweight.Name = "cmbLineweight"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'lblx
        '
        Me.lblx.Name = "lblx"
        resources.ApplyResources(Me.lblx, "lblx")
        '
        'txthorizontaldimension
        '
        Me.txthorizontaldimension.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.txthorizontaldimension, "txthorizontaldimension")
        Me.txthorizontaldimension.Name = "txthorizontaldimension"
        '
        'lblY
        '
        Me.lblY.Name = "lblY"
        resources.ApplyResources(Me.lblY, "lblY")
        '
        'txtVerticaldimension
        '
        Me.txtVerticaldimension.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.txtVerticaldimension, "txtVerticaldimension")
        Me.txtVerticaldimension.Name = "txtVerticaldimension"
        '
        'lblWidth
        '
        Me.lblWidth.Name = "lblWidth"
        resources.ApplyResources(Me.lblWidth, "lblWidth")
        '
        'txtwidth
        '
        Me.txtwidth.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.txtwidth, "txtwidth")
        Me.txtwidth.Name = "txtwidth"
        '
        'tslNote
        '
        Me.tslNote.BackColor = System.Drawing.SystemColors.Control
        Me.tslNote.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.tslNote, "tslNote")
        Me.tslNote.Name = "tslNote"
        '
        'ToolStripLabel12
        '
        Me.ToolStripLabel12.Name = "ToolStripLabel12"
        resources.ApplyResources(Me.ToolStripLabel12, "ToolStripLabel12")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'TSBSave
        '
        Me.TSBSave.Image = My.Resources.Resources.savebar
        resources.ApplyResources(Me.TSBSave, "TSBSave")
        Me.TSBSave.Name = "TSBSave"
        '
        'TSBCancel
        '
        Me.TSBCancel.Image = My.Resources.Resources.cancelbar
        resources.ApplyResources(Me.TSBCancel, "TSBCancel")
        Me.TSBCancel.Name = "TSBCancel"
        '
        'TSBReset
        '
        Me.TSBReset.Image = My.Resources.Resources.reset
        resources.ApplyResources(Me.TSBReset, "TSBReset")
        Me.TSBReset.Name = "TSBReset"
        '
        'ToolStripLabel5
        '
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtUnderlinecheck2)
        Me.Panel2.Controls.Add(Me.txtAccountNo2)
        Me.Panel2.Controls.Add(Me.txtduedate2)
        Me.Panel2.Controls.Add(Me.txtsignaturename2)
        Me.Panel2.Controls.Add(Me.txtCheckstatement2)
        Me.Panel2.Controls.Add(Me.txtCurrency2)
        Me.Panel2.Controls.Add(Me.txtSpotting2)
        Me.Panel2.Controls.Add(Me.txtFractionalamount2)
        Me.Panel2.Controls.Add(Me.txtCorrectamount2)
        Me.Panel2.Controls.Add(Me.txtFullamount2)
        Me.Panel2.Controls.Add(Me.txtPlace2)
        Me.Panel2.Controls.Add(Me.txtdate2)
        Me.Panel2.Controls.Add(Me.txtBeneficiaryName2)
        Me.Panel2.Controls.Add(Me.PBCheque)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtUnderlinecheck2
        '
        Me.txtUnderlinecheck2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtUnderlinecheck2, "txtUnderlinecheck2")
        Me.txtUnderlinecheck2.Name = "txtUnderlinecheck2"
        '
        'txtAccountNo2
        '
        Me.txtAccountNo2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtAccountNo2, "txtAccountNo2")
        Me.txtAccountNo2.Name = "txtAccountNo2"
        '
        'txtduedate2
        '
        Me.txtduedate2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtduedate2, "txtduedate2")
        Me.txtduedate2.Name = "txtduedate2"
        '
        'txtsignaturename2
        '
        Me.txtsignaturename2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtsignaturename2, "txtsignaturename2")
        Me.txtsignaturename2.Name = "txtsignaturename2"
        '
        'txtCheckstatement2
        '
        Me.txtCheckstatement2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtCheckstatement2, "txtCheckstatement2")
        Me.txtCheckstatement2.Name = "txtCheckstatement2"
        '
        'txtCurrency2
        '
        Me.txtCurrency2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtCurrency2, "txtCurrency2")
        Me.txtCurrency2.Name = "txtCurrency2"
        '
        'txtSpotting2
        '
        Me.txtSpotting2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtSpotting2, "txtSpotting2")
        Me.txtSpotting2.Name = "txtSpotting2"
        '
        'txtFractionalamount2
        '
        Me.txtFractionalamount2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtFractionalamount2, "txtFractionalamount2")
        Me.txtFractionalamount2.Name = "txtFractionalamount2"
        '
        'txtCorrectamount2
        '
        Me.txtCorrectamount2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtCorrectamount2, "txtCorrectamount2")
        Me.txtCorrectamount2.Name = "txtCorrectamount2"
        '
        'txtFullamount2
        '
        Me.txtFullamount2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtFullamount2, "txtFullamount2")
        Me.txtFullamount2.Name = "txtFullamount2"
        '
        'txtPlace2
        '
        Me.txtPlace2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtPlace2, "txtPlace2")
        Me.txtPlace2.Name = "txtPlace2"
        '
        'txtdate2
        '
        Me.txtdate2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtdate2, "txtdate2")
        Me.txtdate2.Name = "txtdate2"
        '
        'txtBeneficiaryName2
        '
        Me.txtBeneficiaryName2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txtBeneficiaryName2, "txtBeneficiaryName2")
        Me.txtBeneficiaryName2.Name = "txtBeneficiaryName2"
        '
        'PBCheque
        '
        resources.ApplyResources(Me.PBCheque, "PBCheque")
        Me.PBCheque.BackColor = System.Drawing.Color.DarkGray
        Me.PBCheque.Name = "PBCheque"
        Me.PBCheque.TabStop = False
        '
        'FrmRegistercheks
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelCheck)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.DoubleBuffered = True
        Me.Name = "FrmRegistercheks"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.PanelBook.ResumeLayout(False)
        Me.PanelPrinted.ResumeLayout(False)
        Me.PanelPrinted.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.PanelCheck.ResumeLayout(False)
        Me.PanelCheck.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PBCheque, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
