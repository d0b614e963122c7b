' Writes, checks, soft-deletes, clears and searches rows in the SQLite tables for register,
' receivable and payable cheques, vouchers, payees, clients and cost centers. Every method that
' changes data calls Connect(), builds its statement into the shared SqliteCmd on con, runs it,
' and calls Disconnect() in Finally. Methods that only read go through GetDataTable instead. The
' two update methods first run a private status check, then write the row. Register and receivable
' cheques are soft-deleted through a deleted flag, and their searches filter on it; other tables
' lose rows for good. Every method rethrows any exception it catches.
Partial Public Class clsTortetix
#Region "Updates"
    ''' <summary>
    ''' Overwrites every editable column of one RegisterCheques row, matched by id. If the stored
    ''' status is not "1" and the new ChequeStatus is "1", implementedChqeuedate(id) runs first.
    ''' Returns True only when the statement ran without an exception, even if no row matched id.
    ''' </summary>
    Public Function updateCheque(ByVal bankid As String, ByVal CheqDate As Integer, ByVal Place As String, ByVal BeneficiaryName As String, ByVal Amount As String, ByVal currencyid As String, ByVal Checkstatement As String, ByVal Underlinecheck As String, ByVal signaturename As String, ByVal duedate As Integer, ByVal AccountNo As String, ByVal ChequeStatus As String, ByVal CkBUnderline As Boolean, ByVal ChequeNo As String, ByVal Notes As String, ByVal BankName As String, ByVal NotebookNo As Integer, ByVal CostCenter As Integer, ByVal id As String, Optional ByVal VoucherID As Integer = 0) As Boolean
        Try
            ' This check runs before the row is written, so it reads the old stored status. The
            ' call fires only when the status moves from anything else to "1". Saving a cheque
            ' that is already "1" again does not repeat the call.
            If CheckChequeStaus(id) = True AndAlso ChequeStatus = "1" Then
                implementedChqeuedate(id)
            End If
            ' The status check above goes through GetDataTable, so the connection for the write is
            ' opened only after it returns.
            Connect()
            ' With a positive VoucherID the statement writes VoucherID and leaves the stored
            ' CostCenter as it is. With the default 0 it writes CostCenter and leaves VoucherID as
            ' it is. The two SQL texts differ only in that one column.
            If VoucherID > 0 Then
                SqliteCmd = New System.Data.SQLite.SQLiteCommand("update RegisterCheques set bankid=@bankid,CheqDate=@CheqDate,Place=@Place,BeneficiaryName=@BeneficiaryName,Amount=@Amount,currencyid=@currencyid,Checkstatement=@Checkstatement,Underlinecheck=@Underlinecheck,signaturename=@signaturename,duedate=@duedate,AccountNo=@AccountNo,ChequeStatus=@ChequeStatus,CkBUnderline=@CkBUnderline,ChequeNo=@ChequeNo,Notes=@Notes,BankName=@BankName,NotebookNo=@NotebookNo,VoucherID=@VoucherID where id=@id ", con)
            Else
                SqliteCmd = New System.Data.SQLite.SQLiteCommand("update RegisterCheques set bankid=@bankid,CheqDate=@CheqDate,Place=@Place,BeneficiaryName=@BeneficiaryName,Amount=@Amount,currencyid=@currencyid,Checkstatement=@Checkstatement,Underlinecheck=@Underlinecheck,signaturename=@signaturename,duedate=@duedate,AccountNo=@AccountNo,ChequeStatus=@ChequeStatus,CkBUnderline=@CkBUnderline,ChequeNo=@ChequeNo,Notes=@Notes,BankName=@BankName,NotebookNo=@NotebookNo,CostCenter=@CostCenter where id=@id ", con)
            End If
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
            ' The Boolean is stored as the integer 1 or 0, not as text.
            If CkBUnderline = True Then
                SqliteCmd.Parameters.AddWithValue("@CkBUnderline", 1)
            Else
                SqliteCmd.Parameters.AddWithValue("@CkBUnderline", 0)
            End If

            SqliteCmd.Parameters.AddWithValue("@ChequeNo", ChequeNo)
            SqliteCmd.Parameters.AddWithValue("@Notes", Notes)
            SqliteCmd.Parameters.AddWithValue("@BankName", BankName)
            SqliteCmd.Parameters.AddWithValue("@NotebookNo", NotebookNo)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            ' @VoucherID is added only when the matching SQL text contains that placeholder.
            If VoucherID > 0 Then
                SqliteCmd.Parameters.AddWithValue("@VoucherID", VoucherID)
            End If

            ' @CostCenter is added in both branches, although only the VoucherID = 0 statement
            ' refers to it.
            SqliteCmd.Parameters.AddWithValue("@CostCenter", CostCenter)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on success and after the rethrow alike, so the connection opened above is
            ' handed back on every path.
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Works like updateCheque but on ReceivableCheques, using the receivable status check and
    ''' implementedReceivableChqeuedate. It also writes ChqKeeping, ChqKeepingDesc and ClientName in
    ''' both the voucher and cost-center branches.
    ''' </summary>
    Public Function updateReceivableCheque(ByVal bankid As String, ByVal CheqDate As Integer, ByVal Place As String, ByVal BeneficiaryName As String, ByVal Amount As String, ByVal currencyid As String, ByVal Checkstatement As String, ByVal Underlinecheck As String, ByVal signaturename As String, ByVal duedate As Integer, ByVal AccountNo As String, ByVal ChequeStatus As String, ByVal CkBUnderline As Boolean, ByVal ChequeNo As String, ByVal Notes As String, ByVal BankName As String, ByVal NotebookNo As Integer, ByVal CostCenter As Integer, ByVal id As String, ByVal ChqKeeping As Integer, ByVal ChqKeepingDesc As String, ByVal ClientName As String, Optional ByVal VoucherID As Integer = 0) As Boolean
        Try
            ' As in updateCheque, the check reads the status before this update replaces it. The
            ' call happens only on a change to "1".
            If CheckReceivableStaus(id) = True AndAlso ChequeStatus = "1" Then
                implementedReceivableChqeuedate(id)
            End If
            Connect()
            ' A positive VoucherID writes VoucherID and keeps the stored CostCenter; otherwise
            ' CostCenter is written and VoucherID is kept.
            If VoucherID > 0 Then
                SqliteCmd = New System.Data.SQLite.SQLiteCommand("update ReceivableCheques set bankid=@bankid,CheqDate=@CheqDate,Place=@Place,BeneficiaryName=@BeneficiaryName,Amount=@Amount,currencyid=@currencyid,Checkstatement=@Checkstatement,Underlinecheck=@Underlinecheck,signaturename=@signaturename,duedate=@duedate,AccountNo=@AccountNo,ChequeStatus=@ChequeStatus,CkBUnderline=@CkBUnderline,ChequeNo=@ChequeNo,Notes=@Notes,BankName=@BankName,NotebookNo=@NotebookNo,VoucherID=@VoucherID,ChqKeeping=@ChqKeeping,ChqKeepingDesc=@ChqKeepingDesc,ClientName=@ClientName where id=@id ", con)
            Else
                SqliteCmd = New System.Data.SQLite.SQLiteCommand("update ReceivableCheques set bankid=@bankid,CheqDate=@CheqDate,Place=@Place,BeneficiaryName=@BeneficiaryName,Amount=@Amount,currencyid=@currencyid,Checkstatement=@Checkstatement,Underlinecheck=@Underlinecheck,signaturename=@signaturename,duedate=@duedate,AccountNo=@AccountNo,ChequeStatus=@ChequeStatus,CkBUnderline=@CkBUnderline,ChequeNo=@ChequeNo,Notes=@Notes,BankName=@BankName,NotebookNo=@NotebookNo,CostCenter=@CostCenter,ChqKeeping=@ChqKeeping,ChqKeepingDesc=@ChqKeepingDesc,ClientName=@ClientName where id=@id ", con)
            End If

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
            If CkBUnderline = True Then
                SqliteCmd.Parameters.AddWithValue("@CkBUnderline", 1)
            Else
                SqliteCmd.Parameters.AddWithValue("@CkBUnderline", 0)
            End If

            SqliteCmd.Parameters.AddWithValue("@ChequeNo", ChequeNo)
            SqliteCmd.Parameters.AddWithValue("@Notes", Notes)
            SqliteCmd.Parameters.AddWithValue("@BankName", BankName)
            SqliteCmd.Parameters.AddWithValue("@NotebookNo", NotebookNo)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            If VoucherID > 0 Then
                SqliteCmd.Parameters.AddWithValue("@VoucherID", VoucherID)
            End If

            SqliteCmd.Parameters.AddWithValue("@CostCenter", CostCenter)
            SqliteCmd.Parameters.AddWithValue("@ChqKeeping", ChqKeeping)
            SqliteCmd.Parameters.AddWithValue("@ChqKeepingDesc", ChqKeepingDesc)
            SqliteCmd.Parameters.AddWithValue("@ClientName", ClientName)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function


