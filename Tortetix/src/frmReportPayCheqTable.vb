' Shows one payee's cheques in four grids, one for each status code 0 to 3, with the grid picked
' by the tab control. Each grid ends with a blank row and then one total row per currency. Loading
' and refreshing both go through FillDG, and each bind fires DataBindingComplete, which refits row
' heights. The print, export, open-cheque and selection handlers all find the active grid from
' TabControl1.SelectedIndex, while SearchWord keeps a cursor and hit count in fields so that
' repeated calls step through matches in the pending grid. sPayeeName must be set before the form
' loads, because every query and caption uses it.
Imports System.Globalization
Imports System.Threading
Imports Microsoft
Imports Microsoft.Office.Interop


Public Class frmReportPayCheqTable
    Public sSql As String
    ''' <summary>
    ''' Set by the caller before Load; it is passed to all eight cheque queries and used in the form
    ''' label and the print header.
    ''' </summary>
    Public sPayeeName As String
    Dim sColName As String
    Dim bIsForLoad As Boolean = True
    ''' <summary>
    ''' A single dialog instance lives as long as the form, so the font chosen last is still
    ''' selected the next time the font button is used.
    ''' </summary>
    Dim FontDialogScreen As New FontDialog()
    ''' <summary>
    ''' lastWord, _bUp and _bMatchCase hold the previous SearchWord arguments; a change in any of
    ''' them makes the next call recount and restart from the edge of the grid.
    ''' </summary>
    Private lastWord As String = String.Empty
    ''' <summary>
    ''' _iCurrent counts the hits already stepped to since the last restart; _iTot holds the number
    ''' of matching rows found by the recount.
    ''' </summary>
    Private _iCurrent As Integer = 0
    Private _iTot As Integer = 0
    Private _bUp As Boolean
    Private _bMatchCase As Boolean
    ''' <summary>
    ''' Row where the next SearchWord scan starts; after each hit it moves one row past that hit in
    ''' the search direction.
    ''' </summary>
    Private rowindex As Integer = 0
    Public Sub New()

        ' Both cultures are set before InitializeComponent so that resources loaded by the
        ' designer code use the configured language, and formatting on this thread follows it.
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(language)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmTaxpayersCardTables_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try


        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & ControlChars.NewLine & ControlChars.NewLine & _
               ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)

        End Try

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim result As CreateParams = MyBase.CreateParams
            ' &H2000000 is the WS_EX_COMPOSITED extended window style, which paints the form and
            ' its child controls double-buffered and reduces flicker when the four grids redraw.
            result.ExStyle = result.ExStyle Or &H2000000I
            Return result
        End Get
    End Property
    Private Sub frmTaxpayersSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            lblClientName.Text = " شيكات مستفيد  " & sPayeeName
            ' FillDG binds all four grids here, and FillGridView below calls it again, so each
            ' grid is queried and bound twice during Load.
            FillDG()
            DGVCheqPending.AutoGenerateColumns = False
            DGVCheqPayed.AutoGenerateColumns = False
            DGVCheqMogir.AutoGenerateColumns = False
            DGVCheqCanceled.AutoGenerateColumns = False
            ' Turns on the font and print buttons and makes the pending grid read-only.
            EnableDisableToolBar(True)
            FillGridView()
            bIsForLoad = False
        Catch ex As Exception
            ' An exception from any fill is logged here, and the form still opens.
            WriteToLog(DateTime.Now.ToString & ControlChars.NewLine & ControlChars.NewLine & _
              ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)

        End Try

    End Sub

    ''' <summary>
    ''' Applies one flag to the font and print buttons and to the pending grid's ReadOnly; the
    ''' selection handler turns refresh on only while print is enabled, so passing False also keeps
    ''' refresh off.
    ''' </summary>
    Private Sub EnableDisableToolBar(ByVal bEnable As Boolean)
        Try

            If bEnable Then

                If DGVCheqPending.SelectedCells.Count > 0 Then
                End If

            Else

            End If 'If bEnable Then

            TSBFont.Enabled = bEnable
            TSBPrint.Enabled = bEnable
            DGVCheqPending.ReadOnly = bEnable


        Catch ex As Exception
            ' Rethrown so that the calling event handler decides whether to log it.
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


    Private Sub DGVClientCard_ColumnDisplayIndexChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGVCheqPending.ColumnDisplayIndexChanged
        Try

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & ControlChars.NewLine & ControlChars.NewLine & _
              ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)

        End Try
    End Sub
    Private Sub TSBRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRefresh.Click
        Try

            ' ReloadDG closes the hosting tab, shows the report dialog and refills these grids
            ' once that dialog closes.
            ReloadDG()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & ControlChars.NewLine & ControlChars.NewLine & _
               ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)

        End Try

    End Sub

    ''' <summary>
    ''' Binds all four grids with the same steps for status codes 0 to 3: fetch the payee's cheques,
    ''' fetch their sums by currency, append a blank row and one total row per currency, bind, then
    ''' select the first row. An exception is rethrown to the caller.
    ''' </summary>
    Private Sub FillDG()
        Try
            Dim dt As New DataTable
            Dim dTot As Double = 0

            ' Status 0 fills the pending grid; statuses 1, 2 and 3 fill DGVCheqPayed, DGVCheqMogir
            ' and DGVCheqCanceled below.
            dt = objMain.GetChequesbyPayeeAndStatus(sPayeeName, 0)
            Dim dtSum As New DataTable()
            dtSum = objMain.GetChequesbyPayeeAndStatusSum(sPayeeName, 0)
            ' New Object(5) holds six Nothing elements, so this adds an empty separator row; the
            ' table must have at least six columns for this row and the total rows to be accepted.
            dt.Rows.Add(New Object(5) {})
            For Each enDr As DataRow In dtSum.Rows
                ' Each sum row carries the amount in column 0 and a currency id in column 1. It
                ' becomes a row whose third cell is the total label plus that currency's
                ' description and whose fourth cell is the amount. Sums in two currencies give two
                ' total rows after the separator.
                dt.Rows.Add(Nothing, Nothing, "المجموع " & objMain.GetCurrencyDesc(CInt(enDr(1))), enDr(0), Nothing, Nothing)
            Next enDr
            ' Binding raises DataBindingComplete, which refits the row heights of all four grids.
            DGVCheqPending.DataSource = dt
            ' The separator row makes RowCount at least one, so the first row is selected and its
            ' first cell made current.
            If DGVCheqPending.RowCount > 0 Then
                DGVCheqPending.ClearSelection()
                DGVCheqPending.CurrentCell = DGVCheqPending.Rows(0).Cells(0)
                DGVCheqPending.Rows(0).Selected = True

            End If

            Dim dt1 As New DataTable
            dTot = 0

            dt1 = objMain.GetChequesbyPayeeAndStatus(sPayeeName, 1)
            dtSum = New DataTable()
            dtSum = objMain.GetChequesbyPayeeAndStatusSum(sPayeeName, 1)

            dt1.Rows.Add(New Object(5) {})
            For Each enDr As DataRow In dtSum.Rows
                dt1.Rows.Add(Nothing, Nothing, "المجموع " & objMain.GetCurrencyDesc(CInt(enDr(1))), enDr(0), Nothing, Nothing)
            Next enDr
            DGVCheqPayed.DataSource = dt1

            If DGVCheqPayed.RowCount > 0 Then
                DGVCheqPayed.ClearSelection()
                DGVCheqPayed.CurrentCell = DGVCheqPayed.Rows(0).Cells(0)
                DGVCheqPayed.Rows(0).Selected = True

            End If

            Dim dt2 As New DataTable
            dTot = 0

            dt2 = objMain.GetChequesbyPayeeAndStatus(sPayeeName, 2)
            dtSum = New DataTable()
            dtSum = objMain.GetChequesbyPayeeAndStatusSum(sPayeeName, 2)

            dt2.Rows.Add(New Object(5) {})
            For Each enDr As DataRow In dtSum.Rows
                dt2.Rows.Add(Nothing, Nothing, "المجموع " & objMain.GetCurrencyDesc(CInt(enDr(1))), enDr(0), Nothing, Nothing)
            Next enDr
            DGVCheqMogir.DataSource = dt2
            If DGVCheqMogir.RowCount > 0 Then
                DGVCheqMogir.ClearSelection()
                DGVCheqMogir.CurrentCell = DGVCheqMogir.Rows(0).Cells(0)
                DGVCheqMogir.Rows(0).Selected = True
            End If


            Dim dt3 As New DataTable
            dTot = 0

            dt3 = objMain.GetChequesbyPayeeAndStatus(sPayeeName, 3)
            dtSum = New DataTable()
            dtSum = objMain.GetChequesbyPayeeAndStatusSum(sPayeeName, 3)
            dt3.Rows.Add(New Object(5) {})
            For Each enDr As DataRow In dtSum.Rows
                dt3.Rows.Add(Nothing, Nothing, "المجموع " & objMain.GetCurrencyDesc(CInt(enDr(1))), enDr(0), Nothing, Nothing)
            Next enDr
            DGVCheqCanceled.DataSource = dt3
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
    ''' Removes the main form's selected tab page and selects the last one left, or hides the tab
    ''' control when none remain. It then shows frmReportPayCheq modally and, after it closes,
    ''' refills the grids.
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
            ' Using disposes the dialog after ShowDialog returns.
            Using frmNew As New frmReportPayCheq
                frmNew.ShowDialog()
            End Using
            FillDG()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub TSBExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub TSBFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBFont.Click

        Try
            Dim dt As New DataTable

            dt = objMain.GetPayCheqTableFont

            Dim aFont As String() = Nothing
            ' Rows(0) needs the font query to return at least one row. The stored text is split on
            ' a semicolon if it has one, otherwise on a comma. The first part is the font name and
            ' the second is the size, with an optional "pt" suffix; for example, "Arial,12pt"
            ' gives Arial at 12 points.
            Dim fontStr As String = CStr(dt.Rows(0)("screenFont"))

            If fontStr.Contains(";") Then
                aFont = fontStr.Split(";"c)
            Else
                aFont = fontStr.Split(","c)
            End If
            Try
                ' aFont(1) must exist, so stored text with no separator throws here and falls
                ' through to the converter.
                FontDialogScreen.Font = New Drawing.Font(aFont(0), CSng(aFont(1).Replace("pt", "")))
            Catch exFont As Exception
                Try
                    ' Fallback parses the whole stored text with ConvertFont; if that also fails,
                    ' the dialog keeps the font it already had.
                    FontDialogScreen.Font = DirectCast(ConvertFont.ConvertFromString(CStr(dt.Rows(0)(("screenFont")))), Font)
                Catch

                End Try

            End Try
            If FontDialogScreen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Only an OK result saves the font, stored in ConvertFont's string form, which the
                ' fallback above can read back.
                objMain.UpdatePayCheqTableFont(ConvertFont.ConvertToString(FontDialogScreen.Font))

            End If

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & ControlChars.NewLine & ControlChars.NewLine & _
              ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)

        End Try
    End Sub
    ''' <summary>
    ''' Runs on every grid's DataBindingComplete, so binding any one grid refits the row heights of
    ''' all four.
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
    ''' <summary>
    ''' Only the pending grid's SelectionChanged is wired here, but the grid tested is the one on
    ''' the selected tab. Refresh is enabled only when that grid has selected cells and printing is
    ''' enabled.
    ''' </summary>
    Private Sub DGVClientCard_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVCheqPending.SelectionChanged
        Try


            Dim DGVCheq As New DataGridView
            Select Case TabControl1.SelectedIndex
                Case 0
                    DGVCheq = DGVCheqPending
                Case 1
                    DGVCheq = DGVCheqPayed
                Case 2
                    DGVCheq = DGVCheqMogir
                Case 3
                    DGVCheq = DGVCheqCanceled
            End Select


            If DGVCheq.SelectedCells.Count > 0 AndAlso TSBPrint.Enabled Then
                TSBRefresh.Enabled = True
            Else
                TSBRefresh.Enabled = False
            End If

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & ControlChars.NewLine & ControlChars.NewLine & _
             ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)

        End Try


    End Sub

    Private Sub DGVPayCheq_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVCheqPending.DoubleClick
        Try
            ' Double-clicking the pending grid opens the selected row's cheque in a new tab of the
            ' main form.
            OpenCheque()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & ControlChars.NewLine & ControlChars.NewLine & _
                     ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)

        End Try
    End Sub
    Private Sub TSBPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBPrint.Click
        PrintTable()
    End Sub
    ''' <summary>
    ''' Passes the grid on the selected tab to the printer form, with a header built from the payee
    ''' name and the source tag "ReportPay".
    ''' </summary>
    Private Sub PrintTable()
        Try
            Dim frm As New frmPayPrinter
            ' payReport is shared with the cheque tables, so it is set again for this report.
            payReport = True
            Dim DGVCheq As New DataGridView
            Select Case TabControl1.SelectedIndex
                Case 0
                    DGVCheq = DGVCheqPending
                Case 1
                    DGVCheq = DGVCheqPayed
                Case 2
                    DGVCheq = DGVCheqMogir
                Case 3
                    DGVCheq = DGVCheqCanceled
            End Select


            frm.DGVPayCheq = DGVCheq
            frm.sHeader = " جدول شيكات المستفيد " & sPayeeName
            frm.sSource = "ReportPay"
            frm.ShowDialog()
            ' Disposed explicitly, because a form shown with ShowDialog is not disposed when it
            ' closes.
            frm.Dispose()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & ControlChars.NewLine & ControlChars.NewLine & _
                ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)
        End Try
    End Sub
    Private Sub DGVClientCard_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVCheqPending.DataBindingComplete, DGVCheqPayed.DataBindingComplete, DGVCheqMogir.DataBindingComplete, DGVCheqCanceled.DataBindingComplete
        ' Handles binding on all four grids.
        ReadFontColorOptions()
    End Sub

    ''' <summary>
    ''' Writes the active grid into a new Excel workbook through COM, saves it to the path the user
    ''' chose and then opens the file with its associated application.
    ''' </summary>
    Private Sub TSBExportToExl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBToExcel.Click
        Dim xlApp As Excel.Application = Nothing
        ' Saved so that the Finally block can restore the thread culture after it is switched to
        ' Excel's language.
        Dim currentCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK OrElse SaveFileDialog1.FileName = "" Then
                Exit Sub
            Else
                'Start of Excel
                xlApp = New Excel.Application
                Dim xlWorkBook As Excel.Workbook
                Dim xlWorkSheet As Excel.Worksheet
                Dim ci = New CultureInfo(xlApp.Application.LanguageSettings.LanguageID(Office.Core.MsoAppLanguageID.msoLanguageIDUI))
                ' The workbook is built while this thread's culture matches Excel's user-interface
                ' language.
                Thread.CurrentThread.CurrentCulture = ci

                xlApp.Workbooks.Add()
                xlWorkBook = xlApp.ActiveWorkbook
                xlWorkSheet = CType(xlWorkBook.ActiveSheet, Excel.Worksheet)
                xlWorkSheet.DisplayRightToLeft = True
                'this format is for the Arabic language.
                Dim DGVCheq As New DataGridView
                Select Case TabControl1.SelectedIndex
                    Case 0
                        DGVCheq = DGVCheqPending
                    Case 1
                        DGVCheq = DGVCheqPayed
                    Case 2
                        DGVCheq = DGVCheqMogir
                    Case 3
                        DGVCheq = DGVCheqCanceled
                End Select

                'Write Header
                Dim FirstRow As Integer
                Dim FirstColumn As Integer

                ' The whole sheet uses the font name and size of the grid's column headers.
                With xlWorkSheet.Cells.Font
                    .Name = DGVCheq.ColumnHeadersDefaultCellStyle.Font.Name
                    .Size = DGVCheq.ColumnHeadersDefaultCellStyle.Font.Size

                End With
                'Write Header
                FirstRow = 1
                FirstColumn = 1

                ' Rows 1 to 3 stay empty, headers go in row 4, and grid row i goes in sheet row i
                ' + 5.
                For i = 0 To DGVCheq.RowCount - 1
                    ' j starts at 1, so grid column 0 is never exported.
                    For j = 1 To DGVCheq.ColumnCount - 1
                        If DGVCheq.Columns(j).Visible Then
                            ' The output column moves on only for visible grid columns and starts
                            ' at sheet column 2; if only grid columns 1 and 3 are visible, they
                            ' land in sheet columns 2 and 3.
                            FirstColumn = FirstColumn + 1
                            ' Headers are written only while the first grid row is handled, so a
                            ' grid with no rows exports no headers.
                            If i = 0 Then

                                xlWorkSheet.Cells(4, FirstColumn).value = DGVCheq.Columns.Item(j).HeaderText
                                FirstRow = FirstRow + 1

                            End If
                            xlWorkSheet.Cells(i + 5, FirstColumn).value = DGVCheq.Rows(i).Cells(j).Value

                        End If

                    Next
                    ' Resets so that the next grid row starts again at sheet column 2.
                    FirstColumn = 1

                Next i

                'Start of Excel Borders
                With xlWorkSheet.UsedRange.Borders
                    ' 1, 2 and -4105 are Excel's continuous line style, thin weight and automatic
                    ' colour, applied to every cell in the used range.
                    .LineStyle = 1
                    .Weight = 2
                    .ColorIndex = -4105
                End With
                'End of Excel Borders
                xlWorkSheet.Cells.EntireColumn.AutoFit()
                'Close Excel 

                xlWorkBook.SaveAs(SaveFileDialog1.FileName)
                ' Workbooks are closed and Excel quits before the COM references are released, the
                ' worksheet first and the application last.
                xlApp.Workbooks.Close()
                xlApp.Quit()
                releaseObject(xlWorkSheet)
                releaseObject(xlWorkBook)
                releaseObject(xlApp)
                xlApp = Nothing
                'End Excel
                Process.Start(SaveFileDialog1.FileName)
            End If

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" & vbNewLine + vbNewLine)
            ' On failure, the Excel instance is shut down through QuitExcel and its application
            ' reference released.
            If xlApp IsNot Nothing Then
                QuitExcel(xlApp)
                releaseObject(xlApp)
            End If
        Finally
            ' Runs on every path, including the early exit when the save dialog is cancelled.
            Thread.CurrentThread.CurrentCulture = currentCulture
        End Try
    End Sub
    ''' <summary>
    ''' Releases the COM wrapper's reference and then forces a garbage collection in Finally,
    ''' whether or not the release threw.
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
    ''' Steps through matches in the pending grid only, whatever tab is shown. Each call selects the
    ''' next matching row in the chosen direction and returns the number of matching rows and the
    ''' count of hits reached so far through the ByRef arguments.
    ''' </summary>
    Public Sub SearchWord(ByVal sWord As String, ByVal bMatchCase As Boolean, ByVal bUp As Boolean, ByRef iTot As Integer, ByRef iCurrent As Integer)
        Try
            ' A change to the word, the direction or the case flag restarts the search: the cursor
            ' goes to the last row when searching up or the first row when searching down, and the
            ' matching rows are counted again.
            If sWord <> lastWord OrElse _bUp <> bUp OrElse _
                _bMatchCase <> bMatchCase Then

                lastWord = sWord
                _iTot = 0
                _iCurrent = 0
                If bUp Then
                    rowindex = DGVCheqPending.Rows.Count - 1
                Else
                    rowindex = 0
                End If

                If bMatchCase Then
                    ' Counting stops at the first matching cell in a row, so _iTot counts rows,
                    ' not cells. In this mode the whole cell text must equal the word.
                    For i As Integer = 0 To DGVCheqPending.Rows.Count - 1
                        For Each col As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If col.Value.ToString() = sWord Then
                                _iTot += 1
                                Exit For
                            End If
                        Next col
                    Next i
                Else
                    ' In this mode a row counts when any non-empty cell's text contains the word
                    ' as a substring.
                    For i As Integer = 0 To DGVCheqPending.Rows.Count - 1
                        For Each col As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If Not IsNothing(col.Value) Then
                                If col.Value.ToString().Contains(sWord) Then
                                    _iTot += 1
                                    Exit For
                                End If
                            End If

                        Next col
                    Next i
                End If
                _bUp = bUp
                _bMatchCase = bMatchCase
            End If

            ' The total is returned on every call, even when no further hit is found.
            iTot = _iTot

            If bUp Then
                If bMatchCase Then
                    ' Upward scan from rowindex down to row 0. On the first hit, the row is
                    ' selected, scrolled into view and its first visible cell made current;
                    ' rowindex then moves to the row above, and the hit counter goes up by one.
                    For i As Integer = rowindex To 0 Step -1
                        For Each col As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If col.Value.ToString() = sWord Then
                                DGVCheqPending.ClearSelection()
                                DGVCheqPending.Rows(i).Selected = True
                                DGVCheqPending.FirstDisplayedScrollingRowIndex = i
                                For Each col1 As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                                    If col1.Visible Then
                                        DGVCheqPending.CurrentCell = col1
                                        Exit For
                                    End If
                                Next col1
                                DGVCheqPending.Update()
                                rowindex = i - 1
                                _iCurrent += 1
                                GoTo SearchDone
                            End If
                        Next col
                    Next i
                Else
                    For i As Integer = rowindex To 0 Step -1
                        For Each col As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If Not IsNothing(col.Value) Then
                                If col.Value.ToString().Contains(sWord) Then
                                    DGVCheqPending.ClearSelection()
                                    DGVCheqPending.Rows(i).Selected = True
                                    DGVCheqPending.FirstDisplayedScrollingRowIndex = i
                                    For Each col1 As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                                        If col1.Visible Then
                                            DGVCheqPending.CurrentCell = col1
                                            Exit For
                                        End If
                                    Next col1
                                    DGVCheqPending.Update()
                                    rowindex = i - 1
                                    _iCurrent += 1
                                    GoTo SearchDone
                                End If
                            End If

                        Next col
                    Next i
                End If
            Else
                If bMatchCase Then
                    ' The downward scan mirrors the upward one. With hits on rows 2 and 7,
                    ' successive calls select row 2 (rowindex 3, iCurrent 1) and then row 7
                    ' (rowindex 8, iCurrent 2); a third call finds nothing and leaves iCurrent at
                    ' 2.
                    For i As Integer = rowindex To DGVCheqPending.Rows.Count - 1
                        For Each col As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If col.Value.ToString() = sWord Then
                                DGVCheqPending.ClearSelection()
                                DGVCheqPending.Rows(i).Selected = True
                                DGVCheqPending.FirstDisplayedScrollingRowIndex = i
                                For Each col1 As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                                    If col1.Visible Then
                                        DGVCheqPending.CurrentCell = col1
                                        Exit For
                                    End If
                                Next col1
                                DGVCheqPending.Update()
                                rowindex = i + 1
                                _iCurrent += 1
                                GoTo SearchDone
                            End If
                        Next col
                    Next i
                Else
                    For i As Integer = rowindex To DGVCheqPending.Rows.Count - 1
                        For Each col As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If Not IsNothing(col.Value) Then
                                If col.Value.ToString().Contains(sWord) Then
                                    DGVCheqPending.ClearSelection()
                                    DGVCheqPending.Rows(i).Selected = True
                                    DGVCheqPending.FirstDisplayedScrollingRowIndex = i
                                    For Each col1 As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                                        If col1.Visible Then
                                            DGVCheqPending.CurrentCell = col1
                                            Exit For
                                        End If
                                    Next col1
                                    DGVCheqPending.Update()
                                    rowindex = i + 1
                                    _iCurrent += 1
                                    GoTo SearchDone
                                End If
                            End If

                        Next col
                    Next i
                End If

            End If

