' A modal dialog that lists cheques from objMain.GetChequesSearch for one notebook and returns the
' Tag of the chosen row as a Double. StartForm seeds the search text and shows the dialog, and
' Load sets the column order and fills the list. Typing two or more characters refreshes the list.
' Closing through OK or a double-click sets bSelectRecord. Any other close clears the selection in
' FormClosed, so StartForm returns 0.
Imports Tortetix.Module1

Public Class frmChequeSearch
    Private sInactiveTaxpayerStatus As String = String.Empty
    Private bSelectRecord As Boolean
    Private bSearch As Boolean = False
    Private sSearchValue As String = String.Empty
    Private _iNotebook As Integer
    Private bWrite As Boolean = False
    Private index As Integer = 0
    ''' <summary>
    ''' ShowDialog blocks until the form closes, so the selection is read afterwards. The Tag holds
    ''' the row's id, and 0 means nothing was chosen.
    ''' </summary>
    Public Function StartForm(ByVal iNotebook As Integer, Optional ByVal sPayTo As String = "") As Double
        Try
            _iNotebook = iNotebook
            txtSearch.Text = sPayTo
            ShowDialog()

            If lvTaxpayers.SelectedItems.Count = 1 Then
                Return CDbl(lvTaxpayers.SelectedItems(0).Tag)
            End If
            Return 0
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' This runs before ShowDialog returns, so clearing the selection here is what makes StartForm
    ''' return 0 after btnClose or the window's close box.
    ''' </summary>
    Private Sub frmTaxpayersSearch_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        If Not bSelectRecord Then
            lvTaxpayers.SelectedItems.Clear()
        End If
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub frmTaxpayersSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            If bSearch = True Then
                txtSearch.Text = sSearchValue
            End If
            ' For ar-JO the six columns show in reverse order, with id (column 0) at display slot
            ' 5, the far right. Other languages keep the natural order.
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
            WriteToLog(Date.Now.ToString() & Chr(13) & Chr(10) & Chr(13) & Chr(10) & ex.Message & ex.StackTrace & Chr(13) & Chr(10) & "------------------------------" & Chr(13) & Chr(10) & Chr(13) & Chr(10))
        End Try
    End Sub
    ''' <summary>
    ''' The list is rebuilt from scratch on each call, using the trimmed search text. Null text or
    ''' amount fields become empty cells so every item keeps six columns. CheqDate is stored as a
    ''' number and formatted by objMain.ConvertIntToDate.
    ''' </summary>
    Private Sub FillListView()
        Try
            'Fill list
            Dim tblTaxpayers As New DataTable()

            tblTaxpayers = objMain.GetChequesSearch(_iNotebook, txtSearch.Text.Trim)

            lvTaxpayers.Items.Clear()

            For i As Integer = 0 To tblTaxpayers.Rows.Count - 1
                Dim lvItem As New ListViewItem
                lvItem.Text = tblTaxpayers.Rows(i)("id")
                lvItem.Tag = tblTaxpayers.Rows(i)("id")

                If Not IsDBNull(tblTaxpayers.Rows(i)("BankName")) Then
                    lvItem.SubItems.Add(tblTaxpayers.Rows(i)("BankName"))
                Else
                    lvItem.SubItems.Add("")
                End If
                If Not IsDBNull(tblTaxpayers.Rows(i)("ChequeNo")) Then
                    lvItem.SubItems.Add(tblTaxpayers.Rows(i)("ChequeNo"))
                Else
                    lvItem.SubItems.Add("")
                End If
                If Not IsDBNull(tblTaxpayers.Rows(i)("BeneficiaryName")) Then
                    lvItem.SubItems.Add(tblTaxpayers.Rows(i)("BeneficiaryName"))
                Else
                    lvItem.SubItems.Add("")
                End If

                lvItem.SubItems.Add(objMain.ConvertIntToDate(tblTaxpayers.Rows(i)("CheqDate")))

                If Not IsDBNull(tblTaxpayers.Rows(i)("Amount")) Then
                    lvItem.SubItems.Add(tblTaxpayers.Rows(i)("Amount"))
                Else
                    lvItem.SubItems.Add("")
                End If


                lvTaxpayers.Items.Add(lvItem)
            Next

            ' Selecting the first row fires SelectedIndexChanged, which enables btnOK, so pressing
            ' OK at once returns the top match.
            If lvTaxpayers.Items.Count > 0 Then
                lvTaxpayers.Items(0).Selected = True
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub
    Private Sub txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp
        ' With fewer than two characters the list is not refreshed. For example, deleting back to
        ' one character leaves the previous results showing.
        If txtSearch.Text.Length < 2 Then Exit Sub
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
        ' index remembers the last single selected row, so arrow keys in the search box can return
        ' to it.
        If lvTaxpayers.SelectedIndices.Count = 1 Then
            index = lvTaxpayers.SelectedIndices(0)
        End If
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' The flag must be set before Close, because FormClosed runs during Close and would otherwise
    ''' clear the selection.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        bSelectRecord = True
        Me.Close()
    End Sub
    Private Sub frmTaxpayersSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyDown
        ' Navigation keys move focus from the search box into the list and reselect a row there.
        Select Case (e.KeyCode)
            Case Keys.Down, Keys.Up, Keys.PageDown, Keys.PageUp
                Call lvTaxpayers.Focus()
                If lvTaxpayers.Items.Count > 0 Then
                    ' If the list has shrunk below the remembered index after a new search, the
                    ' first row is selected instead.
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
