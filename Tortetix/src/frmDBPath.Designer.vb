<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDBPath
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDBPath))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnManualBrowse = New System.Windows.Forms.Button()
        Me.txtManualPath = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(307, 102)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(138, 36)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Ok    موافق"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(61, 27)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(195, 22)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Server Database Path"
        '
        'btnManualBrowse
        '
        Me.btnManualBrowse.BackColor = System.Drawing.Color.Transparent
        Me.btnManualBrowse.Font = New System.Drawing.Font("Times New Roman", 12.75!)
        Me.btnManualBrowse.ForeColor = System.Drawing.Color.Black
        Me.btnManualBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnManualBrowse.Location = New System.Drawing.Point(15, 48)
        Me.btnManualBrowse.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnManualBrowse.Name = "btnManualBrowse"
        Me.btnManualBrowse.Size = New System.Drawing.Size(40, 38)
        Me.btnManualBrowse.TabIndex = 22
        Me.btnManualBrowse.Text = "..."
        Me.btnManualBrowse.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnManualBrowse.UseVisualStyleBackColor = False
        '
        'txtManualPath
        '
        Me.txtManualPath.BackColor = System.Drawing.Color.White
        Me.txtManualPath.Location = New System.Drawing.Point(61, 53)
        Me.txtManualPath.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtManualPath.MaxLength = 200
        Me.txtManualPath.Name = "txtManualPath"
        Me.txtManualPath.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtManualPath.Size = New System.Drawing.Size(682, 29)
        Me.txtManualPath.TabIndex = 21
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(537, 28)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(206, 22)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "مسار قاعدة البيانات على السيرفر"
        '
        'frmDBPath
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(11.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 151)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnManualBrowse)
        Me.Controls.Add(Me.txtManualPath)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDBPath"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DataBas Path"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnManualBrowse As System.Windows.Forms.Button
    Friend WithEvents txtManualPath As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
