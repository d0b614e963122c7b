' Reads and writes a SQLite database, Config.db, in the executable's folder, and decides whether
' the application may run on this machine. Every query helper opens a fresh connection in Connect,
' runs one command and closes it in Disconnect, so no connection stays open between calls. The
' bank, cheque and currency lookups each return a whole DataTable built by GetDataTable or
' GetDataTableParams. CheckLicWeb and CheckLic compare a hardware-derived code with licence data
' from a web service, from a cached record in the schema table, or from schema rows. On success
' they set shared values such as iDateValidUntil, iLicType, bMultiDb, iMultiDbNo, payState and
' startDate. CheckLicWeb stores its result in RefFollowUp, and checkLic_OnlineDB reads that record
' back on later runs where FollowUp is not 1.
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.Net
Imports Tortetix.Officess
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.IO
Imports Ionic.Zip
Imports GemBox.Spreadsheet
Imports Microsoft.Office.Interop
Imports System.Threading.Thread
Imports System.Data.SQLite
Imports System.Math

''' <summary>
''' Each instance has its own connection and command fields. The licence methods also query through
''' objMain and write module-level values, so their results depend on state outside this class.
''' </summary>
Public Class clsTools
    ''' <summary>
    ''' Folder of the running executable. Config.db must sit there, so moving the executable without
    ''' the database makes every query fail.
    ''' </summary>
    Dim strPath As String = System.IO.Path.GetDirectoryName(Application.ExecutablePath)
    ''' <summary>
    ''' Built once per instance and reused by Connect for every new connection. Version=3 selects
    ''' the SQLite 3 file format.
    ''' </summary>
    Dim ConnectionString As String = "Data Source=" & strPath & "\Config.db;Version=3;Password=YOUR_DB_PASSWORD;"
    ''' <summary>
    ''' Connect replaces this with a new SQLiteConnection on every call, so this first object is
    ''' never the one a query runs on.
    ''' </summary>
    Dim con As SQLiteConnection = New SQLiteConnection(ConnectionString)
    ''' <summary>
    ''' Each query helper reassigns this, so it only ever holds the most recently built command.
    ''' </summary>
    Dim SqliteCmd As New SQLiteCommand
    Dim dr As SQLiteDataReader

    ''' <summary>
    ''' Returns every row and column of the country table. Errors reach the caller through the
    ''' rethrow.
    ''' </summary>
    Public Function GetCountry() As DataTable
        Try
            Return GetDataTable("select * from country")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Reads the first cell of SystemVersion and converts it to a String. Any failure, including an
    ''' empty table where Rows(0) does not exist, returns an empty string instead of throwing.
    ''' </summary>
    Public Function GetSystemVersion() As String
        Try
            Return GetDataTable("select Version from SystemVersion").Rows(0)(0)
        Catch ex As Exception
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Joins bankrec to chequeimages through chequeimageid and returns only the chequeimages
    ''' columns for one bank id. An unknown id, or a bank without an image, gives an empty table.
    ''' </summary>
    Public Function Getchequeimage(ByVal bankid As Integer) As DataTable
        Try
            Return GetDataTable("select c.* from bankrec b,chequeimages c where b.chequeimageid=c.id and b.id=" & bankid)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns every field row attached to one bankrec id.
    ''' </summary>
    Public Function Getbankrecfield(ByVal id As Integer) As DataTable
        Try
            Return GetDataTable("select * from bankrecfield where bankrecid =" & id)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' strOrder is appended verbatim after ORDER BY, so it must be a valid column list such as
    ''' "en_name desc". An empty string leaves the row order to SQLite.
    ''' </summary>
    Public Function Getbankcatch(ByVal countryid As Integer, Optional ByVal strOrder As String = "") As DataTable
        Try
            If strOrder = "" Then
                Return GetDataTable("select * from bankcatch where countryid=" & countryid)
            Else
                Return GetDataTable("select * from bankcatch where countryid=" & countryid & " order by " & strOrder)
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same contract as Getbankcatch, but for the bankrec table. An optional strOrder becomes the
    ''' ORDER BY clause exactly as given.
    ''' </summary>
    Public Function GetBank(ByVal countryid As Integer, Optional ByVal strOrder As String = "") As DataTable
        Try
            If strOrder = "" Then
                Return GetDataTable("select * from bankrec where countryid=" & countryid)
            Else
                Return GetDataTable("select * from bankrec where countryid=" & countryid & " order by " & strOrder)

            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns only the id, ar_name and en_name columns of the banks in one country.
    ''' </summary>
    Public Function GetBankExport(ByVal countryid As Integer) As DataTable
        Try
            Return GetDataTable("select id,ar_name,en_name from bankrec where countryid=" & countryid)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' colName becomes the selected column, so the table has exactly that one column. An id that
    ''' belongs to another country gives no rows.
    ''' </summary>
    Public Function GetBankName(ByVal countryid As Integer, ByVal id As Integer, ByVal colName As String) As DataTable
        Try
            Return GetDataTable("select " & colName & " from bankrec where countryid=" & countryid & " and id=" & id)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function GetBankByName(ByVal countryid As Integer, ByVal Name As String, ByVal colName As String) As DataTable
        Try
            Return GetDataTableParams("select * from bankrec where countryid=" & countryid & " and " & colName & "=@name", New SQLiteParameter("@name", Name))

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the ids of bankrec rows whose mainbank equals the given value, one id per row.
    ''' </summary>
    Public Function GetBranchBankBymainbank(ByVal mainbank As Integer) As DataTable
        Try
            Return GetDataTable("select id from bankrec where mainbank=" & mainbank)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as GetBankByName, against bankcatch. The value is bound as a parameter and
    ''' colName is spliced into the WHERE clause.
    ''' </summary>
    Public Function GetBankcatchByName(ByVal countryid As Integer, ByVal Name As String, ByVal colName As String) As DataTable
        Try
            Return GetDataTableParams("select * from bankcatch where countryid=" & countryid & " and " & colName & "=@name", New SQLiteParameter("@name", Name))

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns a single named column for one bankcatch id, limited to the given country. A
    ''' mismatched country gives zero rows.
    ''' </summary>
    Public Function GetBankcatchName(ByVal countryid As Integer, ByVal id As Integer, ByVal colName As String) As DataTable
        Try
            Return GetDataTable("select " & colName & " from bankcatch where countryid=" & countryid & " and id=" & id)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns every currencyRec row for one country. This is the same query as
    ''' GetcurrencybyCountry.
    ''' </summary>
    Public Function GetcurrencyRec(ByVal countryid As Integer) As DataTable
        Try
            Return GetDataTable("select * from currencyRec where countryid=" & countryid)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' This overload has no filter and returns the whole currencyRec table.
    ''' </summary>
    Public Function GetcurrencyRec() As DataTable
        Try
            Return GetDataTable("select * from currencyRec ")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' language is used as a column name of currencyRec, so the result has one column named after
    ''' it and at most the rows with that id.
    ''' </summary>
    Public Function Getcurrencybyid(ByVal id As Integer, ByVal language As String) As DataTable
        Try
            Return GetDataTable("select " & language & " from currencyRec where id=" & id)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the full currencyRec row or rows for one id.
    ''' </summary>
    Public Function Getcurrencybyid(ByVal id As Integer) As DataTable
        Try
            Return GetDataTable("select * from currencyRec where id=" & id)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the path is on a UNC share or on a drive that Windows reports as a network
    ''' drive.
    ''' </summary>
    Public Shared Function IsUnc(ByVal path As String) As Boolean
        ' For a share path such as \\host\share\dir, GetPathRoot returns \\host\share, which the
        ' next line accepts. For C:\dir it returns C:\.
        Dim pathRoot As String = IO.Path.GetPathRoot(path)
        If pathRoot.StartsWith("\\") Then Return True
        ' A drive letter mapped to a share reports DriveType.Network, so mapped drives count too.
        ' A relative path has an empty root, which DriveInfo rejects with an exception. The
        ' callers in this class run this inside Try blocks that turn that exception into False.
        Dim driveInfo As New IO.DriveInfo(pathRoot)
        Return driveInfo.DriveType = IO.DriveType.Network
    End Function
    ''' <summary>
    ''' Rebuilds an ApiResult from the record cached in schema.RefFollowUp instead of calling the
    ''' service. It reports success only when the cached email and code match the ones passed in.
    ''' </summary>
    Private Function checkLic_OnlineDB(ByVal sEmail As String, ByVal strMac As String) As ApiResult
        Try
            Dim json As ApiResult
            json = New ApiResult

            Dim dtSchema As New DataTable

            Dim encDec As New EncDec

            ' The schema table is read through objMain, not through this instance. An empty table
            ' makes Rows(0) throw, and the Catch logs that and rethrows it.
            dtSchema = objMain.GetDataTable("select * from schema")


            ' Status stays False unless a non-empty cached record matches both the email and the
            ' code.
            json.Status = False

            If Not IsDBNull(dtSchema.Rows(0)("RefFollowUp")) Then
                If Not dtSchema.Rows(0)("RefFollowUp").ToString = "" Then
                    ' RefFollowUp holds the '#'-joined record that CheckLicWeb writes after a
                    ' successful check, in this order: code, email, start date, end date, plan id,
                    ' app status, database count. The indexes below follow that order.
                    Dim tmpSplit As String() = encDec.DecryptString(dtSchema.Rows(0)("RefFollowUp")).Split("#")

                    ' Both the email and the code must match exactly. A record cached for another
                    ' user or another machine leaves Status False and the fields empty.
                    If sEmail = tmpSplit(1) AndAlso strMac = tmpSplit(0) Then

                        json.activation_code = tmpSplit(0)
                        json.email = tmpSplit(1)
                        json.Start_date = tmpSplit(2)
                        json.end_date = tmpSplit(3)
                        json.plan_id = tmpSplit(4)
                        json.appstatus = tmpSplit(5)
                        json.db_count = tmpSplit(6)
                        json.Status = True

                    End If
                End If

            End If
            Return json
        Catch ex As Exception
            WriteToLog("checkLic_Online" & "  :" & DateTime.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Posts the email and code to the licensing service as JSON and turns the response into an
    ''' ApiResult. It copies the server's status flag and the fields of the returned subscription.
    ''' </summary>
    Private Function checkLic_Online(ByVal sEmail As String, ByVal strMac As String) As ApiResult
        Try
            Dim json As ApiResult
            json = New ApiResult
            ' Status is False by default, so an HTTP error caught below returns a result that
            ' reports failure.
            json.Status = False
            Dim pay As New make_payment()
            pay.code = strMac
            pay.email = sEmail

            ' This sets the process-wide protocol to TLS 1.2 before the request, which also
            ' affects every later connection made through ServicePointManager in this process.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12


            ' Json.NET takes the JSON keys from the property names, so the body carries "code" and
            ' "email".
            Dim input As String = JsonConvert.SerializeObject(pay)

            Dim url As String
            url = String.Format("https://licensing.example/backend/public/api/check-sub?obj{0}", pay)

            Using client = New WebClient()
                client.Headers(HttpRequestHeader.ContentType) = "application/json"
                client.Headers(HttpRequestHeader.Accept) = "application/json"

                Try
                    ' UploadData throws WebException on a network failure or a non-success HTTP
                    ' status. That goes to the inner Catch, and the method returns with Status
                    ' still False.
                    Dim response As Byte() = client.UploadData(url, "POST", System.Text.Encoding.UTF8.GetBytes(input))

                    Dim result = System.Text.Encoding.UTF8.GetString(response)
                    Dim the_json As JObject = JObject.Parse(result)

                    ' subscription is expected to be an array. If the key is missing, the For Each
                    ' over Nothing throws, and the outer Catch logs the error and rethrows it.
                    Dim subscriptions = the_json("subscription")

                    Dim listsubscriptions As List(Of Subscription) = New List(Of Subscription)()

                    For Each subscriptionToken As JToken In subscriptions
                        Dim newSubscription As Subscription = New Subscription()
                        newSubscription.Id = CInt(subscriptionToken("id"))
                        newSubscription.Status = CStr(subscriptionToken("status"))
                        ' Every date here must be exactly yyyy-MM-dd. Any other form throws
                        ' FormatException, which ends the whole check through the outer Catch.
                        newSubscription.StartDate = DateTime.ParseExact(CStr(subscriptionToken("start_date")), "yyyy-MM-dd", CultureInfo.InvariantCulture)
                        newSubscription.EndDate = DateTime.ParseExact(CStr(subscriptionToken("end_date")), "yyyy-MM-dd", CultureInfo.InvariantCulture)
                        newSubscription.PaymentMethod = CStr(subscriptionToken("payment_method"))
                        newSubscription.TranRef = CStr(subscriptionToken("tran_ref"))
                        newSubscription.Currency = CStr(subscriptionToken("currency"))
                        ' A JSON null becomes Nothing rather than the text of a null token. The
                        ' same pattern is used for every note field.
                        newSubscription.Note = If(subscriptionToken("note").Type = JTokenType.Null, Nothing, CStr(subscriptionToken("note")))

                        Dim newSubscriptionUser = subscriptionToken("user")

                        Dim newUser As User = New User()
                        newUser.Id = CInt(newSubscriptionUser("id"))
                        newUser.AppId = CStr(newSubscriptionUser("app_id"))
                        newUser.Name = CStr(newSubscriptionUser("name"))
                        newUser.CompanyName = CStr(newSubscriptionUser("company_name"))
                        newUser.ActivationCode = CStr(newSubscriptionUser("activation_code"))
                        newUser.Email = CStr(newSubscriptionUser("email"))
                        newUser.DbCount = CInt(newSubscriptionUser("db_count"))
                        newUser.Note = If(newSubscriptionUser("note").Type = JTokenType.Null, Nothing, CStr(newSubscriptionUser("note")))
                        newUser.SendDate = DateTime.ParseExact(CStr(newSubscriptionUser("send_date")), "yyyy-MM-dd", CultureInfo.InvariantCulture)
                        newUser.CountryId = CInt(newSubscriptionUser("country_id"))
                        newUser.Phone = CStr(newSubscriptionUser("phone"))
                        newUser.PlanName = CStr(newSubscriptionUser("plan_name"))
                        newUser.PlanId = CInt(newSubscriptionUser("plan_id"))

                        ' When sub_end is empty or null, the subscription's end_date is used
                        ' instead, so a user without sub_end still gets a parseable SubEnd.
                        newUser.SubEnd = DateTime.ParseExact(If(CStr(newSubscriptionUser("sub_end")) = "" Or newSubscriptionUser("sub_end").Type = JTokenType.Null, CStr(subscriptionToken("end_date")), CStr(newSubscriptionUser("sub_end"))), "yyyy-MM-dd", CultureInfo.InvariantCulture)


                        Dim newSubscriptionAppStatus = newSubscriptionUser("appstatus")

                        Dim newAppStatus = New AppStatus()
                        newAppStatus.Id = CInt(newSubscriptionAppStatus("id"))
                        newAppStatus.Name = CStr(newSubscriptionAppStatus("name"))
                        newAppStatus.Shortcut = CStr(newSubscriptionAppStatus("shortcut"))
                        newAppStatus.CreatedAt = CStr(newSubscriptionAppStatus("created_at"))
                        newAppStatus.UpdatedAt = CStr(newSubscriptionAppStatus("updated_at"))

                        newUser.AppStatus = newAppStatus


                        Dim newSubscriptionCurrentSubscription = newSubscriptionUser("current_subscription")

                        Dim newCurrentSubscription As CurrentSubscription = New CurrentSubscription()
                        newCurrentSubscription.Id = CInt(newSubscriptionCurrentSubscription("id"))
                        newCurrentSubscription.UserId = CInt(newSubscriptionCurrentSubscription("user_id"))
                        newCurrentSubscription.PlanId = CInt(newSubscriptionCurrentSubscription("plan_id"))
                        newCurrentSubscription.Status = CStr(newSubscriptionCurrentSubscription("status"))
                        newCurrentSubscription.StartDate = DateTime.ParseExact(CStr(newSubscriptionCurrentSubscription("start_date")), "yyyy-MM-dd", CultureInfo.InvariantCulture)
                        newCurrentSubscription.EndDate = DateTime.ParseExact(CStr(newSubscriptionCurrentSubscription("end_date")), "yyyy-MM-dd", CultureInfo.InvariantCulture)
                        newCurrentSubscription.PaymentMethod = CStr(newSubscriptionCurrentSubscription("payment_method"))
                        newCurrentSubscription.Note = If(newSubscriptionCurrentSubscription("note").Type = JTokenType.Null, Nothing, CStr(newSubscriptionCurrentSubscription("note")))
                        newCurrentSubscription.Currency = CStr(newSubscriptionCurrentSubscription("currency"))
                        newCurrentSubscription.TranRef = CStr(newSubscriptionCurrentSubscription("tran_ref"))
                        newCurrentSubscription.CreatedAt = CStr(newSubscriptionCurrentSubscription("created_at"))
                        newCurrentSubscription.UpdatedAt = CStr(newSubscriptionCurrentSubscription("updated_at"))

                        newUser.CurrentSubscription = newCurrentSubscription

                        newSubscription.User = newUser

                        Dim newSubscriptionPlan = subscriptionToken("plan")

                        Dim newPlan As Plan = New Plan()
                        newPlan.Id = CInt(newSubscriptionPlan("id"))
                        newPlan.Name = CStr(newSubscriptionPlan("name"))
                        newPlan.NameBold = CStr(newSubscriptionPlan("name_bold"))
                        newPlan.Price = CInt(newSubscriptionPlan("price"))
                        newPlan.Type = CStr(newSubscriptionPlan("type"))
                        newPlan.ChequeCount = CInt(newSubscriptionPlan("cheque_count"))
                        newPlan.DailyCount = CInt(newSubscriptionPlan("daily_count"))
                        newPlan.UserCount = CInt(newSubscriptionPlan("user_count"))
                        newPlan.PayeeSaveCount = CInt(newSubscriptionPlan("payee_save_count"))
                        newPlan.CustomTemplateCount = CInt(newSubscriptionPlan("custom_template_count"))
                        newPlan.ChequeSaveCount = CInt(newSubscriptionPlan("cheque_save_count"))

                        newSubscription.Plan = newPlan

                        listsubscriptions.Add(newSubscription)
                    Next

                    Dim newResponse As ApiResponse = New ApiResponse()
                    ' code and status are read from the top level of the response, next to the
                    ' subscription array.
                    newResponse.Code = CInt(the_json("code"))
                    newResponse.Status = CBool(the_json("status"))
                    newResponse.Subscription = listsubscriptions.ToArray()

                    ' The overall result follows only the response's status flag, not how many
                    ' subscriptions came back.
                    json.Status = Convert.ToBoolean(newResponse.Status)

                    ' Each subscription overwrites the same fields, so when there are several
                    ' entries the last one in the array decides the result. With an empty array
                    ' only Status is set.
                    For Each obj In newResponse.Subscription
                        ' Dates are written as dd/MM/yyyy because CheckLicWeb splits them on '/'
                        ' into day, month and year. end_date is taken from the user's SubEnd, not
                        ' from the subscription's EndDate.
                        json.end_date = obj.User.SubEnd.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                        json.Start_date = obj.StartDate.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
                        json.db_count = obj.User.DbCount
                        json.activation_code = obj.User.ActivationCode
                        json.email = obj.User.Email
                        json.plan_id = obj.User.PlanId
                        json.appstatus = obj.User.AppStatus.Shortcut
                    Next

                Catch ex As WebException
                    ' If the server sent an error body, that body is logged. Otherwise only the
                    ' exception message is logged.
                    If ex.Response IsNot Nothing Then
                        Using reader = New StreamReader(ex.Response.GetResponseStream())
                            Dim message As String = reader.ReadToEnd()
                            Dim errorObject As ApiResponse = JsonConvert.DeserializeObject(Of ApiResponse)(message)
                            WriteToLog("checkLic_Online" & "  :" & DateTime.Now.ToString() & vbCrLf & vbCrLf & message & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
                        End Using
                    Else
                        WriteToLog("checkLic_Online" & "  :" & DateTime.Now.ToString() & vbCrLf & vbCrLf & ex.Message & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
                    End If


                End Try
            End Using

            ' Reached both after success and after a logged WebException.
            Return json
        Catch ex As Exception
            WriteToLog("checkLic_Online" & "  :" & DateTime.Now.ToString() & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Checks the licence through the web service or its cached copy, retries with a code stored
    ''' earlier, and sets the shared licence values. It returns True only when an unexpired licence
    ''' was accepted.
    ''' </summary>
    Public Function CheckLicWeb() As Boolean
        Try
            Dim encDec As New EncDec
            Dim dtSchema As DataTable
            Dim strMacAddress As String
            Dim tmpMail As String = ""
            Dim sNewScheme As String = ""
            ' The hardware code is the motherboard product string followed by the processor id.
            strMacAddress = GetMotherBoardProduct() & GetProcessorId()

            ' A non-empty first line in key.txt replaces the hardware code, so that value is what
            ' the checks below compare.
            If System.IO.File.Exists(FilePath & "\key.txt") Then
                Dim tmpKey As String
                Using objReader As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\key.txt")
                    tmpKey = objReader.ReadLine()
                End Using
                If Not String.IsNullOrEmpty(tmpKey) Then
                    strMacAddress = tmpKey
                End If
            End If

            dtSchema = New DataTable

            ' If schema cannot be read through objMain, the check fails at once without touching
            ' the shared values.
            Try
                dtSchema = objMain.GetDataTable("select * from schema")
            Catch ex As Exception
                Return False
            End Try

            Dim dtFiles As New DataTable
            dtFiles = objMain.getSchema()
            ' Continues only when getSchema returns exactly one row with a non-empty email. Zero
            ' rows, several rows or an empty email all return False.
            If dtFiles.Rows.Count = 1 Then
                If Not IsDBNull(dtFiles.Rows(0)("email")) Then
                    If dtFiles.Rows(0)("email") <> "" Then
                        tmpMail = dtFiles.Rows(0)("email")
                        Dim bikdone As Boolean = False
                        Dim bdated As Integer = 0

                        Dim json As ApiResult
                        json = New ApiResult

                        ' A FollowUp of 1 calls the web service. Any other value uses the
                        ' RefFollowUp record through checkLic_OnlineDB.
                        If CInt(dtFiles.Rows(0)("FollowUp")) = 1 Then
                            json = checkLic_Online(tmpMail, strMacAddress)
                        Else
                            json = checkLic_OnlineDB(tmpMail, strMacAddress)
                        End If


                        ' If the first attempt fails, it retries with the code stored in schemaid,
                        ' which an earlier successful check wrote. A missing schemaid ends the
                        ' check with iDateValidUntil set to 0.
                        If json.Status = False Then
                            Dim dtEnterprise As New DataTable
                            Try
                                dtEnterprise = objMain.GetDataTable("select * from schema")
                            Catch ex As Exception
                                Return False
                            End Try
                            If dtEnterprise.Rows.Count > 0 Then
                                If Not IsDBNull(dtEnterprise.Rows(0)("schemaid")) AndAlso Not String.IsNullOrEmpty(dtEnterprise.Rows(0)("schemaid")) Then
                                    strMacAddress = encDec.DecryptString(dtEnterprise.Rows(0)("schemaid"))
                                    json = New ApiResult

                                    If CInt(dtFiles.Rows(0)("FollowUp")) = 1 Then
                                        json = checkLic_Online(tmpMail, strMacAddress)
                                    Else
                                        json = checkLic_OnlineDB(tmpMail, strMacAddress)
                                    End If

                                    If json.Status = False Then
                                        iDateValidUntil = 0
                                        Return False
                                    Else
                                        ' The licence returned must belong to exactly the code
                                        ' that was sent.
                                        If json.activation_code <> strMacAddress Then
                                            Return False
                                        End If

                                        ' end_date is dd/MM/yyyy. Joining the parts in reverse
                                        ' gives a yyyyMMdd string that can be compared as text
                                        ' with today's date.
                                        Dim arrExp As String() = json.end_date.Split("/")
                                        Dim sNewScheme1 As String = arrExp(2) & arrExp(1) & arrExp(0).ToString.PadLeft(2, "0")
                                        ' An expired date leaves bikdone False. That later clears
                                        ' RefFollowUp and returns False.
                                        If sNewScheme1 < GetDateTime.ToString("yyyyMMdd") Then

                                        Else
                                            ' Counts whole days from today to the end date. For
                                            ' example, an end date ten days ahead gives 10.
                                            bdated = DateDiff("d", GetDateTime.ToShortDateString, New DateTime(arrExp(2), arrExp(1), arrExp(0)))

                                            ' If the result has fewer days left than
                                            ' iDateValidUntil already holds, no shared value
                                            ' changes, but the check still counts as done.
                                            If bdated < iDateValidUntil Then

                                            Else
                                                ' Plan id "103" gives iLicType 3 and "102" gives 2.
                                                ' Any other id, including an empty one, gives 1.
                                                If json.plan_id = "103" Then
                                                    iLicType = 3
                                                ElseIf json.plan_id = "102" Then
                                                    iLicType = 2
                                                Else
                                                    iLicType = 1
                                                End If


                                                iDateValidUntil = bdated
                                                If iLicType = 3 Then

                                                Else
                                                    ' For any type other than 3, the stored code must
                                                    ' also equal this machine's live hardware code, so a
                                                    ' code carried over from another machine is
                                                    ' rejected.
                                                    If strMacAddress <> GetMotherBoardProduct() & GetProcessorId() Then
                                                        iDateValidUntil = 0
                                                        Return False
                                                    End If
                                                End If
                                                ' db_count is text, and VB compares it as a number.
                                                ' "3" sets bMultiDb True and iMultiDbNo to 3, while
                                                ' "1" or "0" clears both.
                                                If json.db_count > 1 Then
                                                    bMultiDb = True
                                                    iMultiDbNo = json.db_count
                                                Else
                                                    bMultiDb = False
                                                    iMultiDbNo = 0
                                                End If
                                                ' Only "C" and "B" change payState, so any other
                                                ' status keeps the value from an earlier check. For
                                                ' "B", a Start_date of dd/MM/yyyy becomes the
                                                ' integer yyyyMMdd stored in startDate.
                                                If json.appstatus = "C" Then
                                                    payState = True
                                                ElseIf json.appstatus = "B" Then
                                                    payState = False
                                                    Dim arrExp2 As String() = json.Start_date.Split("/")
                                                    startDate = CInt(arrExp2(2) & arrExp2(1) & arrExp2(0).ToString.PadLeft(2, "0"))
                                                End If
                                            End If
                                            ' Uses the same '#' order that checkLic_OnlineDB
                                            ' splits, so this string can be read back later
                                            ' without the service.
                                            sNewScheme = json.activation_code & "#" & json.email & "#" & json.Start_date & "#" & json.end_date & "#" & json.plan_id & "#" & json.appstatus & "#" & json.db_count

                                            bikdone = True
                                        End If
                                    End If
                                Else
                                    iDateValidUntil = 0
                                    Return False
                                End If

                            Else
                                Return False
                            End If
                        Else


                            ' The cache string is built before validation, but it is only saved if
                            ' bikdone ends up True.
                            sNewScheme = json.activation_code & "#" & json.email & "#" & json.Start_date & "#" & json.end_date & "#" & json.plan_id & "#" & json.appstatus & "#" & json.db_count

                            ' In this branch the code being compared is the hardware code or the
                            ' key.txt value, not a stored one.
                            If json.activation_code <> strMacAddress Then
                                iDateValidUntil = 0
                                Return False
                            End If
                            Dim arrExp As String() = json.end_date.Split("/")
                            ' Month and day are padded to two digits, so a day of "7" becomes "07"
                            ' and the text comparison with yyyyMMdd orders correctly.
                            Dim sNewScheme1 As String = arrExp(2) & arrExp(1).ToString.PadLeft(2, "0") & arrExp(0).ToString.PadLeft(2, "0")

                            If sNewScheme1 < GetDateTime.ToString("yyyyMMdd") Then

                            Else
                                ' Whole days from today to the expiry. The value is kept only if
                                ' it is at least the number already in iDateValidUntil.
                                bdated = DateDiff("d", GetDateTime.ToShortDateString, New DateTime(arrExp(2), arrExp(1), arrExp(0)))
                                If bdated < iDateValidUntil Then
                                Else
                                    If json.plan_id = "103" Then
                                        iLicType = 3
                                    ElseIf json.plan_id = "102" Then
                                        iLicType = 2
                                    Else
                                        iLicType = 1
                                    End If

                                    iDateValidUntil = bdated
                                    If json.db_count > 1 Then
                                        bMultiDb = True
                                        iMultiDbNo = json.db_count
                                    Else
                                        bMultiDb = False
                                        iMultiDbNo = 0
                                    End If

                                    ' Stores the encoded activation code in schemaid so a later
                                    ' retry can use it. If the update throws, a first schema row
                                    ' is inserted instead, with today's yyyyMMdd as both dates.
                                    Try
                                        objMain.ExecuteCommand("update schema set schemaid='" & encDec.EncryptString(json.activation_code) & "'")
                                    Catch ex As Exception
                                        objMain.ExecuteCommand("insert into schema(schemano,createdate,updatedate,schemaid)values(1," & Now.ToString("yyyyMMdd") & "," & Now.ToString("yyyyMMdd") & ",'" & encDec.EncryptString(json.activation_code) & "')")

                                    End Try

                                    If json.appstatus = "C" Then
                                        payState = True
                                    ElseIf json.appstatus = "B" Then
                                        payState = False
                                        Dim arrExp2 As String() = json.Start_date.Split("/")
                                        startDate = CInt(arrExp2(2) & arrExp2(1) & arrExp2(0).ToString.PadLeft(2, "0"))
                                    End If


                                End If

                                bikdone = True
                            End If

                        End If

                        ' On success the record is cached in RefFollowUp for checkLic_OnlineDB. A
                        ' paid state also sets FollowUp to 0, so later checks read that cache
                        ' instead of calling the service.
                        If bikdone Then

                            objMain.ExecuteCommand("update schema set RefFollowUp='" & encDec.EncryptString(sNewScheme) & "'")

                            If payState Then
                                objMain.ExecuteCommand("update schema set FollowUp=0")
                            End If

                            Return True
                        Else
                            ' Clearing the cache means a later checkLic_OnlineDB call finds no
                            ' record and reports Status False.
                            objMain.ExecuteCommand("update schema set RefFollowUp=''")
                            Return False
                        End If
                    End If
                    Return False
                End If
                Return False
            End If
            Return False
        Catch ex As Exception
            ' Any exception is logged, and the function then ends without a Return, so VB returns
            ' the Boolean default, False.
            WriteToLog(Date.Now.ToString & vbCrLf & vbCrLf & ex.Message & ex.StackTrace & vbCrLf & "------------------------------" & vbCrLf & vbCrLf)
        End Try

    End Function

    ''' <summary>
    ''' Request body for the web check. Its property names become the JSON keys.
    ''' </summary>
    Public Class make_payment
        Public Property code As String
        Public Property email As String
    End Class
    ''' <summary>
    ''' Mirrors the service's plan object and is filled field by field in checkLic_Online.
    ''' </summary>
    Public Class Plan

        Public Property Id As Integer
        Public Property Name As String
        Public Property NameBold As String
        Public Property Price As Integer
        Public Property Type As String
        Public Property ChequeCount As Integer
        Public Property DailyCount As Integer
        Public Property UserCount As Integer
        Public Property PayeeSaveCount As Integer
        Public Property CustomTemplateCount As Integer
        Public Property ChequeSaveCount As Integer
    End Class

    ''' <summary>
    ''' Typed shape for a country object, referenced by User.Country.
    ''' </summary>
    Public Class Country

        Public Property Id As Integer
        Public Property Number As Integer
        Public Property Code As String
        Public Property Name As String
        Public Property EnName As String
        Public Property ArName As String
        Public Property FrName As String
        Public Property Timezone As String
    End Class

    ''' <summary>
    ''' Status object nested in the user. Only its Shortcut reaches ApiResult.appstatus.
    ''' </summary>
    Public Class AppStatus


        Public Property Id As Integer
        Public Property Name As String
        Public Property Shortcut As String
        Public Property CreatedAt As String
        Public Property UpdatedAt As String
    End Class

    ''' <summary>
    ''' Mirrors the service's user object. CheckLicWeb relies on SubEnd, DbCount, ActivationCode,
    ''' Email, PlanId and AppStatus.
    ''' </summary>
    Public Class User

        Public Property Id As Integer
        Public Property AppId As String
        Public Property Name As String
        Public Property CompanyName As String
        Public Property ActivationCode As String
        Public Property Email As String
        Public Property DbCount As Integer
        Public Property Note As String
        Public Property SendDate As DateTime
        Public Property CountryId As Integer
        Public Property Phone As String
        Public Property PlanName As String
        Public Property PlanId As Integer
        Public Property Plan As Plan
        Public Property Country As Country
        Public Property Status As String
        Public Property AppStatus As AppStatus
        Public Property SubEnd As DateTime
        Public Property CurrentSubscription As CurrentSubscription
    End Class

    ''' <summary>
    ''' Mirrors the user's current_subscription object. It is parsed in full but none of its fields
    ''' reach ApiResult.
    ''' </summary>
    Public Class CurrentSubscription

        Public Property Id As Integer
        Public Property UserId As Integer
        Public Property PlanId As Integer
        Public Property Amount As Integer
        Public Property Status As String
        Public Property StartDate As DateTime
        Public Property EndDate As DateTime
        Public Property PaymentMethod As String
        Public Property Note As String
        Public Property Currency As String
        Public Property TranRef As String
        Public Property CreatedAt As String
        Public Property UpdatedAt As String
    End Class

    ''' <summary>
    ''' One entry of the response's subscription array, holding its user and plan.
    ''' </summary>
    Public Class Subscription

        Public Property Id As Integer
        Public Property Amount As Integer
        Public Property Status As String
        Public Property StartDate As DateTime
        Public Property EndDate As DateTime
        Public Property PaymentMethod As String
        Public Property TranRef As String
        Public Property Currency As String
        Public Property Note As String
        Public Property User As User
        Public Property Plan As Plan
    End Class

    ''' <summary>
    ''' Typed form of the whole response. It is also the target of the error-body deserialization in
    ''' checkLic_Online.
    ''' </summary>
    Public Class ApiResponse
        Public Property Code As Integer
        Public Property Status As Boolean
        Public Property Subscription As Subscription()
    End Class
    ''' <summary>
    ''' Flat result produced by both licence sources. Dates are dd/MM/yyyy text and counts and ids
    ''' are kept as strings.
    ''' </summary>
    Public Class ApiResult

        Public Property Status As Boolean
        Public Property end_date As String
        Public Property Start_date As String
        Public Property db_count As String

        Public Property activation_code As String
        Public Property email As String
        Public Property plan_id As String
        Public Property appstatus As String
    End Class
    ''' <summary>
    ''' Validates the licence against rows of the schema table keyed by email and code, without
    ''' contacting the service. It sets the same shared values as CheckLicWeb and rethrows
    ''' unexpected errors.
    ''' </summary>
    Public Function CheckLic() As Boolean
        Try
            Dim encDec As New EncDec
            Dim dtSchema As New DataTable

            Dim strMacAddress As String
            strMacAddress = GetMotherBoardProduct() & GetProcessorId()

            If System.IO.File.Exists(FilePath & "\key.txt") Then
                Dim tmpKey As String
                Using objReader As New System.IO.StreamReader(My.Application.Info.DirectoryPath & "\key.txt")
                    tmpKey = objReader.ReadLine()
                End Using
                If Not String.IsNullOrEmpty(tmpKey) Then
                    strMacAddress = tmpKey
                End If
            End If

            dtSchema = New DataTable

            Try
                ' If objMain's schema table cannot be read, the check fails at once.
                dtSchema = objMain.GetDataTable("select * from schema")
            Catch ex As Exception
                Return False
            End Try

            Dim tmp As String = ""
            If dtSchema.Rows.Count > 0 Then
                If Not IsDBNull(dtSchema.Rows(0)("schemaid")) Then
                    If Not String.IsNullOrEmpty(dtSchema.Rows(0)("schemaid")) Then
                        tmp = encDec.DecryptString(dtSchema.Rows(0)("schemaid"))
                    End If
                End If
            End If
            Dim tmpMail As String = ""
            Dim dtFiles As New DataTable
            dtFiles = objMain.getSchema()
            ' Like CheckLicWeb, this requires exactly one getSchema row with a non-empty email.
            If dtFiles.Rows.Count = 1 Then
                If Not IsDBNull(dtFiles.Rows(0)("email")) Then
                    If dtFiles.Rows(0)("email") <> "" Then
                        tmpMail = dtFiles.Rows(0)("email")
                        ' Runs through this instance's own Config.db connection, unlike the
                        ' objMain query above. If no schema row has this email, the check ends
                        ' with iDateValidUntil set to 0.
                        dtSchema = GetDataTableParams("select * from schema where Email=@email", New SQLiteParameter("@email", tmpMail))
                        If dtSchema.Rows.Count = 0 Then
                            iDateValidUntil = 0
                            Return False
                        End If
                        Dim bikdone As Boolean = False
                        Dim bdated As Integer = 0
                        Dim dtEnterprise As New DataTable
                        ' Looks for rows registered for both this email and the current code.
                        dtEnterprise = GetDataTableParams("select * from schema where Email=@email and  MacAddress=@mac", New SQLiteParameter("@email", tmpMail), New SQLiteParameter("@mac", strMacAddress))
                        If dtEnterprise.Rows.Count = 0 Then
                            ' When no row matches this machine, the code decoded from schemaid in
                            ' objMain's schema replaces the hardware code and the lookup is
                            ' repeated.
                            Dim dtEnterprise2 As New DataTable
                            Try
                                dtEnterprise2 = objMain.GetDataTable("select * from schema")
                            Catch ex As Exception
                                Return False
                            End Try
                            If dtEnterprise2.Rows.Count > 0 Then
                                If Not IsDBNull(dtEnterprise2.Rows(0)("schemaid")) AndAlso Not String.IsNullOrEmpty(dtEnterprise2.Rows(0)("schemaid")) Then
                                    dtEnterprise = New DataTable
                                    strMacAddress = encDec.DecryptString(dtEnterprise2.Rows(0)("schemaid"))
                                    dtEnterprise = GetDataTableParams("select * from schema where  Email=@email and MacAddress=@mac", New SQLiteParameter("@email", tmpMail), New SQLiteParameter("@mac", strMacAddress))

                                    If dtEnterprise.Rows.Count = 0 Then
                                        iDateValidUntil = 0
                                        Return False
                                    Else


                                        ' Every matching row is examined. The first row whose
                                        ' decoded Address differs from the code ends the check
                                        ' with False.
                                        For Each draa As DataRow In dtEnterprise.Rows

                                            If encDec.DecryptString(draa("Address")) <> strMacAddress Then
                                                Return False

                                            Else

                                                ' Key decodes to a '#'-separated list read by
                                                ' position. Element 4 is the licence type, element 8
                                                ' the expiry as yyyyMMdd, element 12 a "True" flag
                                                ' for several databases, and element 14 their count.
                                                Dim arrExplode4 As String() = encDec.DecryptString(draa("Key")).Split("#")
                                                Dim aged4 As String = arrExplode4(8)
                                                ' Text comparison works because both sides are
                                                ' eight-digit yyyyMMdd strings. An expired row
                                                ' changes nothing and does not set bikdone.
                                                If aged4 < GetDateTime.ToString("yyyyMMdd") Then

                                                Else
                                                    ' Element 8 is cut at positions 0-3, 4-5 and 6-7
                                                    ' into year, month and day to build the expiry date
                                                    ' for DateDiff.
                                                    bdated = DateDiff("d", GetDateTime.ToShortDateString, New DateTime(arrExplode4(8).Substring(0, 4), arrExplode4(8).Substring(4, 2), arrExplode4(8).Substring(6, 2)))
                                                    ' Only a row with more days left than the current
                                                    ' iDateValidUntil overwrites the shared values, so
                                                    ' across rows the latest expiry wins.
                                                    If bdated > iDateValidUntil Then
                                                        iLicType = CInt(arrExplode4(4))
                                                        iDateValidUntil = bdated
                                                        If iLicType = 3 Then
                                                            ' For type 3 with a stored IPAddress, and only when
                                                            ' the program runs from a network path, that address
                                                            ' must answer a ping. The address is then written
                                                            ' back encoded. A ping failure or an exception
                                                            ' returns False.
                                                            If Not IsDBNull(draa("IPAddress")) AndAlso draa("IPAddress") <> "" Then
                                                                Try
                                                                    If IsUnc(My.Application.Info.DirectoryPath) Then
                                                                        If My.Computer.Network.Ping(draa("IPAddress")) Then
                                                                            objMain.ExecuteCommand("update schema set IPAddress='" & encDec.EncryptString(draa("IPAddress")) & "'")
                                                                        Else
                                                                            iDateValidUntil = 0
                                                                            Return False
                                                                        End If
                                                                    End If
                                                                Catch ex As Exception
                                                                    Return False
                                                                End Try

                                                            End If
                                                        Else
                                                            ' Any type other than 3 must run on the machine
                                                            ' whose live hardware code equals the code being
                                                            ' checked.
                                                            If strMacAddress <> GetMotherBoardProduct() & GetProcessorId() Then
                                                                iDateValidUntil = 0
                                                                Return False
                                                            End If
                                                        End If

                                                        ' Keys with 12 or fewer fields leave bMultiDb and
                                                        ' iMultiDbNo as they were.
                                                        If arrExplode4.Length > 12 Then
                                                            If Not IsNothing(arrExplode4(12)) Then
                                                                If arrExplode4(12) = "True" Then
                                                                    bMultiDb = True
                                                                    iMultiDbNo = arrExplode4(14)
                                                                Else
                                                                    bMultiDb = False
                                                                    iMultiDbNo = 0
                                                                End If
                                                            Else
                                                                bMultiDb = False
                                                                iMultiDbNo = 0
                                                            End If
                                                        End If

                                                        ' A non-null PayStatus of 0 sets payState False and
                                                        ' copies StartDate into startDate. A null or any
                                                        ' other value sets payState True.
                                                        If Not IsDBNull(draa("PayStatus")) AndAlso CInt(draa("PayStatus")) = 0 Then
                                                            payState = False
                                                            startDate = CInt(draa("StartDate"))
                                                        Else
                                                            payState = True
                                                        End If
                                                    End If

                                                    ' bikdone is set for any unexpired row, even one
                                                    ' that did not replace the shared values.
                                                    bikdone = True
                                                End If
                                            End If
                                        Next
                                    End If
                                Else
                                    iDateValidUntil = 0
                                    Return False
                                End If
                            Else
                                Return False
                            End If
                        Else
                            ' Branch where rows matched the current code directly.
                            For Each dra As DataRow In dtEnterprise.Rows
                                ' The stored Address must decode to the current code, otherwise
                                ' the check ends with iDateValidUntil set to 0.
                                If encDec.DecryptString(dra("Address")) <> strMacAddress Then
                                    iDateValidUntil = 0
                                    Return False

                                Else
                                    Dim arrExplode As String() = encDec.DecryptString(dra("Key")).Split("#")
                                    Dim aged As String = arrExplode(8)
                                    If aged < GetDateTime.ToString("yyyyMMdd") Then

                                    Else
                                        bdated = DateDiff("d", GetDateTime.ToShortDateString, New DateTime(arrExplode(8).Substring(0, 4), arrExplode(8).Substring(4, 2), arrExplode(8).Substring(6, 2)))
                                        If bdated > iDateValidUntil Then
                                            iLicType = CInt(arrExplode(4))
                                            If iLicType = 3 Then
                                                If Not IsDBNull(dra("IPAddress")) AndAlso dra("IPAddress") <> "" Then
                                                    Try
                                                        If IsUnc(My.Application.Info.DirectoryPath) Then
                                                            If My.Computer.Network.Ping(dra("IPAddress")) Then
                                                                objMain.ExecuteCommand("update schema set IPAddress='" & encDec.EncryptString(dra("IPAddress")) & "'")
                                                            Else
                                                                iDateValidUntil = 0
                                                                Return False
                                                            End If
                                                        End If
                                                    Catch ex As Exception
                                                        Return False
                                                    End Try

                                                End If
                                            End If
                                            ' In this branch iDateValidUntil is assigned after the
                                            ' type 3 ping check, and no live hardware comparison
                                            ' is made for other types.
                                            iDateValidUntil = bdated

                                            If arrExplode.Length > 12 Then
                                                If Not IsNothing(arrExplode(12)) Then
                                                    If arrExplode(12) = "True" Then
                                                        bMultiDb = True
                                                        iMultiDbNo = arrExplode(14)
                                                    Else
                                                        bMultiDb = False
                                                        iMultiDbNo = 0
                                                    End If
                                                Else
                                                    bMultiDb = False
                                                    iMultiDbNo = 0
                                                End If
                                            End If

                                            Try
                                                ' The Address value is copied exactly as stored, so
                                                ' decoding schemaid in the retry branch gives back
                                                ' the code it matched.
                                                objMain.ExecuteCommand("update schema set schemaid='" & dra("Address") & "'")

                                            Catch ex As Exception
                                                objMain.ExecuteCommand("insert into schema(schemano,createdate,updatedate,schemaid)values(1," & Now.ToString("yyyyMMdd") & "," & Now.ToString("yyyyMMdd") & ",'" & dra("Address") & "')")
                                            End Try

                                            ' A PayStatus of 0 sets payState False and copies
                                            ' StartDate into startDate. Any other value sets
                                            ' payState True.
                                            If CInt(dra("PayStatus")) = 0 Then
                                                payState = False
                                                startDate = CInt(dra("StartDate"))

                                            Else
                                                payState = True
                                            End If
                                        End If

                                        bikdone = True
                                    End If
                                End If

                            Next
                        End If
                        ' True only if at least one matching row was unexpired.
                        If bikdone Then
                            Return True
                        Else
                            Return False

                        End If

                    Else
                        Return False
                    End If

                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            ' Unlike CheckLicWeb, which logs and returns False, this method passes unexpected
            ' failures on to its caller.
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Returns every currencyRec row whose countryid equals id.
    ''' </summary>
    Public Function GetcurrencybyCountry(ByVal id As Integer) As DataTable
        Try
            Return GetDataTable("select * from currencyRec where countryid=" & id)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Runs a query and returns its rows in a new DataTable. An empty result gives a table with
    ''' columns but no rows.
    ''' </summary>
    Public Function GetDataTable(ByVal str As String) As DataTable
        Try
            ' Opens a new connection for this call. The Finally block closes it whether Fill
            ' succeeds or throws.
            Connect()
            SqliteCmd = New SQLiteCommand(str, con)
            SqliteCmd.CommandType = CommandType.Text
            Dim sqlAdaptaer As New SQLiteDataAdapter(SqliteCmd)
            Dim Dt As New DataTable()
            sqlAdaptaer.Fill(Dt)
            Return Dt
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()

        End Try
    End Function
    ''' <summary>
    ''' Like GetDataTable, but it binds the given parameters to the command before filling the
    ''' table.
    ''' </summary>
    Private Function GetDataTableParams(ByVal str As String, ByVal ParamArray parameters As SQLiteParameter()) As DataTable
        Try
            Connect()
            SqliteCmd = New SQLiteCommand(str, con)
            SqliteCmd.CommandType = CommandType.Text
            ' Values are bound as parameters, so only the SQL text in str is parsed as SQL.
            SqliteCmd.Parameters.AddRange(parameters)
            Dim sqlAdaptaer As New SQLiteDataAdapter(SqliteCmd)
            Dim Dt As New DataTable()
            sqlAdaptaer.Fill(Dt)
            Return Dt
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Runs a statement that returns no rows. It returns True on success and otherwise throws, so
    ''' callers never receive False.
    ''' </summary>
    Public Function ExecuteCommand(ByVal command As String) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand()
            SqliteCmd.Connection = con
            SqliteCmd.CommandType = CommandType.Text
            SqliteCmd.CommandText = command
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    Public Sub Disconnect()
        Try
            ' Closes only an open connection, so calling it again, or after a failed open, does
            ' nothing.
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Every call creates a new SQLiteConnection from the stored connection string, replacing the
    ''' previous object in con.
    ''' </summary>
    Public Sub Connect()
        Try
            con = New SQLiteConnection()
            con.ConnectionString = ConnectionString
            ' Makes the connection string be parsed by the framework's standard connection-string
            ' rules rather than the provider's own parser.
            con.ParseViaFramework = True
            ' A new connection starts closed, so this always opens it. A bad path or open failure
            ' propagates to the query helper, whose Finally still calls Disconnect.
            If con.State = ConnectionState.Closed Then con.Open()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
