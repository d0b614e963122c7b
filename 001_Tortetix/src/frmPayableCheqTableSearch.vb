Public Class frmPayableCheqTableSearch
    Inherits Form
End Class
