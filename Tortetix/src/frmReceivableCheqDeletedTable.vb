' Shows deleted receivable cheques in a grid bound to the public DataTable dt, which a caller
' fills before the form loads or reloads later through RefreshDGV using sSql. FillDG binds dt and
' selects the first row. Every bind raises DataBindingComplete, which refits row heights. The
' toolbar restores the selected cheque and rebinds the reloaded list, edits the stored screen
' font, prints through another form, exports visible columns to Excel through COM, and closes this
' form's tab in the main form. Most event handlers log their exceptions, while helper methods
' rethrow them to their caller.
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Globalization
Imports System.Threading
Imports Microsoft.Office.Interop
Imports GemBox.Spreadsheet

Public Class frmReceivableCheqDeletedTable
    ''' <summary>
    ''' Grid data source; RestoreCheque and RefreshDGV replace it, and FillDG must run afterwards so
    ''' the grid shows the new table.
    ''' </summary>
    Public dt As New DataTable
    ''' <summary>
    ''' Query text that RefreshDGV runs; it must be set before that method is called.
    ''' </summary>
    Public sSql As String
    Dim sColName As String
    ''' <summary>
    ''' True until the Load handler finishes binding.
    ''' </summary>
    Dim bIsForLoad As Boolean = True
    Protected FontDialogScreen As New FontDialog
    Dim lastWord As String = String.Empty
    Private _iCurrent As Integer = 0
    Private _iTot As Integer = 0
    Private _bUp As Boolean
    Private _bMatchCase As Boolean
    Dim rowindex As Integer = 0
    Dim xx As Boolean = False

    Public Sub New()
        ' This call is required by the designer.
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(language)
        InitializeComponent()
        ' Add any initialization code after InitializeComponent().
    End Sub

    Private Sub frmTaxpayersCardTables_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams
            cp = MyBase.CreateParams
            ' Ors one extended style bit into the base class's creation parameters, so the
            ' existing bits are kept.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Private Sub frmTaxpayersSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myWait As New WaitWndFun
        Try
            myWait.Show("")
            xx = False
            ' Binds dt, which the caller is expected to have filled before showing the form.
            FillDG()
            DGVPayCheq.AutoGenerateColumns = False
            Call EnableDisableToolBar(True)
            FillGridView()
            bIsForLoad = False
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        Finally
            ' Closing the wait window in Finally means it never stays open after an error.
            myWait.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The SelectedCells branch does nothing, so the effect is that Font and Print are enabled
    ''' together and the grid's ReadOnly takes the same value; SelectionChanged later reads
    ''' TSBPrint.Enabled.
    ''' </summary>
    Private Sub EnableDisableToolBar(ByVal bEnable As Boolean)
        Try
            If bEnable = True Then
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

    Private Sub FillGridView()
        Try
            FillDG()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub TSBRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRefresh.Click
        Try
            ' This button restores the selected cheque; anything RestoreCheque rethrows is logged
            ' here.
            RestoreCheque()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Protected Sub FillDG()
        Try
            DGVPayCheq.DataSource = dt
            ' With an empty table nothing is selected; otherwise selecting row 0 raises
            ' SelectionChanged, which can enable the restore button.
            If DGVPayCheq.RowCount > 0 Then
                DGVPayCheq.ClearSelection()
                DGVPayCheq.CurrentCell = DGVPayCheq.Rows(0).Cells(0)
                DGVPayCheq.Rows(0).Selected = True
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub TSBExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Protected Overridable Sub TSBFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBFont.Click
        Try
            Dim dt As New DataTable
            ' Reads the saved screen font; a table with no rows throws at Rows(0) and the handler
            ' logs it.
            dt = objMain.GetReceivableCheqTableFont()
            Dim arr() As String
            Dim sfont As String = dt.Rows(0)("screenFont")
            ' The stored text is split on semicolons when present, otherwise on commas; for
            ' example "Arial, 12pt" gives {"Arial", " 12pt"}, and stripping "pt" leaves " 12",
            ' which CSng reads as 12.
            If sfont.Contains(";") Then
                arr = sfont.Split(";")
            Else
                arr = sfont.Split(",")
            End If
            Try
                FontDialogScreen.Font = New Font(arr(0), CSng(arr(1).Replace("pt", "")))
            Catch ex As Exception
                Try
                    ' If the text can't be split into a name and a size, the font converter parses
                    ' the whole string; if that fails too, the dialog opens with its previous
                    ' font.
                    FontDialogScreen.Font = CType(ConvertFont.ConvertFromString(dt.Rows(0)("screenFont")), Font)
                Catch
                End Try
            End Try
            If FontDialogScreen.ShowDialog = Windows.Forms.DialogResult.OK Then 'Showing the font dialog
                ' The font is saved in the converter's string form, and only when the user presses
                ' OK.
                objMain.UpdateReceivableCheqTableFont(ConvertFont.ConvertToString(FontDialogScreen.Font))
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub ReadFontColorOptions()
        Try
            ' Runs after every bind through DataBindingComplete.
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub DGVClientCard_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVPayCheq.SelectionChanged
        Try
            ' Restore is enabled only when a cell is selected and Print is enabled, so it follows
            ' the toolbar state set by EnableDisableToolBar.
            If DGVPayCheq.SelectedCells.Count > 0 Then
                If TSBPrint.Enabled = True Then
                    TSBRefresh.Enabled = True
                Else
                    TSBRefresh.Enabled = False
                End If
            Else
                TSBRefresh.Enabled = False
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub TSBPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBPrint.Click
        PrintTable()
    End Sub

    Protected Overridable Sub PrintTable()
        Try
            Using printer As New frmDeletedPayPrinter
                ' The printer form receives this same grid instance rather than a copy of its
                ' data.
                printer.DGVPayCheq = DGVPayCheq
                printer.sSource = "DeletedPay"
                printer.bPayable = True
                printer.ShowDialog()
            End Using
            ' Row heights are refitted and the grid is redrawn after the print dialog closes.
            FitRowHeights(DGVPayCheq)
            DGVPayCheq.Refresh()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub DGVClientCard_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DGVPayCheq.ColumnHeaderMouseClick
        Try
            If e.Button = Windows.Forms.MouseButtons.Right Then
                sColName = DGVPayCheq.Columns(e.ColumnIndex).Name
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub DGVClientCard_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVPayCheq.DataBindingComplete
        Call ReadFontColorOptions()
    End Sub

    Private Sub TSBExportToExl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBToExcel.Click
        Try
            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK OrElse SaveFileDialog1.FileName = "" Then
                Exit Sub
            End If
            Dim objApp As Excel.Application = New Excel.ApplicationClass
            Dim originalCulture As CultureInfo = Thread.CurrentThread.CurrentCulture
            Dim objBook As Excel._Workbook = Nothing
            Dim objSheet As Excel._Worksheet = Nothing
            Try
            ' The thread culture is switched to Excel's UI language for the interop calls and
            ' restored in the Finally block below.
            Dim newCulture As CultureInfo = New CultureInfo(objApp.Application.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
            Thread.CurrentThread.CurrentCulture = newCulture
            objApp.Workbooks.Add()
            objBook = objApp.ActiveWorkbook
            objSheet = objBook.ActiveSheet
            objSheet.DisplayRightToLeft = True
            With objSheet.Cells.Font
                .Name = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
                .Size = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size
            End With
            Dim RowsNr As Integer = 1
            Dim ColsNr As Integer = 1

            ' Grid column 0 is skipped and only visible columns are written; headers go on sheet
            ' row 4 and data starts at row 5. Because ColsNr starts at 1 and is incremented before
            ' use, the first visible column (j = 1) lands in sheet column 2, and grid row i = 0
            ' lands in sheet row 5.
            For i As Integer = 0 To DGVPayCheq.RowCount - 1

                For j As Integer = 1 To DGVPayCheq.ColumnCount - 1
                    If DGVPayCheq.Columns(j).Visible Then

                        ColsNr = ColsNr + 1

                        ' Headers are written only while the first row is processed, so an empty
                        ' grid produces a sheet with no headers.
                        If i = 0 Then
                            objSheet.Cells(4, ColsNr).value = DGVPayCheq.Columns(j).HeaderText
                            RowsNr = RowsNr + 1
                        End If
                        objSheet.Cells(i + 5, ColsNr).value = DGVPayCheq.Rows(i).Cells(j).Value
                    End If
                Next
                ' Resets the sheet column so that each grid row starts again at column 2.
                ColsNr = 1
            Next
            ' Adds thin borders around the whole filled range, headers included.
            With objSheet.UsedRange.Borders
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .Weight = Excel.XlBorderWeight.xlThin
                .ColorIndex = Excel.Constants.xlAutomatic
            End With

            objSheet.Cells.EntireColumn.AutoFit()
            objBook.SaveAs(SaveFileDialog1.FileName)
            objApp.Workbooks.Close()
            Finally
                Try
                    ' Turning alerts off lets Quit close Excel without prompting; the inner
                    ' Finally restores the culture even if Quit throws.
                    objApp.DisplayAlerts = False
                    objApp.Quit()
                Finally
                    Thread.CurrentThread.CurrentCulture = originalCulture
                End Try

                ' Releases the COM references in the reverse order they were acquired: sheet, then
                ' workbook, then application.
                releaseObject(objSheet)
                releaseObject(objBook)
                releaseObject(objApp)
            End Try
            ' Opens the saved file with its associated program; this is reached only if the export
            ' did not throw.
            System.Diagnostics.Process.Start(SaveFileDialog1.FileName)

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub releaseObject(ByVal obj As Object)
        Try
            ' GC.Collect sits in Finally, so it runs even when ReleaseComObject fails, for example
            ' for a sheet that was never obtained.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBClosed.Click
        ' Removes whichever main-form tab is selected, so this form must be on the selected tab;
        ' the last remaining tab is then selected, or the tab control is hidden when none remain.
        frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
        frmM.TabControl1.Refresh()
        If frmM.TabControl1.TabPages.Count > 0 Then
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
        Else
            frmM.TabControl1.Hide()
        End If
        Me.Close()
    End Sub

    Protected Overridable Sub RestoreCheque()
        Try
            If DGVPayCheq.SelectedCells.Count > 0 Then
                ' The confirmation message includes the ChequeNo of the row holding the first
                ' selected cell; nothing happens unless the user answers Yes.
                If MessageBox.Show("هل انت متأكد من الغاء حذف الشيك رقم " & DGVPayCheq.Rows(DGVPayCheq.SelectedCells(0).RowIndex).Cells("ChequeNo").Value, "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then

                    ' The cheque is restored by the ID column of that same row.
                    objMain.RestoreReceivableCheque(DGVPayCheq.Rows(DGVPayCheq.SelectedCells(0).RowIndex).Cells("ID").Value)
                    frmM.fillChequeWaitNo()
                    ' The list is reloaded from GetReceivableChequesDeleted rather than sSql, so
                    ' no totals row is added here, unlike in RefreshDGV.
                    dt = objMain.GetReceivableChequesDeleted()
                    FillDG()
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Public Sub RefreshDGV()
        Try
            dt = New DataTable
            dt.Rows.Clear()
            ' Runs sSql; the earlier new table and Clear are replaced by this result.
            dt = objMain.GetDataTable(sSql)
            Dim total As Double = 0
            For i As Integer = 0 To dt.Rows.Count - 1
                ' Sums Amount over all rows, so amounts 100 and 250.5 give 350.5; a DBNull Amount
                ' makes the addition throw, and the exception is rethrown to the caller.
                total = total + dt.Rows(i).Item("Amount")
            Next
            ' Appends a seven-value totals row with the label in the fourth column and the sum in
            ' the fifth, so the query result needs a matching column layout.
            dt.Rows.Add(New Object() {Nothing, Nothing, Nothing, "مجموع", total, Nothing, Nothing})
            FillDG()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub DGVPayCheq_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVPayCheq.CellContentClick

    End Sub

End Class
