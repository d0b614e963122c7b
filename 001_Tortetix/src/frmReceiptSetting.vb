Public Class frmReceiptSetting
    Inherits Form
End Class
