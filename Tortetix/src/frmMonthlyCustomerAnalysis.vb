' Shows a six-month, per-client breakdown for one bank in a grid, filled from cheque and payable
' queries, with tools for font, printing, refresh and Excel export. Load labels the six month
' columns from sDate and then calls FillGridView to build the rows. FillGridView runs again
' whenever either filter combo box changes and after the refresh search dialog closes.
' FillGridView moves sDate forward one month per query and restores it afterwards, so sDate, eDate
' and iBank are shared state that every refill reads unchanged. Refresh and the exit button both
' remove the selected page of frmM.TabControl1.
Imports Microsoft.Office.Interop


Public Class frmMonthlyCustomerAnalysis


    Public dt As New DataTable()
    Public sSql As String
    Dim sColName As String
    ''' <summary>
    ''' Start of the six-month window. Load reads it for the column headers, so it must hold the
    ''' start date before the form loads.
    ''' </summary>
    Public sDate As Date
    ''' <summary>
    ''' Only the month and year are used; the query range ends on the last day of that month.
    ''' </summary>
    Public eDate As Date
    ''' <summary>
    ''' Main bank id, used both to look up its branches for the cheque query and directly for the
    ''' payable query.
    ''' </summary>
    Public iBank As Integer
    Private bIsForLoad As Boolean = True
    ''' <summary>
    ''' Kept as a field so the dialog keeps the last font across clicks when the stored font string
    ''' cannot be parsed.
    ''' </summary>
    Private FontDialogScreen As New FontDialog

#Region "Hot Keys"
    Public Sub New()
        ' The culture is set before InitializeComponent so that localized form resources load in
        ' the chosen language.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()

    End Sub
    Private Sub frmTaxpayersCardTables_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try

        Catch ex As Exception
            WriteToLog(Date.Now.ToString & ControlChars.NewLine &
                       ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine &
                       ControlChars.NewLine)
        End Try
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Composited painting double-buffers the form together with its child controls, which
            ' reduces flicker while the grid repaints.
            cp.ExStyle = cp.ExStyle Or &H2000000  ' Turn on WS_EX_COMPOSITED
            Return cp
        End Get
    End Property
#End Region


    Private Sub frmTaxpayersSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try


            ' Setting the index raises ComboBox1_SelectedIndexChanged if the index actually
            ' changes, so the grid can be filled here before the headers and AutoGenerateColumns
            ' below are set.
            ComboBox1.SelectedIndex = 0
            ComboBox2.SelectedIndex = 0
            ' Columns 2 to 7 hold the six consecutive months starting at sDate. Each header is a
            ' prefix plus the month number. For example, with sDate in November the headers end in
            ' 11, 12, 1, 2, 3 and 4, because AddMonths rolls into the next year.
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
            ' Columns are defined in the designer, and rows are added cell by cell in FillGridView
            ' rather than bound to a source.
            DGVPayCheq.AutoGenerateColumns = False


            ' Passing True enables the font and print buttons and also makes the grid read-only.
            EnableDisableToolBar(True)

            FillGridView()

            bIsForLoad = False

        Catch ex As Exception

            WriteToLog(Date.Now.ToString & ControlChars.NewLine &
                       ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine &
                       ControlChars.NewLine)

        End Try
    End Sub
    Private Sub EnableDisableToolBar(ByVal bEnable As Boolean)
        Try

            If bEnable Then

                If Me.DGVPayCheq.SelectedCells.Count > 0 Then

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
    ''' Day 0 of the following month rolls back to the last day of the requested month. For example,
    ''' intMonth 12 gives DateSerial(year, 13, 0), which becomes the 31st of December of the same
    ''' year.
    ''' </summary>
    Public Function GetLastDayOfMonth(ByVal intMonth As Object, ByVal intYear As Object) As Date
        Return DateSerial(intYear, intMonth + 1, 0)
    End Function
    ''' <summary>
    ''' Rebuilds the grid from scratch. Each client gets one row: its number, its key, and six
    ''' monthly values from a per-month query. Cheque clients come first and payable clients after
    ''' them, numbered continuously through the shared counter j.
    ''' </summary>
    Private Sub FillGridView()
        Dim tmpDate As Date = sDate
        Try

            ' ComboBox1 picks the sources: index 0 shows both, index 1 shows only payable clients,
            ' and index 2 shows only cheque clients.
            Dim bChkBo As Boolean = True
            Dim bChkOpo As Boolean = True
            If ComboBox1.SelectedIndex = 1 Then
                bChkBo = False
            ElseIf ComboBox1.SelectedIndex = 2 Then
                bChkOpo = False
            End If
            ' ComboBox2 index 1 passes 0 to the queries; any other index passes -1.
            Dim chkOpen As Integer = -1
            If ComboBox2.SelectedIndex = 1 Then
                chkOpen = 0
            End If

            Dim j As Integer = 0
            DGVPayCheq.Rows.Clear()

            If bChkBo Then
                Dim dtTemp As DataTable = New DataTable()
                Dim sTmp As String = ""
                ' The first column of each branch row is collected into an IN filter. For example,
                ' branches 4 and 7 give "bankid in (4,7) ". With no branches, sTmp stays empty and
                ' is passed on as is.
                dtTemp = objTools.GetBranchBankBymainbank(iBank)
                Dim bankBranch As List(Of String) = New List(Of String)


                For Each dr As DataRow In dtTemp.Rows
                    bankBranch.Add(dr.Item(0))
                Next
                If bankBranch.Count > 0 Then
                    sTmp = String.Join(",", bankBranch.ToArray())
                    sTmp = "bankid in (" + sTmp + ") "
                End If

                Dim dtClients As DataTable = New DataTable()
                ' The client list covers the whole range from sDate to the last day of eDate's
                ' month, and each client's first column serves as the key for the per-month
                ' queries.
                dtClients = objMain.rptGetChequesClient(sTmp, sDate.ToString("yyyyMMdd"), GetLastDayOfMonth(eDate.Month, eDate.Year).ToString("yyyyMMdd"), chkOpen)
                For Each drq As DataRow In dtClients.Rows

                    ' sDate is reset per client because the six calls below advance it one month
                    ' each.
                    sDate = tmpDate

                    DGVPayCheq.Rows.Add()
                    DGVPayCheq.Rows(j).Cells(0).Value = j + 1
                    DGVPayCheq.Rows(j).Cells(1).Value = drq.Item(0)
                    ' Only the first month starts on sDate's own day. The later months use yyyyMM
                    ' plus "01", so they start on day 1 even when AddMonths has clamped a day such
                    ' as the 31st down to the 30th.
                    DGVPayCheq.Rows(j).Cells(2).Value = objMain.rptGetChequesClientByMonth(sTmp, sDate.ToString("yyyyMMdd"), GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), drq.Item(0), chkOpen)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(3).Value = objMain.rptGetChequesClientByMonth(sTmp, sDate.ToString("yyyyMM") & "01", GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), drq.Item(0), chkOpen)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(4).Value = objMain.rptGetChequesClientByMonth(sTmp, sDate.ToString("yyyyMM") & "01", GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), drq.Item(0), chkOpen)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(5).Value = objMain.rptGetChequesClientByMonth(sTmp, sDate.ToString("yyyyMM") & "01", GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), drq.Item(0), chkOpen)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(6).Value = objMain.rptGetChequesClientByMonth(sTmp, sDate.ToString("yyyyMM") & "01", GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), drq.Item(0), chkOpen)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(7).Value = objMain.rptGetChequesClientByMonth(sTmp, sDate.ToString("yyyyMM") & "01", GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), drq.Item(0), chkOpen)
                    j = j + 1
                Next

            End If
            ' Restores the window start after the cheque loop so the payable section starts from
            ' the same month.
            sDate = tmpDate
            If bChkOpo Then

                Dim dtPayableClientls As DataTable = New DataTable()
                ' Payable queries take iBank directly rather than the branch filter built above.
                dtPayableClientls = objMain.rptGetPayableClient(iBank, sDate.ToString("yyyyMMdd"), GetLastDayOfMonth(eDate.Month, eDate.Year).ToString("yyyyMMdd"), chkOpen)
                For Each drP As DataRow In dtPayableClientls.Rows

                    sDate = tmpDate

                    DGVPayCheq.Rows.Add()
                    DGVPayCheq.Rows(j).Cells(0).Value = j + 1
                    DGVPayCheq.Rows(j).Cells(1).Value = drP.Item(0)
                    DGVPayCheq.Rows(j).Cells(2).Value = objMain.rptGetPayableClientByMonth(iBank, sDate.ToString("yyyyMMdd"), GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), drP.Item(0), chkOpen)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(3).Value = objMain.rptGetPayableClientByMonth(iBank, sDate.ToString("yyyyMM") & "01", GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), drP.Item(0), chkOpen)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(4).Value = objMain.rptGetPayableClientByMonth(iBank, sDate.ToString("yyyyMM") & "01", GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), drP.Item(0), chkOpen)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(5).Value = objMain.rptGetPayableClientByMonth(iBank, sDate.ToString("yyyyMM") & "01", GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), drP.Item(0), chkOpen)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(6).Value = objMain.rptGetPayableClientByMonth(iBank, sDate.ToString("yyyyMM") & "01", GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), drP.Item(0), chkOpen)
                    sDate = sDate.AddMonths(1)
                    DGVPayCheq.Rows(j).Cells(7).Value = objMain.rptGetPayableClientByMonth(iBank, sDate.ToString("yyyyMM") & "01", GetLastDayOfMonth(sDate.Month, sDate.Year).ToString("yyyyMMdd"), drP.Item(0), chkOpen)
                    j = j + 1
                Next

            End If
            ' Restores sDate so the headers, later refills and any code reading this public field
            ' see the original start.
            sDate = tmpDate

            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()
            ' After a refill, the first row is selected and the first cell is made current. The
            ' SelectionChanged handler uses this to decide whether the refresh button is enabled.
            If Me.DGVPayCheq.RowCount > 0 Then
                DGVPayCheq.ClearSelection()
                DGVPayCheq.CurrentCell = DGVPayCheq.Rows(0).Cells(0)
                DGVPayCheq.Rows(0).Selected = True
            End If


        Catch ex As Exception
            ' sDate is restored on failure as well, so a failed query does not leave the window
            ' shifted by several months.
            sDate = tmpDate
            Throw ex
        End Try

    End Sub
    Private Sub TSBRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRefresh.Click
        Try

            ReloadDG()

        Catch ex As Exception

            WriteToLog(Date.Now.ToString & ControlChars.NewLine &
                       ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine &
                       ControlChars.NewLine)

        End Try
    End Sub
    ''' <summary>
    ''' Removes the selected tab page first, then selects the last remaining page or hides the tab
    ''' control when none remain. It then shows the search dialog modally and refills this grid with
    ''' the current sDate, eDate and iBank.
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
            Using f As New frmMonthlyCustomerAnalysisSearch
                f.ShowDialog()
            End Using
            FillGridView()
        Catch ex As Exception
            Throw ex

        End Try
    End Sub
    Private Sub TSBExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub TSBFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBFont.Click
        Try
            ' Reads the stored font from the first row's screenFont column. If the table has no
            ' rows, the exception is caught and logged by the outer handler.
            Dim dtFont As New DataTable
            dtFont = objMain.GetPayCheqTableFont()
            Dim fontt() As String
            Dim sFonnt As String = dtFont.Rows(0)("screenFont")
            ' The stored text is split on ";" if present, otherwise on ",". The first part is the
            ' family, and the second is the size with "pt" removed. For example, "Tahoma; 10pt"
            ' gives family "Tahoma" and size 10.
            If sFonnt.Contains(";") Then
                fontt = sFonnt.Split(";")
            Else
                fontt = sFonnt.Split(",")
            End If
            Try
                FontDialogScreen.Font = New Font(fontt(0), CSng(fontt(1).Replace("pt", "")))
            Catch ex As Exception
                ' If the split form fails, the whole string is parsed by the font converter. If
                ' that also fails, the dialog opens with its previous font.
                Try

                    FontDialogScreen.Font = CType(ConvertFont.ConvertFromString(dtFont.Rows(0)("screenFont")), Font)
                Catch
                End Try

            End Try


            If FontDialogScreen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The chosen font is saved in converter string form, which the fallback parse
                ' above can read back.
                objMain.UpdatePayCheqTableFont(ConvertFont.ConvertToString(FontDialogScreen.Font))


            End If

        Catch ex As Exception

            WriteToLog(Date.Now.ToString & ControlChars.NewLine &
                       ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine &
                       ControlChars.NewLine)

        End Try
    End Sub
    ''' <summary>
    ''' Recomputes row heights for the current font and repaints the grid. It runs after data
    ''' binding completes.
    ''' </summary>
    Private Sub ReadFontColorOptions()
        Try
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub DGVClientCard_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVPayCheq.SelectionChanged
        Try
            ' Refresh is allowed only while a cell is selected and printing is enabled.
            If Me.DGVPayCheq.SelectedCells.Count > 0 AndAlso TSBPrint.Enabled Then

                TSBRefresh.Enabled = True

            Else

                TSBRefresh.Enabled = False

            End If

        Catch ex As Exception

            WriteToLog(Date.Now.ToString & ControlChars.NewLine &
                       ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine &
                       ControlChars.NewLine)

        End Try
    End Sub
    Private Sub TSBPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBPrint.Click
        PrintTable()
    End Sub
    Private Sub PrintTable()
        Try
            Using f As New frmMonthlyCustomerAnalysisPrinter
                f.sSource = "Monthly"
                ' The printer form receives this grid control itself, so it reads the rows
                ' currently shown.
                f.DGVPayCheq = Me.DGVPayCheq
                f.ShowDialog()
            End Using

        Catch ex As Exception

            WriteToLog(Date.Now.ToString & ControlChars.NewLine &
                       ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine &
                       ControlChars.NewLine)

        End Try
    End Sub
    Private Sub DGVClientCard_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVPayCheq.ColumnHeaderMouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Only a right-click records the column name; left clicks leave sColName
                ' unchanged.
                sColName = DGVPayCheq.Columns(e.ColumnIndex).Name
            End If
        Catch ex As Exception

            WriteToLog(Date.Now.ToString & ControlChars.NewLine &
                       ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine &
                       ControlChars.NewLine)

        End Try
    End Sub
    Private Sub DGVClientCard_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVPayCheq.DataBindingComplete
        ReadFontColorOptions()

    End Sub
    Private Sub TSBExportToExl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBToExcel.Click
        Dim xlApp As Microsoft.Office.Interop.Excel.Application = Nothing
        ' The culture is switched to Excel's UI language while the workbook is built and always
        ' restored in Finally, even after a failure or an early exit.
        Dim oldCI As Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                Exit Sub
            End If

            If SaveFileDialog1.FileName = "" Then
                Exit Sub
            End If

            xlApp = New Microsoft.Office.Interop.Excel.Application
            Dim xlWorkBook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlWorkSheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim newCI As New Globalization.CultureInfo(xlApp.Application.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
            System.Threading.Thread.CurrentThread.CurrentCulture = newCI

            xlApp.Workbooks.Add()
            xlWorkBook = xlApp.ActiveWorkbook
            xlWorkSheet = xlWorkBook.ActiveSheet
            ' The sheet is always laid out right to left, whatever the application language.
            xlWorkSheet.DisplayRightToLeft = True

            Dim objFont As Excel.Font = xlWorkSheet.Cells.Font
            objFont.Name = Me.DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
            objFont.Size = Me.DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size
            objFont = Nothing
            Dim r As Integer = 1
            Dim c As Integer = 1

            ' Headers go to row 4 and grid row i goes to sheet row i + 5. Column 0 (the row
            ' number) is skipped, and c is incremented before each write, so the first visible
            ' column lands in sheet column 2. For example, grid row 0, column 1 goes to Cells(5,
            ' 2). c resets to 1 for each row so the columns line up.
            For i As Integer = 0 To DGVPayCheq.RowCount - 1

                For j As Integer = 1 To DGVPayCheq.ColumnCount - 1

                    If DGVPayCheq.Columns(j).Visible Then
                        c = c + 1
                        If i = 0 Then
                            xlWorkSheet.Cells(4, c).value = DGVPayCheq.Columns(j).HeaderText
                            r = r + 1
                        End If

                        xlWorkSheet.Cells((i + 5), c).value = DGVPayCheq.Rows(i).Cells(j).Value

                    End If

                Next
                c = 1


            Next

            ' LineStyle 1 (xlContinuous), Weight 2 (xlThin) and ColorIndex -4105
            ' (xlColorIndexAutomatic) give every used cell a thin border in the automatic color.
            With xlWorkSheet.UsedRange.Borders
                .LineStyle = 1
                .Weight = 2
                .ColorIndex = -4105
            End With

            xlWorkSheet.Cells.EntireColumn.AutoFit()
            xlWorkBook.SaveAs(SaveFileDialog1.FileName)
            ' Excel is closed and quit before the COM references are released, in the order sheet,
            ' workbook, application, and the saved file is then opened with its associated
            ' program.
            xlApp.Workbooks.Close()
            xlApp.Quit()
            releaseObject(xlWorkSheet)
            releaseObject(xlWorkBook)
            releaseObject(xlApp)
            xlApp = Nothing
            Diagnostics.Process.Start(SaveFileDialog1.FileName)

        Catch ex As Exception

            WriteToLog(Date.Now.ToString & ControlChars.NewLine &
                       ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine &
                       ControlChars.NewLine)
            ' On failure, the Excel instance is shut down and released so no background process is
            ' left holding the workbook.
            If xlApp IsNot Nothing Then
                QuitExcel(xlApp)
                releaseObject(xlApp)
            End If
        Finally
            System.Threading.Thread.CurrentThread.CurrentCulture = oldCI
        End Try
    End Sub
    ''' <summary>
    ''' Releases the COM reference, and the Finally step forces a garbage collection whether or not
    ''' the release succeeded.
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
        ' The same tab handling as in ReloadDG runs before closing, whereas the btnClose handler
        ' only closes the form.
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
    ''' Both filter combo boxes refill the grid. Errors that FillGridView rethrows are logged here
    ''' instead of reaching the user.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        Try
            FillGridView()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & ControlChars.NewLine &
                       ControlChars.NewLine & ex.Message & ex.StackTrace & ControlChars.NewLine & "------------------------------" & ControlChars.NewLine &
                       ControlChars.NewLine)
        End Try
    End Sub
End Class