#End Region
#Region "Checks"
    ''' <summary>
    ''' Returns True when the stored ChequeStatus of the RegisterCheques row is anything other than
    ''' "1", and False when it is "1". If no row has that id, Rows(0) throws and the exception
    ''' reaches the caller, so the update is never attempted.
    ''' </summary>
    Private Function CheckChequeStaus(ByVal id As Integer) As Boolean
        Try
            Dim KW As New DataTable

            KW = GetDataTable("SELECT ChequeStatus FROM    RegisterCheques where id=" & id)
            ' The first column of the first row is compared with the string "1". A stored "1"
            ' gives False; "0", "2" or any other value gives True.
            If KW.Rows(0)(0) <> "1" Then
                Return True
            End If
            Return False

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same test as CheckChequeStaus, run against ReceivableCheques. It is used only by
    ''' updateReceivableCheque.
    ''' </summary>
    Private Function CheckReceivableStaus(ByVal id As Integer) As Boolean
        Try
            Dim KW As New DataTable

            KW = GetDataTable("SELECT ChequeStatus FROM    ReceivableCheques where id=" & id)
            If KW.Rows(0)(0) <> "1" Then
                Return True
            End If
            Return False

        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region
#Region "GetData"
    ''' <summary>
    ''' Proposes the next cheque number for one bank and notebook: the highest ChequeNo read as an
    ''' integer, plus one. For example, stored numbers "0045" and "0046" cast to 45 and 46, so 47 is
    ''' returned. With no rows MAX is NULL, IFNULL turns it into 0, and 1 is returned.
    ''' </summary>
    Public Function GetNextChequeNo(ByVal bankid As Integer, ByVal iNootBook As String) As Long
        Try
            ' The notebook is compared as quoted text, with each single quote doubled. The value
            ' A'1 becomes 'A''1'. SQLite casts a ChequeNo with no leading digits to 0, so such
            ' numbers never raise the maximum.
            Return GetDataTable("SELECT IFNULL(MAX(CAST(ChequeNo AS INT)),0)+ 1 As Expr1 FROM    RegisterCheques where bankid=" & bankid & " And notebookno='" & Replace(iNootBook, "'", "''") & "'").Rows(0)("Expr1")

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same numbering rule as GetNextChequeNo, applied to ReceivableCheques.
    ''' </summary>
    Public Function GetNextReceivableChequeNo(ByVal bankid As Integer, ByVal iNootBook As String) As Long
        Try
            Return GetDataTable("SELECT IFNULL(MAX(CAST(ChequeNo AS INT)),0)+ 1 As Expr1 FROM    ReceivableCheques where bankid=" & bankid & " And notebookno='" & Replace(iNootBook, "'", "''") & "'").Rows(0)("Expr1")

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' PayableCheques numbers are scoped by bank only, with no notebook filter, and use the ChqNo
    ''' column. An empty table for the bank gives 1.
    ''' </summary>
    Public Function GetNextPayableChqNo(ByVal bankid As Integer) As Long
        Try
            Return GetDataTable("Select IFNULL(MAX(CAST(ChqNo As INT)),0)+ 1 As Expr1 FROM    PayableCheques where bankid=" & bankid).Rows(0)("Expr1")

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns True if another RegisterCheques row for this bank already has ChequeNo. Rows with
    ''' deleted = 1 are not filtered out, so their numbers still count. The match covers all
    ''' notebooks of the bank.
    ''' </summary>
    Public Function CheckChequeNoExist(ByVal bankid As Integer, ChequeNo As Long, ByVal id As Integer) As Boolean
        Try
            Dim KW As New DataTable
            ' A positive id is the row being edited, so it is left out of the match. Otherwise
            ' re-saving a cheque under its own number would count as a duplicate. An id of 0 or
            ' below means a new cheque, and every row of the bank is checked.
            If id > 0 Then
                KW = GetDataTable("Select * FROM    RegisterCheques where bankid=" & bankid & " And ChequeNo=" & ChequeNo & " And id<>" & id)

            Else
                KW = GetDataTable("Select * FROM    RegisterCheques where bankid=" & bankid & " And ChequeNo=" & ChequeNo)
            End If
            ' Any matching row, even one, is enough for True.
            If KW.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Same duplicate test as CheckChequeNoExist, run against ReceivableCheques, with the same rule
    ''' for leaving out the row being edited.
    ''' </summary>
    Public Function CheckReceivableChequeNoExist(ByVal bankid As Integer, ChequeNo As Long, ByVal id As Integer) As Boolean
        Try
            Dim KW As New DataTable
            If id > 0 Then
                KW = GetDataTable("Select * FROM    ReceivableCheques where bankid=" & bankid & " And ChequeNo=" & ChequeNo & " And id<>" & id)

            Else
                KW = GetDataTable("Select * FROM    ReceivableCheques where bankid=" & bankid & " And ChequeNo=" & ChequeNo)
            End If
            If KW.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Throw ex
        End Try
    End Function
