' Builds a weekly grid of per-customer daily totals, covering seven days from sDate, for cheques,
' receivables or both, limited to the branch banks under iBank. The caller sets sDate, eDate and
' iBank before the form loads. Load writes the day headers and calls FillGridView, and the two
' combo boxes re-run it on every change. FillGridView moves sDate forward one day at a time and
' resets it afterwards, so sDate always holds the week start between calls. The filled grid can be
' exported through Excel automation or passed to a print form, and the screen font is read from
' and saved through objMain.
Imports System.Globalization
Imports System.IO
Imports System.Diagnostics
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices
Imports System.Threading
Imports GemBox.Spreadsheet
Imports GemBox.Spreadsheet.Charts
Imports Newtonsoft.Json
Imports System.Drawing.Printing
Public Class frmWeeklyCustomerAnalysisReceivable

    ''' <summary>
    ''' The dt field is hidden by local variables of the same name in FillGridView and
    ''' TSBFont_Click.
    ''' </summary>
    Public dt As New DataTable, sSql As String
    ''' <summary>
    ''' Holds the name of the last column header clicked with the right mouse button.
    ''' </summary>
    Private sColName As String
    ''' <summary>
    ''' First day of the week. Column 2 shows this day and column 8 shows sDate + 6.
    ''' </summary>
    Public sDate As Date
    ''' <summary>
    ''' Used only as the end of the range for the queries that list customers. The daily cells
    ''' always cover sDate to sDate + 6.
    ''' </summary>
    Public eDate As Date
    ''' <summary>
    ''' Main bank id. Its branch banks, from GetBranchBankBymainbank, filter every query.
    ''' </summary>
    Public iBank As Integer
    Private bIsForLoad As Boolean = True
    Private FontDialogScreen As New FontDialog
    Public Sub New()
        ' Culture is set before InitializeComponent so the designer resources load in the
        ' configured language.
        Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim param As CreateParams = MyBase.CreateParams

            ' WS_EX_COMPOSITED paints the window and its child controls with double buffering,
            ' which reduces flicker when the grid refills.
            param.ExStyle = param.ExStyle Or &H2000000  ' Turn on WS_EX_COMPOSITED

            Return param
        End Get
    End Property
    Private Sub frmTaxpayersSearch_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            ' If the index actually changes, SelectedIndexChanged fires and runs FillGridView
            ' before the headers below are set.
            ComboBox1.SelectedIndex = 0
            ComboBox2.SelectedIndex = 0
            ' Both branches set the same headers. Columns 2 to 8 show sDate plus 0 to 6 days as
            ' MM/dd, so a week that crosses a month end shows both months.
            If (language = "ar-JO") Then
                DGVPayCheq.Columns(2).HeaderText = sDate.ToString("MM/dd")
                DGVPayCheq.Columns(3).HeaderText = sDate.AddDays(1).ToString("MM/dd")
                DGVPayCheq.Columns(4).HeaderText = sDate.AddDays(2).ToString("MM/dd")
                DGVPayCheq.Columns(5).HeaderText = sDate.AddDays(3).ToString("MM/dd")
                DGVPayCheq.Columns(6).HeaderText = sDate.AddDays(4).ToString("MM/dd")
                DGVPayCheq.Columns(7).HeaderText = sDate.AddDays(5).ToString("MM/dd")
                DGVPayCheq.Columns(8).HeaderText = sDate.AddDays(6).ToString("MM/dd")

            Else
                DGVPayCheq.Columns(2).HeaderText = sDate.ToString("MM/dd")
                DGVPayCheq.Columns(3).HeaderText = sDate.AddDays(1).ToString("MM/dd")
                DGVPayCheq.Columns(4).HeaderText = sDate.AddDays(2).ToString("MM/dd")
                DGVPayCheq.Columns(5).HeaderText = sDate.AddDays(3).ToString("MM/dd")
                DGVPayCheq.Columns(6).HeaderText = sDate.AddDays(4).ToString("MM/dd")
                DGVPayCheq.Columns(7).HeaderText = sDate.AddDays(5).ToString("MM/dd")
                DGVPayCheq.Columns(8).HeaderText = sDate.AddDays(6).ToString("MM/dd")
            End If

            ' Keeps the designer columns. FillGridView adds rows and fills cells by index.
            DGVPayCheq.AutoGenerateColumns = False

            ' Turns on Font and Print and makes the grid read-only. Print's state also decides
            ' whether Refresh is enabled on selection change.
            EnableDisableToolBar(True)
            FillGridView()
            bIsForLoad = False

        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub
    ''' <summary>
    ''' Enables or disables the Font and Print buttons together. When bEnable is True the grid
    ''' becomes read-only.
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
    ''' Rebuilds all rows: cheque customers first, then receivable customers. Each row holds a
    ''' running number, the customer key, and seven single-day totals. ComboBox1 index 0 shows both
    ''' lists, 1 shows receivables only and 2 shows cheques only. ComboBox2 index 1 passes iSignal 0
    ''' and any other index passes -1. Each customer costs seven extra queries.
    ''' </summary>
    Private Sub FillGridView()
        ' Week start, kept so sDate can be reset for each row and after each list.
        Dim sTempDate = sDate
        Try
            Dim bIsCheq As Boolean = True
            Dim bIsPayment As Boolean = True
            If ComboBox1.SelectedIndex = 1 Then
                bIsCheq = False
            ElseIf ComboBox1.SelectedIndex = 2 Then
                bIsPayment = False
            End If

            Dim iSignal As Integer = -1
            If ComboBox2.SelectedIndex = 1 Then
                iSignal = 0
            End If
            Dim iRCount As Integer = 0
            DGVPayCheq.Rows.Clear()
            Dim dt As New DataTable
            Dim sBanks As String = ""
            ' Bank ids come from column 0. For example, ids 3 and 7 give "bankid in (3,7) ". With
            ' no rows, sBanks stays empty and is passed unchanged.
            dt = objTools.GetBranchBankBymainbank(Me.iBank)
            Dim allBanks As New List(Of String)
            For Each row As DataRow In dt.Rows
                allBanks.Add(row(0))
            Next

            If allBanks.Count > 0 Then
                sBanks = String.Join(",", allBanks.ToArray)
                sBanks = "bankid in (" & sBanks & ") "
            End If
            If bIsCheq Then
                Dim dtcheq As New DataTable
                ' Customer list for sDate to eDate. row(0) is shown in column 1 and is the key for
                ' each daily query.
                dtcheq = objMain.rptGetChequesClient(sBanks, sDate.ToString("yyyyMMdd"), eDate.ToString("yyyyMMdd"), iSignal)

                For Each row As DataRow In dtcheq.Rows
                    ' The previous row left sDate on day 7, so it goes back to the start before
                    ' column 2.
                    sDate = sTempDate
                    DGVPayCheq.Rows.Add()
                    DGVPayCheq.Rows(iRCount).Cells(0).Value = iRCount + 1
                    DGVPayCheq.Rows(iRCount).Cells(1).Value = row(0)
                    ' The same date is passed as both start and end, so each call returns one
                    ' day's total.
                    DGVPayCheq.Rows(iRCount).Cells(2).Value = objMain.rptGetChequesClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)
                    sDate = sDate.AddDays(1)
                    DGVPayCheq.Rows(iRCount).Cells(3).Value = objMain.rptGetChequesClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)
                    sDate = sDate.AddDays(1)
                    DGVPayCheq.Rows(iRCount).Cells(4).Value = objMain.rptGetChequesClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)
                    sDate = sDate.AddDays(1)
                    DGVPayCheq.Rows(iRCount).Cells(5).Value = objMain.rptGetChequesClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)
                    sDate = sDate.AddDays(1)
                    DGVPayCheq.Rows(iRCount).Cells(6).Value = objMain.rptGetChequesClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)
                    sDate = sDate.AddDays(1)
                    DGVPayCheq.Rows(iRCount).Cells(7).Value = objMain.rptGetChequesClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)
                    sDate = sDate.AddDays(1)
                    DGVPayCheq.Rows(iRCount).Cells(8).Value = objMain.rptGetChequesClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)

                    iRCount += 1
                Next
            End If
            ' Resets the date so the receivables list query starts at the week start, not at day 7
            ' of the last cheque row.
            sDate = sTempDate
            If bIsPayment Then

                Dim dtbank As New DataTable
                dtbank = objMain.rptGetReceivableClient(sBanks, sDate.ToString("yyyyMMdd"), eDate.ToString("yyyyMMdd"), iSignal)

                ' iRCount carries on from the cheque rows, so numbering continues. A customer
                ' found in both lists gets two rows.
                For Each row As DataRow In dtbank.Rows
                    sDate = sTempDate
                    DGVPayCheq.Rows.Add()
                    DGVPayCheq.Rows(iRCount).Cells(0).Value = iRCount + 1
                    DGVPayCheq.Rows(iRCount).Cells(1).Value = row(0)
                    DGVPayCheq.Rows(iRCount).Cells(2).Value = objMain.rptGetReceivableClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)
                    sDate = sDate.AddDays(1)
                    DGVPayCheq.Rows(iRCount).Cells(3).Value = objMain.rptGetReceivableClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)
                    sDate = sDate.AddDays(1)
                    DGVPayCheq.Rows(iRCount).Cells(4).Value = objMain.rptGetReceivableClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)
                    sDate = sDate.AddDays(1)
                    DGVPayCheq.Rows(iRCount).Cells(5).Value = objMain.rptGetReceivableClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)
                    sDate = sDate.AddDays(1)
                    DGVPayCheq.Rows(iRCount).Cells(6).Value = objMain.rptGetReceivableClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)
                    sDate = sDate.AddDays(1)
                    DGVPayCheq.Rows(iRCount).Cells(7).Value = objMain.rptGetReceivableClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)
                    sDate = sDate.AddDays(1)
                    DGVPayCheq.Rows(iRCount).Cells(8).Value = objMain.rptGetReceivableClientByMonth(sBanks, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), row(0), iSignal)

                    iRCount += 1
                Next


            End If
            sDate = sTempDate
            ' Fits row heights to the new contents before the grid repaints.
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()
            ' Selecting the first row raises SelectionChanged, which updates the Refresh button.
            If DGVPayCheq.RowCount > 0 Then
                DGVPayCheq.ClearSelection()
                DGVPayCheq.CurrentCell = DGVPayCheq.Rows(0).Cells(0)
                DGVPayCheq.Rows(0).Selected = True
            End If
        Catch ex As Exception
            ' Rethrown so the event handler that called this logs the error.
            Throw ex
        Finally
            ' Resets sDate even when a query fails part-way, so the next fill and the headers
            ' still use the week start.
            sDate = sTempDate
        End Try
    End Sub

    Private Sub TSBRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBRefresh.Click
        Try
            ReloadDG()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the tab currently selected in frmM.TabControl1, selects the last remaining tab or
    ''' hides the control, then shows the search dialog modally. After it closes, refills this grid
    ''' with the current sDate, eDate and iBank.
    ''' </summary>
    Private Sub ReloadDG()
        Try
            frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
            frmM.TabControl1.Refresh()
            If (frmM.TabControl1.TabPages.Count > 0) Then
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            Else
                frmM.TabControl1.Hide()
            End If


            Using Tabopen As New frmWeeklyCustomerAnalysisSearch

                Tabopen.ShowDialog()
            End Using
            FillGridView()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Closes the form without touching frmM's tabs, unlike btnExit_Click.
    ''' </summary>
    Private Sub TSBExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads the saved font into the dialog. The stored string is split on ";" if present,
    ''' otherwise on ",". Part 0 is the name and part 1 is the size with "pt" removed, so
    ''' "Arial;10pt" gives Font("Arial", "10"), and VB converts "10" to a Single. If that fails,
    ''' ConvertFont.ConvertFromString is tried. If both fail, the dialog opens with its previous
    ''' font. OK saves the choice through objMain but does not change the grid here.
    ''' </summary>
    Private Sub TSBFont_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBFont.Click
        Try
            Dim dt As New DataTable
            dt = objMain.GetReceivableCheqTableFont
            Dim strFontParts As String()
            Dim fnt As String = dt.Rows(0)("screenFont")
            If (fnt.Contains(";")) Then
                strFontParts = fnt.Split(New Char() {";"c})
            Else
                strFontParts = fnt.Split(New Char() {","c})
            End If
            Try
                FontDialogScreen.Font = New Font(strFontParts(0), strFontParts(1).Replace("pt", ""))
            Catch ex As Exception
                Try
                    FontDialogScreen.Font = ConvertFont.ConvertFromString(dt.Rows(0)("screenFont"))
                Catch ex3 As Exception

                End Try
            End Try
            If FontDialogScreen.ShowDialog() = DialogResult.OK Then
                objMain.UpdateReceivableCheqTableFont(ConvertFont.ConvertToString(FontDialogScreen.Font))

            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Only re-fits row heights and repaints. Runs after each DataBindingComplete.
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
    ''' Refresh is enabled only when cells are selected and Print is enabled.
    ''' </summary>
    Private Sub DGVClientCard_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGVPayCheq.SelectionChanged
        Try
            If DGVPayCheq.SelectedCells.Count > 0 AndAlso TSBPrint.Enabled Then
                TSBRefresh.Enabled = True
            Else
                TSBRefresh.Enabled = False
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    Private Sub TSBPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBPrint.Click
        PrintTable()

    End Sub
    ''' <summary>
    ''' Hands the live grid, not a copy of its rows, to the printer form, with the weekly flag and
    ''' the "Weekly" source set first.
    ''' </summary>
    Private Sub PrintTable()
        Try
            Using frmPrint As New frmMonthlyCustomerAnalysisPrinter
                frmPrint.bWeekly = True
                frmPrint.sSource = "Weekly"
                frmPrint.DGVPayCheq = (Me.DGVPayCheq)

                frmPrint.ShowDialog()
            End Using

        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub


    ''' <summary>
    ''' Only right-clicks change sColName. Left-clicks are ignored.
    ''' </summary>
    Private Sub DGVClientCard_ColumnHeaderMouseClick(ByVal sender As Object, _
                   ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVPayCheq.ColumnHeaderMouseClick
        Try
            If e.Button = MouseButtons.Right Then
                sColName = DGVPayCheq.Columns(e.ColumnIndex).Name
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub DGVClientCard_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVPayCheq.DataBindingComplete
        ReadFontColorOptions()
    End Sub

    ''' <summary>
    ''' Exports the visible grid to a new Excel instance. Grid column 0, the row number, and hidden
    ''' columns are skipped. Headers go in sheet row 4 and data starts at row 5, from sheet column
    ''' B, because chr starts at 1 and is incremented before each write. With columns 1 to 8
    ''' visible, headers fill B4:I4 and grid row 0 fills B5:I5. The thread culture is switched to
    ''' Excel's UI language during automation and restored in Finally.
    ''' </summary>
    Private Sub TSBExportToExl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBToExcel.Click
        Try
            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            If SaveFileDialog1.FileName = "" Then
                Exit Sub
            Else
                Dim ex As New Microsoft.Office.Interop.Excel.ApplicationClass
                Dim saveCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
                Try
                Dim cultInfo As New CultureInfo(ex.Application.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
                Thread.CurrentThread.CurrentCulture = cultInfo
                ex.Workbooks.Add()
                Dim Wkb As Excel.Workbook = ex.ActiveWorkbook
                Dim Sheet As Excel.Worksheet = DirectCast(Wkb.ActiveSheet, Excel.Worksheet)
                ' The sheet is laid out right to left, and the header font name and size are
                ' copied onto every cell.
                Sheet.DisplayRightToLeft = True
                With Sheet.Cells.Font
                    .Name = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
                    .Size = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size
                End With

                Dim chc As Integer = 1
                Dim chr As Integer = 1
                For i As Integer = 0 To DGVPayCheq.RowCount - 1
                    For Jj As Integer = 1 To DGVPayCheq.ColumnCount - 1
                        'Campos de la columna cargada
                        If DGVPayCheq.Columns(Jj).Visible Then
                            chr += 1
                            If i = 0 Then
                                Sheet.Cells(4, chr).value = DGVPayCheq.Columns(Jj).HeaderText
                                chc += 1
                            End If

                            Sheet.Cells(i + 5, chr).value = DGVPayCheq.Rows(i).Cells(Jj).Value


                        End If

                    Next
                    ' Resets to column A for the next grid row, so each row starts again at column
                    ' B.
                    chr = 1
                Next

                ' UsedRange starts at row 4, so the borders cover the header and data block.
                With Sheet.UsedRange.Borders
                    .LineStyle = Excel.XlLineStyle.xlContinuous
                    .Weight = 2
                    .ColorIndex = Excel.Constants.xlAutomatic
                End With

                Sheet.Cells.EntireColumn.AutoFit()

                ' SaveAs, then close, quit and release in the order sheet, workbook, application,
                ' so no Excel process is left running.
                Wkb.SaveAs(SaveFileDialog1.FileName)

                ex.Workbooks.Close()
                ex.Quit()

                releaseObject(Sheet)
                releaseObject(Wkb)
                releaseObject(ex)
                Catch
                    QuitExcel(ex)
                    releaseObject(ex)
                    Throw
                Finally
                    Thread.CurrentThread.CurrentCulture = saveCulture
                End Try
                ' Opens the saved workbook with the program the shell associates with .xlsx.
                ' Reached only after a successful save.
                Process.Start(SaveFileDialog1.FileName)
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Releases the COM wrapper and then forces a collection. Because obj is ByVal, setting it to
    ''' Nothing clears only this parameter, not the caller's variable.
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
    ''' Removes the selected tab from frmM, selects the last remaining tab or hides the tab control,
    ''' then closes this form.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TSBClosed.Click

        frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
        frmM.TabControl1.Refresh()
        If (frmM.TabControl1.TabPages.Count > 0) Then
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
        Else
            frmM.TabControl1.Hide()
        End If


        Me.Close()

    End Sub

    ''' <summary>
    ''' Shared by both combo boxes. Any change in filter or signal rebuilds the whole grid, and
    ''' errors are logged instead of shown.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        Try
            FillGridView()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
End Class
