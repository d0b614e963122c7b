' Shows one payee's receivable cheques in four grids, one for each status code 0 to 3. Each grid
' ends with a blank row and one total row per currency. The user can print the grid on the
' selected tab, export it to Excel, search it, change the stored screen font, or open a cheque in
' a new tab of frmM.TabControl1. Toolbar actions pick their grid from TabControl1.SelectedIndex.
' Every data binding raises DataBindingComplete, which refits the row heights of all four grids.
' sPayeeName is read during Load, so it has to be set before the form is shown.
Imports System.Runtime.InteropServices

Public Class frmReportReceivableCheqTable
    Inherits System.Windows.Forms.Form
    Public sSql As String
    Public sPayeeName As String
    Dim sColName As String
    ''' <summary>
    ''' True until the Load handler has finished filling the grids, then set to False.
    ''' </summary>
    Dim bIsForLoad As Boolean = True
    ''' <summary>
    ''' Kept as a field so the same dialog is reused on every font click. If the stored font string
    ''' cannot be parsed, the dialog keeps the font chosen last time.
    ''' </summary>
    Private FontDialogScreen As New FontDialog
    ''' <summary>
    ''' lastWord, _bUp and _bMatchCase remember the previous search's criteria. SearchWord recounts
    ''' matches only when one of them changes; otherwise it continues from rowindex.
    ''' </summary>
    Dim lastWord As String = String.Empty
    ''' <summary>
    ''' Number of matches stepped to so far in the current search. It is passed back through the
    ''' iCurrent argument.
    ''' </summary>
    Dim _iCurrent As Integer = 0
    ''' <summary>
    ''' Number of rows in DGVCheqPending that contain at least one matching cell. It is passed back
    ''' through iTot.
    ''' </summary>
    Dim _iTot As Integer = 0
    Dim _bUp As Boolean
    Dim _bMatchCase As Boolean
    ''' <summary>
    ''' Row where the next search step starts scanning. It moves one row past each hit, in the
    ''' search direction.
    ''' </summary>
    Dim rowindex As Integer = 0
    Public Sub New()
        ' The cultures are set before InitializeComponent so that localized resources load in the
        ' culture given by language.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)

        InitializeComponent()
    End Sub
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H2000000 is WS_EX_COMPOSITED, which makes Windows paint the form and its child
            ' controls double-buffered. This reduces flicker while the grids redraw.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Private Sub frmTaxpayersSearch_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            lblClientName.Text = " شيكات عميل  " & sPayeeName
            ' This first fill binds the grids before AutoGenerateColumns is turned off.
            ' FillGridView below binds them again once it is off.
            FillDG()

            DGVCheqPending.AutoGenerateColumns = False
            DGVCheqPayed.AutoGenerateColumns = False
            DGVCheqMogir.AutoGenerateColumns = False
            DGVCheqCanceled.AutoGenerateColumns = False
            ' Passing True enables Font and Print and makes DGVCheqPending read-only.
            EnableDisableToolBar(True)
            FillGridView()
            bIsForLoad = False
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf _
                             & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    Private Sub EnableDisableToolBar(ByVal bEnable As Boolean)
        Try

            If bEnable Then
                If DGVCheqPending.SelectedCells.Count > 0 Then
                End If
            Else

            End If
            TSBFont.Enabled = bEnable
            TSBPrint.Enabled = bEnable
            ' The flag is not inverted here, so enabling the toolbar locks the pending grid
            ' against editing.
            DGVCheqPending.ReadOnly = bEnable

        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub FillGridView()
        Try
            FillDG()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub TSBRefresh_Click(sender As System.Object, e As System.EventArgs) Handles TSBRefresh.Click
        Try
            ReloadDG()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf _
                             & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the four grids one after another, all built the same way. The cheque list for a status
    ''' code is fetched, a blank row is appended, then one total row is added for each row of the
    ''' matching sum query, and the first row is selected. Exceptions go up to the caller.
    ''' </summary>
    Private Sub FillDG()
        Try
            'DGVCheqPending
            Dim dt As New DataTable
            Dim mount As Double = 0
            ' Status code 0 feeds DGVCheqPending. Status codes 1, 2 and 3 below feed DGVCheqPayed,
            ' DGVCheqMogir and DGVCheqCanceled.
            dt = objMain.GetReceivableChequesbyClientAndStatus(sPayeeName, 0)
            Dim dtSum As New DataTable
            dtSum = objMain.GetReceivableChequesbyPayeeAndStatusSum(sPayeeName, 0)
            ' Adds a six-value row of nulls that separates the cheques from the totals. The
            ' returned table needs at least six columns, or Rows.Add throws.
            dt.Rows.Add(New Object(5) {})
            For Each dr As DataRow In dtSum.Rows
                ' Each sum row holds the amount in column 0 and a currency id in column 1. The id
                ' is turned into a description and shown after a fixed label in the third column,
                ' with the amount in the fourth. For example, 5 cheques with sums in 2 currencies
                ' give 5 + 1 + 2 = 8 grid rows.
                dt.Rows.Add(Nothing, Nothing, "المجموع " & objMain.GetCurrencyDesc(CInt(dr(1))), dr(0), Nothing, Nothing)
            Next
            DGVCheqPending.DataSource = dt
            ' There is always at least the blank row, so row 0 exists here. It becomes the current
            ' and selected row, which keeps SelectedCells non-empty for OpenCheque and the refresh
            ' check.
            If DGVCheqPending.RowCount > 0 Then
                DGVCheqPending.ClearSelection()
                DGVCheqPending.CurrentCell = DGVCheqPending.Rows(0).Cells(0)
                DGVCheqPending.Rows(0).Selected = True
            End If

            'DGVCheqPayed
            Dim dtp As New DataTable
            mount = 0
            dtp = objMain.GetReceivableChequesbyClientAndStatus(sPayeeName, 1)
            dtSum = New DataTable
            dtSum = objMain.GetReceivableChequesbyPayeeAndStatusSum(sPayeeName, 1)
            dtp.Rows.Add(New Object(5) {})
            For Each dr As DataRow In dtSum.Rows
                dtp.Rows.Add(Nothing, Nothing, "المجموع " & objMain.GetCurrencyDesc(CInt(dr(1))), dr(0), Nothing, Nothing)
            Next
            DGVCheqPayed.DataSource = dtp
            If DGVCheqPayed.RowCount > 0 Then
                DGVCheqPayed.ClearSelection()
                DGVCheqPayed.CurrentCell = DGVCheqPayed.Rows(0).Cells(0)
                DGVCheqPayed.Rows(0).Selected = True
            End If

            'DGVCheqMogir
            Dim dtm As New DataTable
            mount = 0
            dtm = objMain.GetReceivableChequesbyClientAndStatus(sPayeeName, 2)
            dtSum = New DataTable
            dtSum = objMain.GetReceivableChequesbyPayeeAndStatusSum(sPayeeName, 2)
            dtm.Rows.Add(New Object(5) {})
            For Each dr As DataRow In dtSum.Rows
                dtm.Rows.Add(Nothing, Nothing, "المجموع " & objMain.GetCurrencyDesc(CInt(dr(1))), dr(0), Nothing, Nothing)
            Next
            DGVCheqMogir.DataSource = dtm

            If DGVCheqMogir.RowCount > 0 Then
                DGVCheqMogir.ClearSelection()
                DGVCheqMogir.CurrentCell = DGVCheqMogir.Rows(0).Cells(0)
                DGVCheqMogir.Rows(0).Selected = True
            End If
            'DGVCheqCanceled
            Dim dtc As New DataTable
            mount = 0

            dtc = objMain.GetReceivableChequesbyClientAndStatus(sPayeeName, 3)
            dtSum = New DataTable
            dtSum = objMain.GetReceivableChequesbyPayeeAndStatusSum(sPayeeName, 3)
            dtc.Rows.Add(New Object(5) {})
            For Each dr As DataRow In dtSum.Rows
                dtc.Rows.Add(Nothing, Nothing, "المجموع " & objMain.GetCurrencyDesc(CInt(dr(1))), dr(0), Nothing, Nothing)
            Next
            DGVCheqCanceled.DataSource = dtc
            If DGVCheqCanceled.RowCount > 0 Then
                DGVCheqCanceled.ClearSelection()
                DGVCheqCanceled.CurrentCell = DGVCheqCanceled.Rows(0).Cells(0)
                DGVCheqCanceled.Rows(0).Selected = True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Binds the same four status lists as FillDG, but without the blank separator row and the
    ''' per-currency total rows.
    ''' </summary>
    Private Sub FillDG1111()
        Try
            'DGVCheqPending
            Dim dt As New DataTable
            dt = objMain.GetReceivableChequesbyClientAndStatus(sPayeeName, 0)
            DGVCheqPending.DataSource = dt

            If DGVCheqPending.RowCount > 0 Then
                DGVCheqPending.ClearSelection()
                DGVCheqPending.CurrentCell = DGVCheqPending.Rows(0).Cells(0)
                DGVCheqPending.Rows(0).Selected = True
            End If

            'DGVCheqPayed
            Dim dtp As New DataTable
            dtp = objMain.GetReceivableChequesbyClientAndStatus(sPayeeName, 1)
            DGVCheqPayed.DataSource = dtp

            If DGVCheqPayed.RowCount > 0 Then
                DGVCheqPayed.ClearSelection()
                DGVCheqPayed.CurrentCell = DGVCheqPayed.Rows(0).Cells(0)
                DGVCheqPayed.Rows(0).Selected = True
            End If

            'DGVCheqMogir
            Dim dtm As New DataTable
            dtm = objMain.GetReceivableChequesbyClientAndStatus(sPayeeName, 2)
            DGVCheqMogir.DataSource = dtm

            If DGVCheqMogir.RowCount > 0 Then
                DGVCheqMogir.ClearSelection()
                DGVCheqMogir.CurrentCell = DGVCheqMogir.Rows(0).Cells(0)
                DGVCheqMogir.Rows(0).Selected = True
            End If
            'DGVCheqCanceled
            Dim dtc As New DataTable
            dtc = objMain.GetReceivableChequesbyClientAndStatus(sPayeeName, 3)
            DGVCheqCanceled.DataSource = dtc

            If DGVCheqCanceled.RowCount > 0 Then
                DGVCheqCanceled.ClearSelection()
                DGVCheqCanceled.CurrentCell = DGVCheqCanceled.Rows(0).Cells(0)
                DGVCheqCanceled.Rows(0).Selected = True
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Removes the tab that is currently selected in frmM.TabControl1 and selects the last
    ''' remaining tab, or hides the control if none remain. It then shows frmReportPayableCheq
    ''' modally and reloads this form's grids once that dialog closes.
    ''' </summary>
    Private Sub ReloadDG()
        Try
            frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
            frmM.TabControl1.Refresh()

            If frmM.TabControl1.TabPages.Count > 0 Then
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            Else
                frmM.TabControl1.Hide()
            End If
            Using vr As New frmReportPayableCheq()
                vr.ShowDialog()
            End Using
            ' Runs only after the modal dialog above has been closed.
            FillDG()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub TSBExit_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub
    Private Sub TSBFont_Click(sender As System.Object, e As System.EventArgs) Handles TSBFont.Click
        Try
            Dim dtf As New DataTable
            dtf = objMain.GetReceivableCheqTableFont

            ' Only the first row of the stored settings is used. An empty table throws here, and
            ' the outer handler logs the error.
            Dim sfont As String = dtf.Rows(0).Item("screenFont")
            Dim aryFonts As String()
            ' The stored string may use ';' or ',' between the font name and the size, so the
            ' separator is checked before splitting.
            If sfont.Contains(";") Then
                aryFonts = sfont.Split(New Char() {";"c})
            Else
                aryFonts = sfont.Split(New Char() {","c})
            End If
            Try
                ' For example, "Tahoma, 10pt" splits into "Tahoma" and " 10pt". Removing "pt"
                ' leaves " 10", which CSng reads as 10.
                FontDialogScreen.Font = New Font(aryFonts(0), CSng(aryFonts(1).Replace("pt", "")))
            Catch ex As Exception
                Try
                    ' Fallback when the split form fails, such as when no separator is present. If
                    ' this also fails, the dialog keeps its previous font.
                    FontDialogScreen.Font = DirectCast(ConvertFont.ConvertFromString(dtf.Rows(0).Item("screenFont")), Font)

                Catch
                End Try
            End Try
            If FontDialogScreen.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only the setting is saved. The grids on this form are not restyled by this
                ' handler.
                objMain.UpdateReceivableCheqTableFont(ConvertFont.ConvertToString(FontDialogScreen.Font))

            End If

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf _
                             & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    ''' <summary>
    ''' Refits row heights on all four grids and repaints them. Because it runs on every
    ''' DataBindingComplete, a single FillDG call triggers it several times.
    ''' </summary>
    Private Sub ReadFontColorOptions()
        Try
            FitRowHeights(DGVCheqPending)
            DGVCheqPending.Refresh()
            FitRowHeights(DGVCheqPayed)
            DGVCheqPayed.Refresh()
            FitRowHeights(DGVCheqMogir)
            DGVCheqMogir.Refresh()
            FitRowHeights(DGVCheqCanceled)
            DGVCheqCanceled.Refresh()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Private Sub DGVClientCard_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles DGVCheqPending.SelectionChanged
        Try
            Dim DGV As New DataGridView
            ' Maps the selected tab to its grid: 0 pending, 1 payed, 2 Mogir, 3 canceled. Any
            ' other index leaves a new empty grid with no selected cells.
            Select Case TabControl1.SelectedIndex
                Case 0
                    DGV = DGVCheqPending
                Case 1
                    DGV = DGVCheqPayed
                Case 2
                    DGV = DGVCheqMogir
                Case 3
                    DGV = DGVCheqCanceled

            End Select

            ' Refresh is enabled only when the chosen grid has a selection and Print is enabled.
            ' This ties it to the EnableDisableToolBar state.
            If DGV.SelectedCells.Count > 0 AndAlso TSBPrint.Enabled Then
                TSBRefresh.Enabled = True
            Else
                TSBRefresh.Enabled = False
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf _
                             & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    ''' <summary>
    ''' Wired only to the pending grid. OpenCheque still decides which grid to read from the
    ''' selected tab.
    ''' </summary>
    Private Sub DGVPayCheq_DoubleClick(sender As System.Object, e As System.EventArgs) Handles DGVCheqPending.DoubleClick
        Try
            OpenCheque()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf _
                             & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub TSBPrint_Click(sender As System.Object, e As System.EventArgs) Handles TSBPrint.Click
        PrintTable()
    End Sub

    Private Sub PrintTable()
        Try
            Dim x As New frmPayPrinter
            Dim dgv As New DataGridView
            Select Case TabControl1.SelectedIndex
                Case 0
                    dgv = DGVCheqPending
                Case 1
                    dgv = DGVCheqPayed
                Case 2
                    dgv = DGVCheqMogir
                Case 3
                    dgv = DGVCheqCanceled
            End Select

            ' The printer form receives the live grid from the selected tab, not a copy of its
            ' rows, together with the header text and the receivable flag.
            x.DGVPayCheq = dgv
            x.sHeader = " شيكات عميل  " & sPayeeName
            x.sSource = "ReportPayable"
            x.bReceivable = True
            x.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly here.
            x.Dispose()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf _
                             & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub DGVClientCard_DataBindingComplete(ByVal sender As Object, ByVal e As DataGridViewBindingCompleteEventArgs) Handles _
        DGVCheqPending.DataBindingComplete, DGVCheqPayed.DataBindingComplete, DGVCheqMogir.DataBindingComplete, DGVCheqCanceled.DataBindingComplete
        ' Handles all four grids, so binding any one of them refits the row heights of all four.
        ReadFontColorOptions()
    End Sub

    Private Sub TSBExportToExl_Click(sender As System.Object, e As System.EventArgs) Handles TSBToExcel.Click
        Dim app As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim oldCI As System.Globalization.CultureInfo = _
                    System.Threading.Thread.CurrentThread.CurrentCulture
        Try

            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            If SaveFileDialog1.FileName = "" Then
                Exit Sub

            End If
            app = New Microsoft.Office.Interop.Excel.Application

            'Use the culture of Excel's user interface language while exporting.
            System.Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(app.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))



            app.Workbooks.Add()
            Dim workbook As Microsoft.Office.Interop.Excel.Workbook = app.ActiveWorkbook
            Dim worksheet As Microsoft.Office.Interop.Excel.Worksheet = workbook.ActiveSheet

            ' The sheet is shown right-to-left to match the right-to-left header and label text
            ' used on this form.
            worksheet.DisplayRightToLeft = True

            Dim dgv As New DataGridView
            Select Case TabControl1.SelectedIndex
                Case 0
                    dgv = DGVCheqPending
                Case 1
                    dgv = DGVCheqPayed
                Case 2
                    dgv = DGVCheqMogir
                Case 3
                    dgv = DGVCheqCanceled
            End Select
            'Create font

            With worksheet.Cells.Font
                ' Every cell in the sheet takes the grid's column-header font name and size.
                .Name = dgv.ColumnHeadersDefaultCellStyle.Font.Name
                .Size = dgv.ColumnHeadersDefaultCellStyle.Font.Size

            End With

            ' iDGVCol is reset to 1 for each row and incremented before each write. The first
            ' exported column therefore lands in Excel column 2, and columns are packed with no
            ' gaps left for hidden grid columns.
            Dim iDGVCol As Integer = 1
            Dim iDGVRow As Integer = 1

            For i As Integer = 0 To dgv.RowCount - 1

                ' The loop starts at 1, so grid column 0 is never exported, even when it is
                ' visible.
                For y As Integer = 1 To dgv.ColumnCount - 1
                    If dgv.Columns(y).Visible Then

                        iDGVCol += 1

                        ' Header text is written to sheet row 4 only during the first grid row. A
                        ' grid with no rows produces no header.
                        If i = 0 Then
                            worksheet.Cells(4, iDGVCol).value = dgv.Columns(y).HeaderText
                            iDGVRow += 1
                        End If
                        ' Grid row i goes to sheet row i + 5. For example, grid row 0 lands in
                        ' sheet row 5, directly under the headers.
                        worksheet.Cells(i + 5, iDGVCol).value = dgv.Rows(i).Cells(y).Value

                    End If

                Next
                iDGVCol = 1

            Next
            With worksheet.UsedRange.Borders
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            ' Column widths are fitted after all values and borders are written, so they match the
            ' final content.
            worksheet.Cells.EntireColumn.AutoFit()
            workbook.SaveAs(SaveFileDialog1.FileName)

            'Code to close the workbook

            app.Workbooks.Close()
            app.Quit()
            releaseObject(worksheet)
            releaseObject(workbook)
            releaseObject(app)
            app = Nothing
            ' Opens the saved file with whatever program Windows associates with .xlsx.
            System.Diagnostics.Process.Start(SaveFileDialog1.FileName)

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf _
                        & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        Finally
            ' The thread culture is restored on every path, including the early exits after the
            ' save dialog.
            System.Threading.Thread.CurrentThread.CurrentCulture = oldCI
            ' app is still set only if the export failed before the normal cleanup cleared it. In
            ' that case Excel is shut down and released here.
            If app IsNot Nothing Then
                QuitExcel(app)
                releaseObject(app)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Releases the COM reference and then forces a garbage collection. Setting obj to Nothing
    ''' clears only the local parameter, so callers clear their own variable, as the export does
    ''' with app.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    ''' <summary>
    ''' Steps through matches in DGVCheqPending one row per call, in either direction. On each hit
    ''' it selects the row, scrolls it to the top, makes its first visible cell current, and returns
    ''' the total match count and the current position through the ByRef arguments.
    ''' </summary>
    Sub SearchWord(ByVal sWord As String, ByVal bMatchCase As Boolean, ByVal bUp As Boolean, ByRef iTot As Integer, ByRef iCurrent As Integer)
        Try
            ' A new search starts when the word or the direction changes, or when the match-case
            ' flag changes. Repeating the same criteria continues from rowindex instead.
            If Not (sWord = lastWord AndAlso _bUp = bUp) OrElse Not (_bMatchCase = bMatchCase) Then
                lastWord = sWord
                _iTot = 0
                _iCurrent = 0
                ' An upward search starts from the last row and a downward search from row 0.
                If bUp Then
                    rowindex = DGVCheqPending.Rows.Count - 1
                Else
                    rowindex = 0
                End If
                ' bMatchCase selects whole-cell equality. Without it, String.Contains is used,
                ' which matches any substring but still compares case-sensitively.
                If (bMatchCase) Then
                    For i As Integer = 0 To DGVCheqPending.Rows.Count - 1
                        For Each Cell As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If Not IsNothing(Cell.Value) AndAlso (Cell.Value.ToString() = sWord) Then
                                ' Exit For stops after the first matching cell, so _iTot counts
                                ' matching rows, not matching cells.
                                _iTot += 1
                                Exit For
                            End If
                        Next
                    Next
                Else
                    For i As Integer = 0 To DGVCheqPending.Rows.Count - 1
                        For Each Cell As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If Not IsNothing(Cell.Value) AndAlso Cell.Value.ToString().Contains(sWord) Then
                                _iTot += 1
                                Exit For
                            End If
                        Next
                    Next
                End If

                _bUp = bUp
                _bMatchCase = bMatchCase

            End If

            ' The count is returned before stepping, so iTot is filled even when no further match
            ' is found.
            iTot = _iTot
            If bUp Then
                If (bMatchCase) Then
                    ' Scans from rowindex toward row 0. A rowindex of -1, left after a hit on row
                    ' 0, makes the loop run zero times.
                    For i As Integer = rowindex To 0 Step -1
                        For Each Cell As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If Not IsNothing(Cell.Value) AndAlso (Cell.Value.ToString() = sWord) Then
                                DGVCheqPending.ClearSelection()
                                DGVCheqPending.Rows(i).Selected = True
                                DGVCheqPending.FirstDisplayedScrollingRowIndex = i
                                ' Uses the first visible cell, because setting CurrentCell to a
                                ' hidden cell throws.
                                For Each c As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                                    If c.Visible Then
                                        DGVCheqPending.CurrentCell = c
                                        Exit For
                                    End If
                                Next
                                DGVCheqPending.Update()
                                ' The next upward step resumes on the row above this hit.
                                rowindex = i - 1
                                _iCurrent += 1
                                GoTo SearchDone
                            End If
                        Next
                    Next
                Else
                    For i As Integer = rowindex To 0 Step -1
                        For Each Cell As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If Not IsNothing(Cell.Value) AndAlso Cell.Value.ToString().Contains(sWord) Then

                                DGVCheqPending.ClearSelection()
                                DGVCheqPending.Rows(i).Selected = True
                                DGVCheqPending.FirstDisplayedScrollingRowIndex = i
                                For Each c As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                                    If c.Visible Then
                                        DGVCheqPending.CurrentCell = c
                                        Exit For
                                    End If
                                Next
                                DGVCheqPending.Update()
                                rowindex = i - 1
                                _iCurrent += 1
                                GoTo SearchDone
                            End If
                        Next
                    Next
                End If
            Else
                If (bMatchCase) Then
                    For i As Integer = rowindex To DGVCheqPending.Rows.Count - 1
                        For Each Cell As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If Not IsNothing(Cell.Value) AndAlso Cell.Value.ToString() = sWord Then
                                DGVCheqPending.ClearSelection()
                                DGVCheqPending.Rows(i).Selected = True
                                DGVCheqPending.FirstDisplayedScrollingRowIndex = i
                                For Each c As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                                    If c.Visible Then
                                        DGVCheqPending.CurrentCell = c
                                        Exit For
                                    End If
                                Next
                                DGVCheqPending.Update()
                                ' The next downward step resumes on the row below this hit. For
                                ' example, with matches on rows 3 and 7, calls return rows 3 then
                                ' 7 with iCurrent 1 then 2, and a third call finds nothing.
                                rowindex = i + 1
                                _iCurrent += 1
                                GoTo SearchDone
                            End If
                        Next
                    Next
                Else
                    For i As Integer = rowindex To DGVCheqPending.Rows.Count - 1
                        For Each Cell As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If Not IsNothing(Cell.Value) AndAlso Cell.Value.ToString().Contains(sWord) Then
                                DGVCheqPending.ClearSelection()
                                DGVCheqPending.Rows(i).Selected = True
                                DGVCheqPending.FirstDisplayedScrollingRowIndex = i
                                For Each c As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                                    If c.Visible Then
                                        DGVCheqPending.CurrentCell = c
                                        Exit For
                                    End If
                                Next
                                DGVCheqPending.Update()
                                rowindex = i + 1
                                _iCurrent += 1
                                GoTo SearchDone
                            End If
                        Next
                    Next

                End If
            End If
