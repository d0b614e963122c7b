Imports System.Globalization
Imports System.Threading
Imports Microsoft.Office.Interop

''' <summary>
''' Lists the soft-deleted payment cheques (frmMain sets dt before Show); restore, print, font.
''' The payment twin of frmReceivableCheqDeletedTable.
''' </summary>
Public Class frmPayCheqDeletedTable
    Public dt As New DataTable
    Dim FontDialogScreen As New FontDialog

    Public Sub New()
        System.Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(language)
        InitializeComponent()
    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Private Sub frmPayCheqDeletedTable_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim myWait As New WaitWndFun
        Try
            myWait.Show("")
            DGVPayCheq.AutoGenerateColumns = False
            TSBFont.Enabled = True
            TSBPrint.Enabled = True
            DGVPayCheq.ReadOnly = True
            FillDG()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        Finally
            myWait.Close()
        End Try
    End Sub

    Private Sub TSBRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBRefresh.Click
        Try
            RestoreCheque()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub FillDG()
        DGVPayCheq.DataSource = dt
        If DGVPayCheq.RowCount > 0 Then
            DGVPayCheq.ClearSelection()
            DGVPayCheq.Rows(0).Selected = True
        End If
    End Sub

    Private Sub TSBExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub TSBFont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TSBFont.Click
        Try
            Dim dtFont As DataTable = objMain.GetPayCheqTableFont()
            Dim arr() As String
            Dim sfont As String = dtFont.Rows(0)("screenFont")
            If sfont.Contains(",") Then
                arr = sfont.Split(",")
            Else
                arr = sfont.Split(";")
            End If
            Try
                FontDialogScreen.Font = New Font(arr(0), CSng(arr(1).Replace("pt", "")))
            Catch ex As Exception
                Try
                    FontDialogScreen.Font = CType(ConvertFont.ConvertFromString(dtFont.Rows(0)("screenFont")), Font)
                Catch
                End Try
            End Try
            If FontDialogScreen.ShowDialog = Windows.Forms.DialogResult.OK Then
                objMain.UpdatePayCheqTableFont(ConvertFont.ConvertToString(FontDialogScreen.Font))
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub DGVPayCheq_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVPayCheq.SelectionChanged
        TSBRefresh.Enabled = DGVPayCheq.SelectedCells.Count > 0 AndAlso TSBPrint.Enabled
    End Sub

    Private Sub TSBPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBPrint.Click
        Try
            Using printer As New frmDeletedPayPrinter
                printer.DGVPayCheq = DGVPayCheq
                printer.sSource = "DeletedPay"
                printer.ShowDialog()
            End Using
            DGVPayCheq.AutoResizeRows()
            DGVPayCheq.Refresh()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub DGVPayCheq_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVPayCheq.DataBindingComplete
        DGVPayCheq.AutoResizeRows()
        DGVPayCheq.Refresh()
    End Sub

    Private Sub TSBExportToExl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBToExcel.Click
        Try
            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            SaveFileDialog1.ShowDialog()
            If SaveFileDialog1.FileName = "" Then
                Exit Sub
            End If
            Dim objApp As Excel.Application = New Excel.ApplicationClass
            Dim newCulture As CultureInfo = New CultureInfo(objApp.Application.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
            Thread.CurrentThread.CurrentCulture = newCulture
            objApp.Workbooks.Add()
            Dim objBook As Excel._Workbook = objApp.ActiveWorkbook
            Dim objSheet As Excel._Worksheet = objBook.ActiveSheet
            objSheet.DisplayRightToLeft = True
            With objSheet.Cells.Font
                .Name = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
                .Size = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size
            End With
            Dim ColsNr As Integer = 1
            For i As Integer = 0 To DGVPayCheq.RowCount - 1
                For j As Integer = 1 To DGVPayCheq.ColumnCount - 1
                    If DGVPayCheq.Columns(j).Visible Then
                        ColsNr = ColsNr + 1
                        If i = 0 Then
                            objSheet.Cells(4, ColsNr).value = DGVPayCheq.Columns(j).HeaderText
                        End If
                        objSheet.Cells(i + 5, ColsNr).value = DGVPayCheq.Rows(i).Cells(j).Value
                    End If
                Next
                ColsNr = 1
            Next
            With objSheet.UsedRange.Borders
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .Weight = Excel.XlBorderWeight.xlThin
                .ColorIndex = Excel.Constants.xlAutomatic
            End With
            objSheet.Cells.EntireColumn.AutoFit()
            objBook.SaveAs(SaveFileDialog1.FileName)
            objApp.Workbooks.Close()
            objApp.Quit()
            releaseObject(objSheet)
            releaseObject(objBook)
            releaseObject(objApp)
            System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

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
    ''' Restores the selected cheque after a Yes, then reloads the deleted list so it drops out.
    ''' </summary>
    Private Sub RestoreCheque()
        If DGVPayCheq.SelectedCells.Count > 0 Then
            Dim row As DataGridViewRow = DGVPayCheq.Rows(DGVPayCheq.SelectedCells(0).RowIndex)
            If MessageBox.Show("هل انت متأكد من الغاء حذف الشيك رقم " & row.Cells("ChequeNo").Value, "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                objMain.RestoreCheque(row.Cells("ID").Value)
                dt = objMain.GetChequesDeleted()
                FillDG()
                frmM.fillChequeWaitNo()
            End If
        End If
    End Sub
End Class
