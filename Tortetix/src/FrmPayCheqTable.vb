' Shows a table of paid cheques in a grid bound to a DataTable that the caller passes to StartForm
' or that RefreshDGV reloads from sSql. The user can search the table, print it, export it to an
' Excel workbook, change the stored screen font, and open the selected cheque in a new tab of the
' main form's TabControl1. Every binding goes through FillDG, and each completed binding calls
' FitRowHeights through ReadFontColorOptions. SearchWord keeps its position and counts in fields
' between calls, and lastWord is cleared whenever the data is replaced so that the next search
' recounts. The bClose flag is set before the form removes its tab, which stops the selection and
' binding handlers from acting during teardown.
Imports System.Threading
Imports System.Globalization


Public Class frmPayCheqTable
    ''' <summary>
    ''' Table shown in the grid. It is replaced by StartForm and by RefreshDGV, and FillDG rebinds
    ''' it.
    ''' </summary>
    Public dt As New DataTable
    ''' <summary>
    ''' Query that RefreshDGV runs to rebuild dt. The caller must set it before calling RefreshDGV.
    ''' </summary>
    Public sSql As String
    Private sColName As String
    ''' <summary>
    ''' Stays True until the Load handler has finished binding the grid.
    ''' </summary>
    Private bIsForLoad As Boolean = True
    ''' <summary>
    ''' A single dialog instance is kept for the form's lifetime, so it still holds the last font
    ''' loaded or chosen when it is opened again.
    ''' </summary>
    Dim FontDialogScreen As New FontDialog
    ''' <summary>
    ''' Search text of the previous SearchWord call. Clearing it forces the next search to recount
    ''' matches and restart from the first or last row.
    ''' </summary>
    Private lastWord As String = String.Empty
    ''' <summary>
    ''' Clears the search state and stores the table, then shows the form modally. The Load handler
    ''' raised by ShowDialog is what binds dt to the grid, so the table must be set first.
    ''' </summary>
    Public Sub StartForm(ByVal _dt As DataTable)
        Try
            lastWord = String.Empty
            dt = _dt
            ShowDialog()
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Sub New()
        ' The culture is set before InitializeComponent, so the designer resources and any
        ' formatting done while building the controls use the culture named by language.
        Thread.CurrentThread.CurrentCulture = New CultureInfo(language)
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(language)
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmTaxpayersCardTables_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                "------------------------------" + vbCrLf + vbCrLf)

        End Try
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' Adds extended style &H2000000 (WS_EX_COMPOSITED in Win32), which double-buffers
            ' painting of the form and all its child controls. This reduces flicker when the grid
            ' redraws.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Private Sub frmTaxpayersSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Cleared here so that the SelectionChanged and DataBindingComplete handlers act while
        ' this form is live.
        bClose = False

        Dim wait As New WaitWndFun
        Try


            ' Column visibility depends on global option flags. Columns 8 to 12 are addressed by
            ' position, so the grid's column order must match these indexes.
            If Not bShowSignCheqTable Then DGVPayCheq.Columns(8).Visible = False
            If Not bShowNameCostCenter Then DGVPayCheq.Columns(10).Visible = False
            If Not bShowCodeCostCenter Then DGVPayCheq.Columns(9).Visible = False
            If Not bShowIssuancedate Then DGVPayCheq.Columns(11).Visible = False
            If Not bShowExecutiondate Then DGVPayCheq.Columns(12).Visible = False
            If Not bShowCurrency Then DGVPayCheq.Columns("currency").Visible = False

            ' The wait window stays open through both bindings. The Finally block closes it even
            ' when loading fails.
            wait.Show("")
            xx = False

            FillDG()


            DGVPayCheq.AutoGenerateColumns = False
            ' Enables Font and Print and makes the grid read-only. The SelectionChanged handler
            ' checks Print's state when it enables Refresh.
            EnableDisableToolBar(True)

            FillGridView()

            bIsForLoad = False

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                       "------------------------------" + vbCrLf + vbCrLf)
        Finally
            wait.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Font, Print and the grid's ReadOnly flag all follow bEnable, so enabling the toolbar also
    ''' locks the grid against editing.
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
    ''' Fill Gridview data
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillGridView()
        Try
            ' Rebinds dt through FillDG, which also moves the selection to the first row again.
            FillDG()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub DGVClientCard_ColumnDisplayIndexChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles DGVPayCheq.ColumnDisplayIndexChanged
        Try


        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                       "------------------------------" + vbCrLf + vbCrLf)

        End Try
    End Sub

    Private Sub TSBRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRefresh.Click
        Try
            ' Exceptions rethrown by ReloadDG end up here and are logged rather than shown.
            ReloadDG()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                       "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub


    Private Sub FillDG()
        Try
            ' Assigning the DataSource raises DataBindingComplete. That handler fits the row
            ' heights unless the form is closing.
            DGVPayCheq.DataSource = dt

            If DGVPayCheq.RowCount > 0 Then

                ' Only the first row is left selected after each binding, so OpenCheque and the
                ' Refresh button have a row to work with. An empty table leaves nothing selected.
                DGVPayCheq.ClearSelection()
                DGVPayCheq.Rows(0).Selected = True
            End If

        Catch ex As Exception
            Throw ex
        End Try


    End Sub

    Private Sub fillFooterGV()
        Try


        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Private Sub ReloadDG()


        Try


            ' Removes the tab at the main form's current index, then selects the last remaining
            ' tab. If no tabs remain, the whole TabControl is hidden.
            frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
            frmM.TabControl1.Refresh()
            If frmM.TabControl1.TabPages.Count > 0 Then
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            Else
                frmM.TabControl1.Hide()
            End If

            ' The search form is shown modally and disposed by Using. Afterwards dt is rebound to
            ' this grid.
            Using frmP As New frmPayCheqTableSearch()
                frmP.ShowDialog()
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
            Dim dtFont As New DataTable
            dtFont = objMain.GetPayCheqTableFont()
            Dim sScreenFont() As String
            ' Reads the first row of the stored font settings. An empty result throws, and the
            ' outer Catch logs the error.
            Dim sScreenAll As String = dtFont.Rows(0).Item("screenFont")
            ' The stored text is split on ';' if it contains one, otherwise on ','. For example
            ' "Arial; 10pt" gives family "Arial" and size " 10", which CSng reads as 10 once "pt"
            ' is removed.
            If sScreenAll.Contains(";") Then
                sScreenFont = sScreenAll.Split(";")
            Else
                sScreenFont = sScreenAll.Split(",")
            End If
            Try
                FontDialogScreen.Font = New Font(sScreenFont(0), CSng(sScreenFont(1).Replace("pt", "")))
            Catch ex As Exception
                Try
                    ' If the two-part parse fails, the whole stored string goes to ConvertFont
                    ' instead. If that also fails, the error is ignored and the dialog keeps the
                    ' font it already had.
                    FontDialogScreen.Font = DirectCast(ConvertFont.ConvertFromString(dtFont.Rows(0).Item("screenFont")), Font)
                Catch exx As Exception

                End Try
            End Try

            If FontDialogScreen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Only the font's text form is saved, and only when the user confirms the dialog.
                objMain.UpdatePayCheqTableFont(ConvertFont.ConvertToString(FontDialogScreen.Font))
            End If

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                       "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    Private Sub ReadFontColorOptions()
        Try


            ' Runs after every completed binding while the form is open, so row heights match the
            ' newly bound rows.
            FitRowHeights(DGVPayCheq)
        Catch ex As Exception
            Throw ex
        End Try

    End Sub

    Private Sub DGVClientCard_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVPayCheq.SelectionChanged
        Try

            ' Once bClose is set, the Refresh button is left untouched while the form and its tab
            ' are being removed.
            If Not bClose Then
                ' Refresh is enabled only when a cell is selected and Print is enabled.
                If DGVPayCheq.SelectedCells.Count > 0 AndAlso TSBPrint.Enabled Then
                    TSBRefresh.Enabled = True
                Else
                    TSBRefresh.Enabled = False
                End If
            End If


        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                       "------------------------------" + vbCrLf + vbCrLf)

        End Try
    End Sub

    Private Sub DGVPayCheq_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGVPayCheq.DoubleClick
        Try


            OpenCheque()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                       "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    Private Sub TSBPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBPrint.Click
        PrintTable()

    End Sub

    Private Sub PrintTable()
        Try


            Dim frmP As New frmPayPrinter
            ' payReport is shared with the payee report, so it is set again for this table.
            payReport = False
            DGVPayCheq.Columns(7).Visible = False

            ' A column whose option flag is True is hidden for printing and made visible again
            ' after the printer form closes. The currency column stays hidden in both steps when
            ' its flag is False.
            If bShowSignCheqTable Then DGVPayCheq.Columns(8).Visible = False
            If bShowNameCostCenter Then DGVPayCheq.Columns(10).Visible = False
            If bShowCodeCostCenter Then DGVPayCheq.Columns(9).Visible = False
            If bShowIssuancedate Then DGVPayCheq.Columns(11).Visible = False
            If bShowExecutiondate Then DGVPayCheq.Columns(12).Visible = False
            If Not bShowCurrency Then DGVPayCheq.Columns("currency").Visible = False
            ' The printer form receives this grid itself, not a copy, so it sees the columns
            ' hidden above.
            frmP.DGVPayCheq = DGVPayCheq
            frmP.sSource = "Pay"
            frmP.ShowDialog()
            frmP.Dispose()
            DGVPayCheq.Columns(7).Visible = True

            If bShowSignCheqTable Then DGVPayCheq.Columns(8).Visible = True
            If bShowNameCostCenter Then DGVPayCheq.Columns(10).Visible = True
            If bShowCodeCostCenter Then DGVPayCheq.Columns(9).Visible = True
            If bShowIssuancedate Then DGVPayCheq.Columns(11).Visible = True
            If bShowExecutiondate Then DGVPayCheq.Columns(12).Visible = True
            If Not bShowCurrency Then DGVPayCheq.Columns("currency").Visible = False
            ' Row heights are refitted after the columns are restored, because visibility changes
            ' can alter the wrapped row heights.
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                       "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    Private Sub DGVClientCard_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVPayCheq.ColumnHeaderMouseClick
        Try

            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Only a right-click on a header records the column name.
                sColName = DGVPayCheq.Columns(e.ColumnIndex).Name
            End If

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                       "------------------------------" + vbCrLf + vbCrLf)

        End Try
    End Sub
    Private Sub DGVClientCard_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVPayCheq.DataBindingComplete
        ' Skipped while closing, so the rebinding and teardown that follow TSBClosed do not refit
        ' rows.
        If Not bClose Then
            ReadFontColorOptions()

        End If
    End Sub

    Private Sub TSBExportToExl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBToExcel.Click
        Dim m_objExcel As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim oldCI As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            ' Cancelling the dialog, or confirming with an empty name, returns before Excel is
            ' started.
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            If SaveFileDialog1.FileName = "" Then Exit Sub

            m_objExcel = New Microsoft.Office.Interop.Excel.Application
            Dim m_objBooks As Microsoft.Office.Interop.Excel.Workbook
            Dim m_objSheet As Microsoft.Office.Interop.Excel.Worksheet

            Dim newCI As System.Globalization.CultureInfo
            'Set the current thread's culture to the specified culture.
            newCI = New System.Globalization.CultureInfo(m_objExcel.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
            System.Threading.Thread.CurrentThread.CurrentCulture = newCI
            m_objExcel.Workbooks.Add()
            m_objBooks = m_objExcel.ActiveWorkbook
            m_objSheet = m_objBooks.ActiveSheet
            ' The sheet is laid out right-to-left.
            m_objSheet.DisplayRightToLeft = True

            With m_objSheet.Cells.Font
                .Name = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
                .Size = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size
            End With

            ' Headers go in sheet row 4 and data starts in row 5. Grid column 0 is never exported,
            ' and only visible columns are written. iCol is incremented before each write, so
            ' output starts in sheet column 2. For example, if grid columns 1 and 3 are visible,
            ' their headers land in B4 and C4, and the first grid row goes to B5 and C5.
            Dim iRow As Integer = 1
            Dim iCol As Integer = 1

            For r As Integer = 0 To DGVPayCheq.RowCount - 1
                For c As Integer = 1 To DGVPayCheq.ColumnCount - 1
                    If DGVPayCheq.Columns(c).Visible Then
                        iCol += 1
                        ' Headers are written only during the first data row's pass, so an empty
                        ' grid produces no header row either.
                        If r = 0 Then
                            m_objSheet.Cells(4, iCol).value = DGVPayCheq.Columns(c).HeaderText
                            iRow += 1
                        End If
                        m_objSheet.Cells(r + 5, iCol).value = DGVPayCheq.Rows(r).Cells(c).Value
                    End If
                Next
                ' Resets the column cursor so that each grid row starts again at sheet column 2.
                iCol = 1
            Next

            ' Thin borders are drawn around the whole used range, including the header row and any
            ' totals row in the grid.
            With m_objSheet.UsedRange.Borders
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            m_objSheet.Cells.EntireColumn.AutoFit()

            ' The workbook is saved before Excel quits and its COM objects are released. The file
            ' is then opened with its associated program.
            m_objBooks.SaveAs(SaveFileDialog1.FileName)
            m_objExcel.Workbooks.Close()
            m_objExcel.Quit()
            releaseObject(m_objSheet)
            releaseObject(m_objBooks)
            releaseObject(m_objExcel)
            m_objExcel = Nothing
            Process.Start(SaveFileDialog1.FileName)

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & _
                       "------------------------------" & vbCrLf & vbCrLf)
            ' On failure, Excel is shut down and released so that no hidden Excel process is left
            ' running.
            If m_objExcel IsNot Nothing Then
                QuitExcel(m_objExcel)
                releaseObject(m_objExcel)
            End If
        Finally
            System.Threading.Thread.CurrentThread.CurrentCulture = oldCI
        End Try
    End Sub

    ''' <summary>
    ''' Releases the COM wrapper, then forces a garbage collection so that Excel's references are
    ''' dropped promptly.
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
    ''' SearchWord's state between calls: the number of the current hit, the total number of
    ''' matching rows, the direction and match mode of the last count, and the row where the next
    ''' scan starts.
    ''' </summary>
    Private _iCurrent As Integer = 0
    Private _iTot As Integer = 0
    Private _bUp As Boolean
    Private _bMatchCase As Boolean
    Private rowindex As Integer = 0

    ''' <summary>
    ''' Finds the next row after the previous hit that holds sWord. It reports through iTot the
    ''' number of rows with at least one matching cell, and through iCurrent how many hits have been
    ''' stepped through so far. In match-case mode a cell must equal sWord exactly. Otherwise a
    ''' cell's text only has to contain sWord.
    ''' </summary>
    Public Sub SearchWord(ByVal sWord As String, ByVal bMatchCase As Boolean, ByVal bUp As Boolean, _
                          ByRef iTot As Integer, ByRef iCurrent As Integer)

        Try
            ' Repeating the same word, direction and mode continues from rowindex. Any change
            ' recounts and restarts at the last row when searching up, or at row 0 when searching
            ' down.
            If sWord = lastWord AndAlso _bUp = bUp AndAlso _bMatchCase = bMatchCase Then
            Else

                lastWord = sWord
                _iTot = 0
                _iCurrent = 0
                If bUp Then
                    rowindex = DGVPayCheq.Rows.Count - 1
                Else
                    rowindex = 0
                End If


                If bMatchCase Then
                    For row As Integer = 0 To DGVPayCheq.Rows.Count - 1
                        For Each cell As DataGridViewCell In DGVPayCheq.Rows(row).Cells

                            If Convert.ToString(cell.Value) = sWord Then
                                _iTot += 1
                                ' Exit For stops after a row's first matching cell, so each row
                                ' counts at most once. For example, three rows containing the word
                                ' give a total of 3, however many cells match.
                                Exit For
                            End If
                        Next
                    Next
                Else
                    For row As Integer = 0 To DGVPayCheq.Rows.Count - 1
                        For Each cell As DataGridViewCell In DGVPayCheq.Rows(row).Cells
                            If Not IsNothing(cell.Value) Then
                                If cell.Value.ToString.Contains(sWord) Then
                                    _iTot += 1

                                    Exit For
                                End If
                            End If

                        Next cell
                    Next
                End If

                _bUp = bUp
                _bMatchCase = bMatchCase
            End If

            iTot = _iTot

            If bUp Then
                If bMatchCase Then
                    ' Scans upward from rowindex. The first matching row is selected, scrolled
                    ' into view and given its first visible cell as the current cell. The next
                    ' start is then set one row above it.
                    For row As Integer = rowindex To 0 Step -1
                        For Each cell As DataGridViewCell In DGVPayCheq.Rows(row).Cells

                            If Convert.ToString(cell.Value) = sWord Then
                                DGVPayCheq.ClearSelection()
                                DGVPayCheq.Rows(row).Selected = True
                                DGVPayCheq.FirstDisplayedScrollingRowIndex = row
                                For Each cutcell As DataGridViewCell In DGVPayCheq.Rows(row).Cells
                                    If cutcell.Visible Then

                                        DGVPayCheq.CurrentCell = cutcell
                                        Exit For
                                    End If
                                Next
                                DGVPayCheq.Update()

                                rowindex = row - 1
                                _iCurrent += 1
                                ' GoTo leaves both nested loops after the first hit. If nothing
                                ' matches, the position and counters stay as they were, so
                                ' repeated calls report the same values.
                                GoTo done
                            End If
                        Next
                    Next
                Else

                    For row As Integer = rowindex To 0 Step -1
                        For Each cell As DataGridViewCell In DGVPayCheq.Rows(row).Cells

                            If Not IsNothing(cell.Value) Then

                                If cell.Value.ToString.Contains(sWord) Then

                                    DGVPayCheq.ClearSelection()
                                    DGVPayCheq.Rows(row).Selected = True
                                    DGVPayCheq.FirstDisplayedScrollingRowIndex = row
                                    For Each cutcell As DataGridViewCell In DGVPayCheq.Rows(row).Cells
                                        If cutcell.Visible Then
                                            DGVPayCheq.CurrentCell = cutcell
                                            Exit For
                                        End If
                                    Next
                                    DGVPayCheq.Update()
                                    rowindex = row - 1
                                    _iCurrent += 1
                                    GoTo done
                                End If

                            End If

                        Next
                    Next
                End If
            Else
                If bMatchCase Then

                    ' The downward scan mirrors the upward one. After a hit in row 5, for example,
                    ' the next call starts at row 6. Once rowindex passes the last row, the loop
                    ' no longer runs.
                    For row As Integer = rowindex To DGVPayCheq.Rows.Count - 1
                        For Each cell As DataGridViewCell In DGVPayCheq.Rows(row).Cells
                            If Convert.ToString(cell.Value) = sWord Then
                                DGVPayCheq.ClearSelection()
                                DGVPayCheq.Rows(row).Selected = True
                                DGVPayCheq.FirstDisplayedScrollingRowIndex = row
                                For Each cutcell As DataGridViewCell In DGVPayCheq.Rows(row).Cells
                                    If cutcell.Visible Then
                                        DGVPayCheq.CurrentCell = cutcell
                                        Exit For
                                    End If
                                Next
                                DGVPayCheq.Update()
                                rowindex = row + 1
                                _iCurrent += 1

                                GoTo done
                            End If
                        Next
                    Next
                Else

                    For row As Integer = rowindex To DGVPayCheq.Rows.Count - 1
                        For Each cell As DataGridViewCell In DGVPayCheq.Rows(row).Cells
                            If Not IsNothing(cell.Value) Then
                                If cell.Value.ToString.Contains(sWord) Then

                                    DGVPayCheq.ClearSelection()
                                    DGVPayCheq.Rows(row).Selected = True
                                    DGVPayCheq.FirstDisplayedScrollingRowIndex = row
                                    For Each cutcell As DataGridViewCell In DGVPayCheq.Rows(row).Cells
                                        If cutcell.Visible Then
                                            DGVPayCheq.CurrentCell = cutcell
                                            Exit For
                                        End If
                                    Next
                                    DGVPayCheq.Update()
                                    rowindex = row + 1
                                    _iCurrent += 1

                                    GoTo done
                                End If
                            End If
                        Next cell
                    Next
                End If
            End If
done:

            iCurrent = _iCurrent

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                       "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Set only by TSBClosed, just before the tab is removed. The SelectionChanged and
    ''' DataBindingComplete handlers check it.
    ''' </summary>
    Dim bClose As Boolean = False
    Dim xx As Boolean = False

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBClosed.Click
        ' The flag is set before the tab is removed, because removal can raise selection and
        ' binding events on this grid.
        bClose = True
        frmM.TabControl1.TabPages.Remove(frmM.TabControl1.SelectedTab)

        If frmM.TabControl1.TabPages.Count > 0 Then
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
        Else
            frmM.TabControl1.Hide()
        End If
        Me.Close()

    End Sub



    Private Sub TSBOpenCheq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBOpenCheq.Click
        Try
            OpenCheque()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                      "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the row of the first selected cell in a FrmRegistercheks form embedded in a new,
    ''' docked tab of the main form, and selects that tab. The row's "ID" cell must convert with
    ''' CInt, or the exception reaches the caller.
    ''' </summary>
    Private Sub OpenCheque()
        Try

            If DGVPayCheq.SelectedCells.Count > 0 Then


                Dim frmR As New FrmRegistercheks
                ' TopLevel must be False before the form can be added as a child control of a tab
                ' page.
                frmR.TopLevel = False
                frmR.bFromTaxDeclTables = True
                payReport = False
                frmR.iID = CInt(DGVPayCheq.Rows(DGVPayCheq.SelectedCells.Item(0).RowIndex).Cells("ID").Value)
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("Paycheques"))

                frmM.TabControl1.TabPages.Item(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("Paycheques")
                frmM.TabControl1.TabPages.Item(frmM.TabControl1.TabPages.Count - 1).Controls.Add(frmR)

                frmR.Dock = DockStyle.Fill
                frmR.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub RefreshDGV()
        Try

            ' Reloads the rows from sSql and totals their Amount column. For example, amounts 100
            ' and 250.5 give 350.5. The totals row puts a label in the fourth column and the total
            ' in the fifth.
            dt = New DataTable
            dt.Rows.Clear()
            dt = objMain.GetDataTable(sSql)
            Dim total As Double = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Every row's Amount must be numeric. A null amount throws, and the exception is
                ' passed to the caller.
                total = total + dt.Rows(i)("Amount")
            Next
            ' Rows.Add takes seven values, so the query must return at least seven columns with
            ' Amount as the fifth. Because this row is part of dt, the search, print and export
            ' features also see it.
            dt.Rows.Add(Nothing, Nothing, Nothing, "مجموع", total, Nothing, Nothing)
            ' Clearing lastWord makes the next search recount against the reloaded rows.
            lastWord = String.Empty
            FillDG()


        Catch ex As Exception
            Throw ex
        End Try

    End Sub
End Class
