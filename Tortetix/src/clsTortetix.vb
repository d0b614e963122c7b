' Provides the SQLite data access for the cheque screens: login and user maintenance, date bounds
' and totals over the RegisterCheques, ReceivableCheques and PayableCheques tables, filtered
' cheque lists, currency names and key/value settings. Every method works through the same
' connection object and command field held by the instance. Writes call Connect, run a command
' with named parameters and call Disconnect in Finally, so the connection is released even when
' the command throws. Reads build a SQL string and pass it to GetDataTable. Cheque dates are
' stored as integers in yyyyMMdd form, so queries can compare them with today's date formatted the
' same way and split them into yyyy/MM/dd text with substr.
Imports System.Data.SQLite
Imports System.Data
Imports System.Data.OleDb

Partial Public Class clsTortetix
    ''' <summary>
    ''' Field initializers run in declaration order, so this path must be set before
    ''' ConnectionString uses it, and ConnectionString must be set before con is created below.
    ''' </summary>
    Dim strPath As String = GetDataBasePath()
    ''' <summary>
    ''' The database file is sClientDB inside the folder from GetDataBasePath, giving a string of
    ''' the form Data Source=folder\file;.
    ''' </summary>
    Public ConnectionString As String = "Data Source=" + strPath + "\" + sClientDB + ";"
    ''' <summary>
    ''' One connection per instance, created once and shared by every method here; methods open and
    ''' close it rather than creating their own.
    ''' </summary>
    Dim con As New SQLiteConnection(ConnectionString)

    ''' <summary>
    ''' Reused command field: each write method replaces it with a new command bound to con before
    ''' adding parameters, so no parameters carry over between calls.
    ''' </summary>
    Dim SqliteCmd As New SQLiteCommand()
    Dim dr As SQLiteDataReader

