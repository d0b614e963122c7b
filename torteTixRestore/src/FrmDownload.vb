Imports Ionic.Zip
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Net
Imports System.IO

Public Class FrmDownload
    Public Downuri As String
    Dim userid, sClientDB, str, sUserId, sPass As String
    ' The folder of the database; Tortetix passes it as the fourth field.
    Dim sDBPath As String = My.Application.Info.DirectoryPath

    Dim arguments() As String
    Public Sub New()
        InitializeComponent()

    End Sub
    Private Sub FrmDownload_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim args() As String = Environment.GetCommandLineArgs()

        ' The last argument must be "archivePath,userId,dbName[,dbFolder]"; any earlier arguments are
        ' appended to the path first. Fewer than three comma fields throws here.
        If args.Length > 1 Then
            For i As Integer = 1 To Environment.GetCommandLineArgs.Length - 1

                If i = Environment.GetCommandLineArgs.Length - 1 Then
                    Downuri += args(i).Split(","c)(0)
                    userid = args(i).Split(","c)(1)
                    sClientDB = args(i).Split(","c)(2)
                    If args(i).Split(","c).Length > 3 Then sDBPath = args(i).Split(","c)(3)
                Else
                    Downuri += args(i) & " "
                End If


            Next
        Else

            ' Closing here leaves bUpdateStatus False, so the main program is not reopened.
            Close()
        End If
        Button1.Enabled = False
    End Sub

    Public Shared Function CheckForInternetConnection() As Boolean
        Try
            Using client = New WebClient()
                Using stream = client.OpenRead("http://www.google.com")
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function

    Dim bUpdateStatus As Boolean = False
    Private Sub btnDownload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownload.Click
        ' Reset so that a failed retry does not reopen the main program on close.
        bUpdateStatus = False
        Try
            Try
                ' A missing or locked temp file is ignored.
                IO.File.Delete(sDBPath & "\" & sClientDB & ".tmp")
            Catch ex As Exception
            End Try
            Using Zip1 As ZipFile = ZipFile.Read(Downuri)

            ' Only an entry named exactly sClientDB is extracted, overwriting the current database
            ' in its folder.
            Zip1.ExtractSelectedEntries(sClientDB, "", sDBPath, ExtractExistingFileAction.OverwriteSilently)

            If Zip1.ContainsEntry(sClientDB) = False Then
                MsgBox("الملف المختار لا يحتوي قاعدة البيانات الفعالة يرجى التحقق")
                Return
            End If
            End Using
            pbStatus.Value = 100
            Label4.Visible = True
            Button1.Enabled = True
            ' FormClosing reopens the main program only when this is True.
            bUpdateStatus = True
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Public Sub WriteToLog(ByVal Err As String)
        ' The user sees a generic failure message; the details go only to ErrorLog.txt.
        MessageBox.Show("لم تتم العملية بنجاح", "تنبيه", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or _
        MessageBoxOptions.RtlReading)
        IO.File.AppendAllText(My.Application.Info.DirectoryPath & "\ErrorLog.txt", Err)
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub FrmDownload_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If bUpdateStatus = True Then
            ' The user id is passed on as the main program's only argument.
            System.Diagnostics.Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "Tortetix.exe"), userid)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        System.Diagnostics.Process.Start("D:\Systems\Cyvoro Soft System\برنامج شيكات\cvc\Debug\Tortetix.exe")

    End Sub
End Class
