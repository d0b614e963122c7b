''' <summary>
''' Asked before activation while a trial still has days left (frmMain.PaymentMenu.vb, used through its default
''' instance): OK goes on to FrmActivatePay, Cancel aborts.
''' </summary>
Public Class frmMSG
    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub
End Class
