Public Class frmAbout
    Inherits Form
    Public sValidDate As String
End Class
