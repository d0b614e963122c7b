''' <summary>
''' Edits a receipt voucher footer made of four text lines, each with its own text, font and
''' horizontal alignment, and stores it through objMain. On load, FillControl reads the stored
''' footer. An empty table puts the form in add mode with blank, centred boxes; otherwise the first
''' row fills the boxes and its id is kept for a later update. The alignment buttons apply one
''' alignment to all four boxes, while each font button changes only its own box. Save sends trimmed
''' text, fonts converted to strings by ConvertFont and integer alignments to either the add or the
''' update call, then shows a message and closes.
''' </summary>
Public Class frmFooterReceipt
    ''' <summary>
    ''' Holds the table last returned by GetReceiptVoucherFooter; only its first row is ever read.
    ''' </summary>
    Private dt As New DataTable
    ''' <summary>
    ''' True means no stored footer row is known, so Save adds instead of updating. It starts True
    ''' and is set False only once FillControl finds a row.
    ''' </summary>
    Private badd As Boolean = True
    ''' <summary>
    ''' Key of the stored footer row, read in FillControl and passed to the update call; it has a
    ''' value only when badd is False.
    ''' </summary>
    Private id As Integer
    ''' <summary>
    ''' Sets Left alignment on all four boxes. FillControl selects this same button when the stored
    ''' alignment is Left, so the two stay consistent.
    ''' </summary>
    Private Sub btnAlignRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlignRight.Click
        txt1.TextAlign = HorizontalAlignment.Left
        txt2.TextAlign = HorizontalAlignment.Left
        txt3.TextAlign = HorizontalAlignment.Left
        txt4.TextAlign = HorizontalAlignment.Left
    End Sub
    Private Sub btnAlignCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlignCenter.Click
        txt1.TextAlign = HorizontalAlignment.Center
        txt2.TextAlign = HorizontalAlignment.Center
        txt3.TextAlign = HorizontalAlignment.Center
        txt4.TextAlign = HorizontalAlignment.Center
    End Sub
    Private Sub btnAlignLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlignLeft.Click
        txt1.TextAlign = HorizontalAlignment.Right
        txt2.TextAlign = HorizontalAlignment.Right
        txt3.TextAlign = HorizontalAlignment.Right
        txt4.TextAlign = HorizontalAlignment.Right
    End Sub
    ''' <summary>
    ''' The dialog starts with the box's current font. Only a result other than Cancel replaces the
    ''' font, so dismissing the dialog leaves the box unchanged.
    ''' </summary>
    Private Sub btnfont1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont1.Click
        Dim fd As New FontDialog()
        fd.Font = txt1.Font
        Dim dr As DialogResult = fd.ShowDialog()
        If Not (dr = System.Windows.Forms.DialogResult.Cancel) Then
            txt1.Font = fd.Font
        End If
    End Sub

    Private Sub btnfont2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont2.Click
        Dim fd As New FontDialog()
        fd.Font = txt2.Font
        Dim dr As DialogResult = fd.ShowDialog()
        If Not (dr = System.Windows.Forms.DialogResult.Cancel) Then
            txt2.Font = fd.Font
        End If
    End Sub

    Private Sub btnfont3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont3.Click
        Dim fd As New FontDialog()
        fd.Font = txt3.Font
        Dim dr As DialogResult = fd.ShowDialog()
        If Not (dr = System.Windows.Forms.DialogResult.Cancel) Then
            txt3.Font = fd.Font
        End If
    End Sub

    Private Sub btnfont4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont4.Click
        Dim fd As New FontDialog()
        fd.Font = txt4.Font
        Dim dr As DialogResult = fd.ShowDialog()
        If Not (dr = System.Windows.Forms.DialogResult.Cancel) Then
            txt4.Font = fd.Font
        End If
    End Sub
    Private Sub frmHeader_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A load failure is logged, and Save is disabled if the stored row could not be read; the
        ' form still opens, with empty or partly filled boxes.
        Try
            FillControl()
        Catch ex As Exception
            Dim myex As Exception = ex
            ' badd is still True here only if the failure came before a stored row was recognised.
            ' A failure later in FillControl, such as converting a stored font, leaves Save
            ' enabled in update mode.
            If badd Then btnSave.Enabled = False
            WriteToLog(Now.ToString() + vbCrLf + vbCrLf + myex.Message + myex.StackTrace + vbCrLf + _
                                               "------------------------------" + vbCrLf + vbCrLf)
        End Try

    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try

            ' The enum is kept as its integer value, for example Center becomes 2. FillControl
            ' casts it back with CType when the footer is reloaded.
            Dim txt1Alagn As Integer = txt1.TextAlign
            Dim txt2Alagn As Integer = txt2.TextAlign
            Dim txt3Alagn As Integer = txt3.TextAlign
            Dim txt4Alagn As Integer = txt4.TextAlign


            If badd Then
                objMain.AddReceiptVoucherFooter(txt1.Text.Trim(), txt2.Text.Trim(), txt3.Text.Trim(), txt4.Text.Trim(), ConvertFont.ConvertToString(txt1.Font), ConvertFont.ConvertToString(txt2.Font), ConvertFont.ConvertToString(txt3.Font), ConvertFont.ConvertToString(txt4.Font), txt1Alagn, txt2Alagn, txt3Alagn, txt4Alagn)
                ' Reloads after adding so that badd and id reflect the new row.
                FillControl()
            Else
                objMain.UpdateReceiptVoucherFooter(txt1.Text.Trim(), txt2.Text.Trim(), txt3.Text.Trim(), txt4.Text.Trim(), ConvertFont.ConvertToString(txt1.Font), ConvertFont.ConvertToString(txt2.Font), ConvertFont.ConvertToString(txt3.Font), ConvertFont.ConvertToString(txt4.Font), txt1Alagn, txt2Alagn, txt3Alagn, txt4Alagn, id)
            End If

            ' The message form is shown modally and disposed by Using before this form closes. Any
            ' exception earlier in the Try is logged instead, and the editor stays open.
            Using frm As New frmMessage
                frm.cBackColor = Color.Transparent
                frm.lblMessage.Text = "تم العملية بنجاح "

                frm.ShowDialog()
            End Using
            Me.Close()

        Catch ex As Exception
            Dim myex As Exception = ex
            WriteToLog(Now.ToString() + vbCrLf + vbCrLf + myex.Message + myex.StackTrace + vbCrLf + _
                                               "------------------------------" + vbCrLf + vbCrLf)
        End Try

    End Sub
    Private Sub FillControl()
        Try
            dt = objMain.GetReceiptVoucherFooter()
            ' No stored footer means add mode with empty, centred lines.
            If dt.Rows.Count = 0 Then
                badd = True
                txt1.Text = String.Empty
                txt2.Text = String.Empty
                txt3.Text = String.Empty
                txt4.Text = String.Empty

                txt1.TextAlign = HorizontalAlignment.Center
                txt2.TextAlign = HorizontalAlignment.Center
                txt3.TextAlign = HorizontalAlignment.Center
                txt4.TextAlign = HorizontalAlignment.Center

                ' Highlights the centre button to match the default alignment just applied.
                btnAlignCenter.Select()
            Else
                badd = False
                ' CInt and the CStr calls below throw on DBNull, so a stored row with a missing
                ' value fails here and reaches the caller through the Catch.
                id = CInt(dt.Rows(0)("id"))

                txt1.Text = CStr(dt.Rows(0)("txt1"))
                txt1.Font = CType(ConvertFont.ConvertFromString(CStr(dt.Rows(0)("txtFont1"))), Font)

                txt2.Text = CStr(dt.Rows(0)("txt2"))
                txt2.Font = CType(ConvertFont.ConvertFromString(CStr(dt.Rows(0)("txtFont2"))), Font)

                txt3.Text = CStr(dt.Rows(0)("txt3"))
                txt3.Font = CType(ConvertFont.ConvertFromString(CStr(dt.Rows(0)("txtFont3"))), Font)

                txt4.Text = CStr(dt.Rows(0)("txt4"))
                txt4.Font = CType(ConvertFont.ConvertFromString(CStr(dt.Rows(0)("txtFont4"))), Font)


                txt1.TextAlign = CType(dt.Rows(0)("txtAlign1"), HorizontalAlignment)
                txt2.TextAlign = CType(dt.Rows(0)("txtAlign1"), HorizontalAlignment)
                txt3.TextAlign = CType(dt.Rows(0)("txtAlign1"), HorizontalAlignment)
                txt4.TextAlign = CType(dt.Rows(0)("txtAlign1"), HorizontalAlignment)

                ' The highlighted button follows txt4's alignment: Center selects btnAlignCenter,
                ' Left selects btnAlignRight, and any other value selects btnAlignLeft.
                If txt4.TextAlign = HorizontalAlignment.Center Then
                    btnAlignCenter.Select()
                ElseIf txt4.TextAlign = HorizontalAlignment.Left Then
                    btnAlignRight.Select()
                Else
                    btnAlignLeft.Select()
                End If

            End If

        Catch ex As Exception
            ' Passes the error up, so the Load or Save handler that called FillControl logs it.
            Throw ex
        End Try

    End Sub
End Class
