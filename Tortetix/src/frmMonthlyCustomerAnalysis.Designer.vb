<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonthlyCustomerAnalysis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMonthlyCustomerAnalysis))
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DGVPayCheq = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ClientName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Month1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Month2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Month3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Month4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Month5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Month6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.TSBRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSBPrint = New System.Windows.Forms.ToolStripButton()
        Me.TSBFont = New System.Windows.Forms.ToolStripButton()
        Me.TSBToExcel = New System.Windows.Forms.ToolStripButton()
        Me.TSBClosed = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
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
        Me.DGVPayCheq.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DGVPayCheq.BackgroundColor = System.Drawing.Color.White
        Me.DGVPayCheq.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 14.25!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVPayCheq.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.DGVPayCheq.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVPayCheq.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.ClientName, Me.Month1, Me.Month2, Me.Month3, Me.Month4, Me.Month5, Me.Month6})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 14.25!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPayCheq.DefaultCellStyle = DataGridViewCellStyle14
        Me.DGVPayCheq.EnableHeadersVisualStyles = False
        Me.DGVPayCheq.MultiSelect = False
        Me.DGVPayCheq.Name = "DGVPayCheq"
        Me.DGVPayCheq.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Arial", 14.25!)
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPayCheq.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPayCheq.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.DGVPayCheq.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVPayCheq.ShowCellErrors = False
        Me.DGVPayCheq.ShowEditingIcon = False
        '
        'id
        '
        Me.id.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.id.DataPropertyName = "id"
        Me.id.FillWeight = 10.0!
        resources.ApplyResources(Me.id, "id")
        Me.id.Name = "id"
        '
        'ClientName
        '
        Me.ClientName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.ClientName.DataPropertyName = "ClientName"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ClientName.DefaultCellStyle = DataGridViewCellStyle17
        Me.ClientName.FillWeight = 80.0!
        resources.ApplyResources(Me.ClientName, "ClientName")
        Me.ClientName.Name = "ClientName"
        '
        'Month1
        '
        Me.Month1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Month1.DataPropertyName = "Month1"
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Month1.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.Month1, "Month1")
        Me.Month1.MaxInputLength = 20
        Me.Month1.Name = "Month1"
        '
        'Month2
        '
        Me.Month2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Month2.DataPropertyName = "Month2"
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Month2.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.Month2, "Month2")
        Me.Month2.MaxInputLength = 200
        Me.Month2.Name = "Month2"
        '
        'Month3
        '
        Me.Month3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Month3.DataPropertyName = "Month3"
        resources.ApplyResources(Me.Month3, "Month3")
        Me.Month3.MaxInputLength = 9
        Me.Month3.Name = "Month3"
        '
        'Month4
        '
        Me.Month4.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Month4.DataPropertyName = "Month4"
        resources.ApplyResources(Me.Month4, "Month4")
        Me.Month4.MaxInputLength = 60
        Me.Month4.Name = "Month4"
        '
        'Month5
        '
        Me.Month5.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Month5.DataPropertyName = "Month5"
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Month5.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.Month5, "Month5")
        Me.Month5.Name = "Month5"
        '
        'Month6
        '
        Me.Month6.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Month6.DataPropertyName = "Month6"
        resources.ApplyResources(Me.Month6, "Month6")
        Me.Month6.Name = "Month6"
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
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TSBRefresh, Me.ToolStripSeparator1, Me.TSBPrint, Me.TSBFont, Me.TSBToExcel, Me.TSBClosed})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'TSBRefresh
        '
        resources.ApplyResources(Me.TSBRefresh, "TSBRefresh")
        Me.TSBRefresh.Image = My.Resources.Resources.iconfinder_Folder_Subscription_icon_88584
        Me.TSBRefresh.Name = "TSBRefresh"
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.Label2.Name = "Label2"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {resources.GetString("ComboBox1.Items"), resources.GetString("ComboBox1.Items1"), resources.GetString("ComboBox1.Items2")})
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Name = "ComboBox1"
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {resources.GetString("ComboBox2.Items"), resources.GetString("ComboBox2.Items1")})
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.Name = "ComboBox2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(79, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(189, Byte), Integer))
        Me.Label3.Name = "Label3"
        '
        'frmMonthlyCustomerAnalysis
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btnClose
        Me.ControlBox = False
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Controls.Add(Me.DGVPayCheq)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.Name = "frmMonthlyCustomerAnalysis"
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
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TSBPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBFont As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBToExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBClosed As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents id As DataGridViewTextBoxColumn
    Friend WithEvents ClientName As DataGridViewTextBoxColumn
    Friend WithEvents Month1 As DataGridViewTextBoxColumn
    Friend WithEvents Month2 As DataGridViewTextBoxColumn
    Friend WithEvents Month3 As DataGridViewTextBoxColumn
    Friend WithEvents Month4 As DataGridViewTextBoxColumn
    Friend WithEvents Month5 As DataGridViewTextBoxColumn
    Friend WithEvents Month6 As DataGridViewTextBoxColumn
End Class
