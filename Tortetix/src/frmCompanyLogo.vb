''' <summary>
''' Lets the user choose a PNG or JPG logo, preview it in a picture box inside a panel, align it
''' left, centre or right, and save its file path with a company name. On load, FillControl reads
''' the stored record through objMain, and whether a row exists decides if Save adds or updates,
''' tracked in badd. Browse loads the chosen file, sizes the picture box to the image's pixel size
''' and centres it. Failures are passed to WriteToLog instead of being shown.
''' </summary>
Public Class frmCompanyLogo
    Dim dt As New DataTable
    ''' <summary>
    ''' True while no stored record exists, so Save calls AddCompanyLogo; FillControl sets it False
    ''' once a row is found, switching Save to UpdateCompanyLogo.
    ''' </summary>
    Dim badd As Boolean = True
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            Dim objFileDialog As New OpenFileDialog
            With objFileDialog
                .AddExtension = True
                .CheckFileExists = True
                .CheckPathExists = True
                .Filter = "Image Files (*.png;*.jpg )|*.png;*.jpg"
                .ShowDialog()
                ' An empty file name, as after cancelling, ends here before FromFile is given an
                ' empty path.
                If .FileName = "" Then Exit Sub
            End With
            Dim img As Image = Nothing
            Dim img2 As Image = Nothing
            img = Drawing.Image.FromFile(objFileDialog.FileName, True)
            txtLogoPath.Text = objFileDialog.FileName
            PictureBox1.Width = img.Width
            PictureBox1.Height = img.Height
            ' The previous image is disposed only after the new one is assigned, so the picture
            ' box never shows a disposed image.
            Dim oldImg As Image = PictureBox1.Image
            PictureBox1.Image = img
            If oldImg IsNot Nothing Then oldImg.Dispose()
            ' Each newly chosen image is centred by reusing the centre button's handler.
            Call btnAlignCenterImage_Click(sender, e)
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub btnAlignCenterImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlignCenterImage.Click
        AlignCenterImage()
    End Sub

    Private Sub AlignCenterImage()
        Dim PicturePosition As New Point
        PicturePosition.X = PictureBox1.Location.X
        ' Only X is replaced below, so the picture keeps its vertical position.
        PicturePosition.Y = PictureBox1.Location.Y

        ' Integer division: a 500-wide panel and a 300-wide picture give X = 100; a picture wider
        ' than the panel gets a negative X.
        PicturePosition.X = (Panel1.Width - PictureBox1.Width) \ 2

        PictureBox1.Location = PicturePosition
    End Sub
    Private Sub btnAlignLeftImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlignLeftImage.Click
        AlignLeftImage()
    End Sub

    Private Sub AlignLeftImage()
        Dim PicturePosition As New Point
        PicturePosition.X = PictureBox1.Location.X
        PicturePosition.Y = PictureBox1.Location.Y

        PicturePosition.X = 0

        PictureBox1.Location = PicturePosition
    End Sub
    Private Sub btnAlignRightImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlignRightImage.Click
        AlignRightImage()
    End Sub

    Private Sub AlignRightImage()
        Dim PicturePosition As New Point
        PicturePosition.X = PictureBox1.Location.X
        PicturePosition.Y = PictureBox1.Location.Y

        ' Puts the right edges flush: 500 - 300 gives X = 200.
        PicturePosition.X = (Panel1.Width - PictureBox1.Width)

        PictureBox1.Location = PicturePosition
    End Sub
    Private Sub frmHeader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call FillControl()
        Catch ex As Exception
            ' When loading fails while still in add mode, Save is disabled.
            If badd Then btnSave.Enabled = False
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim x As Boolean

            If badd = True Then
                ' After adding, FillControl rereads the record, which sets badd to False.
                x = objMain.AddCompanyLogo(txtLogoPath.Text.Trim, txtCompanyName.Text.Trim)
                Call FillControl()
            Else
                x = objMain.UpdateCompanyLogo(txtLogoPath.Text.Trim, txtCompanyName.Text.Trim)
            End If

            Using frmMessages As New frmMessage
                frmMessages.cBackColor = Color.Transparent
                frmMessages.lblMessage.Text = "تم العملية بنجاح "
                frmMessages.ShowDialog()
            End Using
            ' The form closes once the message dialog is dismissed.
            Me.Close()
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub FillControl()
        Try
            ' The number of rows returned picks add or edit mode; only row 0 is read.
            dt = objMain.GetCompanyLogo()
            If dt.Rows.Count = 0 Then
                badd = True
                btnAlignCenterImage.Select()
                txtLogoPath.Text = String.Empty
                PictureBox1.Image = Nothing
            Else
                badd = False
                txtLogoPath.Text = dt.Rows(0)("logoPath")
                txtCompanyName.Text = CStr(dt.Rows(0)("CompanyName"))
                If Not String.IsNullOrEmpty(txtLogoPath.Text) Then
                    ' The image is loaded only when the stored file still exists; otherwise the
                    ' path is shown without a preview.
                    If System.IO.File.Exists(txtLogoPath.Text) Then
                        Dim img As Image = Nothing
                        Dim img2 As Image = Nothing
                        img = Drawing.Image.FromFile(txtLogoPath.Text, True)

                        PictureBox1.Width = img.Width
                        PictureBox1.Height = img.Height
                        PictureBox1.Image = img
                    End If
                End If

            End If

        Catch ex As Exception
            ' Rethrown so the Load handler logs it and can disable Save.
            Throw ex
        End Try

    End Sub
    Private Sub txtLogoPath_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLogoPath.TextChanged
        ' Clearing the path also clears the preview, including when FillControl empties the box.
        If txtLogoPath.Text = "" Then
            PictureBox1.Image = Nothing
        End If
    End Sub
End Class
