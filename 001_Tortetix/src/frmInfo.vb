Public Class frmInfo
    Inherits Form
    Public iLevel As Integer
End Class
