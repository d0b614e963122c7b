Public Class frmCode
    Inherits Form
    Public sCode As String
End Class
