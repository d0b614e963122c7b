' Collects a user's activation details (name, company, mobile, email, licence plan, number of
' databases and a machine code built from hardware identifiers), saves them to the local schema
' table and posts them as JSON to a remote web API. Both send buttons go through sendInfo, which
' validates and stores the fields through ValidValue, checks connectivity, then calls
' SendInfoTransfer or SendInfoOnline. Each of those first registers the user with appuser-create;
' only if that succeeds does the transfer path post a follow-up record, or the online path request
' a payment and open the returned redirect page. The nested classes give the JSON bodies sent and
' the replies parsed. The form-level flags bValidEmail, bDone and bValidat carry validation and
' outcome state between the event handlers and sendInfo.
Imports System.Data.OleDb
Imports System.IO.Path
Imports System.Security.Cryptography
Imports System.IO
Imports System.Net
Imports System.Text
Imports Ionic.Zip
Imports System.Text.RegularExpressions
Imports Newtonsoft.Json

Public Class FrmActivatePay
    ''' <summary>
    ''' Email read from the schema table at load, or empty when none is stored. ValidValue compares
    ''' it with the entered email and warns when they differ.
    ''' </summary>
    Private sMail As String = ""
    ''' <summary>
    ''' Result of the last send call. sendInfo uses it to set FollowUp/notify in the schema and to
    ''' choose which result message, if any, to show.
    ''' </summary>
    Private bDone As Boolean
    ''' <summary>
    ''' Last status text set by sendInfo. sendInfo and btnPayonline_Click use it as the prefix of
    ''' their log entries.
    ''' </summary>
    Private sError As String = ""
    ''' <summary>
    ''' Set True only when ValidValue rejected the input. That tells sendInfo to skip its result
    ''' message, because ValidValue has already shown its own prompt.
    ''' </summary>
    Private bValidat As Boolean = False
    ''' <summary>
    ''' Set by txtEmail_Leave from the regex check, or by Load when the schema holds an email.
    ''' ValidValue refuses to go on while it is False.
    ''' </summary>
    Private bValidEmail As Boolean = False

    ''' <summary>
    ''' JSON body for make-app-payment. Json.NET writes each property name as the key. Here plan_id
    ''' is a String, so licence index 2 is sent as "102".
    ''' </summary>
    Public Class make_payment
        Public Property plan_id As String
        Public Property code As String
        Public Property email As String
        Public Property db_count As Integer
    End Class

    ''' <summary>
    ''' JSON body for appuser-create, filled the same way by both send functions. plan_id keeps its
    ''' default 0 for licence index 0, but ValidValue(True) rejects index 0 before either function
    ''' runs.
    ''' </summary>
    Public Class UsersInfo
        Public Property name As String
        Public Property company_name As String
        Public Property country_id As Integer
        Public Property db_count As Integer
        Public Property activation_code As String
        Public Property note As String
        Public Property send_date As String
        Public Property plan_id As Integer

        Public Property phone As String
        Public Property email As String
        Public Property status_id As String
        Public Property app_id As String

        ''' <summary>
        ''' Left empty unless the schema's RefFollowUp value is present; it is then filled with a
        ''' date rebuilt from that value's fourth field.
        ''' </summary>
        Public Property sub_end As String
    End Class

    ''' <summary>
    ''' JSON body for followup-create, sent only on the transfer path. license_type is a String that
    ''' receives the Integer plan_id, so 103 becomes "103".
    ''' </summary>
    Public Class followUp
        Public Property name As String
        Public Property email As String
        Public Property activation_code As String
        Public Property app_id As String
        Public Property company_name As String

        Public Property license_type As String
        Public Property send_date As String
        Public Property service_type As String
        Public Property order_type As String
        Public Property phone As String
        Public Property db_count As Integer
    End Class
    ''' <summary>
    ''' Parsed from the appuser-create and followup-create replies, whether success or error bodies.
    ''' The shown methods read only status from it.
    ''' </summary>
    Public Class ApiResponse
        Public Property code As Integer
        Public Property status As Boolean
        Public Property data As Data
        Public Property message As String
    End Class
    ''' <summary>
    ''' Shape of the data object inside ApiResponse, with the user record and its plan nested as
    ''' AppUser and Plan.
    ''' </summary>
    Public Class Data
        Public Property id As Integer
        Public Property name As String
        Public Property email As String
        Public Property activation_code As String
        Public Property app_id As String
        Public Property company_name As String
        Public Property license_type As String
        Public Property send_date As String
        Public Property service_type As String
        Public Property order_type As String
        Public Property app_user As AppUser
        Public Property plan As Plan

    End Class

    Public Class AppUser
        Public Property id As Integer
        Public Property app_id As String
        Public Property name As String
        Public Property status As String
        Public Property company_name As String
        Public Property activation_code As String
        Public Property email As String
        Public Property db_count As Integer
        ''' <summary>
        ''' Declared as Object so that a null, a string or a nested JSON value all deserialize
        ''' without a type mismatch.
        ''' </summary>
        Public Property note As Object
        Public Property send_date As String
        Public Property country_id As Integer
        Public Property phone As String
        Public Property plan_name As String
        Public Property plan_id As Integer
        Public Property plan As Plan
        Public Property country As Country

    End Class

    ''' <summary>
    ''' Plan details, with price as Decimal and several per-plan count limits.
    ''' </summary>
    Public Class Plan
        Public Property id As Integer
        Public Property name As String
        Public Property name_bold As String
        Public Property price As Decimal
        Public Property type As String
        Public Property cheque_count As Integer
        Public Property daily_count As Integer
        Public Property user_count As Integer
        Public Property payee_save_count As Integer
        Public Property custom_template_count As Integer
        Public Property cheque_save_count As Integer

    End Class
    ''' <summary>
    ''' Country record carrying names in English, Arabic and French plus a timezone string.
    ''' </summary>
    Public Class Country
        Public Property id As Integer
        Public Property number As Integer
        Public Property code As String
        Public Property name As String
        Public Property en_name As String
        Public Property ar_name As String
        Public Property fr_name As String
        Public Property timezone As String
    End Class
    ''' <summary>
    ''' Reply to make-app-payment. Only status and redirect_url are used, to decide whether to open
    ''' the payment page.
    ''' </summary>
    Public Class ApiResponsePay
        Public Property code As Integer
        Public Property status As Boolean
        Public Property message As String
        Public Property redirect_url As String
    End Class

    ''' <summary>
    ''' Both cultures are set before InitializeComponent so that the culture-dependent resources and
    ''' formatting used while building the controls follow the language setting.
    ''' </summary>
    Public Sub New()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo(language)
        Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
        InitializeComponent()
    End Sub

    Private Sub Label6_Click(sender As System.Object, e As System.EventArgs) Handles Label6.Click
        ' Opens the price page in the default browser.
        System.Diagnostics.Process.Start("https://www.vendor.example/cheq_prog_prices/")
    End Sub

    ''' <summary>
    ''' Binds the country list. ValueMember and DisplayMember are set before DataSource so the items
    ''' show names as soon as they are bound. The Catch rethrows, so a failure here reaches Load's
    ''' handler and skips all of Load's later pre-filling.
    ''' </summary>
    Private Sub FillDll()
        Try
            CMBCountry.ValueMember = "id"
            ' Display column by language: "ar-JO" shows ar_name, "en-GB" shows en_name, and any
            ' other value falls back to fr_name.
            If language = "ar-JO" Then
                CMBCountry.DisplayMember = "ar_name"
            ElseIf language = "en-GB" Then
                CMBCountry.DisplayMember = "en_name"
            Else
                CMBCountry.DisplayMember = "fr_name"
            End If
            CMBCountry.DataSource = objTools.GetCountry()
            ' Set after DataSource because a value can only be matched against items that are
            ' already bound.
            CMBCountry.SelectedValue = CountryValue

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub txtEmail_KeyUp(sender As System.Object, e As System.EventArgs) Handles txtEmail.KeyUp
        lblEmail.Text = txtEmail.Text.Length
    End Sub

    Private Sub txtEmail_Leave(sender As Object, e As System.EventArgs) Handles txtEmail.Leave
        Try
            Dim sPattern As String = "^([0-9a-zA-Z]([-\.\w]*[0-9a-zA-Z])*@([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,9})$"
            If (Regex.IsMatch(txtEmail.Text.Trim, sPattern)) Then
                bValidEmail = True
                lblEmail.Text = txtEmail.Text.Length
            Else
                ' The message asks for a correctly formed email. The False flag then makes
                ' ValidValue stop both send buttons.
                MsgBox("عنوان البريد الالكتروني غير صحيح يرجى ادخال الايميل المعتمد بالشكل الصحيح ")
                bValidEmail = False

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the form in order: default licence index, machine code, country list, then saved
    ''' details from the schema, then the database count and the saved licence index. Any exception
    ''' is logged and ends the fill early, leaving the later controls at their defaults.
    ''' </summary>
    Private Sub FrmActivatePay_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Gives a defined selection if a later step throws before iLicType is applied. Index 0
            ' is then rejected by ValidValue.
            CMBLicenseType.SelectedIndex = 0
            ' Concatenates the two hardware identifiers. This code is sent as activation_code and
            ' is also part of app_id.
            txtCode.Text = GetMotherBoardProduct() + GetProcessorId()
            FillDll()
            Dim _DtSchema As DataTable = New DataTable()
            _DtSchema = objMain.getSchema()
            ' Only the first schema row is read. A DBNull or empty column leaves its text box
            ' untouched.
            If _DtSchema.Rows.Count >= 1 Then
                If Not IsDBNull(_DtSchema.Rows(0)("email")) AndAlso _DtSchema.Rows(0)("email") <> "" Then
                    txtEmail.Text = _DtSchema.Rows(0)("email")
                    sMail = _DtSchema.Rows(0)("email")
                    lblEmail.Text = txtEmail.Text.Length
                    ' A stored email is accepted without the regex check, so the user can submit
                    ' without entering and leaving the email box.
                    bValidEmail = True
                End If
                If Not IsDBNull(_DtSchema.Rows(0)("companyname")) AndAlso _DtSchema.Rows(0)("companyname") <> "" Then
                    Dim _enc As New EncDec
                    txtCompany.Text = _DtSchema.Rows(0)("companyname")
                End If
                If Not IsDBNull(_DtSchema.Rows(0)("name")) AndAlso _DtSchema.Rows(0)("name") <> "" Then
                    Dim _enc As New EncDec
                    txtName.Text = _DtSchema.Rows(0)("name")
                End If
                If Not IsDBNull(_DtSchema.Rows(0)("mobile")) AndAlso _DtSchema.Rows(0)("mobile") <> "" Then
                    Dim _enc As New EncDec
                    txtMobile.Text = _DtSchema.Rows(0)("mobile")
                End If
            End If
            ' A stored count of 0 is treated as unset and shown as 1.
            If iMultiDbNo = 0 Then
                nUDDB.Value = 1
            Else
                nUDDB.Value = iMultiDbNo
            End If
            ' Replaces the index 0 set at the top with the saved licence type.
            CMBLicenseType.SelectedIndex = iLicType

        Catch ex As Exception
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & _
               "------------------------------" & vbCrLf & vbCrLf)

        End Try
    End Sub

    Private Sub btnIP_Click(sender As System.Object, e As System.EventArgs) Handles btnIP.Click
        ' Shows the full machine code in a message box.
        MsgBox(txtCode.Text)

    End Sub

    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        ' Moves the wizard to the second panel; PictureBox2_Click reverses it.
        Panel1.Visible = False
        Panel2.Visible = True
    End Sub
    ''' <summary>
    ''' Bank-transfer path. It registers the user with appuser-create and, only if that succeeds,
    ''' posts a follow-up record. It returns True only when the follow-up reply arrives and parses.
    ''' A web error on either call is logged and gives False. Any other exception is logged and
    ''' rethrown to sendInfo.
    ''' </summary>
    Private Function SendInfoTransfer() As Boolean
        Try
            Dim objUserInfo As UsersInfo = New UsersInfo()
            Dim objFollowInfo As followUp = New followUp()

            objUserInfo.name = txtName.Text.Trim
            objUserInfo.company_name = txtCompany.Text
            objUserInfo.country_id = 1
            ' Falls back to country id 1 when CountryValue is not positive. The value comes from
            ' CountryValue, not from CMBCountry.
            If CountryValue > 0 Then
                objUserInfo.country_id = CountryValue
            End If
            objUserInfo.activation_code = txtCode.Text
            ' Licence index to plan id: 1→101, 2→102, 3→103. Any other index leaves the default 0.
            Select Case CMBLicenseType.SelectedIndex
                Case 1 : objUserInfo.plan_id = 101
                Case 2 : objUserInfo.plan_id = 102
                Case 3 : objUserInfo.plan_id = 103
            End Select
            ' nUDDB.Value is Decimal and is converted implicitly to Integer here.
            objUserInfo.db_count = nUDDB.Value
            objUserInfo.email = txtEmail.Text.Trim
            objUserInfo.send_date = DateAndTime.Now.Date.ToString("yyyy-MM-dd")
            objUserInfo.phone = txtMobile.Text.Trim
            objUserInfo.status_id = "1"
            objUserInfo.sub_end = ""

            Dim _DtSchema As DataTable = New DataTable()
            Dim _encp As EncDec = New EncDec()
            _DtSchema = objMain.GetDataTable("select * from schema")
            ' Reads Rows(0), so the schema table must hold at least one row. Otherwise the outer
            ' Catch logs the exception and rethrows it.
            If Not IsDBNull(_DtSchema.Rows(0)("RefFollowUp")) AndAlso _DtSchema.Rows(0)("RefFollowUp").ToString <> "" Then
                ' The decrypted value must have at least four '#'-separated fields, and the fourth
                ' must have three '/'-separated parts. Any other shape raises an index error,
                ' which the outer Catch logs and rethrows.
                Dim _values As String() = _encp.DecryptString(_DtSchema.Rows(0)("RefFollowUp")).Split("#")
                Dim sDate As String() = _values(3).Split("/")
                ' Reverses the part order and pads only the part that ends up last. For example,
                ' "5/3/2025" becomes "2025/3/05".
                Dim sDtFlw As String = sDate(2) & "/" & sDate(1) & "/" & sDate(0).ToString().PadLeft(2, "0")

                objUserInfo.sub_end = sDtFlw
            End If
            ' The server id for this user is the trimmed email followed by the machine code.
            ' Resending from the same machine with the same email gives the same id.
            objUserInfo.app_id = txtEmail.Text.Trim + txtCode.Text

            objFollowInfo.name = txtName.Text.Trim
            objFollowInfo.email = txtEmail.Text.Trim
            objFollowInfo.activation_code = txtCode.Text
            objFollowInfo.app_id = txtEmail.Text.Trim + txtCode.Text
            objFollowInfo.company_name = txtCompany.Text
            objFollowInfo.license_type = objUserInfo.plan_id
            objFollowInfo.send_date = DateAndTime.Now.Date.ToString("yyyy-MM-dd")
            objFollowInfo.service_type = "A"
            objFollowInfo.order_type = "A"
            objFollowInfo.phone = txtMobile.Text.Trim
            objFollowInfo.db_count = nUDDB.Value


            ' 3072 is the SecurityProtocolType.Tls12 value. It is set process-wide before any
            ' request is made.
            System.Net.ServicePointManager.SecurityProtocol = DirectCast(3072, System.Net.SecurityProtocolType)

            Dim bOk As Boolean = False
            Dim SerializedParameters As [String] = JsonConvert.SerializeObject(objUserInfo)
            Dim url As String = String.Format("https://api.vendor.example/backend/public/api/appuser-create?obj{0}", objUserInfo)

            Using client As New WebClient()
                client.Headers(HttpRequestHeader.ContentType) = "application/json"
                client.Headers(HttpRequestHeader.Accept) = "application/json"
                Try

                    ' Posts the JSON as UTF-8 with the JSON content-type and accept headers.
                    ' UploadData throws WebException for an HTTP error status, which the Catch
                    ' below handles.
                    Dim responseBytes As Byte() = client.UploadData(url, "POST", Encoding.UTF8.GetBytes(SerializedParameters))
                    Dim responsestring As String = Encoding.UTF8.GetString(responseBytes)


                    Dim jsonresponse As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(responsestring)
                    bOk = Convert.ToBoolean(jsonresponse.status)
                    If (bOk = False) Then
                        ' A reply saying the app_id already exists counts as success, so a user
                        ' who registered earlier can still go on to the follow-up step. This text
                        ' check applies only to non-error replies.
                        If responsestring.Contains("The app_id is duplicated") Then
                            bOk = True
                        End If
                    End If
                Catch ex As System.Net.WebException
                    'Response error code and descrpition from server
                    If (ex.Response IsNot Nothing) Then

                        ' On an HTTP error the server's body is read and parsed for status. A body
                        ' that is not valid JSON throws out to the outer Catch.
                        Using sr As New System.IO.StreamReader(ex.Response.GetResponseStream())

                            Dim line As String = sr.ReadToEnd()
                            Dim jsonresponse As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(line)
                            bOk = Convert.ToBoolean(jsonresponse.status)
                            WriteToLog("SendInfoTransfer  :" & DateAndTime.Now.ToString & vbCrLf & vbCrLf & line & vbCrLf & _
                      "------------------------------" & vbCrLf & vbCrLf)

                        End Using

                    Else
                        WriteToLog("SendInfoTransfer  :" & DateAndTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & vbCrLf & _
                           "------------------------------" & vbCrLf & vbCrLf)

                    End If
                End Try

            End Using
            Dim bOkF As Boolean = False

            ' The follow-up is posted only after the user record exists or was already present.
            If bOk Then
                Dim SerializedParO As [String] = JsonConvert.SerializeObject(objFollowInfo)
                Dim urlFo As String = String.Format("https://api.vendor.example/backend/public/api/followup-create?obj{0}", objFollowInfo)
                Using clientF As New WebClient()
                    clientF.Headers(HttpRequestHeader.ContentType) = "application/json"
                    clientF.Headers(HttpRequestHeader.Accept) = "application/json"
                    Try
                        Dim responseBytesF As Byte() = clientF.UploadData(urlFo, "POST", Encoding.UTF8.GetBytes(SerializedParO))
                        Dim responsestringf As String = Encoding.UTF8.GetString(responseBytesF)
                        Dim jsonresponseF As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(responsestringf)
                        bOkF = Convert.ToBoolean(jsonresponseF.status)
                        ' Returns True once the follow-up reply is received and parsed, whatever
                        ' its status. bOkF is not used for the result.
                        Return True
                    Catch ex As System.Net.WebException
                        'Response error code and descrpition from server
                        If (ex.Response IsNot Nothing) Then
                            Using sr As New System.IO.StreamReader(ex.Response.GetResponseStream())

                                Dim line As String = sr.ReadToEnd()
                                WriteToLog("SendInfoTransfer  :" & DateAndTime.Now.ToString & vbCrLf & vbCrLf & line & ex.StackTrace & vbCrLf & _
                              "------------------------------" & vbCrLf & vbCrLf)

                                Dim jsonresponse As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(line)
                                bOkF = Convert.ToBoolean(jsonresponse.status)
                            End Using

                        Else
                            WriteToLog("SendInfoTransfer  :" & DateAndTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & _
                              "------------------------------" & vbCrLf & vbCrLf)

                        End If
                    End Try
                End Using

            Else
                Return False
            End If

        Catch ex As Exception
            WriteToLog("SendInfoTransfer  :" & DateAndTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & _
              "------------------------------" & vbCrLf & vbCrLf)
            ' Rethrows to sendInfo. sendInfo logs it again and shows its failure message.
            Throw ex
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Online-payment path. It registers the user exactly as SendInfoTransfer does, then asks
    ''' make-app-payment for a payment page and opens the returned URL in the default browser. It
    ''' returns True once the payment reply parses, even if status is False. Web errors are logged
    ''' and give False. Other exceptions are logged and rethrown.
    ''' </summary>
    Private Function SendInfoOnline() As Boolean
        Try

            Dim objUserInfo As UsersInfo = New UsersInfo()

            objUserInfo.name = txtName.Text.Trim
            objUserInfo.company_name = txtCompany.Text
            objUserInfo.country_id = 1
            If CountryValue > 0 Then
                objUserInfo.country_id = CountryValue
            End If
            objUserInfo.activation_code = txtCode.Text
            Select Case CMBLicenseType.SelectedIndex
                Case 1 : objUserInfo.plan_id = 101
                Case 2 : objUserInfo.plan_id = 102
                Case 3 : objUserInfo.plan_id = 103
            End Select
            objUserInfo.db_count = nUDDB.Value
            objUserInfo.email = txtEmail.Text.Trim
            objUserInfo.send_date = DateAndTime.Now.Date.ToString("yyyy-MM-dd")
            objUserInfo.phone = txtMobile.Text.Trim
            objUserInfo.status_id = "1"
            objUserInfo.sub_end = ""

            Dim _DtSchema As DataTable = New DataTable()
            Dim _encp As EncDec = New EncDec()
            _DtSchema = objMain.GetDataTable("select * from schema")
            If Not IsDBNull(_DtSchema.Rows(0)("RefFollowUp")) AndAlso _DtSchema.Rows(0)("RefFollowUp").ToString <> "" Then
                Dim _values As String() = _encp.DecryptString(_DtSchema.Rows(0)("RefFollowUp")).Split("#")
                Dim sDate As String() = _values(3).Split("/")
                Dim sDtFlw As String = sDate(2) & "/" & sDate(1) & "/" & sDate(0).ToString().PadLeft(2, "0")

                objUserInfo.sub_end = sDtFlw
            End If
            objUserInfo.app_id = txtEmail.Text.Trim + txtCode.Text

            System.Net.ServicePointManager.SecurityProtocol = DirectCast(3072, System.Net.SecurityProtocolType)


            Dim bOk As Boolean = False
            Dim SerializedParameters As [String] = JsonConvert.SerializeObject(objUserInfo)
            Dim url As String = String.Format("https://api.vendor.example/backend/public/api/appuser-create?obj{0}", objUserInfo)

            Using client As New WebClient()
                client.Headers(HttpRequestHeader.ContentType) = "application/json"
                client.Headers(HttpRequestHeader.Accept) = "application/json"
                Try

                    Dim responseBytes As Byte() = client.UploadData(url, "POST", Encoding.UTF8.GetBytes(SerializedParameters))
                    Dim responsestring As String = Encoding.UTF8.GetString(responseBytes)
                    Dim jsonresponse As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(responsestring)
                    bOk = Convert.ToBoolean(jsonresponse.status)
                    If (bOk = False) Then
                        ' A reply saying the app_id is duplicated also counts as success here, so
                        ' payment can still be requested for a user who already exists.
                        If responsestring.Contains("The app_id is duplicated") Then
                            bOk = True
                        End If
                    End If

                Catch ex As System.Net.WebException
                    'Response error code and descrpition from server
                    If (ex.Response IsNot Nothing) Then

                        Using sr As New System.IO.StreamReader(ex.Response.GetResponseStream())

                            Dim line As String = sr.ReadToEnd()
                            Dim jsonresponse As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(line)
                            bOk = Convert.ToBoolean(jsonresponse.status)
                            WriteToLog("SendInfoOnline  :" & DateAndTime.Now.ToString & vbCrLf & vbCrLf & line & vbCrLf & _
                          "------------------------------" & vbCrLf & vbCrLf)

                        End Using

                    Else
                        WriteToLog("SendInfoOnline  :" & DateAndTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & vbCrLf & _
                              "------------------------------" & vbCrLf & vbCrLf)

                    End If
                End Try

            End Using

            ' The payment request is made only after registration succeeds. Otherwise the function
            ' returns False at once.
            If bOk Then
                Try
                    Dim objMakePayment As New make_payment
                    objMakePayment.code = txtCode.Text
                    ' Same index-to-plan mapping as above, sent here as a string.
                    Select Case CMBLicenseType.SelectedIndex
                        Case 1 : objMakePayment.plan_id = 101
                        Case 2 : objMakePayment.plan_id = 102
                        Case 3 : objMakePayment.plan_id = 103
                    End Select
                    objMakePayment.email = txtEmail.Text.Trim
                    objMakePayment.db_count = nUDDB.Value
                    System.Net.ServicePointManager.SecurityProtocol = DirectCast(3072, System.Net.SecurityProtocolType)

                    Dim SerializedP As [String] = JsonConvert.SerializeObject(objMakePayment)
                    Dim url1 As String = String.Format("https://api.vendor.example/backend/public/api/make-app-payment?obj{0}", objMakePayment)

                    Using clientp As New WebClient()
                        clientp.Headers(HttpRequestHeader.ContentType) = "application/json"
                        clientp.Headers(HttpRequestHeader.Accept) = "application/json"
                        Try
                            Dim responseBytes As Byte() = clientp.UploadData(url1, "POST", Encoding.UTF8.GetBytes(SerializedP))
                            Dim responsestring As String = Encoding.UTF8.GetString(responseBytes)
                            Dim jsonresponse As ApiResponsePay = JsonConvert.DeserializeObject(Of ApiResponsePay)(responsestring)
                            ' The redirect page opens only when the server reports success. A
                            ' False status still reaches Return True below.
                            If Convert.ToBoolean(jsonresponse.status) Then
                                System.Diagnostics.Process.Start(jsonresponse.redirect_url)

                            End If
                            ' True here makes sendInfo update the schema flags and exit the
                            ' application.
                            Return True
                        Catch ex As System.Net.WebException
                            'Response error code and descrpition from server
                            If (ex.Response IsNot Nothing) Then
                                Using sr As New System.IO.StreamReader(ex.Response.GetResponseStream())

                                    Dim line As String = sr.ReadToEnd()
                                    WriteToLog("SendInfoOnline  :" & DateAndTime.Now.ToString & vbCrLf & vbCrLf & line & vbCrLf & _
                                  "------------------------------" & vbCrLf & vbCrLf)

                                End Using

                            Else
                                WriteToLog("SendInfoOnline  :" & DateAndTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & vbCrLf & _
                                  "------------------------------" & vbCrLf & vbCrLf)

                            End If
                        End Try
                    End Using

                Catch ex As Exception
                    WriteToLog("SendInfoOnline  :" & DateAndTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & _
                  "------------------------------" & vbCrLf & vbCrLf)
                    ' Rethrown to the outer Catch, which logs it a second time before passing it
                    ' to sendInfo.
                    Throw ex
                End Try
            Else
                Return False
            End If

        Catch ex As Exception
            WriteToLog("SendInfoOnline  :" & DateAndTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & _
                "------------------------------" & vbCrLf & vbCrLf)
            Throw ex
        End Try
        Return False
    End Function
    Private Sub btnPaytoTransfer_Click(sender As System.Object, e As System.EventArgs) Handles btnPaytoTransfer.Click
        ' Bank-transfer submission. It runs the same validation and send flow as online payment
        ' but takes the SendInfoTransfer branch.
        sendInfo(False)
    End Sub
    ''' <summary>
    ''' Checks the inputs in a fixed order, putting focus on the first bad field and returning False
    ''' at the first failure. When bVal is True it also requires a licence type and non-blank name,
    ''' company and mobile. On success it writes the entered values to the schema before returning
    ''' True, so they are saved even if the send fails later.
    ''' </summary>
    Private Function ValidValue(ByVal bVal As Boolean) As Boolean
        Try
            ' The email check does not depend on bVal. bValidEmail must already be True from Load
            ' or from txtEmail_Leave.
            If bValidEmail = False Then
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
            ' A changed email from the stored one only triggers a warning to contact support.
            ' Validation continues and the new email is still saved.
            If sMail <> "" Then
                If sMail <> txtEmail.Text.Trim Then
                    MsgBox("يرجى التواصل مع الدعم الفني لتحديث الايميل الجديد" & vbCrLf & " لتفعيل نسختكم بشكل صحيح")
                End If
            End If
            ' Single quotes are doubled so the value stays inside the SQL string literal. Email is
            ' always written. The other columns are written only when their box is not empty, so a
            ' cleared box keeps the old stored value.
            objMain.ExecuteCommand("update schema set email='" & txtEmail.Text.Trim.Replace("'", "''") & "'")
            If Not String.IsNullOrEmpty(txtName.Text) Then
                objMain.ExecuteCommand("update schema set name='" & txtName.Text.Trim.Replace("'", "''") & "'")
            End If
            If Not String.IsNullOrEmpty(txtCompany.Text) Then
                objMain.ExecuteCommand("update schema set companyname='" & txtCompany.Text.Trim.Replace("'", "''") & "'")
            End If
            If Not String.IsNullOrEmpty(txtMobile.Text) Then
                objMain.ExecuteCommand("update schema set mobile='" & txtMobile.Text.Trim.Replace("'", "''") & "'")
            End If
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Shared submit flow. bPay selects online payment (True) or bank transfer (False). Both flags
    ''' are reset first so results from an earlier click do not leak in. After the Try, bValidat and
    ''' bDone choose the outcome: a validation failure shows nothing more, a paid success exits the
    ''' app, a transfer success shows a confirmation, and anything else shows a failure notice.
    ''' </summary>
    Private Sub sendInfo(ByVal bPay As Boolean)
        bDone = False
        bValidat = False
        Dim _WaitWndFun As WaitWndFun = New WaitWndFun()
        Try
            Dim frmM As frmMessage

            ' ValidValue may throw on a database error. The Catch then logs it and the failure
            ' notice is shown, because bValidat and bDone are both False.
            If ValidValue(True) = True Then
                If CheckForInternetConnection() = False Then
                    frmM = New frmMessage()
                    frmM.cBackColor = Color.Transparent
                    frmM.Iinterval = 200
                    frmM.lblMessage.Text = "لا يوجد شبكة انترنت متاحة .. الرجاء الاتصال بالنت"
                    frmM.ShowDialog()
                    frmM.Dispose()
                    sError = "لا يوجد شبكة انترنت متاحة .. الرجاء الاتصال بالنت"
                    ' Exit Sub skips the result messages after the Try, but the Finally block
                    ' still runs and closes the wait window.
                    Exit Sub
                End If
                _WaitWndFun.Show("جاري ارسال طلب التفعيل")

                If bPay Then
                    bDone = SendInfoOnline()
                Else
                    bDone = SendInfoTransfer()
                End If
                ' FollowUp and notify are set only when the chosen send function returned True.
                If bDone Then
                    objMain.ExecuteCommand("update schema set FollowUp=1,notify=1")
                End If
                sError = "تم ارسال معلومات التفعيل الى الموقع"
                If bPay = False Then
                    ' The transfer path closes the form before the result message appears. The
                    ' message is shown after Close returns, while this handler is still running.
                    Me.Close()
                End If
            Else
                bValidat = True
            End If

        Catch ex As Exception
            ' Exceptions from validation or sending are logged here instead of being thrown. bDone
            ' stays False, so the failure notice follows.
            WriteToLog(sError & " :" & DateAndTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & _
                             "------------------------------" & vbCrLf & vbCrLf)
        Finally
            _WaitWndFun.Close()
        End Try
        If bValidat = False Then
            If bDone Then
                If bPay = True Then
                    ' A successful payment request ends the whole application.
                    Application.Exit()
                Else
                    Using frmM As New frmMessage()
                        frmM.StartPosition = FormStartPosition.CenterScreen
                        frmM.cBackColor = Color.Transparent
                        frmM.lblMessage.Text = "تم ارسال طلبك بنجاح .. سنتواصل معك قريبا "
                        frmM.Iinterval = 300
                        frmM.ShowDialog()
                    End Using
                End If
            Else
                ' Shown for every non-validation failure: no successful send, or an exception. The
                ' text points the user to support.
                Using frmM As New frmMessage()
                    frmM.StartPosition = FormStartPosition.CenterScreen
                    frmM.cBackColor = Color.Transparent
                    frmM.lblMessage.Text = "لم يتم ارسال طلبك بنجاح .." & vbCrLf & " يرجى التواصل  مع الدعم الفني من خلال واتس اب "
                    frmM.Iinterval = 600
                    frmM.ShowDialog()
                End Using
            End If
        End If
    End Sub
    Private Sub btnPayonline_Click(sender As System.Object, e As System.EventArgs) Handles btnPayonline.Click
        Try
            ' sendInfo already catches its own exceptions. This handler logs anything that still
            ' gets out, for example a failure while showing a message form.
            sendInfo(True)

        Catch ex As Exception

            WriteToLog(sError & " :" & DateAndTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & _
                           "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    Private Sub txtMobile_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMobile.KeyPress
        NumericText(sender, e)
    End Sub

    Private Sub PictureBox2_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox2.Click
        Panel1.Visible = True
        Panel2.Visible = False
    End Sub

    Private Sub pictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles pictureBox1.Click
        System.Diagnostics.Process.Start("https://www.youtube.com/watch?v=Lg6Yh12GRQ4")
    End Sub

    ''' <summary>
    ''' Handles a double-click, despite its name. It opens frmCode with the current machine code.
    ''' </summary>
    Private Sub label1_Click(sender As System.Object, e As System.EventArgs) Handles label1.DoubleClick
        Try
            Using frmc As New frmCode
                frmc.sCode = txtCode.Text
                frmc.ShowDialog()
            End Using

        Catch ex As Exception
            WriteToLog(DateAndTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & _
                             "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

    ''' <summary>
    ''' Each database beyond the first adds 50 USD to the price shown. For example, a value of 3
    ''' shows " + 100 USD", and 1 clears the label.
    ''' </summary>
    Private Sub nUDDB_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nUDDB.ValueChanged
        If nUDDB.Value > 1 Then
            lblExtra.Text = " + " & CStr((nUDDB.Value - 1) * 50) & " USD"
        Else
            lblExtra.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Saves the entered details to the schema without any validation, using the same rules as
    ''' ValidValue. A whitespace-only name, company or mobile passes the non-empty check and is
    ''' stored as an empty string after trimming.
    ''' </summary>
    Private Sub Label10_Click(sender As System.Object, e As System.EventArgs) Handles Label10.Click
        Try
            objMain.ExecuteCommand("update schema set email='" & txtEmail.Text.Trim.Replace("'", "''") & "'")
            If Not String.IsNullOrEmpty(txtName.Text) Then
                objMain.ExecuteCommand("update schema set name='" & txtName.Text.Trim.Replace("'", "''") & "'")
            End If
            If Not String.IsNullOrEmpty(txtCompany.Text) Then
                objMain.ExecuteCommand("update schema set companyname='" & txtCompany.Text.Trim.Replace("'", "''") & "'")
            End If
            If Not String.IsNullOrEmpty(txtMobile.Text) Then
                objMain.ExecuteCommand("update schema set mobile='" & txtMobile.Text.Trim.Replace("'", "''") & "'")
            End If
        Catch ex As Exception
            WriteToLog(DateAndTime.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & _
                             "------------------------------" & vbCrLf & vbCrLf)
        End Try
    End Sub

End Class
