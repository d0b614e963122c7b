''' <summary>
''' Changes the logged-in user's own password (TSMIChangePassword, shown to users who are not
''' administrators).
''' </summary>
Public Class FrmChangePass
    Public Sub New()
        ' The culture is set before InitializeComponent so ApplyResources loads the chosen language.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            ' One message form serves every outcome below and is disposed at End Using, so each
            ' early Exit Sub leaves no open form behind.
            Using frmMsgBox As New frmMessage
                frmMsgBox.cBackColor = Color.Transparent
                frmMsgBox.Iinterval = 300
                ' The current password is verified first; a query that returns no rows counts as a
                ' wrong password, and nothing is changed.
                If objMain.CheckUserPassword(sUserID, txtOldPass.Text).Rows.Count = 0 Then
                    frmMsgBox.lblMessage.Text = "كلمة المرور الحالية غير صحيحة"
                    frmMsgBox.ShowDialog()
                    txtOldPass.Select()
                    Exit Sub
                End If
                If txtNewPass.Text <> txtConfirmPass.Text Then
                    frmMsgBox.lblMessage.Text = "كلمة المرور الجديدة وتأكيدها غير متطابقين"
                    frmMsgBox.ShowDialog()
                    txtConfirmPass.Select()
                    Exit Sub
                End If
                ' This runs only after both checks pass.
                objMain.ChangeUserPassword(sUserID, txtNewPass.Text)
                frmMsgBox.lblMessage.Text = "تمت العملية بنجاح "
                frmMsgBox.ShowDialog()
            End Using
            ' Setting OK closes the modal form for the caller. Exit Sub or an exception skips this
            ' line, so the form stays open for another try.
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            ' Failures are only logged, with no message to the user.
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
End Class
