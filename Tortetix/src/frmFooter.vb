''' <summary>
''' Edits the four lines of a payment voucher footer: each text box gets its text, a font chosen
''' through a font dialog, and an alignment set by three buttons that apply one value to all four
''' boxes. On load, FillControl reads the stored footer, and the fields badd and id record whether a
''' row exists and which one, so Save either adds a new row or updates that id. Fonts are stored as
''' strings through ConvertFont and alignments as integers, and the same conversions run in reverse
''' when loading. Failures in load and save are written to the log rather than shown to the user.
''' </summary>
Public Class frmFooter

    ''' <summary>
    ''' Despite the button's name, this applies Left alignment; FillControl selects this button when
    ''' the stored value is Left, so both places must change together.
    ''' </summary>
    Private Sub btnAlignRight_Click(sender As System.Object, e As System.EventArgs) Handles btnAlignRight.Click
        txt1.TextAlign = HorizontalAlignment.Left
        txt2.TextAlign = HorizontalAlignment.Left
        txt3.TextAlign = HorizontalAlignment.Left
        txt4.TextAlign = HorizontalAlignment.Left
    End Sub

    Private Sub btnAlignCenter_Click(sender As System.Object, e As System.EventArgs) Handles btnAlignCenter.Click
        txt1.TextAlign = HorizontalAlignment.Center
        txt2.TextAlign = HorizontalAlignment.Center
        txt3.TextAlign = HorizontalAlignment.Center
        txt4.TextAlign = HorizontalAlignment.Center
    End Sub

    ''' <summary>
    ''' Mirrors btnAlignRight: this button applies Right alignment, and FillControl selects it for
    ''' any stored value other than Center or Left.
    ''' </summary>
    Private Sub btnAlignLeft_Click(sender As System.Object, e As System.EventArgs) Handles btnAlignLeft.Click
        txt1.TextAlign = HorizontalAlignment.Right
        txt2.TextAlign = HorizontalAlignment.Right
        txt3.TextAlign = HorizontalAlignment.Right
        txt4.TextAlign = HorizontalAlignment.Right
    End Sub


    Private Sub btnfont1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont1.Click
        ' The dialog opens on the box's current font, and any result other than Cancel applies the
        ' chosen font to that box only. The other three font handlers repeat this for their own
        ' box.
        Dim fd As New FontDialog()
        fd.Font = txt1.Font
        Dim res As DialogResult = fd.ShowDialog
        If Not (res = Windows.Forms.DialogResult.Cancel) Then
            txt1.Font = fd.Font
        End If
    End Sub

    Private Sub btnfont2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont2.Click
        Dim fd As New FontDialog()
        fd.Font = txt2.Font
        Dim res As DialogResult = fd.ShowDialog
        If Not (res = Windows.Forms.DialogResult.Cancel) Then
            txt2.Font = fd.Font
        End If
    End Sub

    Private Sub btnfont3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont3.Click
        Dim fd As New FontDialog()
        fd.Font = txt3.Font
        Dim res As DialogResult = fd.ShowDialog
        If Not (res = Windows.Forms.DialogResult.Cancel) Then
            txt3.Font = fd.Font
        End If
    End Sub

    Private Sub btnfont4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont4.Click
        Dim fd As New FontDialog()
        fd.Font = txt4.Font
        Dim res As DialogResult = fd.ShowDialog
        If Not (res = Windows.Forms.DialogResult.Cancel) Then
            txt4.Font = fd.Font
        End If
    End Sub


#Region "Variables"
    ''' <summary>
    ''' badd starts True, so a load that fails before any row is read leaves the form in add mode.
    ''' id holds the key of the loaded row and is passed to the update call.
    ''' </summary>
    Dim dt As New DataTable
    Dim badd As Boolean = True
    Dim id As Integer
