Public Class frmPaySetting
    Inherits Form
End Class
