Public Class frmWelcome2
    Inherits Form
End Class
