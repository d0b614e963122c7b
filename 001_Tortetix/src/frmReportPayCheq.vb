Public Class frmReportPayCheq
    Inherits Form
End Class
