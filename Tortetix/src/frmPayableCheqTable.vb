''' <summary>
''' Shows a DataTable of payable cheques in the DGVPayCheq grid. The table is handed in through
''' StartForm or re-queried from sSql by RefreshDGV, and FillDG binds it and selects the first row;
''' every binding then refits row heights through DataBindingComplete. Toolbar actions print through
''' frmPayPrinter, export the visible columns to an xlsx workbook, store a screen font through
''' objMain, or open the selected row's cheque by its ID in a new tab of frmM.TabControl1.
''' SearchWord keeps the last word, direction, case flag, running row index and counts between
''' calls, so repeated calls step through matches one row at a time. StartForm and RefreshDGV clear
''' lastWord so the next search starts over.
''' </summary>
Public Class frmPayableCheqTable
    Public dt As New DataTable
    Public sSql As String
#Region "helpVariables"
    Private sColName As String
    Private bIsForLoad As Boolean = True
#End Region
    ''' <summary>
    ''' Stores the caller's table and shows this form modally; ShowDialog blocks until the form
    ''' closes, and the Load handler binds dt to the grid.
    ''' </summary>
    Public Sub StartForm(ByVal _dt As DataTable)
        Try
            ' An empty lastWord makes the first SearchWord call after opening recount matches and
            ' restart from the first or last row.
            lastWord = String.Empty

            dt = _dt
            Me.ShowDialog()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub New()
        ' Culture is set before InitializeComponent so that culture-dependent formatting and
        ' resource lookup done while building the controls use the language setting.
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Kept as a field so the dialog is created once and keeps the font it last showed across
    ''' clicks.
    ''' </summary>
    Private FontDialogScreen As New FontDialog

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adds WS_EX_COMPOSITED, which makes Windows paint the form and its child controls
            ' double-buffered, reducing flicker when the grid redraws.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Binds the grid, enables the toolbar and binds again before clearing bIsForLoad. Errors here
    ''' are logged rather than rethrown, so the form still opens with whatever was bound.
    ''' </summary>
    Private Sub frmTaxpayersSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FillDG()
            DGVPayCheq.AutoGenerateColumns = False 'To stop DataGridView from auto generating columns when it receives new DataSource
            EnableDisableToolBar(True)
            FillGridView()
            bIsForLoad = False
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + Chr(13) + Chr(10) + Chr(13) + Chr(10) + ex.Message + ex.StackTrace + Chr(13) + Chr(10) + "------------------------------" + Chr(13) + Chr(10) + Chr(13) + Chr(10))
        End Try
    End Sub


    ''' <summary>
    ''' Font and Print follow bEnable. The grid is made read-only when the toolbar is enabled, so
    ''' enabling the toolbar also locks grid editing. TSBPrint.Enabled is read again by the
    ''' SelectionChanged handler to gate TSBRefresh.
    ''' </summary>
    Private Sub EnableDisableToolBar(ByVal bEnable As Boolean)
        Try
            If bEnable Then
                If DGVPayCheq.SelectedCells.Count > 0 Then
                End If
            Else
            End If
            TSBFont.Enabled = bEnable
            TSBPrint.Enabled = bEnable
            DGVPayCheq.ReadOnly = bEnable
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Delegates straight to FillDG, so the Load handler binds the same table twice.
    ''' </summary>
    Private Sub FillGridView()

        Try
            FillDG()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub DGVClientCard_ColumnDisplayIndexChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGVPayCheq.ColumnDisplayIndexChanged
        Try
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + Chr(13) + Chr(10) + Chr(13) + Chr(10) + ex.Message + ex.StackTrace + Chr(13) + Chr(10) + "------------------------------" + Chr(13) + Chr(10) + Chr(13) + Chr(10))
        End Try
    End Sub

    ''' <summary>
    ''' Closes the current tab of frmM, shows the search dialog and rebinds; any failure is logged
    ''' here.
    ''' </summary>
    Private Sub TSBRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRefresh.Click
        Try

            ReloadDG()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + Chr(13) + Chr(10) + Chr(13) + Chr(10) + ex.Message + ex.StackTrace + Chr(13) + Chr(10) + "------------------------------" + Chr(13) + Chr(10) + Chr(13) + Chr(10))
        End Try
    End Sub

    Private Sub FillDG()
        Try

            ' Assigning the DataSource raises DataBindingComplete, which refits row heights
            ' through ReadFontColorOptions.
            DGVPayCheq.DataSource = dt
            ' With an empty table nothing is selected, so OpenCheque and the Refresh button see no
            ' selection; otherwise the first row is preselected.
            If DGVPayCheq.RowCount > 0 Then
                DGVPayCheq.ClearSelection()
                DGVPayCheq.Rows(0).Selected = True
            End If
        Catch ex As Exception
            Throw ex

        End Try
    End Sub

    ''' <summary>
    ''' Removes frmM's selected tab, shows frmPayableCheqTableSearch modally and then rebinds
    ''' whatever the dt field holds at that point. Exceptions propagate to TSBRefresh_Click.
    ''' </summary>
    Private Sub ReloadDG()
        Try
            ' RemoveAt throws ArgumentOutOfRangeException when SelectedIndex is -1, which happens
            ' when no tab is selected.
            frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
            frmM.TabControl1.Refresh()

            'make invisible tab control if there are no tabs     
            If frmM.TabControl1.TabPages.Count > 0 Then
                ' Selects the last remaining tab; for example, with three tabs left it selects
                ' index 2.
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            Else
                frmM.TabControl1.Hide()
            End If

            Using frm As New frmPayableCheqTableSearch()
                frm.ShowDialog()
            End Using
            FillDG()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub TSBExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Loads the stored font string, presets the dialog with it, and saves the user's choice back
    ''' through objMain. Only the stored setting is written here; the grid's own font is not changed
    ''' by this handler.
    ''' </summary>
    Private Sub TSBFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBFont.Click
        Try
            Dim dt As New DataTable
            dt = objMain.GetPayCheqTableFont()
            Dim tmpFont As String()
            ' dt.Rows(0) throws when objMain returns no rows; the outer Catch logs this and the
            ' dialog is not shown.
            Dim sFont As String = CStr(dt.Rows(0).Item("screenFont"))
            ' Accepts both "name;size" and "name,size", so a value such as "Arial;10pt" splits
            ' into "Arial" and "10pt".
            If sFont.Contains(";") Then
                tmpFont = sFont.Split(";"c)
            Else
                tmpFont = sFont.Split(","c)
            End If
            Try
                ' Strips the "pt" suffix before converting, so "10pt" becomes 10. A split with
                ' fewer than two parts or a size that is not a number falls through to the
                ' converter.
                FontDialogScreen.Font = New Font(tmpFont(0), CSng(tmpFont(1).Replace("pt", "")))
            Catch ex As Exception
                Try
                    ' Falls back to parsing the whole stored string with ConvertFont. If that also
                    ' fails, the error is swallowed and the dialog keeps its previous font.
                    FontDialogScreen.Font = CType(ConvertFont.ConvertFromString(CStr(dt.Rows(0).Item("screenFont"))), Font)
                Catch
                End Try
            End Try

            If FontDialogScreen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' Stores the font in ConvertFont's string form, which the fallback above can read
                ' back.
                objMain.UpdatePayCheqTableFont(ConvertFont.ConvertToString(FontDialogScreen.Font))
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + Chr(13) + Chr(10) + Chr(13) + Chr(10) + ex.Message + ex.StackTrace + Chr(13) + Chr(10) + "------------------------------" + Chr(13) + Chr(10) + Chr(13) + Chr(10))
        End Try

    End Sub

    ''' <summary>
    ''' Only refits row heights and repaints the grid; it is called after every data binding.
    ''' </summary>
    Private Sub ReadFontColorOptions()
        Try
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()

        Catch ex As Exception
            Throw ex
        End Try

    End Sub


    ''' <summary>
    ''' Refresh is enabled only while a cell is selected and Print is enabled, which ties it to
    ''' EnableDisableToolBar's state.
    ''' </summary>
    Private Sub DGVClientCard_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVPayCheq.SelectionChanged

        Try
            If DGVPayCheq.SelectedCells.Count > 0 AndAlso TSBPrint.Enabled Then
                TSBRefresh.Enabled = True
            Else
                TSBRefresh.Enabled = False
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + Chr(13) + Chr(10) + Chr(13) + Chr(10) + ex.Message + ex.StackTrace + Chr(13) + Chr(10) + "------------------------------" + Chr(13) + Chr(10) + Chr(13) + Chr(10))
        End Try

    End Sub

    ''' <summary>
    ''' Double-clicking anywhere in the grid opens the cheque for the first selected cell's row.
    ''' </summary>
    Private Sub DGVPayCheq_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVPayCheq.DoubleClick
        Try
            OpenCheque()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + Chr(13) + Chr(10) + Chr(13) + Chr(10) + ex.Message + ex.StackTrace + Chr(13) + Chr(10) + "------------------------------" + Chr(13) + Chr(10) + Chr(13) + Chr(10))
        End Try
    End Sub

    Private Sub TSBPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBPrint.Click
        PrintTable()
    End Sub

    ''' <summary>
    ''' Passes the grid itself to frmPayPrinter rather than a copy of its data. Column index 7 is
    ''' hidden while the printer form is open and shown again afterwards, then rows are refitted
    ''' because their heights can change with the visible columns.
    ''' </summary>
    Private Sub PrintTable()
        Try
            Using frm As New frmPayPrinter
                DGVPayCheq.Columns(7).Visible = False
                frm.bPayable = True
                frm.DGVPayCheq = DGVPayCheq
                frm.sSource = "Payable"

                frm.ShowDialog()
            End Using
            DGVPayCheq.Columns(7).Visible = True
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + Chr(13) + Chr(10) + Chr(13) + Chr(10) + ex.Message + ex.StackTrace + Chr(13) + Chr(10) + "------------------------------" + Chr(13) + Chr(10) + Chr(13) + Chr(10))
        End Try
    End Sub


    ''' <summary>
    ''' A right-click on a column header records that column's name in sColName; left clicks leave
    ''' it unchanged.
    ''' </summary>
    Private Sub DGVClientCard_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVPayCheq.ColumnHeaderMouseClick
        Try
            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                sColName = DGVPayCheq.Columns(e.ColumnIndex).Name
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + Chr(13) + Chr(10) + Chr(13) + Chr(10) + ex.Message + ex.StackTrace + Chr(13) + Chr(10) + "------------------------------" + Chr(13) + Chr(10) + Chr(13) + Chr(10))
        End Try
    End Sub

    ''' <summary>
    ''' Runs after each DataSource assignment, so row heights follow every new binding.
    ''' </summary>
    Private Sub DGVClientCard_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVPayCheq.DataBindingComplete
        ReadFontColorOptions()
    End Sub

    ''' <summary>
    ''' Asks for a path, drives Excel through COM, writes the visible grid columns to a
    ''' right-to-left sheet, saves it, and opens the file. The thread culture is switched to Excel's
    ''' UI language while writing and restored in Finally, including when the user cancels.
    ''' </summary>
    Private Sub TSBExportToExl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBToExcel.Click
        Dim appl As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim ci As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
            If SaveFileDialog1.FileName = "" Then Exit Sub
            appl = New Microsoft.Office.Interop.Excel.ApplicationClass
            Dim wb As Microsoft.Office.Interop.Excel.Workbook
            Dim ws As Microsoft.Office.Interop.Excel.Worksheet
            Dim newci As System.Globalization.CultureInfo
            ' LanguageID returns a numeric locale ID, which CultureInfo accepts directly, so
            ' values written to cells are formatted the way Excel's own locale expects.
            newci = New System.Globalization.CultureInfo(appl.Application.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
            System.Threading.Thread.CurrentThread.CurrentCulture = newci
            appl.Workbooks.Add()
            wb = appl.ActiveWorkbook
            ws = CType(wb.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet)
            ' Sheet direction is set to right-to-left; the column order written below is
            ' unchanged.
            ws.DisplayRightToLeft = True
            Dim iRow As Integer
            Dim iCol As Integer
            With ws.Cells.Font
                .Name = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
                .Size = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size
            End With

            ' Grid column 0 is never exported because iCols starts at 1. iCol is incremented
            ' before each write, so the first exported column lands in sheet column B. For
            ' example, with visible grid columns 1 and 2, headers go to B4 and C4, grid row 0 goes
            ' to B5 and C5, and row 1 goes to B6 and C6.
            iRow = 1
            iCol = 1
            For iRows As Integer = 0 To DGVPayCheq.RowCount - 1
                For iCols As Integer = 1 To DGVPayCheq.ColumnCount - 1
                    If DGVPayCheq.Columns(iCols).Visible Then
                        iCol += 1
                        If iRows = 0 Then
                            ' Headers are written only on the first pass over row 0, so they
                            ' appear once in sheet row 4; an empty grid produces no headers.
                            ws.Cells(4, iCol).Value = DGVPayCheq.Columns(iCols).HeaderText
                            iRow += 1
                        End If
                        ws.Cells(iRows + 5, iCol).Value = DGVPayCheq.Rows(iRows).Cells(iCols).Value
                    End If
                Next
                ' Resets to 1 so the next row again starts in column B.
                iCol = 1
            Next

            ' UsedRange spans the header and data cells written above, so the thin borders frame
            ' exactly that block.
            With ws.UsedRange.Borders
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            ws.Cells.EntireColumn.AutoFit()
            wb.SaveAs(SaveFileDialog1.FileName)
            appl.Workbooks.Close()
            appl.Quit()
            ' COM references are released from the innermost object outward after Excel has quit.
            releaseObject(ws)
            releaseObject(wb)
            releaseObject(appl)
            appl = Nothing
            ' Opens the saved workbook with the application registered for .xlsx files.
            System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + _
                       Chr(13) + Chr(10) + _
                       Chr(13) + Chr(10) + _
                       ex.Message + _
                       ex.StackTrace + _
                       Chr(13) + Chr(10) + _
                       "------------------------------" + _
                       Chr(13) + Chr(10) + _
                       Chr(13) + Chr(10))
            ' On failure the Excel instance, if one was started, is shut down and released so that
            ' no hidden process is left running.
            If appl IsNot Nothing Then
                QuitExcel(appl)
                releaseObject(appl)
            End If
        Finally
            ' Restores the culture captured before the export, whether the export succeeded,
            ' failed or was cancelled.
            System.Threading.Thread.CurrentThread.CurrentCulture = ci
        End Try

    End Sub

    ''' <summary>
    ''' ReleaseComObject decrements the runtime wrapper's reference count. GC.Collect in Finally
    ''' then forces a collection, and any failure while releasing is swallowed.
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
    ''' Search state shared between SearchWord calls: the last word, the current and total match
    ''' counts, the direction and case flags, and the row where the next scan starts.
    ''' </summary>
    Private lastWord As String = String.Empty
    Private _iCurrent As Integer = 0
    Private _iTot As Integer = 0
    Private _bUp As Boolean
    Private _bMatchCase As Boolean
    Private rowindex As Integer = 0

    ''' <summary>
    ''' Whenever the word, direction or case flag changes, it resets its state and counts matching
    ''' rows. It then scans from rowindex in the chosen direction, selects and scrolls to the first
    ''' matching row, and moves rowindex past it. Both counts are returned through ByRef. Example,
    ''' searching downward with matches in rows 2 and 5: the first call returns 2/1 and selects row
    ''' 2, the second returns 2/2 and selects row 5, and a third finds nothing and returns 2/2
    ''' again, because the scan does not wrap.
    ''' </summary>
    Public Sub SearchWord(ByVal sWord As String, ByVal bMatchCase As Boolean, ByVal bUp As Boolean, ByRef iTot As Integer, ByRef iCurrent As Integer)
        Try
            If sWord <> lastWord OrElse _bUp <> bUp OrElse _bMatchCase <> bMatchCase Then
                lastWord = sWord
                _iTot = 0
                _iCurrent = 0
                If bUp = True Then
                    ' Upward searches start at the last row and downward searches at row 0.
                    rowindex = DGVPayCheq.Rows.Count - 1
                Else
                    rowindex = 0
                End If

                ' Counting exits a row at its first matching cell, so a row counts once even when
                ' several of its cells match.
                If bMatchCase Then
                    For iRow As Integer = 0 To DGVPayCheq.Rows.Count - 1
                        For Each Cell As DataGridViewCell In DGVPayCheq.Rows(iRow).Cells
                            If IsNothing(Cell.Value) = False AndAlso Cell.Value.ToString = sWord Then
                                _iTot += 1

                                Exit For
                            End If
                        Next
                    Next
                Else
                    ' Here a match is any cell whose text contains sWord as a substring, rather
                    ' than a cell equal to it.
                    For iRow As Integer = 0 To DGVPayCheq.Rows.Count - 1
                        For Each Cell As DataGridViewCell In DGVPayCheq.Rows(iRow).Cells
                            If IsNothing(Cell.Value) = False Then
                                If Cell.Value.ToString.Contains(sWord) Then
                                    _iTot += 1

                                    Exit For
                                End If
                            End If
                        Next
                    Next
                End If
                ' Saved after counting, so a later call with the same word, direction and flag
                ' skips the recount and just continues from rowindex.
                _bUp = bUp
                _bMatchCase = bMatchCase
            End If
            ' The total is reported even when no further match is found below.
            iTot = _iTot
            If bUp Then
                If bMatchCase Then
                    For iRow As Integer = rowindex To 0 Step -1
                        For Each Cell As DataGridViewCell In DGVPayCheq.Rows(iRow).Cells
                            If IsNothing(Cell.Value) = False AndAlso Cell.Value.ToString = sWord Then
                                DGVPayCheq.ClearSelection()
                                DGVPayCheq.Rows(iRow).Selected = True
                                ' Scrolls the matched row to the top of the visible area.
                                DGVPayCheq.FirstDisplayedScrollingRowIndex = iRow
                                ' CurrentCell must be a visible cell, since setting it to a hidden
                                ' one throws, so the first visible cell in the row is chosen.
                                For Each cell1 As DataGridViewCell In DGVPayCheq.Rows(iRow).Cells
                                    If cell1.Visible Then
                                        DGVPayCheq.CurrentCell = cell1
                                        Exit For
                                    End If
                                Next

                                DGVPayCheq.Update()
                                ' The next upward call resumes one row above. After row 0,
                                ' rowindex becomes -1, the loop from -1 down to 0 runs no
                                ' iterations, and iCurrent stays the same.
                                rowindex = iRow - 1
                                _iCurrent += 1
                                GoTo SearchDone
                            End If
                        Next
                    Next
                Else

                    For iRow As Integer = rowindex To 0 Step -1
                        For Each Cell As DataGridViewCell In DGVPayCheq.Rows(iRow).Cells
                            If IsNothing(Cell.Value) = False Then
                                If Cell.Value.ToString.Contains(sWord) Then
                                    DGVPayCheq.ClearSelection()
                                    DGVPayCheq.Rows(iRow).Selected = True
                                    DGVPayCheq.FirstDisplayedScrollingRowIndex = iRow
                                    For Each cell1 As DataGridViewCell In DGVPayCheq.Rows(iRow).Cells
                                        If cell1.Visible Then
                                            DGVPayCheq.CurrentCell = cell1
                                            Exit For
                                        End If
                                    Next

                                    DGVPayCheq.Update()
                                    rowindex = iRow - 1
                                    _iCurrent += 1
                                    GoTo SearchDone
                                End If
                            End If
                        Next
                    Next
                End If
            Else
                If bMatchCase Then
                    For iRow As Integer = rowindex To DGVPayCheq.Rows.Count - 1
                        For Each Cell As DataGridViewCell In DGVPayCheq.Rows(iRow).Cells
                            If IsNothing(Cell.Value) = False AndAlso Cell.Value.ToString = sWord Then
                                DGVPayCheq.ClearSelection()
                                DGVPayCheq.Rows(iRow).Selected = True
                                DGVPayCheq.FirstDisplayedScrollingRowIndex = iRow
                                For Each cell1 As DataGridViewCell In DGVPayCheq.Rows(iRow).Cells
                                    If cell1.Visible Then
                                        DGVPayCheq.CurrentCell = cell1
                                        Exit For
                                    End If
                                Next

                                DGVPayCheq.Update()
                                ' The next downward call resumes one row below. After the last
                                ' row, rowindex equals the row count and the loop runs no
                                ' iterations.
                                rowindex = iRow + 1
                                _iCurrent += 1
                                GoTo SearchDone
                            End If
                        Next
                    Next
                Else
                    For iRow As Integer = rowindex To DGVPayCheq.Rows.Count - 1
                        For Each Cell As DataGridViewCell In DGVPayCheq.Rows(iRow).Cells
                            If IsNothing(Cell.Value) = False Then
                                If Cell.Value.ToString.Contains(sWord) Then
                                    DGVPayCheq.ClearSelection()
                                    DGVPayCheq.Rows(iRow).Selected = True
                                    DGVPayCheq.FirstDisplayedScrollingRowIndex = iRow

                                    For Each cell1 As DataGridViewCell In DGVPayCheq.Rows(iRow).Cells
                                        If cell1.Visible Then
                                            DGVPayCheq.CurrentCell = cell1
                                            Exit For
                                        End If
                                    Next

                                    DGVPayCheq.Update()
                                    rowindex = iRow + 1
                                    _iCurrent += 1
                                    GoTo SearchDone
                                End If
                            End If
                        Next
                    Next
                End If
            End If

