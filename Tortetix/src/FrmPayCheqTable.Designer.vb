<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayCheqTable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayCheqTable))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DGVPayCheq = New System.Windows.Forms.DataGridView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.TSBRefresh = New System.Windows.Forms.ToolStripButton()
        Me.TSBOpenCheq = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBPrint = New System.Windows.Forms.ToolStripButton()
        Me.TSBFont = New System.Windows.Forms.ToolStripButton()
        Me.TSBToExcel = New System.Windows.Forms.ToolStripButton()
        Me.TSBClosed = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChequeNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BankName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BeneficiaryName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheqDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChequeStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Checkstatement = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.signaturename = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostCenterID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Issuancedate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.implementeddate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.currency = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DGVPayCheq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        Me.ToolTip1.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'DGVPayCheq
        '
        resources.ApplyResources(Me.DGVPayCheq, "DGVPayCheq")
        Me.DGVPayCheq.AllowUserToAddRows = False
        Me.DGVPayCheq.AllowUserToDeleteRows = False
        Me.DGVPayCheq.AllowUserToOrderColumns = True
        Me.DGVPayCheq.BackgroundColor = System.Drawing.Color.White
        Me.DGVPayCheq.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 14.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVPayCheq.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGVPayCheq.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVPayCheq.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.ChequeNo, Me.BankName, Me.BeneficiaryName, Me.Amount, Me.CheqDate, Me.ChequeStatus, Me.Checkstatement, Me.signaturename, Me.CostCenterID, Me.Name, Me.Issuancedate, Me.implementeddate, Me.currency})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 14.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPayCheq.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVPayCheq.EnableHeadersVisualStyles = False
        Me.DGVPayCheq.MultiSelect = False
        Me.DGVPayCheq.Name = "DGVPayCheq"
        Me.DGVPayCheq.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 14.25!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPayCheq.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGVPayCheq.RowHeadersVisible = False
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPayCheq.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGVPayCheq.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVPayCheq.ShowCellErrors = False
        Me.DGVPayCheq.ShowEditingIcon = False
        Me.ToolTip1.SetToolTip(Me.DGVPayCheq, resources.GetString("DGVPayCheq.ToolTip"))
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        Me.ToolTip1.SetToolTip(Me.btnClose, resources.GetString("btnClose.ToolTip"))
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.OwnerDraw = True
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBRefresh, Me.TSBOpenCheq, Me.ToolStripSeparator1, Me.TSBPrint, Me.TSBFont, Me.TSBToExcel, Me.TSBClosed})
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolTip1.SetToolTip(Me.ToolStrip2, resources.GetString("ToolStrip2.ToolTip"))
        '
        'TSBRefresh
        '
        resources.ApplyResources(Me.TSBRefresh, "TSBRefresh")
        Me.TSBRefresh.Image = My.Resources.Resources.iconfinder_Folder_Subscription_icon_88584
        Me.TSBRefresh.Name = "TSBRefresh"
        '
        'TSBOpenCheq
        '
        resources.ApplyResources(Me.TSBOpenCheq, "TSBOpenCheq")
        Me.TSBOpenCheq.DoubleClickEnabled = True
        Me.TSBOpenCheq.Image = My.Resources.Resources.iconfinder_Folder_My_documents_icon_88575
        Me.TSBOpenCheq.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.TSBOpenCheq.Name = "TSBOpenCheq"
        '
        'ToolStripSeparator1
        '
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'TSBPrint
        '
        resources.ApplyResources(Me.TSBPrint, "TSBPrint")
        Me.TSBPrint.Image = My.Resources.Resources.iconfinder_printer_118861__1_
        Me.TSBPrint.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.TSBPrint.Name = "TSBPrint"
        '
        'TSBFont
        '
        resources.ApplyResources(Me.TSBFont, "TSBFont")
        Me.TSBFont.Image = My.Resources.Resources.iconfinder_Folder_Fonts_icon_88571
        Me.TSBFont.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.TSBFont.Name = "TSBFont"
        '
        'TSBToExcel
        '
        resources.ApplyResources(Me.TSBToExcel, "TSBToExcel")
        Me.TSBToExcel.Image = My.Resources.Resources.iconfinder_Office_Excel_icon_88595
        Me.TSBToExcel.Margin = New System.Windows.Forms.Padding(5, 1, 5, 2)
        Me.TSBToExcel.Name = "TSBToExcel"
        '
        'TSBClosed
        '
        resources.ApplyResources(Me.TSBClosed, "TSBClosed")
        Me.TSBClosed.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TSBClosed.Image = My.Resources.Resources.close1
        Me.TSBClosed.Name = "TSBClosed"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.Splitter1)
        Me.Panel1.Controls.Add(Me.DGVPayCheq)
        Me.Panel1.Controls.Add(Me.Panel2)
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
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Name = "Panel2"
        Me.ToolTip1.SetToolTip(Me.Panel2, resources.GetString("Panel2.ToolTip"))
        '
        'SaveFileDialog1
        '
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'PrintDocument1
        '
        '
        'id
        '
        Me.id.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.id.DataPropertyName = "id"
        Me.id.FillWeight = 10.0!
        resources.ApplyResources(Me.id, "id")
        Me.id.Name = "id"
        '
        'ChequeNo
        '
        Me.ChequeNo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ChequeNo.DataPropertyName = "ChequeNo"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ChequeNo.DefaultCellStyle = DataGridViewCellStyle5
        Me.ChequeNo.FillWeight = 80.0!
        resources.ApplyResources(Me.ChequeNo, "ChequeNo")
        Me.ChequeNo.Name = "ChequeNo"
        '
        'BankName
        '
        Me.BankName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.BankName.DataPropertyName = "BankName"
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BankName.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.BankName, "BankName")
        Me.BankName.MaxInputLength = 20
        Me.BankName.Name = "BankName"
        '
        'BeneficiaryName
        '
        Me.BeneficiaryName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.BeneficiaryName.DataPropertyName = "BeneficiaryName"
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BeneficiaryName.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.BeneficiaryName, "BeneficiaryName")
        Me.BeneficiaryName.MaxInputLength = 200
        Me.BeneficiaryName.Name = "BeneficiaryName"
        '
        'Amount
        '
        Me.Amount.DataPropertyName = "Amount"
        resources.ApplyResources(Me.Amount, "Amount")
        Me.Amount.MaxInputLength = 9
        Me.Amount.Name = "Amount"
        '
        'CheqDate
        '
        Me.CheqDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CheqDate.DataPropertyName = "CheqDate"
        resources.ApplyResources(Me.CheqDate, "CheqDate")
        Me.CheqDate.MaxInputLength = 60
        Me.CheqDate.Name = "CheqDate"
        '
        'ChequeStatus
        '
        Me.ChequeStatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ChequeStatus.DataPropertyName = "ChequeStatus"
        resources.ApplyResources(Me.ChequeStatus, "ChequeStatus")
        Me.ChequeStatus.Name = "ChequeStatus"
        '
        'Checkstatement
        '
        Me.Checkstatement.DataPropertyName = "Checkstatement"
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Checkstatement.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Checkstatement, "Checkstatement")
        Me.Checkstatement.Name = "Checkstatement"
        '
        'signaturename
        '
        Me.signaturename.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.signaturename.DataPropertyName = "signaturename"
        resources.ApplyResources(Me.signaturename, "signaturename")
        Me.signaturename.Name = "signaturename"
        '
        'CostCenterID
        '
        Me.CostCenterID.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.CostCenterID.DataPropertyName = "CostCenterID"
        resources.ApplyResources(Me.CostCenterID, "CostCenterID")
        Me.CostCenterID.Name = "CostCenterID"
        '
        'Name
        '
        Me.Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Name.DataPropertyName = "Name"
        resources.ApplyResources(Me.Name, "Name")
        Me.Name.Name = "Name"
        '
        'Issuancedate
        '
        Me.Issuancedate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Issuancedate.DataPropertyName = "issuedate"
        resources.ApplyResources(Me.Issuancedate, "Issuancedate")
        Me.Issuancedate.Name = "Issuancedate"
        '
        'implementeddate
        '
        Me.implementeddate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.implementeddate.DataPropertyName = "implementeddate"
        resources.ApplyResources(Me.implementeddate, "implementeddate")
        Me.implementeddate.Name = "implementeddate"
        '
        'currency
        '
        Me.currency.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.currency.DataPropertyName = "currency"
        resources.ApplyResources(Me.currency, "currency")
        Me.currency.Name = "currency"
        '
        'frmPayCheqTable
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.btnClose)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        MyBase.Name = "frmPayCheqTable"
        Me.ToolTip1.SetToolTip(Me, resources.GetString("$this.ToolTip"))
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DGVPayCheq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents DGVPayCheq As System.Windows.Forms.DataGridView
    Friend WithEvents Name1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents TSBRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBOpenCheq As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBFont As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBToExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBClosed As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChequeNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BankName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BeneficiaryName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CheqDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChequeStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Checkstatement As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents signaturename As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostCenterID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Issuancedate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents implementeddate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents currency As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
