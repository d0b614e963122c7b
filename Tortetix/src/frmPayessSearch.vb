''' <summary>
''' A modal picker for payees. StartForm shows the dialog and, after it closes, returns the ID of
''' the chosen row and passes its Name back through the ByRef argument. The grid loads once from
''' objMain.GetPayeeSearch. Each keystroke then filters that DataTable in memory through its
''' DefaultView.RowFilter, with no new query. OK, a double-click or Escape closes the form.
''' bSelectRecord is the only state carried from the event handlers back to StartForm, so it decides
''' whether a row counts as chosen. Up and Down keys move through the grid while the search box
''' keeps focus.
''' </summary>
Public Class frmPayessSearch
    Private sInactiveTaxpayerStatus As String = String.Empty


    ''' <summary>
    ''' Reset to False at the start of StartForm. Only OK and a double-click set it True, so any
    ''' other way of closing returns 0.
    ''' </summary>
    Private bSelectRecord As Boolean
    ''' <summary>
    ''' When True, Load copies sSearchValue into the search box before the first fill.
    ''' </summary>
    Private bSearch As Boolean = False
    Private sSearchValue As String = String.Empty
    Private bWrite As Boolean = False
    Private index As Integer = 0

    ''' <summary>
    ''' Returns 0 when nothing was chosen. Otherwise it returns the row's ID parsed as an Int32 and
    ''' widened to Double.
    ''' </summary>
    Public Function StartForm(Optional ByRef str As String = "") As Double
        Try

            bSelectRecord = False
            ShowDialog()
            ' Requires exactly one selected row. A double-click or OK with no selection still
            ' returns 0.
            If bSelectRecord AndAlso DGVSales.SelectedRows.Count = 1 Then
                str = DGVSales.SelectedRows(0).Cells("Name").Value.ToString
                Return Convert.ToInt32(DGVSales.SelectedRows(0).Cells("ID").Value.ToString)
            Else
                Return 0
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Public Sub New()
        ' Both cultures are set before InitializeComponent, so the designer's resources load in
        ' the configured language.
        System.Threading.Thread.CurrentThread.CurrentCulture = _
            New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = _
            New System.Globalization.CultureInfo(language)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub frmTaxpayersSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Setting txtSearch.Text here raises TextChanged before the grid has data, which is
            ' why Search checks for a missing DataSource.
            If bSearch Then
                txtSearch.Text = sSearchValue
            End If

            FillGrid()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message() & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Holds the table from the latest FillGrid and is replaced on each reload.
    ''' </summary>
    Dim dt As New Data.DataTable
    Private Sub Search()
        Try
            ' Before the first FillGrid there is nothing to filter, so typing or seeding the text
            ' is a no-op.
            If DGVSales.DataSource Is Nothing Then Return
            ' Matches the text anywhere in Name or PayeeID. For example, typing O'Ne% gives Name
            ' LIKE '%O''Ne[%]%'.
            TryCast(DGVSales.DataSource, Data.DataTable).DefaultView.RowFilter = String.Format("Name LIKE '%{0}%' or PayeeID LIKE '%{0}%' ", EscapeFilterValue(txtSearch.Text))

            FitRowHeights(DGVSales)
            DGVSales.Refresh()
            Invalidate()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message() & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Makes user text literal inside a RowFilter LIKE pattern. Wildcards and brackets are wrapped
    ''' in brackets, and single quotes are doubled so they cannot end the string.
    ''' </summary>
    Private Function EscapeFilterValue(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Dim sb As New System.Text.StringBuilder()
        For Each c As Char In value
            If c = "*"c OrElse c = "%"c OrElse c = "["c OrElse c = "]"c Then
                sb.Append("[").Append(c).Append("]")
            ElseIf c = "'"c Then
                sb.Append("''")
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString()
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' bSelectRecord stays False, so StartForm returns 0 after this close.
        DGVSales.ClearSelection()
        Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        bSelectRecord = True
        Close()
    End Sub

    Private Sub tbnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbnAdd.Click
        Try
            ' Blank or whitespace-only text adds nothing.
            If txtSearch.Text.Trim <> "" Then

                If MessageBox.Show("هل ترغب باضافة الاسم ضمن سجل اسماء المستفيدين", Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    ' The trimmed search text becomes the new payee's name. FillGrid then reloads,
                    ' and the unchanged filter shows the new row.
                    objMain.insertPayee(txtSearch.Text.Trim, "")
                    Using ms As New frmMessage
                        ms.cBackColor = Drawing.Color.Transparent
                        ms.lblMessage.Text = "تمت العملية بنجاح "
                        ms.ShowDialog()
                    End Using
                    FillGrid()
                End If
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message() & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        Search()
    End Sub

    Private Sub FillGrid()

        Try
            ' The server query gets the trimmed text, then Search filters the result again on the
            ' client using the untrimmed text.
            dt = objMain.GetPayeeSearch(txtSearch.Text.Trim)
            DGVSales.DataSource = dt
            FitRowHeights(DGVSales)
            DGVSales.Refresh()
            Search()
            ' Returns focus to the search box so typing can continue after a reload or an add.
            txtSearch.Select()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message() & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub


    Private Sub DGVSales_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DGVSales.CellDoubleClick
        bSelectRecord = True
        Me.Close()
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.Up Or e.KeyCode = Windows.Forms.Keys.Down Then
                ' Stops the text box from acting on the arrow keys; the form's KeyDown moves the
                ' grid row instead.
                e.SuppressKeyPress = True
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message() & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub frmPayessSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Windows.Forms.Keys.Up Then
                If DGVSales.CurrentRow.Index > 0 Then
                    Dim iRow As Integer = DGVSales.CurrentRow.Index
                    ' Moving CurrentCell to column 1 also moves the selection. For example, from
                    ' row 3, Up selects row 2, which StartForm then reads.
                    DGVSales.CurrentCell = DGVSales.Rows(iRow - 1).Cells(1)
                    e.Handled = True
                End If
            ElseIf e.KeyCode = Windows.Forms.Keys.Down Then
                If DGVSales.CurrentRow.Index < DGVSales.Rows.Count - 1 Then
                    Dim iRow As Integer = DGVSales.CurrentRow.Index
                    DGVSales.CurrentCell = DGVSales.Rows(iRow + 1).Cells(1)
                    e.Handled = True
                End If
            ElseIf e.KeyCode = Windows.Forms.Keys.Escape Then
                ' Escape takes the same path as the Close button, so it returns no selection.
                btnClose_Click(Me, EventArgs.Empty)
            End If
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbNewLine & vbNewLine & ex.Message() & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
End Class
