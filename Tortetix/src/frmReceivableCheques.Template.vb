' Holds the cheque preview, layout editing and toolbar handlers of the received-cheque form.
' Layout editing runs as a cycle: double-clicking a field label on the cheque picture highlights
' it and shows the template toolbar, pressing a highlighted label starts a drag, the toolbar boxes
' change its font, alignment, place and width, and TSBSave writes the highlighted labels through
' objMain.Addbankrecfield before disableTemplateControl removes the highlights. The
' semi-transparent cyan back colour is the shared marker that the drag, save and reset code test
' for. The crossing strokes' shift lives in DisplacementH_L and DisplacementV_L, set through
' changelocation and read by painting, saving and printing. The other handlers open search, notes,
' book and print dialogs and reload the register afterwards.
Partial Public Class frmReceivableCheques
    Inherits System.Windows.Forms.Form

    Private Sub SearchClient() Handles btnClientName.Click
        Using frm As New frmClientsSearch()
            Dim sClientName As String = ""
            Dim dClientCode As Double = 0.0
            dClientCode = frm.StartForm(sClientName)
            ' txtClientName changes only when StartForm leaves a non-empty name in sClientName.
            If Not String.IsNullOrEmpty(sClientName) Then
                txtClientName.Text = sClientName
            End If
        End Using
    End Sub

    Private Sub PBCheque_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PBCheque.Paint
        ' When the crossing box is checked, two 2 px strokes in the receivable font colour run
        ' from the left edge up toward the top edge, 45 and 70 px on each axis, shifted by the
        ' displacements; negative displacements count as zero here. Coordinates add
        ' PBCheque.Location, as line1Start and line2Start do. Example: Location (10, 20),
        ' DisplacementH_L 5, DisplacementV_L -3 give dH 5 and dV 0, so the first stroke runs from
        ' (15, 65) to (60, 20).
        If CkBUnderline.Checked Then
            Dim g As Graphics = e.Graphics
            Dim myBrush As SolidBrush = New SolidBrush(Color.FromName(CStr(sFontNameColorReceivable)))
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

    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Keeps whether this run goes to a printer, a file or a preview in the shared printAction.
        printAction = e.PrintAction
    End Sub

    ''' <summary>
    ''' Prints the cheque as the preview shows it.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' The panel is captured at its screen size and drawn at the page's top-left; HasMorePages
        ' is never set, so each run prints one page.
        Dim bmp As New Bitmap(Panel2.Width, Panel2.Height)
        Panel2.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
        e.Graphics.DrawImage(bmp, 0, 0)
    End Sub

    Private Function CalculateHeight(Optional lbl As Label = Nothing) As Single
        ' Measures the text wrapped at the label's width and adds a 15 px margin; with no label
        ' passed, Label3 is measured. Example: text measuring 32.4 high returns 47.4.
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
    ''' Paints the crossing onto bmp, the preview bitmap that setAllFields builds: the two crossing
    ''' strokes along line1 and line2 (set by SetFieldPrperties) when CkBUnderline is checked, and,
    ''' when b is set, the crossing text sKey where the overlay label of fieldName sits. The
    ''' preview passes False, as that label already shows the text.
    ''' </summary>
    Private Sub addValuetoChecque(ByVal bmp As Bitmap, ByVal sKey As String, ByVal b As Boolean, ByVal fieldName As String)
        Dim myBrush As SolidBrush = New SolidBrush(Color.FromName(CStr(sFontNameColorReceivable)))
        Using g As Graphics = Graphics.FromImage(bmp)
            If CkBUnderline.Checked Then
                Dim MyPen As Pen = New Pen(myBrush, 2)
                g.DrawLine(MyPen, line1Start, line1End)
                g.DrawLine(MyPen, line2Start, line2End)
            End If
            ' The overlay label is found by name among PBCheque's children, fieldName plus "2", so
            ' "txtdate" finds txtdate2; without such a child no text is drawn, though the strokes
            ' still are.
            Dim lbl As Control = PBCheque.Controls(fieldName & "2")
            If b AndAlso Not String.IsNullOrEmpty(sKey) AndAlso lbl IsNot Nothing Then
                g.DrawString(sKey, lbl.Font, myBrush, New RectangleF(lbl.Location, lbl.Size))
            End If
        End Using
    End Sub

    Private Sub TSBSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBSave.Click
        ' A failing save has already been logged by saverecordTemplate, so the handler stops
        ' without the message; the message box shows only after a save that returned normally.
        Try
            saverecordTemplate()
        Catch ex As Exception
            Exit Sub
        End Try
        Using fMsg As New frmMessage
            fMsg.cBackColor = Color.Transparent
            fMsg.lblMessage.Text = "تمت العملية بنجاح "
            fMsg.ShowDialog()
        End Using
    End Sub

    ''' <summary>
    ''' Writes every field highlighted for layout editing (see txtField2_DoubleClick) to the bank's
    ''' layout with Addbankrecfield, positions in cm from the cheque picture's corner; the crossing
    ''' also carries its displacement. Same as FrmRegistercheks.saverecordTemplate.
    ''' </summary>
    Private Sub saverecordTemplate()
        Try
            ' Nothing is written when no field has been picked yet and both displacements are
            ' zero.
            If activeControl2 Is Nothing AndAlso DisplacementV_L = 0 AndAlso DisplacementH_L = 0 Then Exit Sub
            For Each lbl As Label In New Label() {txtBeneficiaryName2, txtdate2, txtPlace2, txtCurrency2, txtCheckstatement2, txtsignaturename2, txtduedate2, txtAccountNo2, txtUnderlinecheck2, txtFullamount2, txtCorrectamount2, txtFractionalamount2, txtSpotting2}
                ' The crossing is also written when either displacement is nonzero, negative too.
                Dim bUnderline As Boolean = lbl Is txtUnderlinecheck2 AndAlso (DisplacementV_L <> 0 Or DisplacementH_L <> 0)
                ' A label is written when it is visible and carries the editing highlight; the
                ' colour must match the one txtField2_DoubleClick sets exactly for this compare to
                ' hold.
                If (lbl.Visible AndAlso lbl.BackColor = Color.FromArgb(70, 0, 255, 255)) Or bUnderline Then
                    Dim objBankfieldesc As New clsFields
                    ' The layout row is named after the input control: txtdate2 -> txtdate.
                    objBankfieldesc.Fieldname = lbl.Name.Substring(0, lbl.Name.Length - 1)
                    objBankfieldesc.fontsize = lbl.Font.Size
                    ' Lineweight takes the FontStyle value, so regular is 0 and bold 1, the
                    ' indexes cmbLineweight and ShowTemplateValues use.
                    objBankfieldesc.Lineweight = lbl.Font.Style
                    ' Offsets are taken from PBCheque's location, so moving the picture on the
                    ' form leaves the stored layout unchanged; width stays in pixels while the
                    ' offsets go through PixelToCentimeter.
                    objBankfieldesc.horizontaldimension = PixelToCentimeter(lbl.Location.X - PBCheque.Location.X)
                    objBankfieldesc.Verticaldimension = PixelToCentimeter(lbl.Location.Y - PBCheque.Location.Y)
                    objBankfieldesc.width = lbl.Width
                    objBankfieldesc.Linespacing = 0
                    objBankfieldesc.Alignment = lbl.TextAlign
                    ' DateSeparated is 1 only on the date row and only while bDateSeparated is
                    ' set.
                    objBankfieldesc.DateSeparated = If(lbl Is txtdate2 AndAlso bDateSeparated, 1, 0)
                    If lbl Is txtUnderlinecheck2 Then
                        objBankfieldesc.DisplacementV = DisplacementV_L
                        objBankfieldesc.DisplacementH = DisplacementH_L
                    End If
                    ' One Addbankrecfield call per chosen label, keyed by the bank in cmbBank. The
                    ' first failing call ends the loop, and the exception is logged and rethrown
                    ' so TSBSave_Click skips its message.
                    objMain.Addbankrecfield(objBankfieldesc, cmbBank.ComboBox.SelectedValue)
                End If
            Next
            ' Highlights are cleared only after a full pass, so a failed save keeps them and
            ' saving again retries the same fields.
            disableTemplateControl()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Leaves layout editing: hides the template toolbar and removes every field highlight.
    ''' </summary>
    Private Sub disableTemplateControl()
        ' Hides the same seventeen toolbar items that txtField2_DoubleClick shows.
        For Each item As ToolStripItem In New ToolStripItem() {lblFont, txtfontsize, lblAlignment, cmbAlignment, lblweight, cmbLineweight, ToolStripSeparator2, lblx, txthorizontaldimension, lblY, txtVerticaldimension, lblWidth, txtwidth, ToolStripSeparator1, TSBSave, TSBCancel, TSBReset}
            item.Visible = False
        Next
        ' The note shows only while a cheque is being entered, as EnableToolBar sets it.
        tslNote.Visible = btnsave.Enabled
        ToolStripLabel15.Visible = True
        ' Setting the back colour to Transparent removes the marker that saverecordTemplate and
        ' the drag test for, so no field stays chosen; activeControl2 keeps its last value, so a
        ' later save does not take the early exit.
        For Each lbl As Label In New Label() {txtBeneficiaryName2, txtUnderlinecheck2, txtAccountNo2, txtduedate2, txtsignaturename2, txtCheckstatement2, txtCurrency2, txtPlace2, txtdate2, txtFullamount2, txtCorrectamount2, txtFractionalamount2, txtSpotting2}
            lbl.BackColor = Color.Transparent
        Next
    End Sub

    ''' <summary>
    ''' Cancel drops the unsaved moves: the fields go back to the stored layout.
    ''' </summary>
    Private Sub TSBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBCancel.Click
        disableTemplateControl()
        ' The stored layout is re-applied only when the bank has rows in dtbankfield; with none,
        ' the fields stay where they were moved.
        If dtbankfield.Rows.Count > 0 Then setAllFields()
    End Sub

    ''' <summary>
    ''' Deletes the bank's stored layout (after the usual two prompts) and redraws the cheque with
    ''' the bank's original field places.
    ''' </summary>
    Private Sub TSBReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBReset.Click
        Try
            ' Deletion runs only when the first prompt is answered Yes and the second No; any
            ' other answer keeps the stored layout.
            If MessageBox.Show("حذف نموذج الحقل ", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = DialogResult.Yes Then
                If MessageBox.Show("التراجع عن الحذف", "تنبيه", MessageBoxButtons.YesNo, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading) = DialogResult.No Then
                    objMain.deletebankrecfield(cmbBank.ComboBox.SelectedValue, "")
                    disableTemplateControl()
                    ' The shifts go back to zero so the crossing loses its offset along with the
                    ' deleted layout.
                    DisplacementV_L = 0
                    DisplacementH_L = 0
                    ' The bank handler reloads the layout and redraws every field; after an Add it
                    ' also writes the next cheque number, so the number on screen is put back.
                    Dim sChequeNo As String = txtChequeNo.Text
                    cmbBank_SelectedIndexChanged(cmbBank, EventArgs.Empty)
                    txtChequeNo.Text = sChequeNo
                End If
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a field on the cheque picks it for layout editing: it gets the highlight
    ''' that saverecordTemplate saves, and the template toolbar shows its values.
    ''' </summary>
    Private Sub txtField2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAccountNo2.DoubleClick, txtBeneficiaryName2.DoubleClick, txtCheckstatement2.DoubleClick, txtCorrectamount2.DoubleClick, txtCurrency2.DoubleClick, txtFractionalamount2.DoubleClick, txtFullamount2.DoubleClick, txtPlace2.DoubleClick, txtSpotting2.DoubleClick, txtUnderlinecheck2.DoubleClick, txtdate2.DoubleClick, txtduedate2.DoubleClick, txtsignaturename2.DoubleClick
        ' Earlier picked fields keep their highlight, so several fields can be marked and then
        ' saved together.
        activeControl2 = sender
        activeControl2.BackColor = Color.FromArgb(70, 0, 255, 255)
        For Each item As ToolStripItem In New ToolStripItem() {lblFont, txtfontsize, lblAlignment, cmbAlignment, lblweight, cmbLineweight, ToolStripSeparator2, lblx, txthorizontaldimension, lblY, txtVerticaldimension, lblWidth, txtwidth, ToolStripSeparator1, TSBSave, TSBCancel, TSBReset}
            item.Visible = True
        Next
        tslNote.Visible = False
        ToolStripLabel15.Visible = False
        ShowTemplateValues()
    End Sub

    ''' <summary>
    ''' Fills the template toolbar from activeControl2. bfirst keeps the toolbar's change handlers
    ''' from writing the values straight back.
    ''' </summary>
    Private Sub ShowTemplateValues()
        bfirst = True
        Dim lbl As Label = activeControl2
        txtfontsize.Text = lbl.Font.Size
        ' Bold shows as index 1 and anything else as 0, matching the FontStyle value cmbLineweight
        ' writes back.
        cmbLineweight.SelectedIndex = If(lbl.Font.Bold, 1, 0)
        ' Any left alignment shows as 0, any right alignment as 1, and top, middle or bottom
        ' centre as 2.
        Select Case lbl.TextAlign
            Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                cmbAlignment.SelectedIndex = 0
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                cmbAlignment.SelectedIndex = 1
            Case Else
                cmbAlignment.SelectedIndex = 2
        End Select
        ' Shows the same cm offsets from PBCheque's corner that saverecordTemplate stores.
        txthorizontaldimension.Text = PixelToCentimeter(lbl.Location.X - PBCheque.Location.X)
        txtVerticaldimension.Text = PixelToCentimeter(lbl.Location.Y - PBCheque.Location.Y)
        txtwidth.Text = lbl.Width
        bfirst = False
    End Sub

    ''' <summary>
    ''' A highlighted field can be dragged with the mouse; MouseMove and MouseUp are joined only for
    ''' the drag.
    ''' </summary>
    Private Sub txtField2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtAccountNo2.MouseDown, txtBeneficiaryName2.MouseDown, txtCheckstatement2.MouseDown, txtCorrectamount2.MouseDown, txtCurrency2.MouseDown, txtFractionalamount2.MouseDown, txtFullamount2.MouseDown, txtPlace2.MouseDown, txtSpotting2.MouseDown, txtUnderlinecheck2.MouseDown, txtdate2.MouseDown, txtduedate2.MouseDown, txtsignaturename2.MouseDown
        ' Only a highlighted label can be dragged; a press on any other label is ignored.
        If sender.BackColor <> Color.FromArgb(70, 0, 255, 255) Then Exit Sub
        activeControl1 = sender
        activeControl2 = sender
        ' The grab point is in the label's own coordinates, the same frame as MouseMove's
        ' e.Location.
        previousLocation = e.Location
        ' Move and up handlers are joined on each press and dropped on release, so moving the
        ' mouse with no button held leaves the label in place.
        AddHandler activeControl1.MouseMove, AddressOf txtField2_MouseMove
        AddHandler activeControl1.MouseUp, AddressOf txtField2_MouseUp
    End Sub

    Private Sub txtField2_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim p As Point = activeControl1.Location
        ' Shifting by the pointer's offset from the grab point keeps that point under the cursor:
        ' grabbed at (5, 4), a move reported at (8, 10) shifts the label by (3, 6), after which
        ' the pointer is again at (5, 4) in the label's frame.
        p.Offset(e.X - previousLocation.X, e.Y - previousLocation.Y)
        activeControl1.Location = p
    End Sub

    Private Sub txtField2_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        RemoveHandler activeControl1.MouseMove, AddressOf txtField2_MouseMove
        RemoveHandler activeControl1.MouseUp, AddressOf txtField2_MouseUp
        ' The toolbar is refreshed after the drop so its boxes show the new place in centimetres.
        ShowTemplateValues()
    End Sub

    Private Sub txtfontsize_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfontsize.TextChanged
        Try
            If bfirst OrElse activeControl2 Is Nothing OrElse String.IsNullOrEmpty(txtfontsize.Text) Then Exit Sub
            ' The size is applied in pixel units, keeping the family and style; text that is not a
            ' number fails in CSng and is only logged.
            activeControl2.Font = New System.Drawing.Font(activeControl2.Font.FontFamily, CSng(txtfontsize.Text), activeControl2.Font.Style, GraphicsUnit.Pixel)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub cmbLineweight_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLineweight.SelectedIndexChanged
        If bfirst OrElse activeControl2 Is Nothing Then Exit Sub
        ' Index 0 is regular and 1 bold, the FontStyle values saved as Lineweight.
        activeControl2.Font = New System.Drawing.Font(activeControl2.Font, CType(cmbLineweight.SelectedIndex, FontStyle))
    End Sub

    Private Sub cmbAlignment_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAlignment.SelectedIndexChanged
        If bfirst OrElse activeControl2 Is Nothing OrElse cmbAlignment.SelectedIndex < 0 Then Exit Sub
        ' Left, right, centre as the middle-row values (16, 64, 32) that the screen and the
        ' printer both read.
        CType(activeControl2, Label).TextAlign = New ContentAlignment() {ContentAlignment.MiddleLeft, ContentAlignment.MiddleRight, ContentAlignment.MiddleCenter}(cmbAlignment.SelectedIndex)
    End Sub

    Private Sub txthorizontaldimension_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txthorizontaldimension.TextChanged, txtVerticaldimension.TextChanged
        Try
            ' sender.Text is read late bound, so one handler serves both dimension boxes.
            If bfirst OrElse activeControl2 Is Nothing OrElse String.IsNullOrEmpty(sender.Text) Then Exit Sub
            ' The boxes hold centimetres from the cheque picture's corner.
            If sender Is txthorizontaldimension Then
                ' Converting back to pixels adds PBCheque's location, the reverse of what
                ' ShowTemplateValues shows.
                activeControl2.Left = PBCheque.Location.X + CentimeterToPixel(CDbl(txthorizontaldimension.Text))
            Else
                activeControl2.Top = PBCheque.Location.Y + CentimeterToPixel(CDbl(txtVerticaldimension.Text))
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub txtwidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwidth.TextChanged
        Try
            If bfirst OrElse activeControl2 Is Nothing OrElse String.IsNullOrEmpty(txtwidth.Text) Then Exit Sub
            ' Width is taken in pixels as typed; text that is not a whole number fails in CInt and
            ' is only logged.
            activeControl2.Width = CInt(txtwidth.Text)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' While a cheque is being entered, a click near a crossing stroke opens changelocation to
    ''' shift the strokes; the shift is saved with the layout.
    ''' </summary>
    Private Sub PBCheque_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PBCheque.MouseDown
        ' The strokes can be shifted only while btnsave is enabled.
        If btnsave.Enabled = False Then Exit Sub
        ' IsNearLine measures against the whole line through each stroke's ends, so a click beyond
        ' a stroke's end but close to its line still counts.
        If IsNearLine(e.Location, line1Start, line1End) Or IsNearLine(e.Location, line2Start, line2End) Then
            Using fchange As New changelocation
                ' An empty list leaves everything as it was; otherwise item 0 is the horizontal
                ' shift and item 1 the vertical.
                Dim dis As ArrayList = fchange.StartForm(DisplacementH_L, DisplacementV_L)
                If dis.Count > 0 Then
                    ' Save, Cancel and Reset appear so the shift can be stored; once either shift
                    ' is nonzero, saverecordTemplate writes the crossing row.
                    TSBSave.Visible = True
                    TSBCancel.Visible = True
                    TSBReset.Visible = True
                    DisplacementH_L = dis(0)
                    DisplacementV_L = dis(1)
                    ' Example: Location (10, 20), shifts 5 and 3 give line1 from (15, 68) to (85,
                    ' -2) and line2 from (15, 93) to (85, 23).
                    line1Start = New Point(PBCheque.Location.X + DisplacementH_L, PBCheque.Location.Y + 45 + DisplacementV_L)
                    line1End = New Point(PBCheque.Location.X + 45 + DisplacementH_L + 25, PBCheque.Location.Y + DisplacementV_L - 25)
                    line2Start = New Point(PBCheque.Location.X + DisplacementH_L, PBCheque.Location.Y + 70 + DisplacementV_L)
                    line2End = New Point(PBCheque.Location.X + 70 + DisplacementH_L, PBCheque.Location.Y + DisplacementV_L)
                    ' Invalidate raises Paint, which redraws the strokes with the new shifts.
                    PBCheque.Invalidate()
                End If
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Distance from the point to the line through the two points, within 10 px (as in
    ''' FrmRegistercheks).
    ''' </summary>
    Private Function IsNearLine(ByVal point As Point, ByVal linePt1 As Point, ByVal linePt2 As Point) As Boolean
        ' Point-to-line distance: |(y2-y1)x - (x2-x1)y + x2y1 - y2x1| divided by the segment
        ' length. Example: line (0, 0)-(10, 0) and point (5, 7) give |0 - 70 + 0 - 0| / 10 = 7,
        ' which is within 10, so the click counts.
        Dim distance As Single = Math.Abs((linePt2.Y - linePt1.Y) * point.X - (linePt2.X - linePt1.X) * point.Y + linePt2.X * linePt1.Y - linePt2.Y * linePt1.X) / Math.Sqrt((linePt2.Y - linePt1.Y) ^ 2 + (linePt2.X - linePt1.X) ^ 2)
        Return distance <= 10
    End Function

    Private Sub txtAmount_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmount.KeyPress
        NumericTextWithDot(sender, e)
    End Sub

    Private Sub txtChequeNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChequeNo.KeyPress
        NumericText(sender, e)
    End Sub

    Private Sub btnBeneficiaryName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBeneficiaryName.Click
        Using f As New frmPayessSearch
            Dim SelectedName As String = ""
            f.StartForm(SelectedName)
            ' The beneficiary box changes only when StartForm leaves a non-empty name in
            ' SelectedName.
            If Not String.IsNullOrEmpty(SelectedName) Then
                txtBeneficiaryName.Text = SelectedName
            End If
        End Using
    End Sub

    Private Sub btnCostCenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCostCenter.Click
        Try
            Using f As New frmCostCenterSearch
                Dim SelectedName As String = ""
                Dim id As Double = f.StartForm(SelectedName)
                If Not String.IsNullOrEmpty(SelectedName) Then
                    txtCostCenter.Text = SelectedName
                    ' saverecord reads the id from Tag.
                    txtCostCenter.Tag = id
                End If
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the received-cheque search with this client's name filled in.
    ''' </summary>
    Private Sub btntpcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntpcc.Click
        Try
            Using frm As New frmReceivableCheqTableSearch
                frm.ClientName = txtClientName.Text.Trim
                frm.ShowDialog()
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub btnNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNotes.Click
        Try
            ' The notes can be edited only while the cheque is being added or edited.
            Using frmN As New FrmRegNotes
                ' sNotes is replaced with whatever StartForm returns, whether or not editing was
                ' allowed.
                sNotes = frmN.StartForm(sNotes, btnsave.Enabled)
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Switches to another received-cheque book; -1 (closed without choosing) keeps this one.
    ''' </summary>
    Private Sub btnCheckExchange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckExchange.Click
        Try
            Using frmC As New frmBookPayable
                frmC.bReceivable = True
                Dim iBook As Integer = frmC.startForm()
                If iBook >= 0 Then
                    iNotebook = iBook
                    ' The register is reloaded for the newly chosen book.
                    FillRegisterCheque()
                End If
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Finds a cheque of this book and shows it; 0 means nothing was chosen.
    ''' </summary>
    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        Try
            Dim id As Double
            Using frmS As New frmReceivableChequeSearch
                id = frmS.StartForm(iNotebook)
            End Using
            If id <> 0 Then
                ' The id is found by a linear scan of the loaded dt; iCount becomes that row's
                ' index so the record navigation continues from it, and an id not in dt leaves the
                ' shown cheque unchanged.
                For i As Integer = 0 To dt.Rows.Count - 1
                    If id = dt.Rows(i)("id") Then
                        iCount = i
                        FillData(iCount)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a new cheque from the one shown: its fields stay, with a new counter and cheque
    ''' number, status pending and no printed mark.
    ''' </summary>
    Private Sub btnrepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrepeat.Click
        Try
            ' With iDateValidUntil at zero or below, a message is shown and nothing changes.
            If iDateValidUntil <= 0 Then
                MsgBox("هذا الإجراء غير ممكن حالياً .. يرجى تفعيل النسخة ")
                Exit Sub
            End If
            btnNotes.BackColor = Color.DarkKhaki
            BAdd = True
            ' Only the counter is renewed; the other fields keep the shown cheque's values.
            lblCounter.Text = objMain.GetNextReceivableChequesNo(iNotebook)
            EnableDisableControl(False)
            EnableToolBar(True, False, False, False, False, False, False, False, False, False, True, False, False)
            cmbBank.Select()
            cmbChequeStatus.SelectedIndex = 0
            ' A new cheque number is fetched only when a bank is chosen, SelectedValue above 0;
            ' otherwise the old number stays.
            If cmbBank.ComboBox.SelectedValue > 0 Then
                txtChequeNo.Text = objMain.GetNextReceivableChequeNo(cmbBank.ComboBox.SelectedValue, iNotebook)
            End If
            lblPrinted.Visible = False
            PanelPrinted.Visible = False
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub TSBAddMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBAddMulti.Click
        Try
            ' Licence type 1 outside the demo only shows frmInfo and stops.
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
            Using frm As New frmReceivableMultiAdd
                frm.sBankvalue = cmbBank.ComboBox.SelectedValue
                frm.iNotebook = iNotebook
                frm.cmbcurrency = cmbcurrency.SelectedValue
                ' The register and frmM are refreshed only when the dialog ends with OK.
                If frm.ShowDialog() = DialogResult.OK Then
                    FillRegisterCheque()
                    frmM.fillChequeWaitNo()
                End If
            End Using
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the cheque on the screen through frmPrinter, with the receivable settings and the
    ''' bank's layout; frmPrinter marks it printed.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            ' Nothing prints until the bank has a stored layout in dtbankfield.
            If dtbankfield.Rows.Count = 0 Then Exit Sub
            Dim frm As New frmPrinter
            frm.bReceivable = True
            ' Val takes the text's leading number and gives 0 when there is none.
            frm.chqno = Val(txtChequeNo.Text)
            frm.id = Val(lblid.Text)
            frm.Bankid = cmbBank.ComboBox.SelectedValue
            frm.dt1 = dt1
            frm.dtbankfield = dtbankfield
            ' The picture box and currency combo are handed over as the live controls; the other
            ' fields go as their current values.
            frm.PBCheque = PBCheque
            frm.x1 = DisplacementH_L
            frm.y1 = DisplacementV_L
            frm.CkBDate = CkBDate.Checked
            frm.txtdate.Value = txtdate.Value
            frm.txtPlace = txtPlace.Text
            frm.txtBeneficiaryName = txtBeneficiaryName.Text
            frm.txtAmount.Text = txtAmount.Text
            frm.cmbcurrency = cmbcurrency
            frm.txtCheckstatement = txtCheckstatement.Text
            frm.txtUnderlinecheck.Text = txtUnderlinecheck.Text
            frm.CkBUnderline.Checked = CkBUnderline.Checked
            frm.txtsignaturename = txtsignaturename.Text
            frm.txtduedate.Value = txtduedate.Value
            frm.txtAccountNo = txtAccountNo.Text
            frm.StartForm(False, 0)
            frm.Dispose()
            ' Afterward, the printed mark is brought in line with the reloaded record.
            ShowPrinted()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub TSBPrintMulti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBPrintMulti.Click
        Try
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
            Using frm As New frmPrintMultiCheque
                frm.bReceivable = True
                frm.ShowDialog()
            End Using
            ' The shown cheque's printed mark is refreshed after the multi-print dialog closes.
            ShowPrinted()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads the book after printing so the shown cheque's printed mark follows what was
    ''' printed.
    ''' </summary>
    Private Sub ShowPrinted()
        ' dt is replaced, so row indexes such as iCount now refer to the reloaded table.
        dt = objMain.GetReceivableCheques(iNotebook)
        ' Val gives 0 when lblid holds no number, so the select then looks for id 0; no match
        ' leaves the mark as it was.
        Dim rows() As DataRow = dt.Select("id=" & Val(lblid.Text))
        If rows.Length = 0 Then Exit Sub
        ' The cheque counts as printed only when Printed is not DBNull and equals 1.
        Dim bPrinted As Boolean = IsDBNull(rows(0).Item("Printed")) = False AndAlso rows(0).Item("Printed") = 1
        lblPrinted.Visible = bPrinted
        PanelPrinted.Visible = bPrinted
    End Sub

End Class
