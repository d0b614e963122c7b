Public Class frmCalender
    Inherits Form
    Public Function startForm() As String
        Return ""
    End Function
End Class
