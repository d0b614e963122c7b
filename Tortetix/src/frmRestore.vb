Imports System.IO
''' <summary>
''' Picks a backup zip for the restore: sets sRestorePath and bRestore and closes the program;
''' frmMain_FormClosing then starts the restore program, which relaunches Tortetix when done.
''' </summary>
Public Class frmRestore
    Public Sub New()
        ' The culture is set before InitializeComponent so ApplyResources loads the chosen language.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            OpenFileDialog1.Filter = "Zip files (*.zip)|*.zip"
            OpenFileDialog1.InitialDirectory = FilePath & "\Backups"
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtPath.Text = OpenFileDialog1.FileName
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            If Not File.Exists(txtPath.Text.Trim) Then
                Using frmMsgBox As New frmMessage
                    frmMsgBox.cBackColor = Color.Transparent
                    frmMsgBox.Iinterval = 200
                    frmMsgBox.lblMessage.Text = "يجب تحديد ملف النسخة الاحتياطية"
                    frmMsgBox.ShowDialog()
                End Using
                btnBrowse.Select()
                Exit Sub
            End If
            sRestorePath = txtPath.Text.Trim
            bRestore = True
            frmM.ExitApplication()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
End Class
