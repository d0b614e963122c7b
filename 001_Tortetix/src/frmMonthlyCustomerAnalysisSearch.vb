Public Class frmMonthlyCustomerAnalysisSearch
    Inherits Form
End Class
