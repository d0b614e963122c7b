' Collects a customer's licence-activation details (licence type, branches, name, company, email,
' mobile, country) together with a machine code and IP address, and submits them to the vendor. On
' load the fields are prefilled from the first row returned by objMain.getSchema. ValidValue
' checks the inputs and writes them back to that schema table before anything is sent. The email
' button posts a JSON ClientInfo through SendInfoTo and then mails the same details over SMTP; the
' WhatsApp button opens a prefilled chat and then posts the same JSON. The fields bValidEmail,
' bDone and bValidat carry state between the email Leave handler, validation and the result
' message shown after sending.
Imports System.IO
Imports System.Net

Public Class FrmActivateNew


    ''' <summary>
    ''' The culture and UI culture are set from the shared language value before
    ''' InitializeComponent, so localized designer resources load in that language; setting them
    ''' afterwards would leave the controls in the previous culture.
    ''' </summary>
    Public Sub New()

        System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo(language)
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Any failure here, including one rethrown by FillDll, is logged and swallowed, so the form
    ''' still opens with whatever was filled before the exception.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            ' ValidValue treats index 0 as "no licence type chosen", so starting there forces the
            ' user to pick one before sending.
            CMBLicenseType.SelectedIndex = 0
            cmbBranches.SelectedIndex = 0
            FillDll()
            ' The machine code is the motherboard product string followed directly by the
            ' processor id, with no separator; lblcode shows its length.
            txtCode.Text = GetMotherBoardProduct() + GetProcessorId()
            lblcode.Text = txtCode.Text.Length
            ' The live IP is shown first; a stored IP below replaces it when one exists.
            txtIPAddress.Text = retrieve_ip()
            Dim Dt As New DataTable
            Dt = objMain.getSchema
            ' Only the first row is read. An empty table leaves every field at its default and
            ' bValidEmail false.
            If Dt.Rows.Count >= 1 Then
                ' A stored email counts as already valid, and sMail remembers it so ValidValue can
                ' warn when the user types a different one.
                If Not IsDBNull(Dt.Rows(0).Item("email")) AndAlso Dt.Rows(0).Item("email") <> "" Then
                    txtEmail.Text = Dt.Rows(0).Item("email")
                    sMail = Dt.Rows(0).Item("email")
                    lblEmail.Text = txtEmail.Text.Length
                    bValidEmail = True
                End If

                ' The stored IP is kept encrypted. If its decrypted value differs from the live
                ' IP, the box turns red, but the stored value is still the one displayed.
                If Not IsDBNull(Dt.Rows(0).Item("IPAddress")) AndAlso Dt.Rows(0).Item("IPAddress") <> "" Then
                    Dim enc As New EncDec
                    If retrieve_ip() <> enc.DecryptString(Dt.Rows(0).Item("IPAddress")) Then
                        txtIPAddress.ForeColor = Color.Red
                    End If
                    txtIPAddress.Text = enc.DecryptString(Dt.Rows(0).Item("IPAddress"))
                End If
                If Not IsDBNull(Dt.Rows(0).Item("companyname")) AndAlso Dt.Rows(0).Item("companyname") <> "" Then
                    Dim enc As New EncDec
                    txtCompany.Text = Dt.Rows(0).Item("companyname")
                End If
                If Not IsDBNull(Dt.Rows(0).Item("name")) AndAlso Dt.Rows(0).Item("name") <> "" Then
                    Dim enc As New EncDec
                    txtName.Text = Dt.Rows(0).Item("name")
                End If
                If Not IsDBNull(Dt.Rows(0).Item("mobile")) AndAlso Dt.Rows(0).Item("mobile") <> "" Then
                    Dim enc As New EncDec
                    txtMobile.Text = Dt.Rows(0).Item("mobile")
                End If

            End If
        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        Finally
        End Try

    End Sub

    ''' <summary>
    ''' The country display column follows the culture: ar-JO uses ar_name, en-GB uses en_name, and
    ''' any other culture falls back to fr_name. ValueMember is set before DataSource so that
    ''' SelectedValue can pick CountryValue by id. Errors are rethrown for Form1_Load to log.
    ''' </summary>
    Private Sub FillDll()
        Try
            CMBCountry.ValueMember = "id"
            If language = "ar-JO" Then
                CMBCountry.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                CMBCountry.DisplayMember = "en_name"
            Else
                CMBCountry.DisplayMember = "fr_name"
            End If
            CMBCountry.DataSource = objTools.GetCountry
            CMBCountry.SelectedValue = CountryValue
        Catch ex As Exception

            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Opens a WhatsApp chat in the default browser with a fixed help-request text.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Process.Start("https://api.whatsapp.com/send?phone=+10000000000&text=طلب%20%20مساعدة")
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("https://www.vendor.example/prog_prices/")
    End Sub


    ''' <summary>
    ''' Keeps the character counter current as the user types.
    ''' </summary>
    Private Sub txtEmail_KeyUp(sender As Object, e As EventArgs) Handles txtEmail.KeyUp

        lblEmail.Text = txtEmail.Text.Length

    End Sub

    Private Sub txtEmail_Leave(sender As Object, e As EventArgs) Handles txtEmail.Leave
        Try

            Dim expression As String = "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$"
            If System.Text.RegularExpressions.Regex.IsMatch(txtEmail.Text.Trim, expression) Then
                bValidEmail = True
                lblEmail.Text = txtEmail.Text.Length
                Exit Sub
            Else
                ' On failure the flag is cleared, so ValidValue blocks both send buttons and OK
                ' until a valid address is entered and the box is left again.
                MsgBox("عنوان البريد الالكتروني غير صحيح يرجى ادخال الايميل المعتمد بالشكل الصحيح ")
                bValidEmail = False
            End If

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Holds the email loaded from the schema, or empty when none was stored; ValidValue compares
    ''' against it.
    ''' </summary>
    Dim sMail As String = ""
    Dim bValidEmail As Boolean = False
    ''' <summary>
    ''' Becomes true only after the SMTP send succeeds, and decides between the success and failure
    ''' messages.
    ''' </summary>
    Dim bDone As Boolean
    ''' <summary>
    ''' Records the last step reached and prefixes the log entry, so a logged failure shows how far
    ''' the send got.
    ''' </summary>
    Dim sError As String = ""
    ''' <summary>
    ''' Steps run in order: validate (which also saves the fields), check the connection, post to
    ''' the API, mail, then close. An exception after validation is logged and leaves bDone false,
    ''' so the failure message appears. The no-internet Exit Sub runs Finally and then leaves, so no
    ''' result message follows the notice.
    ''' </summary>
    Private Sub btnSendEmail_Click(sender As Object, e As EventArgs) Handles btnSendEmail.Click
        bDone = False
        bValidat = False
        ' The wait window is created outside Try so that Finally can close it on every path,
        ' including the early exit.
        Dim formWait As New WaitWndFun()
        Try

            If ValidValue(True) Then
                If Not CheckForInternetConnection() Then
                    Using frmMsg As New frmMessage
                        frmMsg.cBackColor = Color.Transparent
                        frmMsg.Iinterval = 200
                        frmMsg.lblMessage.Text = "لا يوجد شبكة انترنت متاحة .. الرجاء الاتصال بالنت"
                        frmMsg.ShowDialog()
                    End Using
                    sError = "لا يوجد شبكة انترنت متاحة .. الرجاء الاتصال بالنت"
                    Exit Sub
                End If

                formWait.Show("جاري ارسال طلب التفعيل")
                ' If the API post throws, SendInfoTo rethrows and the email is never sent.
                SendInfoTo()
                sError = "تم ارسال معلومات التفعيل الى الموقع"
                Dim fromAddress = "sales@vendor.example"
                Dim subjectMail As String = ResCheque.GetString("txtSubjectEmail")
                ' The IP in the mail is read live through retrieve_ip rather than from
                ' txtIPAddress, so it can differ from the ip_address posted by SendInfoTo.
                Dim withBody As String = ResCheque.GetString("txtHeaderEmail1") + vbNewLine + ResCheque.GetString("txtHeaderEmail2") + _
                                                                      vbNewLine & vbNewLine & "License Type : " & CMBLicenseType.Text & _
                                                                      vbNewLine & vbNewLine & "Name : " & txtName.Text & _
                                                                      vbNewLine & vbNewLine & "Company : " & txtCompany.Text & _
                                                                      vbNewLine & vbNewLine & "Email : " & txtEmail.Text & _
                                                                      vbNewLine & vbNewLine & "Mobile : " & txtMobile.Text & _
                                                                      vbNewLine & vbNewLine & "Country : " & CMBCountry.Text & _
                                                                      vbNewLine & vbNewLine & "PC Code : " & txtCode.Text & _
                                                                      vbNewLine & vbNewLine & "IP Address : " & retrieve_ip() & _
                                                                      vbNewLine & vbNewLine & "Note : " & txtNote.Text

                ' The To string is comma separated, which adds the customer's trimmed address as a
                ' second recipient; a third is added below.
                Dim message = New System.Net.Mail.MailMessage(fromAddress, "support@vendor.example," & txtEmail.Text.Trim, subjectMail, withBody)
                message.To.Add("owner@vendor.example")
                Dim client = New System.Net.Mail.SmtpClient("mail.vendor.example")
                ' Default credentials are switched off before explicit credentials are assigned
                ' for the authenticated send on port 587.
                client.UseDefaultCredentials = False
                client.Credentials = New System.Net.NetworkCredential("sales@vendor.example", "SMTP_PASSWORD")
                client.Port = 587
                client.Send(message)
                sError = "تم ارسال معلومات التفعيل الى الايميل"
                bDone = True
                ' Closing the form does not end this method; the success message below still
                ' shows.
                Me.Close()

            Else
                bValidat = True
            End If
        Catch ex As Exception
            WriteToLog(sError & " :" & DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

        Finally
            formWait.Close()
        End Try
        Dim frmMsg1 As frmMessage
        ' bValidat suppresses the result message when validation failed, because ValidValue has
        ' already shown its own prompt.
        If Not bValidat Then
            If bDone Then
                frmMsg1 = New frmMessage
                frmMsg1.cBackColor = Color.Transparent
                frmMsg1.lblMessage.Text = "تم ارسال طلبك بنجاح .. سنتواصل معك قريبا "
                frmMsg1.Iinterval = 300

                frmMsg1.ShowDialog()
                frmMsg1.Dispose()
            Else
                frmMsg1 = New frmMessage
                frmMsg1.cBackColor = Color.Transparent
                frmMsg1.lblMessage.Text = "لم يتم ارسال طلبك بنجاح .. يرجى التواصل  مع الدعم الفني من خلال واتس اب "
                frmMsg1.Iinterval = 600
                frmMsg1.ShowDialog()
                frmMsg1.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds a ClientInfo from the fields and POSTs it as JSON. The response body is read but not
    ''' used. Failures are logged and rethrown, so the email button logs again and shows its failure
    ''' message.
    ''' </summary>
    Private Sub SendInfoTo()
        Try
            Dim clntInfo As New ClientInfo
            clntInfo.name = txtName.Text.Trim
            clntInfo.company_name = txtCompany.Text

            ' country_id comes from the shared CountryValue, not from the combo's current
            ' selection, and falls back to 1 when CountryValue is zero or negative.
            clntInfo.country_id = 1
            If CountryValue > 0 Then clntInfo.country_id = CountryValue
            clntInfo.mac_address = txtCode.Text
            clntInfo.status = "غير مسدد"
            ' ValidValue rejects index 0 before any send, so plan_id is at least 1.
            clntInfo.plan_id = CMBLicenseType.SelectedIndex

            If cmbBranches.Text <> 1 Then
                clntInfo.branchs = 1
            Else
                clntInfo.branchs = 0
            End If
            ' The posted branch and database counts are both the branches combo text converted to
            ' an integer: "3" gives 3, and non-numeric text makes the conversion throw.
            clntInfo.branchs = cmbBranches.Text
            clntInfo.db_count = cmbBranches.Text
            clntInfo.user_count = 1

            clntInfo.email = txtEmail.Text.Trim

            clntInfo.paid_amount = 0
            clntInfo.currency = "USD"
            clntInfo.notes = txtNote.Text.Trim
            clntInfo.phone_number = txtMobile.Text.Trim
            clntInfo.ip_address = txtIPAddress.Text.Trim



            Dim httpWebRequest As HttpWebRequest = CType(WebRequest.Create(String.Format("http://vendor.example/api/create-transaction?obj{0}", clntInfo)), HttpWebRequest)
            ' Method and content type must be set before GetRequestStream. The Using block closes
            ' the stream so the body is complete before GetResponse.
            httpWebRequest.ContentType = "application/json"
            httpWebRequest.Method = "POST"

            Dim json As String = Newtonsoft.Json.JsonConvert.SerializeObject(clntInfo)
            Using streamWriter As New StreamWriter(httpWebRequest.GetRequestStream())
                streamWriter.Write(json)
            End Using

            ' A non-success HTTP status makes GetResponse throw a WebException, which reaches the
            ' Catch below.
            Dim httpResponse As HttpWebResponse = CType(httpWebRequest.GetResponse(), HttpWebResponse)
            Using streamReader As New StreamReader(httpResponse.GetResponseStream())
                Dim result As String = streamReader.ReadToEnd()

            End Using
        Catch ex As Exception
            WriteToLog("SendInfo  :" & DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same full validation, builds the same details with %0A line breaks, opens the chat,
    ''' then posts the JSON. The chat is already open if the post fails, and that failure is only
    ''' logged, with no message.
    ''' </summary>
    Private Sub btnSendWhatsApp_Click(sender As Object, e As EventArgs) Handles btnSendWhatsApp.Click

        Try

            If ValidValue(True) Then
                Dim br As String = "%0A"
                Dim body As String = ResCheque.GetString("txtHeaderEmail1") + br + ResCheque.GetString("txtHeaderEmail2") + _
                                                                      br & "License Type : " & CMBLicenseType.Text & _
                                                                      br & "Name : " & txtName.Text & _
                                                                      br & "Company : " & txtCompany.Text & _
                                                                      br & "Email : " & txtEmail.Text & _
                                                                      br & "Mobile : " & txtMobile.Text & _
                                                                      br & "Country : " & CMBCountry.Text & _
                                                                      br & "PC Code : " & txtCode.Text & _
                                                                      br & "IP Address : " & retrieve_ip() & _
                                                                      br & "Note : " & txtNote.Text


                ' Only spaces are escaped, so "License Type : Pro" becomes
                ' "License%20Type%20:%20Pro"; other characters go into the link as they are.
                body = body.Replace(" ", "%20")

                Process.Start("https://api.whatsapp.com/send?phone=+10000000000&text=" + body)
                SendInfoTo()
            End If

        Catch ex As Exception
            WriteToLog(DateTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)

            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Set true only when ValidValue returns False inside btnSendEmail_Click.
    ''' </summary>
    Dim bValidat As Boolean = False

    ''' <summary>
    ''' The email flag is always checked. With bVal True, licence type, name, company and mobile are
    ''' also checked in that order. The first failure shows a message, focuses the control and
    ''' returns False. Once the checks pass, the fields are saved to the schema table, so passing
    ''' validation also persists the inputs.
    ''' </summary>
    Private Function ValidValue(bVal As Boolean) As Boolean
        Try

            If Not bValidEmail Then
                MsgBox("الرجاء ادخال الايميل المعتمد")
                txtEmail.Select()
                Return False
            End If
            If bVal Then
                If CMBLicenseType.SelectedIndex = 0 Then
                    MsgBox("الرجاء اختيار نوع الرخصة")
                    CMBLicenseType.Select()
                    Return False
                End If

                If String.IsNullOrEmpty(txtName.Text.Trim) Then
                    MsgBox("الرجاء ادخال الاسم")
                    txtName.Select()
                    Return False
                End If
                If String.IsNullOrEmpty(txtCompany.Text.Trim) Then
                    MsgBox("الرجاء ادخال اسم الشركة")
                    txtCompany.Select()
                    Return False
                End If
                If String.IsNullOrEmpty(txtMobile.Text.Trim) Then
                    MsgBox("الرجاء ادخال رقم الموبايل")
                    txtMobile.Select()
                    Return False
                End If

            End If


            ' The warning does not stop the process; the new address is still saved below.
            If sMail <> "" Then
                If sMail <> txtEmail.Text.Trim Then
                    MsgBox("يرجى التواصل مع الدعم الفني لتحديث الايميل الجديد" & vbNewLine & " لتفعيل نسختكم بشكل صحيح")
                End If

            End If


            ' These updates have no WHERE clause, so they apply to every schema row, while
            ' Form1_Load reads only the first. Single quotes are doubled so a value like O'Neil
            ' stays inside the SQL literal.
            objMain.ExecuteCommand("update schema set email='" & txtEmail.Text.Trim().Replace("'", "''") & "'")


            ' The IP is encrypted before storage to match the decryption in Form1_Load. An empty
            ' box leaves the stored IP unchanged.
            If Not String.IsNullOrEmpty(txtIPAddress.Text) Then
                Dim enc As New EncDec
                objMain.ExecuteCommand("update schema set IPAddress='" & enc.EncryptString(txtIPAddress.Text.Trim()).Replace("'", "''") & "'")
            End If

            ' Name, company and mobile are saved only when non-empty, so clearing a box keeps the
            ' old stored value. The check uses the untrimmed text, so whitespace-only input passes
            ' and stores an empty string.
            If Not String.IsNullOrEmpty(txtName.Text) Then
                objMain.ExecuteCommand("update schema set name='" & txtName.Text.Trim().Replace("'", "''") & "'")
            End If
            If Not String.IsNullOrEmpty(txtCompany.Text) Then
                objMain.ExecuteCommand("update schema set companyname='" & txtCompany.Text.Trim().Replace("'", "''") & "'")
            End If
            If Not String.IsNullOrEmpty(txtMobile.Text) Then
                objMain.ExecuteCommand("update schema set mobile='" & txtMobile.Text.Trim().Replace("'", "''") & "'")
            End If


            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Every keystroke in the mobile box is handed to NumericText with its event arguments.
    ''' </summary>
    Private Sub txtMobile_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtMobile.KeyPress
        NumericText(sender, e)
    End Sub

    ''' <summary>
    ''' OK saves with only the email check and then closes; with an invalid email the form stays
    ''' open.
    ''' </summary>
    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        If ValidValue(False) Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Json.NET serializes these properties under the names written here, so renaming one changes
    ''' the API field. start_date, end_date and type are never set in this form and go out as null.
    ''' </summary>
    Public Class ClientInfo
        Public Property name As String
        Public Property company_name As String
        Public Property country_id As Integer
        Public Property mac_address As String
        Public Property start_date As String
        Public Property end_date As String
        Public Property plan_id As Integer
        Public Property branchs As Integer
        Public Property email As String
        Public Property user_count As Integer
        Public Property paid_amount As Integer
        Public Property currency As String
        Public Property type As String
        Public Property ip_address As String
        Public Property db_count As Integer
        Public Property notes As String
        Public Property phone_number As String
        Public Property status As String
    End Class
End Class