' Reached after a hit or after a scan with none. An exception skips this assignment and leaves
' iCurrent as the caller passed it.
SearchDone:
            iCurrent = _iCurrent

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBClosed.Click
        ' Same tab handling as ReloadDG: remove the selected page, then select the last page or
        ' hide the tab control, and finally close this form.
        frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
        frmM.TabControl1.Refresh()
        If frmM.TabControl1.TabPages.Count > 0 Then
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1

        Else
            frmM.TabControl1.Hide()
        End If
        Me.Close()
    End Sub
    Private Sub TSBOpenCheq_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBOpenCheq.Click
        Try
            OpenCheque()


        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & ControlChars.NewLine & ControlChars.NewLine & _
               ex.Message + ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine & ControlChars.NewLine)

        End Try
    End Sub
    ''' <summary>
    ''' Opens the cheque behind the first selected cell of the active grid in a new tab of the main
    ''' form.
    ''' </summary>
    Private Sub OpenCheque()
        Try
            Dim DGVCheq As New DataGridView
            ' Each grid exposes its cheque id under its own column name: id, idp, idm or idc.
            Dim cColheader As String = "id"
            Select Case TabControl1.SelectedIndex
                Case 0
                    DGVCheq = DGVCheqPending
                    cColheader = "id"
                Case 1
                    DGVCheq = DGVCheqPayed
                    cColheader = "idp"
                Case 2
                    DGVCheq = DGVCheqMogir
                    cColheader = "idm"
                Case 3
                    DGVCheq = DGVCheqCanceled
                    cColheader = "idc"
            End Select

            If DGVCheq.SelectedCells.Count > 0 Then
                Dim frmC As New FrmRegistercheks
                ' TopLevel must be False before a form can be added to another control's Controls
                ' collection, which is how it is embedded in the new tab page.
                frmC.TopLevel = False
                frmC.bFromTaxDeclTables = True
                payReport = True
                ' The separator and total rows hold no id, so converting their empty value throws,
                ' and the calling handler logs the exception.
                frmC.iID = CInt(DGVCheq.Rows(DGVCheq.SelectedCells(0).RowIndex).Cells(cColheader).Value)
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("Paycheques"))
                frmM.TabControl1.TabPages.Item(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("Paycheques")
                frmM.TabControl1.TabPages.Item(frmM.TabControl1.TabPages.Count - 1).Controls.Add(frmC)
                frmC.Dock = DockStyle.Fill
                frmC.Show()
                ' The new tab is the last page, so selecting the last index brings the opened
                ' cheque to the front.
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Public entry that other forms can call to rerun FillDG and rebind all four grids.
    ''' </summary>
    Public Sub RefreshDGV()
        Try
            FillDG()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
