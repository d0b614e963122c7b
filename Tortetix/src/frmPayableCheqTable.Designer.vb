<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayableCheqTable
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayableCheqTable))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChequeNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BankName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChqDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChequeStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ChqDesc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DGVPayCheq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'DGVPayCheq
        '
        Me.DGVPayCheq.AllowUserToAddRows = False
        Me.DGVPayCheq.AllowUserToDeleteRows = False
        Me.DGVPayCheq.AllowUserToOrderColumns = True
        resources.ApplyResources(Me.DGVPayCheq, "DGVPayCheq")
        Me.DGVPayCheq.BackgroundColor = System.Drawing.Color.White
        Me.DGVPayCheq.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 14.25!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVPayCheq.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DGVPayCheq.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVPayCheq.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.ChequeNo, Me.BankName, Me.ClientName, Me.Amount, Me.ChqDate, Me.ChequeStatus, Me.ChqDesc})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 14.25!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPayCheq.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGVPayCheq.EnableHeadersVisualStyles = False
        Me.DGVPayCheq.MultiSelect = False
        Me.DGVPayCheq.Name = "DGVPayCheq"
        Me.DGVPayCheq.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 14.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPayCheq.RowHeadersDefaultCellStyle = DataGridViewCellStyle1
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPayCheq.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.DGVPayCheq.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVPayCheq.ShowCellErrors = False
        Me.DGVPayCheq.ShowEditingIcon = False
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.OwnerDraw = True
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBRefresh, Me.TSBOpenCheq, Me.ToolStripSeparator1, Me.TSBPrint, Me.TSBFont, Me.TSBToExcel, Me.TSBClosed})
        Me.ToolStrip2.Name = "ToolStrip2"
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
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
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
        Me.TSBClosed.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.TSBClosed, "TSBClosed")
        Me.TSBClosed.Image = My.Resources.Resources.close1
        Me.TSBClosed.Name = "TSBClosed"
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
        Me.ChequeNo.DataPropertyName = "ChqNo"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ChequeNo.DefaultCellStyle = DataGridViewCellStyle2
        Me.ChequeNo.FillWeight = 80.0!
        resources.ApplyResources(Me.ChequeNo, "ChequeNo")
        Me.ChequeNo.Name = "ChequeNo"
        '
        'BankName
        '
        Me.BankName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.BankName.DataPropertyName = "BankName"
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.BankName.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.BankName, "BankName")
        Me.BankName.MaxInputLength = 20
        Me.BankName.Name = "BankName"
        '
        'ClientName
        '
        Me.ClientName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.ClientName.DataPropertyName = "ClientName"
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ClientName.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.ClientName, "ClientName")
        Me.ClientName.MaxInputLength = 200
        Me.ClientName.Name = "ClientName"
        '
        'Amount
        '
        Me.Amount.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Amount.DataPropertyName = "Amount"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Amount, "Amount")
        Me.Amount.MaxInputLength = 9
        Me.Amount.Name = "Amount"
        '
        'ChqDate
        '
        Me.ChqDate.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ChqDate.DataPropertyName = "ChqDate"
        resources.ApplyResources(Me.ChqDate, "ChqDate")
        Me.ChqDate.MaxInputLength = 60
        Me.ChqDate.Name = "ChqDate"
        '
        'ChequeStatus
        '
        Me.ChequeStatus.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.ChequeStatus.DataPropertyName = "ChequeStatus"
        resources.ApplyResources(Me.ChequeStatus, "ChequeStatus")
        Me.ChequeStatus.Name = "ChequeStatus"
        '
        'ChqDesc
        '
        Me.ChqDesc.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ChqDesc.DataPropertyName = "ChqDesc"
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ChqDesc.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ChqDesc, "ChqDesc")
        Me.ChqDesc.Name = "ChqDesc"
        '
        'frmPayableCheqTable
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.DGVPayCheq)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "frmPayableCheqTable"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.DGVPayCheq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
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
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChequeNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BankName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ClientName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChqDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChequeStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ChqDesc As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
