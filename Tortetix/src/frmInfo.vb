''' <summary>
''' The edition/trial notice shown before a feature. What it says follows the licence globals: a
''' trial (days left, or ended), an expired copy, or a licensed copy whose edition is below iLevel
''' (2 when the caller sets none).
''' </summary>
Public Class frmInfo
    Public iLevel As Integer

    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub frmInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(frmInfo))
        If bActiveDemo Then
            If iDateValidUntil <= 0 Then
                lblInfo.Text = resources.GetString("sTrialEnded.Text")
            Else
                lblInfo.Text = String.Format(resources.GetString("sTrial.Text"), iDateValidUntil)
            End If
        ElseIf iDateValidUntil <= 0 Then
            ' An ended trial also lands here: CheckValidLicence clears bActiveDemo when it fails.
            lblInfo.Text = resources.GetString("sExpired.Text")
        Else
            lblInfo.Text = String.Format(resources.GetString("sEdition.Text"), Math.Max(iLevel, 2))
        End If
    End Sub
End Class
