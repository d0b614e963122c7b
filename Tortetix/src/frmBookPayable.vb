''' <summary>
''' Shows the payable or receivable books, chosen by bReceivable, in a modal grid dialog and lets
''' the user pick, add, edit or delete one. startForm opens the dialog and, after it closes, returns
''' the selected row's id only if Button2 set bOk, and -1 otherwise. Add and edit hand off to
''' frmaddBookPayable and reload the grid through fillGrid when it reports success. irow tracks the
''' current grid row, and edit and delete act on it. The row with id 1 and books that hold cheques
''' cannot be deleted, and a non-zero iLevel blocks adding.
''' </summary>
Public Class frmBookPayable
    ''' <summary>
    ''' Set only by Button2 before closing. startForm reads it after ShowDialog returns to tell a
    ''' confirmed pick from any other way of closing.
    ''' </summary>
    Dim bOk As Boolean = False
    Public bReceivable As Boolean = False
    ''' <summary>
    ''' Index of the grid row that edit and delete use. -1 means no row, as after a delete.
    ''' </summary>
    Dim irow As Integer = -1
    Function startForm() As Integer
        Try
            ' Blocks until the form closes. A modal form is hidden, not disposed, on close, so the
            ' grid and its selection can still be read afterwards.
            Me.ShowDialog()
            If bOk Then
                ' Exactly one selected row is needed. With no selected row the result is -1.
                If DGVBook.SelectedRows.Count = 1 Then
                    If DGVBook.SelectedRows(0).Cells("id").Value = 1 Then
                        Return 1
                    Else
                        Return DGVBook.SelectedRows(0).Cells("id").Value
                    End If

                Else
                    Return -1
                End If

            Else
                Return -1

            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Private Sub frmBook_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            fillGrid()
            ' fillGrid clears the selection, so the first row is selected here. With no rows this
            ' indexing throws, and the error is only logged.
            DGVBook.Rows(0).Selected = True
            irow = DGVBook.CurrentRow.Index
            ' Any non-zero iLevel removes the new-row line and disables the add button.
            If iLevel <> 0 Then
                DGVBook.AllowUserToAddRows = False
                btnadd.Enabled = False
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' The flag must be set before Close so that startForm sees the confirmation.
        bOk = True
        Me.Close()
    End Sub


    Private Sub btnclose_Click(sender As System.Object, e As System.EventArgs)

        Me.Close()
    End Sub

    Private Sub btnadd_Click(sender As System.Object, e As System.EventArgs) Handles btnadd.Click
        If iLevel <> 0 Then
            MsgBox("هذه العملية خاصة بمدير النظام")
            Exit Sub
        End If
        Try
            Using ofrm As New frmaddBookPayable()
                ofrm.bReceivable = bReceivable
                ofrm.bnew = True
                Dim ires = ofrm.startForm()
                ' ires is tested as a Boolean, so any non-zero result reloads the grid and zero
                ' leaves it unchanged.
                If ires Then
                    fillGrid()
                End If
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Sub

    Private Sub DGVBook_CellClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVBook.CellClick
        ' irow is set here, in Load and on selection change, so update and delete act on the
        ' current row.
        irow = DGVBook.CurrentRow.Index
        btnUpdate.Enabled = True
    End Sub

    Private Sub DGVBook_CellValueChanged(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVBook.CellValueChanged

    End Sub
    Private Sub fillGrid()
        Try
            Dim btable As New DataTable
            ' False reads payable books and True reads receivable ones. Both calls pass 0.
            If Not bReceivable Then
                btable = objMain.GetPayableBook(0)
            Else
                btable = objMain.GetReceivableBook(0)
            End If

            DGVBook.DataSource = btable
            ' Binding can leave a row selected. Clearing it means a selection comes only from the
            ' user or from Load.
            DGVBook.ClearSelection()
            FitRowHeights(DGVBook)
            DGVBook.Refresh()
        Catch ex As Exception
            ' Errors go back to the caller, and the caller's own handler logs them.
            Throw ex
        End Try

    End Sub


    Private Sub DGVBook_RowEnter(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVBook.RowEnter

    End Sub

    Private Sub DGVBook_CellDoubleClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVBook.CellDoubleClick

    End Sub

    Private Sub btnUpdate_Click(sender As System.Object, e As System.EventArgs) Handles btnUpdate.Click
        Try
            Using ofrm As New frmaddBookPayable()
                ofrm.bnew = False
                ofrm.bReceivable = bReceivable
                ' Column 0 holds the book id and column 1 its name. irow must point at a real row,
                ' so after a delete sets it to -1 this indexing throws and the error is logged.
                ofrm.id = DGVBook.Rows(irow).Cells(0).Value
                ofrm.bookname = DGVBook.Rows(irow).Cells(1).Value
                Dim ires = ofrm.startForm()
                If ires Then
                    fillGrid()
                End If
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub DGVBook_SelectionChanged(sender As Object, e As System.EventArgs) Handles DGVBook.SelectionChanged
        If DGVBook.CurrentRow IsNot Nothing Then
            irow = DGVBook.CurrentRow.Index
        End If
    End Sub


    Private Sub btndel_Click(sender As System.Object, e As System.EventArgs) Handles btndel.Click
        Try
            ' A grid with a single row is refused outright, whatever that row's id is.
            If DGVBook.Rows.Count = 1 Then
                MessageBox.Show("لا يمكن حذف الدفتر الاساسية")
                Exit Sub

            End If
            ' The book whose id is 1 can never be deleted.
            If DGVBook.Rows(irow).Cells(0).Value = 1 Then
                MessageBox.Show("لا يمكن حذف الدفتر الاساسية")
                Exit Sub

            End If
            ' Any cheque rows under this book (received cheques when bReceivable) block the delete.
            If If(bReceivable, objMain.GetReceivableCheques(DGVBook.Rows(irow).Cells(0).Value), objMain.GetpayableCheques(DGVBook.Rows(irow).Cells(0).Value)).Rows.Count > 0 Then
                MessageBox.Show("لا يمكن حذف دفتر مدخل عليه شيكات")
                Exit Sub
            End If
            ' Two prompts guard the delete. Only Yes to the first and then No to the second lead
            ' to the delete.
            If MessageBox.Show("حذف الدفتر ", "تنبيه", MessageBoxButtons.YesNo, _
                               MessageBoxIcon.None, MessageBoxDefaultButton.Button1, _
                               MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, _
                                 MessageBoxIcon.None, MessageBoxDefaultButton.Button1, _
                                 MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.No Then

                    If Not bReceivable Then
                        objMain.DelPayableBook(DGVBook.Rows(irow).Cells(0).Value)
                    Else
                        objMain.DelReceivableBook(DGVBook.Rows(irow).Cells(0).Value)
                    End If
                    fillGrid()
                    ' Reset because the reloaded grid no longer holds the deleted book at this
                    ' index.
                    irow = -1
                End If

            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

End Class