' When no match remains, both loops fall through to here, leaving rowindex and _iCurrent
' unchanged. Repeated calls then keep reporting the same position.
SearchDone:
            iCurrent = _iCurrent
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Removes the currently selected host tab, selects the last remaining one or hides the tab
    ''' control when none are left, then closes this form.
    ''' </summary>
    Private Sub btnExit_Click(sender As System.Object, e As System.EventArgs) Handles TSBClosed.Click
        frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
        frmM.TabControl1.Refresh()

        If frmM.TabControl1.TabPages.Count > 0 Then
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
        Else
            frmM.TabControl1.Hide()
        End If
        Close()
    End Sub

    Private Sub TSBOpenCheq_Click(sender As System.Object, e As System.EventArgs) Handles TSBOpenCheq.Click
        Try
            OpenCheque()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf _
                             & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the cheque whose row holds the first selected cell on the current tab's grid. It
    ''' embeds a frmReceivableCheques form in a new tab of frmM.TabControl1 and switches to that
    ''' tab.
    ''' </summary>
    Private Sub OpenCheque()
        Try
            Dim dgv As New System.Windows.Forms.DataGridView
            Dim colname As String = "id"
            ' Each grid names its id column differently: id, idp, idm or idc. The column name must
            ' follow the grid chosen here.
            Select Case TabControl1.SelectedIndex
                Case 0
                    dgv = DGVCheqPending
                    colname = "id"
                Case 1
                    dgv = DGVCheqPayed
                    colname = "idp"
                Case 2
                    dgv = DGVCheqMogir
                    colname = "idm"
                Case 3
                    dgv = DGVCheqCanceled
                    colname = "idc"
            End Select

            If dgv.SelectedCells.Count > 0 Then
                Dim frm As New frmReceivableCheques

                ' A form must stop being top-level before it can be added to a tab page's Controls
                ' collection.
                frm.TopLevel = False
                frm.bFromTaxDeclTables = True
                ' Reads the id from the row of the first selected cell. On the blank or total rows
                ' that FillDG appends, this cell holds no value.
                frm.iID = dgv.Rows(dgv.SelectedCells(0).RowIndex).Cells(colname).Value
                ' The tab is created with the resource text as its key, and that same text is set
                ' as the tab's visible title.
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("payablecheque"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("payablecheque")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(frm)
                frm.Dock = DockStyle.Fill
                frm.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Public entry point that lets other forms reload all four grids. It rebuilds the grids
    ''' through FillDG, including the blank and total rows.
    ''' </summary>
    Public Sub RefreshDGV()
        Try
            FillDG()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
