' Shows one payee's cheques in four grids, one per status code 0 to 3 fetched through objMain,
' each on its own page of TabControl1. Printing, Excel export and opening a cheque first pick the
' grid of the selected tab, so they act on whatever status the user is viewing, while search works
' only on the pending grid. The form works with the main window frmM: it removes a tab page there
' when closing and opens cheque detail forms as new tab pages. sPayeeName must be set before Load,
' and all grids refit their rows after every data binding.
Imports Tortetix.Module1
Imports System.Globalization
Imports System.Drawing.Printing
Imports GemBox.Spreadsheet
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.Threading

Public Class frmReportPayableCheqTable
    Public sSql As String
    ''' <summary>
    ''' Payee whose cheques are listed; FillDG passes it to every status query, so it must be
    ''' assigned before the form loads or is refreshed.
    ''' </summary>
    Public sPayeeName As String
    Dim sColName As String
    Dim bIsForLoad As Boolean = True
    ''' <summary>
    ''' Kept as a field so the dialog opens on the font loaded from storage in TSBFont_Click.
    ''' </summary>
    Dim FontDialogScreen As New FontDialog
    ''' <summary>
    ''' Search state kept between SearchWord calls: the last word, its hit count, how many hits were
    ''' stepped through, the direction and case flag used, and the next row to scan. A call with the
    ''' same word and flags resumes from rowindex instead of restarting.
    ''' </summary>
    Dim lastWord As String = String.Empty
    Dim _iCurrent As Integer = 0
    Dim _iTot As Integer = 0
    Dim _bUp As Boolean
    Dim _bMatchCase As Boolean
    Dim rowindex As Integer = 0

    Public Sub New()
        ' Culture is set before InitializeComponent so the designer-loaded resources and texts
        ' follow the application language held in language.
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            ' &H2000000 is the Win32 WS_EX_COMPOSITED extended style, which paints the form and
            ' its children double-buffered to reduce flicker while the four grids redraw.
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Private Sub frmTaxpayersSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Errors during load are written to the log and not shown, so the form can still open
            ' with empty grids.
            FillDG()
            DGVCheqPending.AutoGenerateColumns = False
            DGVCheqPayed.AutoGenerateColumns = False
            DGVCheqMogir.AutoGenerateColumns = False
            DGVCheqCanceled.AutoGenerateColumns = False

            EnableDisableToolBar(True)
            FillGridView()
            bIsForLoad = False
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Enables or disables the font and print buttons together; enabling also makes the pending
    ''' grid read-only, disabling makes it editable.
    ''' </summary>
    Private Sub EnableDisableToolBar(ByVal bEnable As Boolean)
        Try
            If bEnable Then
                If DGVCheqPending.SelectedCells.Count > 0 Then
                End If
            Else

            End If

            TSBFont.Enabled = bEnable
            TSBPrint.Enabled = bEnable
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

    ''' <summary>
    ''' Refresh goes through ReloadDG, which also closes the main window's selected tab and shows
    ''' the report dialog before requerying.
    ''' </summary>
    Private Sub TSBRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBRefresh.Click
        Try
            ReloadDG()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    ''' <summary>
    ''' Queries objMain once per status code and binds the results in order: 0 to DGVCheqPending, 1
    ''' to DGVCheqPayed, 2 to DGVCheqMogir, 3 to DGVCheqCanceled. Each grid that got rows has its
    ''' selection cleared and reset to the first cell of row 0, so OpenCheque and the refresh button
    ''' have a row to work with; empty grids keep no selection. Each binding raises
    ''' DataBindingComplete, which refits row heights.
    ''' </summary>
    Private Sub FillDG()
        Try
            Dim result1 As DataTable = New DataTable()
            result1 = objMain.GetChequesbyClientAndStatus(sPayeeName, 0)
            DGVCheqPending.DataSource = result1
            If DGVCheqPending.RowCount > 0 Then
                DGVCheqPending.ClearSelection()
                DGVCheqPending.CurrentCell = DGVCheqPending.Rows(0).Cells(0)
                DGVCheqPending.Rows(0).Selected = True
            End If
            Dim result2 As DataTable = New DataTable()
            result2 = objMain.GetChequesbyClientAndStatus(sPayeeName, 1)
            DGVCheqPayed.DataSource = result2
            If DGVCheqPayed.RowCount > 0 Then
                DGVCheqPayed.ClearSelection()
                DGVCheqPayed.CurrentCell = DGVCheqPayed.Rows(0).Cells(0)
                DGVCheqPayed.Rows(0).Selected = True
            End If
            Dim result3 As DataTable = New DataTable()
            result3 = objMain.GetChequesbyClientAndStatus(sPayeeName, 2)
            DGVCheqMogir.DataSource = result3
            If DGVCheqMogir.RowCount > 0 Then
                DGVCheqMogir.ClearSelection()
                DGVCheqMogir.CurrentCell = DGVCheqMogir.Rows(0).Cells(0)
                DGVCheqMogir.Rows(0).Selected = True
            End If
            Dim result4 As DataTable = New DataTable()
            result4 = objMain.GetChequesbyClientAndStatus(sPayeeName, 3)
            DGVCheqCanceled.DataSource = result4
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
    ''' Removes frmM's selected tab page, selecting the last remaining page or hiding the tab
    ''' control when none remain, then shows the cheque report dialog modally and refills the grids
    ''' once it closes.
    ''' </summary>
    Private Sub ReloadDG()
        Try
            frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
            frmM.TabControl1.Refresh()
            If frmM.TabControl1.TabPages.Count > 0 Then frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1 Else frmM.TabControl1.Hide()

            Using frm As New frmReportPayableCheq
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
    ''' Loads the stored table font, shows it in the font dialog and saves the choice back only when
    ''' the user confirms with OK.
    ''' </summary>
    Private Sub TSBFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBFont.Click
        Try
            Dim result11 As DataTable = New DataTable()
            result11 = objMain.GetPayCheqTableFont()

            Dim arScreenFont() As String
            Dim screenFont As String = result11.Rows(0)("screenFont")
            ' The stored text is split on ';' when present, otherwise on ','; the first part is
            ' the family and the second the size with 'pt' removed, so 'Tahoma; 12pt' gives Tahoma
            ' at 12. If that parse fails the whole string goes through ConvertFont, and if that
            ' also fails the dialog keeps its current font.
            If screenFont.Contains(";") Then arScreenFont = screenFont.Split(";") Else arScreenFont = screenFont.Split(",")
            Try
                FontDialogScreen.Font = New Font(arScreenFont(0), CSng(arScreenFont(1).Replace("pt", "")))
            Catch ex As Exception
                Try
                    FontDialogScreen.Font = ConvertFont.ConvertFromString(result11.Rows(0)("screenFont"))
                Catch ex2 As Exception

                End Try
            End Try
            If FontDialogScreen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The font is saved in ConvertFont's string form, the same form the fallback
                ' branch above reads.
                objMain.UpdatePayCheqTableFont(ConvertFont.ConvertToString(FontDialogScreen.Font))
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Runs FitRowHeights on all four grids and repaints them; it is called from
    ''' DataBindingComplete of any grid, so every rebind refits all of them.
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
    ''' Wired only to the pending grid's SelectionChanged, but it checks the grid of the selected
    ''' tab; refresh is enabled only when that grid has a selected cell and printing is enabled. If
    ''' no case matches, dg stays a new empty grid with no selection, so refresh is disabled.
    ''' </summary>
    Private Sub DGVClientCard_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVCheqPending.SelectionChanged
        Try
            Dim dg As New DataGridView
            Select Case TabControl1.SelectedIndex
                Case 0
                    dg = DGVCheqPending
                Case 1
                    dg = DGVCheqPayed
                Case 2
                    dg = DGVCheqMogir
                Case 3
                    dg = DGVCheqCanceled
            End Select
            If dg.SelectedCells.Count > 0 AndAlso TSBPrint.Enabled Then TSBRefresh.Enabled = True Else TSBRefresh.Enabled = False
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking the pending grid opens a cheque the same way as TSBOpenCheq, from the grid
    ''' of the selected tab; errors are logged.
    ''' </summary>
    Private Sub DGVPayCheq_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVCheqPending.DoubleClick
        Try
            OpenCheque()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    Private Sub TSBPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBPrint.Click
        PrintTable()
    End Sub
    ''' <summary>
    ''' Hands the grid of the selected tab to frmPayPrinter, with a fixed Arabic heading followed by
    ''' the payee name and the source tag ReportPayable, and disposes the dialog after it closes.
    ''' </summary>
    Private Sub PrintTable()
        Try

            Dim frm As New frmPayPrinter
            Dim dg As New DataGridView
            Select Case TabControl1.SelectedIndex
                Case 0
                    dg = DGVCheqPending
                Case 1
                    dg = DGVCheqPayed
                Case 2
                    dg = DGVCheqMogir
                Case 3
                    dg = DGVCheqCanceled
            End Select
            frm.DGVPayCheq = dg
            frm.sHeader = " شيكات المستفيد  " & sPayeeName
            frm.sSource = "ReportPayable"
            frm.ShowDialog()
            frm.Dispose()

        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub DGVClientCard_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVCheqPending.DataBindingComplete, DGVCheqPayed.DataBindingComplete, DGVCheqMogir.DataBindingComplete, DGVCheqCanceled.DataBindingComplete
        ReadFontColorOptions()
    End Sub

    ''' <summary>
    ''' Exports the visible columns of the selected tab's grid into a new right-to-left workbook
    ''' through Excel automation, saves it at the chosen path and opens it.
    ''' </summary>
    Private Sub TSBExportToExl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBToExcel.Click
        Dim objExcel As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim oldCI As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

            If SaveFileDialog1.FileName = "" Then Exit Sub

            objExcel = New Microsoft.Office.Interop.Excel.Application

            ' The thread culture is switched to Excel's UI language for the automation calls;
            ' Finally restores the saved culture whether the export succeeds, is cancelled or
            ' fails.
            Dim newCI As New System.Globalization.CultureInfo(objExcel.Application.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
            System.Threading.Thread.CurrentThread.CurrentCulture = newCI

            objExcel.Workbooks.Add()
            Dim WB As Excel.Workbook = objExcel.ActiveWorkbook
            Dim WS As Excel.Worksheet = WB.ActiveSheet
            WS.DisplayRightToLeft = True

            ''Get The Activated Sheet From The File To Export, It Will Be Just One

            Dim dg As New DataGridView
            Select Case TabControl1.SelectedIndex
                Case 0
                    dg = DGVCheqPending
                Case 1
                    dg = DGVCheqPayed
                Case 2
                    dg = DGVCheqMogir
                Case 3
                    dg = DGVCheqCanceled
            End Select

            ' Every sheet cell takes the family and size of the grid's column header font.
            With WS.Cells.Font
                .Name = dg.ColumnHeadersDefaultCellStyle.Font.Name
                .Size = dg.ColumnHeadersDefaultCellStyle.Font.Size
            End With

            ''Start The Row Number And The Column Number For EXCEL Counting 

            Dim iRow As Integer = 1
            ' Grid column 0 is skipped and iCol is incremented before each write, so the first
            ' exported column lands in sheet column 2. Headers go to row 4 while walking grid row
            ' 0, and grid row iR goes to sheet row iR + 5; with visible columns 1 and 3, headers
            ' fill B4 and C4 and grid row 0 fills B5 and C5. iCol is reset after each row, and
            ' with no grid rows not even headers are written.
            Dim iCol As Integer = 1
            For iR = 0 To dg.RowCount - 1
                For iC = 1 To dg.ColumnCount - 1
                    If dg.Columns(iC).Visible Then
                        iCol += 1
                        If iR = 0 Then
                            WS.Cells(4, iCol).value = dg.Columns(iC).HeaderText
                            iRow += 1
                        End If

                        WS.Cells(iR + 5, iCol).value = dg.Rows(iR).Cells(iC).Value
                    End If
                Next iC
                iCol = 1
            Next iR

            With WS.UsedRange.Borders
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            WS.Cells.EntireColumn.AutoFit()

            WB.SaveAs(SaveFileDialog1.FileName)


            ' Workbooks are closed and Excel quit before the COM references are released,
            ' worksheet first, then workbook, then application; only after that is the saved file
            ' opened with its default program.
            objExcel.Workbooks.Close()
            objExcel.Quit()
            releaseObject(WS)
            releaseObject(WB)
            releaseObject(objExcel)
            objExcel = Nothing
            Process.Start(SaveFileDialog1.FileName)
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
            ' On failure the Excel instance is quit through QuitExcel and its COM reference
            ' released.
            If objExcel IsNot Nothing Then
                QuitExcel(objExcel)
                releaseObject(objExcel)
            End If
        Finally
            System.Threading.Thread.CurrentThread.CurrentCulture = oldCI
        End Try
    End Sub


    ''' <summary>
    ''' Releases one COM reference with Marshal.ReleaseComObject and ignores failures; GC.Collect in
    ''' Finally runs whether or not the release succeeded.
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
    ''' Steps through rows of the pending grid that match sWord, one hit per call, returning the
    ''' number of matching rows in iTot and how many hits have been reached in iCurrent. With
    ''' bMatchCase a cell must equal sWord exactly; otherwise it must contain it. A row counts once
    ''' however many of its cells match. Any exception is swallowed, leaving the ByRef values as
    ''' last assigned.
    ''' </summary>
    Public Sub SearchWord(ByVal sWord As String, ByVal bMatchCase As Boolean, ByVal bUp As Boolean, ByRef iTot As Integer, ByRef iCurrent As Integer)
        Try
            ' Same word, direction and flag as the last call: keep the count and resume from
            ' rowindex. Anything else restarts, recounting and starting from the last row when
            ' searching up or row 0 when searching down.
            If sWord = lastWord AndAlso _bUp = bUp AndAlso _bMatchCase = bMatchCase Then
            Else
                lastWord = sWord
                _iTot = 0
                _iCurrent = 0
                If bUp Then rowindex = DGVCheqPending.Rows.Count - 1 Else rowindex = 0

                If bMatchCase Then

                    For i = 0 To DGVCheqPending.Rows.Count - 1
                        For Each cell As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If cell.Value.ToString() = sWord Then
                                _iTot += 1
                                Exit For
                            End If
                        Next
                    Next
                Else
                    For i = 0 To DGVCheqPending.Rows.Count - 1
                        For Each cell As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If Not IsNothing(cell.Value) AndAlso cell.Value.ToString().Contains(sWord) Then
                                _iTot += 1
                                Exit For
                            End If
                        Next
                    Next
                End If
                _bUp = bUp
                _bMatchCase = bMatchCase
            End If

            iTot = _iTot

            ' Each direction scans from rowindex; on a hit it selects the row, scrolls it to the
            ' top, makes its first visible cell current because CurrentCell cannot be a hidden
            ' cell, moves rowindex one row past the hit and counts it. Going down over 5 rows with
            ' hits at rows 1 and 3: the first call stops at 1 with rowindex 2 and iCurrent 1, the
            ' second at 3 with rowindex 4 and iCurrent 2, and a third finds nothing and changes
            ' neither.
            If bUp Then
                If bMatchCase Then
                    For i = rowindex To 0 Step -1
                        For Each cell As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If cell.Value.ToString() = sWord Then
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
                Else
                    For i = rowindex To 0 Step -1
                        For Each cell As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If Not IsNothing(cell.Value) AndAlso cell.Value.ToString().Contains(sWord) Then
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
                If bMatchCase Then
                    For i = rowindex To DGVCheqPending.Rows.Count - 1
                        For Each cell As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If cell.Value.ToString() = sWord Then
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
                Else
                    For i = rowindex To DGVCheqPending.Rows.Count - 1
                        For Each cell As DataGridViewCell In DGVCheqPending.Rows(i).Cells
                            If Not IsNothing(cell.Value) AndAlso cell.Value.ToString().Contains(sWord) Then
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
' Reached by GoTo after a hit or by falling through when the scan finds nothing, so iCurrent gets
' the current position in both cases.
SearchDone:
            iCurrent = _iCurrent
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Removes frmM's selected tab page, selects its last remaining page or hides the tab control
    ''' when none remain, then closes this form.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBClosed.Click
        frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
        frmM.TabControl1.Refresh()
        If frmM.TabControl1.TabPages.Count > 0 Then frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1 Else frmM.TabControl1.Hide()
        Me.Close()
    End Sub

    Private Sub TSBOpenCheq_Click(sender As Object, e As EventArgs) Handles TSBOpenCheq.Click
        Try
            OpenCheque()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the cheque of the first selected cell's row in the selected tab's grid, reading its
    ''' key from a column whose name differs per grid (id, idp, idm, idc). The detail form is made
    ''' non-top-level, which WinForms requires before a form can be placed inside another control,
    ''' then docked into a new tab page of frmM that becomes selected. With no selection nothing
    ''' happens.
    ''' </summary>
    Private Sub OpenCheque()
        Try
            Dim dg As New DataGridView
            Dim sid As String = "id"
            Select Case TabControl1.SelectedIndex
                Case 0
                    dg = DGVCheqPending
                    sid = "id"
                Case 1
                    dg = DGVCheqPayed
                    sid = "idp"
                Case 2
                    dg = DGVCheqMogir
                    sid = "idm"
                Case 3
                    dg = DGVCheqCanceled
                    sid = "idc"
            End Select
            If dg.SelectedCells.Count > 0 Then
                Dim frm As New frmpayablecheque
                frm.TopLevel = False
                frm.bFromTaxDeclTables = True

                frm.iID = dg.Rows(dg.SelectedCells(0).RowIndex).Cells(sid).Value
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
    ''' Public entry for other forms to requery all four grids with the current sPayeeName.
    ''' </summary>
    Public Sub RefreshDGV()
        Try
            FillDG()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
