' Imports receivable cheques from an Excel sheet into the database through a grid the user can
' review first. btnBrowse_Click reads the first worksheet with GemBox.Spreadsheet into DGVSales
' and turns numeric bank codes into localized bank names. btnValidate_Click passes the grid to a
' validation form, and that form's result decides whether OK is enabled. btnOk_Click checks every
' bank name again, then inserts one cheque per row using the currency chosen in cmbcurrency.
' Loading a new file or failing validation turns OK off again, and the language setting picks the
' ar_name, en_name or fr_name column in every lookup.
Imports System.IO
Imports System.Net
Imports GemBox.Spreadsheet

Public Class frmImportReceivableCheque
    ''' <summary>
    ''' Starts True and becomes False as soon as OK is pressed, before any check or insert runs.
    ''' </summary>
    Private bCancel As Boolean = True

    ''' <summary>
    ''' Shows the form modally and passes any exception on to the caller.
    ''' </summary>
    Sub sStartForm()
        Try
            Me.ShowDialog()
        Catch ex As Exception
            Throw ex

        End Try
    End Sub
    ''' <summary>
    ''' Runs in two passes over DGVSales. The first pass only checks bank names and stops at the
    ''' first bad row without inserting anything. The second pass inserts each row in grid order. A
    ''' failure in the second pass leaves earlier rows saved.
    ''' </summary>
    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click
        Try
            bCancel = False
            Dim colname As String
            ' The same three-way choice appears in every handler. Any language other than ar-JO or
            ' en-GB falls back to the French name column.
            If language = "ar-JO" Then
                colname = "ar_name"
            ElseIf language = "en-GB" Then
                colname = "en_name"
            Else
                colname = "fr_name"
            End If
            Dim iNewId As Integer
            For Each row As DataGridViewRow In DGVSales.Rows
                ' A lookup that returns no rows shows a message with that row's number from grid
                ' column 0, then leaves without touching the database. OK stays enabled, so the
                ' user can correct the grid and press OK again.
                If objTools.GetBankByName(CountryValue, row.Cells(2).Value, colname).Rows.Count = 0 Then
                    MsgBox("اسم البنك غير صحيح في السطر " & row.Cells(0).Value)
                    Exit Sub
                End If
            Next

            ' OK is off from the first insert, so a row failing part way cannot be followed by a
            ' second OK that saves the rows before it again; a new validation turns it back on.
            btnOk.Enabled = False
            For Each row As DataGridViewRow In DGVSales.Rows
                Dim dtbankid As New DataTable
                ' The bank id comes from the name shown in column 2, not from the code in the
                ' sheet. Every name was checked before this loop, so no row is inserted when one
                ' of them does not match.
                dtbankid = objTools.GetBankByName(CountryValue, row.Cells(2).Value, colname)
                ' When several banks return under the same name, the id from the first row is
                ' used.
                Dim bankid As Integer = dtbankid.Rows(0)("id")
                Dim bPayname = False
                ' bPayname is True only when column 7 holds text that is not blank after trimming.
                ' DBNull, Nothing, empty and spaces-only values all leave it False.
                If Not IsDBNull(row.Cells(7).Value) AndAlso Not IsNothing(row.Cells(7).Value) Then
                    If Not String.IsNullOrEmpty(row.Cells(7).Value.ToString.Trim) Then
                        bPayname = True
                    End If
                End If
                ' Column 11 is optional and defaults to customer 1. A filled value is converted
                ' implicitly, so a non-numeric entry raises an error that the outer Catch only
                ' logs.
                Dim iCustomer As Integer = 1
                If Not IsDBNull(row.Cells(11).Value) AndAlso Not IsNothing(row.Cells(11).Value) Then
                    iCustomer = row.Cells(11).Value
                End If
                ' In demo mode the stored count is checked before every insert, not once. Hitting
                ' the limit part way returns with the earlier rows already saved and the form
                ' still open.
                If bActiveDemo Then
                    If objMain.getMaxReceivableCheuqeForDemoVersion > 20 Then
                        MsgBox("(عدد الشيكات المسموح اضافتها على النسخة التجريبية (20" & vbCrLf & vbCrLf & "      هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة    ")
                        Return
                    End If
                End If
                Dim sDate As String
                ' An empty date cell is stored as 0. Otherwise the helper's result must be a
                ' string that CInt can parse, or the row fails.
                If Not String.IsNullOrEmpty(row.Cells(4).Value) Then
                    sDate = getdateValuetoDB(row.Cells(4).Value)
                Else
                    sDate = "0"
                End If
                ' Arguments are taken by grid position: bank id, due date, columns 9, 5 and 3, the
                ' one currency chosen for the whole import, columns 6, 8 and 10, and today as an
                ' eight-digit yyyyMMdd integer. After these come the pay-name flag, column 1, the
                ' bank name from column 2, the customer, and that customer's next cheque number,
                ' which is fetched fresh for each row.
                objMain.insertReceivableCheque(bankid, CInt(sDate), ADRetriveEmptyIfDBNull(row.Cells(9).Value).Trim, ADRetriveEmptyIfDBNull(row.Cells(5).Value).Trim, ADRetriveEmptyIfDBNull(row.Cells(3).Value), cmbcurrency.SelectedValue, ADRetriveEmptyIfDBNull(row.Cells(6).Value).Trim, ADRetriveEmptyIfDBNull(row.Cells(8).Value).Trim, ADRetriveEmptyIfDBNull(row.Cells(10).Value).Trim, CInt(Now.Date.ToString("yyyyMMdd")), "", "0", bPayname, ADRetriveEmptyIfDBNull(row.Cells(1).Value), "", ADRetriveEmptyIfDBNull(row.Cells(2).Value), iCustomer, objMain.GetNextReceivableChequesNo(iCustomer), CInt(Now.Date.ToString("yyyyMMdd")), 0, iNewId, 0, "", ADRetriveEmptyIfDBNull(row.Cells("ClientName").Value), 0)
            Next

            ' Called once, after the last insert and before the success message. It is skipped if
            ' any row fails.
            frmM.fillChequeWaitNo()
            Using frm As New frmMessage
                frm.cBackColor = Color.Transparent
                frm.lblMessage.Text = "تم الاستيراد بنجاح "
                frm.ShowDialog()
            End Using
            Me.Close()

        Catch ex As Exception
            ' Errors are only logged here. The user sees no message, and the form stays open with
            ' OK disabled.
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub


    ''' <summary>
    ''' Fills DGVSales from a chosen workbook. It clears the old grid and disables OK first, so a
    ''' new file always needs validating again. Grid column 0 is a running row number, column 2 is
    ''' the bank name, and grid columns 1 and 3 to 12 take sheet columns 0 and 2 to 11 in order.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As System.Object, e As System.EventArgs) Handles btnBrowse.Click
        Dim waitF As New WaitWndFun
        Try

            Using openFD As New OpenFileDialog
                openFD.Title = "Select your Excel file"
                openFD.Filter = "Microsoft Excel|*.xl*"
                openFD.RestoreDirectory = False
                If openFD.ShowDialog() = DialogResult.OK Then
                    txtFilePath.Text = openFD.FileName
                    btnOk.Enabled = False
                    DGVSales.Rows.Clear()
                    Dim colname As String
                    If language = "ar-JO" Then
                        colname = "ar_name"
                    ElseIf language = "en-GB" Then
                        colname = "en_name"
                    Else
                        colname = "fr_name"
                    End If


                    Try
                        ' The GemBox license has to be set before ExcelFile.Load. Under the free
                        ' limit, larger files raise the error handled in the Catch below.
                        SpreadsheetInfo.SetLicense("FREE-LIMITED-KEY")

                        Dim excelBook As ExcelFile = ExcelFile.Load(openFD.FileName)

                        waitF.Show("جاري تحميل بيانات ملف الإكسل .. يرجى الانتظار")
                        ' Only the first worksheet is read. Any other sheets in the file are
                        ' ignored.
                        Dim worksheet As ExcelWorksheet = excelBook.Worksheets(0)


                        ' Iterate through all rows in the worksheet
                        For r As Integer = 0 To worksheet.Rows.Count - 1
                            ' get the current row from the worksheet
                            Dim row As ExcelRow = worksheet.Rows(r)
                            ' Reading stops at the first row whose first cell is empty, so filled
                            ' rows after a gap are never loaded. Example: rows 0 to 9 filled, row
                            ' 10 blank and row 11 filled give 10 grid rows.
                            If IsDBNull(row.Cells(0).Value) OrElse IsNothing(row.Cells(0).Value) Then
                                Exit For
                            Else
                                DGVSales.Rows.Add()
                                ' Sheet rows are added one for one from r = 0 with no skips. Grid
                                ' row r therefore exists, and Rows.Count equals r + 1, which
                                ' becomes the row number.
                                DGVSales.Rows(r).Cells(0).Value = DGVSales.Rows.Count
                                DGVSales.Rows(r).Cells(1).Value = row.Cells(0).Value
                                ' A numeric code is replaced with the bank's localized name. Any
                                ' other value is copied as it is and treated as a name.
                                If Not IsDBNull(row.Cells(1).Value) AndAlso IsNumeric(row.Cells(1).Value) Then
                                    Dim sbank As String = "غير صحيح"
                                    ' When the code has no match, or the lookup throws, the fixed
                                    ' placeholder text stays in the cell. btnOk_Click then looks
                                    ' up that text as a name like any other.
                                    Try
                                        sbank = objTools.GetBankName(CountryValue, row.Cells(1).Value, colname).Rows(0)(0)
                                    Catch ex As Exception
                                    End Try
                                    DGVSales.Rows(r).Cells(2).Value = sbank
                                Else
                                    DGVSales.Rows(r).Cells(2).Value = row.Cells(1).Value
                                End If

                                DGVSales.Rows(r).Cells(3).Value = row.Cells(2).Value
                                DGVSales.Rows(r).Cells(4).Value = row.Cells(3).Value
                                DGVSales.Rows(r).Cells(5).Value = row.Cells(4).Value
                                ' Each optional column is copied on its own. If reading or setting
                                ' one cell throws, that grid cell becomes Nothing and the rest of
                                ' the row still loads.
                                Try
                                    DGVSales.Rows(r).Cells(6).Value = row.Cells(5).Value
                                Catch ex As Exception
                                    DGVSales.Rows(r).Cells(6).Value = Nothing
                                End Try
                                Try
                                    DGVSales.Rows(r).Cells(7).Value = row.Cells(6).Value
                                Catch ex As Exception
                                    DGVSales.Rows(r).Cells(7).Value = Nothing
                                End Try
                                Try
                                    DGVSales.Rows(r).Cells(8).Value = row.Cells(7).Value
                                Catch ex As Exception
                                    DGVSales.Rows(r).Cells(8).Value = Nothing
                                End Try

                                Try
                                    DGVSales.Rows(r).Cells(9).Value = row.Cells(8).Value
                                Catch ex As Exception
                                    DGVSales.Rows(r).Cells(9).Value = Nothing
                                End Try

                                Try
                                    DGVSales.Rows(r).Cells(10).Value = row.Cells(9).Value
                                Catch ex As Exception
                                    DGVSales.Rows(r).Cells(10).Value = Nothing
                                End Try
                                Try
                                    DGVSales.Rows(r).Cells(11).Value = row.Cells(10).Value
                                Catch ex As Exception
                                    DGVSales.Rows(r).Cells(11).Value = Nothing
                                End Try
                                Try
                                    DGVSales.Rows(r).Cells(12).Value = row.Cells(11).Value
                                Catch ex As Exception
                                    DGVSales.Rows(r).Cells(12).Value = Nothing
                                End Try

                            End If

                        Next

                        ' Runs after every row is filled. The RowHeightChanged handler added at
                        ' load then keeps each row at least 44 pixels tall.
                        FitRowHeights(DGVSales)
                        DGVSales.Refresh()

                    Catch ex As Exception
                        ' This matches on the library's message text. Any other load error
                        ' clears the grid and shows the error.
                        If ex.Message.ToLower.Contains("free version is limited to 150 rows and 5 sheets") Then
                            ' The grid is not cleared in this case. Rows added before the error
                            ' stay, and the check below then enables Validate for them.
                            MsgBox(" الحد الأقصى لعدد الأسطر المستورده هو 150")
                        Else
                            DGVSales.Rows.Clear()
                            MsgBox("تعذر تحميل ملف الإكسل" & vbCrLf & ex.Message)
                        End If
                    End Try
                    ' Validate is available only when at least one row was loaded.
                    If DGVSales.Rows.Count > 0 Then
                        btnValidate.Enabled = True
                    Else
                        btnValidate.Enabled = False
                    End If
                End If
            End Using

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        Finally
            ' Closes the wait window in every outcome, including when the file dialog was
            ' cancelled.
            waitF.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Releases a COM object and forces a garbage collection even when the release fails. Release
    ''' errors are swallowed. obj is ByVal, so the caller must clear its own variable, as
    ''' btnDownload_Click does for objExcel.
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
    ''' OK is enabled only when the validation form returns True for the current grid. Any other
    ''' result disables it.
    ''' </summary>
    Private Sub btnValidate_Click(sender As System.Object, e As System.EventArgs) Handles btnValidate.Click
        Try
            Using frmV As New frmValidatepayReceivablechq
                If frmV.sStartForm(DGVSales) Then
                    btnOk.Enabled = True
                Else
                    btnOk.Enabled = False
                End If
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' ValueMember and DisplayMember are set before DataSource. The country's own currency is then
    ''' preselected if it is found; otherwise the combo keeps its default selection. btnOk_Click
    ''' applies this one value to every imported cheque.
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

            Dim dtcurrency As New DataTable
            dtcurrency = objTools.GetcurrencyRec()
            cmbcurrency.DataSource = dtcurrency

            Dim dtcurrencybycountry As New DataTable

            dtcurrencybycountry = objTools.GetcurrencybyCountry(CountryValue)

            If dtcurrencybycountry.Rows.Count > 0 Then

                cmbcurrency.SelectedValue = dtcurrencybycountry.Rows(0)("id")

            End If

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Prepares the form. The tooltip on lblInfo lists each bank id with its localized name, one
    ''' per line, so the user can look up the numeric codes that btnBrowse_Click accepts in sheet
    ''' column 1. DGVPayCheq holds the bank list that btnDownload_Click exports.
    ''' </summary>
    Private Sub frmImportCheque_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Dim dtbank As New DataTable
            dtbank = objTools.GetBank(CountryValue, "")
            Dim stxt As String = ""
            Dim colname As String
            If language = "ar-JO" Then
                colname = "ar_name"
            ElseIf language = "en-GB" Then
                colname = "en_name"
            Else
                colname = "fr_name"
            End If
            For Each dtrow As DataRow In dtbank.Rows
                stxt = stxt & "  " & dtrow("id") & "  " & dtrow(colname) & "   " & vbCrLf
            Next
            ToolTip1.SetToolTip(lblInfo, stxt)
            ' Only affects how date values in column 4 are displayed. Text values from the sheet
            ' are shown unchanged.
            DGVSales.Columns(4).DefaultCellStyle.Format = "dd/MM/yyyy"
            ' Under Mono, AutoResizeRows makes rows too short to draw their (Arabic) text and ignores
            ' MinimumHeight, so rows are kept tall enough here.
            AddHandler DGVSales.RowHeightChanged, Sub(s As Object, ev As DataGridViewRowEventArgs) ev.Row.Height = Math.Max(ev.Row.Height, 44)

            DGVPayCheq.DataSource = objTools.GetBankExport(CountryValue)
            FillCurrencyRec()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Removes the first selected row after a Yes answer, then renumbers column 0 from 1. Example:
    ''' deleting row 2 of 4 leaves rows numbered 1, 2 and 3. OK keeps its current state.
    ''' </summary>
    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        Try
            If DGVSales.SelectedRows.Count > 0 Then
                If MessageBox.Show("حذف سطر  ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                    Dim irow As Integer = DGVSales.SelectedRows(0).Index
                    DGVSales.Rows.RemoveAt(irow)
                    For i As Integer = 0 To DGVSales.Rows.Count - 1
                        DGVSales.Rows(i).Cells(0).Value = i + 1
                    Next
                    FitRowHeights(DGVSales)
                    DGVSales.Refresh()
                End If
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Delete is enabled only while a row is selected.
    ''' </summary>
    Private Sub DGVSales_SelectionChanged(sender As Object, e As System.EventArgs) Handles DGVSales.SelectionChanged
        If DGVSales.SelectedRows.Count > 0 Then
            btnDelete.Enabled = True
        Else
            btnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Writes the visible columns of DGVPayCheq to a new right-to-left workbook through Excel
    ''' interop, saves it, and opens it. Cancelling the dialog or leaving the name empty returns
    ''' before Excel starts.
    ''' </summary>
    Private Sub btnDownload_Click(sender As System.Object, e As System.EventArgs) Handles btnDownload.Click
        Dim objExcel As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim oldCI As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            Dim objBook As Microsoft.Office.Interop.Excel.Workbook
            Dim objSheet As Microsoft.Office.Interop.Excel.Worksheet


            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Return
            If SaveFileDialog1.FileName = "" Then Return

            objExcel = New Microsoft.Office.Interop.Excel.Application
            ' Excel calls run with the thread culture set to Excel's UI language. The old culture
            ' is restored when the handler ends, whether the export succeeds or fails.
            Dim newCI As System.Globalization.CultureInfo = New System.Globalization.CultureInfo(objExcel.Application.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
            System.Threading.Thread.CurrentThread.CurrentCulture = newCI

            objExcel.Workbooks.Add()

            objBook = objExcel.ActiveWorkbook()
            objSheet = objBook.ActiveSheet()
            objSheet.DisplayRightToLeft = True
            ' The whole sheet uses the font and size of the grid's column headers.
            Dim objFont As Microsoft.Office.Interop.Excel.Font = objSheet.Cells.Font
            objFont.Name = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
            objFont.Size = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size

            ' iCol is raised before each write, so data starts in column B. Headers go to row 4,
            ' written only while i = 0, and grid row i goes to sheet row i + 5. Example: 3 visible
            ' columns and 2 rows fill B4:D4 with headers and B5:D6 with values, leaving column A
            ' and rows 1 to 3 empty.
            Dim irow As Integer = 1
            Dim iCol As Integer = 1
            For i As Integer = 0 To DGVPayCheq.RowCount - 1
                For c As Integer = 0 To DGVPayCheq.ColumnCount - 1
                    If DGVPayCheq.Columns(c).Visible = True Then
                        iCol = iCol + 1
                        If i = 0 Then
                            objSheet.Cells(4, iCol).value = DGVPayCheq.Columns(c).HeaderText
                            irow = irow + 1
                        End If
                        objSheet.Cells(i + 5, iCol).value = DGVPayCheq.Rows(i).Cells(c).Value
                    End If

                Next
                ' Resets to 1 so the next grid row starts again at column B.
                iCol = 1
            Next
            ' Thin automatic-color borders cover the used range, which is the header row plus all
            ' data cells.
            With objSheet.UsedRange.Borders
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            objSheet.Cells.EntireColumn.AutoFit()

            ' The workbook is saved and Excel closed before the objects are released. The file is
            ' opened only after that.
            objBook.SaveAs(SaveFileDialog1.FileName)
            objExcel.Workbooks.Close()
            objExcel.Quit()

            releaseObject(objSheet)
            releaseObject(objBook)
            releaseObject(objExcel)
            objExcel = Nothing

            Process.Start(SaveFileDialog1.FileName)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
            ' On failure Excel is shut down and released only if it was started. The error goes to
            ' the log and is not shown to the user.
            If objExcel IsNot Nothing Then
                QuitExcel(objExcel)
                releaseObject(objExcel)
            End If
        Finally
            System.Threading.Thread.CurrentThread.CurrentCulture = oldCI
        End Try
    End Sub

    ''' <summary>
    ''' Downloads the import template to a path the user picks. The ar-JO language gets the Arabic
    ''' template and every other language gets the English one. If the first source fails, the
    ''' mirror is tried. If both fail, the new exception reaches the outer Catch, which logs it and
    ''' shows it to the user.
    ''' </summary>
    Private Sub btnDownloadTemp_Click(sender As System.Object, e As System.EventArgs) Handles btnDownloadTemp.Click
        Try
            ' Set TLS 1.2 protocol for secure download
            ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
            ' Open SaveFileDialog to let user choose where to save the file
            Dim dlgSave As New SaveFileDialog()
            dlgSave.Title = "Select the location to save the file"
            dlgSave.FileName = "import.xlsx" ' Default file name
            dlgSave.Filter = "Excel Files (*.xlsx)|*.xlsx|All Files (*.*)|*.*"

            Dim savePath As String = ""
            ' Show SaveFileDialog and get the selected file path
            If dlgSave.ShowDialog() = DialogResult.OK Then
                savePath = dlgSave.FileName ' Get the path selected by the user
            Else
                ' User canceled the save dialog
                MessageBox.Show("Download canceled. No file selected.", "Download", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return
            End If

            ' Define primary and fallback URLs
            Dim primaryUrl As String = "https://downloads.example/download/import%20exl_rc_ar.xlsx"
            Dim primaryUrlEN As String = "https://downloads.example/download/import%20exl_rc_en.xlsx"
            Dim fallbackUrl As String = "https://mirror.example/download/import%20exl_rc_ar.xlsx"
            Dim fallbackUrlEN As String = "https://mirror.example/download/import%20exl_rc_en.xlsx"

            ' The language test here has only two outcomes, unlike the three-way column choice
            ' used elsewhere.
            Dim url As String = If(language = "ar-JO", primaryUrl, primaryUrlEN)
            Dim fallbackUrlTemp As String = If(language = "ar-JO", fallbackUrl, fallbackUrlEN)

            ' Attempt download from primary URL, fallback to secondary if needed
            Using wc As New WebClient()
                Try
                    wc.DownloadFile(url, savePath)
                Catch ex As Exception
                    WriteToLog("Primary URL failed: " & url & vbCrLf & ex.Message)
                    Try
                        wc.DownloadFile(fallbackUrlTemp, savePath)
                    Catch ex2 As Exception
                        WriteToLog("Fallback URL failed: " & fallbackUrlTemp & vbCrLf & ex2.Message)
                        ' Both failures are already logged with their URLs. This message is what
                        ' the user sees through the outer Catch.
                        Throw New Exception("Both primary and fallback URLs failed. Please check your connection and try again.")
                    End Try
                End Try
            End Using

            ' Open the downloaded file after successful download
            Process.Start(savePath)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf)
            MessageBox.Show("An error occurred: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the tutorial page with the system's default handler for the address.
    ''' </summary>
    Private Sub Label18_Click(sender As System.Object, e As System.EventArgs) Handles Label18.Click
        Process.Start("https://tutorials.example/import-receivable-cheques")
    End Sub
End Class
