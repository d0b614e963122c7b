Public Class frmReceiptVouchersSearch


    Dim sInactiveTaxpayerStatus As String = String.Empty
    Dim bSelectRecord As Boolean
    Dim bSearch As Boolean = False
    Dim sSearchValue As String = String.Empty
    Dim _iNotebook As Integer
    Public FormOld As Boolean = False
    Private bWrite As Boolean = False
    Dim index As Integer = 0


    'Parent form Reports and Invoices 
    'TYPE: PaymentReceiptVoucher, Receivable Vouchers  
    Public Function StartForm(ByVal iNotebook As Integer) As Double
        Try
            _iNotebook = iNotebook

            ' ShowDialog blocks until the form closes; the selection read below is whatever
            ' FormClosed left.
            Me.ShowDialog()

            If Me.lvTaxpayers.SelectedItems.Count = 1 Then
                ' Tag holds the row's id column, converted to the Double return type.
                Return Me.lvTaxpayers.SelectedItems(0).Tag

            End If
            Return 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Unless OK or a double-click set bSelectRecord, the selection is cleared here, so StartForm
    ''' sees no selected item and returns 0 after Cancel, Escape or the close box.
    ''' </summary>
    Private Sub frmTaxpayersSearch_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If bSelectRecord = False Then
            lvTaxpayers.SelectedItems.Clear()
        End If
    End Sub

    Public Sub New()

        ' The culture is set before InitializeComponent so that ApplyResources loads the resources
        ' for Tortetix.language.
        Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(Tortetix.language)
        Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(Tortetix.language)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub frmTaxpayersSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If bSearch Then
                txtSearch.Text = sSearchValue
            End If


            ' Only DisplayIndex changes, reversing the on-screen order for ar-JO. Column indexes
            ' stay the same, so FillListView fills the cells in the same order for both languages.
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


            FillListView()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString() + Chr(13) + Chr(10) + Chr(13) + Chr(10) & ex.Message & ex.StackTrace & Chr(13) + Chr(10) & "------------------------------" & Chr(13) + Chr(10) + Chr(13) + Chr(10))

        End Try

    End Sub

    Private Sub FillListView()
        Try

            Dim dtTaxpayers As New DataTable
            If FormOld = False Then

                dtTaxpayers = objMain.GetVoucherReceiptSearch(_iNotebook, txtSearch.Text.Trim)

                Me.lvTaxpayers.Items.Clear()
                ' Cells are added in column order: id as the item text, then VoucherNo,
                ' VoucherDate, the name, Amount and Desc. DBNull becomes an empty string so every
                ' row keeps all six cells aligned with the headers.
                For i As Integer = 0 To dtTaxpayers.Rows.Count - 1
                    Dim lvItem As New ListViewItem
                    lvItem.Text = dtTaxpayers.Rows(i).Item("id")
                    lvItem.Tag = dtTaxpayers.Rows(i).Item("id")
                    If Not IsDBNull(dtTaxpayers.Rows(i).Item("VoucherNo")) Then
                        lvItem.SubItems.Add(dtTaxpayers.Rows(i).Item("VoucherNo"))

                    Else
                        lvItem.SubItems.Add("")
                    End If
                    If Not IsDBNull(dtTaxpayers.Rows(i).Item("VoucherDate")) Then
                        lvItem.SubItems.Add(objMain.ConvertIntToDate(dtTaxpayers.Rows(i).Item("VoucherDate")))
                    Else
                        lvItem.SubItems.Add("")
                    End If
                    If Not IsDBNull(dtTaxpayers.Rows(i).Item("ReceiptName")) Then
                        lvItem.SubItems.Add(dtTaxpayers.Rows(i).Item("ReceiptName"))
                    Else
                        lvItem.SubItems.Add("")
                    End If

                    If Not IsDBNull(dtTaxpayers.Rows(i).Item("Amount")) Then
                        lvItem.SubItems.Add(dtTaxpayers.Rows(i).Item("Amount"))

                    Else
                        lvItem.SubItems.Add("")
                    End If
                    If Not IsDBNull(dtTaxpayers.Rows(i).Item("Desc")) Then
                        lvItem.SubItems.Add(dtTaxpayers.Rows(i).Item("Desc"))
                    Else
                        lvItem.SubItems.Add("")
                    End If

                    lvTaxpayers.Items.Add(lvItem)
                Next

            Else
                ' FormOld switches to receivable vouchers, whose name column is ClientName instead
                ' of ReceiptName.
                dtTaxpayers = objMain.GetReceivableVouchersSearch(_iNotebook, txtSearch.Text.Trim)

                Me.lvTaxpayers.Items.Clear()
                For i As Integer = 0 To dtTaxpayers.Rows.Count - 1
                    Dim lvItem As New ListViewItem
                    lvItem.Text = dtTaxpayers.Rows(i).Item("id")
                    lvItem.Tag = dtTaxpayers.Rows(i).Item("id")
                    If Not IsDBNull(dtTaxpayers.Rows(i).Item("VoucherNo")) Then
                        lvItem.SubItems.Add(dtTaxpayers.Rows(i).Item("VoucherNo"))
                    Else
                        lvItem.SubItems.Add("")
                    End If
                    If Not IsDBNull(dtTaxpayers.Rows(i).Item("VoucherDate")) Then
                        lvItem.SubItems.Add(objMain.ConvertIntToDate(dtTaxpayers.Rows(i).Item("VoucherDate")))
                    Else
                        lvItem.SubItems.Add("")
                    End If
                    If Not IsDBNull(dtTaxpayers.Rows(i).Item("ClientName")) Then
                        lvItem.SubItems.Add(dtTaxpayers.Rows(i).Item("ClientName"))
                    Else
                        lvItem.SubItems.Add("")
                    End If

                    If Not IsDBNull(dtTaxpayers.Rows(i).Item("Amount")) Then
                        lvItem.SubItems.Add(dtTaxpayers.Rows(i).Item("Amount"))

                    Else
                        lvItem.SubItems.Add("")
                    End If
                    If Not IsDBNull(dtTaxpayers.Rows(i).Item("Desc")) Then
                        lvItem.SubItems.Add(dtTaxpayers.Rows(i).Item("Desc"))
                    Else
                        lvItem.SubItems.Add("")
                    End If

                    lvTaxpayers.Items.Add(lvItem)
                Next

            End If

            ' Selecting the first row enables OK through SelectedIndexChanged, so Enter (the
            ' AcceptButton) picks it.
            If lvTaxpayers.Items.Count > 0 Then
                lvTaxpayers.Items.Item(0).Selected = True
            End If
        Catch ex As Exception

            ' From Load this is caught and logged. From the key handlers it propagates to the
            ' caller.
            Throw

        End Try
    End Sub

    ''' <summary>
    ''' The list is queried again on every key release, so it follows the text after each keystroke.
    ''' </summary>
    Private Sub txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        Call FillListView()
    End Sub

    Private Sub lvTaxpayers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTaxpayers.DoubleClick
        If lvTaxpayers.SelectedItems.Count = 1 Then
            bSelectRecord = True
            Me.Close()
        End If
    End Sub

    Private Sub lvTaxpayers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTaxpayers.SelectedIndexChanged
        If lvTaxpayers.SelectedItems.Count = 1 Then
            btnOK.Enabled = True

        Else
            btnOK.Enabled = False
        End If

        If lvTaxpayers.SelectedIndices.Count = 1 Then
            ' The position is remembered so that an arrow key in txtSearch can return to this row.
            index = lvTaxpayers.SelectedIndices.Item(0)
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        bSelectRecord = True
        Me.Close()
    End Sub

  
    ''' <summary>
    ''' KeyPreview lets the form see keys typed while the list has focus. Backspace is marked
    ''' handled and trimmed by hand, so the text box does not delete a second character.
    ''' </summary>
    Private Sub frmTaxpayersSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Back)
                txtSearch.Focus()
                e.Handled = True

                If txtSearch.Text <> "" Then
                    txtSearch.Text = txtSearch.Text.Substring(0, txtSearch.Text.Length - 1)
                End If

            Case Else
                ' Only when focus was elsewhere did the typed character miss txtSearch, so it is
                ' appended here.
                If Not txtSearch.Focused Then
                    txtSearch.Text = txtSearch.Text & e.KeyChar
                End If
                txtSearch.Focus()
                txtSearch.Select(txtSearch.Text.Length, 1)
                bWrite = False
                index = 0

        End Select
        Call FillListView()
        If lvTaxpayers.Items.Count > 0 Then
            lvTaxpayers.Items.Item(0).Selected = True
        End If
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Down, Keys.Up, Keys.PageUp, Keys.PageDown
                lvTaxpayers.Focus()
                If lvTaxpayers.Items.Count > 0 Then
                    ' Falls back to the first row when the list holds fewer items than the
                    ' remembered index.
                    If lvTaxpayers.Items.Count < index Then
                        lvTaxpayers.Items.Item(0).Selected = True
                    Else
                        lvTaxpayers.Items.Item(index).Selected = True
                    End If

                End If
                bWrite = True
        End Select
    End Sub
End Class
