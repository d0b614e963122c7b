Imports Ionic.Zip
Imports Microsoft.Win32

''' <summary>
''' Users, login, several databases, backup and restore, logo and the database folder, driven
''' through the program's own forms. Each test works in a fresh folder that it makes the database
''' folder (ServerDir), as frmDBPath does; Dispose puts the program back on its own folder.
''' </summary>
Public Class AdminTests
    Implements IDisposable

    ''' <summary>
    ''' Registry key whose ServerDir value the constructor points at this test's folder and Dispose
    ''' sets back to an empty string; FrmLoginStartsIn... also writes Language and CountryID under
    ''' it.
    ''' </summary>
    Const KeyName As String = "HKEY_CURRENT_USER\Software\CyroVia\Tortetix"
    ''' <summary>
    ''' Ticks every 100 ms from construction to Dispose. A notice shown with ShowDialog runs its own
    ''' message loop, and the timer keeps ticking inside it, so the notice can be closed while the
    ''' PerformClick that opened it is still waiting.
    ''' </summary>
    Dim WithEvents tmrClose As New Timer With {.Interval = 100}
    ''' <summary>
    ''' Fresh database folder for this test. GetDataBasePath must still return it after frmDBPath
    ''' refuses a folder.
    ''' </summary>
    Dim dir As String

    ''' <summary>
    ''' ServerDir names the fresh folder before objMain and objMultiDB are rebuilt, so both objects
    ''' are created only after the registry points there. sUserID and iLevel are cleared so no
    ''' earlier test's login carries over.
    ''' </summary>
    Public Sub New()
        dir = FreshDatabase()
        Registry.SetValue(KeyName, "ServerDir", dir)
        objMain = New clsTortetix()
        objMultiDB = New clsMultiDB()
        sUserID = "" : iLevel = 0
        tmrClose.Start()
    End Sub

    ''' <summary>
    ''' Undoes what the constructor and the tests change: the closer, ServerDir, the current
    ''' database file and name, and the multi-database flag and count. Then it calls FreshDatabase
    ''' with those defaults back in place.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        tmrClose.Stop()
        Registry.SetValue(KeyName, "ServerDir", "")
        sClientDB = "TortetixMain.db" : sCurrentDBName = "البيانات الافتراضية"
        bMultiDb = False : iMultiDbNo = 1
        FreshDatabase()
    End Sub

    ' Notices (frmMessage, MessageBox) are modal; close them so a test can go on.
    Private Sub tmrClose_Tick(sender As Object, e As EventArgs) Handles tmrClose.Tick
        ' Counts down because closing a form removes it from Application.OpenForms, which would
        ' shift the indexes an upward loop still has to visit. Only modal forms are closed, so the
        ' form under test, opened with Show, stays open.
        For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
            If Application.OpenForms(i).Modal Then Application.OpenForms(i).Close()
        Next
    End Sub

    ''' <summary>
    ''' Submits the login form the way a user would. The tests read success from the returned
    ''' DialogResult together with sUserID and iLevel.
    ''' </summary>
    Private Function Login(name As String, pw As String) As DialogResult
        Using frm As New FrmLoginMulitdb
            frm.Show()
            frm.txtUserName.Text = name
            frm.txtPassword.Text = pw
            frm.btnOk.PerformClick()
            ' Read inside the Using block, before the form is disposed.
            Return frm.DialogResult
        End Using
    End Function

    ''' <summary>
    ''' Creates a new FrmUsers for each save. The tests read the cmbLevel index back as the stored
    ''' level: index 1 gives level 1.
    ''' </summary>
    Private Sub SaveUser(name As String, pw As String, level As Integer)
        Using frm As New FrmUsers
            frm.Show()
            frm.txtUserName.Text = name
            frm.txtPassword.Text = pw
            frm.cmbLevel.SelectedIndex = level
            frm.btnSave.PerformClick()
        End Using
    End Sub

    ''' <summary>
    ''' Counts the cheques in whichever database objMain has open, which lets the multi-database
    ''' test tell the two databases apart.
    ''' </summary>
    Private Function ChequeCount() As Integer
        Return objMain.GetDataTable("select * from RegisterCheques").Rows.Count
    End Function

    ''' <summary>
    ''' Adds one cheque with fixed values, numbered by GetNextRegisterChequesNo(1). The id passed
    ''' last is never read afterwards.
    ''' </summary>
    Private Sub AddCheque()
        Dim id As Long
        objMain.insertCheque("1", 20260110, "عمان", "أحمد", "150", "1", "", "", "", 20260110, "", "0", False, "1001", "", "البنك العربي", 1, objMain.GetNextRegisterChequesNo(1), 20260101, 0, id)
    End Sub

    <Fact>
    Public Sub LoginSetsUserAndLevelAndRefusesAWrongPassword()
        objMain.InsertUser("sami", "s1", 1)
        ' A wrong password must not return OK and must leave sUserID empty.
        Assert.NotEqual(DialogResult.OK, Login("sami", "wrong"))
        Assert.Equal("", sUserID)
        Assert.Equal(DialogResult.OK, Login("sami", "s1"))
        Assert.Equal("sami", sUserID)
        Assert.Equal(1, iLevel)
        ' Another user's password does not let sami in.
        objMain.InsertUser("huda", "h1", 0)
        ' Passwords are matched per user: a password that belongs to another user does not pass
        ' the check.
        Assert.False(objMain.CheckUser("sami", "h1"))
    End Sub

    <Fact>
    Public Sub UsersFormAddsAnAdministratorAndAPlainUser()
        SaveUser("admin", "a1", 0)
        SaveUser("sami", "s1", 1)
        ' Saving a name that already exists, this time with level 2, must neither add a row nor
        ' change the level. The count stays 2 and the user keeps level 1.
        SaveUser("sami", "other", 2)
        Assert.Equal(2, objMain.GetUsersData().Rows.Count)
        Assert.Equal(1, CInt(objMain.GetUserByName("sami").Rows(0)("level")))
        Using frm As New FrmUsers
            frm.Show()
            ' Selecting the second grid row loads that user into the form. Saving with only the
            ' password changed must update that user's password.
            frm.DGVUsers.Rows(1).Selected = True
            frm.txtPassword.Text = "s9"
            frm.btnSave.PerformClick()
        End Using
        Assert.Equal(1, objMain.CheckUserPassword("sami", "s9").Rows.Count)
    End Sub

    <Fact>
    Public Sub TheLastAdministratorCanBeNeitherPlainNorDeleted()
        SaveUser("sami", "s1", 1)
        ' With only a level-1 user saved, CheckUsersEmpty is still expected to return True.
        Assert.True(objMain.CheckUsersEmpty())
        SaveUser("admin", "a1", 0)
        Using frm As New FrmUsers
            frm.Show()
            frm.DGVUsers.Rows(0).Selected = True
            Assert.Equal("admin", frm.txtUserName.Text)
            ' Tries to demote the only level-0 user and then to delete it. Rows(0) below would
            ' fail if the row were gone, and the level must still be 0.
            frm.cmbLevel.SelectedIndex = 1
            frm.btnSave.PerformClick()
            frm.btnDelete.PerformClick()
        End Using
        Assert.Equal(0, CInt(objMain.GetUserByName("admin").Rows(0)("level")))
    End Sub

    <Fact>
    Public Sub UserChangesOwnPasswordOnlyWithTheOldOne()
        objMain.InsertUser("sami", "s1", 1)
        sUserID = "sami"
        ' The first pass gives a wrong old password and the second gives the real one. The new
        ' password must take effect only on the second pass: False, then True.
        For Each oldPw As String In {"wrong", "s1"}
            Using frm As New FrmChangePass
                frm.Show()
                frm.txtOldPass.Text = oldPw
                frm.txtNewPass.Text = "s2"
                frm.txtConfirmPass.Text = "s2"
                frm.btnOk.PerformClick()
            End Using
            Assert.Equal(oldPw = "s1", objMain.CheckUserPassword("sami", "s2").Rows.Count = 1)
        Next
    End Sub

    <Fact>
    Public Sub ASecondDatabaseKeepsItsOwnChequesUpToTheLicensedCount()
        ' The values a licence for two databases gives (clsTools.CheckLicWeb).
        bMultiDb = True : iMultiDbNo = 2
        AddCheque()
        Using frm As New frmMultiData
            frm.Show()
            ' With iMultiDbNo = 2, the grid must hold exactly two rows after both adds, the main
            ' database and the first added one. The second add is refused.
            For Each name As String In {"الفرع الثاني", "الفرع الثالث"}
                frm.txtDescription.Text = name
                frm.btnAdd.PerformClick()
            Next
            Assert.Equal(2, frm.DGVDatabases.Rows.Count)
        End Using
        ' The first add switches the globals to the new database, TortetixMain2.db in the database
        ' folder, named by its description.
        Assert.Equal("TortetixMain2.db", sClientDB)
        Assert.Equal("الفرع الثاني", sCurrentDBName)
        Assert.True(File.Exists(Path.Combine(dir, "TortetixMain2.db")))
        ' The new database starts with no cheques even though the main one holds one.
        Assert.Equal(0, ChequeCount())
        AddCheque()
        AddCheque()
        Using frm As New frmMultiData
            frm.Show()
            ' Row 0 is the main database. Selecting it must bring back its single cheque, not the
            ' two added to TortetixMain2.db.
            frm.DGVDatabases.Rows(0).Selected = True
            frm.btnSelect.PerformClick()
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
        Assert.Equal("TortetixMain.db", sClientDB)
        Assert.Equal(1, ChequeCount())
    End Sub

    <Fact>
    Public Sub BackupZipsTheDatabaseOfTheDatabaseFolder()
        AddCheque()
        Dim zipPath As String = Path.Combine(dir, "Backups", "b.zip")
        Using frm As New frmBackup
            frm.Show()
            frm.txtManualPath.Text = zipPath
            frm.btnOk.PerformClick()
        End Using
        Using zip As ZipFile = ZipFile.Read(zipPath)
            ' The zip entry is named after the database file, and its size must match that file
            ' exactly.
            Assert.True(zip.ContainsEntry(sClientDB))
            Assert.Equal(New FileInfo(Path.Combine(dir, sClientDB)).Length, zip(sClientDB).UncompressedSize)
        End Using
        ' With b.zip and b(3).zip there, the next backup is neither of them.
        File.WriteAllText(Path.Combine(dir, "Backups", "b(3).zip"), "old")
        Using frm As New frmBackup
            frm.Show()
            frm.txtManualPath.Text = zipPath
            frm.btnOk.PerformClick()
        End Using
        Assert.Equal("old", File.ReadAllText(Path.Combine(dir, "Backups", "b(3).zip")))
        ' The test expects the next free name to be one above the highest existing suffix,
        ' b(4).zip, while b(3).zip keeps its text.
        Assert.True(File.Exists(Path.Combine(dir, "Backups", "b(4).zip")))
    End Sub

    <Fact>
    Public Sub WeeklyBackupWritesTheCurrentDatabaseWhenNoZipIsRecent()
        ' CheckBackup keeps its zips beside the program (My.Application.Info.DirectoryPath).
        Dim backups As String = Path.Combine(Path.GetDirectoryName(GetType(clsTortetix).Assembly.Location), "Backups")
        ' The folder is removed so that no recent zip exists. The first CheckBackup must then
        ' write exactly one zip, and the second, run straight after, must write none.
        If Directory.Exists(backups) Then Directory.Delete(backups, True)
        CheckBackup()
        Dim zips() As String = Directory.GetFiles(backups, "*.zip")
        Assert.Single(zips)
        Using zip As ZipFile = ZipFile.Read(zips(0))
            Assert.Equal(New FileInfo(Path.Combine(dir, sClientDB)).Length, zip(sClientDB).UncompressedSize)
        End Using
        CheckBackup()
        Assert.Single(Directory.GetFiles(backups, "*.zip"))
        ' Removed again so that a later run also starts without it.
        Directory.Delete(backups, True)
    End Sub

    <Fact>
    Public Sub RestoreHelperPutsTheBackupsDatabaseBackInTheDatabaseFolder()
        AddCheque()
        Dim zipPath As String = Path.Combine(dir, "b.zip")
        Using zip As New ZipFile
            ' An empty directory path in the archive puts the file at the zip's root under its own
            ' name, which is where the restore looks for sClientDB.
            zip.AddFile(Path.Combine(dir, sClientDB), "")
            zip.Save(zipPath)
        End Using
        AddCheque()
        ' Two cheques now exist, but the zip holds the database with only one.
        Assert.Equal(2, ChequeCount())
        ' torteTix_Restore's form, given what frmMain_FormClosing passes to it.
        Dim asm = Reflection.Assembly.LoadFrom(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "torteTix_Restore.exe"))
        Dim frm As Form = Activator.CreateInstance(asm.GetType("torteTix_Restore.FrmDownload"))
        ' NonPublic is included so that the form's private fields and its click handler can be
        ' reached.
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public
        frm.GetType().GetField("Downuri", flags).SetValue(frm, zipPath)
        frm.GetType().GetField("sClientDB", flags).SetValue(frm, sClientDB)
        frm.GetType().GetField("sDBPath", flags).SetValue(frm, dir)
        ' Calls the handler directly instead of showing the form. bUpdateStatus True, together
        ' with the cheque count dropping back to 1, shows the database file was replaced.
        frm.GetType().GetMethod("btnDownload_Click", flags).Invoke(frm, {Nothing, EventArgs.Empty})
        Assert.True(frm.GetType().GetField("bUpdateStatus", flags).GetValue(frm))
        frm.Dispose()
        Assert.Equal(1, ChequeCount())
    End Sub

    <Fact>
    Public Sub RestoreRefusesAMissingZip()
        Using frm As New frmRestore
            frm.Show()
            frm.txtPath.Text = Path.Combine(dir, "none.zip")
            frm.btnOk.PerformClick()
        End Using
        ' A path to a zip that does not exist must leave bRestore False.
        Assert.False(bRestore)
    End Sub

    <Fact>
    Public Sub CompanyLogoFormSavesNameAndLogo()
        Dim logo As String = Path.Combine(dir, "logo.png")
        ' Writes a real 40×20 PNG so that the form gets an image file it can load. The saved
        ' logoPath must equal the path as typed.
        Using bmp As New Drawing.Bitmap(40, 20)
            bmp.Save(logo, Drawing.Imaging.ImageFormat.Png)
        End Using
        Using frm As New frmCompanyLogo
            frm.Show()
            frm.txtLogoPath.Text = logo
            frm.txtCompanyName.Text = "شركة النور"
            frm.btnSave.PerformClick()
        End Using
        Dim dt As DataTable = objMain.GetCompanyLogo()
        Assert.Equal(logo, dt.Rows(0)("logoPath"))
        Assert.Equal("شركة النور", dt.Rows(0)("CompanyName"))
    End Sub

    <Fact>
    Public Sub DatabaseFolderAcceptsOnlyAFolderHoldingTheDatabase()
        Dim other As String = FreshDatabase()
        objMain.InsertUser("moved", "m", 0)
        Using frm As New frmDBPath
            frm.Show()
            ' A folder with no database in it is refused: GetDataBasePath still returns dir.
            frm.txtManualPath.Text = Path.Combine(other, "empty")
            frm.Button1.PerformClick()
            Assert.Equal(dir, GetDataBasePath())
            frm.txtManualPath.Text = other
            frm.Button1.PerformClick()
        End Using
        ' other already holds a database, so it is accepted.
        Assert.Equal(other, GetDataBasePath())
        Assert.Equal(1, objMain.GetUserByName("moved").Rows.Count)
        ' objMultiDB must see exactly one user, the same one objMain finds, so both connections
        ' follow the new folder.
        Assert.Equal(1, objMultiDB.GetDataTable("select count(*) from users").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub FrmLoginStartsInTheLanguageAndCountryLastChosen()
        ' The form must read its starting language and country from the registry: Language 1 gives
        ' iLangIndex 1 and en-GB, and CountryID 2 gives CountryValue 2.
        Registry.SetValue(KeyName, "Language", 1)
        Registry.SetValue(KeyName, "CountryID", 2)
        Using frm As New FrmLogin
            frm.Show()
            Assert.Equal(1, iLangIndex)
            Assert.Equal("en-GB", language)
            Assert.Equal(2, CountryValue)
        End Using
        ' Restores Arabic in the registry and in the globals so that later tests start as before.
        Registry.SetValue(KeyName, "Language", 0)
        language = "ar-JO" : iLangIndex = 0
    End Sub
End Class
