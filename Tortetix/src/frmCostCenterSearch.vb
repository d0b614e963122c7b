''' <summary>
''' Shows a modal list of cost centers that is filtered by the search box and lets the user pick one
''' or add the typed name as a new entry. Each refresh goes through FillListView, which asks objMain
''' for rows matching the trimmed search text and rebuilds the list. The Name column is always
''' shown; the CostCenterID column is shown only when objMain.GetCostCenterID has rows. Keystrokes
''' anywhere on the form are sent to the search box, and arrow or page keys move focus into the list
''' at the last selected position. When the dialog closes, StartForm reads whatever selection the
''' close handlers left in place.
''' </summary>
Public Class frmCostCenterSearch
    Dim sInactiveTaxpayerStatus As String = String.Empty
    Dim bSelectRecord As Boolean
    Dim bSearch As Boolean = False
    Dim sSearchValue As String = String.Empty
    Dim bWrite As Boolean = False
    Dim index As Integer = 0

    ''' <summary>
    ''' Blocks until the dialog closes, then returns the selected row's id from the item Tag and
    ''' writes its Name to str. Closing without OK or a double-click clears the selection, so the
    ''' caller gets 0 and str is left unchanged.
    ''' </summary>
    Public Function StartForm(Optional ByRef str As String = "") As Double
        Try
            Me.ShowDialog()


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
    ''' Keeping the selection only after an explicit choice lets StartForm treat any other kind of
    ''' close as a cancel.
    ''' </summary>
    Private Sub frmTaxpayersSearch_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        If bSelectRecord = False Then

            lvTaxpayers.SelectedItems.Clear()
        End If
    End Sub

    Public Sub New()
        ' The culture is switched before InitializeComponent so that localized resources load in
        ' that language.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub frmTaxpayersSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try


            If bSearch = True Then

                txtSearch.Text = sSearchValue

            End If

            ' The same row-count check in FillListView skips the sub-item, so the rows stay in
            ' step with the single remaining column.
            If objMain.GetCostCenterID.Rows.Count = 0 Then

                lvTaxpayers.Columns.RemoveAt(1)
            End If


            FillListView()

        Catch ex As Exception
            ' Load errors are written to the log rather than raised, so the form still opens.
            WriteToLog(System.DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try
    End Sub


    Private Sub FillListView()
        Try
            Dim dt As New DataTable
            dt = objMain.GetCostCenterSearch(txtSearch.Text.Trim)
            lvTaxpayers.Items.Clear()
            Dim bCol As Boolean = False
            If objMain.GetCostCenterID.Rows.Count = 0 Then

                bCol = True
            End If

            For r As Integer = 0 To dt.Rows.Count - 1
                Dim item As New ListViewItem
                ' The id goes in Tag so that StartForm can return it without showing it in the
                ' list.
                item.Tag = dt.Rows(r)("id")
                item.Text = dt.Rows(r)("Name")
                If bCol = False Then
                    item.SubItems.Add(dt.Rows(r)("CostCenterID"))

                End If
                lvTaxpayers.Items.Add(item)

            Next

            If lvTaxpayers.Items.Count > 0 Then
                ' Preselecting the first row raises SelectedIndexChanged, which enables OK, so
                ' Enter or OK can accept the top match straight away.
                lvTaxpayers.Items(0).Selected = True
            End If
        Catch ex As Exception
            Throw

        End Try
    End Sub

    Private Sub txtSearch_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        ' The list is refreshed again on every key release in the box, including navigation keys.
        FillListView()
    End Sub

    Private Sub lvTaxpayers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvTaxpayers.DoubleClick
        If lvTaxpayers.SelectedItems.Count = 1 Then
            bSelectRecord = True
            Me.Close()
        End If
    End Sub

    Private Sub lvTaxpayers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvTaxpayers.SelectedIndexChanged
        If lvTaxpayers.SelectedItems.Count = 1 Then
            btnOK.Enabled = True
        Else
            btnOK.Enabled = False
        End If
        ' The last selected position is remembered so that keyboard navigation from the search box
        ' can return to it.
        If lvTaxpayers.SelectedIndices.Count = 1 Then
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

    Private Sub frmTaxpayersSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Select Case e.KeyChar
            ' Backspace is handled here and marked handled so it removes exactly one character.
            ' For example, "abc" becomes "ab", and empty text stays empty.
            Case ChrW(Keys.Back)
                txtSearch.Focus()
                e.Handled = True
                If txtSearch.Text <> "" Then
                    txtSearch.Text = txtSearch.Text.Substring(0, txtSearch.Text.Length - 1)
                End If

            Case Else
                ' The character is appended by hand only when focus was elsewhere, since it then
                ' missed the text box; otherwise the text box inserts it itself.
                If Not txtSearch.Focused Then


                    txtSearch.Text = txtSearch.Text & e.KeyChar
                End If
                txtSearch.Focus()
                ' Putting the caret at the end means the next typed character is appended rather
                ' than inserted.
                txtSearch.Select(txtSearch.Text.Length, 1)

                bWrite = False
                ' New text gives a new result list, so the remembered position goes back to the
                ' first row.
                index = 0
        End Select
        FillListView()
        If lvTaxpayers.Items.Count > 0 Then
            lvTaxpayers.Items(0).Selected = True
        End If
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            ' Navigation keys hand focus to the list and restore the remembered row. If that index
            ' is larger than the item count, the first row is used instead.
            Case Keys.PageDown, Keys.PageUp, Keys.Up, Keys.Down
                lvTaxpayers.Focus()
                If lvTaxpayers.Items.Count > 0 Then
                    If lvTaxpayers.Items.Count < index Then
                        lvTaxpayers.Items(0).Selected = True
                    Else

                        lvTaxpayers.Items(index).Selected = True
                    End If
                End If
                bWrite = True
            Case Else
        End Select
    End Sub

    Private Sub lvTaxpayers_DrawColumnHeader(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewColumnHeaderEventArgs) Handles lvTaxpayers.DrawColumnHeader
        Try
            Dim lvcol As ColumnHeader = lvTaxpayers.Columns(e.ColumnIndex)
            Dim _textAlign As HorizontalAlignment = lvcol.TextAlign
            Dim _newAlign As HorizontalAlignment = _textAlign
            ' Column 0 is forced to the left and column 1 to the centre; any other column keeps
            ' its own alignment.
            If e.ColumnIndex = 0 Then
                _newAlign = HorizontalAlignment.Left
            End If
            If e.ColumnIndex = 1 Then
                _newAlign = HorizontalAlignment.Center
            End If
            Dim _fontSize As SizeF = e.Graphics.MeasureString(lvcol.Text, e.Font)
            Dim _stringXPos As Single = 0F

            Select Case _newAlign
                Case HorizontalAlignment.Left
                    _stringXPos = 0.0F
                    Exit Select
                Case HorizontalAlignment.Right
                    _stringXPos = e.Bounds.Width - _fontSize.Width
                    Exit Select
                Case HorizontalAlignment.Center
                    ' For a header 200 wide with text 60 wide, the text starts at 70.
                    _stringXPos = ((e.Bounds.Width - _fontSize.Width) / 2)
                    Exit Select
            End Select


            Dim _stringYPos As Single = _stringXPos

            'Draw this header's background
            e.DrawBackground()

            'Draw header's text
            Using _strBrush As SolidBrush = New SolidBrush(e.ForeColor)


                ' The horizontal offset is held in _stringYPos, and the text is drawn at a fixed 5
                ' pixels from the header's top edge.
                e.Graphics.DrawString(lvcol.Text, e.Font, _strBrush, e.Bounds.X + _stringYPos, 5, StringFormat.GenericDefault)
            End Using

            Exit Sub
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lvTaxpayers_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewItemEventArgs) Handles lvTaxpayers.DrawItem
        ' Only headers are custom drawn; rows and sub-items use the default rendering.
        e.DrawDefault = True
    End Sub

    Private Sub lvTaxpayers_DrawSubItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawListViewSubItemEventArgs) Handles lvTaxpayers.DrawSubItem
        e.DrawDefault = True
    End Sub

    Private Sub tbnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbnAdd.Click
        Try


            ' Nothing is added for blank or whitespace-only text, and the user must confirm with
            ' Yes.
            If txtSearch.Text.Trim <> "" Then


                If MessageBox.Show("هل ترغب باضافة الاسم ضمن سجل مراكز الكلفة", Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                    ' The trimmed search text becomes the new name, passed with an empty second
                    ' argument. The list is then refreshed so the new entry appears under the
                    ' current filter.
                    objMain.insertCostCenter(txtSearch.Text.Trim, "")
                    Using frm As New frmMessage
                        frm.cBackColor = Color.Transparent
                        frm.lblMessage.Text = "تمت العملية بنجاح "
                        frm.ShowDialog()
                    End Using

                    FillListView()
                End If
            End If
        Catch ex As Exception
            WriteToLog(System.DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try
    End Sub

End Class
