Partial Class FrmRegistercheks
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblUnderline As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents tslNote As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtBeneficiaryName2 As System.Windows.Forms.Label
    Friend WithEvents txtfontsize As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents cmbLineweight As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents txthorizontaldimension As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txtVerticaldimension As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents txtwidth As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents cmbAlignment As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TSBSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSBReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblFont As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblx As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblY As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblWidth As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblAlignment As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripLabel12 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtUnderlinecheck2 As System.Windows.Forms.Label
    Friend WithEvents txtAccountNo2 As System.Windows.Forms.Label
    Friend WithEvents txtduedate2 As System.Windows.Forms.Label
    Friend WithEvents txtsignaturename2 As System.Windows.Forms.Label
    Friend WithEvents txtCheckstatement2 As System.Windows.Forms.Label
    Friend WithEvents txtCurrency2 As System.Windows.Forms.Label
    Friend WithEvents txtPlace2 As System.Windows.Forms.Label
    Friend WithEvents txtdate2 As System.Windows.Forms.Label
    Friend WithEvents txtFullamount2 As System.Windows.Forms.Label
    Friend WithEvents txtCorrectamount2 As System.Windows.Forms.Label
    Friend WithEvents txtFractionalamount2 As System.Windows.Forms.Label
    Friend WithEvents txtSpotting2 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel15 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnrepeat As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtUnderlinecheck As System.Windows.Forms.ComboBox
    Friend WithEvents lblid As System.Windows.Forms.Label
    Friend WithEvents TSBAddMulti As System.Windows.Forms.ToolStripButton
End Class
