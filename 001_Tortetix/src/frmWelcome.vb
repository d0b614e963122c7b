Public Class frmWelcome
    Inherits Form
End Class
