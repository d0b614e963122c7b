' Shows a weekly per-client grid for one main bank, with a row per client and one column per day
' across seven consecutive days starting at sDate. A caller sets the public sDate, eDate and iBank
' fields before the form loads. Load writes the day headers and calls FillGridView. FillGridView
' lists received-cheque clients and payable clients, then queries objMain once per client per day.
' The toolbar can rebuild the grid, change and store the screen font, hand the grid to a print
' form, or export the visible columns to an Excel workbook through COM interop.
Imports system
Imports system.IO
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports System.Diagnostics
Public Class frmWeeklyCustomerAnalysis
    ''' <summary>
    ''' Not read by the shown methods; TSBFont_Click declares its own local dt that hides this
    ''' field.
    ''' </summary>
    Public dt As New DataTable
    Public sSql As String
    Private sColName As String

    ''' <summary>
    ''' First day of the week. Column 2 shows this date and columns 3 to 8 show the next six days,
    ''' so column 8 is sDate plus 6. FillGridView steps this field forward temporarily but always
    ''' puts the original value back.
    ''' </summary>
    Public sDate As Date
    ''' <summary>
    ''' End of the range used only to pick which clients appear; the per-day cell values are queried
    ''' one date at a time from sDate.
    ''' </summary>
    Public eDate As Date

    ''' <summary>
    ''' Main bank id; its branch banks filter the received-cheque clients, and the id itself filters
    ''' the payable clients.
    ''' </summary>
    Public iBank As Integer

    ''' <summary>
    ''' Starts True and is cleared once the first load has filled the grid.
    ''' </summary>
    Private bIsForLoad As Boolean = True
    ''' <summary>
    ''' Kept as a field so the same dialog instance is reused each time the font button is clicked.
    ''' </summary>
    Private FontDialogScreen As New System.Windows.Forms.FontDialog


    Public Sub New()
        ' Both cultures are set before InitializeComponent so the designer's resources and any
        ' date or number formatting use the culture in the shared language value.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' ORs in the Win32 WS_EX_COMPOSITED extended style, which makes Windows paint the form
            ' and its child controls double-buffered and reduces flicker while the grid redraws.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    Private Sub frmTaxpayersSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Both filters start at their first entry, meaning all clients and BiFlag -1.
            Me.ComboBox1.SelectedIndex = 0
            Me.ComboBox2.SelectedIndex = 0
            If language = "ar-JO" Then
                ' Headers use month/day. For example, if sDate is the 5th of a month, columns 2 to
                ' 8 read the 5th through the 11th.
                Me.DGVPayCheq.Columns(2).HeaderText = sDate.ToString("MM/dd")
                Me.DGVPayCheq.Columns(3).HeaderText = sDate.AddDays(1).ToString("MM/dd")
                Me.DGVPayCheq.Columns(4).HeaderText = sDate.AddDays(2).ToString("MM/dd")
                Me.DGVPayCheq.Columns(5).HeaderText = sDate.AddDays(3).ToString("MM/dd")
                Me.DGVPayCheq.Columns(6).HeaderText = sDate.AddDays(4).ToString("MM/dd")
                Me.DGVPayCheq.Columns(7).HeaderText = sDate.AddDays(5).ToString("MM/dd")
                Me.DGVPayCheq.Columns(8).HeaderText = sDate.AddDays(6).ToString("MM/dd")
            Else
                Me.DGVPayCheq.Columns(2).HeaderText = sDate.ToString("MM/dd")
                Me.DGVPayCheq.Columns(3).HeaderText = sDate.AddDays(1).ToString("MM/dd")
                Me.DGVPayCheq.Columns(4).HeaderText = sDate.AddDays(2).ToString("MM/dd")
                Me.DGVPayCheq.Columns(5).HeaderText = sDate.AddDays(3).ToString("MM/dd")
                Me.DGVPayCheq.Columns(6).HeaderText = sDate.AddDays(4).ToString("MM/dd")
                Me.DGVPayCheq.Columns(7).HeaderText = sDate.AddDays(5).ToString("MM/dd")
                Me.DGVPayCheq.Columns(8).HeaderText = sDate.AddDays(6).ToString("MM/dd")
            End If
            ' The grid is filled row by row in code rather than bound, so automatic columns would
            ' only add unwanted ones.
            DGVPayCheq.AutoGenerateColumns = False
            EnableDisableToolBar(True)

            FillGridView()
            bIsForLoad = False
        Catch ex As Exception
            WriteToLog(System.DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    Private Sub EnableDisableToolBar(ByVal bEnable As Boolean)
        Try
            TSBFont.Enabled = bEnable
            TSBPrint.Enabled = bEnable
            ' Passing True makes the grid read-only while the font and print buttons are enabled.
            DGVPayCheq.ReadOnly = bEnable
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub FillGridView()
        ' Holds the caller's start date so sDate can be restored after each client, after each
        ' section, and on failure.
        Dim TempeDate As Date = sDate
        Try
            Dim recived As Boolean = True
            Dim payed As Boolean = True
            ' ComboBox1 index 1 shows only payable clients, index 2 shows only received-cheque
            ' clients, and any other index shows both.
            If ComboBox1.SelectedIndex = 1 Then
                recived = False
            ElseIf ComboBox1.SelectedIndex = 2 Then
                payed = False
            End If

            Dim BiFlag As Integer = -1
            ' ComboBox2 index 1 sends 0 to every query; any other index sends -1.
            If ComboBox2.SelectedIndex = 1 Then
                BiFlag = 0
            End If
            ' One row counter serves both sections, so payable rows continue the numbering. With
            ' three received clients, the first payable client lands in row index 3 and is
            ' numbered 4.
            Dim i As Integer = 0
            DGVPayCheq.Rows.Clear()

            If recived = True Then
                Dim dtBranches As New DataTable
                Dim Branches As String = ""
                dtBranches = objTools.GetBranchBankBymainbank(Me.iBank)
                Dim strBranchesList As New List(Of String)
                ' Collects the first column of each branch row. Branch ids 4 and 7 become the
                ' filter text "bankid in (4,7) ". With no branches, the filter stays an empty
                ' string and is still passed on.
                For Each row As DataRow In dtBranches.Rows
                    strBranchesList.Add(row.Item(0))
                Next
                If strBranchesList.Count > 0 Then
                    Branches = String.Join(",", strBranchesList.ToArray())
                    Branches = "bankid in (" & Branches & ") "
                End If

                Dim dtReceivedClients As New DataTable

                ' The client list spans sDate to eDate, both formatted yyyyMMdd. The first column
                ' of each returned row is shown as the client and passed to the per-day queries.
                dtReceivedClients = objMain.rptGetChequesClient(Branches, sDate.ToString("yyyyMMdd"), eDate.ToString("yyyyMMdd"), BiFlag)
                For Each client As DataRow In dtReceivedClients.Rows
                    Me.DGVPayCheq.Rows.Add()
                    Me.DGVPayCheq.Rows(i).Cells(0).Value = i + 1
                    Me.DGVPayCheq.Rows(i).Cells(1).Value = client.Item(0)
                    ' Each day cell is a one-day query with the same date as start and end. sDate
                    ' is advanced one day between the seven calls, so cell 2 holds sDate and cell
                    ' 8 holds sDate plus 6.
                    Me.DGVPayCheq.Rows(i).Cells(2).Value = objMain.rptGetChequesClientByMonth(Branches, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    sDate = sDate.AddDays(1)
                    Me.DGVPayCheq.Rows(i).Cells(3).Value = objMain.rptGetChequesClientByMonth(Branches, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    sDate = sDate.AddDays(1)
                    Me.DGVPayCheq.Rows(i).Cells(4).Value = objMain.rptGetChequesClientByMonth(Branches, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    sDate = sDate.AddDays(1)
                    Me.DGVPayCheq.Rows(i).Cells(5).Value = objMain.rptGetChequesClientByMonth(Branches, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    sDate = sDate.AddDays(1)
                    Me.DGVPayCheq.Rows(i).Cells(6).Value = objMain.rptGetChequesClientByMonth(Branches, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    sDate = sDate.AddDays(1)
                    Me.DGVPayCheq.Rows(i).Cells(7).Value = objMain.rptGetChequesClientByMonth(Branches, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    sDate = sDate.AddDays(1)
                    Me.DGVPayCheq.Rows(i).Cells(8).Value = objMain.rptGetChequesClientByMonth(Branches, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    i += 1
                    ' Rewinds to the week's first day so the next client's seven queries start
                    ' from the same date.
                    sDate = TempeDate
                Next
            End If
            sDate = TempeDate

            If payed = True Then

                Dim dtPayableClients As New DataTable

                ' Payable clients are filtered by iBank directly, not by the branch list built for
                ' received cheques.
                dtPayableClients = objMain.rptGetPayableClient(iBank, sDate.ToString("yyyyMMdd"), eDate.ToString("yyyyMMdd"), BiFlag)
                For Each client As DataRow In dtPayableClients.Rows
                    Me.DGVPayCheq.Rows.Add()
                    Me.DGVPayCheq.Rows(i).Cells(0).Value = i + 1
                    Me.DGVPayCheq.Rows(i).Cells(1).Value = client.Item(0)
                    ' Same seven one-day queries as the received section, but using the
                    ' payable-client lookups.
                    Me.DGVPayCheq.Rows(i).Cells(2).Value = objMain.rptGetPayableClientByMonth(iBank, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    sDate = sDate.AddDays(1)
                    Me.DGVPayCheq.Rows(i).Cells(3).Value = objMain.rptGetPayableClientByMonth(iBank, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    sDate = sDate.AddDays(1)
                    Me.DGVPayCheq.Rows(i).Cells(4).Value = objMain.rptGetPayableClientByMonth(iBank, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    sDate = sDate.AddDays(1)
                    Me.DGVPayCheq.Rows(i).Cells(5).Value = objMain.rptGetPayableClientByMonth(iBank, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    sDate = sDate.AddDays(1)
                    Me.DGVPayCheq.Rows(i).Cells(6).Value = objMain.rptGetPayableClientByMonth(iBank, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    sDate = sDate.AddDays(1)
                    Me.DGVPayCheq.Rows(i).Cells(7).Value = objMain.rptGetPayableClientByMonth(iBank, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    sDate = sDate.AddDays(1)
                    Me.DGVPayCheq.Rows(i).Cells(8).Value = objMain.rptGetPayableClientByMonth(iBank, sDate.ToString("yyyyMMdd"), sDate.ToString("yyyyMMdd"), client.Item(0), BiFlag)
                    i += 1
                    sDate = TempeDate
                Next
            End If
            sDate = TempeDate
            ' Row heights are fitted after all cells are filled, so they reflect the final text.
            FitRowHeights(DGVPayCheq)
            Me.DGVPayCheq.Refresh()

            ' Selects the first cell only when rows exist, because indexing Rows(0) on an empty
            ' grid would throw.
            If Me.DGVPayCheq.RowCount > 0 Then
                DGVPayCheq.ClearSelection()
                Me.DGVPayCheq.CurrentCell = DGVPayCheq.Rows(0).Cells(0)
                Me.DGVPayCheq.Rows(0).Selected = True
            End If
        Catch ex As Exception
            ' Restores the public start date before rethrowing, so the caller and later refreshes
            ' do not see a half-advanced week.
            sDate = TempeDate
            Throw ex
        End Try

    End Sub
    Private Sub TSBRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRefresh.Click
        Try
            ReloadDG()
        Catch ex As Exception
            WriteToLog(System.DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    Private Sub ReloadDG()
        Try
            ' Removes whichever tab is currently selected on frmM, then selects the last remaining
            ' tab or hides the tab control if none remain. It then opens the search dialog modally
            ' and rebuilds the grid once the dialog closes.
            frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
            frmM.TabControl1.Refresh()
            If frmM.TabControl1.TabPages.Count > 0 Then
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            Else
                frmM.TabControl1.Hide()
            End If

            Using frmS As New frmWeeklyCustomerAnalysisSearch
                frmS.ShowDialog()
            End Using
            FillGridView()


        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    Private Sub TSBExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub TSBFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBFont.Click
        Try
            Dim dt As New DataTable
            dt = objMain.GetPayCheqTableFont()
            Dim x() As String
            ' Reads the stored font text from the first row. It splits on ";" when one is present,
            ' otherwise on ",". Part 0 is the family and part 1 is the size with "pt" removed, so
            ' "Tahoma,10pt" gives Tahoma at size 10.
            Dim sFont As String = dt.Rows(0).Item("screenFont")
            If sFont.Contains(";") Then
                x = sFont.Split(";")
            Else
                x = sFont.Split(",")
            End If
            Try
                FontDialogScreen.Font = New System.Drawing.Font(x(0), CType(x(1).Replace("pt", ""), Single))
            Catch ex As Exception
                Try
                    ' Second attempt parses the whole stored text with ConvertFont. If that also
                    ' fails, the dialog opens with whatever font it already had.
                    FontDialogScreen.Font = ConvertFont.ConvertFromString(dt.Rows(0).Item("screenFont"))
                Catch ex2 As Exception

                End Try
            End Try
            If FontDialogScreen.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Saves the chosen font back through objMain. This handler does not restyle the
                ' grid.
                objMain.UpdatePayCheqTableFont(ConvertFont.ConvertToString(FontDialogScreen.Font))
            End If
        Catch ex As Exception
            WriteToLog(System.DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    Private Sub ReadFontColorOptions()
        Try
            FitRowHeights(DGVPayCheq)
            Me.DGVPayCheq.Refresh()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub DGVClientCard_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGVPayCheq.SelectionChanged
        Try
            ' Refresh is available only while something is selected and printing is enabled.
            If DGVPayCheq.SelectedCells.Count > 0 AndAlso TSBPrint.Enabled Then
                TSBRefresh.Enabled = True
            Else
                TSBRefresh.Enabled = False
            End If
        Catch ex As Exception
            WriteToLog(System.DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    Private Sub TSBPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBPrint.Click
        PrintTable()
    End Sub
    Private Sub PrintTable()
        Try

            Using GrdPrint As New frmMonthlyCustomerAnalysisPrinter
                ' Hands the live grid object to the printer form, marked as the weekly source, and
                ' shows it modally.
                GrdPrint.bWeekly = True
                GrdPrint.sSource = "Weekly"


                GrdPrint.DGVPayCheq = DGVPayCheq
                GrdPrint.ShowDialog()
            End Using

        Catch ex As Exception
            WriteToLog(System.DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub DGVClientCard_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVPayCheq.ColumnHeaderMouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' Records the name of a right-clicked column header.
                sColName = DGVPayCheq.Columns(e.ColumnIndex).Name
            End If
        Catch ex As Exception
            WriteToLog(System.DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub DGVClientCard_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVPayCheq.DataBindingComplete
        ' Re-fits row heights and repaints whenever the grid finishes a data binding.
        ReadFontColorOptions()
    End Sub
    Private Sub TSBExportToExl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBToExcel.Click
        Try
            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            ' Stops with nothing created if the user cancels or leaves the file name empty.
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
            If SaveFileDialog1.FileName = "" Then Return

            ' Create an Application object for Excel.
            Dim xlApp As New Microsoft.Office.Interop.Excel.Application

            Dim savedCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
            Try
            ' Excel calls run under a culture matching Excel's UI language. The previous culture
            ' is restored on both the success path and the failure path.
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(xlApp.Application.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))

            ' Create a new Excel workbook.

            xlApp.Workbooks.Add()

            Dim workbook = xlApp.ActiveWorkbook
            Dim worksheet As Excel.Worksheet = workbook.ActiveSheet
            ' Lays the sheet out right to left and uses the grid header font's name and size for
            ' every cell.
            worksheet.DisplayRightToLeft = True

            ' Insert table columns to excel sheet

            With worksheet.Cells.Font
                .Name = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
                .Size = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size
            End With

            Dim r As Integer = 1
            Dim c As Integer = 1

            ' Column 0, the row number, and hidden columns are skipped. c is incremented before
            ' each write, so the first exported column lands in sheet column 2. Headers go on
            ' sheet row 4 while the first grid row is written, and grid row n goes on sheet row n
            ' plus 5. An empty grid writes no headers.
            For index = 0 To DGVPayCheq.RowCount - 1
                For column = 1 To DGVPayCheq.ColumnCount - 1
                    If DGVPayCheq.Columns.Item(column).Visible = False Then Continue For

                    c += 1

                    If index = 0 Then
                        worksheet.Cells.Item(4, c).value = DGVPayCheq.Columns.Item(column).HeaderText
                        r += 1
                    End If

                    worksheet.Cells.Item(index + 5, c).value = DGVPayCheq.Rows(index).Cells(column).Value
                Next

                c = 1
            Next

            ' Borders cover every used cell. 1 is Excel's continuous line style, 2 is thin weight
            ' and -4105 is the automatic colour index.
            With worksheet.UsedRange.Borders
                .LineStyle = 1
                .Weight = 2
                .ColorIndex = -4105
            End With

            worksheet.Cells.EntireColumn.AutoFit()

            ' Saves to the chosen path, closes the workbooks, quits Excel and releases the COM
            ' references before restoring the culture.
            workbook.SaveAs(SaveFileDialog1.FileName)
            ' Clean up interop objects.
            xlApp.Workbooks.Close()
            xlApp.Quit()
            releaseObject(worksheet)
            releaseObject(workbook)

            releaseObject(xlApp)
            System.Threading.Thread.CurrentThread.CurrentCulture = savedCulture
            Catch exExport As Exception
                System.Threading.Thread.CurrentThread.CurrentCulture = savedCulture
                ' On any failure, restores the culture, shuts Excel down and releases it, then
                ' rethrows with the original stack to the outer handler, which logs it.
                QuitExcel(xlApp)
                releaseObject(xlApp)
                Throw
            End Try

            ' Opens the saved file with its default program, but only after the export has
            ' finished without error.
            System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
        Catch ex As Exception

            WriteToLog(System.DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)

        End Try
    End Sub
    Private Sub releaseObject(ByVal obj As Object)
        Try
            ' Decrements the COM wrapper's reference count so the Excel process can exit. The
            ' GC.Collect in Finally runs whether or not the release throws.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBClosed.Click
        ' Removes the selected tab, then selects the last remaining tab or hides the tab control,
        ' before closing this form.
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
    ''' Both filter combos share this handler, so changing either one rebuilds the whole grid with
    ''' the new flags.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        Try
            FillGridView()
        Catch ex As Exception
            WriteToLog(System.DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
End Class
