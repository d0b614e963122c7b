Public Class DialogTests

    Private Function InfoText() As String
        Dim frm As New frmInfo
        frm.iLevel = 3
        frm.Show()
        InfoText = frm.lblInfo.Text
        frm.Close()
    End Function

    <Fact>
    Public Sub FrmInfoFollowsTheLicenceState()
        language = "en-GB"
        ' An ended trial: CheckValidLicence leaves bActiveDemo False and no days.
        bActiveDemo = False
        iDateValidUntil = 0
        iLicType = 0
        Assert.Contains("has expired", InfoText())
        bActiveDemo = True
        iDateValidUntil = 5
        Assert.Contains("days left in its trial: 5", InfoText())
        bActiveDemo = False
        iLicType = 2
        Assert.Contains("edition 3 and above", InfoText())
    End Sub

    Private Function WaitWindowShown() As Boolean
        Return Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Name = "WaitWndFun" AndAlso f.Visible)
    End Function

    <Fact>
    Public Sub WaitWndFunClosesSafelyAndShowsAgain()
        Dim wait As New WaitWndFun
        wait.Close()
        wait.Show("...")
        Assert.True(WaitWindowShown())
        wait.Close()
        wait.Close()
        Assert.False(WaitWindowShown())
        wait.Show("...")
        Assert.True(WaitWindowShown())
        wait.Close()
    End Sub
End Class
