' Lists cheques in a grid, lets the user tick rows through a checkbox column, and sends the ticked
' ones to objMain.UpdateChequesPaymentStatus when OK is pressed. FillDG queries and binds the data
' and is rerun whenever the RBAll filter or the search text changes. arrlist keeps the ids of rows
' ticked by clicking, so FillDG can tick them again after a refill, and lblCount shows the running
' count. bLoad holds off row-height fitting until the first fill is done, and bClose stops it
' while the form is closing.
Imports System.Threading
Imports System.Data.OleDb
Imports System.IO.StringReader

Public Class frmPaymentCheque
    Protected bIsForLoad As Boolean = True
    Public dt As New DataTable
    ''' <summary>
    ''' Ids of the rows the user ticked by clicking. The list outlives each refill of the grid and
    ''' is emptied on load, by Button2 and after OK.
    ''' </summary>
    Protected arrlist As New ArrayList
    ''' <summary>
    ''' Stays True until the first FillDG in Load is done, so ReadFontColorOptions skips row fitting
    ''' during that first bind.
    ''' </summary>
    Private bLoad As Boolean = True
    ''' <summary>
    ''' Set before the tab is removed, so DataBindingComplete events raised while closing skip row
    ''' fitting.
    ''' </summary>
    Private bClose As Boolean = False
    Sub New()
        ' Both cultures are set before InitializeComponent, so the designer code reads its
        ' resources under that culture.
        Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub
    Private Sub frmPaymentCheque_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            arrlist.Clear()

            ' True skips the re-tick loop, because arrlist was just emptied.
            FillDG(True)
            bLoad = False
            ' Mono raises no later DataBindingComplete, so the first rows are sized here.
            ReadFontColorOptions()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    ''' <summary>
    ''' Binds fresh query results and selects the first row. Unless b is True, it then ticks every
    ''' row whose id is in arrlist, stopping at the first matching row for each id. Errors go back
    ''' to the caller.
    ''' </summary>
    Protected Overridable Sub FillDG(Optional ByVal b As Boolean = False)
        Try
            dt = objMain.GetChequesPaymentCheque(RBAll.Checked, txtSearchValue.Text.Trim)
            ' The grid shows only the columns defined on it, not one per DataTable column.
            DGVPayCheq.AutoGenerateColumns = False
            bIsForLoad = False
            DGVPayCheq.DataSource = dt
            If DGVPayCheq.RowCount > 0 Then
                DGVPayCheq.ClearSelection()
                ' Sets the current cell to the top row so the highlight and the current cell
                ' agree.
                DGVPayCheq.CurrentCell = DGVPayCheq.Rows(0).Cells(0)
                DGVPayCheq.Rows(0).Selected = True
            End If
            If b Then Return


            For i As Integer = 0 To arrlist.Count - 1
                Dim idd = arrlist(i)
                For Each row As DataGridViewRow In DGVPayCheq.Rows
                    If row.Cells("id").Value = idd Then
                        Dim cell As DataGridViewCheckBoxCell = TryCast(row.Cells("checkBoxColumn"), DataGridViewCheckBoxCell)
                        cell.Value = True
                        Exit For
                    End If
                Next
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    Private Sub RBAll_CheckedChanged(sender As Object, e As EventArgs) Handles RBAll.CheckedChanged
        FillDG()
    End Sub

    ''' <summary>
    ''' Removes the selected tab of frmM.TabControl1, then selects the last remaining tab or hides
    ''' the control if no tabs remain.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        bClose = True
        frmM.TabControl1.TabPages.RemoveAt(frmM.TabControl1.SelectedIndex)
        frmM.TabControl1.Refresh()
        If frmM.TabControl1.TabPages.Count > 0 Then
            frmM.TabControl1.SelectedIndex = frmM.TabControl1.TabPages.Count - 1
        Else
            frmM.TabControl1.Hide()
        End If
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' Commits any pending checkbox edit before the values are overwritten.
            DGVPayCheq.EndEdit()
            For Each row As DataGridViewRow In DGVPayCheq.Rows
                Dim cell As DataGridViewCheckBoxCell = TryCast(row.Cells("checkBoxColumn"), DataGridViewCheckBoxCell)
                cell.Value = True
            Next
            ' Every row is now ticked, so the count equals the number of rows.
            lblCount.Text = DGVPayCheq.Rows.Count
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub DGVPayCheq_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DGVPayCheq.CellClick
        Try
            ' Header clicks (row -1) and clicks outside column 0 change nothing.
            If e.RowIndex >= 0 Then
                If e.ColumnIndex = 0 Then
                    Dim row As DataGridViewRow = DGVPayCheq.Rows(e.RowIndex)
                    Dim cell As DataGridViewCheckBoxCell = TryCast(row.Cells("checkBoxColumn"), DataGridViewCheckBoxCell)
                    ' An unset cell (Nothing) does not compare equal to True, so the first click
                    ' ticks it.
                    If cell.Value = True Then
                        cell.Value = False
                        ' Val of an empty label is 0. After Button2 blanks the label, one tick
                        ' shows 1.
                        lblCount.Text = Val(lblCount.Text) - 1
                        arrlist.Remove(row.Cells("id").Value)
                    Else
                        cell.Value = True
                        lblCount.Text = Val(lblCount.Text) + 1
                        arrlist.Add(row.Cells("id").Value)
                    End If
                End If
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
     End Sub

    ''' <summary>
    ''' Counts the rows whose first cell converts to True and shows that count. It adds every row's
    ''' id to arrlist, ticked or not.
    ''' </summary>
    Private Sub GetSelectedRow()
        Try
            Dim count = 0

            For Each rowView As DataGridViewRow In DGVPayCheq.Rows

                ' Convert.ToBoolean returns False for Nothing, so unset cells are not counted.
                If Convert.ToBoolean(rowView.Cells(0).Value) Then
                    count += 1
                End If
                arrlist.Add(rowView.Cells("id").Value)
            Next
            lblCount.Text = count
        Catch ex As Exception
            Throw ex
        End Try

    End Sub
    ''' <summary>
    ''' Raised after each data bind, so rows are refitted after every FillDG once loading is done.
    ''' </summary>
    Private Sub DGVClientCard_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles DGVPayCheq.DataBindingComplete
        If bClose Then Return
        ReadFontColorOptions()
    End Sub

    ''' <summary>
    ''' Fits row heights and redraws only after loading has finished.
    ''' </summary>
    Private Sub ReadFontColorOptions()
        Try
            If Not bLoad Then
                FitRowHeights(DGVPayCheq)
                DGVPayCheq.Refresh()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub


    ''' <summary>
    ''' Unticks all rows and clears both arrlist and the count label.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            DGVPayCheq.EndEdit()
            For Each row As DataGridViewRow In DGVPayCheq.Rows
                Dim cell As DataGridViewCheckBoxCell = TryCast(row.Cells("checkBoxColumn"), DataGridViewCheckBoxCell)
                cell.Value = False
            Next
            arrlist.Clear()
            lblCount.Text = ""
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Refills on every keystroke. Ticks stored in arrlist are restored for the rows that still
    ''' appear.
    ''' </summary>
    Private Sub txtSearchValue_TextChanged(sender As Object, e As EventArgs) Handles txtSearchValue.TextChanged
        FillDG()
    End Sub

    ''' <summary>
    ''' Sends each ticked row's id, converted to Integer, to UpdateChequesPaymentStatus. It then
    ''' calls frmM.fillChequeWaitNo, refills the grid and shows a message. It is Overridable, so a
    ''' derived form can replace this step.
    ''' </summary>
    Protected Overridable Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        Try
            For Each row As DataGridViewRow In DGVPayCheq.Rows
                Dim cell As DataGridViewCheckBoxCell = TryCast(row.Cells("checkBoxColumn"), DataGridViewCheckBoxCell)
                If cell.Value = True Then
                    objMain.UpdateChequesPaymentStatus(CInt(row.Cells("id").Value))
                End If
            Next
            frmM.fillChequeWaitNo()
            ' The executed cheques leave the list, so their ticks and the count go with them.
            arrlist.Clear()
            lblCount.Text = ""

            FillDG()
            ' Using disposes the dialog after ShowDialog returns.
            Using fr As New frmMessage

                fr.cBackColor = Color.Transparent
                fr.lblMessage.Text = "تم تنفيذ الشيكات بنجاح "
                fr.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub


End Class
