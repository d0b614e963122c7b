' Maintains cost-centre records on a Windows Forms tab page. It loads every row from objMain into
' the DataTable dt and shows one row at a time, at index iCount; from there the user can add,
' edit, delete, search, import or export rows. Navigation, search and delete all move within dt
' and then call FillData to copy the chosen row into the text boxes. EnableDisableControl and
' EnableToolBar switch the form between a read-only browsing state and an editing state. The BAdd
' flag, set by Add or Edit, tells saverecord whether to insert or update, and lblNo carries the
' row id that update and delete send back.
Imports System.Data
Imports System.Data.SQLite
Imports System.IO
Imports Microsoft.Office.Interop
Imports System.Threading

Public Class FrmCostCenter
    ''' <summary>
    ''' Working copy of all cost-centre rows; it is replaced wholesale after every save, delete or
    ''' import so that navigation sees the current data.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Zero-based index of the row in dt that is currently shown; -1 only when dt is empty after
    ''' last1.
    ''' </summary>
    Dim iCount As Integer = 0
    ''' <summary>
    ''' Set to the row count on load and on each move; none of the code here reads it back.
    ''' </summary>
    Dim iTotRecord As Integer = 0
    ''' <summary>
    ''' True after Add and False after Edit; saverecord uses it to choose between insert and update.
    ''' </summary>
    Dim BAdd As Boolean
    Public Sub New()
        ' Both cultures are set from the global language before InitializeComponent, so the
        ' designer resources load in that culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Adds the Win32 WS_EX_COMPOSITED extended style, which double-buffers the painting of
            ' the form and all its child controls to reduce flicker.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    ''' <summary>
    ''' Any exception from the initial load is logged instead of stopping the form from opening.
    ''' </summary>
    Private Sub FrmRegistercheks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FillRegisterCheque()
        Catch ex As Exception
            writetolog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub FillRegisterCheque()
        Try
            dt = objMain.GetCostCenter()
            ' With data, the form opens on the last row in read-only mode, and Save stays disabled
            ' until Add or Edit is used.
            If dt.Rows.Count > 0 Then
                iCount = dt.Rows.Count - 1
                iTotRecord = dt.Rows.Count
                FillData(iCount)
                EnableDisableControl(True)
                btnsave.Enabled = False
            Else

                lblNo.Text = ""
                ' With no rows, only Add and Import are enabled, because navigation, search,
                ' update and delete all need an existing row.
                EnableToolBar(False, False, False, False, False, False, True, False, False, True, False)
                Clear()
                EnableDisableControl(True)

            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub EnableToolBar(ByVal bSave As Boolean, ByVal bNext As Boolean, ByVal bPreivous As Boolean, ByVal bUpdate As Boolean, ByVal bSearch As Boolean, ByVal bDelete As Boolean, ByVal _bAdd As Boolean, ByVal _last As Boolean, ByVal _first As Boolean, ByVal bImport As Boolean, ByVal bPrint As Boolean)
        ' The editing buttons follow their arguments only while bDateValidUntil is true and iLevel
        ' is not 2; otherwise they are forced off whatever the caller passed. Navigation, search
        ' and save always follow the arguments.
        If bDateValidUntil AndAlso iLevel <> 2 Then
            btnupdate.Enabled = bUpdate
            btnadd.Enabled = _bAdd
            btnImport.Enabled = bImport
            btndelete.Enabled = bDelete
        Else
            btnupdate.Enabled = False
            btnadd.Enabled = False
            btnImport.Enabled = False
            btndelete.Enabled = False
        End If
        btnsave.Enabled = bSave
        btnnextrec.Enabled = bNext
        btnprevious.Enabled = bPreivous
        btnsearch.Enabled = bSearch
        btnfirst.Enabled = _first
        btnlast.Enabled = _last
    End Sub
    ''' <summary>
    ''' iRowIndex must lie between 0 and dt.Rows.Count - 1. Clear runs first, so a DBNull
    ''' CostCenterID leaves that box empty instead of keeping the previous row's value.
    ''' </summary>
    Private Sub FillData(ByVal iRowIndex As Integer)
        Try
            If dt.Rows.Count = 0 Then
                lblNo.Text = ""
            Else
                Clear()
                lblNo.Text = dt.Rows(iRowIndex)("id")
                txtCostCenterName.Text = dt.Rows(iRowIndex)("Name")
                If Not IsDBNull(dt.Rows(iRowIndex)("CostCenterID")) Then
                    txtCostCenterID.Text = dt.Rows(iRowIndex)("CostCenterID")
                End If
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub EnableDisableControl(ByVal bEnable As Boolean)


        ' The argument sets ReadOnly directly, so passing True locks the boxes for browsing and
        ' passing False unlocks them for editing.
        txtCostCenterName.ReadOnly = bEnable
        txtCostCenterID.ReadOnly = bEnable

    End Sub
    Private Sub Clear()
        Try
            txtCostCenterName.Text = ""
            txtCostCenterID.Text = ""

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Removes whichever tab is selected in frmM, which assumes this form's tab is the active
        ' one. It then selects the last remaining tab, or hides the tab control when none are
        ' left.
        frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
        frmM.TabControl1.Refresh()

        If frmM.TabControl1.TabPages.Count > 0 = True Then
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
        Else
            frmM.TabControl1.Hide()
        End If

        Me.Close()

    End Sub
    Private Sub btnlast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlast.Click
        last1()
    End Sub
    Private Sub last1()
        Try
            ' On an empty dt this sets iCount to -1, and FillData then only blanks lblNo.
            iCount = dt.Rows.Count - 1
            FillData(iCount)
            EnableDisableControl(True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub btnnextrec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnextrec.Click
        Try
            TabNext()

        Catch ex As Exception
            writetolog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    Private Sub TabNext()
        Try
            ' The index is advanced first and rolled back if it passes the end. For example, with
            ' 3 rows and iCount 2, it becomes 3, fails the test, and returns to 2.
            iCount += 1
            If iCount < dt.Rows.Count Then
                iTotRecord = dt.Rows.Count
                FillData(iCount)
                EnableDisableControl(True)
            Else
                iCount -= 1
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub btnprevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprevious.Click
        Try
            Preivous()

        Catch ex As Exception
            writetolog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    Private Sub Preivous()
        Try
            ' Mirror of TabNext: from iCount 0 the index drops to -1 and is restored to 0, so the
            ' first row stays shown.
            iCount -= 1
            If iCount >= 0 Then
                iTotRecord = dt.Rows.Count
                FillData(iCount)
                EnableDisableControl(True)
            Else
                iCount += 1
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub btnfirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfirst.Click
        first1()
    End Sub
    Private Sub first1()
        Try
            iCount = 0
            FillData(0)
            EnableDisableControl(True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Add()
    End Sub
    ''' <summary>
    ''' Puts the form into insert mode: fields cleared and editable, and lblNo showing the number
    ''' objMain reports as next.
    ''' </summary>
    Private Sub Add()
        BAdd = True
        Clear()
        EnableDisableControl(False)
        lblNo.Text = objMain.GetNextGetCostCenterNo
        ' Only Save is enabled, so the user cannot navigate away mid-entry without saving.
        EnableToolBar(True, False, False, False, False, False, False, False, False, False, False)


    End Sub
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        Edit()

    End Sub

    ''' <summary>
    ''' Keeps the current lblNo, which saverecord passes to the update as the row's id.
    ''' </summary>
    Private Sub Edit()
        Try
            BAdd = False
            EnableDisableControl(False)
            EnableToolBar(True, False, False, False, False, False, False, False, False, False, False)
        Catch ex As Exception
            writetolog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        saverecord()

    End Sub
    Private Sub saverecord()
        Try
            If BAdd = True Then
                ' Both values are trimmed before being stored; the insert relies on objMain to
                ' assign the id.
                objMain.insertCostCenter(txtCostCenterName.Text.Trim, txtCostCenterID.Text.Trim)
                Using sBuilder As New frmMessage
                    sBuilder.cBackColor = Color.Transparent
                    sBuilder.lblMessage.Text = "تمت العملية بنجاح "
                    sBuilder.ShowDialog()
                End Using
            Else
                objMain.updateCostCenter(txtCostCenterName.Text.Trim, txtCostCenterID.Text.Trim, lblNo.Text)
                Using sBuilder As New frmMessage
                    sBuilder.cBackColor = Color.Transparent
                    sBuilder.lblMessage.Text = "تمت العملية بنجاح "
                    sBuilder.ShowDialog()
                End Using
            End If
            ' Reloads dt so the new or changed row is part of later navigation and search. The
            ' text boxes keep showing what was just saved.
            dt = objMain.GetCostCenter()
            EnableDisableControl(True)
            ' Returns to browsing: every button except Save is enabled again, still subject to the
            ' permission check in EnableToolBar.
            EnableToolBar(False, True, True, True, True, True, True, True, True, True, True)

        Catch ex As Exception
            writetolog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Try

            ' The button caption selects the path; the Else branch restores the caption and
            ' redisplays the row at iCount in read-only mode.
            If btndelete.Text = "حذف" Then
                If MessageBox.Show("حذف مركز الكلفة ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = DialogResult.Yes Then

                    ' The row is deleted only if the first prompt is answered Yes and the second
                    ' one No.
                    If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = DialogResult.No Then
                        ' lblNo must hold a numeric id here, or CLng throws and the error is
                        ' logged.
                        objMain.deleteCostCenter(CLng(lblNo.Text))
                        ' Reloading through FillRegisterCheque jumps to the last row, or to the
                        ' empty state if the deleted row was the only one.
                        FillRegisterCheque()
                    End If
                End If
            Else
                btndelete.Text = "حذف"
                EnableToolBar(False, True, True, True, True, True, True, True, True, True, True)
                FillData(iCount)
                EnableDisableControl(True)
            End If
        Catch ex As Exception
            writetolog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        Search1()
    End Sub

    Private Sub Search1()
        Using fsearch As New frmCostCenterSearch
            Dim iIndex As Double
            Dim sMsg As String = ""
            ' StartForm returns the id of the chosen row, with 0 meaning nothing was chosen. The
            ' loop below looks for the first dt row whose ID matches; if none matches, the current
            ' row stays shown.
            iIndex = fsearch.StartForm(sMsg)
            If Not iIndex = 0 Then
                For i As Integer = 0 To dt.Rows.Count - 1
                    If iIndex = dt.Rows(i)("ID") Then
                        iCount = i
                        FillData(iCount)
                        Exit For
                    End If
                Next
            End If
        End Using

    End Sub

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim waitwnd As New WaitWndFun
        Try
            Using frm As New frmImportCostCenter
                Dim dgv As New DataGridView
                ' sStartForm returns Nothing when no table is supplied. Otherwise each grid row is
                ' inserted in turn through the same insertCostCenter call used by Save.
                dgv = frm.sStartForm
                If Not IsNothing(dgv) Then 'في حال تم استلام جدول
                    waitwnd.Show("جاري التحميل من إكسل .. يرجى الانتظار")
                    For Each dgvr As DataGridViewRow In dgv.Rows
                        ' Every grid row must have Name and CostCenterID cells; a failing row
                        ' stops the loop, and the rows before it stay inserted.
                        objMain.insertCostCenter(dgvr.Cells("Name").Value.Trim, dgvr.Cells("CostCenterID").Value.ToString.Trim)
                    Next
                    waitwnd.Close()
                    dt = objMain.GetCostCenter
                    EnableDisableControl(True)
                    EnableToolBar(False, True, True, True, True, True, True, True, True, True, True)
                    ' After the import, the form shows the last row of the reloaded table.
                    last1()
                End If
            End Using
        Catch ex As Exception
            writetolog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        Finally
            ' A row that fails to insert must not leave the wait window open.
            waitwnd.Close()
        End Try
    End Sub
    Private Sub TSBExportToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBExportToExcel.Click
        Dim app As Excel.Application = Nothing
        Dim oldCI As System.Globalization.CultureInfo =
        System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' Binding dt to the grid means the export reads columns and cell values from the grid,
            ' so column visibility decides what is written.
            DGVPayCheq.DataSource = dt

            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            ' Cancelling the dialog or leaving the name empty ends the export before Excel is
            ' started.
            If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
            If SaveFileDialog1.FileName = "" Then Exit Sub
            Dim waitwnd As New WaitWndFun
            waitwnd.Show("جاري التصدير الى إكسل .. يرجى الانتظار")

            app = New Excel.ApplicationClass()
            ' The thread culture is switched to Excel's UI language for the interop calls; Finally
            ' restores the previous culture whether or not the export succeeds.
            Dim newCI As New System.Globalization.CultureInfo(app.Application.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
            System.Threading.Thread.CurrentThread.CurrentCulture = newCI
            app.Workbooks.Add(Reflection.Missing.Value)

            Dim workbook As Excel.Workbook = app.ActiveWorkbook
            Dim worksheet As Excel.Worksheet = CType(workbook.ActiveSheet, Excel.Worksheet)
            worksheet.DisplayRightToLeft = True


            'to change font
            With worksheet.Cells.Font
                .Name = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
                .Size = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size
            End With

            Dim iRow As Integer = 1
            Dim icol As Integer = 1
            ' Column 0 is skipped and visible columns fill from sheet column 2, with headers in
            ' row 4 and data from row 5. For example, if grid columns 1 and 2 are visible, they go
            ' to sheet columns 2 and 3, and grid row 0 lands in row 5.
            For k As Integer = 0 To DGVPayCheq.RowCount - 1
                For j As Integer = 1 To DGVPayCheq.ColumnCount - 1
                    If DGVPayCheq.Columns(j).Visible = True Then
                        icol += 1
                        If k = 0 Then
                            worksheet.Cells(4, icol).value = DGVPayCheq.Columns(j).HeaderText
                            iRow += 1
                        End If
                        worksheet.Cells(k + 5, icol).value = DGVPayCheq.Rows(k).Cells(j).Value

                    End If

                Next
                ' Resets the column position so that each grid row starts again at sheet column 2.
                icol = 1
            Next

            'add borders 
            With worksheet.UsedRange.Borders
                .LineStyle = Excel.XlLineStyle.xlContinuous
                .Weight = Excel.XlBorderWeight.xlThin
                .ColorIndex = Excel.XlColorIndex.xlColorIndexAutomatic
            End With

            worksheet.Cells.EntireColumn.AutoFit()
            'to save book 
            workbook.SaveAs(SaveFileDialog1.FileName)

            ' Workbooks are closed and Excel quit before the COM references are released,
            ' worksheet first and the application last.
            app.Workbooks.Close()
            app.Quit()

            releaseObject(worksheet)
            releaseObject(workbook)
            releaseObject(app)
            app = Nothing
            waitwnd.Close()
            ' Opens the saved file with whatever program the system associates with .xlsx.
            Process.Start(SaveFileDialog1.FileName)

        Catch ex As Exception
            writetolog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
            ' On failure, Excel is shut down through QuitExcel and released, so that no hidden
            ' instance is left running.
            If app IsNot Nothing Then
                QuitExcel(app)
                releaseObject(app)
            End If
        Finally
            System.Threading.Thread.CurrentThread.CurrentCulture = oldCI
        End Try
    End Sub


    ''' <summary>
    ''' ReleaseComObject drops the runtime-callable wrapper's reference to the COM object, and
    ''' GC.Collect forces a collection so leftover wrappers are freed promptly.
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
End Class