#End Region

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Load errors are logged. If the stored row could not be read, saving is turned off, so a
    ''' failed load cannot add a second row.
    ''' </summary>
    Private Sub frmHeader_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            FillControl()

        Catch ex As Exception
            ' badd is still True only if the failure came before FillControl chose a branch; a
            ' failure while reading the row's fields leaves badd False and saving enabled for
            ' update.
            If badd Then btnSave.Enabled = False
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Try
            ' TextAlign is saved as the integer value of HorizontalAlignment, for example Center
            ' as 2, and FillControl reads it back with CInt.
            Dim txt1Align As Integer = txt1.TextAlign
            Dim txt2Align As Integer = txt2.TextAlign
            Dim txt3Align As Integer = txt3.TextAlign
            Dim txt4Align As Integer = txt4.TextAlign

            If badd Then
                'add element 
                objMain.AddPaymentVoucherFooter(txt1.Text.Trim, txt2.Text.Trim, txt3.Text.Trim, txt4.Text.Trim, ConvertFont.ConvertToString(txt1.Font), ConvertFont.ConvertToString(txt2.Font), ConvertFont.ConvertToString(txt3.Font), ConvertFont.ConvertToString(txt4.Font), txt1Align, txt2Align, txt3Align, txt4Align)
                ' Reloading picks up the new row's id and sets badd to False, so any later save
                ' from this form updates that row instead of adding another.
                FillControl()
            Else
                'update 
                objMain.UpdatePaymentVoucherFooter(txt1.Text.Trim, txt2.Text.Trim, txt3.Text.Trim, txt4.Text.Trim, ConvertFont.ConvertToString(txt1.Font), ConvertFont.ConvertToString(txt2.Font), ConvertFont.ConvertToString(txt3.Font), ConvertFont.ConvertToString(txt4.Font), txt1Align, txt2Align, txt3Align, txt4Align, id)
            End If

            Using frm As New frmMessage
                frm.cBackColor = Color.Transparent
                frm.lblMessage.Text = "تم العملية بنجاح "
                frm.ShowDialog()
            End Using
            ' The form closes only after success; on an exception the log is written and the form
            ' stays open with its edits.
            Me.Close()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub FillControl()
        Try
            dt = objMain.GetPaymentVoucherFooter()
            ' An empty table puts the form in add mode with four blank, centered lines.
            If (dt.Rows.Count = 0) Then
                badd = True
                txt1.Text = String.Empty
                txt2.Text = String.Empty
                txt3.Text = String.Empty
                txt4.Text = String.Empty
                txt1.TextAlign = HorizontalAlignment.Center
                txt2.TextAlign = HorizontalAlignment.Center
                txt3.TextAlign = HorizontalAlignment.Center
                txt4.TextAlign = HorizontalAlignment.Center
                btnAlignCenter.Select()
            Else
                badd = False
                ' Only the first row is read; any further rows are ignored.
                id = CInt(dt.Rows(0)("id"))

                txt1.Text = dt.Rows(0)("txt1")
                txt1.Font = ConvertFont.ConvertFromString((dt.Rows(0)("txtFont1")))
                txt2.Text = dt.Rows(0)("txt2")
                txt2.Font = ConvertFont.ConvertFromString((dt.Rows(0)("txtFont2")))

                txt3.Text = dt.Rows(0)("txt3")
                txt3.Font = ConvertFont.ConvertFromString((dt.Rows(0)("txtFont3")))
                txt4.Text = dt.Rows(0)("txt4")
                txt4.Font = ConvertFont.ConvertFromString((dt.Rows(0)("txtFont4")))
                txt1.TextAlign = CInt((dt.Rows(0)("txtAlign1")))
                txt2.TextAlign = CInt((dt.Rows(0)("txtAlign1")))
                txt3.TextAlign = CInt((dt.Rows(0)("txtAlign1")))
                txt4.TextAlign = CInt((dt.Rows(0)("txtAlign1")))

                ' The highlighted button follows txt4's alignment, using the same swapped pairing
                ' as the click handlers: Left selects btnAlignRight, and Right selects
                ' btnAlignLeft.
                If txt4.TextAlign = HorizontalAlignment.Center Then
                    btnAlignCenter.Select()
                ElseIf txt4.TextAlign = HorizontalAlignment.Left Then
                    btnAlignRight.Select()
                Else
                    btnAlignLeft.Select()
                End If


            End If
        Catch ex As Exception
            ' Rethrows so the caller decides what happens: Load logs the error and may disable
            ' Save, and Save logs it and keeps the form open.
            Throw ex
        End Try
    End Sub
End Class
