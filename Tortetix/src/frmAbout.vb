''' <summary>
''' Shows the about box in the culture named by language, which is applied before
''' InitializeComponent so that localized resources load. On Load it appends sVersion to the version
''' label and shows sValidDate.
''' </summary>
Public Class frmAbout
    ''' <summary>The licence line of frmMain (lblActivateDate), shown as it is.</summary>
    Public sValidDate As String

    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = lblVersion.Text & " " & sVersion
        lblValidDate.Text = sValidDate
    End Sub
End Class