' Reached either after a match or when the scan runs out. Any exception skips this line and is
' swallowed, so iCurrent then keeps the caller's value.
SearchDone:
            iCurrent = _iCurrent
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Closes the tab that is currently selected in frmM, which picks a new selected tab or hides
    ''' the tab control, and then closes this form.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBClosed.Click
        frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
        frmM.TabControl1.Refresh()

        'make invisible tab control if there are no tabs     
        If frmM.TabControl1.TabPages.Count > 0 Then
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
        Else
            frmM.TabControl1.Hide()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' The toolbar button does the same as double-clicking the grid; errors are logged here.
    ''' </summary>
    Private Sub TSBOpenCheq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBOpenCheq.Click
        Try
            OpenCheque()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + Chr(13) + Chr(10) + Chr(13) + Chr(10) + ex.Message + ex.StackTrace + Chr(13) + Chr(10) + "------------------------------" + Chr(13) + Chr(10) + Chr(13) + Chr(10))

        End Try

    End Sub

    ''' <summary>
    ''' Does nothing without a selection. Otherwise it reads the "ID" cell of the first selected
    ''' cell's row, embeds a new frmpayablecheque filling a new tab of frmM and selects that tab.
    ''' Exceptions propagate to the click handlers that log them.
    ''' </summary>
    Private Sub OpenCheque()
        Try
            If DGVPayCheq.SelectedCells.Count > 0 Then
                Dim chequeFrm As New frmpayablecheque
                ' A Form must be non-top-level before it can be added to another control's
                ' Controls collection; adding a top-level form throws.
                chequeFrm.TopLevel = False
                chequeFrm.bFromTaxDeclTables = True
                ' CInt throws when the ID cell is empty or not numeric, and in that case no tab is
                ' added.
                chequeFrm.iID = CInt(DGVPayCheq.Rows(DGVPayCheq.SelectedCells(0).RowIndex).Cells("ID").Value)
                ' The tab title comes from the ResCheque resource key "payablecheque", so it
                ' follows the culture that was set in the constructor.
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("payablecheque"))
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("payablecheque")
                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(chequeFrm)
                chequeFrm.Dock = DockStyle.Fill
                chequeFrm.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Re-runs sSql through objMain.GetDataTable and rebinds the grid. sSql must be set before this
    ''' is called. lastWord is cleared so the next search recounts against the new rows.
    ''' </summary>
    Public Sub RefreshDGV()
        Try
            dt = New DataTable
            dt.Rows.Clear()
            dt = objMain.GetDataTable(sSql)
            lastWord = String.Empty
            FillDG()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
