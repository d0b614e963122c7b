' Imports payable cheques from the first worksheet of an Excel file into a grid, then lets the
' user delete and validate rows and save each one as a payable cheque. The buttons must be used in
' order. Browsing fills the grid and enables Validate only when rows were read. A successful
' validation enables OK, and OK saves. Grid column 0 holds a 1-based row number that error
' messages quote, and the other columns take the sheet's columns shifted by one. Bank names are
' matched in the ar_name, en_name or fr_name column by the current language, with fr_name used for
' any language other than the two named.
Imports GemBox.Spreadsheet
Public Class frmImportPayableChq
    Dim bCancel As Boolean = True

    ''' <summary>
    ''' Shows the form modally, so the caller resumes only after the form closes, either through
    ''' OK's final Close or by the user.
    ''' </summary>
    Sub sStartForm()
        Try
            Me.ShowDialog()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Saves the grid in two passes. The first pass checks every bank name and stops at the first
    ''' one that does not match. The second pass inserts one payable cheque per row.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Try
            Dim i As Integer
            bCancel = False
            ' The currency combo is bound here and preset to the first currency listed for the
            ' country. If the country has none, the combo keeps the item chosen by the binding,
            ' and that currency is sent with every row.
            cmbcurrency.ValueMember = "id"
            If language = "ar-JO" Then
                cmbcurrency.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                cmbcurrency.DisplayMember = "en_name"
            Else
                cmbcurrency.DisplayMember = "fr_name"
            End If
            Dim List_CurrencyDetails As DataTable = New DataTable
            List_CurrencyDetails = objTools.GetcurrencyRec()

            cmbcurrency.DataSource = List_CurrencyDetails
            Dim tbcurrency As DataTable = New DataTable
            tbcurrency = objTools.GetcurrencybyCountry(CountryValue)
            If tbcurrency.Rows.Count > 0 Then
                cmbcurrency.SelectedValue = tbcurrency.Rows(0)("id")
            End If
            Dim tbSearchColumnname As String
            ' set columnname for search 
            If language = "ar-JO" Then
                tbSearchColumnname = "ar_name"
            ElseIf language = "en-GB" Then
                tbSearchColumnname = "en_name"
            Else
                tbSearchColumnname = "fr_name"
            End If

            For Each row As DataGridViewRow In DGVSales.Rows
                If objTools.GetBankcatchByName(CountryValue, row.Cells(2).Value, tbSearchColumnname).Rows.Count = 0 Then
                    ' The row number comes from grid column 0, which browsing and deleting keep
                    ' 1-based and in sequence. Nothing has been inserted yet at this point.
                    MsgBox("اسم البنك غير صحيح في السطر " & row.Cells(0).Value)
                    Exit Sub
                End If
            Next

            ' OK is off from the first insert, so a row failing part way cannot be followed by a
            ' second OK that saves the rows before it again; a new validation turns it back on.
            btnOk.Enabled = False
            For Each row As DataGridViewRow In DGVSales.Rows
                Dim tbbankcatch As New DataTable
                ' The bank name shown in the grid is looked up again in the current language
                ' column. Every name was checked before this loop, so no row is inserted
                ' when one of them does not match.
                tbbankcatch = objTools.GetBankcatchByName(CountryValue, row.Cells(2).Value, tbSearchColumnname)
                ' If a name matches several banks, the first returned row's id is used.
                Dim idbank As Integer = tbbankcatch.Rows(0)("id")
                Dim checkstate As Boolean = False
                ' Any value present in column 7, whatever it holds, marks the cheque as checked.
                ' Only an empty or null cell leaves it unchecked.
                If Not (IsDBNull(row.Cells(7).Value)) AndAlso Not (IsNothing(row.Cells(7).Value)) Then
                    checkstate = True
                End If
                ' A row with an empty book cell goes into book 1.
                Dim bookNumber As Integer = 1
                If Not (IsDBNull(row.Cells(11).Value)) AndAlso Not (IsNothing(row.Cells(11).Value)) Then
                    bookNumber = row.Cells(11).Value
                End If
                Dim keepername As String = ""
                Dim tbChqKeeping As New DataTable
                ' The keeping id defaults to 1. The keeper name is always read from ar_name,
                ' whatever the language, and stays empty when no keeping row has that id.
                Dim keepingid As Integer = 1
                If Not (IsDBNull(row.Cells(9).Value)) AndAlso Not (IsNothing(row.Cells(9).Value)) Then
                    keepingid = row.Cells(9).Value
                End If
                tbChqKeeping = objMain.GetChqKeepingbyid(keepingid)
                If tbChqKeeping.Rows.Count > 0 Then
                    keepername = tbChqKeeping.Rows(0)("ar_name").ToString()
                End If
                ' The default is today written as an eight-digit yyyyMMdd string, which the
                ' implicit conversion turns into the matching integer. A date in column 10
                ' replaces it through getdateValuetoDB.
                Dim dateAdd As Integer = Now.Date.ToString("yyyyMMdd")
                If Not (IsDBNull(row.Cells(10).Value)) AndAlso Not (IsNothing(row.Cells(10).Value)) Then
                    dateAdd = getdateValuetoDB(row.Cells(10).Value)
                End If
                ' The next cheque number for the row's book is requested just before that row's
                ' insert. Grid cells 2 and 1 give the bank name and the sheet's first column, cell
                ' 4 the date, and cells 5, 6 and 8 are trimmed.
                objMain.insertPayableCheque(objMain.GetNextPayableChequesNo(bookNumber), idbank, ADRetriveEmptyIfDBNull(row.Cells(2).Value), ADRetriveEmptyIfDBNull(row.Cells(1).Value), "0", "", getdateValuetoDB(row.Cells(4).Value), ADRetriveEmptyIfDBNull(row.Cells(5).Value).Trim(), ADRetriveEmptyIfDBNull(row.Cells(3).Value), cmbcurrency.SelectedValue, ADRetriveEmptyIfDBNull(row.Cells(6).Value).Trim(), dateAdd, checkstate, ADRetriveEmptyIfDBNull(row.Cells(8).Value).Trim(), keepingid, keepername, bookNumber, i, 0)
            Next
            Using F As New frmMessage
                F.cBackColor = Color.Transparent
                F.lblMessage.Text = "تم الاستيراد بنجاح "
                F.ShowDialog()
            End Using
            ' Closing here is what lets sStartForm return after a successful import.
            Me.Close()
        Catch ex As Exception
            ' A failure is only logged. The form stays open with OK disabled, and rows inserted
            ' before the failure remain.
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Dim cwf As New WaitWndFun
        Try
            Using openFileDialog As New OpenFileDialog()
                openFileDialog.Title = "Select your Excel file"
                openFileDialog.Filter = "Microsoft Excel|*.xl*"
                openFileDialog.RestoreDirectory = False
                ' Cancelling the dialog leaves the grid and the buttons as they were.
                If openFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                    txtFilePath.Text = openFileDialog.FileName
                    ' A new file discards the grid and turns OK off, so the new rows must pass
                    ' Validate before they can be saved.
                    btnOk.Enabled = False
                    Call DGVSales.Rows.Clear()
                    Dim tbSearchColumnname As String
                    ' set columnname for search 
                    If language = "ar-JO" Then
                        tbSearchColumnname = "ar_name"
                    ElseIf language = "en-GB" Then
                        tbSearchColumnname = "en_name"
                    Else
                        tbSearchColumnname = "fr_name"
                    End If
                    Try


                        SpreadsheetInfo.SetLicense("FREE-LIMITED-KEY")
                        Dim ef As ExcelFile = ExcelFile.Load(openFileDialog.FileName)
                        ' The wait window appears only after the workbook has loaded. The Finally
                        ' block closes it on every path.
                        cwf.Show("جاري تحميل بيانات ملف الإكسل .. يرجى الانتظار")

                        Dim ws As ExcelWorksheet = ef.Worksheets(0)

                        ' Iterating through a collection using the classical FOR statement.
                        For i As Integer = 0 To ws.Rows.Count - 1

                            ' Read value from a cell.
                            Dim row As ExcelRow = ws.Rows(i)
                            ' The first row whose first cell is empty ends the import, so any rows
                            ' after a blank line are ignored.
                            If IsDBNull(row.Cells(0).Value) OrElse IsNothing(row.Cells(0).Value) Then
                                Exit For
                            End If
                            DGVSales.Rows.Add()
                            ' The grid was cleared and rows are added in sheet order, so grid row
                            ' i matches sheet row i. Setting cell 0 to the count numbers rows from
                            ' 1: the first sheet row gets 1.
                            DGVSales.Rows(i).Cells(0).Value = DGVSales.Rows.Count
                            DGVSales.Rows(i).Cells(1).Value = row.Cells(0).Value
                            ' A numeric bank cell is taken as a bank id, and its name is looked
                            ' up. For example, 12 shows the name of bank 12, or the placeholder
                            ' text if the lookup throws. A non-numeric cell is copied as the name
                            ' and checked by name only on OK.
                            If Not IsDBNull(row.Cells(1).Value) AndAlso IsNumeric(row.Cells(1).Value) Then
                                Dim bankname As String = "غير صحيح"
                                Try
                                    bankname = objTools.GetBankcatchName(CountryValue, CInt(row.Cells(1).Value), tbSearchColumnname).Rows(0).Item(0)
                                Catch ex As Exception

                                End Try
                                DGVSales.Rows(i).Cells(2).Value = bankname
                            Else
                                DGVSales.Rows(i).Cells(2).Value = row.Cells(1).Value
                            End If
                            DGVSales.Rows(i).Cells(3).Value = row.Cells(2).Value
                            DGVSales.Rows(i).Cells(4).Value = row.Cells(3).Value
                            DGVSales.Rows(i).Cells(5).Value = row.Cells(4).Value
                            ' Each remaining cell is copied in its own Try, so a cell that cannot
                            ' be read is left empty instead of abandoning the row.
                            Try
                                DGVSales.Rows(i).Cells(6).Value = row.Cells(5).Value
                            Catch ex As Exception
                                DGVSales.Rows(i).Cells(6).Value = Nothing
                            End Try
                            Try
                                DGVSales.Rows(i).Cells(7).Value = row.Cells(6).Value
                            Catch ex As Exception
                                DGVSales.Rows(i).Cells(7).Value = Nothing
                            End Try
                            Try
                                DGVSales.Rows(i).Cells(8).Value = row.Cells(7).Value
                            Catch ex As Exception
                                DGVSales.Rows(i).Cells(8).Value = Nothing
                            End Try
                            Try
                                DGVSales.Rows(i).Cells(9).Value = row.Cells(8).Value
                            Catch ex As Exception
                                DGVSales.Rows(i).Cells(9).Value = Nothing
                            End Try
                            Try
                                DGVSales.Rows(i).Cells(10).Value = row.Cells(9).Value
                            Catch ex As Exception
                                DGVSales.Rows(i).Cells(10).Value = Nothing
                            End Try

                            Try
                                DGVSales.Rows(i).Cells(11).Value = row.Cells(10).Value
                            Catch ex As Exception
                                DGVSales.Rows(i).Cells(11).Value = Nothing
                            End Try

                        Next
                        FitRowHeights(DGVSales)
                        DGVSales.Refresh()
                    Catch ex As Exception
                        ' The row limit is only detected by matching this exact message text,
                        ' case-insensitively. Any other load error clears the grid and shows
                        ' the error.
                        If ex.Message.ToLower.Contains("free version is limited to 150 rows and 5 sheets") Then
                            MsgBox(" الحد الأقصى لعدد الأسطر المستورده هو 150")
                        Else
                            DGVSales.Rows.Clear()
                            MsgBox("تعذر تحميل ملف الإكسل" & vbCrLf & ex.Message)
                        End If
                    End Try
                    ' Validate follows the grid's row count, including after the row-limit
                    ' message, where the grid is not cleared.
                    If DGVSales.Rows.Count > 0 Then
                        btnValidate.Enabled = True
                    Else
                        btnValidate.Enabled = False
                    End If
                End If
            End Using
        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        Finally
            cwf.Close()
        End Try
    End Sub

    Private Sub btnValidate_Click(sender As Object, e As EventArgs) Handles btnValidate.Click
        Try
            ' The validation form works on this grid directly. Its result alone decides whether OK
            ' is enabled.
            Using object1 As New frmValidatepaychq
                object1.Payable = True
                If object1.sStartForm(DGVSales) Then
                    btnOk.Enabled = True
                Else
                    btnOk.Enabled = False
                End If
            End Using

        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub frmImportCheque_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim tb As New DataTable
            ' The tooltip lists each bank's id and name in the current language, the ids being
            ' what a numeric bank cell in the sheet is looked up by.
            tb = objTools.Getbankcatch(CountryValue, "")
            Dim textinfo = ""
            Dim tbSearchColumnname As String
            ' set columnname for search 
            If language = "ar-JO" Then
                tbSearchColumnname = "ar_name"
            ElseIf language = "en-GB" Then
                tbSearchColumnname = "en_name"
            Else
                tbSearchColumnname = "fr_name"
            End If
            For Each row As DataRow In tb.Rows
                textinfo = textinfo & "  " & row("id") & "  " & row(tbSearchColumnname) & "   " & vbCrLf
            Next
            ToolTip1.SetToolTip(lblInfo, textinfo)
            ' Columns 4 and 10 are the two values that OK converts with getdateValuetoDB.
            Me.DGVSales.Columns(4).DefaultCellStyle.Format = "dd/MM/yyyy"
            Me.DGVSales.Columns(10).DefaultCellStyle.Format = "dd/MM/yyyy"
            ' Under Mono, AutoResizeRows makes rows too short to draw their (Arabic) text and ignores
            ' MinimumHeight, so rows are kept tall enough here.
            AddHandler DGVSales.RowHeightChanged, Sub(s As Object, ev As DataGridViewRowEventArgs) ev.Row.Height = Math.Max(ev.Row.Height, 44)
        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Try
            If DGVSales.SelectedRows.Count > 0 Then
                If MessageBox.Show("حذف سطر  ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = DialogResult.Yes Then
                    ' Only the first selected row is removed. The others are then renumbered from
                    ' 1 so the numbers quoted by OK's message stay in sequence.
                    Dim idx As Integer = DGVSales.SelectedRows(0).Index
                    DGVSales.Rows.RemoveAt(idx)
                    For i = 0 To DGVSales.Rows.Count - 1
                        DGVSales.Rows(i).Cells(0).Value = i + 1
                    Next
                    FitRowHeights(DGVSales)
                    DGVSales.Refresh()
                End If
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Delete is enabled only while a row is selected.
    ''' </summary>
    Private Sub DGVSales_SelectionChanged(sender As Object, e As EventArgs) Handles DGVSales.SelectionChanged
        If DGVSales.SelectedRows.Count > 0 Then
            btnDelete.Enabled = True
        Else
            btnDelete.Enabled = False
        End If
    End Sub
End Class
