''' <summary>
''' Collects a machine code, an email and an IP address for a license request, and saves the email
''' and IP into the schema table. On load it builds the machine code from the motherboard product
''' and processor id, then fills the email and IP from the schema row, decrypting the stored IP
''' through EncDec. Two email boxes on separate tabs mirror each other, and their Leave handlers set
''' the shared bValidEmail flag that btnOk_Click checks before writing. Button1 mails the code,
''' email and IP to support over SMTP.
''' </summary>
Public Class frmActivation
    ''' <summary>
    ''' Email already in the schema row; empty means none was stored, so btnOk_Click skips its
    ''' change warning.
    ''' </summary>
    Dim sMail As String = ""
    ''' <summary>
    ''' Shared by both email boxes, so whichever box was left last decides it; load sets it true
    ''' when a stored email exists.
    ''' </summary>
    Dim bValidEmail As Boolean = False
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("https://wa.me/15550100123")
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start("https://wa.me/15550100123")
    End Sub

    Private Sub frmActivation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An exception at any step silently stops the rest of the prefill.
        Try
            ' The machine code joins the two hardware strings with no separator.
            TextBox1.Text = GetMotherBoardProduct() + GetProcessorId()
            ' The live IP shows first and is replaced below only when the schema row holds an
            ' encrypted one.
            txtIPAddress.Text = retrieve_ip()

            lblCount.Text = TextBox1.Text.Length
            ' TextBox3 is the copy Button1 sends as the Pc Code.
            TextBox3.Text = TextBox1.Text

            Label28.Text = TextBox1.Text.Length

            Dim table As New DataTable
            table = objMain.getSchema
            ' Prefill runs only for exactly one schema row; zero or several rows leave the
            ' defaults.
            If table.Rows.Count = 1 Then
                ' IIf maps DBNull to "", so null and empty stored emails both skip the prefill.
                If IIf(IsDBNull(table.Rows(0).Item("email")), "", table.Rows(0).Item("email")) <> "" Then
                    txtEmail.Text = table.Rows(0).Item("email")
                    sMail = table.Rows(0).Item("email")
                    lblEmailCount.Text = txtEmail.Text.Length
                    ' A stored email counts as valid without the regex, so OK works even if the
                    ' box is never left.
                    bValidEmail = True
                End If
                If IIf(IsDBNull(table.Rows(0).Item("IPAddress")), "", table.Rows(0).Item("IPAddress")) <> "" Then
                    Dim mthd As New EncDec
                    txtIPAddress.Text = mthd.DecryptString(table.Rows(0).Item("IPAddress"))
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtEmail_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.Leave
        Try
            Dim strEmailValidate As String = "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])*@" +
                                      "([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$"

            If System.Text.RegularExpressions.Regex.IsMatch(txtEmail.Text.Trim(), strEmailValidate) Then
                bValidEmail = True
                lblEmailCount.Text = txtEmail.Text.Length
            Else
                MsgBox("عنوان البريد الالكتروني غير صحيح يرجى ادخال الايميل المعتمد بالشكل الصحيح ")
                bValidEmail = False
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same check as txtEmail_Leave for the second tab's box, writing the same flag.
    ''' </summary>
    Private Sub txtEmail2_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail2.Leave
        Try
            Dim strEmailValidate As String = "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])*@" +
                                      "([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$"

            If System.Text.RegularExpressions.Regex.IsMatch(txtEmail2.Text.Trim(), strEmailValidate) Then
                bValidEmail = True
                lblEmail2Count.Text = txtEmail2.Text.Length
            Else
                MsgBox("عنوان البريد الالكتروني غير صحيح يرجى ادخال الايميل المعتمد بالشكل الصحيح ")
                bValidEmail = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Try
            If Not bValidEmail Then
                MsgBox("الرجاء ادخال الايميل المعتمد")
                ' Focus goes to the box on the active tab; tab 0 holds txtEmail.
                If TabControl1.SelectedIndex = 0 Then txtEmail.Select() Else txtEmail2.Select()
            Else
                If TabControl1.SelectedIndex = 0 Then
                    If sMail <> "" Then
                        ' A changed email only draws a warning; the update below still runs.
                        If sMail <> txtEmail.Text.Trim Then
                            MsgBox("يرجى التواصل مع الدعم الفني لتحديث الايميل الجديد" + vbCrLf +
                                   " لتفعيل نسختكم بشكل صحيح")
                        End If
                    End If
                    ' Quotes are doubled to keep the value inside the SQL literal; with no WHERE
                    ' clause every schema row gets it.
                    objMain.ExecuteCommand("update schema set email='" + txtEmail.Text.Trim.Replace("'", "''") + "'")
                Else
                    If sMail <> "" Then
                        If sMail <> txtEmail2.Text.Trim Then
                            MsgBox("يرجى التواصل مع الدعم الفني لتحديث الايميل الجديد" + vbCrLf +
                                   " لتفعيل نسختكم بشكل صحيح")
                        End If
                    End If
                    objMain.ExecuteCommand("update schema set email='" + txtEmail2.Text.Trim.Replace("'", "''") + "'")
                End If
                ' Encrypted before storing, matching the DecryptString on load.
                If Not String.IsNullOrEmpty(txtIPAddress.Text) Then
                    Dim mthd As New EncDec
                    objMain.ExecuteCommand("update schema set IPAddress='" + mthd.EncryptString(txtIPAddress.Text.Trim) + "'")
                End If
                ' The form closes only after both updates; an exception skips the close.
                Me.Close()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtEmail_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmail.KeyUp
        lblEmailCount.Text = txtEmail.Text.Length
    End Sub
    Private Sub txtEmail2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEmail2.KeyUp
        lblEmail2Count.Text = txtEmail2.Text.Length
    End Sub
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        System.Diagnostics.Process.Start("https://www.vendor.example/cheq_prog_prices/")
    End Sub

    Private Sub txtEmail_TextChanged(sender As Object, e As EventArgs) Handles txtEmail.TextChanged
        ' Each box writes an equal string back to the other, so the mirroring stops after one
        ' round.
        txtEmail2.Text = txtEmail.Text
    End Sub

    Private Sub txtEmail2_TextChanged(sender As Object, e As EventArgs) Handles txtEmail2.TextChanged
        txtEmail.Text = txtEmail2.Text
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Port 587 with EnableSsl upgrades the connection by STARTTLS.
        Dim smClient As New System.Net.Mail.SmtpClient
        smClient.Credentials = New Net.NetworkCredential("sender@mail.example", "YOUR_SMTP_APP_PASSWORD")
        smClient.Port = 587
        smClient.Host = "smtp.gmail.com"
        smClient.EnableSsl = True


        Dim message As New System.Net.Mail.MailMessage
        Try
            message.From = New System.Net.Mail.MailAddress("sender@mail.example")
            message.To.Add("support@vendor.example")

            message.Subject = "طلب رخصة لبرنامج شيكات"
            ' txtEmail2 mirrors txtEmail, so either tab's entry is sent.
            message.Body = "Pc Code: " + TextBox3.Text + vbCrLf + vbCrLf + "Email :" + txtEmail2.Text + vbCrLf + vbCrLf + "IP Address : " + txtIPAddress.Text
            ' A delivery notice is requested only when delivery fails.
            message.DeliveryNotificationOptions = Net.Mail.DeliveryNotificationOptions.OnFailure

            smClient.Send(message)
        Catch ex As Exception
            ' Unlike the other handlers, send errors are shown in full.
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked

    End Sub
End Class
