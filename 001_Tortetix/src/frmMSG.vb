Public Class frmMSG
    Inherits Form
End Class
