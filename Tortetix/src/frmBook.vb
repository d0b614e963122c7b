''' <summary>
''' Lists books in a grid and lets the user pick, add, edit or delete one. The caller sets
''' VoucherPayment or ReceiptPayment before calling startForm; these flags choose which of three
''' book lists objMain loads, checks and deletes, and VoucherPayment wins if both are set. startForm
''' shows the form modally and returns the selected row's id only when Button2 closed it. The field
''' irow is kept current by load, cell clicks and selection changes, and update and delete read the
''' id from column 0 and the name from column 1 of that row. Add and edit open frmaddBook with the
''' same flags and reload the grid when it reports success.
''' </summary>
Public Class frmBook
    ''' <summary>
    ''' Set only by Button2, so closing the form any other way makes startForm return -1.
    ''' </summary>
    Private bOk As Boolean = False
    Public VoucherPayment As Boolean
    Public ReceiptPayment As Boolean

    ''' <summary>
    ''' Stays -1 until a row becomes current, and goes back to -1 after a delete.
    ''' </summary>
    Private irow As Integer = -1

    ''' <summary>
    ''' Blocks until the dialog closes; with no row or several rows selected it returns -1 instead
    ''' of an id.
    ''' </summary>
    Public Function startForm() As Integer
        Try
            Me.ShowDialog()
            If bOk = True Then
                If DGVBook.SelectedRows.Count = 1 Then
                    If DGVBook.SelectedRows(0).Cells("id").Value = 1 Then
                        Return 1
                    End If
                    Return DGVBook.SelectedRows(0).Cells("id").Value
                Else
                    Return -1
                End If
            End If
            Return -1
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub frmBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            fillGrid()
            ' fillGrid clears the selection, so the first row is reselected here to give startForm
            ' a row without a click; if Rows(0) fails, the error is logged and the iLevel check
            ' below is skipped.
            DGVBook.Rows(0).Selected = True
            irow = DGVBook.CurrentRow.Index
            ' Any nonzero iLevel removes the grid's new-row line and disables adding; btnadd_Click
            ' repeats the check.
            If iLevel <> 0 Then
                DGVBook.AllowUserToAddRows = False
                btnadd.Enabled = False
            End If
        Catch ex As Exception
            ' Log entry holds a timestamp, the message, the stack trace and a separator line.
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)

        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        bOk = True
        Close()
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click

        If iLevel <> 0 Then
            MsgBox("هذه العملية خاصة بمدير النظام")
            Exit Sub
        End If
        Try
            Using obj As New frmaddBook
                obj.bnew = True
                obj.VoucherPayment = VoucherPayment
                obj.ReceiptPayment = ReceiptPayment
                ' The dialog's result is used as a Boolean; True reloads the grid to show the new
                ' book.
                If obj.startForm() Then
                    fillGrid()
                End If
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)

        End Try
    End Sub

    Private Sub DGVBook_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVBook.CellClick
        irow = DGVBook.CurrentRow.Index
        btnUpdate.Enabled = True
    End Sub

    Private Sub DGVBook_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVBook.SelectionChanged
        ' CurrentRow can be Nothing while the data source is being replaced, so irow then keeps
        ' its last value.
        If DGVBook.CurrentRow IsNot Nothing Then irow = DGVBook.CurrentRow.Index
    End Sub

    Private Sub fillGrid()
        Try
            Dim dt As New DataTable
            ' Same order as in btndel_Click: payment-voucher books, then receipt-voucher books,
            ' then general books; each loader is passed 0.
            If VoucherPayment = True Then
                dt = objMain.GetVoucherPaymentBook(0)

            ElseIf ReceiptPayment Then
                dt = objMain.GetVoucherReceiptBook(0)
            Else
                dt = objMain.GetBook(0)
            End If

            DGVBook.DataSource = dt
            ' Removes the selection left by binding so no row appears chosen until the user or
            ' frmBook_Load picks one.
            DGVBook.ClearSelection()
            FitRowHeights(DGVBook)
            DGVBook.Refresh()
        Catch ex As Exception
            ' Errors are rethrown rather than logged, so the calling handler's Catch writes them
            ' to the log.
            Throw ex
        End Try
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        Try
            Using obj As New frmaddBook
                obj.bnew = False
                obj.VoucherPayment = VoucherPayment
                obj.ReceiptPayment = ReceiptPayment

                ' Column 0 holds the id and column 1 the book name.
                obj.id = DGVBook.Rows(irow).Cells(0).Value
                obj.bookname = DGVBook.Rows(irow).Cells(1).Value

                If obj.startForm() Then
                    fillGrid()
                End If
            End Using

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)

        End Try
    End Sub

    Private Sub btndel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndel.Click
        Try
            ' Blocks deletion when the grid has a single row or the current row has id 1.
            If DGVBook.Rows.Count = 1 OrElse DGVBook.Rows(irow).Cells(0).Value = 1 Then
                MessageBox.Show("لا يمكن حذف الدفتر الاساسية")
                Exit Sub
            End If
            ' A book with any linked payment vouchers, receipt vouchers or cheques, depending on
            ' the mode, cannot be deleted.
            If VoucherPayment = True Then
                If objMain.GetPaymentVouchers(DGVBook.Rows(irow).Cells(0).Value).Rows.Count > 0 Then
                    MessageBox.Show("لا يمكن حذف مدخل مدخل عليه سندات الدفع")
                    Exit Sub
                End If
            ElseIf ReceiptPayment Then
                If objMain.GetReceiptVouchers(DGVBook.Rows(irow).Cells(0).Value).Rows.Count > 0 Then
                    MessageBox.Show("لا يمكن حذف دفتر مدخل عليه سندات القبض")
                    Exit Sub
                End If
            Else
                If objMain.GetCheques(DGVBook.Rows(irow).Cells(0).Value).Rows.Count > 0 Then
                    MessageBox.Show("لا يمكن حذف دفتر مدخل عليه شيكات")
                    Exit Sub
                End If
            End If

            If MessageBox.Show("حذف الدفتر ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                ' The second prompt asks whether to undo, so the delete runs only after Yes then
                ' No.
                If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.No Then

                    If VoucherPayment = True Then
                        objMain.DelVoucherPaymentBook(DGVBook.Rows(irow).Cells(0).Value)
                    ElseIf ReceiptPayment Then
                        objMain.DelVoucherReceiptBook(DGVBook.Rows(irow).Cells(0).Value)
                    Else
                        objMain.DelBook(DGVBook.Rows(irow).Cells(0).Value)
                    End If
                    fillGrid()
                    ' Reset after reloading, since the old index may point past the end of the
                    ' smaller grid.
                    irow = -1
                End If
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)

        End Try
    End Sub
End Class
