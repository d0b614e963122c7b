' Windows Forms screen for browsing, adding, editing, deleting, searching and bulk-importing
' client names. Client rows are loaded from objMain.GetClients into dt, and iCount acts as a
' cursor into dt; FillData shows the row at that cursor in lblNo and txtPayeeName. Add and Edit
' set BAdd and unlock the name box, and saverecord uses BAdd to choose between an insert and an
' update before reloading dt. EnableToolBar switches the buttons between browse mode and edit
' mode. Errors from most actions are written to the log rather than shown to the user.
Imports System.Drawing.Printing
Imports Microsoft.Office.Interop
Imports GemBox.Spreadsheet
Imports System.Windows

Public Class FrmClient
    ''' <summary>
    ''' Holds the client rows from the most recent load. Navigation reads from it, and save, import
    ''' and delete replace it.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Zero-based index of the displayed row. The navigation routines undo any step that would
    ''' leave the range 0 to Rows.Count-1.
    ''' </summary>
    Dim iCount As Integer = 0
    Dim iTotRecord As Integer = 0
    ''' <summary>
    ''' Add sets this to True and Edit sets it to False; saverecord reads it to decide between
    ''' insert and update.
    ''' </summary>
    Dim BAdd As Boolean
    Public Sub New()
        ' The cultures are set before InitializeComponent so that the localized resources loaded
        ' by the designer code follow language.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Protected Overrides ReadOnly Property CreateParams() As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' Composited painting draws the form and its child controls together in one buffered
            ' pass, which reduces flicker.
            cp.ExStyle = cp.ExStyle Or &H2000000 'WS_EX_COMPOSITED
            Return cp
        End Get
    End Property
    Private Sub FrmRegistercheks_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A load failure is only logged, so the form can still open with no data.
            FillClients()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub
    Private Sub FillClients()
        Try
            dt = objMain.GetClients()
            If dt.Rows.Count > 0 Then
                ' The cursor starts on the last row, so with 5 rows iCount is 4.
                iCount = dt.Rows.Count - 1
                iTotRecord = dt.Rows.Count
                FillData(iCount)
                EnableDisableControl(True)
                ' Save stays disabled because nothing is being edited yet.
                btnsave.Enabled = False
            Else
                lblNo.Text = ""
                ' With no rows, only the Add and Import arguments (seventh and tenth) are True.
                EnableToolBar(False, False, False, False, False, False, True, False, False, True, False)
                Clear()
                EnableDisableControl(True)

            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub EnableToolBar(ByVal bSave As Boolean, ByVal bNext As Boolean, ByVal bPreivous As Boolean, ByVal bUpdate As Boolean, ByVal bSearch As Boolean, ByVal bDelete As Boolean, ByVal _bAdd As Boolean, ByVal _last As Boolean, ByVal _first As Boolean, ByVal bImport As Boolean, ByVal bPrint As Boolean)
        ' Update, Add, Import and Delete follow their arguments only when bDateValidUntil is True
        ' and iLevel is not 2; otherwise they are forced off. The remaining buttons always follow
        ' their arguments.
        If bDateValidUntil = True And iLevel <> 2 Then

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
    Private Sub FillData(ByVal Icount As Integer)
        Try
            ' This guard covers an empty table. Otherwise the caller must pass an index that is
            ' valid for dt.
            If dt.Rows.Count = 0 Then
                lblNo.Text = ""

                Exit Sub
            End If
            Clear()

            ' Item returns an Object, and VB's implicit conversion turns it into text for the
            ' labels.
            lblNo.Text = dt.Rows(Icount).Item("id")
            txtPayeeName.Text = dt.Rows(Icount).Item("Name")

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub EnableDisableControl(ByVal bEnable As Boolean)
        ' True locks the box for browsing and False makes it editable, which is the opposite of
        ' what the parameter name suggests.
        txtPayeeName.ReadOnly = bEnable

    End Sub
    Private Sub Clear()
        Try

            txtPayeeName.Text = ""
        Catch ex As Exception
            Throw
        End Try

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        ' Removes the currently selected tab of the main form, then selects the last remaining
        ' tab, or hides the tab control when none remain.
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
        last1()

    End Sub
    Private Sub last1()
        Try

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
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    Private Sub TabNext()
        Try
            ' Steps forward and steps back again if this passes the end. With 3 rows, iCount 2
            ' becomes 3, fails the check and returns to 2.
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
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    Private Sub Preivous()
        Try

            ' Mirrors TabNext: from iCount 0 the cursor goes to -1 and then back to 0.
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
    Private Sub Add()
        BAdd = True
        Clear()
        EnableDisableControl(False)
        ' The next number is only displayed; the insert in saverecord does not pass it.
        lblNo.Text = objMain.GetNextGetClientNo()
        ' Only Save is enabled, so the user has to save before navigating again.
        EnableToolBar(True, False, False, False, False, False, False, False, False, False, False)
    End Sub
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        Edit()

    End Sub
    Private Sub Edit()
        Try
            BAdd = False
            EnableDisableControl(False)
            EnableToolBar(True, False, False, False, False, False, False, False, False, False, False)
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        saverecord()
    End Sub
    Private Sub saverecord()
        Try
            If BAdd Then
                ' An insert sends just the trimmed name. An update also sends lblNo to identify
                ' the row.
                objMain.insertClient(txtPayeeName.Text.Trim)
                Using frmMess As New frmMessage
                    frmMess.cBackColor = Color.Transparent
                    frmMess.lblMessage.Text = "تمت العملية بنجاح "
                    frmMess.ShowDialog()
                End Using
            Else
                objMain.updateClient(txtPayeeName.Text.Trim, lblNo.Text)
                Using frmMess As New frmMessage
                    frmMess.cBackColor = Color.Transparent
                    frmMess.lblMessage.Text = "تمت العملية بنجاح "
                    frmMess.ShowDialog()
                End Using
            End If
            ' The table is reloaded but iCount is left unchanged, so the fields keep the saved
            ' values until the user navigates.
            dt = objMain.GetClients()

            EnableDisableControl(True)
            ' This is the browse-mode toolbar: every button except Save is enabled.
            EnableToolBar(False, True, True, True, True, True, True, True, True, True, True)
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click

        Try
            ' When the caption is anything other than the delete caption, the click restores that
            ' caption, the browse toolbar and the current row instead of deleting.
            If btndelete.Text = "حذف" Then


                ' Deletion needs Yes on the first prompt and then No on the second prompt, which
                ' offers to undo the delete.
                If MessageBox.Show("حذف اسم العميل ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.Yes Then


                    If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign) = Windows.Forms.DialogResult.No Then
                        ' CLng checks that the label holds a number before it is sent back as a
                        ' string. Non-numeric text throws, and the error is logged.
                        objMain.deleteClient(CStr(CLng(lblNo.Text)))

                        ' FillClients reloads the table and moves the cursor to the new last row,
                        ' or clears the form if the table is now empty.
                        FillClients()

                    End If

                End If
            Else
                btndelete.Text = "حذف"
                EnableToolBar(False, True, True, True, True, True, True, True, True, True, True)
                FillData(iCount)
                EnableDisableControl(True)
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        Search1()
    End Sub
    Private Sub Search1()
        Dim frm As New frmClientsSearch
        Dim IDSearch As Double
        With frm
            ' StartForm returns the chosen client's ID.
            IDSearch = .StartForm("")
        End With
        frm.Dispose()

        ' Comparing a Double with Nothing compares it with 0, so an ID of 0 counts as no
        ' selection.
        If Not IDSearch = Nothing Then
            ' This is a linear scan by ID. If no row matches, the cursor and the display stay
            ' unchanged.
            For i As Integer = 0 To dt.Rows.Count - 1
                If IDSearch = dt.Rows(i).Item("ID") Then
                    iCount = i
                    FillData(iCount)
                    Exit For
                End If
            Next
        End If
    End Sub
    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim WF As New WaitWndFun
        Try

            Using frm As New frmImportClients
                Dim myDataGrid As New DataGridView
                ' sStartForm returns the grid of rows to import, or Nothing when there is nothing
                ' to import.
                myDataGrid = frm.sStartForm
                If Not IsNothing(myDataGrid) Then
                    WF.Show("جاري التحميل من إكسل .. يرجى الانتظار")
                    For Each row As DataGridViewRow In myDataGrid.Rows
                        ' Rows are inserted one at a time. If one fails, the loop stops, the rows
                        ' inserted before it remain, and the exception goes to the log.
                        objMain.insertClient(row.Cells("Name").Value.Trim)
                    Next

                    WF.Close()
                    ' After the reload, last1 shows the final row, where newly inserted clients
                    ' are expected to appear.
                    dt = objMain.GetClients()
                    EnableDisableControl(True)
                    EnableToolBar(False, True, True, True, True, True, True, True, True, True, True)
                    last1()
                End If
            End Using
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        Finally
            ' A row that fails to insert must not leave the wait window open.
            WF.Close()
        End Try
    End Sub
End Class
