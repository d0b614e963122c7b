''' <summary>
''' A modal picker that lists pay vouchers for one notebook, filtered by the search text, and
''' returns the id of the voucher chosen. StartForm stores the notebook number, shows the dialog,
''' and after it closes reads the single selected item's Tag. Closing through OK or a double-click
''' sets bSelectRecord; any other close clears the selection, so StartForm then returns 0.
''' FillListView re-queries objMain on load and after keystrokes, rebuilding the rows and selecting
''' the first one. The form's KeyPress handler feeds typed keys into the search box when it lacks
''' focus, and arrow or page keys in the box move focus to the list.
''' </summary>
Public Class frmPayVouchersSearch
    Dim sInactiveTaxpayerStatus As String = String.Empty
    Dim bSelectRecord As Boolean
    Dim bSearch As Boolean = False
    Dim sSearchValue As String = String.Empty
    Dim _iNotebook As Integer

#Region "-- Properties --"

    ''' <summary>
    ''' The id in the item's Tag is converted to Double on return, so selecting the row whose id is
    ''' 42 yields 42.0, while no selection yields 0.
    ''' </summary>
    Public Function StartForm(iNotebook As Integer) As Double
        Try
            _iNotebook = iNotebook
            Me.ShowDialog()

            ' The selection is still readable here because the FormClosed handler clears it only
            ' when no record was confirmed.
            If Me.lvTaxpayers.SelectedItems.Count = 1 Then
                Return Me.lvTaxpayers.SelectedItems.Item(0).Tag
            Else
                Return 0
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Private Sub frmTaxpayersSearch_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing the selection on cancel is what makes StartForm return 0 for a window closed by
        ' Close or the title bar.
        If Me.bSelectRecord = False Then
            Me.lvTaxpayers.SelectedItems.Clear()
        End If
    End Sub

#End Region


#Region " constructor "
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region


    Private Sub frmTaxpayersSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' When bSearch is set, the box is prefilled before the first query, so the initial
            ' list is already filtered.
            If Me.bSearch = True Then
                Me.txtSearch.Text = sSearchValue
            End If
            ' For ar-JO the six columns are shown in reverse order, column 5 first. Only
            ' DisplayIndex changes, so subitem positions still match the Columns indices.
            If Module1.language = "ar-JO" Then
                Me.lvTaxpayers.Columns(5).DisplayIndex = 0
                Me.lvTaxpayers.Columns(4).DisplayIndex = 1
                Me.lvTaxpayers.Columns(3).DisplayIndex = 2
                Me.lvTaxpayers.Columns(2).DisplayIndex = 3
                Me.lvTaxpayers.Columns(1).DisplayIndex = 4
                Me.lvTaxpayers.Columns(0).DisplayIndex = 5
            Else
                Me.lvTaxpayers.Columns(0).DisplayIndex = 0
                Me.lvTaxpayers.Columns(1).DisplayIndex = 1
                Me.lvTaxpayers.Columns(2).DisplayIndex = 2
                Me.lvTaxpayers.Columns(3).DisplayIndex = 3
                Me.lvTaxpayers.Columns(4).DisplayIndex = 4
                Me.lvTaxpayers.Columns(5).DisplayIndex = 5
            End If

            Me.FillListView()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try

    End Sub

    Private Sub FillListView()

        Try
            Dim dt As New DataTable

            ' The query takes the notebook from StartForm and the trimmed search text, so leading
            ' or trailing spaces do not change the result.
            dt = objMain.GetVoucherPaySearch(_iNotebook, Me.txtSearch.Text.Trim())

            Me.lvTaxpayers.Items.Clear()

            For i As Integer = 0 To dt.Rows.Count - 1
                Dim lvItem As New ListViewItem

                lvItem.Text = CType(dt.Rows(i).Item("id"), String)
                ' Tag keeps the raw id value that StartForm returns, while Text only shows it.
                lvItem.Tag = dt.Rows(i).Item("id")

                ' Each null field still adds an empty subitem, keeping every later value under its
                ' own column.
                If Not IsDBNull(dt.Rows(i).Item("VoucherNo")) Then
                    lvItem.SubItems.Add(dt.Rows(i).Item("VoucherNo"))
                Else
                    lvItem.SubItems.Add("")
                End If

                If Not IsDBNull(dt.Rows(i).Item("VoucherDate")) Then
                    ' VoucherDate holds an integer that ConvertIntToDate turns into display text.
                    lvItem.SubItems.Add(objMain.ConvertIntToDate(CInt(dt.Rows(i).Item("VoucherDate"))))
                Else
                    lvItem.SubItems.Add("")
                End If

                If Not IsDBNull(dt.Rows(i).Item("PayName")) Then
                    lvItem.SubItems.Add(dt.Rows(i).Item("PayName"))
                Else
                    lvItem.SubItems.Add("")
                End If

                If Not IsDBNull(dt.Rows(i).Item("Amount")) Then
                    lvItem.SubItems.Add(dt.Rows(i).Item("Amount"))
                Else
                    lvItem.SubItems.Add("")
                End If

                If Not IsDBNull(dt.Rows(i).Item("Desc")) Then
                    lvItem.SubItems.Add(dt.Rows(i).Item("Desc"))
                Else
                    lvItem.SubItems.Add("")
                End If

                Me.lvTaxpayers.Items.Add(lvItem)
            Next

            ' Selecting the first row raises SelectedIndexChanged, which enables OK and records
            ' index.
            If Me.lvTaxpayers.Items.Count > 0 Then
                Me.lvTaxpayers.Items(0).Selected = True
            End If

        Catch ex As Exception
            Throw

        End Try
    End Sub

    Private Sub txtSearch_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        FillListView()
    End Sub

    Private Sub lvTaxpayers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTaxpayers.DoubleClick
        If Me.lvTaxpayers.SelectedItems.Count = 1 Then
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
            ' The remembered position is where txtSearch_KeyDown puts the selection when focus
            ' moves into the list.
            index = lvTaxpayers.SelectedIndices.Item(0)
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        bSelectRecord = True
        Me.Close()
    End Sub


    Dim bWrite As Boolean = False
    Dim index As Integer = 0

    Private Sub frmTaxpayersSearch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            ' Backspace removes the last character itself and marks the key handled; an empty box
            ' is left unchanged.
            Case Chr(Keys.Back)
                txtSearch.Focus()
                e.Handled = True
                If txtSearch.Text <> "" Then
                    txtSearch.Text = txtSearch.Text.Substring(0, txtSearch.Text.Length - 1)
                End If
            Case Else
                ' The key is added here only when focus was elsewhere, where the character would not
                ' reach the text box on its own.
                If Not txtSearch.Focused Then
                    txtSearch.Text = txtSearch.Text & e.KeyChar
                End If
                txtSearch.Focus()
                ' The caret is placed at the end of the text so further typing appends.
                txtSearch.Select(txtSearch.Text.Length, 1)
                bWrite = False
                index = 0
        End Select
        ' The list is rebuilt and its first row reselected after every key this handler sees.
        FillListView()
        If lvTaxpayers.Items.Count > 0 Then
            lvTaxpayers.Items(0).Selected = True
        End If

    End Sub

    Private Sub txtSearch_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Up, Keys.Down, Keys.PageDown, Keys.PageUp
                lvTaxpayers.Focus()
                If lvTaxpayers.Items.Count > 0 Then
                    ' When the stored index is greater than the item count, the first row is
                    ' selected instead; otherwise the remembered row is.
                    If lvTaxpayers.Items.Count < index Then
                        lvTaxpayers.Items(0).Selected = True
                    Else
                        lvTaxpayers.Items(index).Selected = True
                    End If
                End If
                ' Focus is now in the list, so the next typed character is appended by the form's
                ' KeyPress handler.
                bWrite = True
        End Select
    End Sub
End Class
