' Imports cheques from an Excel sheet into a grid and saves them, and also exports the country's
' bank list to Excel and downloads an import template. Browse loads the first worksheet with
' GemBox into DGVSales, which enables Validate. Validate hands the grid to frmValidatepaychq and
' enables OK only when that form returns True. OK checks that every bank name resolves and then
' inserts each row through objMain. The steps are ordered only through the Enabled state of
' btnValidate and btnOk, and all of them read the shared language, CountryValue, objTools and
' objMain.
Imports System.Data.OleDb
Imports GemBox.Spreadsheet
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Net
Public Class frmImportCheque
    Dim bCancel As Boolean = True

    ''' <summary>
    ''' Shows the form modally. Any exception is thrown again to the caller instead of being logged
    ''' here.
    ''' </summary>
    Public Sub sStartForm()
        Try
            Me.ShowDialog()

        Catch ex As Exception

            Throw ex

        End Try
    End Sub


    ''' <summary>
    ''' Works in two passes over the grid. The first pass stops at the first row whose bank name
    ''' matches no bank of the current country, and shows that row's serial from column 0. The
    ''' second pass inserts the rows one by one.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Try
            bCancel = False
            Dim objbank As DataTable
            Dim index As Integer
            Dim RecID As Integer
            Dim lan As String
            ' Chooses the name column used for the bank lookup: ar-JO gives ar_name, en-GB gives
            ' en_name, and any other language gives fr_name. Browse, Load and FillCurrencyRec use
            ' the same mapping.
            If language = "ar-JO" Then
                lan = "ar_name"
            Else
                If language = "en-GB" Then
                    lan = "en_name"
                Else
                    lan = "fr_name"
                End If
            End If
            For Each row As DataGridViewRow In DGVSales.Rows
                If objTools.GetBankByName(CountryValue, row.Cells(2).Value, lan).Rows.Count = 0 Then
                    MsgBox("اسم البنك غير صحيح في السطر " & row.Cells(0).Value)
                    ' Leaves before btnOk is disabled, so after the user corrects the rows OK can
                    ' be pressed again without running Validate first.
                    Exit Sub
                End If
            Next

            ' OK is off from the first insert, so a row failing part way cannot be followed by a
            ' second OK that saves the rows before it again; a new validation turns it back on.
            btnOk.Enabled = False
            For Each row As DataGridViewRow In DGVSales.Rows
                objbank = New DataTable
                ' The bank is looked up by the name text in column 2, using the same language
                ' column that filled it. Every name was checked before this loop, so no row is
                ' inserted when one of them does not match.
                objbank = objTools.GetBankByName(CountryValue, row.Cells(2).Value, lan)
                ' Takes the id of the first matching bank row, so if two banks share a name the
                ' first row returned is used.
                index = objbank.Rows(0)("id")
                Dim IsDetailCheck As Boolean = False
                ' Marks the cheque as a detail cheque only when column 7 holds text other than
                ' whitespace; Nothing, DBNull and blank all leave it False.
                If Not IsDBNull(row.Cells(7).Value) AndAlso Not IsNothing(row.Cells(7).Value) Then
                    If Not String.IsNullOrEmpty(row.Cells(7).Value.ToString.Trim) Then
                        IsDetailCheck = True

                    End If
                End If
                ' Column 11 defaults to 1 when it is empty. The same value is passed as a field
                ' and used to ask GetNextRegisterChequesNo for a number, so each row gets its
                ' number after the previous row has been inserted.
                Dim recIg As Integer = 1
                If Not IsDBNull(row.Cells(11).Value) AndAlso Not IsNothing(row.Cells(11).Value) Then
                    recIg = row.Cells(11).Value
                End If
                ' Checked before every insert, so in demo mode an import can stop part way once
                ' the count passes 20, and the rows already inserted remain.
                If bActiveDemo = True Then
                    If objMain.getMaxCheuqeForDemoVersion() > 20 Then
                        MsgBox("(عدد الشيكات المسموح اضافتها على النسخة التجريبية (20" & vbCrLf & vbCrLf & "      هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة    ")
                        Exit Sub
                    End If

                End If

                Dim ProcDatestr As String
                ' An empty date cell in column 4 is sent as 0. Otherwise the cell is parsed with
                ' CDate and the result of getdateValuetoDB is converted with CInt, so that result
                ' must be numeric text.
                If Not String.IsNullOrEmpty(row.Cells(4).Value) Then
                    ProcDatestr = getdateValuetoDB(CDate(row.Cells(4).Value))
                Else
                    ProcDatestr = "0"
                End If
                ' Grid columns are mapped to arguments in the order 9, 5, 3, the selected
                ' currency, 6, 8, 10, then 1, then the bank name text from column 2. Today is
                ' passed twice as an integer from yyyyMMdd, which always has eight digits.
                objMain.insertCheque(index, CInt(ProcDatestr),
                           ADRetriveEmptyIfDBNull(row.Cells(9).Value).Trim(),
                            ADRetriveEmptyIfDBNull(row.Cells(5).Value).Trim(),
                            ADRetriveEmptyIfDBNull(row.Cells(3).Value), cmbcurrency.SelectedValue,
                            ADRetriveEmptyIfDBNull(row.Cells(6).Value).Trim(),
                            ADRetriveEmptyIfDBNull(row.Cells(8).Value).Trim(),
                            ADRetriveEmptyIfDBNull(row.Cells(10).Value).Trim(),
                            CInt(Now.Date.ToString("yyyyMMdd")),
                            "", 0, IsDetailCheck, ADRetriveEmptyIfDBNull(row.Cells(1).Value), "",
                           ADRetriveEmptyIfDBNull(row.Cells(2).Value), recIg, objMain.GetNextRegisterChequesNo(recIg), CInt(Now.Date.ToString("yyyyMMdd")), 0, RecID, 0)

            Next

            ' Reached only after every row has been inserted; the main form refreshes before the
            ' success message and the close.
            frmM.fillChequeWaitNo()
            Using obj As New frmMessage
                obj.cBackColor = Color.Transparent
                obj.lblMessage.Text = "تم الاستيراد بنجاح "
                obj.ShowDialog()
            End Using
            Me.Close()
        Catch ex As Exception
            ' Any failure, such as a column 11 value that cannot become an Integer, is only
            ' logged. Rows inserted before it remain, and the form stays open with OK disabled.
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the grid and disables OK when a file is chosen, so newly loaded data always has to be
    ''' validated again. A cancelled dialog leaves the grid and buttons unchanged.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Dim _WaitWndFun As New WaitWndFun()
        Try
            Using dialog As New OpenFileDialog()
                dialog.Title = "Select your Excel file"
                dialog.Filter = "Microsoft Excel|*.xl*"
                dialog.RestoreDirectory = False

                If dialog.ShowDialog = DialogResult.OK Then
                    txtFilePath.Text = dialog.FileName
                    btnOk.Enabled = False
                    DGVSales.Rows.Clear()
                    Dim lan As String
                    If language = "ar-JO" Then
                        lan = "ar_name"
                    Else
                        If language = "en-GB" Then
                            lan = "en_name"
                        Else
                            lan = "fr_name"
                        End If
                    End If
                    Try
                        ' The license must be set before ExcelFile.Load. In this mode the library
                        ' throws once a sheet has more than 150 rows, which the Catch below
                        ' reports.
                        SpreadsheetInfo.SetLicense("FREE-LIMITED-KEY")
                        Dim ef As ExcelFile = ExcelFile.Load(dialog.FileName)
                        ' The wait window appears only after the workbook has loaded. The outer
                        ' Finally closes it on every path.
                        _WaitWndFun.Show("جاري تحميل بيانات ملف الإكسل .. يرجى الانتظار")
                        Dim ws As ExcelWorksheet = ef.Worksheets(0)
                        ' Every row from the first is read as data, with no header skipped.
                        ' Reading stops at the first row whose column A is empty, so rows after a
                        ' gap are never loaded.
                        For r As Integer = 0 To ws.Rows.Count - 1
                            Dim row As ExcelRow = ws.Rows(r)
                            If IsDBNull(row.Cells(0).Value) OrElse IsNothing(row.Cells(0).Value) = True Then
                                Exit For
                            End If

                            DGVSales.Rows.Add()
                            ' Rows(r) is the row just added, because the grid was cleared and
                            ' exactly one row is added for each r. Column 0 gets a 1-based serial,
                            ' so sheet row 0 becomes serial 1.
                            DGVSales.Rows(r).Cells(0).Value = DGVSales.Rows.Count
                            DGVSales.Rows(r).Cells(1).Value = row.Cells(0).Value
                            ' A numeric column B is treated as a bank id and replaced by that
                            ' bank's name, for example 12 becomes the name of bank 12 in lan. If
                            ' the lookup fails, a fixed placeholder text is kept, and OK rejects
                            ' it later. A value that is not numeric is copied unchanged as the
                            ' bank name.
                            If Not IsDBNull(row.Cells(1).Value) AndAlso IsNumeric(row.Cells(1).Value) Then
                                Dim bankn As String = "غير صحيح"
                                Try
                                    bankn = objTools.GetBankName(CountryValue, CInt(row.Cells(1).Value), lan).Rows(0)(0)

                                Catch ex As Exception

                                End Try
                                DGVSales.Rows(r).Cells(2).Value = bankn
                            Else

                                DGVSales.Rows(r).Cells(2).Value = row.Cells(1).Value
                            End If
                            ' Sheet columns C to K move into grid columns 3 to 11, one place to
                            ' the right. From column 6 onward each copy is guarded, so a cell that
                            ' fails to copy stays empty instead of aborting the load.
                            DGVSales.Rows(r).Cells(3).Value = row.Cells(2).Value
                            DGVSales.Rows(r).Cells(4).Value = row.Cells(3).Value
                            DGVSales.Rows(r).Cells(5).Value = row.Cells(4).Value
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

                        Next
                        FitRowHeights(DGVSales)
                        DGVSales.Refresh()
                    Catch ex As Exception
                        ' Only the free-license row-limit error gets its own message. Any other
                        ' load error clears the grid and shows the error.
                        If ex.Message.ToLower.Contains("free version is limited to 150 rows and 5 sheets") Then
                            MsgBox(" الحد الأقصى لعدد الأسطر المستورده هو 150")
                        Else
                            DGVSales.Rows.Clear()
                            MsgBox("تعذر تحميل ملف الإكسل" & vbCrLf & ex.Message)
                        End If

                    End Try
                    ' Validate becomes available only when at least one row is loaded, including
                    ' rows loaded before a load error.
                    If DGVSales.Rows.Count > 0 Then
                        btnValidate.Enabled = True
                    Else
                        btnValidate.Enabled = False
                    End If
                End If

            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        Finally
            _WaitWndFun.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Releases the COM reference and forces a garbage collection. Any release error is swallowed,
    ''' so cleanup never throws.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub btnValidate_Click(sender As Object, e As EventArgs) Handles btnValidate.Click
        Try

            Using obj As New frmValidatepaychq
                ' frmValidatepaychq receives the grid itself. OK is enabled only when it returns
                ' True, and any other result disables OK again.
                If obj.sStartForm(DGVSales) = True Then
                    btnOk.Enabled = True
                Else
                    btnOk.Enabled = False
                End If
            End Using
        Catch ex As Exception

            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try

    End Sub
    ''' <summary>
    ''' Binds every currency, shown in the language's name column. It then preselects the first
    ''' currency tied to CountryValue, if there is one. The currency selected when OK is pressed is
    ''' written to every imported cheque.
    ''' </summary>
    Private Sub FillCurrencyRec()
        Try
            Me.cmbcurrency.ValueMember = "id"
            If language = "ar-JO" Then
                Me.cmbcurrency.DisplayMember = "ar_name"
            Else
                If language = "en-GB" Then
                    Me.cmbcurrency.DisplayMember = "en_name"
                Else
                    Me.cmbcurrency.DisplayMember = "fr_name"
                End If
            End If

            Dim table As New DataTable
            table = objTools.GetcurrencyRec()
            cmbcurrency.DataSource = table
            Dim tableCyrncybyc As New DataTable

            tableCyrncybyc = objTools.GetcurrencybyCountry(CountryValue)
            If tableCyrncybyc.Rows.Count > 0 Then
                cmbcurrency.SelectedValue = tableCyrncybyc.Rows(0)("id")
            End If

        Catch ex As Exception

            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)

        End Try
    End Sub


    ''' <summary>
    ''' Sets up the form in order: the bank tooltip, the grid display, the export grid, and finally
    ''' the currency list.
    ''' </summary>
    Private Sub frmImportCheque_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim objbank As DataTable
        Dim lan As String
        Dim st As String
        Try
            objbank = New DataTable
            objbank = objTools.GetBank(CountryValue, "")
            st = ""
            If language = "ar-JO" Then
                lan = "ar_name"
            Else
                If language = "en-GB" Then
                    lan = "en_name"
                Else
                    lan = "fr_name"
                End If
            End If
            ' Builds one "id name" line per bank of the country for the tooltip, so the user can
            ' see which numeric ids Browse accepts in column B.
            For Each row As DataRow In objbank.Rows
                st = st & "  " & row("id") & "  " & row(lan) & "   " & vbCrLf

            Next
            ToolTip1.SetToolTip(Me.lblInfo, st)
            ' Affects only how column 4 is displayed. The value itself is still parsed by CDate
            ' when it is inserted.
            DGVSales.Columns(4).DefaultCellStyle.Format = "dd/MM/yyyy"
            ' Under Mono, AutoResizeRows makes rows too short to draw their (Arabic) text and ignores
            ' MinimumHeight, so rows are kept tall enough here.
            AddHandler DGVSales.RowHeightChanged, Sub(s As Object, ev As DataGridViewRowEventArgs) ev.Row.Height = Math.Max(ev.Row.Height, 44)

            ' Fills the grid that btnDownload exports.
            DGVPayCheq.DataSource = objTools.GetBankExport(CountryValue)
            FillCurrencyRec()
        Catch ex As Exception

            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)

        End Try
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            If DGVSales.SelectedRows.Count > 0 Then
                Dim re As DialogResult = MessageBox.Show("حذف سطر  ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading)
                If re = System.Windows.Forms.DialogResult.Yes Then
                    ' Removes only the first selected row. The serials are then renumbered from 1
                    ' so they stay consecutive with the row order that OK reports.
                    Dim index As Integer = DGVSales.SelectedRows(0).Index
                    DGVSales.Rows.RemoveAt(index)
                    For r As Integer = 0 To DGVSales.Rows.Count - 1

                        DGVSales.Rows(r).Cells(0).Value = (r + 1)
                    Next
                    FitRowHeights(DGVSales)
                    DGVSales.Refresh()
                End If
            End If
        Catch ex As Exception

            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)

        End Try

    End Sub

    Private Sub DGVSales_SelectionChanged(sender As Object, e As EventArgs) Handles DGVSales.SelectionChanged
        ' Delete is available only while a row is selected.
        If DGVSales.SelectedRows.Count > 0 Then
            btnDelete.Enabled = True
        Else
            btnDelete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Exports the visible columns of DGVPayCheq to a new workbook through Excel automation. The
    ''' thread culture is switched to Excel's UI language while the automation runs and is restored
    ''' in Finally on every path.
    ''' </summary>
    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        Dim MyApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim oldCI As System.Globalization.CultureInfo =
        System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            If SaveFileDialog1.FileName = "" Then
                Exit Sub
            End If
            MyApp = New Microsoft.Office.Interop.Excel.Application
            Dim MyBook As Microsoft.Office.Interop.Excel.Workbook
            Dim MySheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim mapCI As System.Globalization.CultureInfo
            ' The culture comes from the LCID that Excel reports for its user interface.
            mapCI =
          New System.Globalization.CultureInfo(MyApp.Application.LanguageSettings.LanguageID(
          Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
            System.Threading.Thread.CurrentThread.CurrentCulture = mapCI
            Dim i As Integer
            Dim j As Integer
            MyApp.Workbooks.Add()
            MyBook = MyApp.ActiveWorkbook
            MySheet = CType(MyBook.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet)

            MySheet.DisplayRightToLeft = True
            MySheet.Cells.Font.Name = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
            MySheet.Cells.Font.Size = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size

            ' intRecBottom counts sheet columns. It starts at 1 and is increased before each
            ' visible column, so the first visible column lands in column B, and it is reset to 1
            ' for every grid row.
            Dim intRecRight As Integer = 1
            Dim intRecBottom As Integer = 1
            For i = 0 To DGVPayCheq.RowCount - 1
                For j = 0 To DGVPayCheq.ColumnCount - 1
                    If DGVPayCheq.Columns(j).Visible = True Then
                        intRecBottom = intRecBottom + 1
                        ' Headers go on sheet row 4 and are written only while the first grid row
                        ' is processed. Grid row i goes on sheet row i + 5. For example, with
                        ' three visible columns the first data row fills B5 to D5. A grid with no
                        ' rows produces no headers either.
                        If i = 0 Then
                            MySheet.Cells(4, intRecBottom).value = DGVPayCheq.Columns(j).HeaderText()
                            intRecRight = intRecRight + 1
                        End If

                        MySheet.Cells(i + 5, intRecBottom).value = DGVPayCheq.Rows(i).Cells(j).Value
                    End If

                Next
                intRecBottom = 1
            Next
            ' UsedRange covers the header and data block, so the thin borders frame exactly the
            ' cells written.
            Dim ObjB = MySheet.UsedRange.Borders
            ObjB.LineStyle = XlLineStyle.xlContinuous
            ObjB.Weight = XlBorderWeight.xlThin
            ObjB.ColorIndex = XlColorIndex.xlColorIndexAutomatic
            ObjB = Nothing

            MySheet.Cells.EntireColumn.AutoFit()


            ' The order matters: save, close the workbooks, quit Excel, then release the sheet,
            ' the book and the application before the saved file is opened with its default
            ' handler.
            MyBook.SaveAs(SaveFileDialog1.FileName)
            MyApp.Workbooks.Close()
            MyApp.Quit()
            releaseObject(MySheet)
            releaseObject(MyBook)
            releaseObject(MyApp)
            MyApp = Nothing
            Process.Start(SaveFileDialog1.FileName)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
            If MyApp IsNot Nothing Then
                ' On failure the running Excel instance is passed to QuitExcel and released, so it
                ' does not stay open after an error.
                QuitExcel(MyApp)
                releaseObject(MyApp)
            End If
        Finally
            System.Threading.Thread.CurrentThread.CurrentCulture = oldCI
        End Try

    End Sub
    Private Sub btnDownloadTemp_Click(sender As Object, e As EventArgs) Handles btnDownloadTemp.Click
        Try

            ' Changes the protocol setting for the whole process, not only for this download.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

            ' Show Save File Dialog
            Dim dlgSave As New SaveFileDialog()
            dlgSave.Title = "Select the location to save the file"
            dlgSave.FileName = "import.xlsx"
            dlgSave.Filter = "Excel Files (*.xlsx)|*.xlsx|All Files (*.*)|*.*"

            Dim savePath As String = ""
            ' Cancelling the dialog only shows an information message and downloads nothing.
            If dlgSave.ShowDialog() = DialogResult.OK Then
                savePath = dlgSave.FileName
            Else
                MessageBox.Show("Download canceled. No file selected.", "Download", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            Dim url1 As String = "https://downloads.example/download/import%20exl_ar.xlsx"
            Dim url2 As String = "https://downloads.example/download/import%20exl_en.xlsx"

            Dim url11 As String = "https://mirror.example/download/import%20exl_ar.xlsx"
            Dim url21 As String = "https://mirror.example/download/import%20exl_en.xlsx"

            ' Get the primary URL from the selected language
            Dim primaryUrl As String = If(language = "ar-JO", url1, url2)
            ' ar-JO gets one template file and every other language gets the other one, each with
            ' a primary address and a fallback address.
            Dim FalBackUrl As String = If(language = "ar-JO", url11, url21)
            ' Download the file 
            Using client As New WebClient()
                Try
                    ' Only when the primary download throws is the fallback tried. If both fail,
                    ' the new exception reaches the outer Catch, which logs it and shows its text
                    ' to the user.
                    client.DownloadFile(primaryUrl, savePath)
                Catch ex As Exception
                    ' Log the failure of the primary URL
                    WriteToLog("Primary URL failed: " & primaryUrl & vbCrLf & ex.Message)

                    ' Attempt to download from the fallback URL
                    Try
                        client.DownloadFile(FalBackUrl, savePath)
                    Catch ex2 As Exception
                        ' Log the failure of the fallback URL
                        WriteToLog("Fallback URL failed: " & FalBackUrl & vbCrLf & ex2.Message)

                        ' Both downloads failed
                        Throw New Exception("Both primary and fallback URLs failed. Please check your connection and try again.")
                    End Try
                End Try


            End Using

            ' Open the downloaded file automatically
            System.Diagnostics.Process.Start(savePath)

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf)
            MessageBox.Show("An error occurred: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    Private Sub Label18_Click(sender As Object, e As EventArgs) Handles Label18.Click
        ' Opens a fixed web address with the system's default handler.
        System.Diagnostics.Process.Start("https://youtu.be/JhplgWsX3VI?si=S8y3XEAe5BAzWZb_")
    End Sub
End Class
