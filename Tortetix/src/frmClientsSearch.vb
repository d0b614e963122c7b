' A modal search dialog that lists clients from objMain.GetClientSearch, filtered by the search
' text, and hands the chosen client's id back to the caller. StartForm shows the dialog and reads
' the selection after it closes. The selection survives only when OK or a double-click sets
' bSelectRecord; otherwise FormClosed clears it. Keys typed anywhere on the form are routed into
' txtSearch and refill the list. Navigation keys move focus into the list and restore the row
' remembered in index.
Imports GemBox.Spreadsheet
Imports System.Globalization
Imports Ionic.Zip
Public Class frmClientsSearch
    Dim sInactiveTaxpayerStatus As String = String.Empty
    Dim bSelectRecord As Boolean
    Dim bSearch As Boolean = False
    Dim sSearchValue As String = String.Empty
    Dim bWrite As Boolean = False
    Dim index As Integer = 0
    ''' <summary>
    ''' Blocks until the dialog closes, then returns the selected item's Tag (the row's id) as a
    ''' Double and writes its name into str. With no single selection it returns 0 and leaves str
    ''' untouched.
    ''' </summary>
    Function StartForm(Optional ByRef str As String = "") As Double
        Try
            ShowDialog()
            If lvTaxpayers.SelectedItems.Count = 1 Then
                str = lvTaxpayers.SelectedItems(0).Text
                Return lvTaxpayers.SelectedItems(0).Tag
            Else
                Return 0
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' This runs before ShowDialog returns to StartForm. Clearing the selection here makes a plain
    ''' close return 0, even though FillListView always preselects the first row.
    ''' </summary>
    Private Sub frmTaxpayersSearch_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not bSelectRecord Then
            lvTaxpayers.SelectedItems.Clear()
        End If
    End Sub
    Public Sub New()

        ' The cultures are set before InitializeComponent, so the designer-built controls pick up
        ' the culture named by language.
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(language)
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmTaxpayersSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' When bSearch is set, the stored text is placed in the box so the first fill is
            ' already filtered.
            If bSearch Then txtSearch.Text = sSearchValue
            FillListView()
        Catch ex As Exception
            ' A failure during loading is written to the log instead of being shown, and the form
            ' still opens, possibly with an empty list.
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds the whole list from the current trimmed search text. Name becomes the visible text
    ''' and id goes into Tag, which StartForm returns. The first row is selected so OK is enabled
    ''' straight away.
    ''' </summary>
    Private Sub FillListView()
        Try
            Dim dt As New DataTable
            dt = objMain.GetClientSearch(txtSearch.Text.Trim)
            lvTaxpayers.Items.Clear()
            For i As Integer = 0 To dt.Rows.Count - 1
                Dim item As New ListViewItem
                item.Text = dt.Rows(i).Item("Name")
                item.Tag = dt.Rows(i).Item("id")
                lvTaxpayers.Items.Add(item)
            Next
            If lvTaxpayers.Items.Count > 0 Then
                lvTaxpayers.Items.Item(0).Selected = True
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Every key released in the box refreshes the list, including navigation keys.
    ''' </summary>
    Private Sub txtSearch_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        FillListView()
    End Sub

    Private Sub lvTaxpayers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTaxpayers.DoubleClick
        If lvTaxpayers.SelectedItems.Count = 1 Then
            bSelectRecord = True
            Close()
        End If
    End Sub

    Private Sub lvTaxpayers_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTaxpayers.SelectedIndexChanged
        If lvTaxpayers.SelectedItems.Count = 1 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
        ' Remembers the last single selected row so txtSearch_KeyDown can reselect it when focus
        ' comes back into the list.
        If lvTaxpayers.SelectedIndices.Count = 1 Then index = lvTaxpayers.SelectedIndices(0)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        bSelectRecord = True
        Close()
    End Sub

    ''' <summary>
    ''' Backspace removes the last character of the search text wherever the caret is, and does
    ''' nothing on empty text; the loop always runs exactly once.
    ''' </summary>
    Private Sub frmTaxpayersSearch_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Select Case e.KeyChar
            Case Chr(8)
                Do While True
                    txtSearch.Focus()
                    e.Handled = True
                    If txtSearch.Text <> "" Then
                        txtSearch.Text = txtSearch.Text.Substring(0, txtSearch.Text.Length - 1)
                        Exit Do
                    Else
                        Exit Do
                    End If
                Loop
            ' For other keys the caret is moved to the end, and index is reset to 0, so the next
            ' move into the list starts at the top.
            Case Else
                ' The key is added here only when focus was elsewhere, since the text box would not
                ' receive this key itself.
                If Not txtSearch.Focused Then txtSearch.Text &= e.KeyChar
                txtSearch.Focus()
                txtSearch.Select(txtSearch.Text.Length, 1)
                bWrite = False
                index = 0
        End Select
        ' Both branches refill the list and reselect the first row.
        FillListView()
        If lvTaxpayers.Items.Count > 0 Then
            lvTaxpayers.Items.Item(0).Selected = True
        End If
    End Sub


    Private Sub txtSearch_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            ' These codes are PageUp, PageDown, Up and Down. If the remembered index is past the
            ' end it falls back to row 0; for example, index 5 with 3 rows selects row 0.
            Case 33, 34, 38, 40
                lvTaxpayers.Focus()
                If (lvTaxpayers.Items.Count > 0) Then
                    If lvTaxpayers.Items.Count <= index Then
                        lvTaxpayers.Items.Item(0).Selected = True
                    Else
                        lvTaxpayers.Items.Item(index).Selected = True
                    End If
                End If
                bWrite = True
        End Select
    End Sub


    ''' <summary>
    ''' Draws the header text itself: column 0 is centred, column 1 right-aligned, column 2
    ''' left-aligned, and other columns keep their own alignment. For a 100-pixel-wide header with
    ''' text 40 pixels wide, centring gives x = 30. The text is always drawn 5 pixels from the top.
    ''' Any error is swallowed, so the header shows at most its background.
    ''' </summary>
    Private Sub lvTaxpayers_DrawColumnHeader(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles lvTaxpayers.DrawColumnHeader
        Dim x As Single
        Try


            Dim hdr As ColumnHeader = lvTaxpayers.Columns.Item(e.ColumnIndex)

            Dim align As HorizontalAlignment = hdr.TextAlign

            Dim newAlign As HorizontalAlignment = align

            If e.ColumnIndex = 0 Then newAlign = HorizontalAlignment.Center
            If e.ColumnIndex = 1 Then newAlign = HorizontalAlignment.Right
            If e.ColumnIndex = 2 Then newAlign = HorizontalAlignment.Left
            Dim size As SizeF = e.Graphics.MeasureString(hdr.Text, e.Font)

            Select Case newAlign

                Case HorizontalAlignment.Center

                    x = ((e.Bounds.Width - size.Width) / 2)

                Case HorizontalAlignment.Right

                    x = e.Bounds.Width - size.Width

                Case Else

                    x = 0

            End Select

            e.DrawBackground()

            Using textBrush As New SolidBrush(e.ForeColor)

                e.Graphics.DrawString(hdr.Text, e.Font, textBrush, e.Bounds.X + x, 5, StringFormat.GenericDefault)
            End Using

        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Only headers are custom-drawn; rows fall back to the default drawing.
    ''' </summary>
    Private Sub lvTaxpayers_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewItemEventArgs) Handles lvTaxpayers.DrawItem
        e.DrawDefault = True
    End Sub

    ''' <summary>
    ''' Sub-items also use the default drawing.
    ''' </summary>
    Private Sub lvTaxpayers_DrawSubItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewSubItemEventArgs) Handles lvTaxpayers.DrawSubItem
        e.DrawDefault = True
    End Sub


    ''' <summary>
    ''' Acts only on non-blank text. After a Yes answer, it inserts the trimmed text as a new
    ''' client, shows a success message and then refills the list, so the new name appears if it
    ''' matches the search.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Try


            If txtSearch.Text.Trim <> "" Then
                If (MessageBox.Show("هل ترغب باضافة الاسم ضمن سجل اسماء العملاء", Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes) Then
                    objMain.insertClient(txtSearch.Text.Trim)
                    Using frm As New frmMessage
                        frm.cBackColor = Color.Transparent
                        frm.lblMessage.Text = "تمت العملية بنجاح "
                        frm.ShowDialog()
                    End Using
                    FillListView()
                End If
            End If
        Catch ex As Exception
            ' A failed insert is logged, and the list is left as it was.
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
End Class
