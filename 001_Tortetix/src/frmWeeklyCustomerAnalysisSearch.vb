Public Class frmWeeklyCustomerAnalysisSearch
    Inherits Form
End Class
