' Shows a received-cheques table in a grid and lets the user open, print, export, refresh or
' restyle it. StartForm stores the caller's DataTable in dt and shows the form modally, and Load
' then binds dt to DGVPayCheq. Several settings flags decide which columns are hidden, both at
' load and around printing. Opening a cheque or closing the form works on the tabs of
' frmM.TabControl1. bClose is set when the form is closing, and the selection and binding handlers
' then skip their work.
Imports System.Globalization
Imports System.IO

Public Class frmReceivableCheqTable

    ''' <summary>
    ''' Rows shown in the grid. FillDG binds it directly, and RefreshDGV replaces it.
    ''' </summary>
    Public dt As New DataTable
    ''' <summary>
    ''' Query run by RefreshDGV. The caller must set it before RefreshDGV is called.
    ''' </summary>
    Public sSql As String
    ''' <summary>
    ''' Name of the last column header that was right-clicked.
    ''' </summary>
    Dim sColName As String

#Region "Variables"
    Private bIsForLoad As Boolean = True

    Private FontDialogScreen As New FontDialog()

    Private lastWord As String = String.Empty
    Private _iCurrent As Integer = 0
    Private _iTot As Integer = 0
    Private _bUp As Boolean
    Private _bMatchCase As Boolean
    Private rowindex As Integer = 0
    ''' <summary>
    ''' Set by the close button so that the grid events raised while the form is being torn down do
    ''' nothing.
    ''' </summary>
    Private bClose As Boolean = False
    Private xx As Boolean = False
#End Region
    ''' <summary>
    ''' Sets both thread cultures from language before InitializeComponent, so localized resources
    ''' and formatting load in that culture.
    ''' </summary>
    Public Sub New()

        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        ' This call is required by the designer.
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Takes the caller's table and blocks until the dialog closes. The Load handler does the
    ''' actual binding.
    ''' </summary>
    Public Sub StartForm(ByVal _dt As DataTable)
        Try
            lastWord = String.Empty
            Me.dt = _dt

            Me.ShowDialog()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Adds the extended style &amp;H2000000 (WS_EX_COMPOSITED), so the window and its child
    ''' controls paint double-buffered, which reduces flicker when the grid redraws.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property
    ''' <summary>
    ''' Hides columns according to the settings flags before binding, so they are never shown. The
    ''' wait window is closed in Finally even when an error is only logged.
    ''' </summary>
    Private Sub frmTaxpayersSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        bClose = False
        Dim waitWndFun As New WaitWndFun()

        Try

            If bShowSignCheqTableReceivable = False Then
                ' Columns 8 to 12 are found by position, so these hides depend on the grid's
                ' column order. Currency and BeneficiaryName are found by name.
                DGVPayCheq.Columns(8).Visible = False 'signature name
            End If
            If bShowNameCostCenterReceivable = False Then
                DGVPayCheq.Columns(10).Visible = False 'CostCenterName
            End If
            If bShowCodeCostCenterReceivable = False Then
                DGVPayCheq.Columns(9).Visible = False 'CostCenterCode
            End If
            If bShowIssuancedateReceivable = False Then
                DGVPayCheq.Columns(11).Visible = False 'Issuancedate
            End If
            If bShowExecutiondateReceivable = False Then
                DGVPayCheq.Columns(12).Visible = False 'implementedate
            End If
            If bShowCurrencyReceivable = False Then
                DGVPayCheq.Columns("currency").Visible = False
            End If
            If bShowBeneficiaryNameReceivable = False Then
                DGVPayCheq.Columns("BeneficiaryName").Visible = False
            End If
            waitWndFun.Show("")
            xx = False
            FillDG()

            DGVPayCheq.AutoGenerateColumns = False
            EnableDisableToolBar(True)

            FillGridView()

            bIsForLoad = False
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                "------------------------------" + vbCrLf + vbCrLf)
        Finally
            waitWndFun.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Turns the font and print buttons on or off. When they are enabled, the grid is made
    ''' read-only.
    ''' </summary>
    Private Sub EnableDisableToolBar(ByVal bEnable As Boolean)
        Try


            If bEnable Then
                If DGVPayCheq.SelectedCells.Count > 0 Then
                Else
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
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    Private Sub TSBRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRefresh.Click
        Try
            ReloadDG()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
                "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the grid to the current dt. When there are rows, it clears any earlier selection and
    ''' selects the first row, which also gives OpenCheque a row to use.
    ''' </summary>
    Private Sub FillDG()
        Try
            DGVPayCheq.DataSource = dt

            If DGVPayCheq.RowCount > 0 Then
                DGVPayCheq.ClearSelection()
                DGVPayCheq.Rows.Item(0).Selected = True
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

    ''' <summary>
    ''' Removes the currently selected tab of frmM and selects the last remaining tab, or hides the
    ''' tab control when none are left. It then shows the search form modally and rebinds the grid
    ''' to whatever dt holds at that point.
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
            Using frmSearch As New frmReceivableCheqTableSearch()

                frmSearch.ShowDialog()
            End Using
            FillDG()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub TSBExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Loads the saved screen font into the font dialog and, on OK, stores the chosen font back
    ''' through objMain.
    ''' </summary>
    Private Sub TSBFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBFont.Click
        Try
            Dim dtFont As DataTable
            dtFont = New DataTable

            Dim fontArr As String()

            dtFont = objMain.GetReceivableCheqTableFont()
            ' Only the first row of the returned table is read.
            Dim fontStr As String = dtFont.Rows(0)("screenFont")

            ' The stored string may use either ";" or "," as its separator. For example, "Arial;
            ' 12pt" splits into "Arial" and " 12pt", giving size 12 once "pt" is removed.
            If fontStr.Contains(";") Then
                fontArr = fontStr.Split(";")
            Else
                fontArr = fontStr.Split(",")
            End If
            Try
                FontDialogScreen.Font = New Font(fontArr(0), CSng(fontArr(1).Replace("pt", "")))
            Catch ex As Exception
                Try
                    FontDialogScreen.Font = ConvertFont.ConvertFromString(dtFont.Rows(0)("screenFont"))
                Catch
                End Try
            End Try

            If FontDialogScreen.ShowDialog() = DialogResult.OK Then
                objMain.UpdateReceivableCheqTableFont(ConvertFont.ConvertToString(FontDialogScreen.Font))
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
               "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after each data binding through DataBindingComplete, so row heights follow the newly
    ''' bound data.
    ''' </summary>
    Private Sub ReadFontColorOptions()
        Try
            FitRowHeights(DGVPayCheq)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Enables Refresh only while cells are selected and printing is enabled. TSBPrint.Enabled
    ''' therefore acts as a proxy for the toolbar being active.
    ''' </summary>
    Private Sub DGVClientCard_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DGVPayCheq.SelectionChanged
        Try

            If Not bClose Then


                If DGVPayCheq.SelectedCells.Count > 0 AndAlso TSBPrint.Enabled = True Then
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

    ''' <summary>
    ''' Double-clicking a row does the same as the Open Cheque button.
    ''' </summary>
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

    ''' <summary>
    ''' Temporarily changes column visibility so that frmPayPrinter receives the live grid with the
    ''' chosen columns hidden. The second block of checks then sets the visibility again after the
    ''' printer dialog closes.
    ''' </summary>
    Private Sub PrintTable()
        Try

            Dim PayPrinter As New frmPayPrinter
            PayPrinter.bPayable = True
            PayPrinter.bReceivable = True
            ' Column 7 is hidden only for printing and is shown again afterwards.
            DGVPayCheq.Columns(7).Visible = False ' checkstatement column 
            If bShowSignCheqTableReceivable = True Then
                DGVPayCheq.Columns(8).Visible = False 'signature name
            End If
            If bShowNameCostCenterReceivable = True Then
                DGVPayCheq.Columns(10).Visible = False 'CostCenterName
            End If
            If bShowCodeCostCenterReceivable = True Then
                DGVPayCheq.Columns(9).Visible = False 'CostCenterCode
            End If
            If bShowIssuancedateReceivable = True Then
                DGVPayCheq.Columns(11).Visible = False 'Issuancedate
            End If
            If bShowExecutiondateReceivable = True Then
                DGVPayCheq.Columns(12).Visible = False 'implementedate
            End If
            If bShowCurrencyReceivable = False Then
                DGVPayCheq.Columns("currency").Visible = False
            End If
            If bShowBeneficiaryNameReceivable = False Then
                DGVPayCheq.Columns("BeneficiaryName").Visible = False
            End If

            ' The printer form gets a reference to this grid rather than a copy, so the current
            ' visibility settings are what it sees.
            PayPrinter.DGVPayCheq = DGVPayCheq

            PayPrinter.sSource = "Pay"
            PayPrinter.ShowDialog()
            PayPrinter.Dispose()

            DGVPayCheq.Columns(7).Visible = True ' checkstatement column
            If bShowSignCheqTableReceivable = True Then
                DGVPayCheq.Columns(8).Visible = True 'signature name
            End If
            If bShowNameCostCenterReceivable = True Then
                DGVPayCheq.Columns(10).Visible = True 'CostCenterName
            End If
            If bShowCodeCostCenterReceivable = True Then
                DGVPayCheq.Columns(9).Visible = True 'CostCenterCode
            End If
            If bShowIssuancedateReceivable = True Then
                DGVPayCheq.Columns(11).Visible = True 'Issuancedate
            End If
            If bShowExecutiondateReceivable = True Then
                DGVPayCheq.Columns(12).Visible = True 'implementedate
            End If
            If bShowCurrencyReceivable = False Then
                DGVPayCheq.Columns("currency").Visible = False
            End If
            If bShowBeneficiaryNameReceivable = False Then
                DGVPayCheq.Columns("BeneficiaryName").Visible = False
            End If

            ' Row heights are refit after the columns change back, because showing columns again
            ' can alter how rows wrap.
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
               "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    Private Sub DGVClientCard_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVPayCheq.ColumnHeaderMouseClick
        Try
            ' Only right-clicks on a header record the column name.
            If e.Button = MouseButtons.Right Then
                sColName = DGVPayCheq.Columns(e.ColumnIndex).Name
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
              "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub


    Private Sub DGVClientCard_DataBindingComplete(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVPayCheq.DataBindingComplete
        ' Skipped while closing, so row fitting is not run on a grid that is being disposed.
        If Not bClose Then
            ReadFontColorOptions()

        End If
    End Sub

    ''' <summary>
    ''' Writes the visible grid columns to a new Excel workbook through COM interop, saves it to the
    ''' chosen path, and opens it with Process.Start.
    ''' </summary>
    Private Sub TSBExportToExl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBToExcel.Click
        Dim oApp As Microsoft.Office.Interop.Excel.Application = Nothing
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook = Nothing
        Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet = Nothing
        ' The thread culture is switched to Excel's UI language for the export. This original
        ' culture is restored in Finally on every path.
        Dim oldCi As CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture

        Try
            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then
                Exit Sub
            End If

            ' Returns early if the dialog closed with OK but no file name.
            If SaveFileDialog1.FileName = "" Then
                Exit Sub
            End If
            oApp = New Microsoft.Office.Interop.Excel.Application


            Dim ci As CultureInfo
            ci = New CultureInfo(oApp.Application.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
            System.Threading.Thread.CurrentThread.CurrentCulture = ci

            oApp.Workbooks.Add()
            oBook = oApp.ActiveWorkbook
            oSheet = oBook.ActiveSheet
            ' The sheet is displayed right-to-left, and all cells use the grid's header font name
            ' and size.
            oSheet.DisplayRightToLeft = True
            Dim oFont As Microsoft.Office.Interop.Excel.Font = oSheet.Cells.Font
            oFont.Name = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
            oFont.Size = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size

            oFont = Nothing

            Dim SheetRowIndex As Integer = 1
            Dim sheetColIndex As Integer = 1

            ' Column 0 is never exported because C starts at 1. sheetColIndex is reset to 1 for
            ' each row and incremented before it is used, so output starts in column B.
            For i As Integer = 0 To DGVPayCheq.RowCount - 1 'to number of row of items

                For C As Integer = 1 To DGVPayCheq.ColumnCount - 1
                    If DGVPayCheq.Columns(C).Visible = True Then
                        sheetColIndex += 1
                        If i = 0 Then
                            ' Headers are written once, while the first row is processed, into
                            ' sheet row 4. Grid row i goes to sheet row i + 5. For example, with
                            ' visible columns 1 and 3, headers land in B4 and C4, and the first
                            ' data row in B5 and C5.
                            oSheet.Cells(4, sheetColIndex).value = DGVPayCheq.Columns(C).HeaderText
                            SheetRowIndex += 1
                        End If
                        oSheet.Cells(i + 5, sheetColIndex).value = DGVPayCheq.Rows(i).Cells(C).Value
                    End If
                Next
                sheetColIndex = 1
            Next


            ' Thin continuous borders are applied to the used range, which covers the header row
            ' and all data cells.
            With oSheet.UsedRange.Borders
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            oSheet.Cells.EntireColumn.AutoFit()
            oBook.SaveAs(SaveFileDialog1.FileName)

            oApp.Workbooks.Close()
            oApp.Quit()

            ' Each COM object is released after Excel quits, sheet first, then book, then
            ' application.
            releaseObject(oSheet)
            releaseObject(oBook)
            releaseObject(oApp)
            oSheet = Nothing
            oBook = Nothing
            oApp = Nothing
            Process.Start(SaveFileDialog1.FileName)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + _
              "------------------------------" + vbCrLf + vbCrLf)
            ' On failure, Excel is shut down through QuitExcel and any objects that were created
            ' are released, so no Excel process is left holding the workbook.
            If oApp IsNot Nothing Then QuitExcel(oApp)
            If oSheet IsNot Nothing Then releaseObject(oSheet)
            If oBook IsNot Nothing Then releaseObject(oBook)
            If oApp IsNot Nothing Then releaseObject(oApp)
        Finally
            System.Threading.Thread.CurrentThread.CurrentCulture = oldCi
        End Try
    End Sub
    ''' <summary>
    ''' Releases one COM reference and forces a garbage collection after every call, whether or not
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

    ''' <summary>
    ''' Sets bClose first so the selection and binding handlers do nothing during teardown. It then
    ''' removes frmM's selected tab and selects the last remaining tab, or hides the tab control if
    ''' none remain.
    ''' </summary>
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBClosed.Click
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
    ''' Opens the cheque for the row of the first selected cell in a new tab of frmM. Nothing
    ''' happens when no cell is selected.
    ''' </summary>
    Private Sub OpenCheque()
        Try
            If DGVPayCheq.SelectedCells.Count > 0 Then
                Dim myform As New frmReceivableCheques
                ' The form must not be top-level so that it can be placed inside a tab page as a
                ' child control.
                myform.TopLevel = False
                myform.bFromTaxDeclTables = True
                ' The row's ID cell must convert to an integer. Otherwise CInt throws, and the
                ' exception goes to the caller's log.
                myform.iID = CInt(DGVPayCheq.Rows(DGVPayCheq.SelectedCells.Item(0).RowIndex).Cells("ID").Value)

                ' The new tab is always last, so the index Count - 1 used below refers to it.
                frmM.TabControl1.TabPages.Add(ResCheque.GetString("payablecheque"))

                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Text = ResCheque.GetString("payablecheque")

                frmM.TabControl1.TabPages(frmM.TabControl1.TabPages.Count - 1).Controls.Add(myform)

                myform.Dock = DockStyle.Fill
                myform.Show()
                frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Reloads dt from sSql, sums the Amount column and appends a labelled total row before
    ''' rebinding. The result must have at least seven columns for the seven-value Rows.Add to work.
    ''' For example, amounts 100 and 250.5 give a total row with 350.5 in its fifth cell.
    ''' </summary>
    Public Sub RefreshDGV()
        Try
            dt = New DataTable
            dt.Rows.Clear()
            dt = objMain.GetDataTable(sSql)
            Dim Amount As Double = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                ' The sum is taken before the total row is added, so the total row is never
                ' counted in itself.
                Amount += dt.Rows.Item(i)("Amount")
            Next
            dt.Rows.Add(Nothing, Nothing, Nothing, "مجموع", Amount, Nothing, Nothing)
            FillDG()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
