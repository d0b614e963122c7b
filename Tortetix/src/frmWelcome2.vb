''' <summary>Start-up notice of an activated copy that is not paid yet (frmMain.RefreshLicMSG).</summary>
Public Class frmWelcome2
    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub
End Class
