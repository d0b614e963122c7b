' Runs the cheque-template editor of FrmRegistercheks and several register actions. A preview
' label is highlighted by double click, then selected and dragged or adjusted through the font
' size, weight, position, width and alignment boxes, which write straight back to activeControl2.
' saverecordTemplate turns each visible highlighted label into a clsFields record placed in
' centimetres from PBcheque's corner and stores it for the bank in cmbBank, while TSBReset deletes
' and reloads those records. PBCheque_Paint draws the crossing strokes at DisplacementH_L and
' DisplacementV_L, and a click near them lets the user change both values. The other handlers open
' search, notes, multi-add and print dialogs, gate some of them behind the licence fields, and
' refresh the register from dt and iCount.
Option Explicit On
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Office
Imports Ionic.Zip
Imports GemBox.Spreadsheet

Partial Public Class FrmRegistercheks
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Applies the width box to the selected label as the user types. Nothing changes while no
    ''' label is selected or the box is empty. Text that CInt cannot convert throws; the error is
    ''' logged and the width stays as it was. selectTemplateField clears activeControl2 before it
    ''' fills this box, so that fill does not resize the label.
    ''' </summary>
    Private Sub txtwidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwidth.TextChanged
        Try
            If Not String.IsNullOrEmpty(txtwidth.Text) Then
                If activeControl2 Is Nothing Then Exit Sub
                activeControl2.Width = CInt(Me.txtwidth.Text)
            End If
        Catch ex As Exception
            ' Every handler in this form logs the same way: a timestamp, the message, the stack
            ' trace and a dashed separator. The user is not told.
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub TSBSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBSave.Click
        ' saverecordTemplate logs its own errors and passes them on, so the success message below
        ' appears only after a completed save.
        Try
            saverecordTemplate()
        Catch ex As Exception
            Exit Sub
        End Try
        Dim fMsg As frmMessage
        fMsg = New frmMessage()
        fMsg.cBackColor = Color.Transparent
        fMsg.lblMessage.Text = "تمت العملية بنجاح "
        fMsg.ShowDialog()
        fMsg.Dispose()
    End Sub
    ''' <summary>
    ''' Writes one clsFields record through objMain.Addbankrecfield for each visible highlighted
    ''' preview label, for the bank selected in cmbBank, then leaves edit mode through
    ''' disableTemplateControl. Position is stored in centimetres from PBcheque's top-left corner,
    ''' width in pixels, and font size and FontStyle as the label shows them. An exception is logged
    ''' and rethrown so that TSBSave_Click skips its message. This method does not undo records that
    ''' were added before the failure.
    ''' </summary>
    Private Sub saverecordTemplate()
        Dim objBankfieldesc As clsFields
        Try
            ' Nothing is written when no field is selected and both displacements are zero. When a
            ' field is selected or the crossing has been moved, every check below runs.
            If activeControl2 Is Nothing AndAlso DisplacementV_L = 0 AndAlso DisplacementH_L = 0 Then Exit Sub
            ' The highlight colour, cyan with alpha 70, is the marker that txtField2_DoubleClick
            ' sets. A label counts only when it is visible and its BackColor equals that colour
            ' exactly, so a hidden amount label is skipped even when highlighted.
            If txtBeneficiaryName2.Visible AndAlso txtBeneficiaryName2.BackColor = Color.FromArgb(70, 0, 255, 255) Then
                objBankfieldesc = New clsFields
                objBankfieldesc.Fieldname = "txtBeneficiaryName"
                objBankfieldesc.fontsize = txtBeneficiaryName2.Font.Size
                ' Lineweight receives the FontStyle flags as a number: 0 for regular and 1 for
                ' bold. Any other style bits would add to that value.
                objBankfieldesc.Lineweight = txtBeneficiaryName2.Font.Style
                ' The offset is taken between the label and the cheque picture in the same parent
                ' coordinates. For example, a label at X 170 over a picture at X 20 gives 150
                ' pixels, which PixelToCentimeter then converts.
                objBankfieldesc.horizontaldimension = PixelToCentimeter((txtBeneficiaryName2.Location.X - PBcheque.Location.X))
                objBankfieldesc.Verticaldimension = PixelToCentimeter((txtBeneficiaryName2.Location.Y - PBcheque.Location.Y))
                ' Width stays in pixels, unlike the two position values.
                objBankfieldesc.width = txtBeneficiaryName2.Width
                objBankfieldesc.Linespacing = 0
                ' Alignment is the label's ContentAlignment value.
                ' cmbAlignment_SelectedIndexChanged only ever sets middle-row values.
                objBankfieldesc.Alignment = txtBeneficiaryName2.TextAlign
                objBankfieldesc.DateSeparated = 0
                ' Records are passed one field at a time and keyed by the bank's SelectedValue.
                objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
            End If
            If txtdate2.Visible AndAlso txtdate2.BackColor = Color.FromArgb(70, 0, 255, 255) Then
                objBankfieldesc = New clsFields
                objBankfieldesc.Fieldname = "txtdate"
                objBankfieldesc.fontsize = txtdate2.Font.Size
                objBankfieldesc.Lineweight = txtdate2.Font.Style
                objBankfieldesc.horizontaldimension = PixelToCentimeter((txtdate2.Location.X - PBcheque.Location.X))
                objBankfieldesc.Verticaldimension = PixelToCentimeter((txtdate2.Location.Y - PBcheque.Location.Y))
                objBankfieldesc.width = txtdate2.Width
                objBankfieldesc.Linespacing = 0
                objBankfieldesc.Alignment = txtdate2.TextAlign
                ' Only the date record carries the separated-date flag: 1 when bDateSeparated is
                ' set and 0 otherwise. Every other record stores 0.
                If bDateSeparated = True Then

                    objBankfieldesc.DateSeparated = 1
                Else
                    objBankfieldesc.DateSeparated = 0
                End If

                objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
            End If
            If txtPlace2.Visible AndAlso txtPlace2.BackColor = Color.FromArgb(70, 0, 255, 255) Then
                objBankfieldesc = New clsFields
                objBankfieldesc.Fieldname = "txtPlace"
                objBankfieldesc.fontsize = txtPlace2.Font.Size
                objBankfieldesc.Lineweight = txtPlace2.Font.Style
                objBankfieldesc.horizontaldimension = PixelToCentimeter((txtPlace2.Location.X - PBcheque.Location.X))
                objBankfieldesc.Verticaldimension = PixelToCentimeter((txtPlace2.Location.Y - PBcheque.Location.Y))
                objBankfieldesc.width = txtPlace2.Width
                objBankfieldesc.Linespacing = 0
                objBankfieldesc.Alignment = txtPlace2.TextAlign
                objBankfieldesc.DateSeparated = 0
                objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
            End If
            If txtCurrency2.Visible AndAlso txtCurrency2.BackColor = Color.FromArgb(70, 0, 255, 255) Then
                objBankfieldesc = New clsFields
                objBankfieldesc.Fieldname = "txtCurrency"
                objBankfieldesc.fontsize = txtCurrency2.Font.Size
                objBankfieldesc.Lineweight = txtCurrency2.Font.Style
                objBankfieldesc.horizontaldimension = PixelToCentimeter((txtCurrency2.Location.X - PBcheque.Location.X))
                objBankfieldesc.Verticaldimension = PixelToCentimeter((txtCurrency2.Location.Y - PBcheque.Location.Y))
                objBankfieldesc.width = txtCurrency2.Width
                objBankfieldesc.Linespacing = 0
                objBankfieldesc.Alignment = txtCurrency2.TextAlign
                objBankfieldesc.DateSeparated = 0
                objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
            End If
            If txtCheckstatement2.Visible AndAlso txtCheckstatement2.BackColor = Color.FromArgb(70, 0, 255, 255) Then
                objBankfieldesc = New clsFields
                objBankfieldesc.Fieldname = "txtCheckstatement"
                objBankfieldesc.fontsize = txtCheckstatement2.Font.Size
                objBankfieldesc.Lineweight = txtCheckstatement2.Font.Style
                objBankfieldesc.horizontaldimension = PixelToCentimeter((txtCheckstatement2.Location.X - PBcheque.Location.X))
                objBankfieldesc.Verticaldimension = PixelToCentimeter((txtCheckstatement2.Location.Y - PBcheque.Location.Y))
                objBankfieldesc.width = txtCheckstatement2.Width
                objBankfieldesc.Linespacing = 0
                objBankfieldesc.Alignment = txtCheckstatement2.TextAlign
                objBankfieldesc.DateSeparated = 0
                objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
            End If
            If txtsignaturename2.Visible AndAlso txtsignaturename2.BackColor = Color.FromArgb(70, 0, 255, 255) Then
                objBankfieldesc = New clsFields
                objBankfieldesc.Fieldname = "txtsignaturename"
                objBankfieldesc.fontsize = txtsignaturename2.Font.Size
                objBankfieldesc.Lineweight = txtsignaturename2.Font.Style
                objBankfieldesc.horizontaldimension = PixelToCentimeter((txtsignaturename2.Location.X - PBcheque.Location.X))
                objBankfieldesc.Verticaldimension = PixelToCentimeter((txtsignaturename2.Location.Y - PBcheque.Location.Y))
                objBankfieldesc.width = txtsignaturename2.Width
                objBankfieldesc.Linespacing = 0
                objBankfieldesc.Alignment = txtsignaturename2.TextAlign
                objBankfieldesc.DateSeparated = 0
                objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
            End If

            If txtduedate2.Visible AndAlso txtduedate2.BackColor = Color.FromArgb(70, 0, 255, 255) Then
                objBankfieldesc = New clsFields
                objBankfieldesc.Fieldname = "txtduedate"
                objBankfieldesc.fontsize = txtduedate2.Font.Size
                objBankfieldesc.Lineweight = txtduedate2.Font.Style
                objBankfieldesc.horizontaldimension = PixelToCentimeter((txtduedate2.Location.X - PBcheque.Location.X))
                objBankfieldesc.Verticaldimension = PixelToCentimeter((txtduedate2.Location.Y - PBcheque.Location.Y))
                objBankfieldesc.width = txtduedate2.Width
                objBankfieldesc.Linespacing = 0
                objBankfieldesc.Alignment = txtduedate2.TextAlign
                objBankfieldesc.DateSeparated = 0
                objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
            End If

            If txtAccountNo2.Visible AndAlso txtAccountNo2.BackColor = Color.FromArgb(70, 0, 255, 255) Then
                objBankfieldesc = New clsFields
                objBankfieldesc.Fieldname = "txtAccountNo"
                objBankfieldesc.fontsize = txtAccountNo2.Font.Size
                objBankfieldesc.Lineweight = txtAccountNo2.Font.Style
                objBankfieldesc.horizontaldimension = PixelToCentimeter((txtAccountNo2.Location.X - PBcheque.Location.X))
                objBankfieldesc.Verticaldimension = PixelToCentimeter((txtAccountNo2.Location.Y - PBcheque.Location.Y))
                objBankfieldesc.width = txtAccountNo2.Width
                objBankfieldesc.Linespacing = 0
                objBankfieldesc.Alignment = txtAccountNo2.TextAlign
                objBankfieldesc.DateSeparated = 0
                objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
            End If

            ' The underline record is also written when either displacement is nonzero, even if
            ' the field is not highlighted. Negative values force this as well. This is the only
            ' record that carries DisplacementV and DisplacementH.
            If (txtUnderlinecheck2.Visible AndAlso txtUnderlinecheck2.BackColor = Color.FromArgb(70, 0, 255, 255)) Or DisplacementV_L <> 0 Or DisplacementH_L <> 0 Then
                ' The plain Or evaluates all three tests. The record takes its size, position and
                ' width from txtUnderlinecheck2 even when only a displacement changed.
                objBankfieldesc = New clsFields
                objBankfieldesc.Fieldname = "txtUnderlinecheck"
                objBankfieldesc.fontsize = txtUnderlinecheck2.Font.Size
                objBankfieldesc.Lineweight = txtUnderlinecheck2.Font.Style
                objBankfieldesc.horizontaldimension = PixelToCentimeter((txtUnderlinecheck2.Location.X - PBcheque.Location.X))
                objBankfieldesc.Verticaldimension = PixelToCentimeter((txtUnderlinecheck2.Location.Y - PBcheque.Location.Y))
                objBankfieldesc.width = txtUnderlinecheck2.Width
                objBankfieldesc.Linespacing = 0
                objBankfieldesc.Alignment = txtUnderlinecheck2.TextAlign
                objBankfieldesc.DateSeparated = 0
                ' Both displacements are stored as changelocation returned them, in the units
                ' PBCheque_Paint adds to pixel coordinates. They are not converted to centimetres.
                objBankfieldesc.DisplacementV = DisplacementV_L
                objBankfieldesc.DisplacementH = DisplacementH_L
                objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
            End If

            ' The three amount labels use the same pattern. They are also the fields that
            ' TSBReset_Click shows or hides depending on whether a record exists.
            If txtFullamount2.Visible AndAlso txtFullamount2.BackColor = Color.FromArgb(70, 0, 255, 255) Then
                objBankfieldesc = New clsFields
                objBankfieldesc.Fieldname = "txtFullamount"
                objBankfieldesc.fontsize = txtFullamount2.Font.Size
                objBankfieldesc.Lineweight = txtFullamount2.Font.Style
                objBankfieldesc.horizontaldimension = PixelToCentimeter((txtFullamount2.Location.X - PBcheque.Location.X))
                objBankfieldesc.Verticaldimension = PixelToCentimeter((txtFullamount2.Location.Y - PBcheque.Location.Y))
                objBankfieldesc.width = txtFullamount2.Width
                objBankfieldesc.Linespacing = 0
                objBankfieldesc.Alignment = txtFullamount2.TextAlign
                objBankfieldesc.DateSeparated = 0
                objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
            End If

            If txtCorrectamount2.Visible AndAlso txtCorrectamount2.BackColor = Color.FromArgb(70, 0, 255, 255) Then
                objBankfieldesc = New clsFields
                objBankfieldesc.Fieldname = "txtCorrectamount"
                objBankfieldesc.fontsize = txtCorrectamount2.Font.Size
                objBankfieldesc.Lineweight = txtCorrectamount2.Font.Style
                objBankfieldesc.horizontaldimension = PixelToCentimeter((txtCorrectamount2.Location.X - PBcheque.Location.X))
                objBankfieldesc.Verticaldimension = PixelToCentimeter((txtCorrectamount2.Location.Y - PBcheque.Location.Y))
                objBankfieldesc.width = txtCorrectamount2.Width
                objBankfieldesc.Linespacing = 0
                objBankfieldesc.Alignment = txtCorrectamount2.TextAlign
                objBankfieldesc.DateSeparated = 0
                objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
            End If

            If txtFractionalamount2.Visible AndAlso txtFractionalamount2.BackColor = Color.FromArgb(70, 0, 255, 255) Then
                objBankfieldesc = New clsFields
                objBankfieldesc.Fieldname = "txtFractionalamount"
                objBankfieldesc.fontsize = txtFractionalamount2.Font.Size
                objBankfieldesc.Lineweight = txtFractionalamount2.Font.Style
                objBankfieldesc.horizontaldimension = PixelToCentimeter((txtFractionalamount2.Location.X - PBcheque.Location.X))
                objBankfieldesc.Verticaldimension = PixelToCentimeter((txtFractionalamount2.Location.Y - PBcheque.Location.Y))
                objBankfieldesc.width = txtFractionalamount2.Width
                objBankfieldesc.Linespacing = 0
                objBankfieldesc.Alignment = txtFractionalamount2.TextAlign
                objBankfieldesc.DateSeparated = 0
                objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
            End If

            If txtSpotting2.Visible AndAlso txtSpotting2.BackColor = Color.FromArgb(70, 0, 255, 255) Then
                objBankfieldesc = New clsFields
                objBankfieldesc.Fieldname = "txtSpotting"
                objBankfieldesc.fontsize = txtSpotting2.Font.Size
                objBankfieldesc.Lineweight = txtSpotting2.Font.Style
                objBankfieldesc.horizontaldimension = PixelToCentimeter((txtSpotting2.Location.X - PBcheque.Location.X))
                objBankfieldesc.Verticaldimension = PixelToCentimeter((txtSpotting2.Location.Y - PBcheque.Location.Y))
                objBankfieldesc.width = txtSpotting2.Width
                objBankfieldesc.Linespacing = 0
                objBankfieldesc.Alignment = txtSpotting2.TextAlign
                objBankfieldesc.DateSeparated = 0
                objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
            End If

            ' Clearing every highlight after the records are written means a second save writes
            ' none of them again unless a label is highlighted anew. The crossing record is the
            ' exception: it is written again while a displacement is still nonzero.
            disableTemplateControl()
        Catch ex As Exception
            ' Throw without an argument rethrows the same exception with its stack, so
            ' TSBSave_Click sees the failure.
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Leaves template edit mode. It hides the property boxes and the Save, Cancel and Reset
    ''' buttons, shows tslNote and ToolStripLabel15 again, and sets all 13 preview labels back to a
    ''' transparent background, which removes them from the next saverecordTemplate. It does not
    ''' clear activeControl2 or the displacements.
    ''' </summary>
    Private Sub disableTemplateControl()
        txtBeneficiaryName2.BackColor = Color.Transparent
        lblFont.Visible = False
        txtfontsize.Visible = False
        cmbLineweight.Visible = False
        lblx.Visible = False
        txthorizontaldimension.Visible = False
        lblY.Visible = False
        txtVerticaldimension.Visible = False
        lblWidth.Visible = False
        txtwidth.Visible = False
        lblAlignment.Visible = False
        cmbAlignment.Visible = False
        tslNote.Visible = True
        TSBSave.Visible = False
        TSBCancel.Visible = False
        TSBReset.Visible = False
        ToolStripLabel15.Visible = True

        ToolStripSeparator1.Visible = False
        ToolStripSeparator2.Visible = False

        txtBeneficiaryName2.BackColor = Color.Transparent
        txtUnderlinecheck2.BackColor = Color.Transparent
        txtAccountNo2.BackColor = Color.Transparent
        txtduedate2.BackColor = Color.Transparent
        txtsignaturename2.BackColor = Color.Transparent
        txtCheckstatement2.BackColor = Color.Transparent
        txtCurrency2.BackColor = Color.Transparent
        txtPlace2.BackColor = Color.Transparent
        txtdate2.BackColor = Color.Transparent
        txtFullamount2.BackColor = Color.Transparent
        txtCorrectamount2.BackColor = Color.Transparent
        txtFractionalamount2.BackColor = Color.Transparent
        txtSpotting2.BackColor = Color.Transparent
    End Sub
    ''' <summary>
    ''' Cancel only drops the highlights and hides the editor. Labels that were dragged or resized
    ''' keep their new place on screen, and nothing is written.
    ''' </summary>
    Private Sub TSBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBCancel.Click
        disableTemplateControl()
    End Sub

    ''' <summary>
    ''' Asks two questions: the first asks to delete the field template, the second asks whether to
    ''' undo that. Records are removed only on Yes followed by No. After the delete the form reloads
    ''' the bank settings, zeroes both displacements, repaints, and re-applies the amount fields
    ''' from dtbankfield.
    ''' </summary>
    Private Sub TSBReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBReset.Click
        Dim SearchExp As String
        Dim newprint As Windows.Forms.DialogResult
        Try
            newprint = MessageBox.Show("حذف نموذج الحقل ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading)
            If newprint = Windows.Forms.DialogResult.Yes Then
                newprint = MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading)
                If newprint = Windows.Forms.DialogResult.No Then

                    objMain.deletebankrecfield(cmbBank.ComboBox.SelectedValue, "")
                    disableTemplateControl()

                    ' The checks below read dtbankfield after this call, for the same bank.
                    FillBankSettings(cmbBank.ComboBox.SelectedValue)
                    ' With both displacements back at zero, the invalidate redraws the crossing
                    ' strokes at their base offsets from the picture's corner.
                    DisplacementV_L = 0
                    DisplacementH_L = 0
                    PBcheque.Invalidate()
                    Dim dtrows() As DataRow
                    ' When the bank has no rows, the labels keep their current state and the
                    ' method stops here.
                    If dtbankfield.Rows.Count = 0 Then
                        Exit Sub
                    End If
                    ' After setAllFields, each of the four amount labels is shown only when its
                    ' record exists. Each one found is positioned and styled by SetFieldPrperties
                    ' from the first matching row.
                    setAllFields()

                    ' DataTable.Select filters on the Fieldname column. For example, when no
                    ' 'txtCorrectamount' row exists the array is empty and txtCorrectamount2 is
                    ' hidden.
                    SearchExp = "Fieldname='txtCorrectamount'"
                    dtrows = dtbankfield.Select(SearchExp)
                    If dtrows.Length > 0 Then
                        Dim Fontvalue As String = ""
                        SetFieldPrperties(dtrows(0), Fontvalue)
                        txtCorrectamount2.Visible = True
                    Else
                        txtCorrectamount2.Visible = False
                    End If
                    SearchExp = "Fieldname='txtFractionalamount'"
                    dtrows = dtbankfield.Select(SearchExp)
                    If dtrows.Length > 0 Then
                        Dim Fontvalue As String = ""
                        SetFieldPrperties(dtrows(0), Fontvalue)
                        txtFractionalamount2.Visible = True
                    Else
                        txtFractionalamount2.Visible = False
                    End If
                    SearchExp = "Fieldname='txtFullamount'"
                    dtrows = dtbankfield.Select(SearchExp)
                    If dtrows.Length > 0 Then
                        Dim Fontvalue As String = ""
                        SetFieldPrperties(dtrows(0), Fontvalue)
                        txtFullamount2.Visible = True
                    Else
                        txtFullamount2.Visible = False
                    End If
                    SearchExp = "Fieldname='txtSpotting'"
                    dtrows = dtbankfield.Select(SearchExp)
                    If dtrows.Length > 0 Then
                        Dim Fontvalue As String = ""
                        SetFieldPrperties(dtrows(0), Fontvalue)
                        txtSpotting2.Visible = True
                    Else
                        txtSpotting2.Visible = False
                    End If
                End If
            End If
        Catch ex As Exception
            ' Failures anywhere in the reset, the delete included, are logged and not shown to the
            ' user.
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub



    ''' <summary>
    ''' Previews Panel2 as it appears on screen. Margins are set to zero so that
    ''' PrintDocument1_PrintPage, which draws at the page origin, is not offset. The preview opens
    ''' maximised and modal.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim margins As New Printing.Margins(0, 0, 0, 0)
        PrintDocument1.DefaultPageSettings.Margins = margins
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.WindowState = FormWindowState.Maximized
        PrintPreviewDialog1.ShowDialog()
    End Sub

    Private Sub btnBeneficiaryName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBeneficiaryName.Click
        Search2()
    End Sub


    ''' <summary>
    ''' Picks a payee through frmPayessSearch. Only a non-empty name replaces the beneficiary text,
    ''' so closing the search without a choice leaves the text as it was.
    ''' </summary>
    Private Sub Search2()
        Using f As New frmPayessSearch
            Dim SelectedName As String = ""
            Dim intpayeeId As Double = f.StartForm(SelectedName)
            If Not String.IsNullOrEmpty(SelectedName) Then
                Me.txtBeneficiaryName.Text = SelectedName
            End If
        End Using
    End Sub

    Private Sub btnrepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrepeat.Click
        repeat()
    End Sub
    ''' <summary>
    ''' Switches the form to add mode (BAdd). This method does not clear the other inputs. It takes
    ''' the next register number for iNotebook, resets the status to its first item and, when a bank
    ''' is chosen, fetches the next cheque number for that bank and book. It is blocked while
    ''' iDateValidUntil is zero or less.
    ''' </summary>
    Private Sub repeat()
        Try

            If iDateValidUntil <= 0 Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Exit Sub
            End If
            btnNotes.BackColor = SystemColors.ActiveCaption
            BAdd = True
            lblCounter.Text = objMain.GetNextRegisterChequesNo(iNotebook)
            EnableDisableControl(False)
            ' Argument positions follow EnableToolBar's own order. Here only the first and the
            ' eleventh are True.
            EnableToolBar(True, False, False, False, False, False, False, False, False, False, True, False, False)
            cmbBank.Select()
            cmbChequeStatus.SelectedIndex = 0
            ' SelectedValue is compared as a number. Zero or less means no bank is chosen, and
            ' txtChequeNo keeps its text.
            If cmbBank.ComboBox.SelectedValue > 0 Then
                txtChequeNo.Text = objMain.GetNextChequeNo(cmbBank.ComboBox.SelectedValue, iNotebook)
            End If
            lblPrinted.Visible = False
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Licence gating runs in a fixed order. Licence type 1 outside an active demo shows frmInfo
    ''' and stops. An expired validity stops with a message. An active demo shows frmInfo and then
    ''' continues. The multi-add dialog gets the selected bank, the current book and the currency.
    ''' Only an OK result refills the register and calls frmM.fillChequeWaitNo.
    ''' </summary>
    Private Sub TSBAddMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBAddMulti.Click
        Try
            Dim frm As frmMultiAdd
            If bActiveDemo = False AndAlso iLicType = 1 Then
                Using frminfo As New frmInfo
                    frminfo.ShowDialog()
                End Using
                Exit Sub
            End If

            If iDateValidUntil <= 0 Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Exit Sub
            End If

            If bActiveDemo = True Then
                Using frminfo As New frmInfo
                    frminfo.ShowDialog()
                End Using
            End If

            frm = New frmMultiAdd
            frm.sBankvalue = cmbBank.ComboBox.SelectedValue
            frm.iNotebook = iNotebook
            frm.cmbcurrency = cmbcurrency.SelectedValue
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                FillRegisterCheque()
                frmM.fillChequeWaitNo()
            End If
            frm.Dispose()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same gating as TSBAddMulti_Click. After the dialog closes, whatever it did, dt is
    ''' reloaded for the current book and the printed label follows the Printed column of row
    ''' iCount: DBNull or any value other than 1 hides it. An iCount beyond the new row count
    ''' throws, and the error is logged.
    ''' </summary>
    Private Sub TSBPrintMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBPrintMulti.Click
        Try
            Dim frm As frmPrintMultiCheque
            If bActiveDemo = False AndAlso iLicType = 1 Then
                Using frminfo As New frmInfo
                    frminfo.ShowDialog()
                End Using
                Exit Sub
            End If

            If iDateValidUntil <= 0 Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Exit Sub
            End If

            If bActiveDemo = True Then
                Using frminfo As New frmInfo
                    frminfo.ShowDialog()
                End Using
            End If

            frm = New frmPrintMultiCheque
            frm.ShowDialog()
            frm.Dispose()
            dt = objMain.GetCheques(iNotebook)
            If IsDBNull(dt.Rows(iCount).Item("Printed")) = False AndAlso dt.Rows(iCount).Item("Printed") = 1 Then
                lblPrinted.Visible = True
            Else
                lblPrinted.Visible = False
            End If

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub


    ''' <summary>
    ''' Checked shows txtdate and unchecked shows txtDate1. This handler never leaves both visible
    ''' at once.
    ''' </summary>
    Private Sub CkBDate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CkBDate.CheckedChanged
        If CkBDate.Checked = False Then
            txtDate1.Visible = True
            txtdate.Visible = False

        Else
            txtDate1.Visible = False
            txtdate.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' The trimmed beneficiary name is handed to frmPayCheqTableSearch. Nothing is read back after
    ''' the dialog closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntpcc.Click
        Try
            Dim frm As frmPayCheqTableSearch
            frm = New frmPayCheqTableSearch
            frm.BeneficiaryName = txtBeneficiaryName.Text.Trim
            frm.ShowDialog()
            frm.Dispose()

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike Search2, this keeps the chosen id in txtCostCenter.Tag as a Double beside the
    ''' displayed name. An empty name leaves both untouched.
    ''' </summary>
    Private Sub btnCostCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCostCenter.Click
        Try
            Using f As New frmCostCenterSearch
                Dim SelectedName As String = ""
                Dim intpayeeId As Double = f.StartForm(SelectedName)
                If Not String.IsNullOrEmpty(SelectedName) Then
                    Me.txtCostCenter.Text = SelectedName
                    Me.txtCostCenter.Tag = intpayeeId
                End If
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Clicks count only while btnsave is enabled. A click within 10 pixels of either crossing line
    ''' opens changelocation with the current displacements, and an empty result means no change.
    ''' Otherwise index 0 becomes the horizontal and index 1 the vertical displacement. The Save,
    ''' Cancel and Reset buttons then appear so that saverecordTemplate can store the values, and
    ''' the hit-test lines are recomputed.
    ''' </summary>
    Private Sub PBCheque_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBCheque.MouseDown
        If btnsave.Enabled = False Then
            Exit Sub
        End If
        If IsNearLine(e.Location, line1Start, line1End) Or IsNearLine(e.Location, line2Start, line2End) Then
            'Open Formchange location 
            Dim fchange As New changelocation
            Dim dis As New ArrayList
            dis = fchange.StartForm(DisplacementH_L, DisplacementV_L)
            fchange.Dispose()
            If dis.Count > 0 Then
                TSBSave.Visible = True
                TSBCancel.Visible = True
                TSBReset.Visible = True
                DisplacementH_L = dis(0)
                DisplacementV_L = dis(1)

                ' Worked example: with the picture at (20, 30), H 5 and V 10, line2 runs from (25,
                ' 110) to (95, 40). That is the same segment PBCheque_Paint draws for these
                ' positive displacements.
                line1Start.X = PBCheque.Location.X + DisplacementH_L
                line1Start.Y = PBCheque.Location.Y + 45 + DisplacementV_L
                line1End.X = PBCheque.Location.X + 45 + DisplacementH_L + 25
                line1End.Y = PBCheque.Location.Y + DisplacementV_L - 25
                line2Start.X = PBCheque.Location.X + DisplacementH_L
                line2Start.Y = PBCheque.Location.Y + 70 + DisplacementV_L
                line2End.X = PBCheque.Location.X + 70 + DisplacementH_L
                line2End.Y = PBCheque.Location.Y + DisplacementV_L
                PBCheque.Invalidate()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the point lies within 10 pixels of the infinite line through the two
    ''' points, using the cross-product distance formula; the segment's ends are not checked.
    ''' Example: for a line from (0,0) to (10,0) and the point (5,3), |0*5 - 10*3 + 10*0 - 0*0| /
    ''' sqrt(0+100) = 30/10 = 3, so the point is near. When both points coincide the division is
    ''' 0/0, which gives NaN, and the test returns False.
    ''' </summary>
    Private Function IsNearLine(ByVal point As Point, ByVal linePt1 As Point, ByVal linePt2 As Point) As Boolean
        Dim distance As Single = Math.Abs( _
            (linePt2.Y - linePt1.Y) * point.X _
            - (linePt2.X - linePt1.X) * point.Y _
            + linePt2.X * linePt1.Y - linePt2.Y * linePt1.X) _
            / Math.Sqrt((linePt2.Y - linePt1.Y) ^ 2 _
            + (linePt2.X - linePt1.X) ^ 2)
        Return distance <= 10
    End Function

    ''' <summary>
    ''' Measures the label's text wrapped at the label's width and adds 15. For example, a measured
    ''' height of 32 gives 47. Without an argument it measures Label3. The Graphics comes from the
    ''' label itself, so the measurement uses that control's resolution.
    ''' </summary>
    Private Function CalculateHeight(Optional lbl As Label = Nothing) As Single
        If IsNothing(lbl) = True Then
            Dim g As Graphics = Label3.CreateGraphics()
            Dim sz As SizeF = g.MeasureString(Label3.Text, Label3.Font, Label3.Width)
            Dim i As Single = sz.Height + 15
            Return i
        Else
            Dim g As Graphics = lbl.CreateGraphics()
            Dim sz As SizeF = g.MeasureString(lbl.Text, lbl.Font, lbl.Width)
            Dim i As Single = sz.Height + 15
            Return i
        End If
    End Function

    ''' <summary>
    ''' Paints the crossing text onto the cheque bitmap where SetFieldPrperties has just placed
    ''' txtUnderlinecheck2, in its font, colour and alignment; the crossing strokes are drawn by
    ''' PBCheque_Paint, as they follow the displacement chosen through changelocation.
    ''' </summary>
    Private Sub addValuetoChecque(ByVal bmp As Bitmap, ByVal sKey As String, ByVal b As Boolean, ByVal fieldName As String)
        ' Empty text draws nothing. Vertical centring is fixed, and left or any other alignment
        ' keeps StringFormat's default near alignment.
        If String.IsNullOrEmpty(sKey) Then Exit Sub
        Dim sf As New StringFormat With {.LineAlignment = StringAlignment.Center}
        Select Case txtUnderlinecheck2.TextAlign
            Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                sf.Alignment = StringAlignment.Center
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                sf.Alignment = StringAlignment.Far
        End Select
        Using g As Graphics = Graphics.FromImage(bmp)
            ' The rectangle is the label's bounds moved into bitmap coordinates by subtracting
            ' PBCheque's position. For example, a label at (150, 80) over a picture at (20, 30) is
            ' drawn at (130, 50).
            g.DrawString(sKey, txtUnderlinecheck2.Font, New SolidBrush(txtUnderlinecheck2.ForeColor), New RectangleF(txtUnderlinecheck2.Left - PBCheque.Left, txtUnderlinecheck2.Top - PBCheque.Top, txtUnderlinecheck2.Width, txtUnderlinecheck2.Height), sf)
        End Using
    End Sub

    ''' <summary>
    ''' Draws the two crossing strokes only while CkBUnderline is checked, with a 2-pixel pen in the
    ''' colour named by sFontNameColor. Negative displacements are drawn as zero here, although
    ''' saverecordTemplate stores them unchanged. Example: with the picture at (20, 30), H 5 and V
    ''' 10, the first stroke runs from (25, 85) to (70, 40).
    ''' </summary>
    Private Sub PBCheque_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PBCheque.Paint
        If CkBUnderline.Checked Then
            Dim g As Graphics = e.Graphics
            Dim myBrush As SolidBrush = New SolidBrush(Color.FromName(CStr(sFontNameColor)))
            Dim MyPen As Pen = New Pen(myBrush, 2)
            Dim dH As Integer = 0
            Dim dV As Integer = 0

            If DisplacementH_L > 0 Then
                dH = DisplacementH_L
            End If

            If DisplacementV_L > 0 Then
                dV = DisplacementV_L
            End If
            g.DrawLine(MyPen, PBCheque.Location.X + dH, PBCheque.Location.Y + 45 + dV, PBCheque.Location.X + 45 + dH, PBCheque.Location.Y + dV)
            g.DrawLine(MyPen, PBCheque.Location.X + dH, PBCheque.Location.Y + 70 + dV, PBCheque.Location.X + 70 + dH, PBCheque.Location.Y + dV)
            MyPen.Dispose()
            myBrush.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Keeps the job's PrintAction (preview, printer or file) in printAction.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        printAction = e.PrintAction
    End Sub

    ''' <summary>
    ''' Prints the cheque as the preview shows it (ToolStripButton1_Click).
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Panel2 is rendered at its on-screen pixel size and drawn at the page origin.
        ' HasMorePages stays False, so one page is printed.
        Dim bmp As New Bitmap(Panel2.Width, Panel2.Height)
        Panel2.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
        e.Graphics.DrawImage(bmp, 0, 0)
    End Sub

    ''' <summary>
    ''' Prints the cheque on screen through frmPrinter in single mode, which marks it printed.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Text fields are passed as strings, while the date, amount, currency and crossing
        ' controls are passed as controls, together with the shared dt1 and dtbankfield tables and
        ' the current displacements as x1 and y1. Val turns an empty or non-numeric cheque number
        ' or id into 0.
        Try
            Dim frm As New frmPrinter
            frm.chqno = Val(txtChequeNo.Text)
            frm.id = Val(lblid.Text)
            frm.Bankid = cmbBank.ComboBox.SelectedValue
            frm.dt1 = dt1
            frm.dtbankfield = dtbankfield
            frm.PBCheque = PBCheque
            frm.x1 = DisplacementH_L
            frm.y1 = DisplacementV_L
            frm.CkBDate = CkBDate.Checked
            frm.txtdate = txtdate
            frm.txtduedate = txtduedate
            frm.txtPlace = txtPlace.Text
            frm.txtBeneficiaryName = txtBeneficiaryName.Text
            frm.txtAmount = txtAmount
            frm.cmbcurrency = cmbcurrency
            frm.txtCheckstatement = txtCheckstatement.Text
            frm.txtUnderlinecheck = txtUnderlinecheck
            frm.CkBUnderline = CkBUnderline
            frm.txtsignaturename = txtsignaturename.Text
            frm.txtAccountNo = txtAccountNo.Text
            frm.StartForm(False, 0)
            ' Only a saved cheque (id above zero) is checked, because AndAlso skips the query
            ' otherwise. The row is re-read so that the printed marker shows what the printer form
            ' recorded.
            If frm.id > 0 AndAlso objMain.GetChequesByID(frm.id).Rows(0).Item("Printed") = 1 Then
                PanelPrinted.Visible = True
                lblPrinted.Visible = True
            End If
            frm.Dispose()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' The chosen id is matched against the ids in dt, the register loaded for the current book.
    ''' iCount is the shared position that FillData and TSBPrintMulti_Click both read.
    ''' </summary>
    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        Using frmC As New frmChequeSearch
            Dim id As Double = frmC.StartForm(iNotebook)
            ' Zero means nothing was chosen; the view stays put when the id is not in dt.
            If id <> 0 Then
                For i = 0 To dt.Rows.Count - 1
                    If id = dt.Rows(i)("id") Then
                        iCount = i
                        FillData(iCount)
                        Exit For
                    End If
                Next
            End If
        End Using
    End Sub

    Private Sub btnCheckExchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckExchange.Click
        Try
            Using frmC As New frmBook
                ' A valid book reloads the register for that book through FillRegisterCheque.
                Dim iBook As Integer = frmC.startForm
                ' A cancelled picker returns -1 and leaves the current book.
                If iBook >= 0 Then
                    iNotebook = iBook
                    FillRegisterCheque()
                End If
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub btnNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotes.Click
        Try
            Using frmN As New FrmRegNotes
                ' The notes can be changed only while the cheque is being added or edited.
                sNotes = frmN.StartForm(sNotes, btnsave.Enabled)
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub txtAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        NumericTextWithDot(sender, e)
    End Sub

    Private Sub txtChequeNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChequeNo.KeyPress
        NumericText(sender, e)
    End Sub

    ''' <summary>
    ''' A double click on a field of the preview highlights it for the template
    ''' (saverecordTemplate saves the highlighted fields) and selects it.
    ''' </summary>
    Private Sub txtField2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccountNo2.DoubleClick, txtBeneficiaryName2.DoubleClick, txtCheckstatement2.DoubleClick, txtCorrectamount2.DoubleClick, txtCurrency2.DoubleClick, txtFractionalamount2.DoubleClick, txtFullamount2.DoubleClick, txtPlace2.DoubleClick, txtSpotting2.DoubleClick, txtUnderlinecheck2.DoubleClick, txtdate2.DoubleClick, txtduedate2.DoubleClick, txtsignaturename2.DoubleClick
        ' This exact colour is the marker that txtField2_MouseDown and saverecordTemplate compare
        ' against. A change to it must be made in every one of those comparisons.
        sender.BackColor = Color.FromArgb(70, 0, 255, 255)
        selectTemplateField(sender)
    End Sub

    ''' <summary>
    ''' Where the drag started, in the dragged label's own client coordinates. txtField2_MouseMove
    ''' measures every step from this point.
    ''' </summary>
    Private previousLocation As Point

    ''' <summary>
    ''' A highlighted field is selected and can be dragged; MouseMove and MouseUp are joined only
    ''' for the drag.
    ''' </summary>
    Private Sub txtField2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtAccountNo2.MouseDown, txtBeneficiaryName2.MouseDown, txtCheckstatement2.MouseDown, txtCorrectamount2.MouseDown, txtCurrency2.MouseDown, txtFractionalamount2.MouseDown, txtFullamount2.MouseDown, txtPlace2.MouseDown, txtSpotting2.MouseDown, txtUnderlinecheck2.MouseDown, txtdate2.MouseDown, txtduedate2.MouseDown, txtsignaturename2.MouseDown
        ' A label that is not highlighted ignores the press and cannot be dragged.
        If sender.BackColor <> Color.FromArgb(70, 0, 255, 255) Then Exit Sub
        selectTemplateField(sender)
        previousLocation = e.Location
        ' The handlers are attached to activeControl2, which selectTemplateField has just set to
        ' the sender. txtField2_MouseUp detaches them again.
        AddHandler activeControl2.MouseMove, AddressOf txtField2_MouseMove
        AddHandler activeControl2.MouseUp, AddressOf txtField2_MouseUp
    End Sub

    ''' <summary>
    ''' The cursor position is relative to the label, and the label moves with the cursor, so the
    ''' offset from the grab point is the step to apply. For example, grabbing at (5, 5) and moving
    ''' to (8, 4) shifts the label by (3, -1).
    ''' </summary>
    Private Sub txtField2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim p As Point = activeControl2.Location
        p.Offset(e.X - previousLocation.X, e.Y - previousLocation.Y)
        activeControl2.Location = p
    End Sub

    Private Sub txtField2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        RemoveHandler activeControl2.MouseMove, AddressOf txtField2_MouseMove
        RemoveHandler activeControl2.MouseUp, AddressOf txtField2_MouseUp
        ' Selecting again refreshes the position boxes with the dropped location in centimetres.
        selectTemplateField(activeControl2)
    End Sub

    ''' <summary>
    ''' Shows the controls disableTemplateControl hides, filled from the field: font size in
    ''' pixels, weight, position in centimetres from the cheque's corner, width in pixels.
    ''' </summary>
    Private Sub selectTemplateField(ByVal lbl As Label)
        ' activeControl2 is cleared first so that filling the boxes below fires their change
        ' handlers while those handlers exit early, instead of writing converted values back onto
        ' the label. It is set to lbl only after every box is filled.
        activeControl2 = Nothing
        txtfontsize.Text = lbl.Font.Size
        cmbLineweight.SelectedIndex = If(lbl.Font.Bold, 1, 0)
        txthorizontaldimension.Text = PixelToCentimeter(lbl.Location.X - PBCheque.Location.X)
        txtVerticaldimension.Text = PixelToCentimeter(lbl.Location.Y - PBCheque.Location.Y)
        txtwidth.Text = lbl.Width
        ' The items are left, right and centre; stored alignments may be top or middle ones.
        Select Case lbl.TextAlign
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight
                cmbAlignment.SelectedIndex = 1
            Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter
                cmbAlignment.SelectedIndex = 2
            ' Bottom-row values and all left values fall to item 0.
            Case Else
                cmbAlignment.SelectedIndex = 0
        End Select
        activeControl2 = lbl
        lblFont.Visible = True
        txtfontsize.Visible = True
        cmbLineweight.Visible = True
        lblx.Visible = True
        txthorizontaldimension.Visible = True
        lblY.Visible = True
        txtVerticaldimension.Visible = True
        lblWidth.Visible = True
        txtwidth.Visible = True
        lblAlignment.Visible = True
        cmbAlignment.Visible = True
        tslNote.Visible = False
        TSBSave.Visible = True
        TSBCancel.Visible = True
        TSBReset.Visible = True
        ToolStripLabel15.Visible = False
        ToolStripSeparator1.Visible = True
        ToolStripSeparator2.Visible = True
    End Sub

    Private Sub txtfontsize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfontsize.TextChanged
        Try
            If activeControl2 Is Nothing OrElse String.IsNullOrEmpty(txtfontsize.Text) Then Exit Sub
            ' The new font keeps the family and style and is built in pixel units, so the typed
            ' number is a pixel size. Text that CSng rejects is logged and ignored.
            activeControl2.Font = New Font(activeControl2.Font.FontFamily, CSng(txtfontsize.Text), activeControl2.Font.Style, GraphicsUnit.Pixel)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub cmbLineweight_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLineweight.SelectedIndexChanged
        ' Rebuilding the font sets the style to exactly bold or regular, so any other style bits
        ' are dropped. The size is reused in pixel units.
        If activeControl2 Is Nothing Then Exit Sub
        ' Item 0 is regular, item 1 bold.
        activeControl2.Font = New Font(activeControl2.Font.FontFamily, activeControl2.Font.Size, If(cmbLineweight.SelectedIndex = 1, FontStyle.Bold, FontStyle.Regular), GraphicsUnit.Pixel)
    End Sub

    Private Sub txthorizontaldimension_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txthorizontaldimension.TextChanged, txtVerticaldimension.TextChanged
        Try
            ' One handler serves both boxes, and the sender decides which edge moves. Empty text,
            ' or text that CDbl rejects such as a lone "-", leaves the label where it is. For
            ' example, 2.5 in the horizontal box places the label CentimeterToPixel(2.5) pixels to
            ' the right of PBCheque's left edge.
            If activeControl2 Is Nothing OrElse String.IsNullOrEmpty(sender.Text) Then Exit Sub
            ' Both boxes hold centimetres from the cheque's top-left corner.
            If sender Is txthorizontaldimension Then
                activeControl2.Left = PBCheque.Location.X + CentimeterToPixel(CDbl(txthorizontaldimension.Text))
            Else
                activeControl2.Top = PBCheque.Location.Y + CentimeterToPixel(CDbl(txtVerticaldimension.Text))
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub cmbAlignment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlignment.SelectedIndexChanged
        If activeControl2 Is Nothing Then Exit Sub
        ' Left, right, centre as the middle-row values (16, 64, 32) that the preview and the
        ' printers both read.
        Select Case cmbAlignment.SelectedIndex
            Case 1
                CType(activeControl2, Label).TextAlign = ContentAlignment.MiddleRight
            Case 2
                CType(activeControl2, Label).TextAlign = ContentAlignment.MiddleCenter
            Case Else
                CType(activeControl2, Label).TextAlign = ContentAlignment.MiddleLeft
        End Select
    End Sub

End Class
