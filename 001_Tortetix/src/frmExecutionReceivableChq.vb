Public Class frmExecutionReceivableChq
    Inherits Form
End Class
