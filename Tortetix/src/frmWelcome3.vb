''' <summary>One-time notice that a copy is paid (frmMain.RefreshLicMSG, while schema.notify is 1).</summary>
Public Class frmWelcome3
    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub
End Class
