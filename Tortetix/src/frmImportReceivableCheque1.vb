' Imports receivable cheques from a spreadsheet in three steps. Browse loads the first worksheet
' into the DGVSales grid and turns numeric bank codes into bank names. Validate passes the grid to
' frmValidatepayReceivablechq, and its result turns OK on or off. OK turns each bank name back
' into an id and inserts one cheque per row. Browse always turns OK off, so every new file has to
' be validated first. Load also fills a bank-code tooltip, the DGVPayCheq grid and the currency
' list, and two download handlers export DGVPayCheq through Excel automation or fetch a blank
' import template.
Imports GemBox.Spreadsheet
Imports System.Net
Imports System.IO
Imports Ionic.Zip
Imports Excel = Microsoft.Office.Interop.Excel
Imports Office = Microsoft.Office.Core

Public Class frmImportReceivableCheque1
    ''' <summary>
    ''' Starts True and is set to False as the first step of OK, before any bank name is checked, so
    ''' it is False even when OK stops on a bad row.
    ''' </summary>
    Private bCancel As Boolean = True

    ''' <summary>
    ''' Shows the form modally and returns only when the form closes; any exception raised while it
    ''' is open is rethrown to the caller.
    ''' </summary>
    Public Sub sStartForm()
        Try
            Me.ShowDialog()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOk.Click
        ' Makes two passes over the grid. The first stops with a message at the first row whose
        ' bank name does not resolve, using the row number from column 0. The second pass does the
        ' inserts.
        Try
            bCancel = False

            ' The language setting chooses the name column that bank names are matched against:
            ' "ar_name", "en_name", or "fr_name" for any other language. Browse uses the same
            ' mapping when it writes names into the grid, so the two agree.
            Dim strLangname As String
            If language = "ar-JO" Then
                strLangname = "ar_name"
            ElseIf language = "en-GB" Then
                strLangname = "en_name"
            Else
                strLangname = "fr_name"
            End If
            ' n is never changed, so every insert receives 0 in that argument.
            Dim n As Integer = 0
            For Each rw As DataGridViewRow In DGVSales.Rows
                If objTools.GetBankByName(CountryValue, rw.Cells(2).Value, strLangname).Rows.Count = 0 Then
                    MsgBox("اسم البنك غير صحيح في السطر " & rw.Cells(0).Value)
                    Exit Sub
                End If
            Next

            ' OK is off from the first insert, so a row failing part way cannot be followed by a
            ' second OK that saves the rows before it again; a new validation turns it back on.
            btnOk.Enabled = False
            For Each rw As DataGridViewRow In DGVSales.Rows
                Dim dt As New DataTable()
                dt = objTools.GetBankByName(CountryValue, rw.Cells(2).Value, strLangname)

                ' The grid holds the bank name, so it is turned back into an id. Every name was
                ' checked before this loop, so no row is inserted when one of them does not match.
                Dim bankname As Integer = dt.Rows(0)("id")

                ' Any non-blank text in grid column 7 sets the flag, whatever it says. For example
                ' "x" gives True, while "   " or an empty cell gives False.
                Dim chqsaless As Boolean = False
                If Not IsDBNull(rw.Cells(7).Value) AndAlso Not IsNothing(rw.Cells(7).Value) AndAlso Not String.IsNullOrEmpty(rw.Cells(7).Value.ToString.Trim) Then
                    chqsaless = True
                End If
                ' The branch is 1 when grid column 11 is empty. Otherwise the cell is converted
                ' implicitly to Integer, so text that is not a number throws and ends up in the
                ' outer Catch.
                Dim branchChq As Integer = 1
                If Not IsDBNull(rw.Cells(11).Value) AndAlso Not IsNothing(rw.Cells(11).Value) Then
                    branchChq = rw.Cells(11).Value
                End If

                ' In demo mode the count is checked before every row. If the returned count is
                ' over 20, the loop stops at that row and the rows already inserted stay saved.
                If bActiveDemo = True Then
                    If (objMain.getMaxReceivableCheuqeForDemoVersion > 20) Then
                        MsgBox("(عدد الشيكات المسموح اضافتها على النسخة التجريبية (20" & vbCrLf & vbCrLf & "      هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة    ")
                        Exit Sub
                    End If
                End If

                ' Grid column 4 holds the cheque date. An empty cell gives "0", which reaches the
                ' insert as the integer 0.
                Dim date1 As String
                If Not String.IsNullOrEmpty(rw.Cells(4).Value) Then
                    date1 = getdateValuetoDB(rw.Cells(4).Value)
                Else
                    date1 = "0"
                End If
                ' The single currency chosen in cmbcurrency applies to every row. Today's date
                ' goes in twice as a yyyyMMdd integer, an eight-digit number whose numeric order
                ' matches date order. The cheque number is requested anew for each row's branch,
                ' after the previous row's insert. The client name is read by column name, not by
                ' index.
                objMain.insertReceivableCheque(bankname, CInt(date1), ADRetriveEmptyIfDBNull((rw.Cells(9).Value)).Trim, ADRetriveEmptyIfDBNull(rw.Cells(5).Value).Trim, ADRetriveEmptyIfDBNull(rw.Cells(3).Value), cmbcurrency.SelectedValue, ADRetriveEmptyIfDBNull(rw.Cells(6).Value).Trim, ADRetriveEmptyIfDBNull(rw.Cells(8).Value).Trim, ADRetriveEmptyIfDBNull(rw.Cells(10).Value).Trim, CInt(Now.Date.ToString("yyyyMMdd")), "", 0, chqsaless, ADRetriveEmptyIfDBNull(rw.Cells(1).Value), "", ADRetriveEmptyIfDBNull(rw.Cells(2).Value), branchChq, objMain.GetNextReceivableChequesNo(branchChq), CInt(Now.Date.ToString("yyyyMMdd")), 0, n, 0, "", ADRetriveEmptyIfDBNull(rw.Cells("ClientName").Value), 0)
            Next
            ' Called once after every row has been inserted, not once per row.
            frmM.fillChequeWaitNo()

            Using frmsucess = New frmMessage
                frmsucess.cBackColor = Color.Transparent
                frmsucess.lblMessage.Text = "تم الاستيراد بنجاح "

                frmsucess.ShowDialog()
            End Using

            ' The form closes only after the success message. If an exception occurs, it is only
            ' logged and the form stays open.
            Me.Close()
        Catch ex As Exception
            WriteToLog(Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowse.Click
        ' The wait window is created before the Try so that Finally can close it on every path,
        ' including a cancelled dialog. It is shown only after the file has loaded.
        Dim waitwindow As New WaitWndFun
        Try
            Using fd As New OpenFileDialog
                fd.Title = "Select your Excel file"
                fd.Filter = "Microsoft Excel|*.xl*"
                fd.RestoreDirectory = False

                If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtFilePath.Text = fd.FileName
                    ' A new file clears the grid and turns OK off, so rows from an earlier file
                    ' can never be saved under the new validation.
                    btnOk.Enabled = False
                    DGVSales.Rows.Clear()
                    Dim strLangname As String

                    If language = "ar-JO" Then
                        strLangname = "ar_name"
                    ElseIf language = "en-GB" Then
                        strLangname = "en_name"
                    Else
                        strLangname = "fr_name"
                    End If
                    Try
                        ' The licence call has to come before ExcelFile.Load. In the free mode, a
                        ' sheet over the row limit raises the error handled in the Catch below.
                        SpreadsheetInfo.SetLicense("FREE-LIMITED-KEY")
                        ' Load Excel file
                        Dim ef As ExcelFile = ExcelFile.Load(fd.FileName)

                        waitwindow.Show("جاري تحميل بيانات ملف الإكسل .. يرجى الانتظار")
                        ' Select the first worksheet.
                        Dim ws As ExcelWorksheet = ef.Worksheets(0)
                        ' Iterate through all rows in the worksheet.
                        For rw As Integer = 0 To ws.Rows.Count - 1
                            Dim curRow As ExcelRow = ws.Rows(rw)

                            ' Reading stops at the first worksheet row whose first cell is empty,
                            ' and every row below it is ignored. Worksheet row 0 is read as data
                            ' like the rest.
                            If IsDBNull(curRow.Cells(0).Value) OrElse IsNothing(curRow.Cells(0).Value) Then
                                Exit For
                            End If
                            DGVSales.Rows.Add()
                            ' Grid rows are added in worksheet order and the loop stops at the
                            ' first gap, so grid row index equals worksheet row index. Column 0
                            ' gets a running number 1, 2, 3 and so on.
                            DGVSales.Rows(rw).Cells(0).Value = DGVSales.Rows.Count
                            DGVSales.Rows(rw).Cells(1).Value = curRow.Cells(0).Value

                            ' A numeric second cell is taken as a bank code and looked up in the
                            ' current language. If the lookup fails, the cell keeps a fixed
                            ' placeholder text, which will then fail the bank-name check in OK. A
                            ' non-numeric value is copied through unchanged as the name.
                            If Not IsDBNull(curRow.Cells(1).Value) AndAlso IsNumeric(curRow.Cells(1).Value) Then
                                Dim bankname As String = "غير صحيح"

                                Try
                                    bankname = objTools.GetBankName(CountryValue, CInt(curRow.Cells(1).Value), strLangname).Rows(0)(0)
                                Catch ex As Exception

                                End Try
                                DGVSales.Rows(rw).Cells(2).Value = bankname
                            Else
                                DGVSales.Rows(rw).Cells(2).Value = curRow.Cells(1).Value

                            End If

                            ' Each worksheet column n lands in grid column n+1, because grid
                            ' column 0 holds the row number. For example, worksheet index 3 (the
                            ' date) goes to grid column 4, which Load formats as dd/MM/yyyy.
                            DGVSales.Rows(rw).Cells(3).Value = curRow.Cells(2).Value
                            DGVSales.Rows(rw).Cells(4).Value = curRow.Cells(3).Value
                            DGVSales.Rows(rw).Cells(5).Value = curRow.Cells(4).Value

                            ' Each remaining cell is read inside its own Try. A cell that cannot
                            ' be read is left empty instead of abandoning the rest of the file.
                            Try
                                DGVSales.Rows(rw).Cells(6).Value = curRow.Cells(5).Value

                            Catch ex As Exception
                                DGVSales.Rows(rw).Cells(6).Value = Nothing
                            End Try
                            Try
                                DGVSales.Rows(rw).Cells(7).Value = curRow.Cells(6).Value

                            Catch ex As Exception
                                DGVSales.Rows(rw).Cells(7).Value = Nothing
                            End Try

                            Try
                                DGVSales.Rows(rw).Cells(8).Value = curRow.Cells(7).Value

                            Catch ex As Exception
                                DGVSales.Rows(rw).Cells(8).Value = Nothing
                            End Try

                            Try
                                DGVSales.Rows(rw).Cells(9).Value = curRow.Cells(8).Value

                            Catch ex As Exception
                                DGVSales.Rows(rw).Cells(9).Value = Nothing
                            End Try

                            Try
                                DGVSales.Rows(rw).Cells(10).Value = curRow.Cells(9).Value

                            Catch ex As Exception
                                DGVSales.Rows(rw).Cells(10).Value = Nothing
                            End Try
                            Try
                                DGVSales.Rows(rw).Cells(11).Value = curRow.Cells(10).Value

                            Catch ex As Exception
                                DGVSales.Rows(rw).Cells(11).Value = Nothing
                            End Try
                            Try
                                DGVSales.Rows(rw).Cells(12).Value = curRow.Cells(11).Value

                            Catch ex As Exception
                                DGVSales.Rows(rw).Cells(12).Value = Nothing
                            End Try
                        Next
                        ' Row heights are fitted once, after all rows have been added.
                        FitRowHeights(DGVSales)
                        DGVSales.Refresh()
                    Catch ex As Exception
                        ' Only the free-licence row limit gets its own message. Any other load
                        ' error clears the grid and shows the error.
                        If ex.Message.ToLower().Contains("free version is limited to 150 rows and 5 sheets") Then
                            MsgBox(" الحد الأقصى لعدد الأسطر المستورده هو 150")
                        Else
                            DGVSales.Rows.Clear()
                            MsgBox("تعذر تحميل ملف الإكسل" & vbCrLf & ex.Message)
                        End If
                    End Try
                    ' Validate is available whenever the grid holds at least one row at this
                    ' point, including rows that were added before a load error.
                    If DGVSales.Rows.Count > 0 Then
                        btnValidate.Enabled = True
                    Else
                        btnValidate.Enabled = False
                    End If
                End If
            End Using
        Catch ex As Exception
            WriteToLog(Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        Finally
            ' Runs on every path, including cancel, a load error and success.
            waitwindow.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Releases a COM reference from the Excel export. The Finally block forces a garbage
    ''' collection even when the release itself throws.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' The whole grid is handed to the validation form. True turns OK on; any other result turns it
    ''' off, so a failed re-validation also disables a previously enabled OK.
    ''' </summary>
    Private Sub btnValidate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnValidate.Click
        Try
            Using frmv As New frmValidatepayReceivablechq
                If frmv.sStartForm(DGVSales) = True Then
                    btnOk.Enabled = True
                Else
                    btnOk.Enabled = False
                End If
            End Using

        Catch ex As Exception
            WriteToLog(Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Lists all currencies from GetcurrencyRec, with names shown in the language's column. It then
    ''' preselects the first currency returned for the current country, if there is one; otherwise
    ''' the combo keeps its default selection.
    ''' </summary>
    Private Sub FillCurrencyRec()
        Try
            cmbcurrency.ValueMember = "id"
            If language = "ar-JO" Then
                cmbcurrency.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbcurrency.DisplayMember = "en_name"
            Else
                cmbcurrency.DisplayMember = "fr_name"

            End If

            Dim dt As New DataTable()
            dt = objTools.GetcurrencyRec

            cmbcurrency.DataSource = dt
            Dim dt1 As New DataTable()

            dt1 = objTools.GetcurrencybyCountry(CountryValue)

            If dt1.Rows.Count > 0 Then
                cmbcurrency.SelectedValue = dt1.Rows(0)("id")

            End If
        Catch ex As Exception
            WriteToLog(Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' The tooltip on lblInfo lists each bank's id and name, one bank per line. These ids are the
    ''' codes that a file's second column may hold. DGVPayCheq is filled here because btnDownload
    ''' exports it.
    ''' </summary>
    Private Sub frmImportCheque_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            Dim dt As New DataTable
            dt = objTools.GetBank(CountryValue, "")
            Dim strBank As String = ""
            Dim strLangname As String
            If language = "ar-JO" Then
                strLangname = "ar_name"
            ElseIf language = "en-GB" Then
                strLangname = "en_name"
            Else
                strLangname = "fr_name"
            End If

            For Each rw As DataRow In dt.Rows
                strBank &= "  " & rw("id") & "  " & rw(strLangname) & "   " & vbCrLf
            Next
            ToolTip1.SetToolTip(lblInfo, strBank)
            ' The dd/MM/yyyy format affects only date values; text imported into this column is
            ' shown as it is.
            DGVSales.Columns(4).DefaultCellStyle.Format = "dd/MM/yyyy"
            DGVPayCheq.DataSource = objTools.GetBankExport(CountryValue)
            FillCurrencyRec()

        Catch ex As Exception
            WriteToLog(Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the first selected row and renumbers column 0 from 1. For example, deleting row 2 of
    ''' 4 leaves rows numbered 1, 2, 3, so row numbers in OK's messages stay consecutive.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        Try
            If DGVSales.SelectedRows.Count > 0 Then
                ' The message box uses right-aligned, right-to-left reading options, and Yes is
                ' the default button.
                If MessageBox.Show("حذف سطر  ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                    Dim pointSelected As Integer = DGVSales.SelectedRows(0).Index
                    DGVSales.Rows.RemoveAt(pointSelected)
                    For i As Integer = 0 To DGVSales.Rows.Count - 1
                        DGVSales.Rows(i).Cells(0).Value = i + 1
                    Next
                    FitRowHeights(DGVSales)
                    DGVSales.Refresh()
                End If
            End If
        Catch ex As Exception
            WriteToLog(Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Delete is enabled only while a row is selected.
    ''' </summary>
    Private Sub DGVSales_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGVSales.SelectionChanged
        If DGVSales.SelectedRows.Count > 0 Then
            btnDelete.Enabled = True
        Else
            btnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Builds a new workbook from the visible columns of DGVPayCheq through Excel automation, saves
    ''' it to the chosen path and opens it.
    ''' </summary>
    Private Sub btnDownload_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDownload.Click
        Dim oXL As Microsoft.Office.Interop.Excel.ApplicationClass = Nothing
        ' The thread culture is saved here and restored in Finally.
        Dim oOrigCult As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' An empty name is treated as a cancelled dialog.
            If SaveFileDialog1.FileName = "" Then
                Exit Sub
            End If

            oXL = New Microsoft.Office.Interop.Excel.ApplicationClass
            Dim oWB As Microsoft.Office.Interop.Excel.Workbook
            Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim oNewCult As System.Globalization.CultureInfo

            ' The thread culture is switched to Excel's user-interface language before any
            ' workbook calls are made.
            oNewCult = New System.Globalization.CultureInfo(oXL.Application.LanguageSettings.LanguageID(Office.MsoAppLanguageID.msoLanguageIDUI))
            System.Threading.Thread.CurrentThread.CurrentCulture = oNewCult

            oXL.Application.Workbooks.Add()
            oWB = oXL.Application.ActiveWorkbook
            oSheet = oWB.ActiveSheet
            oSheet.DisplayRightToLeft = True
            With oSheet.Cells.Font
                .Name = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
                .Size = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size
            End With

            ' export sheet header
            Dim RowsNum As Integer = 1
            ' columnCnt starts at 1 and is increased before each write, so the first visible
            ' column lands in Excel column 2 and column A stays empty.
            Dim columnCnt As Integer = 1
            ' Headers go in row 4 and data row i goes in row i+5, so data row 1 lands in row 6 and
            ' rows 1 to 3 stay empty.
            Dim headerRow As Integer = 4

            For i As Integer = 0 To DGVPayCheq.RowCount - 1
                For j As Integer = 0 To DGVPayCheq.ColumnCount - 1
                    If DGVPayCheq.Columns(j).Visible Then
                        columnCnt = columnCnt + 1
                        'export sheet header
                        If i = 0 Then
                            ' Headers are written only while the first data row is being
                            ' processed, so an empty DGVPayCheq produces a sheet with no header.
                            oSheet.Cells(headerRow, columnCnt).value = DGVPayCheq.Columns(j).HeaderText
                            RowsNum = RowsNum + 1
                        End If
                        oSheet.Cells(i + 5, columnCnt).value = DGVPayCheq.Rows(i).Cells(j).Value
                    End If
                Next
                ' Reset after each data row so the next row starts again at column 2.
                columnCnt = 1
            Next

            ' UsedRange runs from the header cell in row 4, column 2 to the last written cell, so
            ' thin borders frame the header and data only.
            With oSheet.UsedRange.Borders
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .Weight = Excel.XlBorderWeight.xlThin
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            oSheet.Cells.EntireColumn.AutoFit()

            ' The path comes from the save dialog. An existing file there is subject to Excel's
            ' own overwrite handling.
            oWB.SaveAs(SaveFileDialog1.FileName)

            ' Workbooks are closed and Excel is quit before the references are released, in the
            ' order sheet, workbook, application. The saved file is then opened with its default
            ' program.
            oXL.Application.Workbooks.Close()
            oXL.Application.Quit()

            releaseObject(oSheet)
            releaseObject(oWB)
            releaseObject(oXL)
            oXL = Nothing
            Process.Start(SaveFileDialog1.FileName)

        Catch ex As Exception
            WriteToLog(Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
            ' On failure, the Excel instance is quit through QuitExcel and its reference released.
            ' Anything already written is not saved.
            If oXL IsNot Nothing Then
                QuitExcel(oXL)
                releaseObject(oXL)
            End If
        Finally
            ' Restores the original culture on every path, including the early exits after the
            ' dialog.
            System.Threading.Thread.CurrentThread.CurrentCulture = oOrigCult
        End Try

    End Sub

    ''' <summary>
    ''' Downloads a blank import template to a path the user picks, then opens it.
    ''' </summary>
    Private Sub btnDownloadTemp_Click(sender As Object, e As EventArgs) Handles btnDownloadTemp.Click
        Try
            ' Ensure HTTPS connection
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

            ' Ask where to save the template
            Dim saveDialog As New SaveFileDialog()
            ' The suggested file name is import.xlsx. Cancelling shows a notice and downloads
            ' nothing.
            saveDialog.Title = "Select the location to save the file"
            saveDialog.FileName = "import.xlsx"
            saveDialog.Filter = "Excel Files (*.xlsx)|*.xlsx|All Files (*.*)|*.*"
            Dim filePath As String = ""
            If saveDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                filePath = saveDialog.FileName
            Else
                MessageBox.Show("Download canceled. No file selected.", "Download", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' URLs for the file
            Dim primaryUrlAr As String = "https://templates.example/download/import%20exl_rc_ar.xlsx"
            Dim primaryUrlEn As String = "https://templates.example/download/import%20exl_rc_en.xlsx"
            Dim fallbackUrlAr As String = "https://mirror.example/download/import%20exl_rc_ar.xlsx"
            Dim fallbackUrlEn As String = "https://mirror.example/download/import%20exl_rc_en.xlsx"
            ' Only "ar-JO" gets the Arabic template; every other language, French included, gets
            ' the English one.
            Dim primaryUrl As String = If(language = "ar-JO", primaryUrlAr, primaryUrlEn)
            Dim fallbackUrl As String = If(language = "ar-JO", fallbackUrlAr, fallbackUrlEn)

            ' The primary address is tried first. If it fails, the failure is logged and the
            ' fallback is written to the same path. If both fail, a general exception is raised,
            ' which the outer Catch logs and shows to the user.
            Using client As New WebClient()
                Try
                    client.DownloadFile(primaryUrl, filePath)
                Catch ex2 As Exception
                    WriteToLog("Primary URL failed: " & primaryUrl & vbCrLf & ex2.Message)
                    Try
                        client.DownloadFile(fallbackUrl, filePath)
                    Catch ex3 As Exception
                        WriteToLog("Fallback URL failed: " & fallbackUrl & vbCrLf & ex3.Message)
                        Throw New Exception("Both primary and fallback URLs failed. Please check your connection and try again.")
                    End Try
                End Try
            End Using

            ' Open the file in Excel
            Process.Start(filePath)
        Catch ex As Exception
            ' Unlike the other handlers, this one both logs the error and shows it to the user.
            WriteToLog(Now.ToString & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf)
            MessageBox.Show("An error occurred: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Clicking Label18 opens a fixed web address with the system's default handler.
    ''' </summary>
    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click
        System.Diagnostics.Process.Start("https://youtu.be/JhplgWsX3VI?si=S8y3XEAe5BAzWZb_")
    End Sub
End Class
