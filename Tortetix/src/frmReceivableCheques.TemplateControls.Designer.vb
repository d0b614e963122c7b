Partial Class frmReceivableCheques
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel2 As Panel
    Friend WithEvents ToolStrip3 As ToolStrip
    Friend WithEvents tslNote As ToolStripLabel
    Friend WithEvents txtBeneficiaryName2 As Label
    Friend WithEvents txtfontsize As ToolStripTextBox
    Friend WithEvents cmbLineweight As ToolStripComboBox
    Friend WithEvents txthorizontaldimension As ToolStripTextBox
    Friend WithEvents txtVerticaldimension As ToolStripTextBox
    Friend WithEvents txtwidth As ToolStripTextBox
    Friend WithEvents cmbAlignment As ToolStripComboBox
    Friend WithEvents TSBSave As ToolStripButton
    Friend WithEvents TSBCancel As ToolStripButton
    Friend WithEvents TSBReset As ToolStripButton
    Friend WithEvents lblFont As ToolStripLabel
    Friend WithEvents lblx As ToolStripLabel
    Friend WithEvents lblY As ToolStripLabel
    Friend WithEvents lblWidth As ToolStripLabel
    Friend WithEvents lblAlignment As ToolStripLabel
    Friend WithEvents ToolStripLabel5 As ToolStripLabel
    Friend WithEvents ToolStripLabel12 As ToolStripLabel
    Friend WithEvents txtUnderlinecheck2 As Label
    Friend WithEvents txtAccountNo2 As Label
    Friend WithEvents txtduedate2 As Label
    Friend WithEvents txtsignaturename2 As Label
    Friend WithEvents txtCheckstatement2 As Label
    Friend WithEvents txtCurrency2 As Label
    Friend WithEvents txtPlace2 As Label
    Friend WithEvents txtdate2 As Label
    Friend WithEvents txtFullamount2 As Label
    Friend WithEvents txtCorrectamount2 As Label
    Friend WithEvents txtFractionalamount2 As Label
    Friend WithEvents txtSpotting2 As Label
    Friend WithEvents ToolStripLabel15 As ToolStripLabel
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btnrepeat As ToolStripButton
    Friend WithEvents txtUnderlinecheck As ComboBox
    Friend WithEvents lblid As Label
    Friend WithEvents TSBAddMulti As ToolStripButton
End Class
