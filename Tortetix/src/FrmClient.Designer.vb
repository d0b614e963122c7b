<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmClient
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClient))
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
        Me.PanelCheck = New System.Windows.Forms.Panel()
        Me.txtPayeeName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolStrip2.SuspendLayout()
        Me.PanelCheck.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.ButtonFace
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnadd, Me.btnupdate, Me.btnsave, Me.btnfirst, Me.btnprevious, Me.lblNo, Me.btnnextrec, Me.btnlast, Me.btndelete, Me.btnExit, Me.btnsearch, Me.btnImport})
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
        'btnImport
        '
        resources.ApplyResources(Me.btnImport, "btnImport")
        Me.btnImport.Image = My.Resources.Resources.import2
        Me.btnImport.Name = "btnImport"
        '
        'PanelCheck
        '
        Me.PanelCheck.Controls.Add(Me.txtPayeeName)
        Me.PanelCheck.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.PanelCheck, "PanelCheck")
        Me.PanelCheck.Name = "PanelCheck"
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
        'FrmClient
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ControlBox = False
        Me.Controls.Add(Me.PanelCheck)
        Me.Controls.Add(Me.ToolStrip2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.Name = "FrmClient"
        Me.ShowInTaskbar = False
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.PanelCheck.ResumeLayout(False)
        Me.PanelCheck.PerformLayout()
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

End Class
