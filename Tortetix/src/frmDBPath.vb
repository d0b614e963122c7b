' Lets the user choose the folder that holds TortetixMain.db and stores it as ServerDir under the
' current user's Tortetix registry key, then rebuilds objMain and objMultiDB so they start from
' the new setting. On load the text box is filled from the stored ServerDir. The browse button
' only fills the text box; the save button validates the path and writes it.
Imports System.IO
Public Class frmDBPath

    Private Sub btnManualBrowse_Click(sender As Object, e As EventArgs) Handles btnManualBrowse.Click
        Try
            ' A cancelled dialog leaves the text box unchanged, and any exception here is
            ' swallowed.
            If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtManualPath.Text = FolderBrowserDialog1.SelectedPath
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' An empty path clears ServerDir instead of being refused. A non-empty path is saved only when
    ''' TortetixMain.db sits directly inside that folder. In both cases the registry is written
    ''' before objMain is rebuilt.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            If (String.IsNullOrEmpty(txtManualPath.Text.Trim())) Then
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroVia\Tortetix", "ServerDir", "")
                objMain = New clsTortetix()
                objMultiDB = New clsMultiDB()
                Me.Close()
            Else
                ' The check uses the same trimmed text that is written to the registry on success.
                If (File.Exists(txtManualPath.Text.Trim() & "\TortetixMain.db")) Then
                    My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\CyroVia\Tortetix", "ServerDir", txtManualPath.Text.Trim())
                    objMain = New clsTortetix()
                    objMultiDB = New clsMultiDB()
                    Me.Close()
                Else
                    ' A failed check keeps the form open and puts focus back in the text box so
                    ' the path can be corrected.
                    MsgBox("يجب التحقق من المسار")
                    txtManualPath.Select()
                End If
            End If

        Catch ex As Exception
            ' Errors are logged with a timestamp, message and stack trace, and the form stays
            ' open.
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub frmDBPath_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim rk As Microsoft.Win32.RegistryKey = Nothing
        Try


            rk = My.Computer.Registry.CurrentUser.OpenSubKey("Software\CyroVia\Tortetix")
            ' Without the key the box keeps its designer text; with the key but no ServerDir
            ' value, GetValue returns the empty default.
            If rk IsNot Nothing Then
                Dim serverDir As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\CyroVia\Tortetix", "ServerDir", "")
                txtManualPath.Text = serverDir
            End If

        Finally
            ' Finally closes the key even if GetValue throws; with no Catch, the exception still
            ' leaves the Load handler.
            If rk IsNot Nothing Then rk.Close()
        End Try

    End Sub

End Class