#Region "Login"


    ''' <summary>
    ''' Returns True without checking the password while the users table is empty, so a first run
    ''' reaches setup. Otherwise the user name and password must match one user, whose row sets
    ''' sUserID and iLevel.
    ''' </summary>
    Function CheckUser(ByVal name As String, ByVal password As String) As Boolean
        Try
            'check if no user at all go for setup

            If CheckUsersEmpty() Then
                ' While the users table is empty the name and password are not read at all, and
                ' sUserID and iLevel keep whatever values they already held.
                Return True
            End If

            Dim dtteamlead As New DataTable
            ' Doubling single quotes keeps an apostrophe inside the text, so a name like O'Neil is
            ' sent as O''Neil and compared literally.
            dtteamlead = GetDataTable("select * from users where username='" & Replace(name, "'", "''") & "' and password='" & Replace(password, "'", "''") & "'")
            If dtteamlead.Rows.Count > 0 Then
                ' Only the first matching row is used; its username and level become the logged-in
                ' identity that the rest of the program reads.
                sUserID = dtteamlead.Rows(0).Item("username")
                iLevel = dtteamlead.Rows(0).Item("level")
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' After logging, control leaves the Catch without a Return, so the function yields the
            ' Boolean default False and the caller treats the login as failed.
            WriteToLog(DateTime.Now.ToString & vbNewLine & vbNewLine & ex.Message & ex.StackTrace & vbNewLine & "------------------------------" & vbNewLine & vbNewLine)
        Finally
            ' Runs on every path, including the early Return for an empty users table, and closes
            ' the shared connection.
            con.Close()
        End Try
    End Function
#End Region

#Region "Users"
    ''' <summary>
    ''' Adds one user row from the given name, password and level. Returns True once the insert
    ''' runs; any database error is rethrown after Disconnect runs in Finally.
    ''' </summary>
    Function InsertUser(ByVal UserId As String, ByVal Password As String, ByVal level As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO [Users] (username,password,level) VALUES (@username ,@Password,@level)", con)
            SqliteCmd.Parameters.AddWithValue("@username", UserId)
            SqliteCmd.Parameters.AddWithValue("@Password", Password)
            SqliteCmd.Parameters.AddWithValue("@level", level)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Rewrites name, password and level of the row whose Id matches, so this can also rename a
    ''' user. An id that matches no row changes nothing and still returns True, because the
    ''' affected-row count is not checked.
    ''' </summary>
    Function UpdatetUser(ByVal UserId As String, ByVal Password As String, ByVal level As Integer, ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("Update Users set username=@username,password=@password,level=@level where Id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@username", UserId)
            SqliteCmd.Parameters.AddWithValue("@password", Password)
            SqliteCmd.Parameters.AddWithValue("@level", level)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Removes the user row with this Id; like the update, it returns True even when no row
    ''' matched.
    ''' </summary>
    Function DelUser(ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("delete from Users where Id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Matches by username rather than Id, so every row sharing that username gets the new
    ''' password.
    ''' </summary>
    Function ChangeUserPassword(ByVal UserId As String, ByVal Password As String) As Boolean

        Try
            Connect()
            SqliteCmd = New SQLiteCommand("Update Users set password=@password where username=@username", con)
            SqliteCmd.Parameters.AddWithValue("@username", UserId)
            SqliteCmd.Parameters.AddWithValue("@password", Password)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Returns the matching rows instead of a Boolean; callers decide by Rows.Count, where 0 means
    ''' the name and password pair was not found.
    ''' </summary>
    Function CheckUserPassword(ByVal name As String, ByVal Password As String) As DataTable
        Try
            Return GetDataTable("select * from users where username='" & Replace(name, "'", "''") & "' and password='" & Replace(Password, "'", "''") & "'")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Function GetUsersData() As DataTable
        Try
            Return GetDataTable("select * from users ")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Lists users at level 0 other than the given id, for example to see whether another level-0
    ''' account would remain besides the current one.
    ''' </summary>
    Function GetUsersAdmin(ByVal id As Integer) As DataTable
        Try
            Return GetDataTable("select * from users where level=0 and id<>" & id)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Function GetUserByID(ByVal id As Integer) As DataTable
        Try
            Return GetDataTable("select * from users where id=" & id)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same quote doubling as the login query, so names containing apostrophes match exactly.
    ''' </summary>
    Function GetUserByName(ByVal name As String) As DataTable
        Try
            Return GetDataTable("select * from users where username='" & Replace(name, "'", "''") & "'")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Earliest cheque date among non-deleted RegisterCheques rows with a positive date; it serves
    ''' as the lower bound of a date range.
    ''' </summary>
    Function GetFirstDate() As Date
        Try
            Dim dtUsers As New DataTable

            dtUsers = GetDataTable("select min(CheqDate) from RegisterCheques where CheqDate>0 and deleted=0 ")
            ' MIN over no rows gives NULL, so an empty or fully deleted table falls back to
            ' today's date instead of failing in CInt.
            If IsDBNull(dtUsers.Rows(0).Item(0)) OrElse CInt(dtUsers.Rows(0).Item(0)) = 0 Then
                Return Now.Date.ToString("yyyy/MM/dd")
            Else
                ' The stored value is the yyyyMMdd integer, passed to ConvertIntToDate to produce
                ' the returned Date.
                Return ConvertIntToDate(CInt(dtUsers.Rows(0).Item(0)))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same rule as GetFirstDate, applied to ReceivableCheques.
    ''' </summary>
    Function GetReceivableFirstDate() As Date
        Try
            Dim dtUsers As New DataTable

            dtUsers = GetDataTable("select min(CheqDate) from ReceivableCheques where CheqDate>0 and deleted=0 ")
            If IsDBNull(dtUsers.Rows(0).Item(0)) OrElse CInt(dtUsers.Rows(0).Item(0)) = 0 Then
                Return Now.Date.ToString("yyyy/MM/dd")
            Else
                Return ConvertIntToDate(CInt(dtUsers.Rows(0).Item(0)))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Like GetFirstDate, but over issuedate, the day the cheque was issued, instead of CheqDate.
    ''' </summary>
    Function GetFirstIssueDate() As Date
        Try
            Dim dtUsers As New DataTable

            dtUsers = GetDataTable("select min(issuedate) from RegisterCheques where issuedate>0 and deleted=0")
            If IsDBNull(dtUsers.Rows(0).Item(0)) OrElse CInt(dtUsers.Rows(0).Item(0)) = 0 Then
                Return Now.Date.ToString("yyyy/MM/dd")
            Else
                Return ConvertIntToDate(CInt(dtUsers.Rows(0).Item(0)))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Issue-date lower bound for ReceivableCheques, with the same NULL or zero fallback to today.
    ''' </summary>
    Function GetReceivableFirstIssueDate() As Date
        Try
            Dim dtUsers As New DataTable

            dtUsers = GetDataTable("select min(issuedate) from ReceivableCheques where issuedate>0 and deleted=0")
            If IsDBNull(dtUsers.Rows(0).Item(0)) OrElse CInt(dtUsers.Rows(0).Item(0)) = 0 Then
                Return Now.Date.ToString("yyyy/MM/dd")
            Else
                Return ConvertIntToDate(CInt(dtUsers.Rows(0).Item(0)))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Totals the amounts of non-deleted RegisterCheques still at ChequeStatus 0 whose date is on
    ''' or before idate, which must be a yyyyMMdd integer so the comparison orders correctly.
    ''' </summary>
    Function getSumChequeWaitNo(ByVal idate As Integer) As Double
        Try
            Dim dtUsers As New DataTable
            ' IFNULL turns the NULL sum of an empty match into 0, so CDbl below always receives a
            ' number.
            dtUsers = GetDataTable("select  IFNULL(sum(amount), 0)as total  from RegisterCheques where ChequeStatus=0 and deleted=0 and CheqDate<=" & idate)
            Return CDbl(dtUsers.Rows(0).Item("total"))
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same total over PayableCheques, using its own ChqStatus and ChqDate columns; this table has
    ''' no deleted filter here.
    ''' </summary>
    Function getSumChequeReceiptWaitNo(ByVal idate As Integer) As Double
        Try
            Dim dtUsers As New DataTable
            dtUsers = GetDataTable("select  IFNULL(sum(amount), 0)as total  from PayableCheques where ChqStatus=0 and ChqDate<=" & idate)
            Return CDbl(dtUsers.Rows(0).Item("total"))
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Latest positive CheqDate among non-deleted RegisterCheques, the upper bound of a date range.
    ''' Only NULL is checked, because the WHERE clause already excludes zero and negative dates.
    ''' </summary>
    Function GetLastDate() As Date
        Try
            Dim dtUsers As New DataTable
            dtUsers = GetDataTable("select max(CheqDate) from RegisterCheques where CheqDate>0 and deleted=0")
            If IsDBNull(dtUsers.Rows(0).Item(0)) Then
                Return Now.Date.ToString("yyyy/MM/dd")
            Else
                Return ConvertIntToDate(CInt(dtUsers.Rows(0).Item(0)))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Upper date bound for ReceivableCheques, falling back to today when no row qualifies.
    ''' </summary>
    Function GetReceivableLastDate() As Date
        Try
            Dim dtUsers As New DataTable
            dtUsers = GetDataTable("select max(CheqDate) from ReceivableCheques where CheqDate>0 and deleted=0")
            If IsDBNull(dtUsers.Rows(0).Item(0)) Then
                Return Now.Date.ToString("yyyy/MM/dd")
            Else
                Return ConvertIntToDate(CInt(dtUsers.Rows(0).Item(0)))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Latest issue date in RegisterCheques; the fallback to today applies when no positive
    ''' issuedate exists.
    ''' </summary>
    Function GetLastIssueDate() As Date
        Try
            Dim dtUsers As New DataTable
            dtUsers = GetDataTable("select max(issuedate) from RegisterCheques where issuedate>0 and deleted=0")
            If IsDBNull(dtUsers.Rows(0).Item(0)) Then
                Return Now.Date.ToString("yyyy/MM/dd")
            Else
                Return ConvertIntToDate(CInt(dtUsers.Rows(0).Item(0)))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Latest issue date in ReceivableCheques, using the same NULL fallback.
    ''' </summary>
    Function GetReceivableLastIssueDate() As Date
        Try
            Dim dtUsers As New DataTable
            dtUsers = GetDataTable("select max(issuedate) from ReceivableCheques where issuedate>0 and deleted=0")
            If IsDBNull(dtUsers.Rows(0).Item(0)) Then
                Return Now.Date.ToString("yyyy/MM/dd")
            Else
                Return ConvertIntToDate(CInt(dtUsers.Rows(0).Item(0)))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Earliest positive ChqDate in PayableCheques. No deleted column is filtered, unlike the
    ''' register and receivable queries.
    ''' </summary>
    Function GetFirstPayableDate() As Date
        Try
            Dim dtUsers As New DataTable

            dtUsers = GetDataTable("select min(ChqDate) from PayableCheques where ChqDate>0 ")
            If IsDBNull(dtUsers.Rows(0).Item(0)) Then
                Return Now.Date.ToString("yyyy/MM/dd")
            Else
                Return ConvertIntToDate(CInt(dtUsers.Rows(0).Item(0)))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' This MAX has no ChqDate&gt;0 filter, so it returns NULL only when PayableCheques has no rows
    ''' at all.
    ''' </summary>
    Function GetLastPayableDate() As Date
        Try
            Dim dtUsers As New DataTable
            dtUsers = GetDataTable("select max(ChqDate) from PayableCheques ")
            If IsDBNull(dtUsers.Rows(0).Item(0)) Then
                Return Now.Date.ToString("yyyy/MM/dd")
            Else
                Return ConvertIntToDate(CInt(dtUsers.Rows(0).Item(0)))
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Lists outstanding register cheques. A numeric sValue searches by cheque number, other text
    ''' searches the beneficiary name, and bAll False limits the list to cheques dated today or
    ''' earlier.
    ''' </summary>
    Function GetChequesPaymentCheque(ByVal bAll As Boolean, ByVal sValue As String) As DataTable
        Try
            Dim sWhere As String = ""
            Dim sAnd As String = ""
            If Not String.IsNullOrEmpty(sValue) Then
                If IsNumeric(sValue) Then
                    ' Formatting through Double with the invariant culture normalizes the number,
                    ' so input 00123 becomes 123 and any decimal separator is a period whatever
                    ' the user's locale.
                    sWhere = " ChequeNo=" & CDbl(sValue).ToString("R", System.Globalization.CultureInfo.InvariantCulture)

                Else
                    sWhere = " BeneficiaryName like'%" & Replace(sValue, "'", "''") & "%'"
                End If
                ' The connector is only needed when a search term exists, so a date-only filter
                ' has no leading and.
                sAnd = " and "
            End If

            If Not bAll Then
                ' For example, sValue 123 with bAll False gives " ChequeNo=123 and  CheqDate<="
                ' followed by today's yyyyMMdd.
                sWhere = sWhere & sAnd & " CheqDate<=" & Now.Date.ToString("yyyyMMdd")
            End If
            If Not String.IsNullOrEmpty(sWhere) Then
                ' The fixed condition keeps only unprocessed, non-deleted cheques; the trailing
                ' and joins it to the optional filter, which already starts with a space.
                sWhere = " where ChequeStatus=0 and deleted=0 and" & sWhere
            Else
                sWhere = " where ChequeStatus=0 and deleted=0 "
            End If
            ' The integer date is cut into characters 1-4, 5-6 and 7-8 and joined with slashes for
            ' display. The result keeps the name CheqDate, so the grid column name is unchanged,
            ' and rows come oldest first.
            Dim sql As String = "select  id,ChequeNo,BankName,BeneficiaryName,Amount" & _
            ",substr(CheqDate,1,4) " & _
            "||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate" & _
            ",Checkstatement from RegisterCheques " & sWhere & _
            " order by CheqDate asc"

            Return GetDataTable(sql)
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Receivable counterpart of GetChequesPaymentCheque; the text search here matches ClientName,
    ''' while BeneficiaryName is still returned as a column.
    ''' </summary>
    Function GetChequesReceivableCheque(ByVal bAll As Boolean, ByVal sValue As String) As DataTable
        Try
            Dim sWhere As String = ""
            Dim sAnd As String = ""
            If Not String.IsNullOrEmpty(sValue) Then
                If IsNumeric(sValue) Then
                    sWhere = " ChequeNo=" & CDbl(sValue).ToString("R", System.Globalization.CultureInfo.InvariantCulture)

                Else
                    sWhere = " ClientName like'%" & Replace(sValue, "'", "''") & "%'"  'ClientName
                End If
                sAnd = " and "
            End If

            If Not bAll Then
                sWhere = sWhere & sAnd & " CheqDate<=" & Now.Date.ToString("yyyyMMdd")
            End If
            If Not String.IsNullOrEmpty(sWhere) Then
                sWhere = " where ChequeStatus=0 and deleted=0 and" & sWhere
            Else
                sWhere = " where ChequeStatus=0 and deleted=0 "
            End If
            Dim sql As String = "select  id,ChequeNo,BankName,BeneficiaryName,Amount" & _
            ",substr(CheqDate,1,4) " & _
            "||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate" & _
            ",Checkstatement,ClientName from ReceivableCheques " & sWhere & _
            " order by CheqDate asc"

            Return GetDataTable(sql)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Payable counterpart that uses the ChqNo, ChqDate, ChqStatus and ChqDesc columns. Only
    ''' ChqStatus 0 is required, since no deleted flag is filtered.
    ''' </summary>
    Function GetChequesPayableCheque(ByVal bAll As Boolean, ByVal sValue As String) As DataTable
        Try
            Dim sWhere As String = ""
            Dim sAnd As String = ""
            If Not String.IsNullOrEmpty(sValue) Then
                If IsNumeric(sValue) Then
                    sWhere = " ChqNo=" & CDbl(sValue).ToString("R", System.Globalization.CultureInfo.InvariantCulture)

                Else
                    sWhere = " ClientName like'%" & Replace(sValue, "'", "''") & "%'"  'ClientName
                End If
                sAnd = " and "
            End If

            If Not bAll Then
                ' Same cut-off as the other lists: with bAll False only cheques dated up to today
                ' are kept.
                sWhere = sWhere & sAnd & " ChqDate<=" & Now.Date.ToString("yyyyMMdd")
            End If
            If Not String.IsNullOrEmpty(sWhere) Then
                sWhere = " where ChqStatus=0 and" & sWhere
            Else
                sWhere = " where ChqStatus=0 "
            End If
            Dim sql As String = "select  id,ChqNo,BankName,ClientName,Amount" & _
            ",substr(ChqDate,1,4) " & _
            "||'/'|| substr(ChqDate,5,2)||'/'|| substr(ChqDate,7,2) as ChqDate" & _
            ",ChqDesc from PayableCheques " & sWhere & _
            " order by ChqDate asc"

            Return GetDataTable(sql)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Builds the daily printing list. sBankName is a bank id where -1 means all banks, and
    ''' PrintStatus picks between today's unprinted issues, all unprinted cheques, or no print
    ''' filter.
    ''' </summary>
    Function GetChequesPaymentDaily(ByVal PrintStatus As String, ByVal sValue As String, ByVal sBankName As Integer) As DataTable
        Try
            Dim sWhere As String = ""
            Dim sAnd As String = ""
            If Not String.IsNullOrEmpty(sValue) Then
                If IsNumeric(sValue) Then
                    sWhere = " ChequeNo=" & CDbl(sValue).ToString("R", System.Globalization.CultureInfo.InvariantCulture)

                Else
                    ' Spaces become wildcards, so a search such as ab cd turns into like '%ab%cd%'
                    ' and matches names containing both parts in that order.
                    sValue = sValue.Replace(" ", "%")
                    sWhere = " BeneficiaryName like'%" & Replace(sValue, "'", "''") & "%' "
                End If
                sAnd = " and "
            End If
            ' Each added condition sets sAnd, so the next one is joined correctly whichever
            ' earlier filters were present.
            If sBankName > -1 Then
                sWhere = sWhere & sAnd & "  bankid=" & sBankName
                sAnd = " and "
            End If

            ' Today keeps cheques issued today whose Printed flag is anything but 1, while
            ' NotPrinted needs Printed exactly 0. Any other string adds no print condition.
            Select Case PrintStatus
                Case "Today"
                    sWhere = sWhere & sAnd & " Printed<>1 and issuedate=" & Now.Date.ToString("yyyyMMdd")
                Case "NotPrinted"
                    sWhere = sWhere & sAnd & " Printed=0 "
            End Select

            If Not String.IsNullOrEmpty(sWhere) Then
                sWhere = " where ChequeStatus=0 and deleted=0 and" & sWhere
            Else
                sWhere = " where ChequeStatus=0 and deleted=0 "
            End If
            ' Also returns Printed and currencyid so the caller can show print state and look up
            ' the currency name; rows are ordered by cheque number for printing.
            Dim sql As String = "select  id,ChequeNo,BankName,BeneficiaryName,Amount" & _
            ",substr(CheqDate,1,4) " & _
            "||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate" & _
            ",Checkstatement,Printed,currencyid from RegisterCheques " & sWhere & _
            " order by ChequeNo asc"
            Dim dtOut As New DataTable
            dtOut = GetDataTable(sql)

            Return dtOut
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Same filtering as GetChequesPaymentDaily, run against ReceivableCheques; the text search
    ''' here also uses BeneficiaryName.
    ''' </summary>
    Function GetChequesReceivableDaily(ByVal PrintStatus As String, ByVal sValue As String, ByVal sBankName As Integer) As DataTable
        Try
            Dim sWhere As String = ""
            Dim sAnd As String = ""
            If Not String.IsNullOrEmpty(sValue) Then
                If IsNumeric(sValue) Then
                    sWhere = " ChequeNo=" & CDbl(sValue).ToString("R", System.Globalization.CultureInfo.InvariantCulture)

                Else
                    sValue = sValue.Replace(" ", "%")
                    sWhere = " BeneficiaryName like'%" & Replace(sValue, "'", "''") & "%' "
                End If
                sAnd = " and "
            End If


            If sBankName > -1 Then
                sWhere = sWhere & sAnd & "  bankid=" & sBankName
                sAnd = " and "
            End If
            Select Case PrintStatus
                Case "Today"
                    sWhere = sWhere & sAnd & " Printed<>1 and issuedate=" & Now.Date.ToString("yyyyMMdd")
                Case "NotPrinted"
                    sWhere = sWhere & sAnd & " Printed=0 "
            End Select

            If Not String.IsNullOrEmpty(sWhere) Then
                sWhere = " where ChequeStatus=0 and deleted=0 and" & sWhere
            Else
                sWhere = " where ChequeStatus=0 and deleted=0 "
            End If
            Dim sql As String = "select  id,ChequeNo,BankName,BeneficiaryName,Amount" & _
            ",substr(CheqDate,1,4) " & _
            "||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate" & _
            ",Checkstatement,Printed,currencyid from ReceivableCheques " & sWhere & _
            " order by ChequeNo asc"
            Dim dtOut As New DataTable
            dtOut = GetDataTable(sql)

            Return dtOut
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the currency name in the current UI language, or an empty string when the lookup
    ''' does not return exactly one row.
    ''' </summary>
    Function GetCurrencyDesc(ByVal currencyid As Integer) As String
        Try
            Dim dtcurrency As New DataTable
            dtcurrency = objTools.Getcurrencybyid(currencyid)
            If dtcurrency.Rows.Count = 1 Then
                ' ar-JO and en-GB pick their own columns; every other language value falls through
                ' to fr_name.
                If language = "ar-JO" Then
                    Return dtcurrency.Rows(0).Item("ar_name")
                ElseIf language = "en-GB" Then
                    Return dtcurrency.Rows(0).Item("en_name")
                Else
                    Return dtcurrency.Rows(0).Item("fr_name")
                End If
            End If
            Return ""
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Marks a register cheque as processed. When CheckChequeStaus returns True,
    ''' implementedChqeuedate runs first; both calls happen before this method opens the connection.
    ''' </summary>
    Function UpdateChequesPaymentStatus(ByVal id As Integer) As Boolean
        Try
            If CheckChequeStaus(id) = True Then

                implementedChqeuedate(id)

            End If
            Connect()


            ' Status 1 removes the cheque from every list above, since those lists keep only
            ' ChequeStatus 0.
            SqliteCmd = New SQLiteCommand("Update RegisterCheques set ChequeStatus=1 where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@id", id)

            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Receivable version: the optional pre-step uses CheckReceivableStaus and
    ''' implementedReceivableChqeuedate before the status is set to 1.
    ''' </summary>
    Function UpdateChequesReceivableStatus(ByVal id As Integer) As Boolean
        Try
            If CheckReceivableStaus(id) = True Then

                implementedReceivableChqeuedate(id)

            End If
            Connect()


            SqliteCmd = New SQLiteCommand("Update ReceivableCheques set ChequeStatus=1 where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@id", id)

            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Reads a setting row by key from ConfigDefualt; an unknown key returns an empty table rather
    ''' than throwing.
    ''' </summary>
    Function GetConfigDefualtByKey(ByVal Key As String) As DataTable
        Try
            Return GetDataTable("select * from ConfigDefualt where Key='" & Replace(Key, "'", "''") & "'")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same lookup in the separate ReceivableConfigDefualt table, so payable and receivable
    ''' settings are kept apart.
    ''' </summary>
    Function GetReceivableConfigDefualtByKey(ByVal Key As String) As DataTable
        Try
            Return GetDataTable("select * from ReceivableConfigDefualt where Key='" & Replace(Key, "'", "''") & "'")
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Updates only an existing key; a key with no row is not inserted, and True is still returned.
    ''' </summary>
    Function UpdateConfigDefualtByKey(ByVal Key As String, ByVal Value As String) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("Update ConfigDefualt set Value=@Value where Key=@Key", con)
            SqliteCmd.Parameters.AddWithValue("@Value", Value)
            SqliteCmd.Parameters.AddWithValue("@Key", Key)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Update-only write for the receivable settings table, with the same behaviour for a missing
    ''' key.
    ''' </summary>
    Function UpdateReceivableConfigDefualtByKey(ByVal Key As String, ByVal Value As String) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("Update ReceivableConfigDefualt set Value=@Value where Key=@Key", con)
            SqliteCmd.Parameters.AddWithValue("@Value", Value)
            SqliteCmd.Parameters.AddWithValue("@Key", Key)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function


    ''' <summary>
    ''' Sets ChqStatus to 1 directly, with no check or date step before it, unlike the register and
    ''' receivable status updates.
    ''' </summary>
    Function UpdateChequesPayableStatus(ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("Update PayableCheques set ChqStatus=1 where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@id", id)

            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function

End Class
