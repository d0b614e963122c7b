Public Class frmWelcome3
    Inherits Form
End Class
