' Shows a six-month grid of per-client cheque and receivable figures for a main bank and its
' branch banks, starting from the month of sDate. The caller sets sDate, eDate and iBank before
' the form loads. Load then labels the month columns and calls FillGridView, which gets the client
' list for the whole period and then runs one query per client per month. The two combo boxes
' filter the report and rebuild it. Toolbar actions print the grid, export it to Excel, change the
' stored screen font, reopen the search dialog or close the hosting tab.
Imports System.IO
Public Class frmMonthlyCustomerAnalysisReceivable
    Public dt As New DataTable
    Public sSql As String
    Dim sColName As String
    ''' <summary>
    ''' sDate is the first month of the window and is also the header base, so FillGridView must put
    ''' it back after stepping it forward; eDate's month end bounds the client-list queries.
    ''' </summary>
    Public sDate, eDate As Date
    ''' <summary>
    ''' Main bank id; FillGridView expands it to its branch bank ids.
    ''' </summary>
    Public iBank As Integer
    Dim bIsForLoad As Boolean = True
    ''' <summary>
    ''' Kept as a field so the dialog keeps the last chosen font between clicks of the font button.
    ''' </summary>
    Dim FontDialogScreen As New System.Windows.Forms.FontDialog
    ''' <summary>
    ''' The thread cultures are set before InitializeComponent so that the designer code loads its
    ''' localized resources for the global language.
    ''' </summary>
    Sub New()

        ' This call is required by the Windows Form Designer.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmTaxpayersCardTables_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try


        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)

        End Try
    End Sub
    ''' <summary>
    ''' Adds the extended style bit to the base params each time the window handle is created.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim handleparam As CreateParams = MyBase.CreateParams
            handleparam.ExStyle = handleparam.ExStyle Or &H2000000
            Return handleparam
        End Get
    End Property

    Private Sub frmTaxpayersSearch_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Try
            ' Setting these indexes raises SelectedIndexChanged if the index changes, which runs
            ' FillGridView through ComboBox1_SelectedIndexChanged before the explicit call below.
            ComboBox1.SelectedIndex = 0
            ComboBox2.SelectedIndex = 0
            ' Columns 2 to 7 hold the six months; each header is a prefix plus the month number,
            ' so an sDate in month 11 gives suffixes 11, 12, 1, 2, 3, 4, because AddMonths rolls
            ' into the next year.
            If language = "ar-JO" Then
                DGVPayCheq.Columns(2).HeaderText = "شهر" & sDate.Month
                DGVPayCheq.Columns(3).HeaderText = "شهر" & sDate.AddMonths(1).Month
                DGVPayCheq.Columns(4).HeaderText = "شهر" & sDate.AddMonths(2).Month
                DGVPayCheq.Columns(5).HeaderText = "شهر" & sDate.AddMonths(3).Month
                DGVPayCheq.Columns(6).HeaderText = "شهر" & sDate.AddMonths(4).Month
                DGVPayCheq.Columns(7).HeaderText = "شهر" & sDate.AddMonths(5).Month
            Else
                DGVPayCheq.Columns(2).HeaderText = "Month" & sDate.Month
                DGVPayCheq.Columns(3).HeaderText = "Month" & sDate.AddMonths(1).Month
                DGVPayCheq.Columns(4).HeaderText = "Month" & sDate.AddMonths(2).Month
                DGVPayCheq.Columns(5).HeaderText = "Month" & sDate.AddMonths(3).Month
                DGVPayCheq.Columns(6).HeaderText = "Month" & sDate.AddMonths(4).Month
                DGVPayCheq.Columns(7).HeaderText = "Month" & sDate.AddMonths(5).Month
            End If
            ' Rows are added by hand in FillGridView, so the grid must not build columns of its
            ' own.
            DGVPayCheq.AutoGenerateColumns = False
            EnableDisableToolBar(True)
            FillGridView()
            bIsForLoad = False

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    Private Sub EnableDisableToolBar(ByVal bEnable As Boolean)
        Try

            If bEnable Then
                If DGVPayCheq.SelectedCells.Count > 0 Then
                End If
            Else
            End If
            ' With bEnable True, both buttons are on and the grid is read-only.
            TSBFont.Enabled = bEnable
            TSBPrint.Enabled = bEnable
            DGVPayCheq.ReadOnly = bEnable
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Day 0 of the following month rolls back to the last day of intMonth: month 2 of a leap year
    ''' gives day 29, and month 12 asks for month 13, which rolls into the next January before
    ''' stepping back to the 31st.
    ''' </summary>
    Function GetLastDayOfMonth(ByVal intMonth, ByVal intYear) As Date
        Return DateSerial(intYear, intMonth + 1, 0)
    End Function
    ''' <summary>
    ''' Rebuilds the grid in two sections, first cheque clients and then receivable clients. Both
    ''' sections share the row counter j, so receivable rows follow the cheque rows and keep
    ''' counting. Each row costs six per-month queries on top of the one client-list query per
    ''' section.
    ''' </summary>
    Private Sub FillGridView()
        Dim newStartDate As Date = sDate
        Try
            Dim b As Boolean = True
            Dim e As Boolean = True
            ' ComboBox1 index 0 shows both sections, index 1 drops the cheque section and index 2
            ' drops the receivable section.
            If ComboBox1.SelectedIndex = 1 Then
                b = False
            ElseIf ComboBox1.SelectedIndex = 2 Then
                e = False
            End If
            ' Passed through unchanged to every report query; it is -1 unless ComboBox2 index 1 is
            ' selected, which makes it 0.
            Dim x As Integer = -1

            If ComboBox2.SelectedIndex = 1 Then
                x = 0
            End If
            Dim j As Integer = 0
            DGVPayCheq.Rows.Clear()
            Dim dt23 As New DataTable
            Dim bankid As String = ""
            ' Builds an SQL fragment such as "bankid in (3,7) " from the branch banks of iBank. If
            ' there are none, bankid stays an empty string and that empty filter is passed to the
            ' queries.
            dt23 = objTools.GetBranchBankBymainbank(iBank)
            Dim bankidlist As New List(Of String)
            For Each row As DataRow In dt23.Rows
                bankidlist.Add(row(0))
            Next
            If bankidlist.Count > 0 Then
                bankid = String.Join(",", bankidlist.ToArray)
                bankid = "bankid in (" & bankid & ") "
            End If
            If b Then
                Dim dt1 As New DataTable
                ' The client list covers sDate up to the last day of eDate's month. Column 1 of
                ' each row gets the first field of the result, which is also the client key for
                ' the per-month queries.
                dt1 = objMain.rptGetChequesClient(bankid, sDate.ToString("yyyyMMdd"), GetLastDayOfMonth(eDate.Month, eDate.Year).ToString("yyyyMMdd"), x)
                For Each row As DataRow In dt1.Rows
                    ' sDate is reset at the start of each row because the previous row left it
                    ' five months ahead.
                    sDate = newStartDate
                    DGVPayCheq.Rows.Add()
                    DGVPayCheq.Rows(j).Cells(0).Value = j + 1
                    DGVPayCheq.Rows(j).Cells(1).Value = row(0)
                    ' The first month starts at sDate itself, which may be mid-month, while the
                    ' later months start on day 1 because of the "yyyyMM" & "01" format.
                    DGVPayCheq.Rows(j).Cells(2).Value = objMain.rptGetChequesClientByMonth(bankid, sDate.ToString("yyyyMMdd"),
                                                                                           GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), row(0), x)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(3).Value = objMain.rptGetChequesClientByMonth(bankid, sDate.ToString("yyyyMM") & "01",
                                                                                           GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), row(0), x)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(4).Value = objMain.rptGetChequesClientByMonth(bankid, sDate.ToString("yyyyMM") & "01",
                                                                                           GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), row(0), x)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(5).Value = objMain.rptGetChequesClientByMonth(bankid, sDate.ToString("yyyyMM") & "01",
                                                                                           GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), row(0), x)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(6).Value = objMain.rptGetChequesClientByMonth(bankid, sDate.ToString("yyyyMM") & "01",
                                                                                           GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), row(0), x)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(7).Value = objMain.rptGetChequesClientByMonth(bankid, sDate.ToString("yyyyMM") & "01",
                                                                                           GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), row(0), x)
                    j += 1
                Next
            End If
            ' Restored between the sections so the receivable section starts from the same month
            ' as the cheque section.
            sDate = newStartDate
            If e Then
                Dim dt1 As New DataTable
                ' Mirrors the cheque section, using the receivable queries for both the client
                ' list and the monthly cells.
                dt1 = objMain.rptGetReceivableClient(bankid, sDate.ToString("yyyyMMdd"), GetLastDayOfMonth(eDate.Month, eDate.Year).ToString("yyyyMMdd"), x)
                For Each row As DataRow In dt1.Rows
                    sDate = newStartDate
                    DGVPayCheq.Rows.Add()
                    DGVPayCheq.Rows(j).Cells(0).Value = j + 1
                    DGVPayCheq.Rows(j).Cells(1).Value = row(0)
                    DGVPayCheq.Rows(j).Cells(2).Value = objMain.rptGetReceivableClientByMonth(bankid, sDate.ToString("yyyyMMdd"),
                                                                                           GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), row(0), x)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(3).Value = objMain.rptGetReceivableClientByMonth(bankid, sDate.ToString("yyyyMM") & "01",
                                                                                           GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), row(0), x)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(4).Value = objMain.rptGetReceivableClientByMonth(bankid, sDate.ToString("yyyyMM") & "01",
                                                                                           GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), row(0), x)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(5).Value = objMain.rptGetReceivableClientByMonth(bankid, sDate.ToString("yyyyMM") & "01",
                                                                                           GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), row(0), x)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(6).Value = objMain.rptGetReceivableClientByMonth(bankid, sDate.ToString("yyyyMM") & "01",
                                                                                           GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), row(0), x)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(7).Value = objMain.rptGetReceivableClientByMonth(bankid, sDate.ToString("yyyyMM") & "01",
                                                                                           GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), row(0), x)
                    j += 1
                Next
            End If
            ' Restored so the load headers and the next rebuild still see the original start
            ' month.
            sDate = newStartDate
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()

            ' Puts the current cell on the first row so the SelectionChanged handler sees a
            ' selection and can enable Refresh.
            If DGVPayCheq.RowCount > 0 Then
                DGVPayCheq.ClearSelection()

                DGVPayCheq.CurrentCell = DGVPayCheq.Rows(0).Cells(0)
                DGVPayCheq.Rows(0).Selected = True
            End If
        Catch ex As Exception
            ' Restores the shared start date before rethrowing, so a failed query does not leave
            ' sDate shifted forward by several months.
            sDate = newStartDate
            Throw ex
        End Try
    End Sub

    Private Sub TSBRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRefresh.Click
        Try
            ReloadDG()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the tab that is currently selected in frmM and shows the search dialog modally. It
    ''' then rebuilds this grid from whatever sDate, eDate and iBank hold once the dialog has
    ''' closed.
    ''' </summary>
    Private Sub ReloadDG()
        Try
            frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
            frmM.TabControl1.Refresh()
            ' When the last tab is removed, the tab control is hidden; otherwise the right-most
            ' remaining tab is selected.
            If frmM.TabControl1.TabPages.Count > 0 Then
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            Else
                frmM.TabControl1.Hide()
            End If
            Using x As New frmMonthlyCustomerAnalysisSearch
                x.ShowDialog()
            End Using

            FillGridView()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub TSBExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Loads the stored screen font into the dialog and saves the user's choice back as a converted
    ''' string. The grid is not restyled here.
    ''' </summary>
    Private Sub TSBFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBFont.Click
        Try

            Dim dt1 As New DataTable
            dt1 = objMain.GetReceivableCheqTableFont()
            Dim FontArr() As String
            Dim FontScreen As String = dt1.Rows(0)("screenFont")

            ' The stored value is "name;size" or "name,size", with the size perhaps carrying a
            ' "pt" suffix, so "Tahoma; 10pt" gives the name "Tahoma" and the size 10.
            If FontScreen.Contains(";") Then
                FontArr = FontScreen.Split(";")
            Else
                FontArr = FontScreen.Split(",")
            End If
            Try
                FontDialogScreen.Font = New Font(FontArr(0), CSng(FontArr(1).Replace("pt", "")))
            Catch ex As Exception
                ' If manual parsing fails, the converter reads the whole string; if that also
                ' fails, the dialog just keeps its previous font.
                Try
                    FontDialogScreen.Font = ConvertFont.ConvertFromString(dt1.Rows(0)("screenFont"))
                Catch ex2 As Exception
                End Try
            End Try
            If FontDialogScreen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                objMain.UpdateReceivableCheqTableFont(ConvertFont.ConvertToString(FontDialogScreen.Font))
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    Private Sub ReadFontColorOptions()
        Try
            ' Runs after data binding completes, so row heights are refitted to the current
            ' content.
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub DGVClientCard_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVPayCheq.SelectionChanged
        Try
            ' Refresh is available only while cells are selected and printing is enabled, which
            ' ties it to the EnableDisableToolBar state.
            If DGVPayCheq.SelectedCells.Count > 0 AndAlso TSBPrint.Enabled Then
                TSBRefresh.Enabled = True
            Else
                TSBRefresh.Enabled = False
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub TSBPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBPrint.Click
        PrintTable()
    End Sub
    Private Sub PrintTable()
        Try
            Using x As New frmMonthlyCustomerAnalysisPrinter
                x.sSource = "Monthly"
                ' Hands over the grid object itself, so the printer form reads the rows and
                ' headers as they are now, under the source tag "Monthly".
                x.DGVPayCheq = DGVPayCheq
                x.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub DGVClientCard_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVPayCheq.ColumnHeaderMouseClick
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                ' Only a right-click on a header records that column's name.
                sColName = DGVPayCheq.Columns(e.ColumnIndex).Name
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub DGVClientCard_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVPayCheq.DataBindingComplete
        ReadFontColorOptions()
    End Sub

    Private Sub TSBExportToExl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBToExcel.Click
        Dim x As Microsoft.Office.Interop.Excel.Application = Nothing
        ' The original culture is saved so that Finally can put it back even when the export fails
        ' or the user cancels.
        Dim CurCulture As System.Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try


            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            ' Exit Sub inside Try still runs Finally, which reassigns the unchanged culture.
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            If SaveFileDialog1.FileName = "" Then Exit Sub
            x = New Microsoft.Office.Interop.Excel.Application
            Dim wb As Microsoft.Office.Interop.Excel.Workbook
            Dim ws As Microsoft.Office.Interop.Excel.Worksheet
            ' The thread culture is switched to Excel's UI language while Excel is being
            ' automated; Finally restores it.
            Dim newCulture As System.Globalization.CultureInfo = New System.Globalization.CultureInfo(x.Application.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
            Threading.Thread.CurrentThread.CurrentCulture = newCulture

            x.Workbooks.Add()
            wb = x.ActiveWorkbook
            ws = CType(wb.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet)
            ws.DisplayRightToLeft = True
            With ws.Cells.Font
                .Name = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
                .Size = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size
            End With
            Dim iRow, iCol As Integer
            iRow = 1
            iCol = 1

            For i As Integer = 0 To DGVPayCheq.RowCount - 1
                ' Column 0, the row number, is skipped, and so are hidden columns. Visible columns
                ' fill sheet columns from 2 onward, because iCol is incremented before use.
                For j As Integer = 1 To DGVPayCheq.ColumnCount - 1
                    If DGVPayCheq.Columns(j).Visible Then
                        iCol += 1
                        If i = 0 Then
                            ' The headers are written once, on the first data row, into sheet row
                            ' 4; grid row i goes to sheet row i + 5.
                            ws.Cells(4, iCol).value = DGVPayCheq.Columns(j).HeaderText
                            iRow += 1
                        End If
                        ws.Cells(i + 5, iCol).value = DGVPayCheq.Rows(i).Cells(j).Value
                    End If
                Next
                iCol = 1
            Next
            ' Thin automatic-colour borders cover the whole used range, headers and data together.
            With ws.UsedRange.Borders
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin ' 2
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic 'xlAutomatic
            End With

            ws.Cells.EntireColumn.AutoFit()
            ' The default workbook format matches the .xlsx filter chosen in the dialog.
            wb.SaveAs(SaveFileDialog1.FileName, _
                              Microsoft.Office.Interop.Excel.XlFileFormat.xlWorkbookDefault, _
                              Reflection.Missing.Value, Reflection.Missing.Value, _
                              Reflection.Missing.Value, Reflection.Missing.Value, _
                              Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, _
                              Reflection.Missing.Value, Reflection.Missing.Value, _
                              Reflection.Missing.Value, Reflection.Missing.Value, _
                              Reflection.Missing.Value)

            ' Workbooks are closed and Excel quits before the COM references are released,
            ' worksheet first, then workbook, then application, and only then is the file opened
            ' with its associated program.
            x.Workbooks.Close()
            x.Quit()

            releaseObject(ws)
            releaseObject(wb)
            releaseObject(x)
            x = Nothing
            System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
            ' If anything fails after Excel starts, the instance is quit and released so it does
            ' not stay running.
            If x IsNot Nothing Then
                QuitExcel(x)
                releaseObject(x)
            End If
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = CurCulture
        End Try
    End Sub
    ''' <summary>
    ''' Decrements the runtime wrapper's reference on a COM object. Setting obj to Nothing clears
    ''' only this ByVal copy, and the Finally block forces a collection on every call, whether or
    ''' not the release succeeded.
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

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBClosed.Click
        ' Does the same tab removal as ReloadDG, then closes this form instead of reopening the
        ' search dialog.
        frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
        frmM.TabControl1.Refresh()
        If frmM.TabControl1.TabPages.Count > 0 Then
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
        Else
            frmM.TabControl1.Hide()
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Both filter combo boxes rebuild the grid whenever their selection changes.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        Try
            FillGridView()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
End Class
