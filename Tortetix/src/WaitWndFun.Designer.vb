Partial Class WaitWndFun

    'Builds the window; Show calls it again once the previous window was closed.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WaitWndFun))
        Me.frmWait = New System.Windows.Forms.Form()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.frmWait.SuspendLayout()
        '
        'lblMessage
        '
        resources.ApplyResources(Me.lblMessage, "lblMessage")
        Me.lblMessage.Name = "lblMessage"
        '
        'frmWait
        '
        resources.ApplyResources(Me.frmWait, "$this")
        Me.frmWait.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.frmWait.Controls.Add(Me.lblMessage)
        Me.frmWait.ControlBox = False
        Me.frmWait.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.frmWait.ShowInTaskbar = False
        Me.frmWait.TopMost = True
        Me.frmWait.Name = "WaitWndFun"
        Me.frmWait.ResumeLayout(False)

    End Sub
    Private frmWait As System.Windows.Forms.Form
    Private lblMessage As System.Windows.Forms.Label
End Class
