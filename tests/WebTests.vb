Imports Ionic.Zip

''' <summary>
''' The vendor's web services through the program's own forms, against the stand-ins of stubs/Web
''' (.ci/run starts them and names their proxy in http_proxy): licence check, activation and
''' payment requests, update, import template and help links. The download stand-in serves the
''' folder www beside the program.
''' </summary>
Public Class WebTests
    Implements IDisposable

    ReadOnly served As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www", "download")
    ' Where the program unpacks an update: beside its own assembly (xunit may run a shadow copy).
    ReadOnly updateDir As String = Path.Combine(Path.GetDirectoryName(GetType(frmMain).Assembly.Location), "Update")
    ReadOnly startDir As String = Environment.CurrentDirectory
    Dim WithEvents tmrAnswer As New Timer With {.Interval = 100}
    Dim dir As String
    Dim messages As New List(Of String)
    Dim saveAs As String

    Public Sub New()
        dir = FreshDatabase()
        language = "ar-JO"
        Directory.CreateDirectory(served)
        ' Help links are looked for in the current folder (see Opened).
        Environment.CurrentDirectory = dir
        ' The update's server is the download stand-in here, never the vendor's address.
        Global.Tortetix.My.MySettings.Default("UpdateServer") = "127.0.0.1:2121"
        tmrAnswer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrAnswer.Stop()
        Environment.CurrentDirectory = startDir
        If Directory.Exists(updateDir) Then Directory.Delete(updateDir, True)
    End Sub

    ' Answers the program's dialogs as a user would: the default button (Yes, OK, Save), else
    ' closes them. Notices are kept to be read; a save dialog offering import.xlsx saves as saveAs.
    Private Sub tmrAnswer_Tick(sender As Object, e As EventArgs) Handles tmrAnswer.Tick
        For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
            Dim frm As Form = Application.OpenForms(i)
            If Not frm.Modal Then Continue For
            If TypeOf frm Is frmMessage Then messages.Add(CType(frm, frmMessage).lblMessage.Text)
            For Each box As ComboBox In frm.Controls.OfType(Of ComboBox)().Where(Function(c) c.Text = "import.xlsx")
                box.Text = saveAs
            Next
            If frm.AcceptButton IsNot Nothing Then frm.AcceptButton.PerformClick() Else frm.Close()
        Next
    End Sub

    Private Shared Function Find(Of T As Control)(frm As Form, name As String) As T
        Return CType(frm.Controls.Find(name, True)(0), T)
    End Function

    ' The click of a label or picture, as the mouse gives it.
    Private Shared Sub ClickOn(ctl As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
    End Sub

    Private Sub StoreCustomer()
        objMain.ExecuteCommand("update schema set email='sami@haddad.example', name='Sami Haddad', companyname='Haddad Trading', mobile='0790000000', notify=0")
    End Sub

    Private Function Schema() As DataRow
        Return objMain.GetDataTable("select * from schema").Rows(0)
    End Function

    ' Clicks the licence label, as a user with an email stored; returns what it then reads.
    Private Function ClickLicenceLabel() As String
        StoreCustomer()
        Using frm As New frmMain
            frmM = frm
            frm.lblActivateDate.PerformClick()
            frmM = Nothing
            Assert.Equal(1, CInt(Schema()("FollowUp")))
            ' A refusal is no error: an unreachable server would have been logged.
            Assert.False(File.Exists(Path.Combine(dir, "ErrorLog.txt")))
            Return frm.lblActivateDate.Text
        End Using
    End Function

    <Fact>
    Public Sub LicenceLabelAsksTheLicenceServerWhichRefusesAndTheTrialDecides()
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("Software\CyroVia\Tortetix").DeleteValue("DateID", False)
        Assert.True(CheckValidLicence())
        Assert.Equal(ResCheque.GetString("TrialVersionfor") & " 7 " & ResCheque.GetString("Days"), ClickLicenceLabel())
        Assert.True(bActiveDemo)
    End Sub

    <Fact>
    Public Sub ARefusedLicenceCheckLeavesAnEndedTrialEnded()
        ' A trial begun ten days ago (Mono reads the file's creation date as its last write).
        Dim began As Date = Today.AddDays(-10)
        File.WriteAllText(Path.Combine(dir, "Read Me.txt"), "")
        File.SetLastWriteTime(Path.Combine(dir, "Read Me.txt"), began)
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroVia\Tortetix", "DateID", CInt(began.ToString("yyyyMMdd")) - 19000000)
        iDateValidUntil = 0   ' as the program starts
        Assert.Equal(ResCheque.GetString("ExpiredVersion"), ClickLicenceLabel())
        Assert.False(bActiveDemo)
        Assert.Equal(0, iDateValidUntil)
    End Sub

    Private Function SendRequest(button As String) As FrmActivatePay
        Dim frm As New FrmActivatePay
        frm.Show()
        Find(Of Button)(frm, "btnNext").PerformClick()
        Find(Of ComboBox)(frm, "CMBLicenseType").SelectedIndex = 1
        Find(Of Button)(frm, button).PerformClick()
        Return frm
    End Function

    <Fact>
    Public Sub ActivationRequestCarriesTheMachineCodeAndIsRefused()
        StoreCustomer()
        Dim frm As FrmActivatePay = SendRequest("btnPaytoTransfer")
        Assert.Equal(GetMotherBoardProduct() & GetProcessorId(), frm.txtCode.Text)
        Assert.NotEqual("", frm.txtCode.Text)
        Assert.Contains("لم يتم ارسال طلبك بنجاح", String.Join("|", messages))
        Assert.Equal(0, CInt(Schema()("notify")))
        Assert.False(File.Exists(Path.Combine(dir, "ErrorLog.txt")))
    End Sub

    <Fact>
    Public Sub ARefusedPaymentRequestKeepsTheProgramAndItsTrial()
        StoreCustomer()
        Using frm As FrmActivatePay = SendRequest("btnPayonline")
            Assert.Contains("لم يتم ارسال طلبك بنجاح", String.Join("|", messages))
            Assert.True(frm.Visible)
            Assert.Equal(0, CInt(Schema()("notify")))
        End Using
    End Sub

    <Fact>
    Public Sub WithoutInternetTheRequestIsNotSent()
        StoreCustomer()
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
        Try
            SendRequest("btnPaytoTransfer").Close()
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
        Assert.Contains("لا يوجد شبكة انترنت متاحة", String.Join("|", messages))
        Assert.DoesNotContain("لم يتم ارسال طلبك بنجاح", String.Join("|", messages))
    End Sub

    ' Clicks the update; True when the program then asked to exit (a form refuses, so the tests
    ' go on).
    Private Function ClickUpdate(frm As frmMain) As Boolean
        Dim exitAsked As Boolean = False
        Using sentinel As New Form
            AddHandler sentinel.FormClosing, Sub(s, e)
                                                 exitAsked = exitAsked Or e.CloseReason = CloseReason.ApplicationExitCall
                                                 e.Cancel = True
                                             End Sub
            sentinel.Show()
            frm.TSBUpdate.PerformClick()
        End Using
        Return exitAsked
    End Function

    <Fact>
    Public Sub UpdateDownloadsAndUnpacksWhatTheServerServes()
        Using zip As New ZipFile
            zip.AddEntry("tortetix_web1/version.txt", "2.0.1")
            zip.Save(Path.Combine(served, "app_web1.zip"))
        End Using
        Using frm As New frmMain
            Assert.True(ClickUpdate(frm))
        End Using
        Assert.Equal("2.0.1", File.ReadAllText(Path.Combine(updateDir, "tortetix_web1", "version.txt")))
    End Sub

    <Fact>
    Public Sub AFailedDownloadLeavesTheProgramRunningWithAMessage()
        File.Delete(Path.Combine(served, "app_web1.zip"))
        Using frm As New frmMain
            Assert.False(ClickUpdate(frm))
            Assert.True(frm.TSBUpdate.Enabled)
        End Using
        Assert.False(Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Name = "WaitWndFun" AndAlso f.Visible))
        Assert.True(File.Exists(Path.Combine(dir, "ErrorLog.txt")))
    End Sub

    <Fact>
    Public Sub ImportTemplateDownloads()
        File.WriteAllText(Path.Combine(served, "import exl_ar.xlsx"), "template")
        saveAs = Path.Combine(dir, "import.xlsx")
        Using frm As New frmImportCheque
            frm.Show()
            ClickOn(frm.btnDownloadTemp)
        End Using
        Assert.Equal("template", File.ReadAllText(saveAs))
    End Sub

    ' Mono passes an address given to Process.Start to no browser (mono/mono#19836), but first runs
    ' a program of that name in the current folder if there is one: here one that notes its name.
    Private Function Opened(url As String, click As Action) As String
        Dim recorder As String = Path.Combine(dir, url)
        Directory.CreateDirectory(Path.GetDirectoryName(recorder))
        File.WriteAllText(recorder, "#!/bin/sh" & vbLf & "echo ""$0"" > """ & Path.Combine(dir, "opened.txt") & """" & vbLf)
        Process.Start(New ProcessStartInfo("chmod", "+x """ & recorder & """") With {.UseShellExecute = False}).WaitForExit()
        click()
        For i As Integer = 1 To 50
            If File.Exists(Path.Combine(dir, "opened.txt")) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Opened = File.ReadAllText(Path.Combine(dir, "opened.txt")).Trim()
        File.Delete(Path.Combine(dir, "opened.txt"))
    End Function

    <Fact>
    Public Sub HelpLinksOpenTheirAddresses()
        Using frm As New FrmActivatePay
            Assert.EndsWith("/https://www.youtube.com/watch?v=Lg6Yh12GRQ4", Opened("https://www.youtube.com/watch?v=Lg6Yh12GRQ4", Sub() ClickOn(Find(Of PictureBox)(frm, "pictureBox1"))))
        End Using
        Using frm As New frmImportCheque
            Assert.EndsWith("/https://youtu.be/JhplgWsX3VI?si=S8y3XEAe5BAzWZb_", Opened("https://youtu.be/JhplgWsX3VI?si=S8y3XEAe5BAzWZb_", Sub() ClickOn(frm.Label18)))
        End Using
    End Sub
End Class
