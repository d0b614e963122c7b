' Packs the program's database files into a zip archive at a path the user chooses. On load the
' form drops its second tab and fills in a default path under FilePath\Backups named by today's
' date, adding a numeric suffix if that file exists; the browse button can replace this path. On
' OK the path is checked, its folder is created, the extension is forced to .zip and a free (n)
' suffix is chosen. Depending on bMultiDb, it then zips either every .db file except Config.db or
' only TortetixMain.db. Each handler sends exceptions to WriteToLog with a timestamp and stack
' trace.
Imports System.IO
Imports Ionic.Zip

Public Class frmBackup
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            ' Index 0 is the manual tab, and it is the only tab left after Load removes index 1.
            If TabControl1.SelectedIndex = 0 Then
                'MANUAL
                If String.IsNullOrEmpty(txtManualPath.Text.Trim) Then
                    ' A blank path shows a message, moves focus to the browse button and returns;
                    ' the Finally block still runs on this Exit Sub.
                    Using frmMsgBox As New frmMessage
                        frmMsgBox.cBackColor = Color.Transparent
                        frmMsgBox.Iinterval = 200
                        frmMsgBox.lblMessage.Text = "يجب تحديد مسار تخزين البيانات"
                        frmMsgBox.ShowDialog()
                    End Using
                    btnManualBrowse.Select()
                    Exit Sub
                End If
                ' Disabled so a second click cannot start another save while zipping; Finally
                ' turns it back on after success, failure or an early return.
                btnOk.Enabled = False
                Dim filedir As String = Path.GetDirectoryName(txtManualPath.Text)
                If Not Directory.Exists(filedir) Then
                    Directory.CreateDirectory(filedir)
                End If
                ' The leading backslash lets filedir & filename form a full path by plain
                ' concatenation, a pattern repeated throughout this method.
                Dim filename As String = "\" & Path.GetFileName(txtManualPath.Text)
                ' Any other extension is replaced, so a chosen "data.bak" becomes "\data.zip", and
                ' a name with no extension gets ".zip" appended.
                If Not Path.GetExtension(filename).ToLower = ".zip" Then
                    filename = "\" & Path.GetFileNameWithoutExtension(filename) & ".zip"
                End If
                If File.Exists(filedir & filename) Then
                    Dim d As New DirectoryInfo(filedir)
                    Dim Files() As FileInfo
                    ' The "name*" pattern counts every file starting with the base name, not only
                    ' zips, so the starting n can be higher than needed; the loop below only moves
                    ' it upward.
                    Files = d.GetFiles(Path.GetFileNameWithoutExtension(filename) & "*")
                    ' The suffix starts one above the number of files whose names start with the
                    ' base name, and goes up past any backup of that name already there. With B.zip
                    ' and B(1).zip present, the count is 2 and the new name is B(3).zip.
                    Dim n As Integer = Files.Length + 1
                    Do While File.Exists(filedir & "\" & Path.GetFileNameWithoutExtension(filename) & "(" & CStr(n) & ").zip")
                        n += 1
                    Loop
                    filename = "\" & Path.GetFileNameWithoutExtension(filename) & "(" & CStr(n) & ")" & ".zip"
                End If
                ' The databases live in GetDataBasePath(), which is the program folder unless
                ' frmDBPath or maindbpath.txt chose another.
                If bMultiDb Then
                    Dim di As New IO.DirectoryInfo(GetDataBasePath())
                    Dim zip As New ZipFile(My.Application.Info.DirectoryPath)
                    ' Each .db file in the database folder goes to the archive root, because the
                    ' empty second argument of AddFile sets no folder inside the zip; Config.db is
                    ' skipped.
                    For Each item As FileInfo In di.GetFiles("*.db")
                        If item.Name = "Config.db" Then
                            Continue For
                        End If
                        zip.AddFile(GetDataBasePath() & "\" & item.Name, "")
                    Next
                    zip.Save(filedir & filename)
                Else
                    Dim zip As New ZipFile
                    ' Without bMultiDb, only TortetixMain.db is archived.
                    zip.AddFile(GetDataBasePath() & "\TortetixMain.db", "")
                    zip.Save(filedir & filename)
                End If
                Using frmMsgBox1 As New frmMessage
                    frmMsgBox1.cBackColor = Color.Transparent
                    frmMsgBox1.Iinterval = 200
                    frmMsgBox1.lblMessage.Text = "تم تخزين البيانات"
                    frmMsgBox1.ShowDialog()
                End Using
                ' Setting DialogResult closes a modally shown form and reports success to its
                ' caller.
                DialogResult = Windows.Forms.DialogResult.OK
            Else
                'AUTO
            End If

        Catch ex As Exception
            ' Failures are logged after the failure notice.
            WriteToLog(System.DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        Finally
            btnOk.Enabled = True
        End Try
    End Sub


    Private Sub frmExePath_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Removing tab 1 leaves only the manual tab visible.
            TabControl1.TabPages.RemoveAt(1)
            Dim Ext As String = ".zip"
            ' The default name is today's date in yyyyMMdd form plus .zip, inside a Backups folder
            ' under FilePath.
            txtManualPath.Text = FilePath & "\Backups\" & Now.ToString("yyyyMMdd") & Ext
            Dim filename As String = "\" & Path.GetFileName(txtManualPath.Text)
            Dim filedir As String = Path.GetDirectoryName(txtManualPath.Text)
            ' If that name is taken, the suffix is the count of files starting with the base name
            ' plus one: with only X.zip present, the count is 1 and the path becomes X(2).zip.
            If File.Exists(filedir & filename) Then
                Dim d As New DirectoryInfo(filedir)
                Dim Files() As FileInfo
                Dim index As Integer = filename.IndexOf("(")
                If index > 0 Then
                    ' Everything from "(" onward is cut off, so a name such as X(2) is counted
                    ' under the base X.
                    Dim fileNamePure As String = filename.Remove(index, filename.Length - index)
                    Files = d.GetFiles(Path.GetFileNameWithoutExtension(fileNamePure) & "*")
                    filename = fileNamePure & "(" & Files.Length + 1 & ")" & Ext
                Else
                    Files = d.GetFiles(Path.GetFileNameWithoutExtension(filename) & "*")
                    filename = "\" & Path.GetFileNameWithoutExtension(filename) & "(" & Files.Length + 1 & ")" & Ext
                End If
                txtManualPath.Text = filedir & filename
            End If

        Catch ex As Exception
            WriteToLog(System.DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnAutoBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoBrowse.Click
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The chosen folder only fills txtAutoPath; nothing in this handler saves it.
            txtAutoPath.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btnManualBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnManualBrowse.Click
        Try
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.DefaultExt = "zip"
            SaveFileDialog1.Filter = "Zip files (*.zip)|*.zip"
            ' GetDirectoryName throws on a path it cannot parse, and the Catch then opens the same
            ' dialog from a fallback folder.
            SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(txtManualPath.Text)
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtManualPath.Text = SaveFileDialog1.FileName
            End If
        Catch ex As Exception
            SaveFileDialog1.AddExtension = True
            SaveFileDialog1.DefaultExt = "zip"
            SaveFileDialog1.Filter = "Zip files (*.zip)|*.zip"
            ' GetDirectoryName drops the last segment, so the dialog starts in FilePath itself
            ' rather than in Backups.
            SaveFileDialog1.InitialDirectory = Path.GetDirectoryName(FilePath & "\Backups")
            If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtManualPath.Text = SaveFileDialog1.FileName
            End If
        End Try
    End Sub

End Class
