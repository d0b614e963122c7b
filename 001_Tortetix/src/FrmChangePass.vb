Public Class FrmChangePass
    Inherits Form
End Class
