' Shows a modal picker that lists payable cheques for one notebook, filtered by the search text,
' and returns the id of the chosen row. StartForm stores the notebook and shows the dialog; once
' the dialog closes, it reads the Tag of the single selected item. The FormClosed handler clears
' the selection unless OK or a double-click set bSelectRecord, so closing any other way yields 0.
' Keystrokes rerun FillListView through objMain.GetPayableChequesSearch, and the key handlers
' route typing into the search box while arrow and page keys move focus to the list at the
' remembered index.
Imports System.Globalization
Imports System.Threading

Public Class frmPayableChequeSearch

    Dim sInactiveTaxpayerStatus As String = String.Empty
    Dim bSelectRecord As Boolean
    Dim bSearch As Boolean = False
    Dim sSearchValue As String = String.Empty
    Dim _iNotebook As Integer
    Dim bWrite As Boolean = False
    Dim index As Integer = 0

    ''' <summary>
    ''' Blocks until the dialog closes, then returns the selected row's id taken from its Tag, or 0
    ''' when no single row is selected.
    ''' </summary>
    Function StartForm(ByVal iNotebook As Integer) As Double
        Try
            _iNotebook = iNotebook
            ShowDialog()
            If lvTaxpayers.SelectedItems.Count = 1 Then
                Return lvTaxpayers.SelectedItems(0).Tag
            Else
                Return 0
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Clearing the selection here makes StartForm return 0 after Close or the window's close box,
    ''' because only OK and double-click set bSelectRecord.
    ''' </summary>
    Private Sub frmTaxpayersSearch_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If Not bSelectRecord Then
            lvTaxpayers.SelectedItems.Clear()
        End If

    End Sub

    Public Sub New()
        ' The culture is set before InitializeComponent so that anything culture-dependent it
        ' loads follows language.
        Thread.CurrentThread.CurrentCulture = New CultureInfo(language)
        Thread.CurrentThread.CurrentUICulture = New CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub frmTaxpayersSearch_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If bSearch = True Then
                txtSearch.Text = sSearchValue
            End If

            ' For ar-JO the six columns are displayed in reverse order, otherwise in their defined
            ' order; both branches expect exactly six columns.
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
            WriteToLog(DateTime.Now.ToString + vbCrLf + vbCrLf + ex.Message + ex.StackTrace + vbCrLf + "------------------------------" + vbCrLf + vbCrLf)
        End Try
    End Sub

    Private Sub FillListView()
        Try
            Dim dt As New DataTable

            ' The search text is trimmed, so leading or trailing spaces do not change the query.
            dt = objMain.GetPayableChequesSearch(_iNotebook, txtSearch.Text.Trim)


            lvTaxpayers.Items.Clear()

            For x = 0 To dt.Rows.Count - 1

                Dim lvi As New ListViewItem
                lvi.Text = dt.Rows(x).Item("id")
                ' Tag keeps the raw id value, which StartForm later returns.
                lvi.Tag = dt.Rows(x).Item("id")

                If Not IsDBNull(dt.Rows(x).Item("BankName")) Then
                    lvi.SubItems.Add(dt.Rows(x).Item("BankName"))
                Else
                    lvi.SubItems.Add("")
                End If

                If Not IsDBNull(dt.Rows(x).Item("ChqNo")) Then
                    lvi.SubItems.Add(dt.Rows(x).Item("ChqNo"))
                Else
                    lvi.SubItems.Add("")
                End If

                If Not IsDBNull(dt.Rows(x).Item("ClientName")) Then
                    lvi.SubItems.Add(dt.Rows(x).Item("ClientName"))
                Else
                    lvi.SubItems.Add("")
                End If

                lvi.SubItems.Add(objMain.ConvertIntToDate(dt.Rows(x).Item("ChqDate")))

                If Not IsDBNull(dt.Rows(x).Item("Amount")) Then
                    lvi.SubItems.Add(dt.Rows(x).Item("Amount"))
                Else
                    lvi.SubItems.Add("")
                End If

                lvTaxpayers.Items.Add(lvi)
            Next

            ' Selecting the first row raises SelectedIndexChanged, which enables OK.
            If lvTaxpayers.Items.Count > 0 Then
                lvTaxpayers.Items(0).Selected = True
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Every key release in the box runs a fresh query, so each typed character costs one call to
    ''' objMain.
    ''' </summary>
    Private Sub txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        FillListView()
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
        ' index remembers the last single selection so that txtSearch_KeyDown can reselect that
        ' row when focus returns to the list.
        If lvTaxpayers.SelectedIndices.Count = 1 Then
            index = lvTaxpayers.SelectedIndices(0)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        bSelectRecord = True
        Me.Close()
    End Sub

    Private Sub frmTaxpayersSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            ' Backspace removes the last character itself and marks the key handled, so the box
            ' does not delete a second one; "abc" becomes "ab", and an empty box stays empty.
            Case ChrW(Keys.Back)
                txtSearch.Focus()
                e.Handled = True
                If txtSearch.Text <> "" Then
                    txtSearch.Text = txtSearch.Text.Substring(0, txtSearch.Text.Length - 1)
                End If
            Case Else
                ' The key is added here only when focus was elsewhere; otherwise the text box
                ' receives it itself.
                If Not txtSearch.Focused Then
                    txtSearch.Text = txtSearch.Text + e.KeyChar
                End If
                txtSearch.Focus()

                ' Moving the caret to the end makes further typing append.
                txtSearch.Select(txtSearch.Text.Length, 1)
                bWrite = False
                ' Typing resets index to 0 because the refilled list no longer matches the old
                ' position.
                index = 0
        End Select
        ' When typing goes to the search box, txtSearch_KeyUp also calls FillListView, so one
        ' keystroke can run the query twice.
        FillListView()

        If lvTaxpayers.Items.Count > 0 Then
            lvTaxpayers.Items(0).Selected = True
        End If
    End Sub


    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            Case Keys.Down, Keys.Up, Keys.PageDown, Keys.PageUp
                lvTaxpayers.Focus()
                If lvTaxpayers.Items.Count > 0 Then
                    ' An index greater than the item count falls back to the first row; for
                    ' example, index 7 with 5 items selects row 0.
                    If lvTaxpayers.Items.Count < index Then
                        lvTaxpayers.Items(0).Selected = True
                    Else
                        lvTaxpayers.Items(index).Selected = True
                    End If
                End If

                bWrite = True
        End Select
    End Sub

End Class
