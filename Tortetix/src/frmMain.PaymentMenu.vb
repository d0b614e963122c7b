Imports System.Globalization
Imports System.ComponentModel
Imports System.Text
Imports System.Security.AccessControl
Imports System.Linq
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Math
Imports GemBox
Imports GemBox.Spreadsheet
Imports System.Net
Imports System.Net.Mail
Imports System.Net.Mime

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the first row of the payment settings table into the shared print and display
    ''' globals. Each flag column is compared with 1: a 1 sets the flag True and any other number
    ''' sets it False. If the table is empty, every global keeps its current value. A DBNull in a
    ''' flag column makes CInt throw, and the Catch passes that error to the caller, so later
    ''' settings in the row stay unread.
    ''' </summary>
    Private Sub fillPaymentSettings()
        Try
            Dim dt As New DataTable
            dt = objMain.GetPaymentSettings()
            If dt.Rows.Count > 0 Then
                If CInt(dt.Rows(0).Item("AlignDate")) = 1 Then
                    bAlignDate = True
                Else
                    bAlignDate = False
                End If
                If CInt(dt.Rows(0).Item("AutoComp")) = 1 Then
                    bAutoComp = True
                Else
                    bAutoComp = False
                End If
                If CInt(dt.Rows(0).Item("DescPrint")) = 1 Then
                    bDescPrint = True
                Else
                    bDescPrint = False
                End If
                If CInt(dt.Rows(0).Item("ThousandComma")) = 1 Then
                    bThousandComma = True
                Else
                    bThousandComma = False
                End If
                If CInt(dt.Rows(0).Item("ThousandcommaTable")) = 1 Then
                    bThousandcommaTable = True
                Else
                    bThousandcommaTable = False
                End If
                If CInt(dt.Rows(0).Item("PrintRight")) = 1 Then
                    bPrintRight = True
                Else
                    bPrintRight = False
                End If
                If CInt(dt.Rows(0).Item("HideCurrency")) = 1 Then
                    bHideCurrency = True
                Else
                    bHideCurrency = False
                End If
                If CInt(dt.Rows(0).Item("HideCountry")) = 1 Then
                    bHideCountry = True
                Else
                    bHideCountry = False
                End If
                If CInt(dt.Rows(0).Item("HindiNumber")) = 1 Then
                    bHindiNumber = True
                Else
                    bHindiNumber = False
                End If
                If CInt(dt.Rows(0).Item("fieldmandatory")) = 1 Then
                    bfieldmandatory = True
                Else
                    bfieldmandatory = False
                End If


                sSymbol = dt.Rows(0).Item("Symbol")
                sSign = dt.Rows(0).Item("Sign")
                sSign2 = dt.Rows(0).Item("Sign2")
                sPlace = dt.Rows(0).Item("Place")
                sMaxNodigits = dt.Rows(0).Item("MaxNodigits")
                If CInt(dt.Rows(0).Item("UpdateDateP")) = 1 Then
                    bUpdateDateP = True
                Else
                    bUpdateDateP = False
                End If
                If CInt(dt.Rows(0).Item("ShowDateIntermittently")) = 1 Then
                    bShowDateIntermittently = True
                Else
                    bShowDateIntermittently = False
                End If
                If CInt(dt.Rows(0).Item("MaaaTafqeet")) = 1 Then
                    bMaaaTafqeet = True
                Else
                    bMaaaTafqeet = False
                End If
                sFontName = dt.Rows(0).Item("FontName")
                ' Symboltafqeet, PrinterName and FontColorName are the only columns checked for
                ' DBNull. When one of them is null, its global keeps its previous value.
                If Not IsDBNull(dt.Rows(0).Item("Symboltafqeet")) Then Symboltafqeet = dt.Rows(0).Item("Symboltafqeet")
                If CInt(dt.Rows(0).Item("FullCurrencyName")) = 1 Then
                    bFullCurrencyName = True
                Else
                    bFullCurrencyName = False
                End If
                If CInt(dt.Rows(0).Item("CurrencyParts")) = 1 Then
                    bCurrencyParts = True
                Else
                    bCurrencyParts = False
                End If
                If CInt(dt.Rows(0).Item("Hide_letter_s")) = 1 Then
                    bHide_letter_s = True
                Else
                    bHide_letter_s = False
                End If
                If CInt(dt.Rows(0).Item("PrintSpecial")) = 1 Then
                    bPrintSpecial = True
                Else
                    bPrintSpecial = False
                End If
                If CInt(dt.Rows(0).Item("ShowSignCheqTable")) = 1 Then
                    bShowSignCheqTable = True
                Else
                    bShowSignCheqTable = False
                End If
                If CInt(dt.Rows(0).Item("ShowNameCostCenter")) = 1 Then
                    bShowNameCostCenter = True
                Else
                    bShowNameCostCenter = False
                End If
                If CInt(dt.Rows(0).Item("ShowCodeCostCenter")) = 1 Then
                    bShowCodeCostCenter = True
                Else
                    bShowCodeCostCenter = False
                End If

                If CInt(dt.Rows(0).Item("ShowIssuancedate")) = 1 Then
                    bShowIssuancedate = True
                Else
                    bShowIssuancedate = False
                End If

                If CInt(dt.Rows(0).Item("ShowExecutiondate")) = 1 Then
                    bShowExecutiondate = True
                Else
                    bShowExecutiondate = False
                End If

                DateSeparator = dt.Rows(0).Item("DateSeparator")

                If CInt(dt.Rows(0).Item("DontEmptyChqCross")) = 1 Then
                    bDontEmptyChqCross = True
                Else
                    bDontEmptyChqCross = False
                End If


                If CInt(dt.Rows(0).Item("ReverseBeginPrint")) = 1 Then
                    bReverseBeginPrint = True
                Else
                    bReverseBeginPrint = False
                End If


                If CInt(dt.Rows(0).Item("ShowCurrency")) = 1 Then
                    bShowCurrency = True
                Else
                    bShowCurrency = False
                End If

                If IsDBNull(dt.Rows(0).Item("PrinterName")) = False Then
                    sPrinterName = dt.Rows(0).Item("PrinterName")
                End If

                If IsDBNull(dt.Rows(0).Item("FontColorName")) = False Then
                    ' Strips the wrapper that Color.ToString writes. For example, "Color [Red]"
                    ' loses "Color", then "]", then "[", and the trim leaves "Red".
                    sFontNameColor = dt.Rows(0).Item("FontColorName")
                    sFontNameColor = sFontNameColor.Replace("Color", "")
                    sFontNameColor = sFontNameColor.Replace("]", "")
                    sFontNameColor = sFontNameColor.replace("[", "").trim
                End If
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Opens the payees list as a tab of frmM, or selects that tab if one already has the localized
    ''' payees title. The same resource string is used both to find the tab and to name it, so the
    ''' title is the tab's identity.
    ''' </summary>
    Private Sub TSMIPayeesName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIPayeesName.Click, TSMIPayeesName1.Click
        Dim bFlagFrm As Boolean = False
        For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
            If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("PayeesName") Then
                frmM.TabControl1.SelectedIndex = i
                bFlagFrm = True
                Exit For
            End If
        Next
        If bFlagFrm = False Then
            Dim frm As New FrmPayees()
            ' With TopLevel False, the form can be hosted as a child control that fills the tab
            ' page.
            frm.TopLevel = False
            TabControl1.Show()
            frmM.TabControl1.TabPages.Add(ResCheque.GetString("PayeesName"))
            frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("PayeesName")
            frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(frm)
            frm.Dock = DockStyle.Fill
            frm.Show()
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
        End If
    End Sub

    ''' <summary>
    ''' Asks which cheque book to use when more than one exists, then opens the cheque registration
    ''' tab. With zero or one book, book 1 is passed.
    ''' </summary>
    Private Sub TSMIPayCheques_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIPayCheques.Click, TSMIPayCheques1.Click
        Dim dttbook As New DataTable
        dttbook = objMain.GetBook(0)
        Dim iNotbook As Integer = 1
        If dttbook.Rows.Count > 1 Then
            Using frbook As New frmBook
                iNotbook = frbook.startForm
            End Using
            ' A picker closed without OK returns -1: no book, so nothing opens.
            If iNotbook < 0 Then Exit Sub
        End If

        ' The form is created before the tab search. If a tab with this title is already open, it
        ' is only selected: the new form is never shown, and the book just chosen is not given to
        ' the open tab.
        Dim frm As New FrmRegistercheks
        frm.iNotebook = iNotbook

        frm.TopLevel = False
        TabControl1.Show()
        Dim bFlagFrm As Boolean = False
        For i As Integer = 0 To frmM.TabControl1.TabPages.Count - 1
            If frmM.TabControl1.TabPages(i).Text = ResCheque.GetString("Paycheques") Then
                frmM.TabControl1.SelectedIndex = i
                bFlagFrm = True
                Exit For
            End If
        Next
        If bFlagFrm = False Then

            frmM.TabControl1.TabPages.Add(ResCheque.GetString("Paycheques"))
            frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("Paycheques")
            frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(frm)
            frm.Dock = DockStyle.Fill

            frm.Show()
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
        End If

    End Sub


    ''' <summary>
    ''' Opens the search as a separate modeless window rather than a tab, so each click opens
    ''' another one.
    ''' </summary>
    Private Sub TSMIPayCheqTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSMIPayCheqTable1.Click, TSMIPayCheqTable.Click
        Dim frmSearch As New frmPayCheqTableSearch
        frmSearch.Show()

    End Sub


    ''' <summary>
    ''' Both menu items end the whole application.
    ''' </summary>
    Private Sub ToolStripMenuItem47_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem47.Click, خروجToolStripMenuItem.Click
        Application.Exit()

    End Sub


    ''' <summary>
    ''' Fills the six dashboard totals. The first three are payable cheques and the last three are
    ''' receivable cheques, each queried with a yyyyMMdd cut-off of today plus 2, 6 or 29 days. Each
    ''' offset is one less than the span its label names, because today is counted.
    ''' </summary>
    Sub fillChequeWaitNo()
        ' If a query throws, the labels filled before it keep their new text and the rest keep
        ' their old text. Nothing is logged.
        Try
            ' Math.Ceiling rounds each sum up before formatting, so 1234.2 is passed on as 1235.
            lbl3Days.Text = ConvertNoToAddComma(Math.Ceiling(objMain.getSumChequeWaitNo(Now.Date.AddDays(2).ToString("yyyyMMdd"))))
            lbl7Days.Text = ConvertNoToAddComma(Math.Ceiling(objMain.getSumChequeWaitNo(Now.Date.AddDays(6).ToString("yyyyMMdd"))))
            lbl30Days.Text = ConvertNoToAddComma(Math.Ceiling(objMain.getSumChequeWaitNo(Now.Date.AddDays(29).ToString("yyyyMMdd"))))
            lbl3DaysReceipt.Text = ConvertNoToAddComma(Math.Ceiling(objMain.getSumChequeReceivableWaitNo(Now.Date.AddDays(2).ToString("yyyyMMdd"))))
            lbl7DaysReceipt.Text = ConvertNoToAddComma(Math.Ceiling(objMain.getSumChequeReceivableWaitNo(Now.Date.AddDays(6).ToString("yyyyMMdd"))))
            lbl30DaysReceipt.Text = ConvertNoToAddComma(Math.Ceiling(objMain.getSumChequeReceivableWaitNo(Now.Date.AddDays(29).ToString("yyyyMMdd"))))

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Formats a number string with thousands grouping from the current culture. When CheckValInt
    ''' accepts the value, the decimal part is dropped unless it is all zeros, in which case it is
    ''' kept as typed. With "." as the decimal separator, "1234" gives "1,234" and "1234.00" gives
    ''' "1,234.00". If the outer Catch runs, the function logs the error and returns Nothing.
    ''' </summary>
    Private Function ConvertNoToAddComma(ByVal sval As String) As String
        Try
            If Not String.IsNullOrEmpty(sval) Then
                If CheckValInt(sval) Then
                    Dim strtables = sval.Split(System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                    If strtables.Length > 1 AndAlso Not IsNothing(strtables(1)) AndAlso strtables(1) <> "" AndAlso CInt(strtables(1)) = 0 Then
                        sval = String.Format("{0:#,##0}", CDbl(sval)) & System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator & strtables(1)
                    Else
                        sval = String.Format("{0:#,##0}", CDbl(sval))
                    End If
                Else
                    ' The fallback for values CheckValInt rejects. If the value cannot be parsed,
                    ' sval is returned exactly as received.
                    Try
                        If language = "fr-FR" Then
                            Dim frCulture As New System.Globalization.CultureInfo("fr-FR")
                            Dim sdecimal As String = System.Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator
                            ' Under fr-FR, the separator is taken from the text itself, with "."
                            ' checked before ",". For example, "1234,5" splits into "1234" and
                            ' "5": the first part is grouped and ",5" is appended unchanged.
                            If sval.Contains(".") Then
                                sdecimal = "."
                            ElseIf sval.Contains(",") Then
                                sdecimal = ","
                            End If
                            Dim strtables = sval.Split(sdecimal)
                            If strtables.Length > 1 AndAlso Not IsNothing(strtables(1)) AndAlso strtables(1) <> "" AndAlso CInt(strtables(1)) <> 0 Then
                                sval = String.Format("{0:#,##0}", CDbl(strtables(0))) & sdecimal & strtables(1)
                            ElseIf strtables.Length > 1 AndAlso Not IsNothing(strtables(1)) AndAlso strtables(1) = "" Then
                                sval = String.Format("{0:#,##0}", CDbl(strtables(0)))
                            Else
                                sval = String.Format("{0:#,##0}", CDbl(sval))
                            End If
                        Else
                            ' Outside fr-FR, sDigit becomes the decimal part of the pattern. If it
                            ' holds "00", the pattern is "{0:#,##0.00}" and 1234.5 shows as
                            ' "1,234.50".
                            sval = String.Format("{0:#,##0." & sDigit & "}", CDbl(sval))
                        End If
                    Catch ex As Exception

                    End Try
                End If
            End If
            Return sval
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Function

    ''' <summary>
    ''' Deletes every registered and payable cheque. Only iLevel 0 may do this.
    ''' </summary>
    Private Sub ClearAllChequesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearAllChequesToolStripMenuItem.Click
        Try
            If iLevel <> 0 Then
                MsgBox("هذه العملية خاصة بمدير النظام")
                Exit Sub
            End If
            If MessageBox.Show("حذف سجل الشيكات ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign) = DialogResult.Yes Then
                ' The second question asks whether to back out, so the deletion runs only on Yes
                ' followed by No.
                If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign) = DialogResult.No Then
                    objMain.deleteallRegisterCheques()
                    objMain.deleteallPayableCheques()
                    ' Refreshes the totals so the dashboard matches the emptied tables.
                    fillChequeWaitNo()
                End If
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    ''' <summary>
    ''' Downloads the update archive over FTP, extracts it into the Update folder beside the
    ''' executable, sets bApplicationUpdate and exits the application. The button stays disabled
    ''' while this runs and is re-enabled in the outer Finally, including on every early exit or
    ''' error.
    ''' </summary>
    Private Sub TSBUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBUpdate.Click
        Try
            If MessageBox.Show(ResCheque.GetString("Update"), ResCheque.GetString("aleart"), MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign) = DialogResult.Yes Then
                TSBUpdate.Enabled = False
                If Not IO.Directory.Exists(FilePath & "\Update") Then
                    IO.Directory.CreateDirectory(FilePath & "\Update")
                End If
                ' With no connection, a message is shown and the method returns. Finally still
                ' re-enables the button.
                If CheckForInternetConnection() = False Then
                    Using frmmsg As New frmMessage
                        frmmsg.cBackColor = Color.Transparent
                        frmmsg.Iinterval = 200
                        frmmsg.lblMessage.Text = "لا يوجد شبكة انترنت متاحة .. الرجاء الاتصال بالنت"

                        frmmsg.ShowDialog()
                    End Using
                    Exit Sub
                End If
                waitForm.Show("جاري التحضير لتطويرالنظام")
                Dim client As New WebClient()

                ' The name is the temp folder plus date and time parts joined without padding.
                ' Hour 1 with minute 23 and hour 12 with minute 3 both give "123", and
                ' FileMode.Create overwrites any file with that name.
                sDownloadZipPath = IO.Path.GetTempPath() & Now.Year & Now.Month & Now.Day & Now.Hour & Now.Minute & Now.Second & ".zip"
                Dim sPath As String = My.Settings.UpdateServer & "/download/app_web1.zip"
                Try

                    ' GetResponse and the copy loop run on the UI thread, so the window does not
                    ' respond until the download ends.
                    Dim request As FtpWebRequest = WebRequest.Create("ftp://" & sPath)
                    request.Method = WebRequestMethods.Ftp.DownloadFile
                    request.Credentials = New NetworkCredential("FTP_USER", "FTP_PASSWORD")
                    request.Proxy = Nothing
                    Dim response As FtpWebResponse = request.GetResponse()
                    Dim responseStream As IO.Stream = response.GetResponseStream()
                    Dim buffer As Byte() = New Byte(1023) {}
                    Dim fs As New System.IO.FileStream(sDownloadZipPath, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
                    ' Copies in 1024-byte chunks until Read returns 0, which marks the end of the
                    ' stream.
                    Dim readCount As Long = responseStream.Read(buffer, 0, buffer.Length)
                    While readCount > 0
                        fs.Write(buffer, 0, readCount)
                        readCount = responseStream.Read(buffer, 0, buffer.Length)
                    End While
                    fs.Flush()
                    fs.Close()
                    response.Close()
                Catch ex As Exception
                    Try
                        sPath = "ftp.vendor.example/vendor.example/public_html/download/app_web1.zip"
                        Dim request As FtpWebRequest = WebRequest.Create("ftp://" & sPath)
                        request.Method = WebRequestMethods.Ftp.DownloadFile
                        request.Credentials = New NetworkCredential("FTP_USER_2", "FTP_PASSWORD_2")
                        request.Proxy = Nothing
                        Dim response As FtpWebResponse = request.GetResponse()
                        Dim responseStream As IO.Stream = response.GetResponseStream()
                        Dim buffer As Byte() = New Byte(1023) {}
                        Dim fs As New System.IO.FileStream(sDownloadZipPath, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.Read)
                        Dim readCount As Long = responseStream.Read(buffer, 0, buffer.Length)
                        While readCount > 0
                            fs.Write(buffer, 0, readCount)
                            readCount = responseStream.Read(buffer, 0, buffer.Length)
                        End While
                        fs.Flush()
                        fs.Close()
                        response.Close()
                    Catch
                        ' Neither server gave the update: stop here, with the program still running.
                        waitForm.Close()
                        ' Rethrown to the outermost Catch, which logs it. The outer Finally then
                        ' re-enables the button.
                        Throw
                    End Try

                End Try

                ' Any old Update folder is deleted first, so no files from an earlier update
                ' remain mixed in. A failure to delete or create the folder is ignored.
                Try
                    Try
                        If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\Update") Then
                            IO.Directory.Delete(My.Application.Info.DirectoryPath & "\Update", True)
                        End If
                    Catch ex As Exception

                    End Try
                    Try
                        If Not IO.Directory.Exists(My.Application.Info.DirectoryPath & "\Update") Then
                            IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Update")
                        End If
                    Catch ex As Exception

                    End Try

                    Dim zip As New Ionic.Zip.ZipFile(sDownloadZipPath)
                    ' OverwriteSilently replaces same-named files without asking.
                    zip.ExtractAll(My.Application.Info.DirectoryPath & "\Update", Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
                    ' Application.Exit only asks the forms to close and then returns. The Finally
                    ' below therefore still runs and closes waitForm.
                    bApplicationUpdate = True
                    Application.Exit()
                Catch ex As Exception
                    Throw ex
                Finally
                    waitForm.Close()
                End Try
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        Finally
            TSBUpdate.Enabled = True
        End Try

    End Sub



    ''' <summary>
    ''' Runs the same extract-and-exit steps as the end of TSBUpdate_Click, as a download-completed
    ''' handler. It has no Handles clause, so it runs only when attached with AddHandler. It does
    ''' not read e.Error or e.Cancelled, so it extracts whatever file is at sDownloadZipPath.
    ''' </summary>
    Private Sub client_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        Try
            Try
                If IO.Directory.Exists(My.Application.Info.DirectoryPath & "\Update") Then
                    IO.Directory.Delete(My.Application.Info.DirectoryPath & "\Update", True)
                End If
            Catch ex As Exception

            End Try
            Try
                If Not IO.Directory.Exists(My.Application.Info.DirectoryPath & "\Update") Then
                    IO.Directory.CreateDirectory(My.Application.Info.DirectoryPath & "\Update")
                End If
            Catch ex As Exception

            End Try

            Dim zip As New Ionic.Zip.ZipFile(sDownloadZipPath)
            zip.ExtractAll(My.Application.Info.DirectoryPath & "\Update", Ionic.Zip.ExtractExistingFileAction.OverwriteSilently)
            bApplicationUpdate = True
            Application.Exit()
        Catch ex As Exception
            Throw ex
        Finally
            waitForm.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Opens the product web site in the default browser. A failure to start it is ignored.
    ''' </summary>
    Private Sub موقعشيكاتToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles موقعشيكاتToolStripMenuItem.Click, ToolStripMenuItem43.Click
        Try
            Process.Start("https://www.vendor.example/")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Starts activation. During a trial with 3 or more days left, frmMSG asks first and Cancel
    ''' stops. With 2 days left, or outside a trial, FrmActivatePay opens directly.
    ''' </summary>
    Private Sub ToolStripMenuItem42_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem42.Click, TSBActivateCode.Click, تفعيلالنسخةToolStripMenuItem.Click
        If bActiveDemo Then
            If iDateValidUntil >= 3 Then
                ' frmMSG here is the form's default instance. It is not disposed after ShowDialog,
                ' so later clicks reuse the same object.
                If frmMSG.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
        End If
        Using frmactiv As New FrmActivatePay
            frmactiv.ShowDialog()
        End Using

    End Sub


End Class
