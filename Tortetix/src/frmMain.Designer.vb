Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblUserName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIPayCheques1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMISettingPaymentCheques2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIImportPayableChqFromExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIPayCheqTable1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMSettingsPayCheqTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIPayCheqTableDeleted1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIPayeesName1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIImportPayeesName1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIPayName1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIReceiptcheques1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIReceiptchequessettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIImportReceiptFromExce = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIReceiptTablecheques1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMISettingsReceiptChequesTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIDeletedReceiptChequesTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIPayReceiptCheques1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIReceiptcheques1old = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIReceiptTablechequesold1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIDepositChequesold1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIImportReceiptFromExcelold = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIReceiptchequessettingsiold = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIClearReceiptChequesold1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIReceiptVoucher1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentVoucherSettingsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.EeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiptVoucherSettingsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31old = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIReportSpecifiedPayee1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIChequesForASpecifiedPayee = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIMonthlyCustomerAnalysis1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIWeeklyCustomerAnalysis1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem39 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem40 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIUsersPass = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIChangePassword = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMICostCenter1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMICompanyLogo1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIRestore = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem44 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIClearPaymentCheques2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIClearReceiptCheques2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearPayeesNamesTSM1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIChangeDatabase2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem42 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSBUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem47 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.lblLOGO = New System.Windows.Forms.ToolStripLabel()
        Me.lblComName = New System.Windows.Forms.ToolStripLabel()
        Me.lblDBSelect = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.lbl3Days = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel()
        Me.lbl7Days = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel9 = New System.Windows.Forms.ToolStripLabel()
        Me.lbl30Days = New System.Windows.Forms.ToolStripLabel()
        Me.TSBActivateCode = New System.Windows.Forms.ToolStripButton()
        Me.lblActivateDate = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel()
        Me.lbl3DaysReceipt = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel12 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel10 = New System.Windows.Forms.ToolStripLabel()
        Me.lbl7DaysReceipt = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel13 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripLabel11 = New System.Windows.Forms.ToolStripLabel()
        Me.lbl30DaysReceipt = New System.Windows.Forms.ToolStripLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.الشيكاتToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIPayCheques = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMISettingPaymentCheques = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIImportPayableChqFromExcel1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIPayCheqTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMISettingsPayCheqTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIPayCheqTableDeleted = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIPayeesName = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIImportPayeesName = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIPayName = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMICostCenter = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.خروجToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIImportReceiptFromExce1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIReceiptcheques = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIReceiptchequessettings1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIReceiptTablecheques = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMISettingsReceiptChequesTable1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIDeletedReceiptChequesTable1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.جدولشيكاتالقبضToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIPayReceiptCheques = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIReceiptchequesold = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIReceiptTablechequesold = New System.Windows.Forms.ToolStripMenuItem()
        Me.DepositChequesToolStripMenuItemold = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIImportReceiptFromExcelold1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIReceiptchequessettingsold1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIClearReceiptChequesold = New System.Windows.Forms.ToolStripMenuItem()
        Me.السنداتالنقديةToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIPaySettings1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaymentVoucherSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSMIReceiptVoucher = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReceiptVoucherSettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.سنداتالقبضToolStripMenuItemold = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIReportSpecifiedPayee = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIChequesForASpecifiedPayee1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.شيكاتعميلمحددToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIMonthlyCustomerAnalysis = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIWeeklyCustomerAnalysis = New System.Windows.Forms.ToolStripMenuItem()
        Me.تحيلالتدفقاتالنقديةToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.الإعداداتToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIUsersPass1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIChangePassword1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMICompanyLogo = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIBackup1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIRestore1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.للمساعدةToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIClearPaymentCheques = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIClearReceiptCheques22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearPayeesNamesTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.TSMIChangeDatabase = New System.Windows.Forms.ToolStripMenuItem()
        Me.موقعشيكاتToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearAllChequesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.تفعيلالنسخةToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.شيكاتالقبضToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.شيكاتالدفعToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.LeftToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.RightToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        'ToolStripContainer1
        resources.ApplyResources(Me.ToolStripContainer1, "ToolStripContainer1")
        'ToolStripContainer1.BottomToolStripPanel
        resources.ApplyResources(Me.ToolStripContainer1.BottomToolStripPanel, "ToolStripContainer1.BottomToolStripPanel")
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        'ToolStripContainer1.ContentPanel
        resources.ApplyResources(Me.ToolStripContainer1.ContentPanel, "ToolStripContainer1.ContentPanel")
        Me.ToolStripContainer1.ContentPanel.BackgroundImage = My.Resources.Resources.background2025
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TabControl1)
        'ToolStripContainer1.LeftToolStripPanel
        resources.ApplyResources(Me.ToolStripContainer1.LeftToolStripPanel, "ToolStripContainer1.LeftToolStripPanel")
        Me.ToolStripContainer1.LeftToolStripPanel.Controls.Add(Me.MenuStrip2)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        'ToolStripContainer1.RightToolStripPanel
        resources.ApplyResources(Me.ToolStripContainer1.RightToolStripPanel, "ToolStripContainer1.RightToolStripPanel")
        Me.ToolStripContainer1.RightToolStripPanel.Controls.Add(Me.ToolStrip2)
        'ToolStripContainer1.TopToolStripPanel
        resources.ApplyResources(Me.ToolStripContainer1.TopToolStripPanel, "ToolStripContainer1.TopToolStripPanel")
        Me.ToolStripContainer1.TopToolStripPanel.Controls.Add(Me.MenuStrip1)
        'StatusStrip1
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.lblUserName})
        Me.StatusStrip1.Name = "StatusStrip1"
        'ToolStripStatusLabel1
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        'lblUserName
        resources.ApplyResources(Me.lblUserName, "lblUserName")
        Me.lblUserName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblUserName.Name = "lblUserName"
        'TabControl1
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        ' Mono: a tab strip that can take the focus gets it when its last page is removed, and then throws.
        Me.TabControl1.TabStop = False
        'MenuStrip2
        resources.ApplyResources(Me.MenuStrip2, "MenuStrip2")
        Me.MenuStrip2.BackColor = System.Drawing.Color.Transparent
        Me.MenuStrip2.GripMargin = New System.Windows.Forms.Padding(0)
        Me.MenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem23, Me.ToolStripMenuItem3, Me.TSMIReceiptVoucher1, Me.TSMIReportSpecifiedPayee1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem40, Me.TSBUpdate, Me.ToolStripMenuItem5, Me.ToolStripMenuItem47})
        Me.MenuStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MenuStrip2.Name = "MenuStrip2"
        'ToolStripMenuItem1
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIPayCheques1, Me.TSMISettingPaymentCheques2, Me.TSMIImportPayableChqFromExcel, Me.ToolStripSeparator14, Me.TSMIPayCheqTable1, Me.TSMSettingsPayCheqTable, Me.TSMIPayCheqTableDeleted1, Me.ToolStripSeparator15, Me.TSMIPayeesName1, Me.TSMIImportPayeesName1, Me.ToolStripSeparator2, Me.TSMIPayName1, Me.ToolStripSeparator6})
        Me.ToolStripMenuItem1.Image = My.Resources.Resources._33771
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Padding = New System.Windows.Forms.Padding(0)
        'TSMIPayCheques1
        resources.ApplyResources(Me.TSMIPayCheques1, "TSMIPayCheques1")
        Me.TSMIPayCheques1.Name = "TSMIPayCheques1"
        'TSMISettingPaymentCheques2
        resources.ApplyResources(Me.TSMISettingPaymentCheques2, "TSMISettingPaymentCheques2")
        Me.TSMISettingPaymentCheques2.Name = "TSMISettingPaymentCheques2"
        'TSMIImportPayableChqFromExcel
        resources.ApplyResources(Me.TSMIImportPayableChqFromExcel, "TSMIImportPayableChqFromExcel")
        Me.TSMIImportPayableChqFromExcel.Name = "TSMIImportPayableChqFromExcel"
        'ToolStripSeparator14
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        'TSMIPayCheqTable1
        resources.ApplyResources(Me.TSMIPayCheqTable1, "TSMIPayCheqTable1")
        Me.TSMIPayCheqTable1.Name = "TSMIPayCheqTable1"
        'TSMSettingsPayCheqTable
        resources.ApplyResources(Me.TSMSettingsPayCheqTable, "TSMSettingsPayCheqTable")
        Me.TSMSettingsPayCheqTable.Name = "TSMSettingsPayCheqTable"
        'TSMIPayCheqTableDeleted1
        resources.ApplyResources(Me.TSMIPayCheqTableDeleted1, "TSMIPayCheqTableDeleted1")
        Me.TSMIPayCheqTableDeleted1.Name = "TSMIPayCheqTableDeleted1"
        'ToolStripSeparator15
        resources.ApplyResources(Me.ToolStripSeparator15, "ToolStripSeparator15")
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        'TSMIPayeesName1
        resources.ApplyResources(Me.TSMIPayeesName1, "TSMIPayeesName1")
        Me.TSMIPayeesName1.Name = "TSMIPayeesName1"
        'TSMIImportPayeesName1
        resources.ApplyResources(Me.TSMIImportPayeesName1, "TSMIImportPayeesName1")
        Me.TSMIImportPayeesName1.Name = "TSMIImportPayeesName1"
        'ToolStripSeparator2
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        'TSMIPayName1
        resources.ApplyResources(Me.TSMIPayName1, "TSMIPayName1")
        Me.TSMIPayName1.Name = "TSMIPayName1"
        'ToolStripSeparator6
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        'ToolStripMenuItem23
        resources.ApplyResources(Me.ToolStripMenuItem23, "ToolStripMenuItem23")
        Me.ToolStripMenuItem23.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIReceiptcheques1, Me.TSMIReceiptchequessettings, Me.TSMIImportReceiptFromExce, Me.ToolStripSeparator19, Me.TSMIReceiptTablecheques1, Me.TSMISettingsReceiptChequesTable, Me.TSMIDeletedReceiptChequesTable, Me.ToolStripSeparator17, Me.ToolStripMenuItem28, Me.ToolStripSeparator21, Me.TSMIPayReceiptCheques1, Me.ToolStripSeparator7, Me.TSMIReceiptcheques1old, Me.TSMIReceiptTablechequesold1, Me.TSMIDepositChequesold1, Me.ToolStripSeparator3, Me.TSMIImportReceiptFromExcelold, Me.TSMIReceiptchequessettingsiold, Me.TSMIClearReceiptChequesold1})
        Me.ToolStripMenuItem23.Image = My.Resources.Resources._33661
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Padding = New System.Windows.Forms.Padding(0)
        'TSMIReceiptcheques1
        resources.ApplyResources(Me.TSMIReceiptcheques1, "TSMIReceiptcheques1")
        Me.TSMIReceiptcheques1.Name = "TSMIReceiptcheques1"
        'TSMIReceiptchequessettings
        resources.ApplyResources(Me.TSMIReceiptchequessettings, "TSMIReceiptchequessettings")
        Me.TSMIReceiptchequessettings.Name = "TSMIReceiptchequessettings"
        'TSMIImportReceiptFromExce
        resources.ApplyResources(Me.TSMIImportReceiptFromExce, "TSMIImportReceiptFromExce")
        Me.TSMIImportReceiptFromExce.Name = "TSMIImportReceiptFromExce"
        'ToolStripSeparator19
        resources.ApplyResources(Me.ToolStripSeparator19, "ToolStripSeparator19")
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        'TSMIReceiptTablecheques1
        resources.ApplyResources(Me.TSMIReceiptTablecheques1, "TSMIReceiptTablecheques1")
        Me.TSMIReceiptTablecheques1.Name = "TSMIReceiptTablecheques1"
        'TSMISettingsReceiptChequesTable
        resources.ApplyResources(Me.TSMISettingsReceiptChequesTable, "TSMISettingsReceiptChequesTable")
        Me.TSMISettingsReceiptChequesTable.Name = "TSMISettingsReceiptChequesTable"
        'TSMIDeletedReceiptChequesTable
        resources.ApplyResources(Me.TSMIDeletedReceiptChequesTable, "TSMIDeletedReceiptChequesTable")
        Me.TSMIDeletedReceiptChequesTable.Name = "TSMIDeletedReceiptChequesTable"
        'ToolStripSeparator17
        resources.ApplyResources(Me.ToolStripSeparator17, "ToolStripSeparator17")
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        'ToolStripMenuItem28
        resources.ApplyResources(Me.ToolStripMenuItem28, "ToolStripMenuItem28")
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        'ToolStripSeparator21
        resources.ApplyResources(Me.ToolStripSeparator21, "ToolStripSeparator21")
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        'TSMIPayReceiptCheques1
        resources.ApplyResources(Me.TSMIPayReceiptCheques1, "TSMIPayReceiptCheques1")
        Me.TSMIPayReceiptCheques1.Name = "TSMIPayReceiptCheques1"
        'ToolStripSeparator7
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        'TSMIReceiptcheques1old
        resources.ApplyResources(Me.TSMIReceiptcheques1old, "TSMIReceiptcheques1old")
        Me.TSMIReceiptcheques1old.Name = "TSMIReceiptcheques1old"
        'TSMIReceiptTablechequesold1
        resources.ApplyResources(Me.TSMIReceiptTablechequesold1, "TSMIReceiptTablechequesold1")
        Me.TSMIReceiptTablechequesold1.Name = "TSMIReceiptTablechequesold1"
        'TSMIDepositChequesold1
        resources.ApplyResources(Me.TSMIDepositChequesold1, "TSMIDepositChequesold1")
        Me.TSMIDepositChequesold1.Name = "TSMIDepositChequesold1"
        'ToolStripSeparator3
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        'TSMIImportReceiptFromExcelold
        resources.ApplyResources(Me.TSMIImportReceiptFromExcelold, "TSMIImportReceiptFromExcelold")
        Me.TSMIImportReceiptFromExcelold.Name = "TSMIImportReceiptFromExcelold"
        'TSMIReceiptchequessettingsiold
        resources.ApplyResources(Me.TSMIReceiptchequessettingsiold, "TSMIReceiptchequessettingsiold")
        Me.TSMIReceiptchequessettingsiold.Name = "TSMIReceiptchequessettingsiold"
        'TSMIClearReceiptChequesold1
        resources.ApplyResources(Me.TSMIClearReceiptChequesold1, "TSMIClearReceiptChequesold1")
        Me.TSMIClearReceiptChequesold1.Name = "TSMIClearReceiptChequesold1"
        'ToolStripMenuItem3
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        Me.ToolStripMenuItem3.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStripMenuItem3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripMenuItem3.Image = My.Resources.Resources.line2
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Padding = New System.Windows.Forms.Padding(0)
        'TSMIReceiptVoucher1
        resources.ApplyResources(Me.TSMIReceiptVoucher1, "TSMIReceiptVoucher1")
        Me.TSMIReceiptVoucher1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem30, Me.PaymentVoucherSettingsToolStripMenuItem1, Me.ToolStripSeparator11, Me.EeToolStripMenuItem, Me.ReceiptVoucherSettingsToolStripMenuItem1, Me.ToolStripMenuItem31old})
        Me.TSMIReceiptVoucher1.Image = My.Resources.Resources.السندات_النقدية
        Me.TSMIReceiptVoucher1.Name = "TSMIReceiptVoucher1"
        Me.TSMIReceiptVoucher1.Padding = New System.Windows.Forms.Padding(0)
        'ToolStripMenuItem30
        resources.ApplyResources(Me.ToolStripMenuItem30, "ToolStripMenuItem30")
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        'PaymentVoucherSettingsToolStripMenuItem1
        resources.ApplyResources(Me.PaymentVoucherSettingsToolStripMenuItem1, "PaymentVoucherSettingsToolStripMenuItem1")
        Me.PaymentVoucherSettingsToolStripMenuItem1.Name = "PaymentVoucherSettingsToolStripMenuItem1"
        'ToolStripSeparator11
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        'EeToolStripMenuItem
        resources.ApplyResources(Me.EeToolStripMenuItem, "EeToolStripMenuItem")
        Me.EeToolStripMenuItem.Name = "EeToolStripMenuItem"
        'ReceiptVoucherSettingsToolStripMenuItem1
        resources.ApplyResources(Me.ReceiptVoucherSettingsToolStripMenuItem1, "ReceiptVoucherSettingsToolStripMenuItem1")
        Me.ReceiptVoucherSettingsToolStripMenuItem1.Name = "ReceiptVoucherSettingsToolStripMenuItem1"
        'ToolStripMenuItem31old
        resources.ApplyResources(Me.ToolStripMenuItem31old, "ToolStripMenuItem31old")
        Me.ToolStripMenuItem31old.Name = "ToolStripMenuItem31old"
        'TSMIReportSpecifiedPayee1
        resources.ApplyResources(Me.TSMIReportSpecifiedPayee1, "TSMIReportSpecifiedPayee1")
        Me.TSMIReportSpecifiedPayee1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIChequesForASpecifiedPayee, Me.ToolStripMenuItem36, Me.TSMIMonthlyCustomerAnalysis1, Me.TSMIWeeklyCustomerAnalysis1, Me.ToolStripMenuItem39})
        Me.TSMIReportSpecifiedPayee1.Image = My.Resources.Resources.التقارير
        Me.TSMIReportSpecifiedPayee1.Name = "TSMIReportSpecifiedPayee1"
        Me.TSMIReportSpecifiedPayee1.Padding = New System.Windows.Forms.Padding(0)
        'TSMIChequesForASpecifiedPayee
        resources.ApplyResources(Me.TSMIChequesForASpecifiedPayee, "TSMIChequesForASpecifiedPayee")
        Me.TSMIChequesForASpecifiedPayee.Name = "TSMIChequesForASpecifiedPayee"
        'ToolStripMenuItem36
        resources.ApplyResources(Me.ToolStripMenuItem36, "ToolStripMenuItem36")
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        'TSMIMonthlyCustomerAnalysis1
        resources.ApplyResources(Me.TSMIMonthlyCustomerAnalysis1, "TSMIMonthlyCustomerAnalysis1")
        Me.TSMIMonthlyCustomerAnalysis1.Name = "TSMIMonthlyCustomerAnalysis1"
        'TSMIWeeklyCustomerAnalysis1
        resources.ApplyResources(Me.TSMIWeeklyCustomerAnalysis1, "TSMIWeeklyCustomerAnalysis1")
        Me.TSMIWeeklyCustomerAnalysis1.Name = "TSMIWeeklyCustomerAnalysis1"
        'ToolStripMenuItem39
        resources.ApplyResources(Me.ToolStripMenuItem39, "ToolStripMenuItem39")
        Me.ToolStripMenuItem39.Name = "ToolStripMenuItem39"
        'ToolStripMenuItem2
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        Me.ToolStripMenuItem2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStripMenuItem2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.line2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Padding = New System.Windows.Forms.Padding(0)
        'ToolStripMenuItem40
        resources.ApplyResources(Me.ToolStripMenuItem40, "ToolStripMenuItem40")
        Me.ToolStripMenuItem40.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIUsersPass, Me.TSMIChangePassword, Me.TSMICostCenter1, Me.TSMICompanyLogo1, Me.DatabaseToolStripMenuItem1, Me.ToolStripMenuItem44, Me.TSMIChangeDatabase2, Me.ToolStripMenuItem43, Me.ToolStripMenuItem42, Me.AboutToolStripMenuItem1})
        Me.ToolStripMenuItem40.Image = My.Resources.Resources.الاعدادات
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Padding = New System.Windows.Forms.Padding(0)
        'TSMIUsersPass
        resources.ApplyResources(Me.TSMIUsersPass, "TSMIUsersPass")
        Me.TSMIUsersPass.Name = "TSMIUsersPass"
        'TSMIChangePassword
        resources.ApplyResources(Me.TSMIChangePassword, "TSMIChangePassword")
        Me.TSMIChangePassword.Name = "TSMIChangePassword"
        'TSMICostCenter1
        resources.ApplyResources(Me.TSMICostCenter1, "TSMICostCenter1")
        Me.TSMICostCenter1.Name = "TSMICostCenter1"
        'TSMICompanyLogo1
        resources.ApplyResources(Me.TSMICompanyLogo1, "TSMICompanyLogo1")
        Me.TSMICompanyLogo1.Name = "TSMICompanyLogo1"
        'DatabaseToolStripMenuItem1
        resources.ApplyResources(Me.DatabaseToolStripMenuItem1, "DatabaseToolStripMenuItem1")
        Me.DatabaseToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIBackup, Me.TSMIRestore})
        Me.DatabaseToolStripMenuItem1.Name = "DatabaseToolStripMenuItem1"
        'TSMIBackup
        resources.ApplyResources(Me.TSMIBackup, "TSMIBackup")
        Me.TSMIBackup.Name = "TSMIBackup"
        'TSMIRestore
        resources.ApplyResources(Me.TSMIRestore, "TSMIRestore")
        Me.TSMIRestore.Name = "TSMIRestore"
        'ToolStripMenuItem44
        resources.ApplyResources(Me.ToolStripMenuItem44, "ToolStripMenuItem44")
        Me.ToolStripMenuItem44.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIClearPaymentCheques2, Me.TSMIClearReceiptCheques2, Me.ClearPayeesNamesTSM1})
        Me.ToolStripMenuItem44.Name = "ToolStripMenuItem44"
        'TSMIClearPaymentCheques2
        resources.ApplyResources(Me.TSMIClearPaymentCheques2, "TSMIClearPaymentCheques2")
        Me.TSMIClearPaymentCheques2.Name = "TSMIClearPaymentCheques2"
        'TSMIClearReceiptCheques2
        resources.ApplyResources(Me.TSMIClearReceiptCheques2, "TSMIClearReceiptCheques2")
        Me.TSMIClearReceiptCheques2.Name = "TSMIClearReceiptCheques2"
        'ClearPayeesNamesTSM1
        resources.ApplyResources(Me.ClearPayeesNamesTSM1, "ClearPayeesNamesTSM1")
        Me.ClearPayeesNamesTSM1.Name = "ClearPayeesNamesTSM1"
        'TSMIChangeDatabase2
        resources.ApplyResources(Me.TSMIChangeDatabase2, "TSMIChangeDatabase2")
        Me.TSMIChangeDatabase2.Name = "TSMIChangeDatabase2"
        'ToolStripMenuItem43
        resources.ApplyResources(Me.ToolStripMenuItem43, "ToolStripMenuItem43")
        Me.ToolStripMenuItem43.Name = "ToolStripMenuItem43"
        'ToolStripMenuItem42
        resources.ApplyResources(Me.ToolStripMenuItem42, "ToolStripMenuItem42")
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        'AboutToolStripMenuItem1
        resources.ApplyResources(Me.AboutToolStripMenuItem1, "AboutToolStripMenuItem1")
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        'TSBUpdate
        resources.ApplyResources(Me.TSBUpdate, "TSBUpdate")
        Me.TSBUpdate.Image = My.Resources.Resources.تحديث
        Me.TSBUpdate.Name = "TSBUpdate"
        Me.TSBUpdate.Padding = New System.Windows.Forms.Padding(0)
        'ToolStripMenuItem5
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        Me.ToolStripMenuItem5.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStripMenuItem5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripMenuItem5.Image = My.Resources.Resources.line2
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Padding = New System.Windows.Forms.Padding(0)
        'ToolStripMenuItem47
        resources.ApplyResources(Me.ToolStripMenuItem47, "ToolStripMenuItem47")
        Me.ToolStripMenuItem47.Image = My.Resources.Resources._1474473343_Log_Out
        Me.ToolStripMenuItem47.Name = "ToolStripMenuItem47"
        'ToolStrip2
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblLOGO, Me.lblComName, Me.lblDBSelect, Me.ToolStripLabel1, Me.ToolStripLabel2, Me.ToolStripLabel3, Me.lbl3Days, Me.ToolStripLabel8, Me.ToolStripLabel6, Me.lbl7Days, Me.ToolStripLabel5, Me.ToolStripLabel9, Me.lbl30Days, Me.TSBActivateCode, Me.lblActivateDate, Me.ToolStripLabel4, Me.ToolStripLabel7, Me.lbl3DaysReceipt, Me.ToolStripLabel12, Me.ToolStripLabel10, Me.lbl7DaysReceipt, Me.ToolStripLabel13, Me.ToolStripLabel11, Me.lbl30DaysReceipt})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Stretch = True
        'lblLOGO
        resources.ApplyResources(Me.lblLOGO, "lblLOGO")
        Me.lblLOGO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.lblLOGO.Name = "lblLOGO"
        'lblComName
        resources.ApplyResources(Me.lblComName, "lblComName")
        Me.lblComName.Name = "lblComName"
        'lblDBSelect
        resources.ApplyResources(Me.lblDBSelect, "lblDBSelect")
        Me.lblDBSelect.ForeColor = System.Drawing.Color.Green
        Me.lblDBSelect.Name = "lblDBSelect"
        'ToolStripLabel1
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.Margin = New System.Windows.Forms.Padding(0, 10, 0, 2)
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        'ToolStripLabel2
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        'ToolStripLabel3
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        'lbl3Days
        resources.ApplyResources(Me.lbl3Days, "lbl3Days")
        Me.lbl3Days.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbl3Days.Name = "lbl3Days"
        'ToolStripLabel8
        resources.ApplyResources(Me.ToolStripLabel8, "ToolStripLabel8")
        Me.ToolStripLabel8.Name = "ToolStripLabel8"
        'ToolStripLabel6
        resources.ApplyResources(Me.ToolStripLabel6, "ToolStripLabel6")
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        'lbl7Days
        resources.ApplyResources(Me.lbl7Days, "lbl7Days")
        Me.lbl7Days.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbl7Days.Name = "lbl7Days"
        'ToolStripLabel5
        resources.ApplyResources(Me.ToolStripLabel5, "ToolStripLabel5")
        Me.ToolStripLabel5.Name = "ToolStripLabel5"
        'ToolStripLabel9
        resources.ApplyResources(Me.ToolStripLabel9, "ToolStripLabel9")
        Me.ToolStripLabel9.Name = "ToolStripLabel9"
        'lbl30Days
        resources.ApplyResources(Me.lbl30Days, "lbl30Days")
        Me.lbl30Days.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbl30Days.Name = "lbl30Days"
        'TSBActivateCode
        resources.ApplyResources(Me.TSBActivateCode, "TSBActivateCode")
        Me.TSBActivateCode.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TSBActivateCode.ForeColor = System.Drawing.Color.Red
        Me.TSBActivateCode.Image = My.Resources.Resources._777
        Me.TSBActivateCode.Name = "TSBActivateCode"
        'lblActivateDate
        resources.ApplyResources(Me.lblActivateDate, "lblActivateDate")
        Me.lblActivateDate.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lblActivateDate.ForeColor = System.Drawing.Color.Red
        Me.lblActivateDate.Name = "lblActivateDate"
        'ToolStripLabel4
        resources.ApplyResources(Me.ToolStripLabel4, "ToolStripLabel4")
        Me.ToolStripLabel4.Margin = New System.Windows.Forms.Padding(0, 10, 0, 2)
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        'ToolStripLabel7
        resources.ApplyResources(Me.ToolStripLabel7, "ToolStripLabel7")
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
        'lbl3DaysReceipt
        resources.ApplyResources(Me.lbl3DaysReceipt, "lbl3DaysReceipt")
        Me.lbl3DaysReceipt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbl3DaysReceipt.Name = "lbl3DaysReceipt"
        'ToolStripLabel12
        resources.ApplyResources(Me.ToolStripLabel12, "ToolStripLabel12")
        Me.ToolStripLabel12.Name = "ToolStripLabel12"
        'ToolStripLabel10
        resources.ApplyResources(Me.ToolStripLabel10, "ToolStripLabel10")
        Me.ToolStripLabel10.Name = "ToolStripLabel10"
        'lbl7DaysReceipt
        resources.ApplyResources(Me.lbl7DaysReceipt, "lbl7DaysReceipt")
        Me.lbl7DaysReceipt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbl7DaysReceipt.Name = "lbl7DaysReceipt"
        'ToolStripLabel13
        resources.ApplyResources(Me.ToolStripLabel13, "ToolStripLabel13")
        Me.ToolStripLabel13.Name = "ToolStripLabel13"
        'ToolStripLabel11
        resources.ApplyResources(Me.ToolStripLabel11, "ToolStripLabel11")
        Me.ToolStripLabel11.Name = "ToolStripLabel11"
        'lbl30DaysReceipt
        resources.ApplyResources(Me.lbl30DaysReceipt, "lbl30DaysReceipt")
        Me.lbl30DaysReceipt.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbl30DaysReceipt.Name = "lbl30DaysReceipt"
        'MenuStrip1
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.الشيكاتToolStripMenuItem, Me.TSMIImportReceiptFromExce1, Me.السنداتالنقديةToolStripMenuItem, Me.TSMIReportSpecifiedPayee, Me.الإعداداتToolStripMenuItem, Me.ToolStripMenuItem13})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Name = "MenuStrip1"
        'الشيكاتToolStripMenuItem
        resources.ApplyResources(Me.الشيكاتToolStripMenuItem, "الشيكاتToolStripMenuItem")
        Me.الشيكاتToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIPayCheques, Me.TSMISettingPaymentCheques, Me.TSMIImportPayableChqFromExcel1, Me.ToolStripSeparator12, Me.TSMIPayCheqTable, Me.TSMISettingsPayCheqTable, Me.TSMIPayCheqTableDeleted, Me.ToolStripSeparator13, Me.TSMIPayeesName, Me.TSMIImportPayeesName, Me.ToolStripSeparator5, Me.TSMIPayName, Me.ToolStripSeparator1, Me.TSMICostCenter, Me.ToolStripSeparator4, Me.خروجToolStripMenuItem})
        Me.الشيكاتToolStripMenuItem.Name = "الشيكاتToolStripMenuItem"
        'TSMIPayCheques
        resources.ApplyResources(Me.TSMIPayCheques, "TSMIPayCheques")
        Me.TSMIPayCheques.Name = "TSMIPayCheques"
        'TSMISettingPaymentCheques
        resources.ApplyResources(Me.TSMISettingPaymentCheques, "TSMISettingPaymentCheques")
        Me.TSMISettingPaymentCheques.Name = "TSMISettingPaymentCheques"
        'TSMIImportPayableChqFromExcel1
        resources.ApplyResources(Me.TSMIImportPayableChqFromExcel1, "TSMIImportPayableChqFromExcel1")
        Me.TSMIImportPayableChqFromExcel1.Name = "TSMIImportPayableChqFromExcel1"
        'ToolStripSeparator12
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        'TSMIPayCheqTable
        resources.ApplyResources(Me.TSMIPayCheqTable, "TSMIPayCheqTable")
        Me.TSMIPayCheqTable.Name = "TSMIPayCheqTable"
        'TSMISettingsPayCheqTable
        resources.ApplyResources(Me.TSMISettingsPayCheqTable, "TSMISettingsPayCheqTable")
        Me.TSMISettingsPayCheqTable.Name = "TSMISettingsPayCheqTable"
        'TSMIPayCheqTableDeleted
        resources.ApplyResources(Me.TSMIPayCheqTableDeleted, "TSMIPayCheqTableDeleted")
        Me.TSMIPayCheqTableDeleted.Name = "TSMIPayCheqTableDeleted"
        'ToolStripSeparator13
        resources.ApplyResources(Me.ToolStripSeparator13, "ToolStripSeparator13")
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        'TSMIPayeesName
        resources.ApplyResources(Me.TSMIPayeesName, "TSMIPayeesName")
        Me.TSMIPayeesName.Name = "TSMIPayeesName"
        'TSMIImportPayeesName
        resources.ApplyResources(Me.TSMIImportPayeesName, "TSMIImportPayeesName")
        Me.TSMIImportPayeesName.Name = "TSMIImportPayeesName"
        'ToolStripSeparator5
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        'TSMIPayName
        resources.ApplyResources(Me.TSMIPayName, "TSMIPayName")
        Me.TSMIPayName.Name = "TSMIPayName"
        'ToolStripSeparator1
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        'TSMICostCenter
        resources.ApplyResources(Me.TSMICostCenter, "TSMICostCenter")
        Me.TSMICostCenter.Name = "TSMICostCenter"
        'ToolStripSeparator4
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        'خروجToolStripMenuItem
        resources.ApplyResources(Me.خروجToolStripMenuItem, "خروجToolStripMenuItem")
        Me.خروجToolStripMenuItem.Name = "خروجToolStripMenuItem"
        'TSMIImportReceiptFromExce1
        resources.ApplyResources(Me.TSMIImportReceiptFromExce1, "TSMIImportReceiptFromExce1")
        Me.TSMIImportReceiptFromExce1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIReceiptcheques, Me.TSMIReceiptchequessettings1, Me.DdToolStripMenuItem, Me.ToolStripSeparator18, Me.TSMIReceiptTablecheques, Me.TSMISettingsReceiptChequesTable1, Me.TSMIDeletedReceiptChequesTable1, Me.ToolStripSeparator16, Me.جدولشيكاتالقبضToolStripMenuItem1, Me.ToolStripSeparator9, Me.TSMIPayReceiptCheques, Me.ToolStripSeparator20, Me.TSMIReceiptchequesold, Me.TSMIReceiptTablechequesold, Me.DepositChequesToolStripMenuItemold, Me.ToolStripSeparator8, Me.TSMIImportReceiptFromExcelold1, Me.TSMIReceiptchequessettingsold1, Me.TSMIClearReceiptChequesold})
        Me.TSMIImportReceiptFromExce1.Name = "TSMIImportReceiptFromExce1"
        'TSMIReceiptcheques
        resources.ApplyResources(Me.TSMIReceiptcheques, "TSMIReceiptcheques")
        Me.TSMIReceiptcheques.Name = "TSMIReceiptcheques"
        'TSMIReceiptchequessettings1
        resources.ApplyResources(Me.TSMIReceiptchequessettings1, "TSMIReceiptchequessettings1")
        Me.TSMIReceiptchequessettings1.Name = "TSMIReceiptchequessettings1"
        'DdToolStripMenuItem
        resources.ApplyResources(Me.DdToolStripMenuItem, "DdToolStripMenuItem")
        Me.DdToolStripMenuItem.Name = "DdToolStripMenuItem"
        'ToolStripSeparator18
        resources.ApplyResources(Me.ToolStripSeparator18, "ToolStripSeparator18")
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        'TSMIReceiptTablecheques
        resources.ApplyResources(Me.TSMIReceiptTablecheques, "TSMIReceiptTablecheques")
        Me.TSMIReceiptTablecheques.Name = "TSMIReceiptTablecheques"
        'TSMISettingsReceiptChequesTable1
        resources.ApplyResources(Me.TSMISettingsReceiptChequesTable1, "TSMISettingsReceiptChequesTable1")
        Me.TSMISettingsReceiptChequesTable1.Name = "TSMISettingsReceiptChequesTable1"
        'TSMIDeletedReceiptChequesTable1
        resources.ApplyResources(Me.TSMIDeletedReceiptChequesTable1, "TSMIDeletedReceiptChequesTable1")
        Me.TSMIDeletedReceiptChequesTable1.Name = "TSMIDeletedReceiptChequesTable1"
        'ToolStripSeparator16
        resources.ApplyResources(Me.ToolStripSeparator16, "ToolStripSeparator16")
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        'جدولشيكاتالقبضToolStripMenuItem1
        resources.ApplyResources(Me.جدولشيكاتالقبضToolStripMenuItem1, "جدولشيكاتالقبضToolStripMenuItem1")
        Me.جدولشيكاتالقبضToolStripMenuItem1.Name = "جدولشيكاتالقبضToolStripMenuItem1"
        'ToolStripSeparator9
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        'TSMIPayReceiptCheques
        resources.ApplyResources(Me.TSMIPayReceiptCheques, "TSMIPayReceiptCheques")
        Me.TSMIPayReceiptCheques.Name = "TSMIPayReceiptCheques"
        'ToolStripSeparator20
        resources.ApplyResources(Me.ToolStripSeparator20, "ToolStripSeparator20")
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        'TSMIReceiptchequesold
        resources.ApplyResources(Me.TSMIReceiptchequesold, "TSMIReceiptchequesold")
        Me.TSMIReceiptchequesold.Name = "TSMIReceiptchequesold"
        'TSMIReceiptTablechequesold
        resources.ApplyResources(Me.TSMIReceiptTablechequesold, "TSMIReceiptTablechequesold")
        Me.TSMIReceiptTablechequesold.Name = "TSMIReceiptTablechequesold"
        'DepositChequesToolStripMenuItemold
        resources.ApplyResources(Me.DepositChequesToolStripMenuItemold, "DepositChequesToolStripMenuItemold")
        Me.DepositChequesToolStripMenuItemold.Name = "DepositChequesToolStripMenuItemold"
        'ToolStripSeparator8
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        'TSMIImportReceiptFromExcelold1
        resources.ApplyResources(Me.TSMIImportReceiptFromExcelold1, "TSMIImportReceiptFromExcelold1")
        Me.TSMIImportReceiptFromExcelold1.Name = "TSMIImportReceiptFromExcelold1"
        'TSMIReceiptchequessettingsold1
        resources.ApplyResources(Me.TSMIReceiptchequessettingsold1, "TSMIReceiptchequessettingsold1")
        Me.TSMIReceiptchequessettingsold1.Name = "TSMIReceiptchequessettingsold1"
        'TSMIClearReceiptChequesold
        resources.ApplyResources(Me.TSMIClearReceiptChequesold, "TSMIClearReceiptChequesold")
        Me.TSMIClearReceiptChequesold.Name = "TSMIClearReceiptChequesold"
        'السنداتالنقديةToolStripMenuItem
        resources.ApplyResources(Me.السنداتالنقديةToolStripMenuItem, "السنداتالنقديةToolStripMenuItem")
        Me.السنداتالنقديةToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIPaySettings1, Me.PaymentVoucherSettingsToolStripMenuItem, Me.ToolStripSeparator10, Me.TSMIReceiptVoucher, Me.ReceiptVoucherSettingsToolStripMenuItem, Me.سنداتالقبضToolStripMenuItemold})
        Me.السنداتالنقديةToolStripMenuItem.Name = "السنداتالنقديةToolStripMenuItem"
        'TSMIPaySettings1
        resources.ApplyResources(Me.TSMIPaySettings1, "TSMIPaySettings1")
        Me.TSMIPaySettings1.Name = "TSMIPaySettings1"
        'PaymentVoucherSettingsToolStripMenuItem
        resources.ApplyResources(Me.PaymentVoucherSettingsToolStripMenuItem, "PaymentVoucherSettingsToolStripMenuItem")
        Me.PaymentVoucherSettingsToolStripMenuItem.Name = "PaymentVoucherSettingsToolStripMenuItem"
        'ToolStripSeparator10
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        'TSMIReceiptVoucher
        resources.ApplyResources(Me.TSMIReceiptVoucher, "TSMIReceiptVoucher")
        Me.TSMIReceiptVoucher.Name = "TSMIReceiptVoucher"
        'ReceiptVoucherSettingsToolStripMenuItem
        resources.ApplyResources(Me.ReceiptVoucherSettingsToolStripMenuItem, "ReceiptVoucherSettingsToolStripMenuItem")
        Me.ReceiptVoucherSettingsToolStripMenuItem.Name = "ReceiptVoucherSettingsToolStripMenuItem"
        'سنداتالقبضToolStripMenuItemold
        resources.ApplyResources(Me.سنداتالقبضToolStripMenuItemold, "سنداتالقبضToolStripMenuItemold")
        Me.سنداتالقبضToolStripMenuItemold.Name = "سنداتالقبضToolStripMenuItemold"
        'TSMIReportSpecifiedPayee
        resources.ApplyResources(Me.TSMIReportSpecifiedPayee, "TSMIReportSpecifiedPayee")
        Me.TSMIReportSpecifiedPayee.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIChequesForASpecifiedPayee1, Me.شيكاتعميلمحددToolStripMenuItem, Me.TSMIMonthlyCustomerAnalysis, Me.TSMIWeeklyCustomerAnalysis, Me.تحيلالتدفقاتالنقديةToolStripMenuItem})
        Me.TSMIReportSpecifiedPayee.Name = "TSMIReportSpecifiedPayee"
        'TSMIChequesForASpecifiedPayee1
        resources.ApplyResources(Me.TSMIChequesForASpecifiedPayee1, "TSMIChequesForASpecifiedPayee1")
        Me.TSMIChequesForASpecifiedPayee1.Name = "TSMIChequesForASpecifiedPayee1"
        'شيكاتعميلمحددToolStripMenuItem
        resources.ApplyResources(Me.شيكاتعميلمحددToolStripMenuItem, "شيكاتعميلمحددToolStripMenuItem")
        Me.شيكاتعميلمحددToolStripMenuItem.Name = "شيكاتعميلمحددToolStripMenuItem"
        'TSMIMonthlyCustomerAnalysis
        resources.ApplyResources(Me.TSMIMonthlyCustomerAnalysis, "TSMIMonthlyCustomerAnalysis")
        Me.TSMIMonthlyCustomerAnalysis.Name = "TSMIMonthlyCustomerAnalysis"
        'TSMIWeeklyCustomerAnalysis
        resources.ApplyResources(Me.TSMIWeeklyCustomerAnalysis, "TSMIWeeklyCustomerAnalysis")
        Me.TSMIWeeklyCustomerAnalysis.Name = "TSMIWeeklyCustomerAnalysis"
        'تحيلالتدفقاتالنقديةToolStripMenuItem
        resources.ApplyResources(Me.تحيلالتدفقاتالنقديةToolStripMenuItem, "تحيلالتدفقاتالنقديةToolStripMenuItem")
        Me.تحيلالتدفقاتالنقديةToolStripMenuItem.Name = "تحيلالتدفقاتالنقديةToolStripMenuItem"
        'الإعداداتToolStripMenuItem
        resources.ApplyResources(Me.الإعداداتToolStripMenuItem, "الإعداداتToolStripMenuItem")
        Me.الإعداداتToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIUsersPass1, Me.TSMIChangePassword1, Me.TSMICompanyLogo, Me.DatabaseToolStripMenuItem, Me.للمساعدةToolStripMenuItem, Me.TSMIChangeDatabase, Me.موقعشيكاتToolStripMenuItem, Me.ClearAllChequesToolStripMenuItem, Me.تفعيلالنسخةToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.الإعداداتToolStripMenuItem.Name = "الإعداداتToolStripMenuItem"
        'TSMIUsersPass1
        resources.ApplyResources(Me.TSMIUsersPass1, "TSMIUsersPass1")
        Me.TSMIUsersPass1.Name = "TSMIUsersPass1"
        'TSMIChangePassword1
        resources.ApplyResources(Me.TSMIChangePassword1, "TSMIChangePassword1")
        Me.TSMIChangePassword1.Name = "TSMIChangePassword1"
        'TSMICompanyLogo
        resources.ApplyResources(Me.TSMICompanyLogo, "TSMICompanyLogo")
        Me.TSMICompanyLogo.Name = "TSMICompanyLogo"
        'DatabaseToolStripMenuItem
        resources.ApplyResources(Me.DatabaseToolStripMenuItem, "DatabaseToolStripMenuItem")
        Me.DatabaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIBackup1, Me.TSMIRestore1})
        Me.DatabaseToolStripMenuItem.Name = "DatabaseToolStripMenuItem"
        'TSMIBackup1
        resources.ApplyResources(Me.TSMIBackup1, "TSMIBackup1")
        Me.TSMIBackup1.Name = "TSMIBackup1"
        'TSMIRestore1
        resources.ApplyResources(Me.TSMIRestore1, "TSMIRestore1")
        Me.TSMIRestore1.Name = "TSMIRestore1"
        'للمساعدةToolStripMenuItem
        resources.ApplyResources(Me.للمساعدةToolStripMenuItem, "للمساعدةToolStripMenuItem")
        Me.للمساعدةToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSMIClearPaymentCheques, Me.TSMIClearReceiptCheques22, Me.ClearPayeesNamesTSMI})
        Me.للمساعدةToolStripMenuItem.Name = "للمساعدةToolStripMenuItem"
        'TSMIClearPaymentCheques
        resources.ApplyResources(Me.TSMIClearPaymentCheques, "TSMIClearPaymentCheques")
        Me.TSMIClearPaymentCheques.Name = "TSMIClearPaymentCheques"
        'TSMIClearReceiptCheques22
        resources.ApplyResources(Me.TSMIClearReceiptCheques22, "TSMIClearReceiptCheques22")
        Me.TSMIClearReceiptCheques22.Name = "TSMIClearReceiptCheques22"
        'ClearPayeesNamesTSMI
        resources.ApplyResources(Me.ClearPayeesNamesTSMI, "ClearPayeesNamesTSMI")
        Me.ClearPayeesNamesTSMI.Name = "ClearPayeesNamesTSMI"
        'TSMIChangeDatabase
        resources.ApplyResources(Me.TSMIChangeDatabase, "TSMIChangeDatabase")
        Me.TSMIChangeDatabase.Name = "TSMIChangeDatabase"
        'موقعشيكاتToolStripMenuItem
        resources.ApplyResources(Me.موقعشيكاتToolStripMenuItem, "موقعشيكاتToolStripMenuItem")
        Me.موقعشيكاتToolStripMenuItem.Name = "موقعشيكاتToolStripMenuItem"
        'ClearAllChequesToolStripMenuItem
        resources.ApplyResources(Me.ClearAllChequesToolStripMenuItem, "ClearAllChequesToolStripMenuItem")
        Me.ClearAllChequesToolStripMenuItem.Name = "ClearAllChequesToolStripMenuItem"
        'تفعيلالنسخةToolStripMenuItem
        resources.ApplyResources(Me.تفعيلالنسخةToolStripMenuItem, "تفعيلالنسخةToolStripMenuItem")
        Me.تفعيلالنسخةToolStripMenuItem.Name = "تفعيلالنسخةToolStripMenuItem"
        'AboutToolStripMenuItem
        resources.ApplyResources(Me.AboutToolStripMenuItem, "AboutToolStripMenuItem")
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        'ToolStripMenuItem13
        resources.ApplyResources(Me.ToolStripMenuItem13, "ToolStripMenuItem13")
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        'ContextMenuStrip1
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem14, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16, Me.ToolStripMenuItem17})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        'ToolStripMenuItem14
        resources.ApplyResources(Me.ToolStripMenuItem14, "ToolStripMenuItem14")
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        'ToolStripMenuItem15
        resources.ApplyResources(Me.ToolStripMenuItem15, "ToolStripMenuItem15")
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        'ToolStripMenuItem16
        resources.ApplyResources(Me.ToolStripMenuItem16, "ToolStripMenuItem16")
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        'ToolStripMenuItem17
        resources.ApplyResources(Me.ToolStripMenuItem17, "ToolStripMenuItem17")
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        'شيكاتالقبضToolStripMenuItem
        resources.ApplyResources(Me.شيكاتالقبضToolStripMenuItem, "شيكاتالقبضToolStripMenuItem")
        Me.شيكاتالقبضToolStripMenuItem.Name = "شيكاتالقبضToolStripMenuItem"
        'شيكاتالدفعToolStripMenuItem
        resources.ApplyResources(Me.شيكاتالدفعToolStripMenuItem, "شيكاتالدفعToolStripMenuItem")
        Me.شيكاتالدفعToolStripMenuItem.Name = "شيكاتالدفعToolStripMenuItem"
        'ToolStripMenuItem18
        resources.ApplyResources(Me.ToolStripMenuItem18, "ToolStripMenuItem18")
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        'ToolStripMenuItem19
        resources.ApplyResources(Me.ToolStripMenuItem19, "ToolStripMenuItem19")
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        'frmMain
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.DoubleBuffered = True
        Me.Name = "frmMain"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.LeftToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.RightToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.RightToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