#End Region
#Region "Deletes"
    ''' <summary>
    ''' Soft-deletes one RegisterCheques row. It sets deleted = 1 and records who deleted it and on
    ''' which day, and the row stays in the table. GetChequesSearch filters on deleted = 0, so the
    ''' row drops out of its results until RestoreCheque clears the flag.
    ''' </summary>
    Public Function deleteCheque(ByVal id As String, ByVal deletedby As String) As Boolean
        Try
            Connect()
            ' The day is written as eight digits, year then month then day, straight into the SQL
            ' as a number. The deletedby name is quoted in place, with its single quotes doubled.
            ' Only id is passed as a parameter.
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("update RegisterCheques set deleted=1,deleteddate=" & Now.Date.ToString("yyyyMMdd") & ",deletedby='" & Replace(deletedby, "'", "''") & "' where id=@id ", con)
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
    ''' Soft delete for ReceivableCheques, with the same flag, date and user columns as
    ''' deleteCheque.
    ''' </summary>
    Public Function deleteReceivableCheque(ByVal id As String, ByVal deletedby As String) As Boolean
        Try
            Connect()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("update ReceivableCheques set deleted=1,deleteddate=" & Now.Date.ToString("yyyyMMdd") & ",deletedby='" & Replace(deletedby, "'", "''") & "' where id=@id ", con)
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
    ''' Undoes deleteCheque by setting deleted = 0 and blanking deletedby. The deleteddate stamp is
    ''' not cleared.
    ''' </summary>
    Public Sub RestoreCheque(ByVal id As String)
        Try
            Connect()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("update RegisterCheques set deleted=0,deletedby='' where id=@id ", con)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()

        End Try
    End Sub
    ''' <summary>
    ''' Restore for ReceivableCheques; deleteddate likewise stays as it was.
    ''' </summary>
    Public Sub RestoreReceivableCheque(ByVal id As String)
        Try
            Connect()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("update ReceivableCheques set deleted=0,deletedby='' where id=@id ", con)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()

        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()

        End Try
    End Sub
    ''' <summary>
    ''' Removes the PaymentVouchers row for good; there is no deleted flag here. Returns True when
    ''' the statement ran, including when no row matched id.
    ''' </summary>
    Public Function deletePaymentVouchers(ByVal id As String) As Boolean
        Try

            Connect()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from  PaymentVouchers  where id=@id ", con)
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
    ''' Permanent delete of one ReceivableVouchers row, by id.
    ''' </summary>
    Public Function deleteReceivableVouchers(ByVal id As String) As Boolean
        Try

            Connect()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from  ReceivableVouchers  where id=@id ", con)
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
    ''' Permanent delete of one ReceiptVouchers row, by id.
    ''' </summary>
    Public Function deleteReceiptVouchers(ByVal id As String) As Boolean
        Try

            Connect()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from  ReceiptVouchers  where id=@id ", con)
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
    ''' Permanent delete of one PayableCheques row. PayableCheques has no soft delete, unlike
    ''' register and receivable cheques.
    ''' </summary>
    Public Function deletePayableCheque(ByVal id As String) As Boolean
        Try

            Connect()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from  PayableCheques  where id=@id ", con)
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
    ''' Permanent delete of one Payees row, by its id column rather than PayeeID.
    ''' </summary>
    Public Function deletePayee(ByVal id As String) As Boolean
        Try

            Connect()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from  Payees  where id=@id ", con)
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
    ''' Permanent delete of one CostCenter row, by id.
    ''' </summary>
    Public Function deleteCostCenter(ByVal id As String) As Boolean
        Try

            Connect()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from  CostCenter  where id=@id ", con)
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
    ''' Permanent delete of one Clients row, by id.
    ''' </summary>
    Public Function deleteClient(ByVal id As String) As Boolean
        Try

            Connect()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from  Clients  where id=@id ", con)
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
    ''' Empties RegisterCheques, soft-deleted rows included, and then resets its AUTOINCREMENT
    ''' counter.
    ''' </summary>
    Public Function deleteallRegisterCheques() As Boolean
        Try
            Connect()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from  RegisterCheques  ", con)
            SqliteCmd.ExecuteNonQuery()
            ' Removing the table's entry from sqlite_sequence makes SQLite start AUTOINCREMENT ids
            ' again from 1. Without this step, new rows would continue from the highest id ever
            ' handed out. The two statements run one after the other on the same connection.
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from sqlite_sequence where name='RegisterCheques'", con)
            SqliteCmd.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Empties ReceivableCheques and resets its id counter the same way.
    ''' </summary>
    Public Function deleteallReceivableCheques() As Boolean
        Try
            Connect()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from  ReceivableCheques  ", con)
            SqliteCmd.ExecuteNonQuery()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from sqlite_sequence where name='ReceivableCheques'", con)
            SqliteCmd.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Empties Payees and restarts its ids from 1.
    ''' </summary>
    Public Function deleteallPayees() As Boolean
        Try

            Connect()

            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from  Payees", con)
            SqliteCmd.ExecuteNonQuery()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from sqlite_sequence where name='Payees'", con)
            SqliteCmd.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Empties CostCenter and restarts its ids from 1.
    ''' </summary>
    Public Function deleteallCostCenter() As Boolean
        Try
            Connect()

            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from  CostCenter", con)
            SqliteCmd.ExecuteNonQuery()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from sqlite_sequence where name='CostCenter'", con)
            SqliteCmd.ExecuteNonQuery()

            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function


    ''' <summary>
    ''' Empties PayableCheques and restarts its ids from 1.
    ''' </summary>
    Public Function deleteallPayableCheques() As Boolean
        Try
            Connect()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from  PayableCheques  ", con)
            SqliteCmd.ExecuteNonQuery()
            SqliteCmd = New System.Data.SQLite.SQLiteCommand("delete from sqlite_sequence where name='PayableCheques'", con)
            SqliteCmd.ExecuteNonQuery()


            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function

