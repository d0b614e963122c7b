Public Class frmPaymentPayableCheque
    Inherits Form
End Class
