Public Class frmMessage
    Public cBackColor As Color = Color.Transparent
    ''' <summary>
    ''' How long the notice stays before it closes by itself, in hundredths of a second (200 is two
    ''' seconds; the longer messages get 300 and 600). Left at 0 it stays until OK is pressed.
    ''' </summary>
    Public Iinterval As Integer

    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub frmMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblMessage.BackColor = cBackColor
        If Iinterval > 0 Then
            Timer1.Interval = Iinterval * 10
            Timer1.Start()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Me.Close()
    End Sub
End Class
