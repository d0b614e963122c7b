''' <summary>
''' Checks each row of a cheque grid supplied by the caller, showing progress and the first failing
''' row, before the caller accepts the grid. sStartForm keeps the grid and shows the form modally.
''' Load starts Timer1, and its first tick stops the timer and runs the checks once. When Payable is
''' True, rows are checked against receipt cheques, the GetBankcatchByName bank list, amount, date,
''' custody and GetPayableBook; otherwise against GetBankByName, existing payment cheques and
''' GetBook. Payable must be set before sStartForm because the tick reads it, and sStartForm returns
''' True only when btnOK closed the dialog.
''' </summary>
Public Class frmValidatepaychq
    ''' <summary>
    ''' Stays True unless btnOK is clicked, so closing through btnClose or the window's close box
    ''' makes sStartForm return False.
    ''' </summary>
    Dim bCancel As Boolean = True
    Public Payable As Boolean = False
    Private _dg As New DataGridView

    Function sStartForm(ByRef dg As DataGridView) As Boolean
        Try
            _dg = New DataGridView
            ' Keeps a reference to the caller's own grid, so the checks read its rows as they are
            ' when the tick runs.
            _dg = dg
            ' ShowDialog blocks until the form closes; the validation runs during this time
            ' through Timer1.
            Me.ShowDialog()
            If bCancel = True Then
                Return False
            End If
            Return True
        Catch ex As Exception
            ' Any exception while showing the dialog is treated the same as a cancel.
            Return False
        End Try
    End Function

    Private Sub frmCalender_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Defers the checks to the first timer tick, which comes after Load has returned.
        Timer1.Start()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Try
            ' Cleared before closing so that sStartForm reports acceptance.
            bCancel = False
            Me.Close()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString() + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine & "------------------------------" + vbNewLine + vbNewLine)
        End Try
    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Stopped at once so the checks run only one time for each showing of the form.
            Me.Timer1.Stop()
            ' Stays False when the grid has no rows, which leaves btnOK disabled. It becomes True
            ' after a row passes every check and returns to False on the first failure, which also
            ' ends the loop.
            Dim flag As Boolean = False
            ProgressBar1.Value = 0
            ProgressBar1.Maximum = _dg.Rows.Count

            ' Counts the rows that passed; because the loop stops at the first failure, iRows + 1
            ' is the 1-based number of the failing row.
            Dim iRows As Integer = 0
            lblResult.Text = String.Empty
            lblStatus.Text = String.Empty
            Dim fld As String
            ' Picks the bank-name column for the current language; any other value, for example
            ' fr-FR, falls through to fr_name.
            If language = "ar-JO" Then
                fld = "ar_name"
            ElseIf language = "en-GB" Then
                fld = "en_name"
            Else
                fld = "fr_name"
            End If

            If Payable Then


                For Each dr As DataGridViewRow In _dg.Rows
                    Me.lblStatus.Text = "رقم السطر الذي يتم التحقق منه ( " & (iRows + 1).ToString & " ) " & vbNewLine & " إجمالي عدد الاسطر الصحيحة (" & iRows.ToString & ")"

                    ' Column 1 holds the cheque number and must be numeric; a Nothing value fails
                    ' IsNumeric too.
                    If IsDBNull(dr.Cells(1).Value) OrElse Not IsNumeric(dr.Cells(1).Value) Then
                        lblResult.Text = "مشكلة في السطر رقم ( " & (iRows + 1).ToString & " ) رقم الشيك غير صحيح يرجى التحقق"
                        flag = False
                        Exit For
                    End If
                    Dim dtclienchq As New DataTable
                    ' A payable cheque whose number already appears among receipt cheques is
                    ' rejected outright, with no prompt.
                    dtclienchq = objMain.GetReceiptChequesBychqno(dr.Cells(1).Value)
                    If dtclienchq.Rows.Count > 0 Then
                        lblResult.Text = "مشكلة في السطر رقم ( " & (iRows + 1).ToString & " ) رقم الشيك مكرر في سجل شيكات القبض ، الرجاء التأكد منه"
                        flag = False
                        Exit For

                    End If
                    If IsDBNull(dr.Cells(2).Value) Then
                        lblResult.Text = "مشكلة في السطر رقم ( " & (iRows + 1).ToString & " ) اسم البنك لا يجب ان يكون فارغ يرجى التحقق"
                        flag = False
                        Exit For
                    End If
                    Dim DtBank As New DataTable
                    ' The bank in column 2 must be found for CountryValue by matching the name in
                    ' the chosen language column.
                    DtBank = objTools.GetBankcatchByName(CountryValue, dr.Cells(2).Value, fld)
                    If DtBank.Rows.Count = 0 Then
                        lblResult.Text = "مشكلة في السطر رقم ( " & (iRows + 1).ToString & " ) اسم البنك غير موجود، الرجاء التأكد منه"
                        flag = False
                        Exit For
                    End If
                    ' Column 3 holds the amount and must be present and numeric.
                    If (IsDBNull(dr.Cells(3).Value) OrElse IsNothing(dr.Cells(3).Value)) OrElse Not IsNumeric(dr.Cells(3).Value) Then
                        lblResult.Text = "مشكلة في السطر رقم   " & (iRows + 1).ToString & "يجب ادخال قيمة الشيك"
                        flag = False
                        Exit For
                    End If
                    ' Column 4 holds the date; only its presence is checked here, not its format.
                    If (IsDBNull(dr.Cells(4).Value) OrElse IsNothing(dr.Cells(4).Value)) Then
                        lblResult.Text = "مشكلة في السطر رقم   " & (iRows + 1).ToString & "يجب ادخال تاريخ الشيك"
                        flag = False
                        Exit For
                    End If
                    ' Custody in column 9 is optional. When present it must be numeric, and it is
                    ' then range-checked after CType to Integer, which rounds, so 4.4 passes as 4
                    ' and 4.6 fails as 5.
                    If (Not IsDBNull(dr.Cells(9).Value) AndAlso Not IsNothing(dr.Cells(9).Value)) AndAlso Not IsNumeric(dr.Cells(9).Value) Then
                        lblResult.Text = "مشكلة في السطر رقم   " & (iRows + 1).ToString & "يجب ان تكون عهدة الشيك من نوع رقم  "
                        flag = False
                        Exit For
                    End If
                    ' Custody values outside 1 to 4 are rejected here.
                    If Not IsDBNull(dr.Cells(9).Value) AndAlso Not IsNothing(dr.Cells(9).Value) AndAlso (CType(dr.Cells(9).Value, Integer) > 4 OrElse CType(dr.Cells(9).Value, Integer) < 1) Then
                        lblResult.Text = "مشكلة في السطر رقم   " & (iRows + 1).ToString & "يجب ان تكون عهدة الشيك رقم من 1-4 "
                        flag = False
                        Exit For
                    End If


                    ' The book number in column 11 is optional; when given it must be numeric and
                    ' must exist according to GetPayableBook.
                    If (Not IsDBNull(dr.Cells(11).Value) AndAlso Not IsNothing(dr.Cells(11).Value)) AndAlso Not IsNumeric(dr.Cells(11).Value) Then
                        lblResult.Text = "مشكلة في السطر رقم ( " & (iRows + 1).ToString & " ) يجب ان يكون رقم الدفتر من نوع رقم"
                        flag = False
                        Exit For
                    End If
                    If (IsDBNull(dr.Cells(11).Value) OrElse IsNothing(dr.Cells(11).Value)) Then
                    Else
                        If objMain.GetPayableBook(dr.Cells(11).Value).Rows.Count = 0 Then
                            lblResult.Text = "مشكلة في السطر رقم ( " & (iRows + 1).ToString & " )  رقم الدفتر غير موجود"
                            flag = False
                            Exit For
                        End If
                    End If
                    Me.ProgressBar1.Increment(1)
                    iRows += 1
                    Me.lblStatus.Text = "إجمالي عدد الاسطر الصحيحة  (" & iRows & ")"
                    flag = True
                Next
            Else
                ' The payment branch has no amount, date or custody checks, and a duplicate cheque
                ' only raises a warning.
                For Each dr As DataGridViewRow In _dg.Rows
                    Me.lblStatus.Text = "رقم السطر الذي يتم التحقق منه ( " & (iRows + 1).ToString & " ) " & vbNewLine & " إجمالي عدد الاسطر الصحيحة (" & iRows.ToString & ")"
                    If IsDBNull(dr.Cells(1).Value) OrElse Not IsNumeric(dr.Cells(1).Value) Then
                        lblResult.Text = "مشكلة في السطر رقم ( " & (iRows + 1).ToString & " ) رقم الشيك غير صحيح يرجى التحقق"
                        flag = False
                        Exit For
                    End If
                    If IsDBNull(dr.Cells(2).Value) Then
                        lblResult.Text = "مشكلة في السطر رقم ( " & (iRows + 1).ToString & " ) اسم البنك لا يجب ان يكون فارغ يرجى التحقق"
                        flag = False
                        Exit For
                    End If
                    Dim DtBank As New DataTable
                    ' Uses GetBankByName, not the GetBankcatchByName lookup used for payable rows.
                    DtBank = objTools.GetBankByName(CountryValue, dr.Cells(2).Value, fld)
                    If DtBank.Rows.Count = 0 Then
                        lblResult.Text = "مشكلة في السطر رقم ( " & (iRows + 1).ToString & " ) اسم البنك غير موجود، الرجاء التأكد منه"
                        flag = False
                        Exit For
                    End If
                    Dim dt As New DataTable
                    ' Duplicates are matched on the cheque number together with the bank name from
                    ' the first matched bank row, read from the fld column.
                    dt = objMain.GetChequesBychqnoAndBank(dr.Cells(1).Value, DtBank.Rows(0)(fld))

                    If dt.Rows.Count > 0 Then
                        ' Yes accepts the duplicate and carries on with the remaining checks for
                        ' the row; No records the failure and stops.
                        If MsgBox("مشكلة في السطر رقم ( " & (iRows + 1).ToString & " ) رقم الشيك مكرر في سجل شيكات الدفع ، الرجاء التأكد منه هل ترغب في المتابعة", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                            lblResult.Text = "مشكلة في السطر رقم ( " & (iRows + 1).ToString & " ) رقم الشيك مكرر في سجل شيكات الدفع ، الرجاء التأكد منه"
                            flag = False
                            Exit For
                        End If

                    End If

                    If (Not IsDBNull(dr.Cells(11).Value) AndAlso Not IsNothing(dr.Cells(11).Value)) AndAlso Not IsNumeric(dr.Cells(11).Value) Then
                        lblResult.Text = "مشكلة في السطر رقم ( " & (iRows + 1).ToString & " ) يجب ان يكون رقم الدفتر من نوع رقم"
                        flag = False
                        Exit For
                    End If
                    If (IsDBNull(dr.Cells(11).Value) OrElse IsNothing(dr.Cells(11).Value)) Then
                    Else
                        ' Here the book is looked up with GetBook rather than GetPayableBook.
                        If objMain.GetBook(dr.Cells(11).Value).Rows.Count = 0 Then
                            lblResult.Text = "مشكلة في السطر رقم ( " & (iRows + 1).ToString & " )  رقم الدفتر غير موجود"
                            flag = False
                            Exit For
                        End If
                    End If
                    Me.ProgressBar1.Increment(1)
                    iRows += 1
                    Me.lblStatus.Text = "إجمالي عدد الاسطر الصحيحة  (" & iRows & ")"
                    flag = True
                Next
            End If
            ' Enables OK only when the last row checked passed, which given the early exits means
            ' every row passed.
            Me.btnOK.Enabled = flag
            ' Fills the bar even when the loop stopped early at a failing row.
            Me.ProgressBar1.Value = _dg.Rows.Count
            Me.Timer1.Stop()
        Catch ex As Exception
            ' Any exception, such as one from a data lookup, is logged with its stack trace, and
            ' validation ends for this showing.
            WriteToLog(DateTime.Now.ToString() + vbNewLine + vbNewLine + ex.Message + ex.StackTrace + vbNewLine & "------------------------------" + vbNewLine + vbNewLine)
            Me.Timer1.Stop()
        End Try
    End Sub
End Class