#End Region
    ''' <summary>
    ''' Lists the non-deleted register cheques of one notebook, newest id first. It returns only the
    ''' columns needed for a result grid.
    ''' </summary>
    Public Function GetChequesSearch(ByVal iNotebook As Integer, Optional ByVal sValue As String = "") As DataTable
        Try
            ' An empty search text skips all text matching and returns every non-deleted cheque of
            ' the notebook.
            If sValue = "" Then
                Return GetDataTable("select id,BankName,ChequeNo,BeneficiaryName,CheqDate,Amount from RegisterCheques where deleted=0 and NotebookNo=" & iNotebook & " order by id desc")
            Else
                ' Single quotes are doubled so the text stays inside the quoted LIKE patterns. The
                ' characters % and _ are not escaped and act as LIKE wildcards.
                sValue = Replace(sValue, "'", "''")
                ' The text may appear anywhere in BankName, ChequeNo, BeneficiaryName or Amount.
                ' Numbers are matched as text, so "50" finds amounts 50, 150 and 500. SQLite LIKE
                ' ignores case for ASCII letters.
                Return GetDataTable("select id,BankName,ChequeNo,BeneficiaryName,CheqDate,Amount from RegisterCheques where  deleted=0 and NotebookNo=" & iNotebook & " and ( BankName like '%" & sValue & "%' or ChequeNo like '%" & sValue & "%' or BeneficiaryName like '%" & sValue & "%' or Amount like '%" & sValue & "%' )  order by id desc")

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Receivable version of GetChequesSearch that also returns ClientName.
    ''' </summary>
    Public Function GetReceivableChequesSearch(ByVal iNotebook As Integer, Optional ByVal sValue As String = "") As DataTable
        Try
            If sValue = "" Then
                Return GetDataTable("select id,BankName,ChequeNo,BeneficiaryName,CheqDate,Amount,ClientName from ReceivableCheques where deleted=0 and NotebookNo=" & iNotebook & " order by id desc")
            Else
                sValue = Replace(sValue, "'", "''")
                ' The text is matched against ClientName, not BeneficiaryName, although both
                ' columns are returned.
                Return GetDataTable("select id,BankName,ChequeNo,BeneficiaryName,CheqDate,Amount,ClientName from ReceivableCheques where  deleted=0 and NotebookNo=" & iNotebook & " and ( BankName like '%" & sValue & "%' or ChequeNo like '%" & sValue & "%' or ClientName like '%" & sValue & "%' or Amount like '%" & sValue & "%' )  order by id desc")

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Lists payment vouchers of one notebook, newest first. There is no deleted filter, since
    ''' vouchers are removed outright by deletePaymentVouchers.
    ''' </summary>
    Public Function GetVoucherPaySearch(ByVal iNotebook As Integer, Optional ByVal sValue As String = "") As DataTable
        Try
            If sValue = "" Then
                Return GetDataTable("select id,VoucherNo,VoucherDate,PayName,Amount,Desc from PaymentVouchers where NotebookNo=" & iNotebook & " order by id desc")
            Else
                sValue = Replace(sValue, "'", "''")
                ' VoucherDate and Amount are matched as text. A partial number or date fragment
                ' finds every voucher whose stored value contains it.
                Return GetDataTable("select id,VoucherNo,VoucherDate,PayName,Amount,Desc from PaymentVouchers where NotebookNo=" & iNotebook & " and ( VoucherNo like '%" & sValue & "%' or VoucherDate like '%" & sValue & "%' or PayName like '%" & sValue & "%' or Amount like '%" & sValue & "%' or Desc like '%" & sValue & "%' )  order by id desc")


            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Receipt voucher listing and search, with the same rules as GetVoucherPaySearch. The name
    ''' column here is ReceiptName.
    ''' </summary>
    Public Function GetVoucherReceiptSearch(ByVal iNotebook As Integer, Optional ByVal sValue As String = "") As DataTable
        Try
            If sValue = "" Then
                Return GetDataTable("select id,VoucherNo,VoucherDate,ReceiptName,Amount,Desc from ReceiptVouchers where NotebookNo=" & iNotebook & " order by id desc")
            Else
                sValue = Replace(sValue, "'", "''")
                Return GetDataTable("select id,VoucherNo,VoucherDate,ReceiptName,Amount,Desc from ReceiptVouchers where NotebookNo=" & iNotebook & " and ( VoucherNo like '%" & sValue & "%' or VoucherDate like '%" & sValue & "%' or ReceiptName like '%" & sValue & "%' or Amount like '%" & sValue & "%' or Desc like '%" & sValue & "%' )  order by id desc")


            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Receivable voucher listing and search; the text matches ClientName among the other columns.
    ''' </summary>
    Public Function GetReceivableVouchersSearch(ByVal iNotebook As Integer, Optional ByVal sValue As String = "") As DataTable
        Try
            If sValue = "" Then
                Return GetDataTable("select id,VoucherNo,VoucherDate,ClientName,Amount,Desc from ReceivableVouchers where NotebookNo=" & iNotebook & " order by id desc")
            Else
                sValue = Replace(sValue, "'", "''")
                Return GetDataTable("select id,VoucherNo,VoucherDate,ClientName,Amount,Desc from ReceivableVouchers where NotebookNo=" & iNotebook & " and ( VoucherNo like '%" & sValue & "%' or VoucherDate like '%" & sValue & "%' or ClientName like '%" & sValue & "%' or Amount like '%" & sValue & "%' or Desc like '%" & sValue & "%' )  order by id desc")


            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Payable cheque listing for one notebook, newest first, with no deleted filter. Matching uses
    ''' ChqNo and ClientName.
    ''' </summary>
    Public Function GetPayableChequesSearch(ByVal iNotebook As Integer, Optional ByVal sValue As String = "") As DataTable
        Try
            If sValue = "" Then
                Return GetDataTable("select id,BankName,ChqNo,ClientName,ChqDate,Amount from PayableCheques where NotebookNo=" & iNotebook & " order by id desc")
            Else
                sValue = Replace(sValue, "'", "''")
                Return GetDataTable("select id,BankName,ChqNo,ClientName,ChqDate,Amount from PayableCheques where NotebookNo=" & iNotebook & " and ( BankName like '%" & sValue & "%' or ChqNo like '%" & sValue & "%' or ClientName like '%" & sValue & "%' or Amount like '%" & sValue & "%' )  order by id desc")


            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Lists payees across all notebooks, oldest id first, unlike the newest-first listings above.
    ''' Non-empty text matches Name or PayeeID anywhere in the value.
    ''' </summary>
    Public Function GetPayeeSearch(Optional ByVal sValue As String = "") As DataTable
        Try
            If sValue = "" Then
                Return GetDataTable("select id ,Name,PayeeID from Payees order by id asc")
            Else
                sValue = Replace(sValue, "'", "''")
                Return GetDataTable("select id ,Name,PayeeID from Payees where Name like '%" & sValue & "%' or PayeeID like '%" & sValue & "%' order by id asc")

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Class
