<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPayees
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPayees))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnadd = New System.Windows.Forms.ToolStripButton()
        Me.btnupdate = New System.Windows.Forms.ToolStripButton()
        Me.btnsave = New System.Windows.Forms.ToolStripButton()
        Me.btnfirst = New System.Windows.Forms.ToolStripButton()
        Me.btnprevious = New System.Windows.Forms.ToolStripButton()
        Me.lblNo = New System.Windows.Forms.ToolStripButton()
        Me.btnnextrec = New System.Windows.Forms.ToolStripButton()
        Me.btnlast = New System.Windows.Forms.ToolStripButton()
        Me.btndelete = New System.Windows.Forms.ToolStripButton()
        Me.btnExit = New System.Windows.Forms.ToolStripButton()
        Me.btnsearch = New System.Windows.Forms.ToolStripButton()
        Me.btnImport = New System.Windows.Forms.ToolStripButton()
        Me.btnExport = New System.Windows.Forms.ToolStripButton()
        Me.PanelCheck = New System.Windows.Forms.Panel()
        Me.DGVPayCheq = New System.Windows.Forms.DataGridView()
        Me.id = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PayeeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtPayeeID = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPayeeName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip2.SuspendLayout()
        Me.PanelCheck.SuspendLayout()
        CType(Me.DGVPayCheq, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnadd, Me.btnupdate, Me.btnsave, Me.btnfirst, Me.btnprevious, Me.lblNo, Me.btnnextrec, Me.btnlast, Me.btndelete, Me.btnExit, Me.btnsearch, Me.btnImport, Me.btnExport})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'btnadd
        '
        resources.ApplyResources(Me.btnadd, "btnadd")
        Me.btnadd.Name = "btnadd"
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
        'lblNo
        '
        resources.ApplyResources(Me.lblNo, "lblNo")
        Me.lblNo.BackColor = System.Drawing.Color.White
        Me.lblNo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.lblNo.Name = "lblNo"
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
        'btnsearch
        '
        resources.ApplyResources(Me.btnsearch, "btnsearch")
        Me.btnsearch.Name = "btnsearch"
        '
        'btnImport
        '
        resources.ApplyResources(Me.btnImport, "btnImport")
        Me.btnImport.Image = My.Resources.Resources.import2
        Me.btnImport.Name = "btnImport"
        '
        'btnExport
        '
        resources.ApplyResources(Me.btnExport, "btnExport")
        Me.btnExport.Image = My.Resources.Resources.excelImportIcon3011
        Me.btnExport.Name = "btnExport"
        '
        'PanelCheck
        '
        resources.ApplyResources(Me.PanelCheck, "PanelCheck")
        Me.PanelCheck.Controls.Add(Me.DGVPayCheq)
        Me.PanelCheck.Controls.Add(Me.txtPayeeID)
        Me.PanelCheck.Controls.Add(Me.Label2)
        Me.PanelCheck.Controls.Add(Me.txtPayeeName)
        Me.PanelCheck.Controls.Add(Me.Label1)
        Me.PanelCheck.Name = "PanelCheck"
        '
        'DGVPayCheq
        '
        resources.ApplyResources(Me.DGVPayCheq, "DGVPayCheq")
        Me.DGVPayCheq.AllowUserToAddRows = False
        Me.DGVPayCheq.AllowUserToDeleteRows = False
        Me.DGVPayCheq.AllowUserToOrderColumns = True
        Me.DGVPayCheq.BackgroundColor = System.Drawing.Color.White
        Me.DGVPayCheq.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 13.0!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVPayCheq.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DGVPayCheq.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGVPayCheq.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id, Me.Name, Me.PayeeID})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 13.0!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.Padding = New System.Windows.Forms.Padding(0, 5, 0, 5)
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPayCheq.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGVPayCheq.EnableHeadersVisualStyles = False
        Me.DGVPayCheq.MultiSelect = False
        Me.DGVPayCheq.Name = "DGVPayCheq"
        Me.DGVPayCheq.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 13.0!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPayCheq.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DGVPayCheq.RowHeadersVisible = False
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVPayCheq.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DGVPayCheq.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGVPayCheq.ShowCellErrors = False
        Me.DGVPayCheq.ShowEditingIcon = False
        '
        'id
        '
        Me.id.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.id.DataPropertyName = "id"
        Me.id.FillWeight = 10.0!
        resources.ApplyResources(Me.id, "id")
        Me.id.Name = "id"
        '
        'Name
        '
        Me.Name.DataPropertyName = "Name"
        resources.ApplyResources(Me.Name, "Name")
        Me.Name.Name = "Name"
        '
        'PayeeID
        '
        Me.PayeeID.DataPropertyName = "PayeeID"
        resources.ApplyResources(Me.PayeeID, "PayeeID")
        Me.PayeeID.Name = "PayeeID"
        '
        'txtPayeeID
        '
        resources.ApplyResources(Me.txtPayeeID, "txtPayeeID")
        Me.txtPayeeID.Name = "txtPayeeID"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtPayeeName
        '
        resources.ApplyResources(Me.txtPayeeName, "txtPayeeName")
        Me.txtPayeeName.Name = "txtPayeeName"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'SaveFileDialog1
        '
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'FrmPayees
        '
        resources.ApplyResources(Me, "$this")
        MyBase.Name = "FrmPayees"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelCheck)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.ShowInTaskbar = False
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.PanelCheck.ResumeLayout(False)
        Me.PanelCheck.PerformLayout()
        CType(Me.DGVPayCheq, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnadd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnupdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnlast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnnextrec As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblNo As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnprevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnfirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents btndelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnImport As System.Windows.Forms.ToolStripButton
    Friend WithEvents PanelCheck As System.Windows.Forms.Panel
    Friend WithEvents txtPayeeName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPayeeID As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents DGVPayCheq As System.Windows.Forms.DataGridView
    Friend WithEvents id As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PayeeID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
