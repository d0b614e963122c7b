' Builds and starts the main window. The constructor sets the thread culture before the designer
' controls are created. Load then handles database choice, login, the status-strip labels, licence
' text and settings loading, and FormClosing hands off to an updater or restore program. State
' such as the user, licence counters and receivable settings lives in variables these methods read
' and overwrite, so the order of calls in Load matters: login runs before the user label is
' filled, and fillReceivableSettings reads the flag that showHideOldForm uses. RefreshLicMSG and
' RefreshLic build the same licence text, but only RefreshLicMSG shows modal notices and clears
' the schema notify flag.
Imports System.Threading
Imports System.Globalization
Imports System.IO
Imports System.Windows.Forms

Imports Microsoft.Office.Interop

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Public Sub New()

        ' Culture is set on the current thread before InitializeComponent, so localized designer
        ' resources load in the chosen language; a culture name that CultureInfo does not know
        ' makes this constructor throw, and the form is never built.
        Thread.CurrentThread.CurrentCulture = New CultureInfo(language)
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(language)
        ' This call is required by the designer.
        InitializeComponent()
    End Sub


    Dim waitForm As New WaitWndFun()

    ' Flag to close Application old version
    Dim bApplicationUpdate As Boolean = False

    ''' <summary>
    ''' Adds WS_EX_COMPOSITED (&amp;H2000000) to the window's extended style, so Windows paints the
    ''' form and all its child controls with double buffering, which cuts flicker when the many menu
    ''' and strip controls redraw.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = (cp.ExStyle Or &H2000000)
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Runs on every close of this form, including the deferred close after a cancelled login. An
    ''' update takes precedence: when bApplicationUpdate is set, the restore program is not started
    ''' even if bRestore is also True.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Start new version
        If bApplicationUpdate Then
            ' Process.Start returns once the updater is launched and does not wait for it, so this
            ' form finishes closing while the new program starts.
            Process.Start(My.Application.Info.DirectoryPath & "\Update\tortetix_web1\torteTix_web.exe")
        ElseIf bRestore Then
            ' The argument is the quoted restore path, a comma, the quoted user ID, a comma,
            ' sClientDB without quotes, a comma, then the quoted database folder. The restore
            ' program receives these four values in that order. Path.Combine gives a path that
            ' Mono also starts from the right folder.
            Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "torteTix_Restore.exe"), Chr(34) & sRestorePath & Chr(34) + "," + Chr(34) + sUserID + Chr(34) + "," + sClientDB + "," + Chr(34) + GetDataBasePath() + Chr(34))
        End If
    End Sub
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Every step below sits in one Try: the first exception skips all later steps, is written
        ' to the log by the Catch at the end, and the form still opens.
        Try

            If File.Exists(My.Application.Info.DirectoryPath & "\123.jpg") Then

                Dim bild As System.Drawing.Image = Nothing
                Dim bildhover As System.Drawing.Image = Nothing
                ' Image.FromFile keeps 123.jpg open for as long as the image lives, so the file
                ' cannot be replaced while the form shows it.
                bild = System.Drawing.Image.FromFile(My.Application.Info.DirectoryPath & "\123.jpg", True)

                ToolStripContainer1.ContentPanel.BackgroundImage = bild
            End If
            ' Runs after the file check, so for CountryValue 17 the built-in resource replaces any
            ' 123.jpg background.
            If CountryValue = 17 Then
                ToolStripContainer1.ContentPanel.BackgroundImage = My.Resources.background_gepoti
            End If

            ' The database name label is filled but hidden here; only the multi-database branch
            ' below makes it visible.
            lblDBSelect.Visible = False
            lblDBSelect.Text = sCurrentDBName

            ' In multi-database mode the database picker runs first and its dialog result is not
            ' checked; login is asked only when CheckUsersEmpty returns False.
            If bMultiDb Then
                Using frmMultiData As New frmMultiData
                    frmMultiData.ShowDialog()
                End Using
                If objMain.CheckUsersEmpty = False Then
                    Using frm As New FrmLoginMulitdb
                        If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                            ' A cancelled login closes the program; nothing below runs. The close waits
                            ' until Load is over, as a form closed inside its own Load fails under Mono.
                            BeginInvoke(New MethodInvoker(AddressOf Close))
                            Return
                        End If
                    End Using
                End If
                ' sCurrentDBName is read again after both dialogs, so the label shows its value as
                ' it stands once they close, not the value set above.
                lblDBSelect.Visible = True
                lblDBSelect.Text = sCurrentDBName

            Else
                ' Single-database path: the same login rule, with no database picker and the name
                ' label left hidden.
                If objMain.CheckUsersEmpty = False Then
                    Using frm As New FrmLoginMulitdb
                        If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                            BeginInvoke(New MethodInvoker(AddressOf Close))
                            Return
                        End If
                    End Using
                End If
            End If


            'fill logo and company name in status strip

            Dim dtLogo As New DataTable
            ' Only the first row of the returned table is used; an empty table hides both the logo
            ' and the company name.
            dtLogo = objMain.GetCompanyLogo

            If (dtLogo.Rows.Count = 0) Then
                lblLOGO.Visible = False
                lblComName.Visible = False
            Else
                lblLOGO.Visible = True
                ' CStr of a DBNull logoPath or CompanyName throws, which the Catch logs, skipping
                ' everything after it in Load, including the settings loads.
                If Not String.IsNullOrEmpty(CStr(dtLogo.Rows(0).Item("logoPath"))) Then
                    ' If the path is set but the file is gone, the label stays visible with no new
                    ' image assigned.
                    If File.Exists(CStr(dtLogo.Rows(0).Item("logoPath"))) Then

                        Dim bild As System.Drawing.Image = Nothing
                        Dim bildhover As System.Drawing.Image = Nothing
                        bild = System.Drawing.Image.FromFile(CStr(dtLogo.Rows(0).Item("logoPath")), True)

                        lblLOGO.BackgroundImage = bild
                    End If

                Else
                    lblLOGO.BackgroundImage = Nothing
                    lblLOGO.Visible = False
                End If


                If Not String.IsNullOrEmpty(CStr(dtLogo.Rows(0).Item("CompanyName"))) Then
                    lblComName.Visible = True
                    lblComName.Text = CStr(dtLogo.Rows(0).Item("CompanyName"))
                Else
                    lblComName.Visible = False
                End If

            End If

            If String.IsNullOrEmpty(sUserID) Then
                lblUserName.Visible = False
            Else
                lblUserName.Visible = True
                ' The text is 25 spaces, the lblUserName resource text, 5 spaces, then sUserID.
                lblUserName.Text = Space(25) & ResCheque.GetString("lblUserName") & Space(5) & sUserID
            End If

            ' These run in this order after login; RefreshLicMSG can open modal notices before the
            ' settings below are read, and any exception it passes up skips CheckBackup and both
            ' settings loads.
            fillChequeWaitNo()
            RefreshLicMSG()

            CheckBackup()

            fillPaymentSettings()
            fillReceivableSettings()

            '--- GET CURRENCY 
            dtCurrency = objTools.GetcurrencyRec()

            ''''''''''''''''   USERS PASSWORD '''''''''''''''''''''''','
            If iLevel = 0 Then
                ' Level 0 sees the users-password items and not change-password; every other level
                ' sees the reverse.
                TSMIChangePassword.Visible = False
                TSMIChangePassword1.Visible = False
                TSMIUsersPass.Visible = True
                TSMIUsersPass1.Visible = True
            Else
                TSMIChangePassword.Visible = True
                TSMIChangePassword1.Visible = True
                TSMIUsersPass.Visible = False
                TSMIUsersPass1.Visible = False
            End If
        Catch ex As Exception
            ' Each log entry is the timestamp, a blank line, the message followed at once by the
            ' stack trace, then a dashed separator and a blank line.
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try

    End Sub

    Public Sub ExitApplication()
        ' Close all open forms
        For Each openForm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' OpenForms is copied with ToList first because each Close removes the form from
            ' Application.OpenForms, and changing that collection while enumerating it directly
            ' throws.
            openForm.Close()
        Next

        ' Allow pending events to process
        Application.DoEvents()

        ' Attempt to exit the application
        Try
            ' Forms whose closing was cancelled in the loop above are asked to close again by
            ' Application.Exit.
            Application.Exit()
        Catch ex As Exception
            MessageBox.Show("An error occurred during exit: " & ex.Message)
        End Try


    End Sub

    Public Sub RefreshLicMSG()
        Try
            Dim notificationForm As frmWelcome
            ' iDateValidUntil is treated as days left: zero or less shows the expired text and
            ' blocks on the frmWelcome dialog until it is closed.
            If iDateValidUntil <= 0 Then
                lblActivateDate.Text = ResCheque.GetString("ExpiredVersion")
                notificationForm = New frmWelcome()
                notificationForm.ShowDialog()
                notificationForm.Dispose()

            ElseIf iDateValidUntil = 1 Then
                If bActiveDemo Then
                    lblActivateDate.Text = ResCheque.GetString("TrialVersiononeday")
                Else
                    lblActivateDate.Text = ResCheque.GetString("VersionEffectiveoneday")
                End If
            Else
                Dim msg1 As String = ""
                Dim msg2 As String = ""
                ' For counts above 1 the text is msg1, a space, then a count phrase; a demo swaps
                ' in the trial wording for msg1.
                msg1 = ResCheque.GetString("VersionActivefor")
                If bActiveDemo Then
                    msg1 = ResCheque.GetString("TrialVersionfor")
                End If

                ' Example: 2 gives msg1 plus the TowDays text with no digit; 7 gives msg1, " 7 ",
                ' then the Days text; 11 or more gives the number followed by the Day text.
                If iDateValidUntil = 2 Then
                    msg2 = ResCheque.GetString("TowDays")

                    lblActivateDate.Text = msg1 + Space(1) + ResCheque.GetString("TowDays")
                ElseIf iDateValidUntil >= 3 AndAlso iDateValidUntil <= 10 Then


                    msg2 = ResCheque.GetString("Days")
                    lblActivateDate.Text = msg1 + Space(1) + CStr(iDateValidUntil) + Space(1) + msg2

                Else
                    msg2 = ResCheque.GetString("Day")
                    lblActivateDate.Text = msg1 + Space(1) + CStr(iDateValidUntil) + Space(1) + msg2
                End If
            End If

            ' This second stage runs only for non-demo licences with bDateValidUntil set, and can
            ' append to or replace the text built above.
            If bDateValidUntil AndAlso bActiveDemo = False Then
                If payState = False Then 'Unpaid Version
                    Dim delay As Integer
                    ' startDate is read as yyyyMMdd digits, taking year, month and day by
                    ' position; fewer than 8 characters is treated as an expired licence instead
                    ' of being parsed.
                    If startDate.ToString.Length < 8 Then
                        iDateValidUntil = 0
                        bDateValidUntil = False
                        lblActivateDate.Text = ResCheque.GetString("ExpiredVersion")
                    Else
                        ' DateDiff gives the start date minus today in days; today's short-date
                        ' string converts back to a Date in the current culture, dropping the
                        ' time. Example: a start 10 days ago gives delay -10 and -10 + 15 = 5 > 0,
                        ' so the unpaid note is added; 20 days ago gives -5 and the licence is
                        ' marked expired.
                        delay = DateDiff("d", GetDateTime.ToShortDateString, New Date(CInt(startDate.ToString.Substring(0, 4)), CInt(startDate.ToString.Substring(4, 2)), CInt(startDate.ToString.Substring(6, 2))))
                        If (delay + 15 > 0) Then
                            lblActivateDate.Text = lblActivateDate.Text & vbCrLf & ResCheque.GetString("unpaid")
                        Else
                            ' Clearing both variables here means later checks of iDateValidUntil
                            ' and bDateValidUntil treat the licence as expired.
                            iDateValidUntil = 0
                            bDateValidUntil = False
                            lblActivateDate.Text = ResCheque.GetString("ExpiredVersion")

                        End If
                    End If

                    ' The unpaid notice is shown in every unpaid case, whether expired or not.
                    Using notify2 = New frmWelcome2
                        notify2.ShowDialog()
                    End Using
                Else 'Version paid
                    Dim dtNotif As New DataTable
                    dtNotif = objMain.getSchema
                    ' Needs at least one schema row; the notice is shown once, then notify is
                    ' cleared in the database so later runs skip it.
                    If CInt(dtNotif.Rows(0)("notify")) = 1 Then
                        Using notify3 = New frmWelcome3
                            notify3.ShowDialog()
                        End Using
                        objMain.ExecuteCommand("update schema set notify=0")
                    End If
                    TSBActivateCode.Visible = False
                    ' The reactivate button appears when 30 or fewer days remain and stays hidden
                    ' otherwise.
                    If iDateValidUntil <= 30 Then
                        TSBActivateCode.Visible = True
                        TSBActivateCode.Text = ResCheque.GetString("Reactivate")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Exceptions go on to the caller; when called from frmMain_Load they end in its log
            ' entry.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Builds the same licence text as RefreshLicMSG but opens no dialogs and leaves the schema
    ''' notify flag alone.
    ''' </summary>
    Public Sub RefreshLic()
        Try
            If iDateValidUntil <= 0 Then
                lblActivateDate.Text = ResCheque.GetString("ExpiredVersion")

            ElseIf iDateValidUntil = 1 Then
                If bActiveDemo Then
                    lblActivateDate.Text = ResCheque.GetString("TrialVersiononeday")
                Else
                    lblActivateDate.Text = ResCheque.GetString("VersionEffectiveoneday")
                End If
            Else
                Dim msg1 As String = ""
                Dim msg2 As String = ""
                msg1 = ResCheque.GetString("VersionActivefor")
                If bActiveDemo Then
                    msg1 = ResCheque.GetString("TrialVersionfor")
                End If
                If iDateValidUntil = 2 Then
                    msg2 = ResCheque.GetString("TowDays")

                    lblActivateDate.Text = msg1 + Space(1) + ResCheque.GetString("TowDays")
                ElseIf iDateValidUntil >= 3 AndAlso iDateValidUntil <= 10 Then


                    msg2 = ResCheque.GetString("Days")
                    lblActivateDate.Text = msg1 + Space(1) + CStr(iDateValidUntil) + Space(1) + msg2

                Else
                    msg2 = ResCheque.GetString("Day")
                    lblActivateDate.Text = msg1 + Space(1) + CStr(iDateValidUntil) + Space(1) + msg2
                End If
            End If

            If bDateValidUntil AndAlso bActiveDemo = False Then
                If payState = False Then 'Unpaid Version
                    Dim delay As Integer
                    ' Unlike RefreshLicMSG there is no length check: a startDate shorter than 8
                    ' characters makes Substring throw, and the exception goes to the caller.
                    delay = DateDiff("d", GetDateTime.ToShortDateString, New Date(CInt(startDate.ToString.Substring(0, 4)), CInt(startDate.ToString.Substring(4, 2)), CInt(startDate.ToString.Substring(6, 2))))
                    If (delay + 15 > 0) Then
                        lblActivateDate.Text = lblActivateDate.Text & vbCrLf & ResCheque.GetString("unpaid")
                    Else
                        iDateValidUntil = 0
                        bDateValidUntil = False
                        lblActivateDate.Text = ResCheque.GetString("ExpiredVersion")

                    End If
                Else 'Version paid
                    TSBActivateCode.Visible = False
                    If iDateValidUntil <= 30 Then
                        TSBActivateCode.Visible = True
                        TSBActivateCode.Text = ResCheque.GetString("Reactivate")
                    End If
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Copies the first row of the receivable settings into variables. Each flag is True only when
    ''' its column is exactly 1 (0, 2 or -1 all give False), and text columns are copied as read.
    ''' With no rows every variable keeps its old value and showHideOldForm is not called, so the
    ''' old-form menu items keep their designer visibility.
    ''' </summary>
    Private Sub fillReceivableSettings()
        Try
            Dim dtReceivableSettings As New DataTable
            dtReceivableSettings = objMain.GetReceivableSettings

            If dtReceivableSettings.Rows.Count > 0 Then
                ' CInt on a DBNull column throws InvalidCastException, which stops the copy
                ' partway, leaving earlier variables updated and later ones not, and is passed to
                ' the caller.
                If CInt(dtReceivableSettings.Rows(0).Item("AlignDate")) = 1 Then
                    bAlignDateReceivable = True
                Else
                    bAlignDateReceivable = False
                End If
                If CInt(dtReceivableSettings.Rows(0).Item("AutoComp")) = 1 Then
                    bAutoCompReceivable = True
                Else
                    bAutoCompReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("DescPrint")) = 1 Then
                    bDescPrintReceivable = True
                Else
                    bDescPrintReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("ThousandComma")) = 1 Then
                    bThousandCommaReceivable = True
                Else
                    bThousandCommaReceivable = False
                End If
                If CInt(dtReceivableSettings.Rows(0).Item("ThousandcommaTable")) = 1 Then
                    bThousandcommaTableReceivable = True
                Else
                    bThousandcommaTableReceivable = False
                End If
                If CInt(dtReceivableSettings.Rows(0).Item("PrintRight")) = 1 Then
                    bPrintRightReceivable = True
                Else
                    bPrintRightReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("HideCurrency")) = 1 Then
                    bHideCurrencyReceivable = True
                Else
                    bHideCurrencyReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("HideCountry")) = 1 Then
                    bHideCountryReceivable = True
                Else
                    bHideCountryReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("HindiNumber")) = 1 Then
                    bHindiNumberReceivable = True
                Else
                    bHindiNumberReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("fieldmandatory")) = 1 Then
                    bfieldmandatoryReceivable = True
                Else
                    bfieldmandatoryReceivable = False
                End If


                ' These columns are copied with no DBNull check, unlike PrinterName and
                ' FontColorName below.
                sSymbolReceivable = dtReceivableSettings.Rows(0).Item("Symbol")
                sSignReceivable = dtReceivableSettings.Rows(0).Item("Sign")
                sSign2Receivable = dtReceivableSettings.Rows(0).Item("Sign2")
                sPlaceReceivable = dtReceivableSettings.Rows(0).Item("Place")
                sMaxNodigitsReceivable = dtReceivableSettings.Rows(0).Item("MaxNodigits")


                If CInt(dtReceivableSettings.Rows(0).Item("UpdateDateP")) = 1 Then
                    bUpdateDatePReceivable = True
                Else
                    bUpdateDatePReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("ShowDateIntermittently")) = 1 Then
                    bShowDateIntermittentlyReceivable = True
                Else
                    bShowDateIntermittentlyReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("MaaaTafqeet")) = 1 Then
                    bMaaaTafqeetReceivable = True
                Else
                    bMaaaTafqeetReceivable = False
                End If

                sFontNameReceivable = dtReceivableSettings.Rows(0).Item("FontName")

                If CInt(dtReceivableSettings.Rows(0).Item("FullCurrencyName")) = 1 Then
                    bFullCurrencyNameReceivable = True
                Else
                    bFullCurrencyNameReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("CurrencyParts")) = 1 Then
                    bCurrencyPartsReceivable = True
                Else
                    bCurrencyPartsReceivable = False
                End If
                If CInt(dtReceivableSettings.Rows(0).Item("PrintSpecial")) = 1 Then
                    bPrintSpecialReceivable = True
                Else
                    bPrintSpecialReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("ShowSignCheqTable")) = 1 Then
                    bShowSignCheqTableReceivable = True
                Else
                    bShowSignCheqTableReceivable = False
                End If


                If CInt(dtReceivableSettings.Rows(0).Item("ShowNameCostCenter")) = 1 Then
                    bShowNameCostCenterReceivable = True
                Else
                    bShowNameCostCenterReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("ShowCodeCostCenter")) = 1 Then
                    bShowCodeCostCenterReceivable = True
                Else
                    bShowCodeCostCenterReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("ShowIssuancedate")) = 1 Then
                    bShowIssuancedateReceivable = True
                Else
                    bShowIssuancedateReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("ShowExecutiondate")) = 1 Then
                    bShowExecutiondateReceivable = True
                Else
                    bShowExecutiondateReceivable = False
                End If

                DateSeparatorReceivable = dtReceivableSettings.Rows(0).Item("DateSeparator")

                If CInt(dtReceivableSettings.Rows(0).Item("DontEmptyChqCross")) = 1 Then
                    bDontEmptyChqCrossReceivable = True
                Else
                    bDontEmptyChqCrossReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("ReverseBeginPrint")) = 1 Then
                    bReverseBeginPrintReceivable = True
                Else
                    bReverseBeginPrintReceivable = False
                End If

                ' This flag drives showHideOldForm, which is called once all columns are read.
                If CInt(dtReceivableSettings.Rows(0).Item("OldFormReceipt")) = 1 Then
                    bOldFormReceipt = True
                Else
                    bOldFormReceipt = False
                End If
                If CInt(dtReceivableSettings.Rows(0).Item("ShowCurrency")) = 1 Then
                    bShowCurrencyReceivable = True
                Else
                    bShowCurrencyReceivable = False
                End If

                If CInt(dtReceivableSettings.Rows(0).Item("ShowBeneficiaryName")) = 1 Then
                    bShowBeneficiaryNameReceivable = True
                Else
                    bShowBeneficiaryNameReceivable = False
                End If
                ' A null PrinterName leaves the earlier printer name in place.
                If Not IsDBNull(dtReceivableSettings.Rows(0).Item("PrinterName")) Then
                    sPrinterNameReceivable = dtReceivableSettings.Rows(0).Item("PrinterName")
                End If

                If Not IsDBNull(dtReceivableSettings.Rows(0).Item("FontColorName")) Then
                    sFontNameColorReceivable = dtReceivableSettings.Rows(0).Item("FontColorName")
                    ' Strips the wrapper that Color.ToString produces: "Color [Red]" becomes "
                    ' [Red]", then " [Red", then " Red", and Trim gives "Red".
                    sFontNameColorReceivable = sFontNameColorReceivable.Replace("Color", "")
                    sFontNameColorReceivable = sFontNameColorReceivable.Replace("]", "")
                    sFontNameColorReceivable = sFontNameColorReceivable.replace("[", "").trim

                End If
                showHideOldForm()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Sets every listed receipt menu item and separator to the value of bOldFormReceipt;
    ''' fillReceivableSettings calls it after reading that flag.
    ''' </summary>
    Private Sub showHideOldForm()
        TSMIReceiptcheques1old.Visible = bOldFormReceipt
        TSMIReceiptTablechequesold1.Visible = bOldFormReceipt
        TSMIDepositChequesold1.Visible = bOldFormReceipt
        ToolStripSeparator3.Visible = bOldFormReceipt
        TSMIImportReceiptFromExcelold.Visible = bOldFormReceipt
        TSMIReceiptchequessettingsiold.Visible = bOldFormReceipt
        TSMIClearReceiptChequesold1.Visible = bOldFormReceipt
        ToolStripSeparator7.Visible = bOldFormReceipt
        ToolStripSeparator9.Visible = bOldFormReceipt
        TSMIReceiptchequesold.Visible = bOldFormReceipt
        TSMIReceiptTablechequesold.Visible = bOldFormReceipt
        DepositChequesToolStripMenuItemold.Visible = bOldFormReceipt
        ToolStripSeparator8.Visible = bOldFormReceipt
        TSMIImportReceiptFromExcelold1.Visible = bOldFormReceipt
        TSMIReceiptchequessettingsold1.Visible = bOldFormReceipt
        TSMIClearReceiptChequesold.Visible = bOldFormReceipt
        ToolStripMenuItem31old.Visible = bOldFormReceipt
        سنداتالقبضToolStripMenuItemold.Visible = bOldFormReceipt

    End Sub

End Class
