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

    ''' <summary>
    ''' Opens and closes the dialogs of received-cheque entry, the imports and the older receipt
    ''' settings, then lets the collector finalize what is left: under Mono a dialog left undisposed
    ''' re-lays out its owner on the finalizer thread, and a closed owner's freed font ends the process.
    ''' </summary>
    <Fact>
    Public Sub ClosedDialogsLeaveTheProgramAliveAfterACollection()
        For i As Integer = 1 To 3
            OpenAndCloseDialogs()
        Next
        For i As Integer = 1 To 2
            GC.Collect()
            GC.WaitForPendingFinalizers()
        Next
    End Sub

    Private Sub OpenAndCloseDialogs()
        FreshDatabase()
        language = "ar-JO" : CountryValue = 1 : iLevel = 0
        iDateValidUntil = 7 : bActiveDemo = False : iLicType = 3
        If frmM Is Nothing Then frmM = New frmMain
        Dim answered As New HashSet(Of Form)
        Using t As New Timer With {.Interval = 100}
            ' Xvfb here runs no window manager, so no form is active and ShowDialog gives a dialog no
            ' owner; as under a window manager, each dialog is owned by the form it was opened from.
            AddHandler t.Tick, Sub()
                                   Dim open = Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible).ToList()
                                   For Each f In open.Where(Function(x) x.Modal AndAlso answered.Add(x)).ToList()
                                       If f.Owner Is Nothing AndAlso open.IndexOf(f) > 0 Then GetType(Form).GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, open(open.IndexOf(f) - 1))
                                       f.BeginInvoke(New Action(Sub() Answer(f)))
                                   Next
                               End Sub
            t.Start()
            Using rc As New frmReceivableCheques With {.iNotebook = 1}
                rc.Show()
                rc.btnadd.PerformClick()
                rc.btnClientName.PerformClick()
                rc.btnBeneficiaryName.PerformClick()
                rc.btnCostCenter.PerformClick()
                rc.btnNotes.PerformClick()
                rc.TSBAddMulti.PerformClick()
            End Using
            frmM.TSMIImportPayeesName.PerformClick()
            Using p As New FrmPayees, c As New FrmClient, cc As New FrmCostCenter
                p.Show() : p.btnImport.PerformClick()
                c.Show() : c.btnImport.PerformClick()
                cc.Show() : cc.btnImport.PerformClick()
            End Using
            Using old As New frmpayablecheque With {.iNotebook = 1}
                old.Show()
                old.btnClientName.PerformClick()
            End Using
            frmM.TSMIReceiptchequessettingsiold.PerformClick()
        End Using
    End Sub

    ''' <summary>Adds a client from the client lookup and two keeping places from the receipt settings; closes the rest.</summary>
    Private Sub Answer(f As Form)
        If TypeOf f Is frmClientsSearch Then
            CType(f, frmClientsSearch).txtSearch.Text = "عميل جديد"
            CType(f, frmClientsSearch).btnAdd.PerformClick()
        ElseIf TypeOf f Is frmReceiptSettings Then
            CType(f, frmReceiptSettings).btnadd.PerformClick()
            CType(f, frmReceiptSettings).btnadd.PerformClick()
        End If
        If f.GetType().Name = "MessageBoxForm" Then f.DialogResult = DialogResult.Yes Else f.Close()
    End Sub
End Class
