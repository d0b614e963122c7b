Public Class frmMessage
    Inherits Form
    Public cBackColor As Color = Color.Transparent
    Public Iinterval As Integer
    Friend WithEvents lblMessage As New Label
End Class
