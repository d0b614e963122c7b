''' <summary>
''' The non-modal "please wait" window. Each Show opens a new window when none is open, because a
''' closed form cannot be shown again (frmMain keeps one WaitWndFun for its whole life). Close does
''' nothing when no window is open, so Finally blocks may call it before any Show, or twice.
''' </summary>
Public Class WaitWndFun
    Public Sub Show(ByVal sMessage As String)
        If frmWait Is Nothing OrElse frmWait.IsDisposed Then
            InitializeComponent()
        End If
        lblMessage.Text = sMessage
        frmWait.Show()
        ' The caller keeps the UI thread busy, so the window is painted now.
        frmWait.Refresh()
    End Sub

    Public Sub Close()
        If frmWait IsNot Nothing AndAlso Not frmWait.IsDisposed Then
            frmWait.Close()
        End If
    End Sub
End Class
