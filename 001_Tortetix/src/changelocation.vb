Public Class changelocation
    Inherits Form
    Public Function StartForm(ByVal dispH As Integer, ByVal dispV As Integer) As ArrayList
        Return New ArrayList
    End Function
End Class
