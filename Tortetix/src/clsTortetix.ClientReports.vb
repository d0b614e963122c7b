Imports System.Security.Permissions
Imports System.Globalization

Partial Public Class clsTortetix

#Region "Report"


    ''' <summary>
    ''' Lists non-deleted receivable cheques whose beneficiary name contains sPayee, or all of them
    ''' when sPayee is empty. When bThousandcommaTable is set, the rows are copied into a table
    ''' whose Amount column is text with thousands separators.
    ''' </summary>
    Public Function GetReceivableChequesbyBeneficiaryName(ByVal sPayee As String) As DataTable
        Try
            ' Each optional filter is appended after sCondOperator, which is empty before the
            ' first filter and " and " after it. Single quotes in the text are doubled so they
            ' stay inside the SQL literal. The query builders below follow the same pattern.
            Dim sConds = ""
            Dim sCondOperator = ""
            If Not String.IsNullOrEmpty(sPayee) Then
                sConds = sConds + sCondOperator + " BeneficiaryName like'%" + Replace(sPayee, "'", "''") + "%'"
                sCondOperator = " and "
            End If
            ' Both branches start the WHERE clause with deleted=0, so removed cheques never appear
            ' in this list.
            If Not String.IsNullOrEmpty(sConds) Then
                sConds = " where  deleted=0 and " & sConds
            Else
                sConds = " where deleted=0  "
            End If
            ' CheqDate is stored as an eight-digit yyyymmdd value, and substr slices it into
            ' yyyy/mm/dd. The CASE turns status codes 0 to 3 into fixed Arabic labels; any other
            ' code gives NULL.
            Dim Sql As String = "select  id,ChequeNo,BankName,BeneficiaryName, Amount,substr(CheqDate,1,4) ||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate,Checkstatement, case ChequeStatus
                 WHEN 0 THEN 'معلق' 
                 WHEN 1 THEN 'منفذ' 
                 WHEN 2 THEN 'مجير' 
                 WHEN 3 THEN 'ملغى' END as ChequeStatus from ReceivableCheques " & sConds
            Dim Data As New DataTable
            Data = GetDataTable(Sql)
            ' Without the thousands flag, the query result is returned as it is.
            If bThousandcommaTable = False Then
                Return Data
            End If

            Dim dt2 As New DataTable

            ' An exception while copying is swallowed by the inner Catch, and dt2 is then returned
            ' with the rows added up to that point.
            Try
                ' The copy keeps the same column names and order, but Amount becomes a String
                ' column so it can hold the formatted text.
                dt2.Columns.Add(New DataColumn("id", GetType(Int64)))
                dt2.Columns.Add(New DataColumn("ChequeNo", GetType(Int64)))
                dt2.Columns.Add(New DataColumn("BankName", GetType(String)))
                dt2.Columns.Add(New DataColumn("BeneficiaryName", GetType(String)))
                dt2.Columns.Add(New DataColumn("Amount", GetType(String)))
                dt2.Columns.Add(New DataColumn("CheqDate", GetType(String)))
                dt2.Columns.Add(New DataColumn("Checkstatement", GetType(String)))
                dt2.Columns.Add(New DataColumn("ChequeStatus", GetType(String)))
                Dim dr2 As DataRow
                For Each dataRowObj As DataRow In Data.Rows
                    dr2 = dt2.NewRow()
                    dr2("id") = dataRowObj("id")
                    dr2("ChequeNo") = dataRowObj("ChequeNo")
                    dr2("BankName") = dataRowObj("BankName")
                    dr2("BeneficiaryName") = dataRowObj("BeneficiaryName")
                    ' Amount is read as text, and an empty value is copied unchanged.
                    Dim value As String = dataRowObj("Amount")
                    If Not String.IsNullOrEmpty(value) Then
                        If CheckValInt(value) Then
                            ' The amount is split at the current culture's decimal separator so
                            ' that its fractional part can be examined.
                            Dim searchnumberformat() As String = value.Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                            If searchnumberformat.Length > 1 AndAlso Not IsNothing(searchnumberformat(1)) AndAlso searchnumberformat(1) <> "" Then
                                ' A fraction that parses to zero is kept as written. With a dot
                                ' separator, 1500.00 becomes 1,500 followed by .00, giving
                                ' 1,500.00.
                                If CInt(searchnumberformat(1)) = 0 Then
                                    value = String.Format("{0:#,##0}", CDbl(value)) & NumberFormatInfo.CurrentInfo.NumberDecimalSeparator & searchnumberformat(1)
                                Else
                                    value = String.Format("{0:#,##0}", CDbl(value))
                                End If
                            Else
                                ' An amount with no fractional part only gains grouping, so 1500
                                ' becomes 1,500.
                                value = String.Format("{0:#,##0}", CDbl(value))

                            End If
                        Else

                            Try
                                ' The pattern places sDigit after the decimal point. If formatting
                                ' fails, the original text is kept.
                                value = String.Format("{0:#,##0." & sDigit & "}", CDbl(value))
                            Catch ex As Exception
                            End Try


                        End If
                    End If

                    dr2("Amount") = value
                    dr2("CheqDate") = dataRowObj("CheqDate")
                    dr2("Checkstatement") = dataRowObj("Checkstatement")
                    dr2("ChequeStatus") = dataRowObj("ChequeStatus")
                    dt2.Rows.Add(dr2)
                Next
                ' AcceptChanges marks the copied rows as unchanged.
                dt2.AcceptChanges()

            Catch ex As Exception

            End Try
            Return dt2
        Catch ex As Exception
            ' Errors from building or running the query are rethrown to the caller.
            Throw ex
        End Try

    End Function

    ''' <summary>
    ''' Returns the distinct beneficiary names of non-deleted registered cheques that match the
    ''' filters. sBank is a ready SQL condition from the caller and is inserted as it is. The dates
    ''' are yyyymmdd integers, and ChqStatus -1 means any status.
    ''' </summary>
    Public Function rptGetChequesClient(ByVal sBank As String, ByVal sDateStart As Int32, ByVal sDateEnd As Int32, ByVal ChqStatus As Int32) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""
            If sBank <> "" Then
                sConds = sBank
                sCondOperator = " and "
            End If
            ' sDateStart is an Int32, so its string form is never empty and the date range is
            ' always applied, with both bounds included through BETWEEN.
            If Not String.IsNullOrEmpty(sDateStart) Then
                sConds = sConds + sCondOperator + " CheqDate between " & sDateStart & " and " & sDateEnd
                sCondOperator = " and "
            End If

            ' A status of 0 or more filters on that exact code.
            If ChqStatus > -1 Then
                sConds = sConds + sCondOperator + " ChequeStatus=" & ChqStatus & ""
                sCondOperator = " and "
            End If

            If Not String.IsNullOrEmpty(sConds) Then
                sConds = " where deleted=0 and " & sConds
            Else
                sConds = " where deleted=0  "
            End If
            Dim Sql As String = "select  distinct BeneficiaryName from RegisterCheques " & sConds
            Dim Data As DataTable
            Data = GetDataTable(Sql)
            Return Data

        Catch ex As Exception
            Throw ex
        End Try


    End Function

    ''' <summary>
    ''' Totals the amounts of one beneficiary's non-deleted registered cheques in the date range.
    ''' The total is returned as text, or as an empty string when nothing matches.
    ''' </summary>
    Public Function rptGetChequesClientByMonth(ByVal sBank As String, ByVal sDateStart As Int32, ByVal eDateEnd As Int32, ByVal BeneficiaryName As String, ByVal ChqStatus As Int32) As String
        Try
            Dim sConds = ""
            Dim sCondOperator = ""
            If sBank <> "" Then
                sConds = sBank
                sCondOperator = " and "
            End If
            If Not String.IsNullOrEmpty(sDateStart) Then
                ' The beneficiary condition is part of the date clause, so the two are always
                ' applied together.
                sConds = sConds + sCondOperator + " BeneficiaryName='" & Replace(BeneficiaryName, "'", "''") & "' and CheqDate between " & sDateStart & " and " & eDateEnd
                sCondOperator = " and "
            End If

            If ChqStatus > -1 Then
                sConds = sConds + sCondOperator + " ChequeStatus=" & ChqStatus & ""
                sCondOperator = " and "
            End If

            If Not String.IsNullOrEmpty(sConds) Then
                sConds = " where deleted=0 and " & sConds
            Else
                sConds = " where deleted=0  "
            End If
            ' An aggregate without GROUP BY returns exactly one row, so Rows(0) exists. Its value
            ' is NULL when no cheque matches, and that case becomes the empty string.
            Dim Sql As String = "select  sum(Amount)  from RegisterCheques " & sConds
            Dim Data As New DataTable
            Data = GetDataTable(Sql)
            If IsDBNull(Data.Rows(0).Item(0)) Then
                Return ""
            Else
                ' The sum is converted implicitly to the String return type.
                Return Data.Rows(0).Item(0)
            End If


        Catch ex As Exception
            Throw ex
        End Try


    End Function

    ''' <summary>
    ''' Loads every payable cheque of one voucher. Unlike the receivable and registered voucher
    ''' queries, PayableCheques is not filtered on deleted here. The date is aliased CheqDate to
    ''' match those other queries.
    ''' </summary>
    Public Function GetPayablebyVoucher(ByVal VoucherID As Int32) As DataTable
        Try

            Dim sSql As String = "select  id,ChqNo,BankName,bankid,ClientName,Amount,substr(ChqDate,1,4) ||'/'|| substr(ChqDate,5,2)||'/'|| substr(ChqDate,7,2) as CheqDate,ChqDesc,ChqCrossingDesc,ChqCrossing,ChqKeeping" &
                " from PayableCheques where VoucherID=" & VoucherID

            Return GetDataTable(sSql)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Registered cheques of a voucher, excluding deleted ones, with the date formatted as
    ''' yyyy/mm/dd.
    ''' </summary>
    Public Function GetChequesbyVoucher(ByVal VoucherID As Int32) As DataTable
        Try
            Dim sSql As String = "select  id,ChequeNo,BankName,bankid,BeneficiaryName,Amount,substr(CheqDate,1,4) ||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate,Checkstatement" &
               " from RegisterCheques where deleted=0 and VoucherID=" & VoucherID

            Return GetDataTable(sSql)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same as GetChequesbyVoucher, but for receivable cheques and with ChqKeeping added.
    ''' </summary>
    Public Function GetReceivableChequesbyVoucher(ByVal VoucherID As Int32) As DataTable
        Try
            Dim sSql As String = "select  id,ChequeNo,BankName,bankid,BeneficiaryName,Amount,substr(CheqDate,1,4) ||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate,Checkstatement,ChqKeeping" &
               " from ReceivableCheques where deleted=0 and VoucherID=" & VoucherID

            Return GetDataTable(sSql)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' The built SQL is returned through sSql as well as being run, so the caller gets the exact
    ''' text that produced the table. An empty sPayee lists every non-deleted registered cheque.
    ''' </summary>
    Public Function GetChequesbyPayee(ByVal sPayee As String, ByRef sSql As String) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""
            If Not String.IsNullOrEmpty(sPayee) Then
                sConds = sConds + sCondOperator + " BeneficiaryName like'%" + Replace(sPayee, "'", "''") + "%'"
                sCondOperator = " and "
            End If
            If Not String.IsNullOrEmpty(sConds) Then
                sConds = " where deleted=0 and " & sConds
            Else
                sConds = " where  deleted=0 "
            End If
            sSql = "select  id,ChequeNo,BankName,BeneficiaryName,Amount,substr(CheqDate,1,4) ||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate,Checkstatement" &
                " from RegisterCheques " & sConds
            Return GetDataTable(sSql)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Payable cheques get no deleted filter here, so an empty ClientName leaves the query without
    ''' a WHERE clause and returns every row.
    ''' </summary>
    Public Function GetChequesbyClient(ByVal ClientName As String, ByRef sSql As String) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""
            If Not String.IsNullOrEmpty(ClientName) Then
                sConds = sConds + sCondOperator + " ClientName like'%" + Replace(ClientName, "'", "''") + "%'"
                sCondOperator = " and "
            End If
            If Not String.IsNullOrEmpty(sConds) Then
                sConds = " where " & sConds

            End If
            sSql = "select  id,ChqNo,BankName,ClientName,Amount,substr(ChqDate,1,4) ||'/'|| substr(ChqDate,5,2)||'/'|| substr(ChqDate,7,2) as ChqDate,ChqDesc" &
                " from PayableCheques " & sConds
            Return GetDataTable(sSql)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' The receivable columns are aliased ChqDate and ChqDesc, the names GetChequesbyClient returns
    ''' for payable cheques, so both results share column names.
    ''' </summary>
    Public Function GetReceivableChequesbyClient(ByVal ClientName As String, ByRef sSql As String) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""
            If Not String.IsNullOrEmpty(ClientName) Then
                sConds = sConds + sCondOperator + " ClientName like'%" + Replace(ClientName, "'", "''") + "%'"
                sCondOperator = " and "
            End If
            If Not String.IsNullOrEmpty(sConds) Then
                sConds = " where deleted=0 and " & sConds
            Else
                sConds = " where  deleted=0 "
            End If
            sSql = "select  id,ChequeNo ,BankName,ClientName,Amount,substr(CheqDate,1,4) ||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as ChqDate,Checkstatement as ChqDesc" &
                " from ReceivableCheques " & sConds
            Return GetDataTable(sSql)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Sums the non-deleted receivable cheques of one status whose client name contains sPayee,
    ''' giving one row per currencyid. IFNULL turns an empty sum into 0. The name filter is always
    ''' added, so an empty sPayee matches every non-null name.
    ''' </summary>
    Public Function GetReceivableChequesbyPayeeAndStatusSum(ByVal sPayee As String, ByVal chqStatus As Integer) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""

            sConds = sConds + sCondOperator + " ClientName like'%" + Replace(sPayee, "'", "''") + "%'"
            sCondOperator = " and "

            sConds = " where  deleted=0 and ChequeStatus=" & chqStatus & " and " & sConds

            Dim sql As String = "select  IFNULL(sum(Amount), 0),currencyid from ReceivableCheques " & sConds & "  group by currencyid"
            Return GetDataTable(sql)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same per-currency total as GetReceivableChequesbyPayeeAndStatusSum, but over registered
    ''' cheques and their BeneficiaryName.
    ''' </summary>
    Public Function GetChequesbyPayeeAndStatusSum(ByVal sPayee As String, ByVal chqStatus As Integer) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""

            sConds = sConds + sCondOperator + " BeneficiaryName like'%" + Replace(sPayee, "'", "''") + "%'"
            sCondOperator = " and "

            sConds = " where  deleted=0 and ChequeStatus=" & chqStatus & " and " & sConds

            Dim sql As String = "select  IFNULL(sum(Amount), 0),currencyid from RegisterCheques " & sConds & "  group by currencyid"
            Return GetDataTable(sql)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Lists the registered cheques behind that total, with the same name and status filters but
    ''' without the beneficiary column.
    ''' </summary>
    Public Function GetChequesbyPayeeAndStatus(ByVal sPayee As String, ByVal chqStatus As Integer) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""

            sConds = sConds + sCondOperator + " BeneficiaryName like'%" + Replace(sPayee, "'", "''") + "%'"
            sCondOperator = " and "

            sConds = " where  deleted=0 and ChequeStatus=" & chqStatus & " and " & sConds

            Dim sql As String = "select  id,ChequeNo,BankName,Amount,substr(CheqDate,1,4) ||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate,Checkstatement" &
 " from RegisterCheques " & sConds
            Return GetDataTable(sql)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Payable counterpart, which uses the ChqStatus column and has no deleted filter.
    ''' </summary>
    Public Function GetChequesbyClientAndStatus(ByVal sClient As String, ByVal chqStatus As Integer) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""

            sConds = sConds + sCondOperator + " ClientName like'%" + Replace(sClient, "'", "''") + "%'"
            sCondOperator = " and "

            sConds = " where ChqStatus=" & chqStatus & " and " & sConds

            Dim sql As String = "select  id,ChqNo,BankName,Amount,substr(ChqDate,1,4) ||'/'|| substr(ChqDate,5,2)||'/'|| substr(ChqDate,7,2) as ChqDate,ChqDesc" &
 " from PayableCheques " & sConds
            Return GetDataTable(sql)
        Catch ex As Exception
            Throw ex
        End Try


    End Function

    ''' <summary>
    ''' Receivable counterpart, with its columns aliased to the payable names ChqDate and ChqDesc.
    ''' </summary>
    Public Function GetReceivableChequesbyClientAndStatus(ByVal sClient As String, ByVal chqStatus As Integer) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""

            sConds = sConds + sCondOperator + " ClientName like'%" + Replace(sClient, "'", "''") + "%'"
            sCondOperator = " and "

            sConds = " where deleted=0 and ChequeStatus=" & chqStatus & " and " & sConds

            Dim sql As String = "select  id,ChequeNo,BankName,Amount,substr(CheqDate,1,4) ||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as ChqDate,Checkstatement as ChqDesc" &
 " from ReceivableCheques " & sConds
            Return GetDataTable(sql)
        Catch ex As Exception
            Throw ex
        End Try


    End Function


    ''' <summary>
    ''' Payable version of rptGetChequesClientByMonth. The bank filter compares bankid with idBank
    ''' only when idBank is above 0, there is no deleted filter, and the result is the sum as text
    ''' or an empty string.
    ''' </summary>
    Public Function rptGetPayableClientByMonth(ByVal idBank As Int32, ByVal sDateStart As Int32, ByVal sDateEnd As Int32, ByVal ClientName As String, ByVal ChqStatus As Int32) As String
        Try
            Dim sConds = ""
            Dim sCondOperator = ""
            If idBank > 0 Then
                sConds = " bankid= " & idBank
                sCondOperator = " and "
            End If
            If Not String.IsNullOrEmpty(sDateStart) Then
                sConds = sConds + sCondOperator + " ClientName='" & Replace(ClientName, "'", "''") & "' and ChqDate between " & sDateStart & " and " & sDateEnd
                sCondOperator = " and "
            End If

            If ChqStatus > -1 Then
                sConds = sConds + sCondOperator + "  ChqStatus=" & ChqStatus & ""
                sCondOperator = " and "
            End If
            If Not String.IsNullOrEmpty(sConds) Then
                sConds = " where " & sConds

            End If


            Dim Sql As String = "select  sum(Amount) from PayableCheques " & sConds
            Dim Data As New DataTable
            Data = GetDataTable(Sql)
            If IsDBNull(Data.Rows(0).Item(0)) Then
                Return ""
            Else
                Return Data.Rows(0).Item(0)
            End If

        Catch ex As Exception
            Throw ex
        End Try


    End Function

    ''' <summary>
    ''' Receivable version, taking a ready bank condition in sBank. The date clause is always added,
    ''' so sConds is never empty and deleted=0 always leads the WHERE clause.
    ''' </summary>
    Public Function rptGetReceivableClientByMonth(ByVal sBank As String, ByVal sDateStart As Int32, ByVal sDateEnd As Int32, ByVal ClientName As String, ByVal ChqStatus As Int32) As String
        Try
            Dim sConds = ""
            Dim sCondOperator = ""
            If sBank <> "" Then
                sConds = sBank
                sCondOperator = " and "
            End If
            If Not String.IsNullOrEmpty(sDateStart) Then
                sConds = sConds + sCondOperator + " ClientName='" & Replace(ClientName, "'", "''") & "' and CheqDate between " & sDateStart & " and " & sDateEnd
                sCondOperator = " and "
            End If

            If ChqStatus > -1 Then
                sConds = sConds + sCondOperator + "  ChequeStatus=" & ChqStatus & ""
                sCondOperator = " and "
            End If
            If Not String.IsNullOrEmpty(sConds) Then
                sConds = " where deleted=0 and " & sConds

            End If


            Dim Sql As String = "select  sum(Amount) from ReceivableCheques " & sConds
            Dim Data As New DataTable
            Data = GetDataTable(Sql)
            If IsDBNull(Data.Rows(0).Item(0)) Then
                Return ""
            Else
                Return Data.Rows(0).Item(0)
            End If

        Catch ex As Exception
            Throw ex
        End Try


    End Function
    ''' <summary>
    ''' Distinct client names of payable cheques for the bank, date range and status. An idBank of 0
    ''' or less drops the bank filter, and ChqStatus -1 drops the status filter.
    ''' </summary>
    Public Function rptGetPayableClient(ByVal idBank As Int32, ByVal sDateStart As Int32, ByVal sDateEnd As Int32, ByVal ChqStatus As Int32) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""
            If idBank > 0 Then
                sConds = " bankid= " & idBank
                sCondOperator = " and "
            End If
            If Not String.IsNullOrEmpty(sDateStart) Then
                sConds = sConds + sCondOperator + " ChqDate between " & sDateStart & " and " & sDateEnd
                sCondOperator = " and "
            End If

            If ChqStatus > -1 Then
                sConds = sConds + sCondOperator + "  ChqStatus=" & ChqStatus & ""
                sCondOperator = " and "
            End If

            If Not String.IsNullOrEmpty(sConds) Then
                sConds = " where " & sConds

            End If
            Dim Sql As String = "select  distinct ClientName from PayableCheques " & sConds
            Dim Data As DataTable
            Data = GetDataTable(Sql)
            Return Data

        Catch ex As Exception
            Throw ex
        End Try


    End Function

    ''' <summary>
    ''' Distinct client names of non-deleted receivable cheques, with the same filters as
    ''' rptGetReceivableClientByMonth except the client.
    ''' </summary>
    Public Function rptGetReceivableClient(ByVal sBank As String, ByVal sDateStart As Int32, ByVal sDateEnd As Int32, ByVal ChqStatus As Int32) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""
            If sBank <> "" Then
                sConds = sBank
                sCondOperator = " and "
            End If
            If Not String.IsNullOrEmpty(sDateStart) Then
                sConds = sConds + sCondOperator + " CheqDate between " & sDateStart & " and " & sDateEnd
                sCondOperator = " and "
            End If

            If ChqStatus > -1 Then
                sConds = sConds + sCondOperator + "  ChequeStatus=" & ChqStatus & ""
                sCondOperator = " and "
            End If

            If Not String.IsNullOrEmpty(sConds) Then
                sConds = " where deleted=0 and " & sConds

            End If
            Dim Sql As String = "select  distinct ClientName from ReceivableCheques " & sConds
            Dim Data As DataTable
            Data = GetDataTable(Sql)
            Return Data

        Catch ex As Exception
            Throw ex
        End Try


    End Function
    ''' <summary>
    ''' Search over payable cheques. An idBank of 0 or less, empty text or an iChequeStatus of 0
    ''' drops its filter, while the date range is always applied. The SQL that was run is returned
    ''' through sSql.
    ''' </summary>
    Public Function GetPayableChequesbyValue(ByVal idBank As Int32, ByVal sPayee As String, ByVal sDateStart As Int32, ByVal sDateEnd As Int32, sDesc As String, ByRef sSql As String, ByVal iChequeStatus As Integer) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""
            If idBank > 0 Then
                sConds = " bankid= " & idBank
                sCondOperator = " and "
            End If
            If Not String.IsNullOrEmpty(sPayee) Then
                sConds = sConds + sCondOperator + " ClientName like'%" + Replace(sPayee, "'", "''") + "%'"
                sCondOperator = " and "
            End If

            If Not String.IsNullOrEmpty(sDateStart) Then
                sConds = sConds + sCondOperator + " ChqDate between " & sDateStart & " and " & sDateEnd
                sCondOperator = " and "
            End If

            If Not String.IsNullOrEmpty(sDesc) Then
                sConds = sConds + sCondOperator + " ChqDesc like'%" + Replace(sDesc, "'", "''") & "%'"
                sCondOperator = " and "
            End If
            ' iChequeStatus is shifted by one so that 0 can mean any status. Arithmetic binds
            ' tighter than &, so 3 yields ChqStatus= 2.
            If iChequeStatus > 0 Then
                sConds = sConds + sCondOperator + " ChqStatus= " & iChequeStatus - 1
                sCondOperator = " and "
            End If

            If Not String.IsNullOrEmpty(sConds) Then
                sConds = " where " & sConds
            End If
            ' The status label column follows the UI language: ar-JO reads ar_name, en-GB reads
            ' en_name, and any other language reads fr_name.
            Dim lang As String = "ar_name"
            If language = "ar-JO" Then
                lang = "ar_name"
            ElseIf language = "en-GB" Then
                lang = "en_name"
            Else
                lang = "fr_name"
            End If
            ' The subquery finds the PayableChqStatus row whose id is the stored status plus one,
            ' so status 0 shows the label of row 1.
            sSql = "select  id,ChqNo,BankName,ClientName,Amount,substr(ChqDate,1,4) ||'/'|| substr(ChqDate,5,2)||'/'|| substr(ChqDate,7,2) as ChqDate,ChqDesc, (select " & lang & " from  PayableChqStatus where id=ChqStatus+1)as ChequeStatus " &
      " from PayableCheques " & sConds
            Return GetDataTable(sSql)

        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Search over non-deleted receivable cheques with the same shifted status as
    ''' GetPayableChequesbyValue, plus issue-date and notebook-number filters. The SQL is returned
    ''' through sSql.
    ''' </summary>
    Public Function GetReceivableChequesbyValue(ByVal idBank As Int32, ByVal sPayee As String, ByVal sDateStart As Int32, ByVal sDateEnd As Int32, sDesc As String, ByRef sSql As String, ByVal IssuedDateStart As Int32, ByVal IssuedDateEnd As Int32, NotebookNo As String, ByVal iChequeStatus As Integer) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""
            If idBank > 0 Then
                Dim dt As New DataTable
                Dim sListBranches As String = ""
                ' A bank id stands for its branches: the first column of each row from
                ' GetBranchBankBymainbank is collected, so ids 3 and 7 give bankid in (3,7). When
                ' no branch comes back, the bank filter is left out.
                dt = objTools.GetBranchBankBymainbank(idBank)
                Dim list As New List(Of String)

                For Each row As DataRow In dt.Rows

                    list.Add(row(0))
                Next
                If list.Count > 0 Then
                    sListBranches = String.Join(",", list.ToArray())
                    sConds = "bankid in (" & sListBranches & ") "
                    sCondOperator = " and "
                End If
            End If
            If Not String.IsNullOrEmpty(sPayee) Then
                sConds = sConds + sCondOperator + " BeneficiaryName like'%" + Replace(sPayee, "'", "''") + "%'"
                sCondOperator = " and "
            End If

            ' The notebook number must match exactly, unlike the LIKE filters on text.
            If Not String.IsNullOrEmpty(NotebookNo) Then
                sConds = sConds + sCondOperator + " NotebookNo ='" + Replace(NotebookNo, "'", "''") & "'"
                sCondOperator = " and "
            End If

            ' A positive IssuedDateStart adds the issue-date range alongside the cheque-date
            ' range. Otherwise only the cheque-date range is applied.
            If IssuedDateStart > 0 Then
                sConds = sConds + sCondOperator + " (issuedate between " & IssuedDateStart & " and " & IssuedDateEnd & ") and (CheqDate between " & sDateStart & " and " & sDateEnd & ")"
                sCondOperator = " and "
            Else
                If Not String.IsNullOrEmpty(sDateStart) Then
                    sConds = sConds + sCondOperator + " CheqDate between " & sDateStart & " and " & sDateEnd
                    sCondOperator = " and "
                End If
            End If
            If Not String.IsNullOrEmpty(sDesc) Then
                sConds = sConds + sCondOperator + " Checkstatement like'%" + Replace(sDesc, "'", "''") & "%'"
                sCondOperator = " and "
            End If
            If iChequeStatus > 0 Then
                sConds = sConds + sCondOperator + " ChequeStatus= " & iChequeStatus - 1
                sCondOperator = " and "
            End If

            If Not String.IsNullOrEmpty(sConds) Then
                sConds = " where deleted=0 and " & sConds
            Else
                sConds = " where  deleted=0 "
            End If
            ' The status labels come from the same fixed CASE as in
            ' GetReceivableChequesbyBeneficiaryName, not from a lookup table.
            sSql = "select  id,ChequeNo,BankName,BeneficiaryName,Amount,substr(CheqDate,1,4) ||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate,Checkstatement, case ChequeStatus
                 WHEN 0 THEN 'معلق' 
                 WHEN 1 THEN 'منفذ' 
                 WHEN 2 THEN 'مجير' 
                 WHEN 3 THEN 'ملغى' END as ChequeStatus from ReceivableCheques " & sConds
            Return GetDataTable(sSql)

        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Receivable search whose columns are aliased to the payable names ChqNo, ChqDate and ChqDesc,
    ''' and whose status labels come from PayableChqStatus, so its result matches the layout of
    ''' GetPayableChequesbyValue. Here idBank is compared directly with bankid, with no branch
    ''' lookup.
    ''' </summary>
    Public Function GetReceivableChequesbyValueupdate(ByVal idBank As Int32, ByVal sPayee As String, ByVal sDateStart As Int32, ByVal sDateEnd As Int32, sDesc As String, ByRef sSql As String, ByVal iChequeStatus As Integer) As DataTable
        Try
            Dim sConds = ""
            Dim sCondOperator = ""
            If idBank > 0 Then
                sConds = " bankid= " & idBank
                sCondOperator = " and "
            End If
            If Not String.IsNullOrEmpty(sPayee) Then
                sConds = sConds + sCondOperator + " ClientName like'%" + Replace(sPayee, "'", "''") + "%'"
                sCondOperator = " and "
            End If

            If Not String.IsNullOrEmpty(sDateStart) Then
                sConds = sConds + sCondOperator + " CheqDate between " & sDateStart & " and " & sDateEnd
                sCondOperator = " and "
            End If

            If Not String.IsNullOrEmpty(sDesc) Then
                sConds = sConds + sCondOperator + " Checkstatement like'%" + Replace(sDesc, "'", "''") & "%'"
                sCondOperator = " and "
            End If
            If iChequeStatus > 0 Then
                sConds = sConds + sCondOperator + " ChequeStatus= " & iChequeStatus - 1
                sCondOperator = " and "
            End If

            ' The date clause is always present, so deleted=0 always heads the WHERE clause even
            ' without an Else branch.
            If Not String.IsNullOrEmpty(sConds) Then
                sConds = " where deleted=0 and " & sConds
            End If
            Dim lang As String = "ar_name"
            If language = "ar-JO" Then
                lang = "ar_name"
            ElseIf language = "en-GB" Then
                lang = "en_name"
            Else
                lang = "fr_name"
            End If
            sSql = "select  id,ChequeNo as ChqNo,BankName,ClientName,Amount,substr(CheqDate,1,4) ||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as ChqDate,Checkstatement as ChqDesc, (select " & lang & " from  PayableChqStatus where id=ChequeStatus+1)as ChequeStatus " &
      " from ReceivableCheques " & sConds
            Return GetDataTable(sSql)

        Catch ex As Exception
            Throw ex
        End Try

    End Function
#End Region
End Class
