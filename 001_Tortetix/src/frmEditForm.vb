Public Class frmEditForm
    Inherits Form
    Friend WithEvents txtAmount As New TextBox
    Friend WithEvents DateTimePicker1 As New DateTimePicker
    Public Sub New(ByVal row As DataGridViewRow)
    End Sub
End Class
