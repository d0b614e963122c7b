''' <summary>
''' Validates the rows of a caller's cheque grid in a modal dialog and reports whether the user
''' accepted them. sStartForm keeps the grid, shows the dialog and returns the result. On load,
''' Timer1 is started, and its tick runs the check once, stopping at the first bad row. Each row
''' needs a numeric cheque number in cell 1 and a bank name in cell 2 that objTools can find. A
''' cheque number already in the receivable records needs the user's consent. An optional book
''' number in cell 11 must be numeric and exist. btnOK is enabled only when every row passes.
''' </summary>
Public Class frmValidatepayReceivablechq
    ''' <summary>
    ''' Only btnOK sets this to False, so closing with btnClose or the window's close box counts as
    ''' cancel.
    ''' </summary>
    Private bCancel As Boolean = True
    Private _dg As New DataGridView
    ''' <summary>
    ''' Returns True only when btnOK closed the dialog; an exception while showing it also gives
    ''' False.
    ''' </summary>
    Public Function sStartForm(ByRef dg As DataGridView) As Boolean
        Try
            _dg = New DataGridView
            _dg = dg
            ShowDialog()
            If bCancel = True Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub frmCalender_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Validation runs in the timer tick rather than here, so the form can appear before the
        ' row checks and database lookups begin.
        Timer1.Start()
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Try
            ' The flag must be set before Close, because sStartForm reads it as soon as ShowDialog
            ' returns.
            bCancel = False

            Me.Close()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            ' Stopping the timer first makes the validation run only once per showing.
            Timer1.Stop()
            Dim bOK As Boolean = False
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = _dg.Rows.Count
            Dim index As Integer = 0
            lblResult.Text = String.Empty
            lblStatus.Text = String.Empty
            Dim culturename As String
            ' Picks the bank-name column used for lookups: ar_name for ar-JO, en_name for en-GB,
            ' and fr_name for any other language.
            If language = "ar-JO" Then
                culturename = "ar_name"
            ElseIf language = "en-GB" Then
                culturename = "en_name"
            Else
                culturename = "fr_name"
            End If
            ' index counts the rows passed so far, so messages show index + 1 as the current row.
            ' A failure on the third row reports row 3 with 2 passed.
            For Each rw As DataGridViewRow In _dg.Rows
                lblStatus.Text = "رقم السطر الذي يتم التحقق منه ( " & index + 1 & " ) " & vbNewLine & " إجمالي عدد الاسطر الصحيحة (" & index.ToString() & ")"

                If IsDBNull(rw.Cells(1).Value) OrElse Not IsNumeric(rw.Cells(1).Value) Then
                    lblResult.Text = "مشكلة في السطر رقم ( " & index + 1 & " ) رقم الشيك غير صحيح يرجى التحقق"
                    bOK = False
                    Exit For
                End If
                If IsDBNull(rw.Cells(2).Value) Then
                    lblResult.Text = "مشكلة في السطر رقم ( " & index + 1 & " ) اسم البنك لا يجب ان يكون فارغ يرجى التحقق"
                    bOK = False
                    Exit For
                End If
                Dim dtBank As New DataTable
                dtBank = objTools.GetBankByName(CountryValue, rw.Cells(2).Value, culturename)

                If dtBank.Rows.Count = 0 Then
                    lblResult.Text = "مشكلة في السطر رقم ( " & index + 1 & " ) اسم البنك غير موجود، الرجاء التأكد منه"
                    bOK = False
                    Exit For
                Else
                    Dim dtReceiveble As New DataTable
                    ' The duplicate check uses the matched bank's stored name from the chosen
                    ' column, not the text typed in cell 2.
                    dtReceiveble = objMain.GetReceivableChequesBychqnoAndBank(rw.Cells(1).Value, dtBank.Rows(0).Item(culturename))
                    If dtReceiveble.Rows.Count > 0 Then
                        ' Answering Yes accepts the duplicate and goes on to the book-number
                        ' checks for this row.
                        If (MsgBox("مشكلة في السطر رقم ( " & index + 1 & " ) رقم الشيك مكرر في سجل شيكات القبض ، الرجاء التأكد منه هل ترغب في المتابعة", MsgBoxStyle.YesNo) = MsgBoxResult.No) Then

                            lblResult.Text = "مشكلة في السطر رقم ( " & index + 1 & " ) رقم الشيك مكرر في سجل شيكات القبض ، الرجاء التأكد منه"
                            bOK = False
                            Exit For
                        End If

                    End If
                End If
                ' Cell 11 may be empty or null, but any value in it must be numeric and, in the
                ' next block, exist as a receivable book.
                If Not IsDBNull(rw.Cells(11).Value) AndAlso Not IsNothing(rw.Cells(11).Value) AndAlso Not IsNumeric(rw.Cells(11).Value) Then
                    lblResult.Text = "مشكلة في السطر رقم ( " & index + 1 & " ) يجب ان يكون رقم الدفتر من نوع رقم"
                    bOK = False
                    Exit For
                End If
                If IsDBNull(rw.Cells(11).Value) OrElse IsNothing(rw.Cells(11).Value) Then
                Else
                    If objMain.GetReceivableBook(rw.Cells(11).Value).Rows.Count = 0 Then
                        lblResult.Text = "مشكلة في السطر رقم ( " & index + 1 & " )  رقم الدفتر غير موجود"
                        bOK = False
                        Exit For
                    End If
                End If

                ProgressBar1.Increment(1)
                index = index + 1
                lblStatus.Text = "إجمالي عدد الاسطر الصحيحة  (" & index & ")"
                ' bOK is reset to True after each passed row, so it ends True only if the loop
                ' finishes. With an empty grid the loop never runs, bOK stays False and OK stays
                ' disabled.
                bOK = True

            Next
            btnOK.Enabled = bOK
            ProgressBar1.Value = _dg.Rows.Count
            Timer1.Stop()
        Catch ex As Exception
            ' Errors are only logged, and the timer is stopped so the check does not repeat.
            WriteToLog(DateTime.Now.ToString() & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
            Timer1.Stop()
        End Try
    End Sub
End Class
