Public Class frmPaymentTableSettings
    Inherits Form
End Class
