''' <summary>
''' The list of databases kept in the MultiDatabase table of the main file: open (switch to), add,
''' rename and delete. Opening sets sClientDB, sCurrentDBName and objMain's connection; adding is
''' bounded by iMultiDbNo, the database count of the licence.
''' </summary>
Public Class frmMultiData
    Public Sub New()
        ' The culture is set before InitializeComponent so ApplyResources loads the chosen language.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' CheckDB runs before the grid is filled. An exception from either call is only logged, so the
    ''' form still opens, possibly with an empty list.
    ''' </summary>
    Private Sub frmMultiData_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            objMultiDB.CheckDB()
            FillData()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds the grid to every MultiDatabase row and selects the rows whose description equals
    ''' sCurrentDBName. The match is by description, not by file name, so two databases sharing a
    ''' description are both selected, and the handlers below act on the first selected one.
    ''' </summary>
    Private Sub FillData()
        DGVDatabases.DataSource = objMultiDB.GetMultiDatabase()
        ' The current database is the one selected in the list.
        For Each row As DataGridViewRow In DGVDatabases.Rows
            row.Selected = (row.Cells("colDescription").Value = sCurrentDBName)
        Next
    End Sub

    ''' <summary>
    ''' The MultiDatabase row of the selected line (id, Name, Description), or Nothing.
    ''' </summary>
    Private Function SelectedDatabase() As DataRow
        ' Only the id is taken from the grid, and the row is fetched again by that id. Callers
        ' therefore see the stored Name and Description, and get Nothing when no line is selected
        ' or the id is no longer in the table.
        If DGVDatabases.SelectedRows.Count = 0 Then Return Nothing
        Dim dt As DataTable = objMultiDB.GetMultiDatabase(CInt(DGVDatabases.SelectedRows(0).Cells("colID").Value))
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)
    End Function

    Private Sub ShowMessage(ByVal sMsg As String)
        Using frmMsgBox As New frmMessage
            frmMsgBox.cBackColor = Color.Transparent
            frmMsgBox.Iinterval = 300
            frmMsgBox.lblMessage.Text = sMsg
            frmMsgBox.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Keeps txtDescription in step with the selection, including the reselection FillData makes,
    ''' so a rename starts from the selected database's current description.
    ''' </summary>
    Private Sub DGVDatabases_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DGVDatabases.SelectionChanged
        If DGVDatabases.SelectedRows.Count > 0 Then txtDescription.Text = DGVDatabases.SelectedRows(0).Cells("colDescription").Value
    End Sub

    ''' <summary>
    ''' Also wired to a double-click on any cell. The globals are set from the fetched row before
    ''' the connection string is rebuilt from the database folder and the file name. Setting
    ''' DialogResult then closes the dialog with OK, which is how the caller learns a switch
    ''' happened; with nothing selected nothing changes.
    ''' </summary>
    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click, DGVDatabases.CellDoubleClick
        Try
            Dim dr As DataRow = SelectedDatabase()
            If dr Is Nothing Then Exit Sub
            sClientDB = dr("Name")
            sCurrentDBName = dr("Description")
            objMain.ConnectionString = "Data Source=" & GetDataBasePath() & "\" & sClientDB & ";"
            DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try
            If txtDescription.Text.Trim = "" Then
                ShowMessage("يجب ادخال اسم قاعدة البيانات")
                txtDescription.Select()
                Exit Sub
            End If
            ' The licence count bounds the total number of rows: with iMultiDbNo = 3 and three
            ' rows already listed, the add is refused.
            If objMultiDB.GetMultiDatabase().Rows.Count >= iMultiDbNo Then
                ShowMessage("لا يمكن اضافة قاعدة بيانات جديدة، عدد قواعد البيانات المسموح به " & iMultiDbNo)
                Exit Sub
            End If
            ' InsertMultiDatabase creates the file and already points sClientDB and objMain at it.
            objMultiDB.InsertMultiDatabase(txtDescription.Text.Trim)
            ' Setting the name here lets FillData select the new database as the open one.
            sCurrentDBName = txtDescription.Text.Trim
            FillData()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Try
            Dim dr As DataRow = SelectedDatabase()
            ' Only the description changes; the file name in Name stays, so the connection of an
            ' open database is unaffected. A blank text is ignored without a message.
            If dr Is Nothing OrElse txtDescription.Text.Trim = "" Then Exit Sub
            objMultiDB.UpdatetMultiDatabase(txtDescription.Text.Trim, dr("id"))
            ' Keeps the open database selected after the refresh when it is the one being renamed.
            If dr("Name") = sClientDB Then sCurrentDBName = txtDescription.Text.Trim
            FillData()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Try
            Dim dr As DataRow = SelectedDatabase()
            If dr Is Nothing Then Exit Sub
            ' The open database is recognised by its file name, so it cannot be deleted whatever
            ' its description. Any other database needs a Yes in the right-to-left confirmation.
            If dr("Name") = sClientDB Then
                ShowMessage("لا يمكن حذف قاعدة البيانات المفتوحة حاليا")
                Exit Sub
            End If
            If MessageBox.Show("حذف قاعدة البيانات " & dr("Description"), "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = DialogResult.Yes Then
                objMultiDB.DelMultiDatabase(dr("id"))
                FillData()
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub
End Class
