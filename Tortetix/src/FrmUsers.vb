''' <summary>
''' Administrator's list of users: add, edit and delete users with their level (0 administrator,
''' 1 user, 2 view only; the index of cmbLevel is the level). At least one administrator is kept.
''' </summary>
Public Class FrmUsers
    ' 0 while a new user is being entered, otherwise the id of the user shown in the fields.
    Dim iUserID As Integer = 0

    Public Sub New()
        ' The culture is set before InitializeComponent so ApplyResources loads the chosen language.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' FillUsers runs before Clear so that whatever row the refilled grid ends up selecting is
    ''' deselected again, and the form opens in new-user mode with iUserID 0. Any failure is written
    ''' to the log and the form stays open.
    ''' </summary>
    Private Sub FrmUsers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FillUsers()
            Clear()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub FillUsers()
        DGVUsers.Rows.Clear()
        For Each dr As DataRow In objMain.GetUsersData().Rows
            ' The third cell shows the text of cmbLevel's item at the stored level, so level 2
            ' shows the third item. A level outside the combo's items throws and ends the fill,
            ' and the caller logs the error.
            DGVUsers.Rows.Add(dr("id"), dr("username"), cmbLevel.Items(CInt(dr("level"))))
        Next
    End Sub

    Private Sub Clear()
        ' Resetting iUserID to 0 makes the next btnSave_Click insert rather than update, and makes
        ' btnDelete_Click return at once.
        iUserID = 0
        txtUserName.Text = ""
        txtPassword.Text = ""
        ' Index 1 is the level a new user gets by default.
        cmbLevel.SelectedIndex = 1
        ' If this raises SelectionChanged, the handler finds no selected row and leaves the
        ' emptied fields alone.
        DGVUsers.ClearSelection()
        txtUserName.Select()
    End Sub

    Private Sub DGVUsers_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGVUsers.SelectionChanged
        Try
            If DGVUsers.SelectedRows.Count = 0 Then Exit Sub
            ' The user is read again from the database by the id in colID, because the grid holds
            ' no password. The row's id, name, password and level then fill the fields, and
            ' setting iUserID switches the form to edit mode.
            Dim dt As DataTable = objMain.GetUserByID(DGVUsers.SelectedRows(0).Cells("colID").Value)
            If dt.Rows.Count = 0 Then Exit Sub
            iUserID = dt.Rows(0)("id")
            txtUserName.Text = dt.Rows(0)("username")
            txtPassword.Text = dt.Rows(0)("password")
            cmbLevel.SelectedIndex = dt.Rows(0)("level")
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Clear()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim sMsg As String = ""
            ' The name lookup runs first, and the checks stop at the first rule that fails. A
            ' found name counts as a duplicate only when it belongs to another user. Editing user
            ' 5 without renaming finds id 5 and passes, while a new user (iUserID 0) taking that
            ' name finds 5 <> 0 and is refused.
            Dim dtName As DataTable = objMain.GetUserByName(txtUserName.Text.Trim)
            If txtUserName.Text.Trim = "" Then
                sMsg = "يجب ادخال اسم المستخدم"
            ElseIf dtName.Rows.Count > 0 AndAlso CInt(dtName.Rows(0)("id")) <> iUserID Then
                sMsg = "اسم المستخدم موجود مسبقا"
            ElseIf cmbLevel.SelectedIndex <> 0 AndAlso objMain.GetUsersAdmin(iUserID).Rows.Count = 0 Then
                ' Without another administrator nobody could reach this form again.
                sMsg = "يجب ان يبقى مدير نظام واحد على الاقل"
            End If
            ' One message window shows either the validation message or the success message.
            ' Leaving through Exit Sub still disposes it at End Using, and nothing is written when
            ' a message was set.
            Using frmMsgBox As New frmMessage
                frmMsgBox.cBackColor = Color.Transparent
                frmMsgBox.Iinterval = 300
                If sMsg <> "" Then
                    frmMsgBox.lblMessage.Text = sMsg
                    frmMsgBox.ShowDialog()
                    Exit Sub
                End If
                ' The name is saved trimmed, as it was checked, while the password is saved as
                ' typed.
                If iUserID = 0 Then
                    objMain.InsertUser(txtUserName.Text.Trim, txtPassword.Text, cmbLevel.SelectedIndex)
                Else
                    objMain.UpdatetUser(txtUserName.Text.Trim, txtPassword.Text, cmbLevel.SelectedIndex, iUserID)
                End If
                frmMsgBox.lblMessage.Text = "تمت العملية بنجاح "
                frmMsgBox.ShowDialog()
            End Using
            ' Refilling and clearing after the dialog puts the saved change in the grid and
            ' returns the form to new-user mode.
            FillUsers()
            Clear()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            If iUserID = 0 Then Exit Sub
            ' The administrator rule is checked before the confirmation question, with the same
            ' message as in btnSave_Click, so a refused delete never reaches the question.
            If objMain.GetUsersAdmin(iUserID).Rows.Count = 0 Then
                Using frmMsgBox As New frmMessage
                    frmMsgBox.cBackColor = Color.Transparent
                    frmMsgBox.Iinterval = 300
                    frmMsgBox.lblMessage.Text = "يجب ان يبقى مدير نظام واحد على الاقل"
                    frmMsgBox.ShowDialog()
                End Using
                Exit Sub
            End If
            ' The question is shown right to left with Yes as the default button. Only Yes deletes
            ' the user, after which the grid is refilled and the form cleared.
            If MessageBox.Show("حذف المستخدم " & txtUserName.Text, "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = DialogResult.Yes Then
                objMain.DelUser(iUserID)
                FillUsers()
                Clear()
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
End Class
