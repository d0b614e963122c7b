Public Class frmRestore
    Inherits Form
End Class
