' Searches two cheque tables in a SQLite database, RegisterCheques and ReceivableCheques, by
' building a WHERE clause from optional filters and running the SELECT through GetDataTable. It
' also lists rows flagged as deleted. Results share class state: language picks the currency name
' column, and the flags bThousandcommaTable and bThousandcommaTableReceivable choose whether rows
' are returned as fetched or copied into a table whose Amount column holds formatted text. The
' formatting step also reads CheckValInt and sDigit from elsewhere in the class. Each search hands
' its generated SQL back through the ByRef sSql argument.
Imports EXCEL = Microsoft.Office.Interop.Excel
Imports System.Data
Imports System.Data.SQLite
Imports System.Math
Imports Newtonsoft.Json

Imports System.Globalization
Imports Ionic.Zip

Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports GemBox.Spreadsheet
Imports System.Management
Partial Public Class clsTortetix
    ''' <summary>
    ''' Returns non-deleted ReceivableCheques rows that match every filter the caller supplies. Zero
    ''' or empty arguments switch their filter off. The SQL built here is also returned through
    ''' sSql. When bThousandcommaTableReceivable is set, the rows are copied into a table whose
    ''' Amount column is text with group separators.
    ''' </summary>
    Public Function GetReceivableChequesbyValue(ByVal idBank As Integer, ByVal sPayee As String, ByVal sDateStart As Integer, ByVal sDateEnd As Integer, ByVal sDesc As String, ByRef sSql As String, ByVal IssuedDateStart As Integer, ByVal IssuedDateEnd As Integer, ByVal NotebookNo As String, ByVal iChequeStatus As Integer, ByVal signaturename As String, ByVal iCostCenter As Integer, ByVal CurrencyID As Integer, ByVal Amount As String, ByVal ClientName As String) As System.Data.DataTable
        Try
            ' sCondition collects the predicates, and sConjunction stays empty until the first one
            ' is added. This way the first predicate gets no leading " and " and each later one
            ' gets exactly one.
            Dim sCondition As String = ""
            Dim sConjunction As String = ""
            If idBank > 0 Then
                sCondition = " r.bankid= " & idBank
                sConjunction = " and "
            End If
            If Not String.IsNullOrEmpty(sPayee) Then
                ' Doubling single quotes keeps the payee text inside the SQL literal. The % on
                ' both sides makes this a substring match, so "Ali" also matches "Alia".
                sCondition = sCondition & sConjunction & " r.BeneficiaryName like'%" & sPayee.Replace("'", "''") & "%'"
                sConjunction = " and "
            End If

            If Not String.IsNullOrEmpty(ClientName) Then
                sCondition = sCondition & sConjunction & " r.ClientName like'%" & ClientName.Replace("'", "''") & "%'"
                sConjunction = " and "
            End If

            If Not String.IsNullOrEmpty(NotebookNo) Then
                ' Unlike the name filters, the notebook number must match exactly; there are no
                ' wildcards.
                sCondition = sCondition & sConjunction & " r.NotebookNo ='" & NotebookNo.Replace("'", "''") & "'"
                sConjunction = " and "
            End If
            If IssuedDateStart > 0 Then
                ' When an issue-date start is given, both ranges apply: the issue date must fall
                ' between IssuedDateStart and IssuedDateEnd, and the cheque date must fall in its
                ' own range. A cheque date of 0 always passes this test.
                sCondition = sCondition & sConjunction & " (r.issuedate between " & IssuedDateStart & " and " & IssuedDateEnd & ") and ((r.CheqDate between " & sDateStart & " and " & sDateEnd & ") or (r.CheqDate=0))"
                sConjunction = " and "
            Else
                ' sDateStart is an Integer, so its text is never empty. This cheque-date range is
                ' therefore added whenever no issue-date start was given, and rows with CheqDate=0
                ' are always kept.
                If Not String.IsNullOrEmpty(sDateStart) Then
                    sCondition = sCondition & sConjunction & " (r.CheqDate between " & sDateStart & " and " & sDateEnd & " or (r.CheqDate=0)) "
                    sConjunction = " and "
                End If
            End If
            If Not String.IsNullOrEmpty(sDesc) Then
                sCondition = sCondition & sConjunction & " r.Checkstatement like'%" & sDesc.Replace("'", "''") & "%'"
                sConjunction = " and "
            End If
            If iChequeStatus > 0 Then
                ' The caller's status is shifted down by one because 0 means "any status". For
                ' example, iChequeStatus=2 filters on stored ChequeStatus 1, and the value 4
                ' reaches stored status 3.
                sCondition = sCondition & sConjunction & " r.ChequeStatus= " & iChequeStatus - 1
                sConjunction = " and "
            End If
            If Not String.IsNullOrEmpty(signaturename) Then
                sCondition = sCondition & sConjunction & " r.signaturename like'%" & signaturename.Replace("'", "''") & "%'"
                sConjunction = " and "
            End If

            If iCostCenter > 0 Then
                ' A positive cost center keeps only rows linked to that CostCenter record through
                ' the join.
                sCondition = sCondition & sConjunction & "(CostCenter=" & iCostCenter & " and CostCenter=c.ID ) "
            Else
                ' With no cost center chosen, rows with no cost center (0 or null) are kept, as
                ' are rows that match a joined CostCenter row.
                sCondition = sCondition & sConjunction & "  (CostCenter=0 or CostCenter is null or CostCenter=c.ID )  "
            End If
            If CurrencyID > 0 Then
                sCondition = sCondition & sConjunction & " r.currencyid =" & CurrencyID
                sConjunction = " and "
            End If
            Dim struserlanguage As String
            ' Chooses which currencyRec column supplies the currency name: ar_name for ar-JO,
            ' en_name for en-GB, and fr_name for any other language value.
            If language = "ar-JO" Then
                struserlanguage = "ar_name"
            ElseIf (language = "en-GB") Then
                struserlanguage = "en_name"
            Else : struserlanguage = "fr_name"
            End If
            If Not String.IsNullOrEmpty(Amount) Then
                ' The amount is parsed with CDbl under the current culture and written back with
                ' the invariant culture. This keeps a comma decimal from breaking the SQL; for
                ' example, "12,5" in a comma-decimal culture becomes 12.5.
                sCondition = sCondition & sConjunction & " r.Amount=" & CDbl(Amount).ToString(CultureInfo.InvariantCulture) & ""
                sConjunction = " and "
            End If
            ' Deleted rows are always excluded. Any built predicates are added after deleted=0.
            If Not String.IsNullOrEmpty(sCondition) Then
                sCondition = " where deleted=0  and " & sCondition
            Else
                sCondition = " where deleted=0  "
            End If
            Dim NewCaption As String = ""
            If bShowSignCheqTableReceivable Then
                If language = "ar-JO" Then
                    NewCaption = ",signaturename as 'موقع الشيك'"
                Else : NewCaption = ",signaturename as 'Sign Name'"
                End If
                NewCaption = ",signaturename"
            End If
            NewCaption = ",r.signaturename"
            ' This last assignment sets the extra columns the query actually returns: signature
            ' name, the cost center's CostCenterID and name, and the beneficiary.
            NewCaption = ",r.signaturename,c.CostCenterID,c.name,r.BeneficiaryName"
            ' Dates are stored as eight-digit year-month-day numbers, and the substr calls turn
            ' them into YYYY/MM/DD text. A cheque date of 0 becomes an empty string instead.
            ' Stored statuses 0 to 3 map to fixed Arabic labels, and any other value gives NULL.
            ' The currency name comes from a subquery. The left outer join keeps cheques that have
            ' no matching CostCenter row.
            sSql = "select  r.id,r.ChequeNo,r.BankName,r.ClientName,r.Amount,case r.CheqDate " & _
                " WHEN 0 THEN ''  else substr(r.CheqDate,1,4) ||'/'|| substr(r.CheqDate,5,2)||'/'|| substr(r.CheqDate,7,2) END as " & _
                "CheqDate,r.Checkstatement,substr(r.issuedate,1,4) ||'/'|| substr(r.issuedate,5,2)||'/'|| substr(r.issuedate,7,2) as issuedate," & _
                "substr(r.implementeddate,1,4) ||'/'|| substr(r.implementeddate,5,2)||'/'|| substr(r.implementeddate,7,2) as implementeddate, " & _
                "case r.ChequeStatus" & vbCrLf _
                & "                 WHEN 0 THEN 'معلق' " & vbCrLf _
                & "                 WHEN 1 THEN 'منفذ' " & vbCrLf _
                & "                 WHEN 2 THEN 'مجير' " & vbCrLf _
                & "                 WHEN 3 THEN 'ملغى' END as ChequeStatus " & NewCaption & ",(select " & struserlanguage & " from currencyRec c where id=currencyid) as currency  " & _
                "from ReceivableCheques r left outer JOIN CostCenter c on CostCenter=c.ID " & sCondition
            Dim dtCheq As System.Data.DataTable = New System.Data.DataTable()
            dtCheq = GetDataTable(sSql)
            ' When the thousands-separator flag is off, the caller gets the query result
            ' unchanged, including the numeric Amount column.
            If Not bThousandcommaTableReceivable Then Return dtCheq
            Dim WithSeparateur As DataTable = New DataTable
            ' Any exception while building rows is passed on to the caller.
            Try
                ' The copy table fixes the column names and their display order. Amount is a
                ' String column here so that it can hold the formatted text, while id and ChequeNo
                ' stay numeric.
                WithSeparateur.Columns.Add(New System.Data.DataColumn("id", GetType(Long)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("ChequeNo", GetType(Long)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("BankName", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("ClientName", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("Amount", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("CheqDate", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("Checkstatement", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("ChequeStatus", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("issuedate", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("implementeddate", GetType(String)))

                WithSeparateur.Columns.Add(New System.Data.DataColumn("signaturename", GetType(String)))

                WithSeparateur.Columns.Add(New System.Data.DataColumn("CostCenterID", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("name", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("BeneficiaryName", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("currency", GetType(String)))

                ' Each field is copied by column name, so every name used here must also appear in
                ' the SELECT list above.
                For Each Line As DataRow In dtCheq.Rows
                    Dim oLine As DataRow
                    oLine = WithSeparateur.NewRow()
                    oLine.Item("id") = Line("id")
                    oLine.Item("ChequeNo") = Line("ChequeNo")
                    oLine.Item("BankName") = Line("BankName")
                    oLine.Item("BeneficiaryName") = Line("BeneficiaryName")
                    oLine.Item("ClientName") = Line("ClientName")
                    ' Amount is read as text. An empty value is left as it is; any other value is
                    ' reformatted according to the rules below.
                    Dim sAmount As String = Line("Amount")
                    If Not String.IsNullOrEmpty(sAmount) Then
                        If CheckValInt(sAmount) Then
                            ' Splits at the current culture's decimal separator to look at the
                            ' fractional digits. For example, with "." as the separator, "1500.00"
                            ' splits into "1500" and "00".
                            Dim sIntegerPart As String() = sAmount.Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                            If sIntegerPart.Length > 1 AndAlso Not IsNothing(sIntegerPart(1)) AndAlso sIntegerPart(1) <> "" AndAlso CInt(sIntegerPart(1)) = 0 Then
                                ' When the fractional digits are all zero, they are added back
                                ' after the grouped integer. For example, "1500.00" becomes
                                ' "1,500" plus "." plus "00", giving "1,500.00".
                                sAmount = String.Format("{0:#,##0}", CDbl(sAmount)) + NumberFormatInfo.CurrentInfo.NumberDecimalSeparator + sIntegerPart(1)
                            Else
                                ' With no fractional part, or a nonzero one, only the grouped
                                ' integer is kept. For example, "1500" becomes "1,500".
                                sAmount = String.Format("{0:#,##0}", CDbl(sAmount))
                            End If
                        Else
                            Try
                                ' When CheckValInt rejects the text, the decimal pattern is built
                                ' from sDigit. If conversion or formatting fails, the empty Catch
                                ' leaves the amount exactly as it was fetched.
                                sAmount = String.Format("{0:#,##0." & sDigit & "}", CDbl(sAmount))
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                    oLine.Item("Amount") = sAmount
                    oLine.Item("CheqDate") = Line("CheqDate")
                    oLine.Item("Checkstatement") = Line("Checkstatement")
                    oLine.Item("ChequeStatus") = Line("ChequeStatus")
                    oLine.Item("issuedate") = Line("issuedate")
                    oLine.Item("implementeddate") = Line("implementeddate")

                    oLine.Item("signaturename") = Line("signaturename")
                    oLine.Item("CostCenterID") = Line("CostCenterID")
                    oLine.Item("name") = Line("name")
                    oLine.Item("currency") = Line("currency")

                    WithSeparateur.Rows.Add(oLine)

                Next
                ' Marks every copied row as unchanged, so the returned table reports no pending
                ' additions.
                WithSeparateur.AcceptChanges()
            Catch ex As Exception
                Throw
            End Try

            Return WithSeparateur
        Catch ex As Exception
            Throw ex
        End Try
    End Function



    ''' <summary>
    ''' Works the same way as GetReceivableChequesbyValue, but against RegisterCheques. There is no
    ''' client-name filter, BeneficiaryName is selected in the main column list, and the flag
    ''' checked is bThousandcommaTable.
    ''' </summary>
    Public Function GetChequesbyValue(ByVal idBank As Integer, ByVal sPayee As String, ByVal sDateStart As Integer, ByVal sDateEnd As Integer, ByVal sDesc As String, ByRef sSql As String, ByVal IssuedDateStart As Integer, ByVal IssuedDateEnd As Integer, ByVal NotebookNo As String, ByVal iChequeStatus As Integer, ByVal signaturename As String, ByVal iCostCenter As Integer, ByVal CurrencyID As Integer, ByVal Amount As String) As System.Data.DataTable
        Try
            Dim sCondition As String = ""
            Dim sConjunction As String = ""
            If idBank > 0 Then
                sCondition = " r.bankid= " & idBank
                sConjunction = " and "
            End If
            If Not String.IsNullOrEmpty(sPayee) Then
                sCondition = sCondition & sConjunction & " r.BeneficiaryName like'%" & sPayee.Replace("'", "''") & "%'"
                sConjunction = " and "
            End If

            If Not String.IsNullOrEmpty(NotebookNo) Then
                sCondition = sCondition & sConjunction & " r.NotebookNo ='" & NotebookNo.Replace("'", "''") & "'"
                sConjunction = " and "
            End If
            If IssuedDateStart > 0 Then
                ' Both the issue-date range and the cheque-date range apply here. A zero cheque
                ' date still passes.
                sCondition = sCondition & sConjunction & " (r.issuedate between " & IssuedDateStart & " and " & IssuedDateEnd & ") and ((r.CheqDate between " & sDateStart & " and " & sDateEnd & ") or (r.CheqDate=0))"
                sConjunction = " and "
            Else
                ' Because sDateStart is an Integer, this check always succeeds. The cheque-date
                ' range is added whenever IssuedDateStart is not positive.
                If Not String.IsNullOrEmpty(sDateStart) Then
                    sCondition = sCondition & sConjunction & " (r.CheqDate between " & sDateStart & " and " & sDateEnd & " or (r.CheqDate=0)) "
                    sConjunction = " and "
                End If
            End If
            If Not String.IsNullOrEmpty(sDesc) Then
                sCondition = sCondition & sConjunction & " r.Checkstatement like'%" & sDesc.Replace("'", "''") & "%'"
                sConjunction = " and "
            End If
            If iChequeStatus > 0 Then
                ' The caller's status index is one higher than the stored value; 0 from the caller
                ' disables this filter.
                sCondition = sCondition & sConjunction & " r.ChequeStatus= " & iChequeStatus - 1
                sConjunction = " and "
            End If
            If Not String.IsNullOrEmpty(signaturename) Then
                sCondition = sCondition & sConjunction & " r.signaturename like'%" & signaturename.Replace("'", "''") & "%'"
                sConjunction = " and "
            End If

            If iCostCenter > 0 Then
                sCondition = sCondition & sConjunction & "(CostCenter=" & iCostCenter & " and CostCenter=c.ID ) "
            Else
                ' When no cost center is chosen, cheques with no cost center and cheques joined to
                ' any CostCenter row are both kept.
                sCondition = sCondition & sConjunction & "  (CostCenter=0 or CostCenter is null or CostCenter=c.ID )  "
            End If
            If CurrencyID > 0 Then
                sCondition = sCondition & sConjunction & " r.currencyid =" & CurrencyID
                sConjunction = " and "
            End If
            Dim struserlanguage As String
            If language = "ar-JO" Then
                struserlanguage = "ar_name"
            ElseIf (language = "en-GB") Then
                struserlanguage = "en_name"
            Else : struserlanguage = "fr_name"
            End If
            If Not String.IsNullOrEmpty(Amount) Then
                ' CDbl reads the amount under the current culture, and the invariant culture
                ' writes it with a "." decimal for SQLite.
                sCondition = sCondition & sConjunction & " r.Amount=" & CDbl(Amount).ToString(CultureInfo.InvariantCulture) & ""
                sConjunction = " and "
            End If
            If Not String.IsNullOrEmpty(sCondition) Then
                sCondition = " where deleted=0  and " & sCondition
            Else
                sCondition = " where deleted=0  "
            End If
            Dim NewCaption As String = ""
            If bShowSignCheqTable Then
                If language = "ar-JO" Then
                    NewCaption = ",signaturename as 'موقع الشيك'"
                Else : NewCaption = ",signaturename as 'Sign Name'"
                End If
                NewCaption = ",signaturename"
            End If
            NewCaption = ",r.signaturename"
            ' The final extra columns are signature name plus the joined cost center's
            ' CostCenterID and name.
            NewCaption = ",r.signaturename,c.CostCenterID,c.name"
            ' Uses the same date text, status labels and currency subquery as the receivable
            ' query, but reads RegisterCheques.
            sSql = "select  r.id,r.ChequeNo,r.BankName,r.BeneficiaryName,r.Amount,case r.CheqDate " & _
                " WHEN 0 THEN ''  else substr(r.CheqDate,1,4) ||'/'|| substr(r.CheqDate,5,2)||'/'|| substr(r.CheqDate,7,2) END as " & _
                "CheqDate,r.Checkstatement,substr(r.issuedate,1,4) ||'/'|| substr(r.issuedate,5,2)||'/'|| substr(r.issuedate,7,2) as issuedate," & _
                "substr(r.implementeddate,1,4) ||'/'|| substr(r.implementeddate,5,2)||'/'|| substr(r.implementeddate,7,2) as implementeddate, " & _
                "case r.ChequeStatus" & vbCrLf _
                & "                 WHEN 0 THEN 'معلق' " & vbCrLf _
                & "                 WHEN 1 THEN 'منفذ' " & vbCrLf _
                & "                 WHEN 2 THEN 'مجير' " & vbCrLf _
                & "                 WHEN 3 THEN 'ملغى' END as ChequeStatus " & NewCaption & ",(select " & struserlanguage & " from currencyRec c where id=currencyid) as currency  " & _
                "from RegisterCheques r left outer JOIN CostCenter c on CostCenter=c.ID " & sCondition
            Dim dtCheq As System.Data.DataTable = New System.Data.DataTable()
            dtCheq = GetDataTable(sSql)
            ' The raw query result is returned unless thousands formatting is enabled for this
            ' table.
            If Not bThousandcommaTable Then Return dtCheq
            Dim WithSeparateur As DataTable = New DataTable
            ' A failure while copying rows is passed on to the caller.
            Try
                ' Columns are placed in this order for display: issuedate and implementeddate come
                ' last, after currency.
                WithSeparateur.Columns.Add(New System.Data.DataColumn("id", GetType(Long)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("ChequeNo", GetType(Long)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("BankName", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("BeneficiaryName", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("Amount", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("CheqDate", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("Checkstatement", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("ChequeStatus", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("signaturename", GetType(String)))

                WithSeparateur.Columns.Add(New System.Data.DataColumn("CostCenterID", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("name", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("currency", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("issuedate", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("implementeddate", GetType(String)))

                For Each Line As DataRow In dtCheq.Rows
                    Dim oLine As DataRow
                    oLine = WithSeparateur.NewRow()
                    oLine.Item("id") = Line("id")
                    oLine.Item("ChequeNo") = Line("ChequeNo")
                    oLine.Item("BankName") = Line("BankName")
                    oLine.Item("BeneficiaryName") = Line("BeneficiaryName")

                    Dim sAmount As String = Line("Amount")
                    If Not String.IsNullOrEmpty(sAmount) Then
                        ' The amount rules match the receivable search. For example, "2500.00"
                        ' becomes "2,500.00", and "2500" becomes "2,500".
                        If CheckValInt(sAmount) Then
                            Dim sIntegerPart As String() = sAmount.Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                            If sIntegerPart.Length > 1 AndAlso Not IsNothing(sIntegerPart(1)) AndAlso sIntegerPart(1) <> "" AndAlso CInt(sIntegerPart(1)) = 0 Then
                                sAmount = String.Format("{0:#,##0}", CDbl(sAmount)) + NumberFormatInfo.CurrentInfo.NumberDecimalSeparator + sIntegerPart(1)
                            Else
                                sAmount = String.Format("{0:#,##0}", CDbl(sAmount))
                            End If
                        Else
                            Try
                                ' The decimal pattern comes from sDigit. On any failure, the
                                ' amount keeps its fetched text.
                                sAmount = String.Format("{0:#,##0." & sDigit & "}", CDbl(sAmount))
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                    oLine.Item("Amount") = sAmount
                    oLine.Item("CheqDate") = Line("CheqDate")
                    oLine.Item("Checkstatement") = Line("Checkstatement")
                    oLine.Item("ChequeStatus") = Line("ChequeStatus")

                    oLine.Item("signaturename") = Line("signaturename")
                    oLine.Item("CostCenterID") = Line("CostCenterID")
                    oLine.Item("name") = Line("name")
                    oLine.Item("currency") = Line("currency")
                    oLine.Item("issuedate") = Line("issuedate")
                    oLine.Item("implementeddate") = Line("implementeddate")

                    WithSeparateur.Rows.Add(oLine)

                Next
                WithSeparateur.AcceptChanges()
            Catch ex As Exception
                Throw
            End Try

            Return WithSeparateur
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Lists only RegisterCheques rows with deleted=1, along with when and by whom each was
    ''' deleted. Amounts are not formatted and no filters are applied.
    ''' </summary>
    Public Function GetChequesDeleted() As System.Data.DataTable
        Try
            Dim sCondition As String = ""

            sCondition = " where deleted=1  "

            ' Cheque and deletion dates are turned into YYYY/MM/DD text. A zero cheque date is not
            ' blanked here, unlike in the searches, so it comes out as "0//".
            Dim sSql As String = "select  id,ChequeNo,BankName,BeneficiaryName, Amount,substr(CheqDate,1,4) ||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate,Checkstatement ,substr(deleteddate,1,4) ||'/'|| substr(deleteddate,5,2)||'/'|| substr(deleteddate,7,2) as deleteddate,deletedby from RegisterCheques " & sCondition
            Dim dt As System.Data.DataTable = New System.Data.DataTable()
            dt = GetDataTable(sSql)
            Return dt
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Works like GetChequesDeleted, but reads ReceivableCheques and returns ClientName in place of
    ''' BeneficiaryName.
    ''' </summary>
    Public Function GetReceivableChequesDeleted() As System.Data.DataTable
        Try
            Dim sCondition As String = ""

            sCondition = " where deleted=1  "

            ' Uses the same date text conversion as the payable list. Rows come back exactly as
            ' SQLite returns them.
            Dim sSql As String = "select  id,ChequeNo,BankName,ClientName, Amount,substr(CheqDate,1,4) ||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate,Checkstatement ,substr(deleteddate,1,4) ||'/'|| substr(deleteddate,5,2)||'/'|| substr(deleteddate,7,2) as deleteddate,deletedby from ReceivableCheques " & sCondition
            Dim dt As System.Data.DataTable = New System.Data.DataTable()
            dt = GetDataTable(sSql)
            Return dt
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Searches non-deleted RegisterCheques rows whose beneficiary contains sPayee. An empty sPayee
    ''' returns every non-deleted row.
    ''' </summary>
    Public Function GetChequesbyBeneficiaryName(ByVal sPayee As String) As System.Data.DataTable
        Try
            Dim sCondition As String = ""
            Dim sConjunction As String = ""

            If Not String.IsNullOrEmpty(sPayee) Then
                ' Quotes are doubled so that the payee stays a literal, and the % wildcards make
                ' this a substring match.
                sCondition = sCondition & sConjunction & " BeneficiaryName like'%" & sPayee.Replace("'", "''") & "%'"
                sConjunction = " and "
            End If
            If Not String.IsNullOrEmpty(sCondition) Then
                sCondition = " where  deleted=0 and " & sCondition
            Else
                sCondition = " where deleted=0  "
            End If
            ' This query uses no cost center join or currency subquery. Its cheque dates are
            ' formatted without the zero check, and status labels come from the same four-way CASE
            ' as the searches.
            Dim sSql As String = "select  id,ChequeNo,BankName,BeneficiaryName, Amount,substr(CheqDate,1,4) ||'/'|| substr(CheqDate,5,2)||'/'|| substr(CheqDate,7,2) as CheqDate,Checkstatement, case ChequeStatus" & vbCrLf _
                & "                 WHEN 0 THEN 'معلق' " & vbCrLf _
                & "                 WHEN 1 THEN 'منفذ' " & vbCrLf _
                & "                 WHEN 2 THEN 'مجير' " & vbCrLf _
                & "                 WHEN 3 THEN 'ملغى' END as ChequeStatus from RegisterCheques " & sCondition
            Dim dtCheq As System.Data.DataTable = New System.Data.DataTable()
            dtCheq = GetDataTable(sSql)

            ' The amount formatting follows the same rules as the search methods. Any row failure
            ' is passed on to the caller.
            If Not bThousandcommaTable Then Return dtCheq

            Dim WithSeparateur As DataTable = New DataTable
            Try
                ' The table has only the eight columns that this query selects, with Amount held
                ' as text.
                WithSeparateur.Columns.Add(New System.Data.DataColumn("id", GetType(Long)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("ChequeNo", GetType(Long)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("BankName", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("BeneficiaryName", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("Amount", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("CheqDate", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("Checkstatement", GetType(String)))
                WithSeparateur.Columns.Add(New System.Data.DataColumn("ChequeStatus", GetType(String)))

                For Each Line As DataRow In dtCheq.Rows
                    Dim oLine As DataRow
                    oLine = WithSeparateur.NewRow()
                    oLine.Item("id") = Line("id")
                    oLine.Item("ChequeNo") = Line("ChequeNo")
                    oLine.Item("BankName") = Line("BankName")
                    oLine.Item("BeneficiaryName") = Line("BeneficiaryName")
                    ' Amounts follow the same rules as the searches. A zero fraction is kept after
                    ' the grouped integer; otherwise only the grouped integer is kept, or the
                    ' sDigit pattern is used when CheckValInt rejects the text.
                    Dim sAmount As String = Line("Amount")
                    If Not String.IsNullOrEmpty(sAmount) Then
                        If CheckValInt(sAmount) Then
                            Dim sIntegerPart As String() = sAmount.Split(NumberFormatInfo.CurrentInfo.NumberDecimalSeparator)
                            If sIntegerPart.Length > 1 AndAlso Not IsNothing(sIntegerPart(1)) AndAlso sIntegerPart(1) <> "" AndAlso CInt(sIntegerPart(1)) = 0 Then
                                sAmount = String.Format("{0:#,##0}", CDbl(sAmount)) + NumberFormatInfo.CurrentInfo.NumberDecimalSeparator + sIntegerPart(1)
                            Else
                                sAmount = String.Format("{0:#,##0}", CDbl(sAmount))
                            End If
                        Else
                            Try
                                sAmount = String.Format("{0:#,##0." & sDigit & "}", CDbl(sAmount))
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                    oLine.Item("Amount") = sAmount
                    oLine.Item("CheqDate") = Line("CheqDate")
                    oLine.Item("Checkstatement") = Line("Checkstatement")
                    oLine.Item("ChequeStatus") = Line("ChequeStatus")
                    WithSeparateur.Rows.Add(oLine)
                Next
                ' Rows are marked unchanged before the table is returned.
                WithSeparateur.AcceptChanges()
            Catch ex As Exception
                Throw
            End Try
            Return WithSeparateur
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
