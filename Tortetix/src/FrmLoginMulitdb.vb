''' <summary>
''' The user login. frmMain shows it at start and after a database switch whenever the users table
''' of the current database has rows. OK means sUserID and iLevel are set.
''' </summary>
Public Class FrmLoginMulitdb
    Public Sub New()
        ' The culture is set before InitializeComponent so ApplyResources loads the chosen language.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub FrmLoginMulitdb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' After a restore FrmLogin keeps the user passed on the command line in sUserID.
        txtUserName.Text = sUserID
        If txtUserName.Text <> "" Then txtPassword.Select()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            Dim dt As DataTable = objMain.CheckUserPassword(txtUserName.Text.Trim, txtPassword.Text)
            If dt.Rows.Count = 0 Then
                Using frmMsgBox As New frmMessage
                    frmMsgBox.cBackColor = Color.Transparent
                    frmMsgBox.Iinterval = 300
                    frmMsgBox.lblMessage.Text = "اسم المستخدم او كلمة المرور غير صحيحة"
                    frmMsgBox.ShowDialog()
                End Using
                txtPassword.Text = ""
                txtPassword.Select()
                Exit Sub
            End If
            sUserID = dt.Rows(0)("username")
            iLevel = dt.Rows(0)("level")
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
End Class
