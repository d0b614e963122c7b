Public Class FrmUsers
    Inherits Form
End Class
