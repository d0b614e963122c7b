<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmpayablecheque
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmpayablecheque))
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip
        Me.btnadd = New System.Windows.Forms.ToolStripButton
        Me.btnrepeat = New System.Windows.Forms.ToolStripButton
        Me.TSBAddMulti = New System.Windows.Forms.ToolStripButton
        Me.btnupdate = New System.Windows.Forms.ToolStripButton
        Me.btnsave = New System.Windows.Forms.ToolStripButton
        Me.btnfirst = New System.Windows.Forms.ToolStripButton
        Me.btnprevious = New System.Windows.Forms.ToolStripButton
        Me.lblCounter = New System.Windows.Forms.ToolStripButton
        Me.btnnextrec = New System.Windows.Forms.ToolStripButton
        Me.btnlast = New System.Windows.Forms.ToolStripButton
        Me.btndelete = New System.Windows.Forms.ToolStripButton
        Me.btnExit = New System.Windows.Forms.ToolStripButton
        Me.btnsearch = New System.Windows.Forms.ToolStripButton
        Me.btnCheckExchange = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel6 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel7 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel8 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.cmbChequeStatus = New System.Windows.Forms.ToolStripComboBox
        Me.ToolStripLabel10 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel9 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripLabel11 = New System.Windows.Forms.ToolStripLabel
        Me.btnNotes = New System.Windows.Forms.ToolStripButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cmbBank = New System.Windows.Forms.ComboBox
        Me.dtpchqdate = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtChqNo = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblid = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmbkeeping = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblAmount = New System.Windows.Forms.Label
        Me.cmbcurrency = New System.Windows.Forms.ComboBox
        Me.txtAmount = New System.Windows.Forms.TextBox
        Me.lblcurrency = New System.Windows.Forms.Label
        Me.lblUnderline = New System.Windows.Forms.Label
        Me.CkBCrossing = New System.Windows.Forms.CheckBox
        Me.cmbCrossing = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.dtpDateIssued = New System.Windows.Forms.DateTimePicker
        Me.btnClientName = New System.Windows.Forms.Button
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtClientName = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip2
        '
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnadd, Me.btnrepeat, Me.TSBAddMulti, Me.btnupdate, Me.btnsave, Me.btnfirst, Me.btnprevious, Me.lblCounter, Me.btnnextrec, Me.btnlast, Me.btndelete, Me.btnExit, Me.btnsearch, Me.btnCheckExchange})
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
        'btnCheckExchange
        '
        resources.ApplyResources(Me.btnCheckExchange, "btnCheckExchange")
        Me.btnCheckExchange.Name = "btnCheckExchange"
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel6, Me.ToolStripLabel2, Me.ToolStripLabel1, Me.ToolStripLabel7, Me.ToolStripLabel8, Me.ToolStripLabel3, Me.cmbChequeStatus, Me.ToolStripLabel10, Me.ToolStripLabel9, Me.ToolStripLabel11, Me.btnNotes})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'ToolStripLabel6
        '
        resources.ApplyResources(Me.ToolStripLabel6, "ToolStripLabel6")
        Me.ToolStripLabel6.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel6.Name = "ToolStripLabel6"
        '
        'ToolStripLabel2
        '
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        Me.ToolStripLabel2.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        '
        'ToolStripLabel1
        '
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'ToolStripLabel7
        '
        resources.ApplyResources(Me.ToolStripLabel7, "ToolStripLabel7")
        Me.ToolStripLabel7.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel7.Name = "ToolStripLabel7"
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
        Me.cmbChequeStatus.DropDownWidth = 240
        Me.cmbChequeStatus.Items.AddRange(New Object() {resources.GetString("cmbChequeStatus.Items"), resources.GetString("cmbChequeStatus.Items1"), resources.GetString("cmbChequeStatus.Items2"), resources.GetString("cmbChequeStatus.Items3")})
        Me.cmbChequeStatus.Name = "cmbChequeStatus"
        '
        'ToolStripLabel10
        '
        resources.ApplyResources(Me.ToolStripLabel10, "ToolStripLabel10")
        Me.ToolStripLabel10.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripLabel10.Name = "ToolStripLabel10"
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
        Me.btnNotes.Image = My.Resources.Resources.pen
        Me.btnNotes.Name = "btnNotes"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.cmbBank)
        Me.GroupBox1.Controls.Add(Me.dtpchqdate)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtChqNo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cmbBank
        '
        resources.ApplyResources(Me.cmbBank, "cmbBank")
        Me.cmbBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBank.FormattingEnabled = True
        Me.cmbBank.Name = "cmbBank"
        '
        'dtpchqdate
        '
        resources.ApplyResources(Me.dtpchqdate, "dtpchqdate")
        Me.dtpchqdate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpchqdate.Name = "dtpchqdate"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtChqNo
        '
        resources.ApplyResources(Me.txtChqNo, "txtChqNo")
        Me.txtChqNo.Name = "txtChqNo"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'lblid
        '
        resources.ApplyResources(Me.lblid, "lblid")
        Me.lblid.Name = "lblid"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.lblUnderline)
        Me.Panel1.Controls.Add(Me.CkBCrossing)
        Me.Panel1.Controls.Add(Me.cmbCrossing)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.dtpDateIssued)
        Me.Panel1.Controls.Add(Me.btnClientName)
        Me.Panel1.Controls.Add(Me.txtDescription)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.txtClientName)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Name = "Panel1"
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.cmbkeeping)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'cmbkeeping
        '
        resources.ApplyResources(Me.cmbkeeping, "cmbkeeping")
        Me.cmbkeeping.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbkeeping.FormattingEnabled = True
        Me.cmbkeeping.Name = "cmbkeeping"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.lblAmount)
        Me.GroupBox2.Controls.Add(Me.cmbcurrency)
        Me.GroupBox2.Controls.Add(Me.txtAmount)
        Me.GroupBox2.Controls.Add(Me.lblcurrency)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'lblAmount
        '
        resources.ApplyResources(Me.lblAmount, "lblAmount")
        Me.lblAmount.BackColor = System.Drawing.Color.Transparent
        Me.lblAmount.Name = "lblAmount"
        '
        'cmbcurrency
        '
        resources.ApplyResources(Me.cmbcurrency, "cmbcurrency")
        Me.cmbcurrency.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcurrency.FormattingEnabled = True
        Me.cmbcurrency.Name = "cmbcurrency"
        '
        'txtAmount
        '
        resources.ApplyResources(Me.txtAmount, "txtAmount")
        Me.txtAmount.Name = "txtAmount"
        '
        'lblcurrency
        '
        resources.ApplyResources(Me.lblcurrency, "lblcurrency")
        Me.lblcurrency.Name = "lblcurrency"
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
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'dtpDateIssued
        '
        resources.ApplyResources(Me.dtpDateIssued, "dtpDateIssued")
        Me.dtpDateIssued.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDateIssued.Name = "dtpDateIssued"
        '
        'btnClientName
        '
        resources.ApplyResources(Me.btnClientName, "btnClientName")
        Me.btnClientName.BackColor = System.Drawing.Color.Transparent
        Me.btnClientName.Name = "btnClientName"
        Me.btnClientName.UseVisualStyleBackColor = False
        '
        'txtDescription
        '
        resources.ApplyResources(Me.txtDescription, "txtDescription")
        Me.txtDescription.Name = "txtDescription"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtClientName
        '
        resources.ApplyResources(Me.txtClientName, "txtClientName")
        Me.txtClientName.Name = "txtClientName"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'frmpayablecheque
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblid)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.ToolStrip2)
        Me.DoubleBuffered = True
        Me.Name = "frmpayablecheque"
        Me.ShowInTaskbar = False
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnadd As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnupdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnlast As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnnextrec As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblCounter As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnprevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnfirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnsearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents btndelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnCheckExchange As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel6 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel7 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel8 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbChequeStatus As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel9 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel10 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel11 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btnNotes As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnrepeat As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBAddMulti As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpchqdate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtChqNo As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblid As System.Windows.Forms.Label
    Friend WithEvents cmbBank As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbkeeping As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAmount As System.Windows.Forms.Label
    Friend WithEvents cmbcurrency As System.Windows.Forms.ComboBox
    Friend WithEvents txtAmount As System.Windows.Forms.TextBox
    Friend WithEvents lblcurrency As System.Windows.Forms.Label
    Friend WithEvents lblUnderline As System.Windows.Forms.Label
    Friend WithEvents CkBCrossing As System.Windows.Forms.CheckBox
    Friend WithEvents cmbCrossing As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpDateIssued As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnClientName As System.Windows.Forms.Button
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtClientName As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
