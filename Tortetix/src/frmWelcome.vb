''' <summary>Start-up notice of an expired copy (frmMain.RefreshLicMSG, no days left).</summary>
Public Class frmWelcome
    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub
End Class
