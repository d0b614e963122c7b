''' <summary>
''' Edits the single header block printed on receipt vouchers: four text lines, each with its own
''' font and one shared alignment, plus an optional logo image placed left, centre or right in a
''' panel. On load, FillControl reads the stored header through objMain and sets badd. badd decides
''' whether Save adds a new record or updates the one identified by id. The logo's position is kept
''' as a code in LogoAlgin (2 centre, 1 left, 0 right), which the align routines set and Save
''' stores. Switching tabs re-applies that code and re-highlights the matching buttons.
''' </summary>
Public Class frmHeaderReceipt

    ''' <summary>
    ''' Holds the result of the last GetReceiptVoucherHeader call; only row 0 is ever read.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' True while no stored header row exists, so Save adds instead of updating; FillControl resets
    ''' it from the row count.
    ''' </summary>
    Dim badd As Boolean = True
    ''' <summary>
    ''' Key of the stored header row, passed to UpdateReceiptVoucherHeader; only meaningful once
    ''' badd is False.
    ''' </summary>
    Dim id As Integer
    ''' <summary>
    ''' Logo position code: 2 centre, 1 left (X = 0), 0 right. It starts at centre to match a new,
    ''' empty header.
    ''' </summary>
    Dim LogoAlgin As Integer = 2

    ''' <summary>
    ''' This button applies HorizontalAlignment.Left, and btnAlignLeft applies Right. FillControl
    ''' and the tab handler use the same pairing when choosing which button to highlight.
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

    Private Sub btnfont1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont1.Click
        ' The dialog is seeded with the box's current font, so cancelling leaves it unchanged and
        ' any other result replaces it.
        Dim fd As New FontDialog
        fd.Font = txt1.Font
        If Not fd.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            txt1.Font = fd.Font
        End If
    End Sub

    Private Sub btnfont2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont2.Click
        Dim fd As New FontDialog
        fd.Font = txt2.Font
        If Not fd.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            txt2.Font = fd.Font
        End If
    End Sub

    Private Sub btnfont3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont3.Click
        Dim fd As New FontDialog
        fd.Font = txt3.Font
        If Not fd.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            txt3.Font = fd.Font
        End If
    End Sub

    Private Sub btnfont4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnfont4.Click
        Dim fd As New FontDialog
        fd.Font = txt4.Font
        If Not fd.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            txt4.Font = fd.Font
        End If
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            Dim opf As New OpenFileDialog
            opf.AddExtension = True


            opf.CheckFileExists = True
            opf.CheckPathExists = True

            opf.Filter = "Image Files (*.png;*.jpg )|*.png;*.jpg"

            ' The dialog result is not checked; a cancelled dialog leaves FileName empty, which
            ' the next test treats as no selection.
            opf.ShowDialog()

            If opf.FileName <> "" Then
                Dim logoImage As Image = Nothing
                Dim newImage As Image = Nothing
                ' The image is copied into a new Bitmap and the file-backed image is disposed at
                ' once, so GDI+ releases its lock on the file on disk.
                Using fileImage As Image = System.Drawing.Image.FromFile(opf.FileName, True)
                    logoImage = New Bitmap(fileImage)
                End Using

                txtLogoPath.Text = opf.FileName
                ' The picture box is sized to the image's pixel dimensions so the align routines
                ' can position it by its true width.
                PictureBox1.Width = logoImage.Width
                PictureBox1.Height = logoImage.Height
                Dim oldImage As Image = PictureBox1.Image
                PictureBox1.Image = logoImage
                ' The previous image is disposed only after the new one is shown, which frees its
                ' memory without leaving the box pointing at a disposed image.
                If oldImage IsNot Nothing Then oldImage.Dispose()
                ' Every newly browsed logo is centred, which also resets LogoAlgin to 2, whatever
                ' position was chosen before.
                btnAlignCenterImage_Click(sender, e)
            End If

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub btnAlignCenterImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlignCenterImage.Click
        AlignCenterImage()

    End Sub

    ''' <summary>
    ''' Example: with Panel1 400 wide and a 150-wide logo, X = (400 - 150) \ 2 = 125. Integer
    ''' division floors odd remainders, and Y is kept as it is.
    ''' </summary>
    Private Sub AlignCenterImage()
        Dim newLocation As New Point
        newLocation.X = PictureBox1.Location.X
        newLocation.Y = PictureBox1.Location.Y

        newLocation.X = (Panel1.Width - PictureBox1.Width) \ 2
        PictureBox1.Location = newLocation
        LogoAlgin = 2
    End Sub

    Private Sub btnAlignLeftImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlignLeftImage.Click
        AlignLeftImage()
    End Sub

    Private Sub AlignLeftImage()
        Dim newLocation As New Point
        newLocation.X = PictureBox1.Location.X
        newLocation.Y = PictureBox1.Location.Y

        newLocation.X = 0
        PictureBox1.Location = newLocation
        LogoAlgin = 1
    End Sub

    Private Sub btnAlignRightImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlignRightImage.Click
        AlignRightImage()
    End Sub

    Private Sub AlignRightImage()
        Dim newLocation As New Point
        newLocation.X = PictureBox1.Location.X
        newLocation.Y = PictureBox1.Location.Y

        ' Right-aligned X is the panel width minus the logo width, so the 400/150 example gives
        ' 250. It goes negative if the logo is wider than the panel.
        newLocation.X = (Panel1.Width - PictureBox1.Width)
        PictureBox1.Location = newLocation
        LogoAlgin = 0
    End Sub

    Private Sub frmHeader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FillControl()
        Catch ex As Exception
            ' If loading fails before any row is found, Save is disabled so a new header cannot be
            ' added over an unknown stored state.
            If badd Then btnSave.Enabled = False
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            ' TextAlign is stored as its integer enum value; FillControl casts it straight back on
            ' load.
            Dim nAlign1 As Integer = txt1.TextAlign
            Dim nAlign2 As Integer = txt2.TextAlign
            Dim nAlign3 As Integer = txt3.TextAlign
            Dim nAlign4 As Integer = txt4.TextAlign

            If badd Then
                ' The add call takes the logo alignment before the logo path, and the update call
                ' takes them in the opposite order. Each argument list must follow its own
                ' method's parameter order.
                objMain.AddReceiptVoucherHeader(txt1.Text.Trim, txt2.Text.Trim, txt3.Text.Trim, txt4.Text.Trim, ConvertFont.ConvertToString(txt1.Font), ConvertFont.ConvertToString(txt2.Font), ConvertFont.ConvertToString(txt3.Font), ConvertFont.ConvertToString(txt4.Font), nAlign1, nAlign2, nAlign3, nAlign4, LogoAlgin, txtLogoPath.Text.Trim)
                ' Reloading after an add picks up the new row, setting badd to False and filling
                ' id.
                FillControl()
            Else
                objMain.UpdateReceiptVoucherHeader(txt1.Text.Trim, txt2.Text.Trim, txt3.Text.Trim, txt4.Text.Trim, ConvertFont.ConvertToString(txt1.Font), ConvertFont.ConvertToString(txt2.Font), ConvertFont.ConvertToString(txt3.Font), ConvertFont.ConvertToString(txt4.Font), nAlign1, nAlign2, nAlign3, nAlign4, txtLogoPath.Text.Trim, LogoAlgin, id)
            End If
            Using frm As New frmMessage
                frm.cBackColor = Color.Transparent
                frm.lblMessage.Text = "تم العملية بنجاح "
                frm.ShowDialog()
            End Using

            ' The form closes only after a successful save; on an exception the error is logged
            ' and the form stays open with its edits.
            Me.Close()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        End Try
    End Sub

    Private Sub FillControl()
        Try
            dt = objMain.GetReceiptVoucherHeader
            ' No stored header: the form is reset to blank centred text, no logo and centre logo
            ' alignment, ready for an add.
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

                btnAlignCenter.Select()
                ' Selecting the logo centre button after the text centre button moves focus away
                ' from the first, so only the second stays focused.
                btnAlignCenterImage.Select()
                txtLogoPath.Text = String.Empty
                PictureBox1.Image = Nothing
                LogoAlgin = 2
            Else
                badd = False

                id = dt.Rows(0).Item("id")
                txt1.Text = dt.Rows(0).Item("txt1")
                txt1.Font = DirectCast(ConvertFont.ConvertFromString(CStr(dt.Rows(0).Item("txtFont1"))), Font)
                txt2.Text = dt.Rows(0).Item("txt2")
                txt2.Font = DirectCast(ConvertFont.ConvertFromString(CStr(dt.Rows(0).Item("txtFont2"))), Font)

                txt3.Text = dt.Rows(0).Item("txt3")
                txt3.Font = DirectCast(ConvertFont.ConvertFromString(CStr(dt.Rows(0).Item("txtFont3"))), Font)
                txt4.Text = dt.Rows(0).Item("txt4")
                txt4.Font = DirectCast(ConvertFont.ConvertFromString(CStr(dt.Rows(0).Item("txtFont4"))), Font)

                ' All four boxes take their alignment from the txtAlign1 column.
                txt1.TextAlign = CInt(dt.Rows(0).Item("txtAlign1"))
                txt2.TextAlign = CInt(dt.Rows(0).Item("txtAlign1"))
                txt3.TextAlign = CInt(dt.Rows(0).Item("txtAlign1"))
                txt4.TextAlign = CInt(dt.Rows(0).Item("txtAlign1"))

                ' The highlighted button follows txt4's alignment, using the same swapped
                ' Left/Right button pairing as the click handlers.
                If txt4.TextAlign = HorizontalAlignment.Center Then
                    btnAlignCenter.Select()
                ElseIf txt4.TextAlign = HorizontalAlignment.Left Then
                    btnAlignRight.Select()
                Else
                    btnAlignLeft.Select()
                End If


                txtLogoPath.Text = dt.Rows(0).Item("logoPath")
                If Not String.IsNullOrEmpty(txtLogoPath.Text) Then
                    ' A stored path whose file no longer exists is still shown in txtLogoPath, but
                    ' no image is loaded.
                    If IO.File.Exists(txtLogoPath.Text) = True Then
                        Dim logoImage As Image = Nothing
                        Dim newImage As Image = Nothing
                        Using fileImage As Image = System.Drawing.Image.FromFile(txtLogoPath.Text, True)
                            logoImage = New Bitmap(fileImage)
                        End Using


                        PictureBox1.Width = logoImage.Width
                        PictureBox1.Height = logoImage.Height
                        Dim oldImage As Image = PictureBox1.Image
                        PictureBox1.Image = logoImage
                        If oldImage IsNot Nothing Then oldImage.Dispose()

                    End If
                End If

                ' The stored logo code is only recorded here; the picture is positioned when the
                ' logo tab is selected.
                LogoAlgin = dt.Rows(0).Item("LogoAlign")
            End If
        Catch ex As Exception
            ' Errors are passed up to the caller, which logs them: frmHeader_Load during startup,
            ' btnSave_Click after an add.
            Throw ex
        End Try

    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedIndex = 1 Then '1 tab logo
            ' The alignment is re-applied from the stored code on every visit to the logo tab. A
            ' code other than 0, 1 or 2 leaves the picture where it is.
            Select Case LogoAlgin
                Case 2
                    AlignCenterImage()
                    btnAlignCenterImage.Select()
                    Exit Select
                Case 0
                    AlignRightImage()
                    btnAlignRightImage.Select()
                    Exit Select
                Case 1
                    AlignLeftImage()
                    btnAlignLeftImage.Select()
                    Exit Select
            End Select

        Else '0 tab header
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
        ' Clearing the path text removes the preview image, so an empty path is saved without a
        ' logo.
        If txtLogoPath.Text = "" Then
            PictureBox1.Image = Nothing
        End If
    End Sub
End Class
