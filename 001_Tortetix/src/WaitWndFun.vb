Public Class WaitWndFun
    Public Sub Show(ByVal sMessage As String)
    End Sub
    Public Sub Close()
    End Sub
End Class
