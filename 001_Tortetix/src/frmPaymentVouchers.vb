Public Class frmPaymentVouchers
    Inherits Form
End Class
