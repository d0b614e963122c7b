' Handles lookups and writes against the cheque, voucher, payee, client and cost-centre tables of
' a SQLite database for the clsTortetix partial class. Read methods build SQL text from their
' arguments and pass it to GetDataTable. They return that DataTable, or for the next-number
' helpers the single value in row 0, column 0. Write methods call Connect, run a command on the
' shared SqliteCmd against con, and call Disconnect in Finally. The two insert methods add a
' cheque, read its id back by idno and NotebookNo, and stamp today's date through a private helper
' when ChequeStatus is "1". Each method rethrows any exception to its caller.
Imports System.Data.SQLite

Partial Public Class clsTortetix

   
    ''' <summary>
    ''' Totals PayableCheques amounts per currency under optional filters and returns one row per
    ''' currencyid. The finished SQL is also handed back through sSql so the caller can see or reuse
    ''' the exact query. A filter is skipped when its argument is zero, empty or Nothing. If every
    ''' filter is skipped, the query has no where clause and totals the whole table.
    ''' </summary>
    Function GetPayableChequesbyValueSum(ByVal idBank As Integer, ByVal sPayee As String, ByVal sDateStart As Integer, ByVal sDateEnd As Integer, ByVal sDesc As String, ByRef sSql As String, ByVal iChequeStatus As Integer) As DataTable
        Try

            Dim sWhere As String = ""
            Dim sAnd As String = ""

            ' sAnd stays empty until the first filter is added, so the first condition is never
            ' preceded by "and". Each later condition is joined with " and ".
            If idBank > 0 Then
                sWhere = " bankid= " & idBank
                sAnd = " and "
            End If
            ' Single quotes in the text are doubled so the value stays inside its SQL literal. For
            ' example, ab'c becomes like'%ab''c%' and matches any ClientName containing ab'c.
            If Not String.IsNullOrEmpty(sPayee) Then
                sWhere &= sAnd & " ClientName like'%" & Replace(sPayee, "'", "''") & "%'"
                sAnd = " and "
            End If


            ' The range is added when either bound is nonzero, and both bounds are used exactly as
            ' given. So a start of 5 with an end of 0 produces "between 5 and 0".
            If sDateStart <> 0 OrElse sDateEnd <> 0 Then
                sWhere &= sAnd & " ChqDate between " & sDateStart & " and " & sDateEnd
                sAnd = " and "
            End If

            If Not String.IsNullOrEmpty(sDesc) Then
                sWhere &= sAnd & " ChqDesc like'%" & Replace(sDesc, "'", "''") & "%'"
                sAnd = " and "
            End If
            ' iChequeStatus is shifted down by one so that 0 can mean "no filter". A value of 1
            ' selects ChqStatus 0 and a value of 2 selects ChqStatus 1. With idBank 3 and
            ' iChequeStatus 2, the clause becomes " where  bankid= 3 and  ChqStatus= 1".
            If iChequeStatus > 0 Then
                sWhere &= sAnd & " ChqStatus= " & iChequeStatus - 1
                sAnd = " and "
            End If

            If Not String.IsNullOrEmpty(sWhere) Then sWhere = " where " & sWhere

            ' IFNULL turns a NULL sum into 0. Grouping by currencyid keeps amounts in different
            ' currencies from being added together.
            sSql = "select   IFNULL(sum(Amount), 0),currencyid from PayableCheques " & sWhere & "  group by currencyid"

            Return GetDataTable(sSql)


        Catch ex As Exception
            Throw ex
        End Try
    End Function


    Function GetCheques(ByVal iNoteBook As Integer) As DataTable
        Try

            ' The notebook lookups on RegisterCheques and ReceivableCheques skip rows flagged
            ' deleted=1. The lookups on the voucher tables and PayableCheques return every row for
            ' the notebook.
            Return GetDataTable("select * from RegisterCheques where  deleted=0 and NotebookNo=" & iNoteBook)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Function GetChequesReceivableVouchers(ByVal iNoteBook As Integer) As DataTable
        Try

            ' Runs the same query as GetReceivableVouchers and returns all ReceivableVouchers rows
            ' for the notebook.
            Return GetDataTable("select * from ReceivableVouchers where NotebookNo=" & iNoteBook)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Function GetReceivableCheques(ByVal iNoteBook As Integer) As DataTable
        Try

            Return GetDataTable("select * from ReceivableCheques where  deleted=0 and NotebookNo=" & iNoteBook)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function GetPaymentVouchers(ByVal iNoteBook As Integer) As DataTable
        Try

            Return GetDataTable("select * from PaymentVouchers where NotebookNo=" & iNoteBook)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function GetReceivableVouchers(ByVal iNoteBook As Integer) As DataTable
        Try

            Return GetDataTable("select * from ReceivableVouchers where NotebookNo=" & iNoteBook)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Function GetReceiptVouchers(ByVal iNoteBook As Integer) As DataTable
        Try

            Return GetDataTable("select * from ReceiptVouchers where NotebookNo=" & iNoteBook)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function GetpayableCheques(ByVal iNoteBook As Integer) As DataTable
        Try

            Return GetDataTable("select * from PayableCheques where NotebookNo=" & iNoteBook)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Returns True when another PayableCheques row has the same cheque number, bank and client
    ''' name. CLng throws on a non-numeric chqno, and that exception reaches the caller.
    ''' </summary>
    Function CheckpayableCheques(ByVal chqno As String, ByVal idbank As Integer, ByVal clientName As String, Optional ByVal id As Integer = 0) As Boolean
        Try
            Dim dt As New DataTable
            ' A positive id excludes that row from the match, so a cheque being edited is not
            ' counted as a duplicate of itself. With id 0, any matching row counts.
            If id > 0 Then
                dt = GetDataTable("select * from PayableCheques where ChqNo=" & CLng(chqno) & " and bankid=" & idbank & " and ClientName='" & Replace(clientName, "'", "''") & "' and id<>" & id)
            Else
                dt = GetDataTable("select * from PayableCheques where ChqNo=" & CLng(chqno) & " and bankid=" & idbank & " and ClientName='" & Replace(clientName, "'", "''") & "'")
            End If

            If dt.Rows.Count > 0 Then Return True
            Return False
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function GetCostCenter() As DataTable
        Try

            Return GetDataTable("select * from CostCenter ")

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Function GetPayees() As DataTable
        Try

            Return GetDataTable("select * from Payees ")

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function GetClients() As DataTable
        Try

            Return GetDataTable("select * from Clients ")

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Function GetChequesByID(ByVal id As Long) As DataTable
        Try

            ' Filtering on deleted=0 means a soft-deleted cheque returns an empty table even when
            ' its id exists.
            Return GetDataTable("select * from RegisterCheques where  deleted=0 and id=" & id)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Function GetReceivableChequesByID(ByVal id As Long) As DataTable
        Try

            Return GetDataTable("select * from ReceivableCheques where  deleted=0 and id=" & id)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Function GetChequesBychqno(ByVal ChequeNo As Long) As DataTable
        Try

            Return GetDataTable("select * from RegisterCheques where  deleted=0 and ChequeNo=" & ChequeNo)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Function GetReceivableChequesBychqno(ByVal ChequeNo As Long) As DataTable
        Try

            Return GetDataTable("select * from ReceivableCheques where  deleted=0 and ChequeNo=" & ChequeNo)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function GetChequesBychqnoAndBank(ByVal ChequeNo As Long, ByVal BankName As String) As DataTable
        Try

            ' BankName is matched exactly, with any single quotes doubled for the SQL literal.
            Return GetDataTable("select * from RegisterCheques where  deleted=0 and ChequeNo=" & ChequeNo & " and BankName='" & Replace(BankName, "'", "''") & "'")

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function GetReceivableChequesBychqnoAndBank(ByVal ChequeNo As Long, ByVal BankName As String) As DataTable
        Try

            Return GetDataTable("select * from ReceivableCheques where  deleted=0 and ChequeNo=" & ChequeNo & " and BankName='" & Replace(BankName, "'", "''") & "'")

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function GetReceiptChequesBychqno(ByVal ChequeNo As Long) As DataTable
        Try

            ' Queries PayableCheques on its ChqNo column. Unlike the RegisterCheques lookups
            ' above, it has no deleted filter.
            Return GetDataTable("select * from PayableCheques where ChqNo=" & ChequeNo)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function GetChequesBychqno_VoucherID(ByVal ChequeNo As Long, ByVal VoucherID As Integer) As DataTable
        Try

            ' Rows that belong to the given voucher are left out, so the voucher's own cheque
            ' number is not reported as already in use. The result lists only cheques held by
            ' other vouchers.
            Return GetDataTable("select * from RegisterCheques where  deleted=0 and ChequeNo=" & ChequeNo & " and VoucherID<>" & VoucherID)

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Function GetReceivableChequesBychqno_VoucherID(ByVal ChequeNo As Long, ByVal VoucherID As Integer) As DataTable
        Try

            Return GetDataTable("select * from ReceivableCheques where  deleted=0 and ChequeNo=" & ChequeNo & " and VoucherID<>" & VoucherID)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function GetReceiptChequesBychqno_VoucherID(ByVal ChequeNo As Long, ByVal VoucherID As Integer) As DataTable
        Try

            Return GetDataTable("select * from PayableCheques where ChqNo=" & ChequeNo & " and VoucherID<>" & VoucherID)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function GetPayableChequesByID(ByVal id As Long) As DataTable
        Try

            Return GetDataTable("select * from PayableCheques where id=" & id)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Turns an eight-digit integer into text split as digits 1–4, 5–6 and 7–8, joined by
    ''' DateSeparator. For example, abcdefgh becomes abcd, ef and gh with DateSeparator between
    ''' them. A value below 14440101, including 0, returns 0, which the String return type turns
    ''' into "0".
    ''' </summary>
    Public Function ConvertIntToDate(value As Integer) As String
        Try

            If value < 14440101 Then Return 0
            ' Substring expects at least eight digits. Any digits past the eighth are dropped.
            Return value.ToString.Substring(0, 4) & DateSeparator & value.ToString.Substring(4, 2) & DateSeparator & value.ToString.Substring(6, 2)

        Catch ex As Exception
            Throw ex
        End Try
    End Function

    Function GetNextRegisterChequesNo(ByVal iNootBook As Integer) As Long
        Try
            ' Returns the next idno for the notebook as the highest idno plus one. For idno values
            ' 1, 2 and 5 the result is 6. For a notebook with no rows, IFNULL turns the NULL
            ' maximum into 0, so the result is 1. Deleted rows are included in the maximum.
            Return GetDataTable("select IFNULL(MAX(idno), 0) + 1 from RegisterCheques where notebookno=" & iNootBook).Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Function GetNextReceivableChequesNo(ByVal iNootBook As Integer) As Long
        Try
            Return GetDataTable("select IFNULL(MAX(idno), 0) + 1 from ReceivableCheques where notebookno=" & iNootBook).Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Function GetNextVoucherNoIDbyNootBook(ByVal iNootBook As Integer) As Long
        Try
            ' Uses the same MAX+1 scheme as the cheque helpers, applied to PaymentVouchers idno
            ' within the notebook.
            Return GetDataTable("select IFNULL(MAX(idno), 0) + 1 from PaymentVouchers where notebookno=" & iNootBook).Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Function GetNextReceivableVoucherNoIDbyNootBook(ByVal iNootBook As Integer) As Long
        Try
            Return GetDataTable("select IFNULL(MAX(idno), 0) + 1 from ReceivableVouchers where notebookno=" & iNootBook).Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Function GetNextReceiptVoucherNoIDbyNootBook(ByVal iNootBook As Integer) As Long
        Try
            Return GetDataTable("select IFNULL(MAX(idno), 0) + 1 from ReceiptVouchers where notebookno=" & iNootBook).Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Function GetNextVoucherNo(ByVal iNootBook As Integer) As Long
        Try
            ' Works from VoucherNo instead of idno, so a voucher's visible number and its idno
            ' sequence advance separately.
            Return GetDataTable("select IFNULL(MAX(VoucherNo), 0) + 1 from PaymentVouchers where notebookno=" & iNootBook).Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Function GetNextReceivableVoucherNo(ByVal iNootBook As Integer) As Long
        Try
            Return GetDataTable("select IFNULL(MAX(VoucherNo), 0) + 1 from ReceivableVouchers where notebookno=" & iNootBook).Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Function GetNextReceiptVoucherNo(ByVal iNootBook As Integer) As Long
        Try
            Return GetDataTable("select IFNULL(MAX(VoucherNo), 0) + 1 from ReceiptVouchers where notebookno=" & iNootBook).Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Function GetNextRegisterChequesCounter(ByVal iNootBook As Integer) As Long
        Try
            ' Counts rows instead of taking the maximum. For idno values 1, 2 and 5 it returns 4,
            ' while GetNextRegisterChequesNo returns 6. For an empty notebook it returns 1.
            ' Deleted rows are included in the count.
            Return GetDataTable("select IFNULL(count(idno), 0) + 1 from RegisterCheques where notebookno=" & iNootBook).Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Function GetNextPayableChequesNo(ByVal iNootBook As Integer) As Long
        Try
            Return GetDataTable("select IFNULL(MAX(idno), 0) + 1 from PayableCheques where notebookno=" & iNootBook).Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Function GetNextPayableChequesCounter(ByVal iNootBook As Integer) As Long
        Try
            ' Uses the same count-plus-one scheme for PayableCheques in the notebook. Results
            ' differ from GetNextPayableChequesNo whenever idno has gaps.
            Return GetDataTable("select IFNULL(count(idno), 0) + 1 from PayableCheques where notebookno=" & iNootBook).Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    Function GetNextGetPayeesNo() As Long
        Try
            ' sqlite_sequence holds the largest AUTOINCREMENT key handed out for each table. Its
            ' seq plus one is the id the next insert into Payees would normally receive. If the
            ' table has no sequence row yet, IFNULL makes the result 1.
            Return GetDataTable("select IFNULL(MAX(seq), 0) + 1 from sqlite_sequence where name='Payees'").Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    Function GetNextGetCostCenterNo() As Long
        Try
            Return GetDataTable("select IFNULL(MAX(seq), 0) + 1 from sqlite_sequence where name='CostCenter'").Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function

    Function GetNextGetClientNo() As Long
        Try
            Return GetDataTable("select IFNULL(MAX(seq), 0) + 1 from sqlite_sequence where name='Clients'").Rows(0)(0)
        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Sums amount for undeleted ReceivableCheques with ChequeStatus 0 and CheqDate on or before
    ''' idate. The sum is read from the aliased column "total". A sum over no rows is turned into 0
    ''' by IFNULL, so row 0 always holds a number.
    ''' </summary>
    Public Function getSumChequeReceivableWaitNo(ByVal idate As Integer) As Double
        Try
            Dim dt As New DataTable

            dt = GetDataTable("select  IFNULL(sum(amount), 0)as total  from ReceivableCheques where ChequeStatus=0 and deleted=0 and CheqDate<=" & idate)

            Return dt.Rows(0)("total")

        Catch ex As Exception
            Throw ex
        End Try

    End Function
    ''' <summary>
    ''' Sets Printed=1 on every RegisterCheques row, with no filter on notebook or deleted. It then
    ''' returns True and has no declared return type.
    ''' </summary>
    Function UpdateAllChequestoPrinted()
        Try
            Connect()


            SqliteCmd = New SQLiteCommand("update RegisterCheques set Printed=1", con)
            SqliteCmd.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' Does the same blanket Printed=1 update for every ReceivableCheques row.
    ''' </summary>
    Function UpdateAllReceivableChequestoPrinted()
        Try
            Connect()


            SqliteCmd = New SQLiteCommand("update ReceivableCheques set Printed=1", con)
            SqliteCmd.ExecuteNonQuery()
            Return True

        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try

    End Function

    ''' <summary>
    ''' Adds one RegisterCheques row from the given fields, starting with Printed and deleted at 0.
    ''' It then returns the new row's id through the ByRef id argument. Returns True on success, and
    ''' any failure is rethrown after Disconnect runs.
    ''' </summary>
    Public Function insertCheque(ByVal bankid As String, ByVal CheqDate As Integer, ByVal Place As String, ByVal BeneficiaryName As String, ByVal Amount As String, ByVal currencyid As String, ByVal Checkstatement As String, ByVal Underlinecheck As String, ByVal signaturename As String, ByVal duedate As Integer, ByVal AccountNo As String, ByVal ChequeStatus As String, ByVal CkBUnderline As Boolean, ByVal ChequeNo As String, ByVal Notes As String, ByVal BankName As String, ByVal NotebookNo As Integer, ByVal idno As Integer, ByVal issuedate As Integer, ByVal CostCenter As Integer, ByRef id As Long, Optional ByVal VoucherID As Integer = 0) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("INSERT INTO RegisterCheques (bankid,CheqDate,Place,BeneficiaryName,Amount,currencyid,Checkstatement,Underlinecheck,signaturename,duedate,AccountNo,ChequeStatus,CkBUnderline,ChequeNo,Notes,BankName,NotebookNo,idno,issuedate,VoucherID,Printed,deleted,CostCenter)  VALUES (@bankid,@CheqDate,@Place,@BeneficiaryName,@Amount,@currencyid,@Checkstatement,@Underlinecheck,@signaturename,@duedate,@AccountNo,@ChequeStatus,@CkBUnderline,@ChequeNo,@Notes,@BankName,@NotebookNo,@idno,@issuedate,@VoucherID,@Printed,@deleted,@CostCenter)", con)
            SqliteCmd.Parameters.AddWithValue("@bankid", bankid)
            SqliteCmd.Parameters.AddWithValue("@CheqDate", CheqDate)
            SqliteCmd.Parameters.AddWithValue("@Place", Place)
            SqliteCmd.Parameters.AddWithValue("@BeneficiaryName", BeneficiaryName)
            SqliteCmd.Parameters.AddWithValue("@Amount", Amount)
            SqliteCmd.Parameters.AddWithValue("@currencyid", currencyid)
            SqliteCmd.Parameters.AddWithValue("@Checkstatement", Checkstatement)
            SqliteCmd.Parameters.AddWithValue("@Underlinecheck", Underlinecheck)
            SqliteCmd.Parameters.AddWithValue("@signaturename", signaturename)
            SqliteCmd.Parameters.AddWithValue("@duedate", duedate)
            SqliteCmd.Parameters.AddWithValue("@AccountNo", AccountNo)
            SqliteCmd.Parameters.AddWithValue("@ChequeStatus", ChequeStatus)
            ' The Boolean is stored as an integer, 1 for True and 0 for False.
            If CkBUnderline Then
                SqliteCmd.Parameters.AddWithValue("@CkBUnderline", 1)
            Else
                SqliteCmd.Parameters.AddWithValue("@CkBUnderline", 0)
            End If

            SqliteCmd.Parameters.AddWithValue("@ChequeNo", ChequeNo)
            SqliteCmd.Parameters.AddWithValue("@Notes", Notes)
            SqliteCmd.Parameters.AddWithValue("@BankName", BankName)
            SqliteCmd.Parameters.AddWithValue("@NotebookNo", NotebookNo)
            SqliteCmd.Parameters.AddWithValue("@idno", idno)
            SqliteCmd.Parameters.AddWithValue("@issuedate", issuedate)
            SqliteCmd.Parameters.AddWithValue("@VoucherID", VoucherID)
            SqliteCmd.Parameters.AddWithValue("@Printed", 0)
            SqliteCmd.Parameters.AddWithValue("@deleted", 0)
            SqliteCmd.Parameters.AddWithValue("@CostCenter", CostCenter)
            SqliteCmd.ExecuteNonQuery()
            ' Reads the id back by idno and NotebookNo, so that pair has to identify the row just
            ' inserted. If several rows share the pair, Rows(0) supplies the first one returned.
            ' If none match, Rows(0) throws.
            id = GetDataTable("select id from RegisterCheques where idno=" & idno & " and NotebookNo=" & NotebookNo).Rows(0)("id")

            ' This step runs after the id lookup because the date stamp updates the row by that
            ' id.
            If ChequeStatus = "1" Then
                implementedChqeuedate(id)
            End If

            Return True

        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Works like insertCheque for ReceivableCheques and also stores ChqKeeping, ChqKeepingDesc and
    ''' ClientName.
    ''' </summary>
    Public Function insertReceivableCheque(ByVal bankid As String, ByVal CheqDate As Integer, ByVal Place As String, ByVal BeneficiaryName As String, ByVal Amount As String, ByVal currencyid As String, ByVal Checkstatement As String, ByVal Underlinecheck As String, ByVal signaturename As String, ByVal duedate As Integer, ByVal AccountNo As String, ByVal ChequeStatus As String, ByVal CkBUnderline As Boolean, ByVal ChequeNo As String, ByVal Notes As String, ByVal BankName As String, ByVal NotebookNo As Integer, ByVal idno As Integer, ByVal issuedate As Integer, ByVal CostCenter As Integer, ByRef id As Long, ByVal ChqKeeping As Integer, ByVal ChqKeepingDesc As String, ByVal ClientName As String, Optional ByVal VoucherID As Integer = 0) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("INSERT INTO ReceivableCheques (bankid,CheqDate,Place,BeneficiaryName,Amount,currencyid,Checkstatement,Underlinecheck,signaturename,duedate,AccountNo,ChequeStatus,CkBUnderline,ChequeNo,Notes,BankName,NotebookNo,idno,issuedate,VoucherID,Printed,deleted,CostCenter,ChqKeeping,ChqKeepingDesc,ClientName)  VALUES (@bankid,@CheqDate,@Place,@BeneficiaryName,@Amount,@currencyid,@Checkstatement,@Underlinecheck,@signaturename,@duedate,@AccountNo,@ChequeStatus,@CkBUnderline,@ChequeNo,@Notes,@BankName,@NotebookNo,@idno,@issuedate,@VoucherID,@Printed,@deleted,@CostCenter,@ChqKeeping,@ChqKeepingDesc,@ClientName)", con)
            SqliteCmd.Parameters.AddWithValue("@bankid", bankid)
            SqliteCmd.Parameters.AddWithValue("@CheqDate", CheqDate)
            SqliteCmd.Parameters.AddWithValue("@Place", Place)
            SqliteCmd.Parameters.AddWithValue("@BeneficiaryName", BeneficiaryName)
            SqliteCmd.Parameters.AddWithValue("@Amount", Amount)
            SqliteCmd.Parameters.AddWithValue("@currencyid", currencyid)
            SqliteCmd.Parameters.AddWithValue("@Checkstatement", Checkstatement)
            SqliteCmd.Parameters.AddWithValue("@Underlinecheck", Underlinecheck)
            SqliteCmd.Parameters.AddWithValue("@signaturename", signaturename)
            SqliteCmd.Parameters.AddWithValue("@duedate", duedate)
            SqliteCmd.Parameters.AddWithValue("@AccountNo", AccountNo)
            SqliteCmd.Parameters.AddWithValue("@ChequeStatus", ChequeStatus)
            If CkBUnderline Then
                SqliteCmd.Parameters.AddWithValue("@CkBUnderline", 1)
            Else
                SqliteCmd.Parameters.AddWithValue("@CkBUnderline", 0)
            End If

            SqliteCmd.Parameters.AddWithValue("@ChequeNo", ChequeNo)
            SqliteCmd.Parameters.AddWithValue("@Notes", Notes)
            SqliteCmd.Parameters.AddWithValue("@BankName", BankName)
            SqliteCmd.Parameters.AddWithValue("@NotebookNo", NotebookNo)
            SqliteCmd.Parameters.AddWithValue("@idno", idno)
            SqliteCmd.Parameters.AddWithValue("@issuedate", issuedate)
            SqliteCmd.Parameters.AddWithValue("@VoucherID", VoucherID)
            SqliteCmd.Parameters.AddWithValue("@Printed", 0)
            SqliteCmd.Parameters.AddWithValue("@deleted", 0)
            SqliteCmd.Parameters.AddWithValue("@CostCenter", CostCenter)
            SqliteCmd.Parameters.AddWithValue("@ChqKeeping", ChqKeeping)
            SqliteCmd.Parameters.AddWithValue("@ChqKeepingDesc", ChqKeepingDesc)
            SqliteCmd.Parameters.AddWithValue("@ClientName", ClientName)
            SqliteCmd.ExecuteNonQuery()
            ' The id is read back by the same idno and NotebookNo rule before the optional date
            ' stamp uses it.
            id = GetDataTable("select id from ReceivableCheques where idno=" & idno & " and NotebookNo=" & NotebookNo).Rows(0)("id")

            If ChequeStatus = "1" Then
                implementedReceivableChqeuedate(id)
            End If
            Return True

        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Writes today's date as yyyyMMdd text into implementeddate for one RegisterCheques row. It
    ''' runs its own Connect and Disconnect pair.
    ''' </summary>
    Private Function implementedChqeuedate(ByVal id As Integer) As Boolean
        Try
            Connect()


            SqliteCmd = New SQLiteCommand("update RegisterCheques set implementeddate=@implementeddate where id=@id ", con)
            ' Now.Date drops the time part, so every call on the same day writes the same value.
            SqliteCmd.Parameters.AddWithValue("@implementeddate", Now.Date.ToString("yyyyMMdd"))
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
    ''' Does the same date stamp for ReceivableCheques and is called from insertReceivableCheque
    ''' when ChequeStatus is "1".
    ''' </summary>
    Private Function implementedReceivableChqeuedate(ByVal id As Integer) As Boolean
        Try
            Connect()


            SqliteCmd = New SQLiteCommand("update ReceivableCheques set implementeddate=@implementeddate where id=@id ", con)
            SqliteCmd.Parameters.AddWithValue("@implementeddate", Now.Date.ToString("yyyyMMdd"))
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
