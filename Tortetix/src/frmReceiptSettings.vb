''' <summary>
''' Shows two grids, one of cheque-keeping records and one of payable cheque statuses, both loaded
''' from objMain by fillGrid. The add and update buttons for each grid open the same
''' frmaddChqKeeping dialog, set to a mode through bnew, bChqStatus and id, and reload both grids
''' whenever startForm returns True. The update handlers read the id from the row index saved by the
''' grid's last cell click. Only users whose iLevel is 0 can add records, and errors from the
''' handlers are written to the log instead of being shown.
''' </summary>
Public Class frmReceiptSettings
    ''' <summary>
    ''' Index of the last clicked row of each grid; it stays -1 until a cell is clicked.
    ''' </summary>
    Private irow As Integer = -1
    Private irowChqStatus As Integer = -1

    Public Sub New()
        ' Both cultures are set before InitializeComponent so that the controls and resources it
        ' creates use the chosen language.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)

        InitializeComponent()

    End Sub

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' The Or keeps every extended style the base class already set and only adds this bit.
            cp.ExStyle = cp.ExStyle Or &H2000000
            Return cp
        End Get
    End Property

    Private Sub btnadd_Click(sender As System.Object, e As System.EventArgs) Handles btnadd.Click
        ' Users at any other level get a message box and no dialog opens.
        If iLevel <> 0 Then
            MsgBox("هذه العملية خاصة بمدير النظام")
            Exit Sub
        End If
        Try
            Using frmAdd As New frmaddChqKeeping
                frmAdd.bnew = True
                ' A True result from startForm means the dialog saved something, so both grids are
                ' reloaded; Using disposes the dialog either way.
                If frmAdd.startForm Then fillGrid()
            End Using
        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    Private Sub btnUpdate_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdate.Click
        Try
            Using frmAdd As New frmaddChqKeeping
                frmAdd.bnew = False
                ' Column 0 of the clicked row holds the record id. While irow is still -1,
                ' Rows(-1) throws and the Catch below only logs the error.
                frmAdd.id = CInt(DGVBook.Rows(irow).Cells(0).Value)
                If frmAdd.startForm Then fillGrid()
            End Using
        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    Private Sub frmReceiptSettings_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            fillGrid()

            ' Non-admins can still update rows but cannot add them, so the new-row line and both
            ' add buttons are turned off.
            If iLevel <> 0 Then
                DGVBook.AllowUserToAddRows = False
                DGVChqStatus.AllowUserToAddRows = False
                btnadd.Enabled = False
                btnAddChqStatus.Enabled = False
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try


    End Sub

    Private Sub DGVBook_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVBook.CellClick
        irow = DGVBook.CurrentRow.Index
        btnUpdate.Enabled = True
    End Sub
    Private Sub DGVChqStatus_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVChqStatus.CellClick
        irowChqStatus = DGVChqStatus.CurrentRow.Index
        btnUpdateChqStatus.Enabled = True
    End Sub
    ''' <summary>
    ''' Each grid is bound to a fresh table, its selection is cleared so no row looks chosen, and
    ''' its row heights are fitted to the content.
    ''' </summary>
    Private Sub fillGrid()
        Try

            'fill CHqKeeping grid
            Dim DT As New DataTable()
            DT = objMain.GetChqKeeping
            DGVBook.DataSource = DT
            DGVBook.ClearSelection()
            FitRowHeights(DGVBook)
            DGVBook.Refresh()

            'fill chq status table
            Dim DT2 As New DataTable()
            DT = objMain.GetPayableChqStatus
            DGVChqStatus.DataSource = DT
            DGVChqStatus.ClearSelection()
            FitRowHeights(DGVChqStatus)
            DGVChqStatus.Refresh()

        Catch ex As Exception
            ' The error goes back to the caller, whose own Catch writes it to the log.
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' OK and Close both just close the form, because edits are already saved through the dialog.
    ''' </summary>
    Private Sub btnclose_Click(sender As System.Object, e As System.EventArgs) Handles btnclose.Click, btnOk.Click
        Me.Close()
    End Sub

    Private Sub btnAddChqStatus_Click(sender As System.Object, e As System.EventArgs) Handles btnAddChqStatus.Click
        If iLevel <> 0 Then
            MsgBox("هذه العملية خاصة بمدير النظام")
            Exit Sub
        End If
        Try
            Using frmAdd As New frmaddChqKeeping
                ' bChqStatus makes the shared dialog work on cheque-status records instead of
                ' cheque-keeping ones.
                frmAdd.bChqStatus = True
                frmAdd.bnew = True
                If frmAdd.startForm Then fillGrid()
            End Using
        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try


    End Sub

    Private Sub btnUpdateChqStatus_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdateChqStatus.Click
        Try
            Using frmAdd As New frmaddChqKeeping
                frmAdd.bChqStatus = True
                frmAdd.bnew = False
                ' The id comes from the status grid's last clicked row, so the dialog opens that
                ' status record for editing.
                frmAdd.id = CInt(DGVChqStatus.Rows(irowChqStatus).Cells(0).Value)
                If frmAdd.startForm Then fillGrid()
            End Using
        Catch ex As Exception
            WriteToLog(Date.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub


End Class
