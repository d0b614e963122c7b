''' <summary>
''' Lets the user pick one received cheque of a notebook from a filtered list and returns its id.
''' StartForm stores the notebook, seeds the filter text and shows the form modally. Load, and each
''' KeyUp with at least two characters, call FillListView, which rebuilds the list from
''' objMain.GetReceivableChequesSearch and keeps each row's id in its Tag. Only OK or a double-click
''' set bSelectRecord before closing; any other close makes FormClosed clear the selection, so
''' StartForm finds no selected item and returns 0. Arrow and page keys in the search box hand focus
''' to the list and reselect the row remembered in index.
''' </summary>
Public Class frmReceivableChequeSearch
    Private sInactiveTaxpayerStatus As String = String.Empty
    Private bSelectRecord As Boolean
    Private bSearch As Boolean = False
    Private sSearchValue As String = String.Empty
    Private _iNotebook As Integer
    Private bWrite As Boolean = False
    Private index As Integer = 0


    ''' <summary>
    ''' Returns the chosen row's id, read from its Tag as a Double, or 0 when no single row is
    ''' selected once the dialog closes; the DialogResult is not consulted, so the outcome rests
    ''' only on the selection that FormClosed leaves.
    ''' </summary>
    Public Function StartForm(ByVal iNotebook As Integer, Optional ByVal sPayTo As String = "") As Double
        Try
            _iNotebook = iNotebook
            Me.txtSearch.Text = sPayTo
            Dim result As DialogResult = Me.ShowDialog()
            If lvTaxpayers.SelectedItems.Count = 1 Then
                Return CDbl(lvTaxpayers.SelectedItems(0).Tag)
            End If
            Return 0

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub frmTaxpayersSearch_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' FillListView always leaves a first row selected, so closing through btnClose or the
        ' window's close button would otherwise return that row; clearing it here makes StartForm
        ' return 0 unless a row was confirmed.
        If Not bSelectRecord Then
            lvTaxpayers.SelectedItems.Clear()
        End If
    End Sub
    Public Sub New()
        ' The culture is set on the current thread before InitializeComponent, so anything
        ' culture-dependent that the designer code loads follows the shared language setting.
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        ' This call is required by the designer.
        InitializeComponent()

    End Sub

    Private Sub frmTaxpayersSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            If bSearch Then
                txtSearch.Text = sSearchValue
            End If

            ' For the Arabic culture the six columns are shown in reverse order so the list reads
            ' right to left. Only DisplayIndex changes, so the sub-item positions filled by
            ' FillListView stay valid in both branches.
            If language = "ar-JO" Then
                lvTaxpayers.Columns(5).DisplayIndex = 0
                lvTaxpayers.Columns(4).DisplayIndex = 1
                lvTaxpayers.Columns(3).DisplayIndex = 2
                lvTaxpayers.Columns(2).DisplayIndex = 3
                lvTaxpayers.Columns(1).DisplayIndex = 4
                lvTaxpayers.Columns(0).DisplayIndex = 5
            Else
                lvTaxpayers.Columns(0).DisplayIndex = 0
                lvTaxpayers.Columns(1).DisplayIndex = 1
                lvTaxpayers.Columns(2).DisplayIndex = 2
                lvTaxpayers.Columns(3).DisplayIndex = 3
                lvTaxpayers.Columns(4).DisplayIndex = 4
                lvTaxpayers.Columns(5).DisplayIndex = 5

            End If
            ' Runs after StartForm has set the text, so the first list is already filtered by the
            ' seeded value.
            FillListView()
        Catch ex As Exception
            WriteToLog(System.DateTime.Now.ToString() + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine + _
                       "------------------------------" + vbNewLine + vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the list for _iNotebook and the trimmed search text. Each item holds, in column
    ''' order, the id, bank, cheque number, client, cheque date and amount. DBNull text columns
    ''' become empty strings, and the raw id goes into Tag for StartForm. Selecting the first row
    ''' raises SelectedIndexChanged, which enables OK at once.
    ''' </summary>
    Private Sub FillListView()
        Try
            Dim dt As System.Data.DataTable = New DataTable
            dt = objMain.GetReceivableChequesSearch(_iNotebook, txtSearch.Text.Trim)
            lvTaxpayers.Items.Clear()
            For irow As Integer = 0 To dt.Rows.Count - 1
                Dim item As ListViewItem = New ListViewItem()
                item.Text = dt.Rows(irow)("id").ToString()
                item.Tag = dt.Rows(irow)("id")
                If Not IsDBNull(dt.Rows(irow)("BankName")) Then
                    item.SubItems.Add(dt.Rows(irow)("BankName"))
                Else
                    item.SubItems.Add("")
                End If
                If Not IsDBNull(dt.Rows(irow)("ChequeNo")) Then
                    item.SubItems.Add(dt.Rows(irow)("ChequeNo"))
                Else
                    item.SubItems.Add("")
                End If
                If Not IsDBNull(dt.Rows(irow)("ClientName")) Then
                    item.SubItems.Add(dt.Rows(irow)("ClientName"))
                Else
                    item.SubItems.Add("")
                End If
                ' CheqDate is stored as an integer and turned into display text by
                ' ConvertIntToDate.
                item.SubItems.Add(objMain.ConvertIntToDate(CInt(dt.Rows(irow)("CheqDate"))))
                If Not IsDBNull(dt.Rows(irow)("Amount")) Then
                    item.SubItems.Add(dt.Rows(irow)("Amount"))
                Else
                    item.SubItems.Add("")
                End If
                lvTaxpayers.Items.Add(item)
            Next
            If lvTaxpayers.Items.Count > 0 Then
                lvTaxpayers.Items(0).Selected = True
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub txtSearch_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        ' Fewer than two characters leave the list as it is, so clearing the box does not reload;
        ' each key release with two or more characters reruns the query.
        If txtSearch.Text.Length < 2 Then
            Exit Sub
        End If
        FillListView()
    End Sub

    Private Sub lvTaxpayers_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvTaxpayers.DoubleClick

        ' A double-click confirms only when exactly one row is selected.
        If lvTaxpayers.SelectedItems.Count = 1 Then
            bSelectRecord = True
            Me.Close()
        End If
    End Sub
    Private Sub lvTaxpayers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvTaxpayers.SelectedIndexChanged
        ' OK is usable only with exactly one row selected.
        If lvTaxpayers.SelectedItems.Count = 1 Then
            Me.btnOK.Enabled = True
        Else
            Me.btnOK.Enabled = False
        End If
        ' index remembers the last single selection so the search box's key handler can return to
        ' it.
        If Me.lvTaxpayers.SelectedIndices.Count = 1 Then
            index = lvTaxpayers.SelectedIndices(0)
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        bSelectRecord = True
        Me.Close()
    End Sub

    Private Sub frmTaxpayersSearch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub
    Private Sub txtSearch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            ' Up, Down, PageUp and PageDown move focus to the list and reselect the remembered
            ' row, or the first row when index exceeds the item count, so browsing continues from
            ' where it was.
            Case Keys.Up, Keys.Down, Keys.PageUp, Keys.PageDown
                Me.lvTaxpayers.Focus()
                If Me.lvTaxpayers.Items.Count > 0 Then
                    If lvTaxpayers.Items.Count < index Then
                        Me.lvTaxpayers.Items(0).Selected = True
                    Else
                        Me.lvTaxpayers.Items(index).Selected = True
                    End If
                End If
                bWrite = True
                Exit Sub
            Case Else
        End Select
    End Sub
End Class
