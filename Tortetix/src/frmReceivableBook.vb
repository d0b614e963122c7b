' Lets the user pick a receivable voucher book from a grid in a modal dialog and, for level 0,
' add, edit or delete books. The grid is filled by fillGrid from objMain, and irow tracks the row
' that the edit and delete handlers act on. bOk is set only by Button2, and startForm reads it
' after ShowDialog returns to decide whether to hand back the selected book's id.
Imports System.Windows.Forms
Public Class frmReceivableBook
    Dim bOk As Boolean = False, irow As Integer = -1
    ''' <summary>
    ''' Blocks until the dialog closes. It returns the id of the single selected row only when the
    ''' dialog was confirmed; otherwise, or when no row or more than one row is selected, it returns
    ''' -1.
    ''' </summary>
    Public Function startForm() As Integer
        Try
            Me.ShowDialog()

            If bOk Then
                If Me.DGVBook.SelectedRows.Count = 1 Then
                    If Me.DGVBook.SelectedRows(0).Cells("id").Value = 1 Then
                        Return 1
                    Else
                        Return CInt(Me.DGVBook.SelectedRows(0).Cells("id").Value)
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
    ''' <summary>
    ''' fillGrid clears the selection, so row 0 is then selected to make the first book the default
    ''' choice. If the grid has no rows, the exception is logged and the level check below is
    ''' skipped.
    ''' </summary>
    Private Sub frmBook_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try 
            fillGrid()
            Me.DGVBook.Rows(0).Selected = True
            irow = Me.DGVBook.CurrentRow.Index

            ' Any iLevel other than 0 loses the ability to add books, both through the grid's new
            ' row and through the button.
            If iLevel <> 0 Then
                Me.DGVBook.AllowUserToAddRows = False
                Me.btnadd.Enabled = False
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        bOk = True
        Me.Close()
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btnadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnadd.Click
        ' The check is repeated here as well as in Load, so the handler refuses even if the button
        ' is somehow enabled.
        If iLevel <> 0 Then
            MsgBox("هذه العملية خاصة بمدير النظام")
            Exit Sub
        End If

        Try
            Using frm As New frmaddReceivableBook

                frm.bnew = True
                ' startForm's result is used as a Boolean, and the grid is reloaded only when the
                ' add form reports a change.
                If frm.startForm Then
                    fillGrid()
                End If
            End Using
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try
    End Sub

    Private Sub DGVBook_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVBook.CellClick
        irow = Me.DGVBook.CurrentRow.Index
        Me.btnUpdate.Enabled = True
    End Sub

    ' A row reached with the keyboard is recorded too, so update and delete act on the current row.
    Private Sub DGVBook_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DGVBook.SelectionChanged
        If Me.DGVBook.CurrentRow IsNot Nothing Then irow = Me.DGVBook.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' Rebinds the grid to a fresh table from objMain with argument 0. Every add, edit and delete
    ''' calls this to show current data.
    ''' </summary>
    Private Sub fillGrid()
        Try
            Dim dt As New DataTable

            dt = objMain.GetVoucherReceivableBook(0)
            Me.DGVBook.DataSource = dt
            ' The grid is left with no selected row after every refill.
            Me.DGVBook.ClearSelection()
            FitRowHeights(Me.DGVBook)
            Me.DGVBook.Refresh()

        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Uses irow rather than the selection. Cells are read by position, with column 0 as the book
    ''' id and column 1 as its name. If irow is -1, the error is written to the log.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpdate.Click
        Try

            Using frm As New frmaddReceivableBook

                frm.bnew = False
                frm.id = CInt(Me.DGVBook.Rows(irow).Cells(0).Value)
                frm.bookname = CStr(Me.DGVBook.Rows(irow).Cells(1).Value)

                If frm.startForm Then
                    fillGrid()
                End If
            End Using
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try
    End Sub
    ''' <summary>
    ''' Three checks run in order before the book is removed: the book must not be the last row or
    ''' id 1, it must have no cheques, and it must pass two confirmations.
    ''' </summary>
    Private Sub btndel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btndel.Click
        Try
            If Me.DGVBook.Rows.Count = 1 OrElse Me.DGVBook.Rows(irow).Cells(0).Value = 1 Then
                MessageBox.Show("لا يمكن حذف الدفتر الاساسية")
                Exit Sub
            End If
            If objMain.GetChequesReceivableVouchers(CInt(Me.DGVBook.Rows(irow).Cells(0).Value)).Rows.Count > 0 Then
                MessageBox.Show("لا يمكن حذف دفتر مدخل عليه شيكات")
                Exit Sub
            End If

            If MessageBox.Show("حذف الدفتر ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.Yes Then
                ' The delete goes ahead only when the first prompt is answered Yes and this second
                ' prompt is answered No.
                If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = Windows.Forms.DialogResult.No Then

                    objMain.DelBookReceivableVouchers(CInt(Me.DGVBook.Rows(irow).Cells(0).Value))
                    fillGrid()

                End If
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try
    End Sub
End Class
