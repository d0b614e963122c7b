Imports System.DateTime
''' <summary>
''' Login screen that picks a language and country, stores both in the current user's registry, sets
''' shared globals and opens frmMain.
''' </summary>
Public Class FrmLogin
    Inherits System.Windows.Forms.Form
    Private con() As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Country rows shared by FrmLogin_Load, which fills it, and FillDll, which binds it; row 0 is
    ''' a placeholder whose id is -1.
    ''' </summary>
    Dim dtCountry As New DataTable

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try

            ' The -1 placeholder row is still selected, so no real country was chosen; the prompt
            ' is in Arabic for language index 0 and in English otherwise.
            If cmbCountry.SelectedValue = -1 Then
                Dim strMsg As String = "الرجاء اختيار الدولة"
                If cmbLanguage.SelectedIndex <> 0 Then strMsg = "Please select the country"
                MsgBox(strMsg)
                cmbCountry.Select()
                Exit Sub
            End If

            ' Both choices are saved so the next FrmLogin_Load can preselect them.
            My.Computer.Registry.SetValue( _
          "HKEY_CURRENT_USER\Software\CyroVia\Tortetix", "CountryID", cmbCountry.SelectedValue)

            My.Computer.Registry.SetValue( _
          "HKEY_CURRENT_USER\Software\CyroVia\Tortetix", "Language", cmbLanguage.SelectedIndex)

            CountryValue = cmbCountry.SelectedValue
            ' Strips the label prefix, so a label reading "Ver 2.1" gives sVersion "2.1".
            sVersion = lblVersion.Text.Replace("Ver ", "")

            ' frmMain is shown before this form closes.
            frmM = New frmMain
            frmM.Show()
            
            Me.Close()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbCrLf & vbCrLf & ex.Message + ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    Private Sub FrmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' If no version comes back, lblVersion keeps its designer text.
            Dim versionDW As String = objTools.GetSystemVersion()
            If Not String.IsNullOrEmpty(versionDW) Then
                lblVersion.Text = "Ver " + versionDW
            End If
            
            objMain.CheckDBSchema()

            FilePath = My.Application.Info.DirectoryPath
            bDateValidUntil = CheckValidLicence()
            ' The demo label stays visible unless the licence check passed and no demo is active.
            If bDateValidUntil And Not bActiveDemo Then
                lblDemaoVersion.Visible = False
            End If

            dtCountry = objTools.GetCountry()
            Dim dr As DataRow
            ' A row with id -1 goes in at index 0, so it shows first and btnOk_Click can reject
            ' it.
            dr = dtCountry.NewRow
            dr.Item("id") = -1
            dtCountry.Rows.InsertAt(dr, 0)

            ' Setting the index fires cmbLanguage_SelectedIndexChanged, so FillDll binds the
            ' country list before any saved values are read.
            cmbLanguage.SelectedIndex = 0

            Try
                ' Saved values are read only when the key exists; a missing or non-numeric value
                ' leaves CountryValue and iLangIndex as they were.
                If My.Computer.Registry.CurrentUser.OpenSubKey("Software\CyroVia\Tortetix") IsNot Nothing Then
                    Dim CID As Object = My.Computer.Registry.GetValue( _
                       "HKEY_CURRENT_USER\Software\CyroVia\Tortetix", "CountryID", "")
                    If (IsNumeric(CID)) Then CountryValue = CID

                    Dim iLang As Object = My.Computer.Registry.GetValue( _
                       "HKEY_CURRENT_USER\Software\CyroVia\Tortetix", "Language", "")
                    If (IsNumeric(iLang)) Then iLangIndex = iLang
                Else
                    Dim rsKey As Microsoft.Win32.RegistryKey
                    ' On first run the key is created and the defaults are kept.
                    rsKey = My.Computer.Registry.CurrentUser.CreateSubKey("Software\CyroVia\Tortetix")
                End If
            Finally
                My.Computer.Registry.CurrentUser.Close()
            End Try

            ' The language is set before the country because FillDll rebinds the list and then
            ' selects CountryValue.
            cmbLanguage.SelectedIndex = iLangIndex
            cmbCountry.SelectedValue = CountryValue

            ' A valid user name on the command line skips this form and opens frmMain straight
            ' away.
            If CheckFromBackupOrRestore() Then
                frmM = New frmMain
                frmM.Show()
                Me.Close()
            End If

        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbCrLf & vbCrLf & ex.Message + ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    ''' <summary>
    ''' Returns True only when the first real argument (args(1), since args(0) is the program path)
    ''' names a user found by GetUserByName, and it then stores that name in sUserID; no argument,
    ''' an unknown user or an exception gives False.
    ''' </summary>
    Private Function CheckFromBackupOrRestore() As Boolean

        CheckFromBackupOrRestore = False
        Try
            Dim args As String() = System.Environment.GetCommandLineArgs
            If args.Length > 1 Then
                FilePath = My.Application.Info.DirectoryPath
                Dim dt As New DataTable
                dt = objMain.GetUserByName(args(1).Trim)
                If dt.Rows.Count = 0 Then
                    CheckFromBackupOrRestore = False
                    Exit Function
                Else
                    sUserID = args(1).Trim
                    CheckFromBackupOrRestore = True
                    Exit Function
                End If
            Else
                CheckFromBackupOrRestore = False
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString + vbCrLf & vbCrLf & ex.Message + ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
            Exit Function
        End Try

    End Function

    Private Sub FillDll()
        Try

            cmbCountry.ValueMember = "id"
            ' Index 0 selects Arabic names and ar-JO, index 1 selects English and en-GB, and any
            ' other index selects French and fr-FR.
            If cmbLanguage.SelectedIndex = 0 Then
                cmbCountry.DisplayMember = "ar_name"
                language = "ar-JO"
            ElseIf cmbLanguage.SelectedIndex = 1 Then
                cmbCountry.DisplayMember = "en_name"
                language = "en-GB"
            Else
                cmbCountry.DisplayMember = "fr_name"
                language = "fr-FR"
            End If

            cmbCountry.DataSource = dtCountry
            ' Rebinding resets the selection, so the stored country is applied again; exceptions
            ' here are ignored.
            cmbCountry.SelectedValue = CountryValue
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLanguage.SelectedIndexChanged
        FillDll()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' The path dialog opens modally and is disposed when it closes.
        Using frm As New frmDBPath
            frm.ShowDialog()
        End Using
    End Sub

End Class
