Public Class frmReceivableTableSettings
    Inherits Form
End Class
