Public Class frmaddBookPayable
    Public bnew As Boolean
    ''' <summary>
    ''' True for a received-cheque book (Receivablebook); False for the older receipt family's
    ''' books (Payablebook).
    ''' </summary>
    Public bReceivable As Boolean
    Public id As Integer
    Public bookname As String
    ''' <summary>
    ''' Set only when Save stored the name, so startForm tells the caller to refresh its grid.
    ''' </summary>
    Private bOk As Boolean = False

    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Adds a book (bnew) or renames book id; True when it was saved.
    ''' </summary>
    Public Function startForm() As Boolean
        If Not bnew Then txtName.Text = bookname
        Me.ShowDialog()
        Return bOk
    End Function

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            If txtName.Text.Trim = "" Then
                MsgBox("يجب ادخال اسم الدفتر")
                txtName.Select()
                Exit Sub
            End If
            If bReceivable Then
                If bnew Then
                    objMain.AddReceivableBook(txtName.Text.Trim)
                Else
                    objMain.UpdateReceivableBook(txtName.Text.Trim, id)
                End If
            Else
                If bnew Then
                    objMain.AddPayableBook(txtName.Text.Trim)
                Else
                    objMain.UpdatePayableBook(txtName.Text.Trim, id)
                End If
            End If
            bOk = True
            Me.Close()
        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
