''' <summary>
''' Edits and stores a single header record made of four text lines, each with its own font and
''' alignment, plus a logo image path and logo position. FillControl reads the record when the form
''' loads. An empty result puts the form in add mode through badd; otherwise it fills the controls
''' and remembers the row's id for a later update. The alignment buttons, font dialogs and logo
''' browser change only the controls and LogoAlgin. btnSave_Click then sends those control values to
''' objMain as an add or an update, shows a message and closes the form. LogoAlgin is shared by the
''' logo alignment routines, the tab switch handler and both save paths.
''' </summary>
Public Class frmHeader
    Dim dt As New DataTable
    ''' <summary>
    ''' True means no stored row exists, so Save adds one. False means Save updates the row whose
    ''' key is held in id.
    ''' </summary>
    Dim badd As Boolean = True
    Dim id As Integer
    ''' <summary>
    ''' Logo position code: 2 is center, 1 is left and 0 is right. This numbering differs from
    ''' HorizontalAlignment, where Left is 0, Right is 1 and Center is 2.
    ''' </summary>
    Dim LogoAlgin As Integer = 2

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub btnAlignRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlignRight.Click
        ' The button named Right sets HorizontalAlignment.Left, and the Left button below sets
        ' Right. FillControl and the tab handler select buttons using the same pairing, so any
        ' change to it must be made in all three places.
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

    Private Sub btnfont1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont1.Click
        Dim newFont As New FontDialog
        ' The dialog opens on the box's current font. Any result other than Cancel applies the
        ' chosen font, and this pattern repeats for boxes 2 to 4.
        newFont.Font = txt1.Font

        Dim res As DialogResult = newFont.ShowDialog()
        If res <> Windows.Forms.DialogResult.Cancel Then
            txt1.Font = newFont.Font
        End If
    End Sub

    Private Sub btnfont2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont2.Click
        Dim newFont As New FontDialog
        newFont.Font = txt2.Font

        Dim res As DialogResult = newFont.ShowDialog()
        If res <> Windows.Forms.DialogResult.Cancel Then
            txt2.Font = newFont.Font
        End If
    End Sub

    Private Sub btnfont3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont3.Click
        Dim newFont As New FontDialog
        newFont.Font = txt3.Font

        Dim res As DialogResult = newFont.ShowDialog()
        If res <> Windows.Forms.DialogResult.Cancel Then
            txt3.Font = newFont.Font
        End If
    End Sub

    Private Sub btnfont4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont4.Click
        Dim newFont As New FontDialog
        newFont.Font = txt4.Font

        Dim res As DialogResult = newFont.ShowDialog()
        If res <> Windows.Forms.DialogResult.Cancel Then
            txt4.Font = newFont.Font
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            Dim open As New OpenFileDialog()
            open.AddExtension = True
            open.CheckFileExists = True
            open.CheckPathExists = True
            open.Filter = "Image Files (*.png;*.jpg )|*.png;*.jpg"
            ' The dialog result is ignored. A new dialog starts with an empty FileName, so a
            ' cancelled dialog leaves FileName empty and the block below is skipped.
            open.ShowDialog()

            If open.FileName <> "" Then
                Dim originalImage As Image = Nothing
                Dim thumbImage As Image = Nothing


                originalImage = Image.FromFile(open.FileName, True)

                txtLogoPath.Text = open.FileName

                ' The picture box is resized to the image's pixel size before centering, because
                ' the alignment routines position it by its width.
                PictureBox1.Width = originalImage.Width
                PictureBox1.Height = originalImage.Height
                Dim oldImage As Image = PictureBox1.Image
                PictureBox1.Image = originalImage
                ' The previous image is disposed only after the new one is assigned, so the box
                ' never shows a disposed image.
                If oldImage IsNot Nothing Then oldImage.Dispose()

                ' Every newly browsed logo is re-centered, which also resets LogoAlgin to 2.
                btnAlignCenterImage_Click(sender, e)
            End If
        Catch ex As Exception
            ' Any failure, such as a file that is not a valid image, is written to the log. The
            ' form state stays as it was before the failing step.
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnAlignCenterImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlignCenterImage.Click
        AlignCenterImage()
    End Sub

    ' This Function is used to Align the Logo to Center
    Private Sub AlignCenterImage()
        Dim NewLocation As New Point
        'Set the location of the PictureBox1 control.
        NewLocation.X = PictureBox1.Location.X
        NewLocation.Y = PictureBox1.Location.Y

        ' Only X changes; Y keeps its current value. With Panel1 400 wide and the picture 100
        ' wide, X = (400 - 100) \ 2 = 150. A picture wider than the panel gets a negative X, for
        ' example (200 - 300) \ 2 = -50.
        NewLocation.X = (Panel1.Width - PictureBox1.Width) \ 2
        PictureBox1.Location = NewLocation
        LogoAlgin = 2
    End Sub

    Private Sub btnAlignLeftImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlignLeftImage.Click
        AlignLeftImage()
    End Sub

    ' This Function is used to Align the Logo to Left
    Private Sub AlignLeftImage()
        Dim NewLocation As New Point
        'Set the location of the PictureBox1 control.
        NewLocation.X = PictureBox1.Location.X
        NewLocation.Y = PictureBox1.Location.Y

        ' Left alignment pins the picture to the panel's left edge and keeps its current Y.
        NewLocation.X = 0
        PictureBox1.Location = NewLocation
        LogoAlgin = 1
    End Sub

    Private Sub btnAlignRightImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlignRightImage.Click
        AlignRightImage()
    End Sub

    ' This Function is used to Align the Logo to Right
    Private Sub AlignRightImage()
        Dim NewLocation As New Point
        'Set the location of the PictureBox1 control.
        NewLocation.X = PictureBox1.Location.X
        NewLocation.Y = PictureBox1.Location.Y
        ' With Panel1 400 wide and the picture 100 wide, X = 300, so the picture's right edge
        ' meets the panel's right edge.
        NewLocation.X = Panel1.Width - PictureBox1.Width
        PictureBox1.Location = NewLocation
        LogoAlgin = 0
    End Sub

    Private Sub frmHeader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' FillControl rethrows its exceptions, so any failure while reading or applying the
            ' stored row ends up in the catch below.
            FillControl()
        Catch ex As Exception
            ' A load failure is logged, and Save is disabled if the stored row could not be read.
            ' The form still opens with its designer defaults.
            If badd Then btnSave.Enabled = False
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try

            ' Each alignment is saved as its HorizontalAlignment integer value, for example 2 for
            ' Center. FillControl assigns the stored integer back to TextAlign.
            Dim txtAlign1 As Integer = txt1.TextAlign
            Dim txtAlign2 As Integer = txt2.TextAlign
            Dim txtAlign3 As Integer = txt3.TextAlign
            Dim txtAlign4 As Integer = txt4.TextAlign

            If badd Then
                ' Add takes LogoAlgin before the logo path, while Update takes the path before
                ' LogoAlgin and then id. Keep each argument list matching its own signature.
                objMain.AddPaymentVoucherHeader(txt1.Text.Trim, _
                                   txt2.Text.Trim, _
                                   txt3.Text.Trim, _
                                   txt4.Text.Trim, _
                                   ConvertFont.ConvertToString(txt1.Font), _
                                   ConvertFont.ConvertToString(txt2.Font), _
                                   ConvertFont.ConvertToString(txt3.Font), _
                                   ConvertFont.ConvertToString(txt4.Font), _
                                   txtAlign1, txtAlign2, txtAlign3, txtAlign4, LogoAlgin, txtLogoPath.Text.Trim)
                ' Reloading after the add switches badd to False and picks up the new row's id.
                FillControl()
            Else
                objMain.UpdatePaymentVoucherHeader(txt1.Text.Trim, _
                                   txt2.Text.Trim, _
                                   txt3.Text.Trim, _
                                   txt4.Text.Trim, _
                                   ConvertFont.ConvertToString(txt1.Font), _
                                   ConvertFont.ConvertToString(txt2.Font), _
                                   ConvertFont.ConvertToString(txt3.Font), _
                                   ConvertFont.ConvertToString(txt4.Font), _
                                   txtAlign1, _
                                   txtAlign2, _
                                   txtAlign3, txtAlign4, txtLogoPath.Text.Trim, LogoAlgin, id)

            End If
            ' A success message is shown modally, and the form closes only after it is dismissed.
            ' The Using block disposes the message form.
            Using toturial As New frmMessage
                toturial.cBackColor = Color.Transparent
                toturial.lblMessage.Text = "تم العملية بنجاح "
                toturial.ShowDialog()
            End Using

            Me.Close()
        Catch ex As Exception
            ' A save failure is logged after the failure notice. The form stays open.
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        End Try
    End Sub

    Private Sub FillControl()
        Try
            ' Only the first row of the result is used.
            dt = objMain.GetPaymentVoucherHeader()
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
                ' With an empty store, the center text and center logo buttons are highlighted to
                ' match the defaults set here.
                btnAlignCenter.Select()
                btnAlignCenterImage.Select()
                txtLogoPath.Text = String.Empty
                ' Clearing txtLogoPath above has already raised its TextChanged handler, which
                ' also clears the picture.
                PictureBox1.Image = Nothing
                LogoAlgin = 2
            Else
                badd = False
                ' This id identifies the row that Save later updates.
                id = dt.Rows(0)("id")

                txt1.Text = dt.Rows(0)("txt1")
                ' Fonts are stored as strings produced by ConvertFont.ConvertToString in
                ' btnSave_Click, and are converted back here and cast to Font.
                txt1.Font = DirectCast(ConvertFont.ConvertFromString(dt.Rows(0)("txtFont1")), System.Drawing.Font)


                txt2.Text = dt.Rows(0)("txt2")
                txt2.Font = DirectCast(ConvertFont.ConvertFromString(dt.Rows(0)("txtFont2")), System.Drawing.Font)

                txt3.Text = dt.Rows(0)("txt3")
                txt3.Font = DirectCast(ConvertFont.ConvertFromString(dt.Rows(0)("txtFont3")), System.Drawing.Font)

                txt4.Text = dt.Rows(0)("txt4")
                txt4.Font = DirectCast(ConvertFont.ConvertFromString(dt.Rows(0)("txtFont4")), System.Drawing.Font)

                txt1.TextAlign = dt.Rows(0)("txtAlign1")
                txt2.TextAlign = dt.Rows(0)("txtAlign1")
                txt3.TextAlign = dt.Rows(0)("txtAlign1")
                txt4.TextAlign = dt.Rows(0)("txtAlign1")

                ' The highlighted text alignment button follows txt4's alignment, using the
                ' swapped Left/Right button pairing.
                If txt4.TextAlign = HorizontalAlignment.Center Then
                    btnAlignCenter.Select()

                ElseIf txt4.TextAlign = HorizontalAlignment.Left Then
                    btnAlignRight.Select()
                Else
                    btnAlignLeft.Select()

                End If

                txtLogoPath.Text = dt.Rows(0)("logoPath")

                If Not String.IsNullOrEmpty(txtLogoPath.Text) Then
                    ' A stored path to a file that no longer exists leaves the picture empty but
                    ' keeps the path in the text box.
                    If (System.IO.File.Exists(txtLogoPath.Text)) Then

                        Dim originalImage As Image = Nothing
                        Dim thumbImage As Image = Nothing


                        originalImage = Image.FromFile(txtLogoPath.Text, True)
                        PictureBox1.Width = originalImage.Width
                        PictureBox1.Height = originalImage.Height
                        Dim oldImage As Image = PictureBox1.Image
                        PictureBox1.Image = originalImage
                        If oldImage IsNot Nothing Then oldImage.Dispose()


                    End If
                End If

                ' This code is applied to the picture only when the logo tab is shown, through
                ' TabControl1_SelectedIndexChanged.
                LogoAlgin = dt.Rows(0)("LogoAlign")
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Tab index 1 holds the logo. Showing it re-positions the picture from LogoAlgin and
        ' highlights the matching button. Any other tab re-highlights the text alignment button
        ' that matches txt4.
        If TabControl1.SelectedIndex = 1 Then
            Select Case LogoAlgin
                Case 2
                    AlignCenterImage()
                    btnAlignCenterImage.Select()
                Case 0
                    AlignRightImage()
                    btnAlignRightImage.Select()
                Case 1
                    AlignLeftImage()
                    btnAlignLeftImage.Select()

            End Select
        Else
            If txt4.TextAlign = HorizontalAlignment.Center Then
                btnAlignCenter.Select()

            ElseIf txt4.TextAlign = HorizontalAlignment.Left Then
                btnAlignRight.Select()
            Else
                btnAlignLeft.Select()

            End If
        End If
    End Sub

    Private Sub txtLogoPath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLogoPath.TextChanged
        ' Emptying the path, by hand or through FillControl, removes the displayed logo. A
        ' non-empty edit does not load a new image.
        If txtLogoPath.Text = "" Then
            PictureBox1.Image = Nothing
        End If
    End Sub
End Class
