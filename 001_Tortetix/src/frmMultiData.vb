Public Class frmMultiData
    Inherits Form
End Class
