''' <summary>
''' Browses and edits payee records one at a time. The payee table is loaded from objMain into dt,
''' and iCount holds the index of the row on screen; first, last, next, previous and search move
''' iCount, and FillData shows that row. Add and Edit unlock the two text boxes and set BAdd, so
''' saverecord knows whether to insert or update before it reloads dt. Import inserts every row
''' returned by an import form, and export writes the loaded rows to a new Excel workbook through
''' COM interop. Helpers rethrow their errors to the click handlers, which pass them to WriteToLog
''' and do not show them.
''' </summary>
Public Class FrmPayees
    ''' <summary>
    ''' The current copy of the payee rows. Save, import and delete replace it, so iCount always
    ''' indexes the latest copy.
    ''' </summary>
    Private dt As New DataTable
    ''' <summary>
    ''' Zero-based index into dt of the displayed row. Next and previous undo any step that would
    ''' leave the range 0 to Rows.Count - 1.
    ''' </summary>
    Private iCount As Integer = 0
    Private iTotRecord As Integer = 0
    ''' <summary>
    ''' True after Add and False after Edit. saverecord reads it to choose between insertPayee and
    ''' updatePayee.
    ''' </summary>
    Private BAdd As Boolean
    Public Sub New()
        ' Both cultures are set before InitializeComponent, so formatting and resource lookup
        ' during control setup already follow the language culture.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' &H2000000 is the Win32 WS_EX_COMPOSITED extended style. It paints the form and its
            ' child controls double-buffered, which cuts flicker while fields and buttons change.
            cp.ExStyle = (cp.ExStyle Or &H2000000)
            Return cp
        End Get
    End Property
    Private Sub FrmRegistercheks_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call FillRegisterCheque()
        Catch ex As Exception
            ' Load failures are only logged, so the form still opens, possibly with empty fields.
            WriteToLog(DateTime.Now.ToString() + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" + vbNewLine + vbNewLine)
        End Try
    End Sub
    Private Sub FillRegisterCheque()
        Try
            ' With rows, the last row is shown: for example, 5 rows gives iCount = 4. The fields
            ' stay read-only and Save stays off. With no rows, the fields are cleared and only Add
            ' and Import are offered.
            dt = objMain.GetPayees
            If dt.Rows.Count > 0 Then
                iCount = dt.Rows.Count - 1
                iTotRecord = dt.Rows.Count
                Call FillData(iCount)
                Call EnableDisableControl(True)
                btnsave.Enabled = False
            Else
                lblNo.Text = ""
                ' The flags are positional; here only the seventh (_bAdd) and the tenth (bImport)
                ' are True.
                Call EnableToolBar(False, False, False, False, False, False, True, False, False, True, False)
                Call Clear()
                Call EnableDisableControl(True)
            End If
        Catch ex As Exception
            ' A bare Throw keeps the original stack trace for the log written by the Load handler.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Update, add, import and delete follow their flags only when bDateValidUntil is True and
    ''' iLevel is not 2; otherwise they are forced off. Save, next, previous, search, first and last
    ''' always follow their flags.
    ''' </summary>
    Private Sub EnableToolBar(ByVal bSave As Boolean, ByVal bNext As Boolean, ByVal bPreivous As Boolean, ByVal bUpdate As Boolean, ByVal bSearch As Boolean, ByVal bDelete As Boolean, ByVal _bAdd As Boolean, ByVal _last As Boolean, ByVal _first As Boolean, ByVal bImport As Boolean, ByVal bPrint As Boolean)
        If bDateValidUntil AndAlso Not (iLevel = 2) Then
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
    ''' The index must be valid whenever dt has rows, because an out-of-range index throws from
    ''' Rows. The row's id, Name and PayeeID are copied after Clear, so a DBNull PayeeID leaves that
    ''' box empty instead of showing the previous record's value.
    ''' </summary>
    Private Sub FillData(ByVal Icount As Integer)
        Try
            If dt.Rows.Count = 0 Then
                lblNo.Text = ""
                Exit Sub
            End If
            Clear()
            ' lblNo holds the record id, which updatePayee and deletePayee later use as the key.
            lblNo.Text = dt.Rows(Icount).Item("id")
            txtPayeeName.Text = dt.Rows(Icount).Item("Name")
            If Not IsDBNull(dt.Rows(Icount).Item("PayeeID")) Then txtPayeeID.Text = dt.Rows(Icount).Item("PayeeID")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' True locks the boxes (ReadOnly) and False unlocks them for editing.
    ''' </summary>
    Private Sub EnableDisableControl(ByVal bEnable As Boolean)
        txtPayeeName.ReadOnly = bEnable
        txtPayeeID.ReadOnly = bEnable
    End Sub
    Private Sub Clear()
        Try
            txtPayeeName.Text = ""
            txtPayeeID.Text = ""
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Removes the main form's currently selected tab, which is expected to be this form's tab.
        ' It then selects the last remaining tab, or hides the tab control when none are left.
        frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
        frmM.TabControl1.Refresh()
        If frmM.TabControl1.TabPages.Count > 0 Then
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
        Else
            frmM.TabControl1.Hide()
        End If
        Me.Close()
    End Sub
    Private Sub btnlast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlast.Click
        Call last1()
    End Sub
    Private Sub last1()
        Try

            ' On an empty table iCount becomes -1, and FillData just blanks lblNo.
            iCount = dt.Rows.Count - 1
            Call FillData(iCount)
            Call EnableDisableControl(True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub btnnextrec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnextrec.Click
        Try
            Call TabNext()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" + vbNewLine + vbNewLine)
        End Try
    End Sub
    Private Sub TabNext()
        Try
            ' Steps forward and rolls back when past the end: with 3 rows and iCount = 2, it
            ' becomes 3, fails 3 < 3 and returns to 2, so the display is unchanged.
            iCount += 1
            If iCount < dt.Rows.Count Then
                iTotRecord = dt.Rows.Count
                Call FillData(iCount)
                Call EnableDisableControl(True)
            Else
                iCount -= 1
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub btnprevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprevious.Click
        Try
            Call Preivous()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" + vbNewLine + vbNewLine)
        End Try
    End Sub
    Private Sub Preivous()
        Try
            ' Same rollback at the start: from 0 it becomes -1, fails the test and goes back to 0.
            iCount -= 1
            If iCount >= 0 Then
                iTotRecord = dt.Rows.Count
                Call FillData(iCount)
                Call EnableDisableControl(True)
            Else
                iCount += 1
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub btnfirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfirst.Click
        Call first1()
    End Sub
    Private Sub first1()
        Try
            ' On an empty table FillData(0) returns early before touching Rows(0).
            iCount = 0
            Call FillData(0)
            Call EnableDisableControl(True)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Call Add()
    End Sub
    ''' <summary>
    ''' The number from GetNextGetPayeesNo is only shown in lblNo; insertPayee is not passed it.
    ''' Only Save is enabled, so the user must save before navigating again.
    ''' </summary>
    Private Sub Add()
        BAdd = True
        Call Clear()
        Call EnableDisableControl(False)
        lblNo.Text = objMain.GetNextGetPayeesNo
        Call EnableToolBar(True, False, False, False, False, False, False, False, False, False, False)
    End Sub
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        Call Edit()
    End Sub
    Private Sub Edit()
        Try
            ' The displayed row and its lblNo stay in place, so the update targets the record
            ' being viewed.
            BAdd = False
            Call EnableDisableControl(False)
            Call EnableToolBar(True, False, False, False, False, False, False, False, False, False, False)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" + vbNewLine + vbNewLine)
        End Try
    End Sub
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Call saverecord()
    End Sub
    Private Sub saverecord()
        Try
            ' Text is trimmed before both insert and update. Both branches show the same success
            ' dialog, and any exception skips the dialog and the reload and is only logged.
            If BAdd Then
                objMain.insertPayee(txtPayeeName.Text.Trim, txtPayeeID.Text.Trim)
                Using frm As New frmMessage
                    frm.cBackColor = Color.Transparent
                    frm.lblMessage.Text = "تمت العملية بنجاح "
                    frm.ShowDialog()
                End Using
            Else
                objMain.updatePayee(txtPayeeName.Text.Trim, txtPayeeID.Text.Trim, lblNo.Text)
                Using frm As New frmMessage
                    frm.cBackColor = Color.Transparent
                    frm.lblMessage.Text = "تمت العملية بنجاح "
                    frm.ShowDialog()
                End Using
            End If
            ' Reloads dt but leaves iCount and the displayed fields as they are. Save is then
            ' turned off and the other buttons are turned back on.
            dt = objMain.GetPayees
            Call EnableDisableControl(True)
            Call EnableToolBar(False, True, True, True, True, True, True, True, True, True, True)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" + vbNewLine + vbNewLine)
        End Try
    End Sub
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        Try
            ' The button text is compared with the same literal the else branch assigns. Deletion
            ' runs only when the first prompt is answered Yes and the second No. CLng throws on a
            ' non-numeric lblNo, and the catch block logs that. FillRegisterCheque then reloads
            ' the table and shows the last row.
            If btndelete.Text = "حذف" Then
                If MessageBox.Show("حذف اسم المستفيد ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                    If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.No Then
                        objMain.deletePayee(CStr(CLng(lblNo.Text)))
                        FillRegisterCheque()
                    End If
                End If
            Else
                btndelete.Text = "حذف"
                Call EnableToolBar(False, True, True, True, True, True, True, True, True, True, True)
                Call FillData(iCount)
                Call EnableDisableControl(True)
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" + vbNewLine + vbNewLine)
        End Try
    End Sub
    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        Call Search1()
    End Sub
    Private Sub Search1()

        ' StartForm returns the chosen ID, and 0 means nothing was chosen. dt is scanned linearly
        ' for a matching ID; with no match, iCount and the display stay unchanged.
        Using frm As New frmPayessSearch
            Dim sSearchVal As String = ""
            Dim lngValue As Double = frm.StartForm(sSearchVal)
            If Not lngValue = 0 Then
                For i As Integer = 0 To dt.Rows.Count - 1
                    If lngValue = dt.Rows(i).Item("ID") Then
                        iCount = i
                        Call FillData(iCount)
                        Exit For
                    End If
                Next
            End If
        End Using
    End Sub
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' The wait window is created outside Try so that Finally can reach it.
        Dim frmWait As New WaitWndFun
        Try
            Using g As New frmImportPayees
                Dim dgv As New DataGridView
                dgv = g.sStartForm
                ' sStartForm returns Nothing when no grid is produced, and nothing is inserted in
                ' that case.
                If Not IsNothing(dgv) Then
                    frmWait.Show("جاري التحميل من إكسل .. يرجى الانتظار")
                    For Each dr As DataGridViewRow In dgv.Rows
                        ' A cell whose Value is Nothing throws here. Rows inserted before it
                        ' remain, the rest are skipped, and the error is logged.
                        Dim sName As String = dr.Cells("Name").Value.ToString.Trim
                        Dim sID As String = dr.Cells("PayeeID").Value.ToString.Trim
                        objMain.insertPayee(sName, sID)

                    Next

                    frmWait.Close()
                    ' After the import the table is reloaded and the last row is shown, which is
                    ' the most recently imported payee if the ids increase.
                    dt = objMain.GetPayees
                    Call EnableDisableControl(True)
                    Call EnableToolBar(False, True, True, True, True, True, True, True, True, True, True)
                    Call last1()
                End If
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" + vbNewLine + vbNewLine)
        Finally
            ' A row that fails to insert must not leave the wait window open.
            frmWait.Close()
        End Try
    End Sub
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim oExcel As Microsoft.Office.Interop.Excel.Application = Nothing
        ' The thread culture is saved first so that Finally restores it on every exit path,
        ' including cancel and failure.
        Dim originalCulture As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            ' The export reads from the DGVPayCheq grid, so it is bound to dt first.
            DGVPayCheq.DataSource = dt

            SaveFileDialog1.Title = "Save Excel File"
            SaveFileDialog1.Filter = "Excel Files (*.xlsx)|*.xlsx"
            If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            If SaveFileDialog1.FileName = "" Then Exit Sub
            Dim frmWait As New WaitWndFun
            frmWait.Show("جاري التصدير الى إكسل .. يرجى الانتظار")
            oExcel = New Microsoft.Office.Interop.Excel.Application
            Dim oBooks As Microsoft.Office.Interop.Excel.Workbook
            Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

            ' While the workbook is built, the thread culture matches Excel's UI language ID, so
            ' values passed through interop are formatted the way Excel expects.
            Dim MyCultureInfo As System.Globalization.CultureInfo = New System.Globalization.CultureInfo(oExcel.Application.LanguageSettings.LanguageID(Microsoft.Office.Core.MsoAppLanguageID.msoLanguageIDUI))
            System.Threading.Thread.CurrentThread.CurrentCulture = MyCultureInfo

            oBooks = CType(oExcel.Workbooks.Add, Microsoft.Office.Interop.Excel.Workbook)
            oSheet = CType(oBooks.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet)
            oSheet.DisplayRightToLeft = True
            With oSheet.Cells.Font
                .Name = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Name
                .Size = DGVPayCheq.ColumnHeadersDefaultCellStyle.Font.Size

            End With

            Dim document As Integer = 1
            Dim Col As Integer = 1

            ' Headers go in sheet row 4 and grid row j goes in sheet row j + 5. Grid column 0 is
            ' never exported, because k starts at 1. Col starts at 1 and is incremented before
            ' each write, so the first exported column lands in sheet column B. Hidden columns are
            ' skipped without using up a sheet column. Example: three visible grid columns send
            ' columns 1 and 2 to B and C.
            For j As Integer = 0 To DGVPayCheq.RowCount - 1
                For k As Integer = 1 To DGVPayCheq.ColumnCount - 1
                    If Not DGVPayCheq.Columns(k).Visible = True Then Continue For

                    Col += 1

                    If j = 0 Then
                        oSheet.Cells(4, Col).value = DGVPayCheq.Columns(k).HeaderText()
                        document += 1
                    End If
                    oSheet.Cells(j + 5, Col).value = DGVPayCheq.Rows(j).Cells(k).Value
                Next
                ' Resets the column position so each data row starts again at sheet column B.
                Col = 1
            Next
            ' UsedRange covers the header row and the data rows, so all of them get thin borders.
            With oSheet.UsedRange.Borders
                .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                .Weight = 2
                .ColorIndex = Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic
            End With
            oSheet.Cells.EntireColumn.AutoFit()
            ' The workbook is saved and Excel is closed and quit. The COM references are released
            ' from sheet up to application, and the saved file is then opened with its associated
            ' program.
            oBooks.SaveAs(SaveFileDialog1.FileName)
            oExcel.Workbooks.Close()
            oExcel.Quit()
            releaseObject(oSheet)
            releaseObject(oBooks)
            releaseObject(oExcel)
            oExcel = Nothing
            frmWait.Close()
            Process.Start(SaveFileDialog1.FileName)

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + "------------------------------" + vbNewLine + vbNewLine)
            ' On failure Excel is quit and released so that no hidden Excel process stays behind.
            If oExcel IsNot Nothing Then
                QuitExcel(oExcel)
                releaseObject(oExcel)
            End If
        Finally
            System.Threading.Thread.CurrentThread.CurrentCulture = originalCulture
        End Try
    End Sub
    ''' <summary>
    ''' ReleaseComObject drops the runtime callable wrapper's reference to the COM object, and any
    ''' error from it is ignored. GC.Collect runs in Finally, so a collection happens whether or not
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
End Class
