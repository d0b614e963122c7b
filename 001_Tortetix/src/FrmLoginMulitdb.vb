Public Class FrmLoginMulitdb
    Inherits Form
End Class
