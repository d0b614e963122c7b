Partial Class frmReceivableCheques
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReceivableCheques))
        Me.cmbkeeping = New System.Windows.Forms.ComboBox()
        Me.lblkeeping = New System.Windows.Forms.Label()
        Me.btnClientName = New System.Windows.Forms.Button()
        Me.txtClientName = New System.Windows.Forms.TextBox()
        Me.lblClientName = New System.Windows.Forms.Label()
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
        'cmbkeeping
        '
        resources.ApplyResources(Me.cmbkeeping, "cmbkeeping")
        Me.cmbkeeping.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbkeeping.FormattingEnabled = True
        Me.cmbkeeping.Name = "cmbkeeping"
        Me.ToolTip1.SetToolTip(Me.cmbkeeping, resources.GetString("cmbkeeping.ToolTip"))
        '
        'lblkeeping
        '
        resources.ApplyResources(Me.lblkeeping, "lblkeeping")
        Me.lblkeeping.Name = "lblkeeping"
        Me.ToolTip1.SetToolTip(Me.lblkeeping, resources.GetString("lblkeeping.ToolTip"))
        '
        'btnClientName
        '
        resources.ApplyResources(Me.btnClientName, "btnClientName")
        Me.btnClientName.BackColor = System.Drawing.Color.Transparent
        Me.btnClientName.Name = "btnClientName"
        Me.ToolTip1.SetToolTip(Me.btnClientName, resources.GetString("btnClientName.ToolTip"))
        Me.btnClientName.UseVisualStyleBackColor = False
        '
        'txtClientName
        '
        resources.ApplyResources(Me.txtClientName, "txtClientName")
        Me.txtClientName.Name = "txtClientName"
        Me.ToolTip1.SetToolTip(Me.txtClientName, resources.GetString("txtClientName.ToolTip"))
        '
        'lblClientName
        '
        resources.ApplyResources(Me.lblClientName, "lblClientName")
        Me.lblClientName.Name = "lblClientName"
        Me.ToolTip1.SetToolTip(Me.lblClientName, resources.GetString("lblClientName.ToolTip"))
        '
        'btnCostCenter
        '
        resources.ApplyResources(Me.btnCostCenter, "btnCostCenter")
        Me.btnCostCenter.BackColor = System.Drawing.Color.Transparent
        Me.btnCostCenter.Name = "btnCostCenter"
        Me.ToolTip1.SetToolTip(Me.btnCostCenter, resources.GetString("btnCostCenter.ToolTip"))
        Me.btnCostCenter.UseVisualStyleBackColor = False
        '
        'txtCostCenter
        '
        resources.ApplyResources(Me.txtCostCenter, "txtCostCenter")
        Me.txtCostCenter.BackColor = System.Drawing.Color.White
        Me.txtCostCenter.Name = "txtCostCenter"
        Me.txtCostCenter.ReadOnly = True
        Me.ToolTip1.SetToolTip(Me.txtCostCenter, resources.GetString("txtCostCenter.ToolTip"))
        '
        'lblCostCenter
        '
        resources.ApplyResources(Me.lblCostCenter, "lblCostCenter")
        Me.lblCostCenter.Name = "lblCostCenter"
        Me.ToolTip1.SetToolTip(Me.lblCostCenter, resources.GetString("lblCostCenter.ToolTip"))
        '
        'btntpcc
        '
        resources.ApplyResources(Me.btntpcc, "btntpcc")
        Me.btntpcc.BackColor = System.Drawing.Color.Transparent
        Me.btntpcc.BackgroundImage = Global.Tortetix.My.Resources.Resources.BeneficiaryName
        Me.btntpcc.Name = "btntpcc"
        Me.ToolTip1.SetToolTip(Me.btntpcc, resources.GetString("btntpcc.ToolTip"))
        Me.btntpcc.UseVisualStyleBackColor = False
        '
        'PanelBook
        '
        resources.ApplyResources(Me.PanelBook, "PanelBook")
        Me.PanelBook.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelBook.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBook.Controls.Add(Me.lblBook)
        Me.PanelBook.Name = "PanelBook"
        Me.ToolTip1.SetToolTip(Me.PanelBook, resources.GetString("PanelBook.ToolTip"))
        '
        'lblBook
        '
        resources.ApplyResources(Me.lblBook, "lblBook")
        Me.lblBook.ForeColor = System.Drawing.Color.Blue
        Me.lblBook.Name = "lblBook"
        Me.ToolTip1.SetToolTip(Me.lblBook, resources.GetString("lblBook.ToolTip"))
        '
        'PanelPrinted
        '
        resources.ApplyResources(Me.PanelPrinted, "PanelPrinted")
        Me.PanelPrinted.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelPrinted.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPrinted.Controls.Add(Me.lblPrinted)
        Me.PanelPrinted.Name = "PanelPrinted"
        Me.ToolTip1.SetToolTip(Me.PanelPrinted, resources.GetString("PanelPrinted.ToolTip"))
        '
        'lblPrinted
        '
        resources.ApplyResources(Me.lblPrinted, "lblPrinted")
        Me.lblPrinted.ForeColor = System.Drawing.Color.Blue
        Me.lblPrinted.Name = "lblPrinted"
        Me.ToolTip1.SetToolTip(Me.lblPrinted, resources.GetString("lblPrinted.ToolTip"))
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
        Me.ToolTip1.SetToolTip(Me.lblUnderline, resources.GetString("lblUnderline.ToolTip"))
        '
        'btnBeneficiaryName
        '
        resources.ApplyResources(Me.btnBeneficiaryName, "btnBeneficiaryName")
        Me.btnBeneficiaryName.BackColor = System.Drawing.Color.Transparent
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
        Me.ToolTip1.SetToolTip(Me.txtCheckstatement, resources.GetString("txtCheckstatement.ToolTip"))
        '
        'lblCheckstatement
        '
        resources.ApplyResources(Me.lblCheckstatement, "lblCheckstatement")
        Me.lblCheckstatement.Name = "lblCheckstatement"
        Me.ToolTip1.SetToolTip(Me.lblCheckstatement, resources.GetString("lblCheckstatement.ToolTip"))
        '
        'txtduedate
        '
        resources.ApplyResources(Me.txtduedate, "txtduedate")
        Me.txtduedate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtduedate.Name = "txtduedate"
        Me.ToolTip1.SetToolTip(Me.txtduedate, resources.GetString("txtduedate.ToolTip"))
        '
        'txtAccountNo
        '
        resources.ApplyResources(Me.txtAccountNo, "txtAccountNo")
        Me.txtAccountNo.Name = "txtAccountNo"
        Me.ToolTip1.SetToolTip(Me.txtAccountNo, resources.GetString("txtAccountNo.ToolTip"))
        '
        'lblduedate
        '
        resources.ApplyResources(Me.lblduedate, "lblduedate")
        Me.lblduedate.Name = "lblduedate"
        Me.ToolTip1.SetToolTip(Me.lblduedate, resources.GetString("lblduedate.ToolTip"))
        '
        'lblsignaturename
        '
        resources.ApplyResources(Me.lblsignaturename, "lblsignaturename")
        Me.lblsignaturename.Name = "lblsignaturename"
        Me.ToolTip1.SetToolTip(Me.lblsignaturename, resources.GetString("lblsignaturename.ToolTip"))
        '
        'txtsignaturename
        '
        resources.ApplyResources(Me.txtsignaturename, "txtsignaturename")
        Me.txtsignaturename.Name = "txtsignaturename"
        Me.ToolTip1.SetToolTip(Me.txtsignaturename, resources.GetString("txtsignaturename.ToolTip"))
        '
        'lblAccountNo
        '
        resources.ApplyResources(Me.lblAccountNo, "lblAccountNo")
        Me.lblAccountNo.Name = "lblAccountNo"
        Me.ToolTip1.SetToolTip(Me.lblAccountNo, resources.GetString("lblAccountNo.ToolTip"))
        '
        'cmbcurrency
        '
        resources.ApplyResources(Me.cmbcurrency, "cmbcurrency")
        Me.cmbcurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcurrency.FormattingEnabled = True
        Me.cmbcurrency.Name = "cmbcurrency"
        Me.ToolTip1.SetToolTip(Me.cmbcurrency, resources.GetString("cmbcurrency.ToolTip"))
        '
        'lblcurrency
        '
        resources.ApplyResources(Me.lblcurrency, "lblcurrency")
        Me.lblcurrency.Name = "lblcurrency"
        Me.ToolTip1.SetToolTip(Me.lblcurrency, resources.GetString("lblcurrency.ToolTip"))
        '
        'txtAmount
        '
        resources.ApplyResources(Me.txtAmount, "txtAmount")
        Me.txtAmount.Name = "txtAmount"
        Me.ToolTip1.SetToolTip(Me.txtAmount, resources.GetString("txtAmount.ToolTip"))
        '
        'lblAmount
        '
        resources.ApplyResources(Me.lblAmount, "lblAmount")
        Me.lblAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblAmount.Name = "lblAmount"
        Me.ToolTip1.SetToolTip(Me.lblAmount, resources.GetString("lblAmount.ToolTip"))
        '
        'txtBeneficiaryName
        '
        resources.ApplyResources(Me.txtBeneficiaryName, "txtBeneficiaryName")
        Me.txtBeneficiaryName.Name = "txtBeneficiaryName"
        Me.ToolTip1.SetToolTip(Me.txtBeneficiaryName, resources.GetString("txtBeneficiaryName.ToolTip"))
        '
        'lblBeneficiaryName
        '
        resources.ApplyResources(Me.lblBeneficiaryName, "lblBeneficiaryName")
        Me.lblBeneficiaryName.Name = "lblBeneficiaryName"
        Me.ToolTip1.SetToolTip(Me.lblBeneficiaryName, resources.GetString("lblBeneficiaryName.ToolTip"))
        '
        'txtPlace
        '
        resources.ApplyResources(Me.txtPlace, "txtPlace")
        Me.txtPlace.Name = "txtPlace"
        Me.ToolTip1.SetToolTip(Me.txtPlace, resources.GetString("txtPlace.ToolTip"))
        '
        'lblPlace
        '
        resources.ApplyResources(Me.lblPlace, "lblPlace")
        Me.lblPlace.Name = "lblPlace"
        Me.ToolTip1.SetToolTip(Me.lblPlace, resources.GetString("lblPlace.ToolTip"))
        '
        'txtdate
        '
        resources.ApplyResources(Me.txtdate, "txtdate")
        Me.txtdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.txtdate.Name = "txtdate"
        Me.ToolTip1.SetToolTip(Me.txtdate, resources.GetString("txtdate.ToolTip"))
        Me.txtdate.Value = New Date(2022, 5, 31, 0, 0, 0, 0)
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        Me.ToolTip1.SetToolTip(Me.Label2, resources.GetString("Label2.ToolTip"))
        '
        'txtUnderlinecheck
        '
        resources.ApplyResources(Me.txtUnderlinecheck, "txtUnderlinecheck")
        Me.txtUnderlinecheck.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.txtUnderlinecheck.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtUnderlinecheck.FormattingEnabled = True
        Me.txtUnderlinecheck.Items.AddRange(New Object() {resources.GetString("txtUnderlinecheck.Items"), resources.GetString("txtUnderlinecheck.Items1"), resources.GetString("txtUnderlinecheck.Items2")})
        Me.txtUnderlinecheck.Name = "txtUnderlinecheck"
        Me.ToolTip1.SetToolTip(Me.txtUnderlinecheck, resources.GetString("txtUnderlinecheck.ToolTip"))
        '
        'txtDate1
        '
        resources.ApplyResources(Me.txtDate1, "txtDate1")
        Me.txtDate1.Name = "txtDate1"
        Me.ToolTip1.SetToolTip(Me.txtDate1, resources.GetString("txtDate1.ToolTip"))
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnadd, Me.btnrepeat, Me.TSBAddMulti, Me.btnupdate, Me.btnsave, Me.btnfirst, Me.btnprevious, Me.lblCounter, Me.btnnextrec, Me.btnlast, Me.btndelete, Me.btnExit, Me.btnsearch, Me.TSBPrintMulti, Me.btnPrint, Me.btnCheckExchange})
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
        Me.btnrepeat.Image = Global.Tortetix.My.Resources.Resources.repeat
        Me.btnrepeat.Name = "btnrepeat"
        '
        'TSBAddMulti
        '
        resources.ApplyResources(Me.TSBAddMulti, "TSBAddMulti")
        Me.TSBAddMulti.Image = Global.Tortetix.My.Resources.Resources.Addmulti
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
        resources.ApplyResources(Me.btnExit, "btnExit")
        Me.btnExit.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btnExit.DoubleClickEnabled = True
        Me.btnExit.Image = Global.Tortetix.My.Resources.Resources.close1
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
        Me.TSBPrintMulti.Image = Global.Tortetix.My.Resources.Resources.print4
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
        Me.ToolTip1.SetToolTip(Me.txttemp, resources.GetString("txttemp.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        Me.ToolTip1.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackColor = System.Drawing.Color.DarkKhaki
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cmbBank, Me.ToolStripLabel7, Me.ToolStripLabel2, Me.txtChequeNo, Me.ToolStripLabel8, Me.ToolStripLabel3, Me.cmbChequeStatus, Me.ToolStripLabel10, Me.ToolStripLabel4, Me.lblissuedDate, Me.ToolStripLabel9, Me.ToolStripLabel11, Me.btnNotes})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolTip1.SetToolTip(Me.ToolStrip1, resources.GetString("ToolStrip1.ToolTip"))
        '
        'ToolStripLabel1
        '
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'cmbBank
        '
        resources.ApplyResources(Me.cmbBank, "cmbBank")
        Me.cmbBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBank.DropDownWidth = 121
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
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.BackColor = System.Drawing.SystemColors.Control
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
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        Me.ToolStripLabel3.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        '
        'cmbChequeStatus
        '
        resources.ApplyResources(Me.cmbChequeStatus, "cmbChequeStatus")
        Me.cmbChequeStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbChequeStatus.DropDownWidth = 140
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
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        Me.ToolStripLabel4.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        '
        'lblissuedDate
        '
        resources.ApplyResources(Me.lblissuedDate, "lblissuedDate")
        Me.lblissuedDate.BackColor = System.Drawing.SystemColors.Control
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
        resources.ApplyResources(Me.ToolStripLabel11, "ToolStripLabel11")
        Me.ToolStripLabel11.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel11.Name = "ToolStripLabel11"
        '
        'btnNotes
        '
        resources.ApplyResources(Me.btnNotes, "btnNotes")
        Me.btnNotes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnNotes.Image = Global.Tortetix.My.Resources.Resources.pen
        Me.btnNotes.Name = "btnNotes"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.cmbkeeping)
        Me.Panel1.Controls.Add(Me.lblkeeping)
        Me.Panel1.Controls.Add(Me.btnClientName)
        Me.Panel1.Controls.Add(Me.txtClientName)
        Me.Panel1.Controls.Add(Me.lblClientName)
        Me.Panel1.Controls.Add(Me.btnCostCenter)
        Me.Panel1.Controls.Add(Me.txtCostCenter)
        Me.Panel1.Controls.Add(Me.lblCostCenter)
        Me.Panel1.Controls.Add(Me.btntpcc)
        Me.Panel1.Controls.Add(Me.PanelBook)
        Me.Panel1.Controls.Add(Me.PanelPrinted)
        Me.Panel1.Controls.Add(Me.CkBDate)
        Me.Panel1.Controls.Add(Me.lblUnderline)
        Me.Panel1.Controls.Add(Me.btnBeneficiaryName)
        Me.Panel1.Controls.Add(Me.CkBUnderline)
        Me.Panel1.Controls.Add(Me.txtCheckstatement)
        Me.Panel1.Controls.Add(Me.lblCheckstatement)
        Me.Panel1.Controls.Add(Me.txtduedate)
        Me.Panel1.Controls.Add(Me.txtAccountNo)
        Me.Panel1.Controls.Add(Me.lblduedate)
        Me.Panel1.Controls.Add(Me.lblsignaturename)
        Me.Panel1.Controls.Add(Me.txtsignaturename)
        Me.Panel1.Controls.Add(Me.lblAccountNo)
        Me.Panel1.Controls.Add(Me.cmbcurrency)
        Me.Panel1.Controls.Add(Me.lblcurrency)
        Me.Panel1.Controls.Add(Me.txtAmount)
        Me.Panel1.Controls.Add(Me.lblAmount)
        Me.Panel1.Controls.Add(Me.txtBeneficiaryName)
        Me.Panel1.Controls.Add(Me.lblBeneficiaryName)
        Me.Panel1.Controls.Add(Me.txtPlace)
        Me.Panel1.Controls.Add(Me.lblPlace)
        Me.Panel1.Controls.Add(Me.txtdate)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.txtUnderlinecheck)
        Me.Panel1.Controls.Add(Me.txtDate1)
        Me.Panel1.Name = "Panel1"
        Me.ToolTip1.SetToolTip(Me.Panel1, resources.GetString("Panel1.ToolTip"))
        '
        'Splitter1
        '
        resources.ApplyResources(Me.Splitter1, "Splitter1")
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Splitter1, resources.GetString("Splitter1.ToolTip"))
        '
        'PanelCheck
        '
        resources.ApplyResources(Me.PanelCheck, "PanelCheck")
        Me.PanelCheck.BackColor = System.Drawing.Color.White
        Me.PanelCheck.Controls.Add(Me.lblid)
        Me.PanelCheck.Controls.Add(Me.ToolStrip3)
        Me.PanelCheck.Controls.Add(Me.Panel2)
        Me.PanelCheck.Controls.Add(Me.Label3)
        Me.PanelCheck.Controls.Add(Me.txttemp)
        Me.PanelCheck.Name = "PanelCheck"
        Me.ToolTip1.SetToolTip(Me.PanelCheck, resources.GetString("PanelCheck.ToolTip"))
        '
        'lblid
        '
        resources.ApplyResources(Me.lblid, "lblid")
        Me.lblid.Name = "lblid"
        Me.ToolTip1.SetToolTip(Me.lblid, resources.GetString("lblid.ToolTip"))
        '
        'ToolStrip3
        '
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.BackColor = System.Drawing.Color.DarkKhaki
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel15, Me.lblFont, Me.txtfontsize, Me.lblAlignment, Me.cmbAlignment, Me.lblweight, Me.cmbLineweight, Me.ToolStripSeparator2, Me.lblx, Me.txthorizontaldimension, Me.lblY, Me.txtVerticaldimension, Me.lblWidth, Me.txtwidth, Me.tslNote, Me.ToolStripLabel12, Me.ToolStripSeparator1, Me.TSBSave, Me.TSBCancel, Me.TSBReset, Me.ToolStripLabel5})
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolTip1.SetToolTip(Me.ToolStrip3, resources.GetString("ToolStrip3.ToolTip"))
        '
        'ToolStripLabel15
        '
        resources.ApplyResources(Me.ToolStripLabel15, "ToolStripLabel15")
        Me.ToolStripLabel15.BackColor = System.Drawing.Color.DarkKhaki
        Me.ToolStripLabel15.Name = "ToolStripLabel15"
        '
        'lblFont
        '
        resources.ApplyResources(Me.lblFont, "lblFont")
        Me.lblFont.Name = "lblFont"
        '
        'txtfontsize
        '
        resources.ApplyResources(Me.txtfontsize, "txtfontsize")
        Me.txtfontsize.BackColor = System.Drawing.SystemColors.Control
        Me.txtfontsize.Name = "txtfontsize"
        '
        'lblAlignment
        '
        resources.ApplyResources(Me.lblAlignment, "lblAlignment")
        Me.lblAlignment.Name = "lblAlignment"
        '
        'cmbAlignment
        '
        resources.ApplyResources(Me.cmbAlignment, "cmbAlignment")
        Me.cmbAlignment.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAlignment.Items.AddRange(New Object() {resources.GetString("cmbAlignment.Items"), resources.GetString("cmbAlignment.Items1"), resources.GetString("cmbAlignment.Items2")})
        Me.cmbAlignment.Name = "cmbAlignment"
        '
        'lblweight
        '
        resources.ApplyResources(Me.lblweight, "lblweight")
        Me.lblweight.Name = "lblweight"
        '
        'cmbLineweight
        '
        resources.ApplyResources(Me.cmbLineweight, "cmbLineweight")
        Me.cmbLineweight.BackColor = System.Drawing.SystemColors.Control
        Me.cmbLineweight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbLineweight.Items.AddRange(New Object() {resources.GetString("cmbLineweight.Items"), resources.GetString("cmbLineweight.Items1")})
        Me.cmbLineweight.Name = "cmbLineweight"
        '
        'ToolStripSeparator2
        '
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'lblx
        '
        resources.ApplyResources(Me.lblx, "lblx")
        Me.lblx.Name = "lblx"
        '
        'txthorizontaldimension
        '
        resources.ApplyResources(Me.txthorizontaldimension, "txthorizontaldimension")
        Me.txthorizontaldimension.BackColor = System.Drawing.SystemColors.Control
        Me.txthorizontaldimension.Name = "txthorizontaldimension"
        '
        'lblY
        '
        resources.ApplyResources(Me.lblY, "lblY")
        Me.lblY.Name = "lblY"
        '
        'txtVerticaldimension
        '
        resources.ApplyResources(Me.txtVerticaldimension, "txtVerticaldimension")
        Me.txtVerticaldimension.BackColor = System.Drawing.SystemColors.Control
        Me.txtVerticaldimension.Name = "txtVerticaldimension"
        '
        'lblWidth
        '
        resources.ApplyResources(Me.lblWidth, "lblWidth")
        Me.lblWidth.Name = "lblWidth"
        '
        'txtwidth
        '
        resources.ApplyResources(Me.txtwidth, "txtwidth")
        Me.txtwidth.BackColor = System.Drawing.SystemColors.Control
        Me.txtwidth.Name = "txtwidth"
        '
        'tslNote
        '
        resources.ApplyResources(Me.tslNote, "tslNote")
        Me.tslNote.BackColor = System.Drawing.SystemColors.Control
        Me.tslNote.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tslNote.Name = "tslNote"
        '
        'ToolStripLabel12
        '
        resources.ApplyResources(Me.ToolStripLabel12, "ToolStripLabel12")
        Me.ToolStripLabel12.Name = "ToolStripLabel12"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'TSBSave
        '
        resources.ApplyResources(Me.TSBSave, "TSBSave")
        Me.TSBSave.Image = Global.Tortetix.My.Resources.Resources.savebar
        Me.TSBSave.Name = "TSBSave"
        '
        'TSBCancel
        '
        resources.ApplyResources(Me.TSBCancel, "TSBCancel")
        Me.TSBCancel.Image = Global.Tortetix.My.Resources.Resources.cancelbar
        Me.TSBCancel.Name = "TSBCancel"
        '
        'TSBReset
        '
        resources.ApplyResources(Me.TSBReset, "TSBReset")
        Me.TSBReset.Image = Global.Tortetix.My.Resources.Resources.reset
        Me.TSBReset.Name = "TSBReset"
        '
        'ToolStripLabel5
        '
        resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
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
        Me.Panel2.Name = "Panel2"
        Me.ToolTip1.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'txtUnderlinecheck2
        '
        resources.ApplyResources(Me.txtUnderlinecheck2, "txtUnderlinecheck2")
        Me.txtUnderlinecheck2.BackColor = System.Drawing.Color.Transparent
        Me.txtUnderlinecheck2.Name = "txtUnderlinecheck2"
        Me.ToolTip1.SetToolTip(Me.txtUnderlinecheck2, resources.GetString("txtUnderlinecheck2.ToolTip"))
        '
        'txtAccountNo2
        '
        resources.ApplyResources(Me.txtAccountNo2, "txtAccountNo2")
        Me.txtAccountNo2.BackColor = System.Drawing.Color.Transparent
        Me.txtAccountNo2.Name = "txtAccountNo2"
        Me.ToolTip1.SetToolTip(Me.txtAccountNo2, resources.GetString("txtAccountNo2.ToolTip"))
        '
        'txtduedate2
        '
        resources.ApplyResources(Me.txtduedate2, "txtduedate2")
        Me.txtduedate2.BackColor = System.Drawing.Color.Transparent
        Me.txtduedate2.Name = "txtduedate2"
        Me.ToolTip1.SetToolTip(Me.txtduedate2, resources.GetString("txtduedate2.ToolTip"))
        '
        'txtsignaturename2
        '
        resources.ApplyResources(Me.txtsignaturename2, "txtsignaturename2")
        Me.txtsignaturename2.BackColor = System.Drawing.Color.Transparent
        Me.txtsignaturename2.Name = "txtsignaturename2"
        Me.ToolTip1.SetToolTip(Me.txtsignaturename2, resources.GetString("txtsignaturename2.ToolTip"))
        '
        'txtCheckstatement2
        '
        resources.ApplyResources(Me.txtCheckstatement2, "txtCheckstatement2")
        Me.txtCheckstatement2.BackColor = System.Drawing.Color.Transparent
        Me.txtCheckstatement2.Name = "txtCheckstatement2"
        Me.ToolTip1.SetToolTip(Me.txtCheckstatement2, resources.GetString("txtCheckstatement2.ToolTip"))
        '
        'txtCurrency2
        '
        resources.ApplyResources(Me.txtCurrency2, "txtCurrency2")
        Me.txtCurrency2.BackColor = System.Drawing.Color.Transparent
        Me.txtCurrency2.Name = "txtCurrency2"
        Me.ToolTip1.SetToolTip(Me.txtCurrency2, resources.GetString("txtCurrency2.ToolTip"))
        '
        'txtSpotting2
        '
        resources.ApplyResources(Me.txtSpotting2, "txtSpotting2")
        Me.txtSpotting2.BackColor = System.Drawing.Color.Transparent
        Me.txtSpotting2.Name = "txtSpotting2"
        Me.ToolTip1.SetToolTip(Me.txtSpotting2, resources.GetString("txtSpotting2.ToolTip"))
        '
        'txtFractionalamount2
        '
        resources.ApplyResources(Me.txtFractionalamount2, "txtFractionalamount2")
        Me.txtFractionalamount2.BackColor = System.Drawing.Color.Transparent
        Me.txtFractionalamount2.Name = "txtFractionalamount2"
        Me.ToolTip1.SetToolTip(Me.txtFractionalamount2, resources.GetString("txtFractionalamount2.ToolTip"))
        '
        'txtCorrectamount2
        '
        resources.ApplyResources(Me.txtCorrectamount2, "txtCorrectamount2")
        Me.txtCorrectamount2.BackColor = System.Drawing.Color.Transparent
        Me.txtCorrectamount2.Name = "txtCorrectamount2"
        Me.ToolTip1.SetToolTip(Me.txtCorrectamount2, resources.GetString("txtCorrectamount2.ToolTip"))
        '
        'txtFullamount2
        '
        resources.ApplyResources(Me.txtFullamount2, "txtFullamount2")
        Me.txtFullamount2.BackColor = System.Drawing.Color.Transparent
        Me.txtFullamount2.Name = "txtFullamount2"
        Me.ToolTip1.SetToolTip(Me.txtFullamount2, resources.GetString("txtFullamount2.ToolTip"))
        '
        'txtPlace2
        '
        resources.ApplyResources(Me.txtPlace2, "txtPlace2")
        Me.txtPlace2.BackColor = System.Drawing.Color.Transparent
        Me.txtPlace2.Name = "txtPlace2"
        Me.ToolTip1.SetToolTip(Me.txtPlace2, resources.GetString("txtPlace2.ToolTip"))
        '
        'txtdate2
        '
        resources.ApplyResources(Me.txtdate2, "txtdate2")
        Me.txtdate2.BackColor = System.Drawing.Color.Transparent
        Me.txtdate2.Name = "txtdate2"
        Me.ToolTip1.SetToolTip(Me.txtdate2, resources.GetString("txtdate2.ToolTip"))
        '
        'txtBeneficiaryName2
        '
        resources.ApplyResources(Me.txtBeneficiaryName2, "txtBeneficiaryName2")
        Me.txtBeneficiaryName2.BackColor = System.Drawing.Color.Transparent
        Me.txtBeneficiaryName2.Name = "txtBeneficiaryName2"
        Me.ToolTip1.SetToolTip(Me.txtBeneficiaryName2, resources.GetString("txtBeneficiaryName2.ToolTip"))
        '
        'PBCheque
        '
        resources.ApplyResources(Me.PBCheque, "PBCheque")
        Me.PBCheque.BackColor = System.Drawing.Color.DarkGray
        Me.PBCheque.Name = "PBCheque"
        Me.PBCheque.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PBCheque, resources.GetString("PBCheque.ToolTip"))
        '
        'frmReceivableCheques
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
        Me.Name = "frmReceivableCheques"
        Me.ShowInTaskbar = False
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.PanelBook.ResumeLayout(False)
        Me.PanelPrinted.ResumeLayout(False)
        Me.PanelPrinted.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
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
