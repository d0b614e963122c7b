Public Class frmaddChqKeeping
    Inherits Form
    Public bnew As Boolean
    Public bChqStatus As Boolean
    Public id As Integer
    Public Function startForm() As Boolean
        Return False
    End Function
End Class
