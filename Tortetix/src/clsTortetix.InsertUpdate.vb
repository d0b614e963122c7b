' Writes cheque, voucher and lookup-list rows to the SQLite database, and reads the highest id in
' the two cheque-register tables. Each write method runs the same steps: Connect, then a
' parameterised SQLiteCommand is built on con and stored in the shared SqliteCmd field, then
' ExecuteNonQuery runs it, and Disconnect runs in Finally whether the statement succeeded or
' threw. The insert methods that return an id by reference then find the new row through
' GetDataTable, matching the idno and NotebookNo pair they just wrote, so that pair should be
' unique within each table. Every method either returns True or passes its exception to the
' caller, so none of them returns False. The command and connection live in class fields shared by
' all these methods rather than in locals.
Imports System.Data.SQLite
Imports System.Windows.Forms
Imports System.Management
Imports System.Security.Cryptography
Imports GemBox.Spreadsheet
Imports Ionic.Zip
Imports Newtonsoft

Partial Public Class clsTortetix

    ''' <summary>
    ''' Returns the highest id in RegisterCheques, or 0 when the table has no rows. Unlike the write
    ''' methods below, it does not call Connect or Disconnect itself and relies on GetDataTable for
    ''' database access.
    ''' </summary>
    Public Function getMaxCheuqeForDemoVersion() As Integer
        Try

            ' An aggregate query always yields exactly one row, so Rows(0) exists even on an empty
            ' table; IFNULL turns max's NULL into 0 there. For example, ids 1, 2 and 9 give 9. The
            ' value is converted to Integer on return.
            Return GetDataTable("select IFNULL(max(id), 0) id from RegisterCheques").Rows(0)("id")
        Catch ex As Exception
            ' The caller receives the exception; the method has no fallback value.
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' Same as the method above, but reads the ReceivableCheques table, so it gives 0 for an empty
    ''' table and the largest id otherwise.
    ''' </summary>
    Public Function getMaxReceivableCheuqeForDemoVersion() As Integer
        Try

            Return GetDataTable("select IFNULL(max(id), 0) id from ReceivableCheques").Rows(0)("id")
        Catch ex As Exception
            Throw ex
        End Try
    End Function


    ''' <summary>
    ''' Rewrites every column of one PayableCheques row, found by id. VoucherID is accepted, but
    ''' this statement does not write it, so the row keeps its stored VoucherID. If no row has that
    ''' id, zero rows change, no error is raised, and the method still returns True.
    ''' </summary>
    Public Function updatePayableCheque(ByVal idno As Integer, ByVal bankid As String, ByVal BankName As String, ByVal ChqNo As String, ByVal ChqStatus As String, ByVal Notes As String, ByVal ChqDate As Integer, ByVal ClientName As String, ByVal Amount As String, ByVal currencyid As String, ByVal ChqDesc As String, ByVal DateIssued As Integer, ByVal ChqCrossing As Boolean, ByVal ChqCrossingDesc As String, ByVal ChqKeeping As Integer, ByVal ChqKeepingDesc As String, ByVal NotebookNo As Integer, ByVal id As Integer, Optional ByVal VoucherID As Integer = 0) As Boolean
        Try
            Connect()

            ' Parameters are bound by name, not by position, so the order of the AddWithValue
            ' calls below does not have to match the column order in the SQL text.
            SqliteCmd = New SQLiteCommand("update PayableCheques set idno=@idno,bankid=@bankid,BankName=@BankName,ChqNo=@ChqNo,ChqStatus=@ChqStatus,Notes=@Notes,ChqDate=@ChqDate,ClientName=@ClientName,Amount=@Amount,currencyid=@currencyid,ChqDesc=@ChqDesc,DateIssued=@DateIssued,ChqCrossing=@ChqCrossing,ChqCrossingDesc=@ChqCrossingDesc,ChqKeeping=@ChqKeeping,ChqKeepingDesc=@ChqKeepingDesc,NotebookNo=@NotebookNo where id=@id ", con)
            SqliteCmd.Parameters.AddWithValue("@idno", idno)
            SqliteCmd.Parameters.AddWithValue("@bankid", bankid)
            SqliteCmd.Parameters.AddWithValue("@BankName", BankName)
            SqliteCmd.Parameters.AddWithValue("@ChqNo", ChqNo)
            SqliteCmd.Parameters.AddWithValue("@ChqStatus", ChqStatus)
            SqliteCmd.Parameters.AddWithValue("@Notes", Notes)
            SqliteCmd.Parameters.AddWithValue("@ChqDate", ChqDate)
            SqliteCmd.Parameters.AddWithValue("@ClientName", ClientName)
            ' Amount arrives as a String and is bound as text; how SQLite stores it depends on the
            ' declared affinity of the Amount column.
            SqliteCmd.Parameters.AddWithValue("@Amount", Amount)
            SqliteCmd.Parameters.AddWithValue("@currencyid", currencyid)
            SqliteCmd.Parameters.AddWithValue("@ChqDesc", ChqDesc)
            SqliteCmd.Parameters.AddWithValue("@DateIssued", DateIssued)
            ' The Boolean is stored as the integer 1 or 0, so queries elsewhere that filter on
            ' ChqCrossing compare against those two numbers.
            If ChqCrossing Then
                SqliteCmd.Parameters.AddWithValue("@ChqCrossing", 1)
            Else
                SqliteCmd.Parameters.AddWithValue("@ChqCrossing", 0)
            End If
            SqliteCmd.Parameters.AddWithValue("@ChqCrossingDesc", ChqCrossingDesc)
            SqliteCmd.Parameters.AddWithValue("@ChqKeeping", ChqKeeping)
            SqliteCmd.Parameters.AddWithValue("@ChqKeepingDesc", ChqKeepingDesc)
            SqliteCmd.Parameters.AddWithValue("@NotebookNo", NotebookNo)
            ' id only selects the row in the WHERE clause. idno and NotebookNo are columns that
            ' can change here, which affects later lookups that match on that pair.
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            ' Reached only when ExecuteNonQuery did not throw. Any failure goes to the caller
            ' through the rethrow, after Disconnect has run in Finally.
            updatePayableCheque = True
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on both the success path and the exception path, so each call releases the
            ' connection it opened in Connect.
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Inserts one ReceivableVouchers row and hands its generated id back through the ByRef id
    ''' argument. Unlike payment vouchers, this table also stores ClientName and ChqKeeping, but it
    ''' has no LegalInfo column.
    ''' </summary>
    Public Function insertReceivableVouchers(ByVal VoucherNo As Integer, ByVal VoucherDate As Integer, ByVal PayTo As Integer, ByVal PayName As String, ByVal PayDesc As Integer, ByVal Amount As Double, ByVal currencyid As String, ByVal Payby As Integer, ByVal Desc As String, ByVal NotebookNo As Integer, ByVal idno As Integer, ByRef id As Integer, ByVal transferno As String, ByVal bankid As String, ByVal bankname As String, ByVal ClientName As String, ByVal ChqKeeping As Integer) As Boolean
        Try
            Connect()

            ' The insert has no id column, so the id comes from the database and has to be read
            ' back afterwards.
            SqliteCmd = New SQLiteCommand("INSERT INTO ReceivableVouchers (VoucherNo,VoucherDate,ClientName,PayTo,PayName,PayDesc,Amount,currencyid,Payby,Desc,NotebookNo,idno,transferno,bankid,bankname,ChqKeeping)  VALUES (@VoucherNo,@VoucherDate,@ClientName,@PayTo,@PayName,@PayDesc,@Amount,@currencyid,@Payby,@Desc,@NotebookNo,@idno,@transferno,@bankid,@bankname,@ChqKeeping)", con)
            SqliteCmd.Parameters.AddWithValue("@VoucherNo", VoucherNo)
            SqliteCmd.Parameters.AddWithValue("@VoucherDate", VoucherDate)
            SqliteCmd.Parameters.AddWithValue("@PayTo", PayTo)
            SqliteCmd.Parameters.AddWithValue("@PayName", PayName)
            SqliteCmd.Parameters.AddWithValue("@PayDesc", PayDesc)
            SqliteCmd.Parameters.AddWithValue("@Amount", Amount)
            ' ClientName is added out of step with its position in the column list; binding by
            ' name still puts it in the right place.
            SqliteCmd.Parameters.AddWithValue("@ClientName", ClientName)
            SqliteCmd.Parameters.AddWithValue("@currencyid", currencyid)
            SqliteCmd.Parameters.AddWithValue("@Payby", Payby)
            SqliteCmd.Parameters.AddWithValue("@Desc", Desc)
            SqliteCmd.Parameters.AddWithValue("@NotebookNo", NotebookNo)
            SqliteCmd.Parameters.AddWithValue("@transferno", transferno)
            SqliteCmd.Parameters.AddWithValue("@bankid", bankid)
            SqliteCmd.Parameters.AddWithValue("@bankname", bankname)
            SqliteCmd.Parameters.AddWithValue("@idno", idno)
            SqliteCmd.Parameters.AddWithValue("@ChqKeeping", ChqKeeping)
            SqliteCmd.ExecuteNonQuery()
            ' Reads back the new id by matching idno and NotebookNo. Both are Integers
            ' concatenated as their decimal text, so idno 15 and NotebookNo 3 produce "where
            ' idno=15 and NotebookNo=3". If no row matches, Rows(0) throws and the caller gets
            ' that exception. If several rows share the pair, the first row returned is used.
            id = GetDataTable("select id from ReceivableVouchers where idno=" & idno & " and NotebookNo=" & NotebookNo).Rows(0)("id")

            insertReceivableVouchers = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Inserts one PaymentVouchers row, including LegalInfo, and returns its generated id through
    ''' the ByRef id argument. It looks the id up the same way as the receivable version.
    ''' </summary>
    Public Function insertPaymentVouchers(ByVal VoucherNo As Integer, ByVal VoucherDate As Integer, ByVal PayTo As Integer, ByVal PayName As String, ByVal PayDesc As Integer, ByVal Amount As Double, ByVal currencyid As String, ByVal Payby As Integer, ByVal Desc As String, ByVal NotebookNo As Integer, ByVal idno As Integer, ByRef id As Integer, ByVal LegalInfo As String, ByVal transferno As String, ByVal bankid As String, ByVal bankname As String) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("INSERT INTO PaymentVouchers (VoucherNo,VoucherDate,PayTo,PayName,PayDesc,Amount,currencyid,Payby,Desc,NotebookNo,idno,LegalInfo,transferno,bankid,bankname)  VALUES (@VoucherNo,@VoucherDate,@PayTo,@PayName,@PayDesc,@Amount,@currencyid,@Payby,@Desc,@NotebookNo,@idno,@LegalInfo,@transferno,@bankid,@bankname)", con)
            SqliteCmd.Parameters.AddWithValue("@VoucherNo", VoucherNo)
            SqliteCmd.Parameters.AddWithValue("@VoucherDate", VoucherDate)
            SqliteCmd.Parameters.AddWithValue("@PayTo", PayTo)
            SqliteCmd.Parameters.AddWithValue("@PayName", PayName)
            SqliteCmd.Parameters.AddWithValue("@PayDesc", PayDesc)
            ' Amount is a Double here and is bound as a floating-point value, whereas receipt
            ' vouchers and cheques pass Amount as a String.
            SqliteCmd.Parameters.AddWithValue("@Amount", Amount)
            SqliteCmd.Parameters.AddWithValue("@Payby", Payby)
            SqliteCmd.Parameters.AddWithValue("@currencyid", currencyid)
            SqliteCmd.Parameters.AddWithValue("@Desc", Desc)
            SqliteCmd.Parameters.AddWithValue("@NotebookNo", NotebookNo)
            SqliteCmd.Parameters.AddWithValue("@LegalInfo", LegalInfo)
            SqliteCmd.Parameters.AddWithValue("@transferno", transferno)
            SqliteCmd.Parameters.AddWithValue("@bankid", bankid)
            SqliteCmd.Parameters.AddWithValue("@bankname", bankname)
            SqliteCmd.Parameters.AddWithValue("@idno", idno)
            SqliteCmd.ExecuteNonQuery()
            ' Lookup by the idno and NotebookNo pair, as in insertReceivableVouchers. An empty
            ' result throws at Rows(0); when several rows share the pair, the first one returned
            ' is used.
            id = GetDataTable("select id from PaymentVouchers where idno=" & idno & " and NotebookNo=" & NotebookNo).Rows(0)("id")

            insertPaymentVouchers = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Inserts one ReceiptVouchers row. Its Receipt* columns play the role that the Pay* columns
    ''' play in payment vouchers, and the new id comes back through the ByRef id argument.
    ''' </summary>
    Public Function insertReceiptVouchers(ByVal VoucherNo As Integer, ByVal VoucherDate As Integer, ByVal ReceiptFrom As Integer, ByVal ReceiptName As String, ByVal ReceiptDesc As Integer, ByVal Amount As String, ByVal currencyid As String, ByVal Receiptby As Integer, ByVal Desc As String, ByVal NotebookNo As Integer, ByVal idno As Integer, ByRef id As Integer, ByVal transferno As String, ByVal bankid As String, ByVal bankname As String) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("INSERT INTO ReceiptVouchers (VoucherNo,VoucherDate,ReceiptFrom,ReceiptName,ReceiptDesc,Amount,currencyid,Receiptby,Desc,NotebookNo,idno,transferno,bankid,bankname)  VALUES (@VoucherNo,@VoucherDate,@ReceiptFrom,@ReceiptName,@ReceiptDesc,@Amount,@currencyid,@Receiptby,@Desc,@NotebookNo,@idno,@transferno,@bankid,@bankname)", con)
            SqliteCmd.Parameters.AddWithValue("@VoucherNo", VoucherNo)
            SqliteCmd.Parameters.AddWithValue("@VoucherDate", VoucherDate)
            SqliteCmd.Parameters.AddWithValue("@ReceiptFrom", ReceiptFrom)
            SqliteCmd.Parameters.AddWithValue("@ReceiptName", ReceiptName)
            SqliteCmd.Parameters.AddWithValue("@ReceiptDesc", ReceiptDesc)
            ' Amount is passed as a String, so it is bound as text, unlike the Double used by the
            ' payment and receivable voucher methods.
            SqliteCmd.Parameters.AddWithValue("@Amount", Amount)
            SqliteCmd.Parameters.AddWithValue("@Receiptby", Receiptby)
            SqliteCmd.Parameters.AddWithValue("@currencyid", currencyid)
            SqliteCmd.Parameters.AddWithValue("@Desc", Desc)
            SqliteCmd.Parameters.AddWithValue("@NotebookNo", NotebookNo)
            SqliteCmd.Parameters.AddWithValue("@transferno", transferno)
            SqliteCmd.Parameters.AddWithValue("@bankid", bankid)
            SqliteCmd.Parameters.AddWithValue("@bankname", bankname)
            SqliteCmd.Parameters.AddWithValue("@idno", idno)
            SqliteCmd.ExecuteNonQuery()
            ' Finds the new row's id from the idno and NotebookNo just inserted. This step works
            ' only while that pair is distinct within ReceiptVouchers.
            id = GetDataTable("select id from ReceiptVouchers where idno=" & idno & " and NotebookNo=" & NotebookNo).Rows(0)("id")

            insertReceiptVouchers = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function


    ''' <summary>
    ''' Overwrites every column of the ReceiptVouchers row with the given id, including idno and
    ''' NotebookNo. Here id is passed by value and used only in the WHERE clause. An id with no
    ''' matching row changes nothing and still returns True.
    ''' </summary>
    Public Function updateReceiptVouchers(ByVal VoucherNo As Integer, ByVal VoucherDate As Integer, ByVal ReceiptFrom As Integer, ByVal ReceiptName As String, ByVal ReceiptDesc As Integer, ByVal Amount As String, ByVal currencyid As String, ByVal Receiptby As Integer, ByVal Desc As String, ByVal NotebookNo As Integer, ByVal idno As Integer, ByVal id As Integer, ByVal transferno As String, ByVal bankid As String, ByVal bankname As String) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("update ReceiptVouchers set VoucherNo=@VoucherNo,VoucherDate=@VoucherDate,ReceiptFrom=@ReceiptFrom,ReceiptName=@ReceiptName,ReceiptDesc=@ReceiptDesc,Amount=@Amount,currencyid=@currencyid,Receiptby=@Receiptby,Desc=@Desc,NotebookNo=@NotebookNo,idno=@idno,transferno=@transferno,bankid=@bankid,bankname=@bankname where id=@id ", con)
            SqliteCmd.Parameters.AddWithValue("@VoucherNo", VoucherNo)
            SqliteCmd.Parameters.AddWithValue("@VoucherDate", VoucherDate)
            SqliteCmd.Parameters.AddWithValue("@ReceiptFrom", ReceiptFrom)
            SqliteCmd.Parameters.AddWithValue("@ReceiptName", ReceiptName)
            SqliteCmd.Parameters.AddWithValue("@ReceiptDesc", ReceiptDesc)
            SqliteCmd.Parameters.AddWithValue("@Amount", Amount)
            SqliteCmd.Parameters.AddWithValue("@Receiptby", Receiptby)
            SqliteCmd.Parameters.AddWithValue("@currencyid", currencyid)
            SqliteCmd.Parameters.AddWithValue("@Desc", Desc)
            SqliteCmd.Parameters.AddWithValue("@NotebookNo", NotebookNo)
            SqliteCmd.Parameters.AddWithValue("@idno", idno)
            SqliteCmd.Parameters.AddWithValue("@transferno", transferno)
            SqliteCmd.Parameters.AddWithValue("@bankid", bankid)
            SqliteCmd.Parameters.AddWithValue("@bankname", bankname)
            ' id is added last, but the named @id placeholder in the WHERE clause is what links it
            ' to the statement.
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            updateReceiptVouchers = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Overwrites one PaymentVouchers row, found by id, with the full set of values including
    ''' LegalInfo. It mirrors insertPaymentVouchers, except that it needs no id read-back because
    ''' the caller already supplies the id.
    ''' </summary>
    Public Function updatePaymentVouchers(ByVal VoucherNo As Integer, ByVal VoucherDate As Integer, ByVal PayTo As Integer, ByVal PayName As String, ByVal PayDesc As Integer, ByVal Amount As Double, ByVal currencyid As String, ByVal Payby As Integer, ByVal Desc As String, ByVal NotebookNo As Integer, ByVal idno As Integer, ByVal id As Integer, ByVal LegalInfo As String, ByVal transferno As String, ByVal bankid As String, ByVal bankname As String) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("update PaymentVouchers set VoucherNo=@VoucherNo,VoucherDate=@VoucherDate,PayTo=@PayTo,PayName=@PayName,PayDesc=@PayDesc,Amount=@Amount,currencyid=@currencyid,Payby=@Payby,Desc=@Desc,NotebookNo=@NotebookNo,idno=@idno,LegalInfo=@LegalInfo,transferno=@transferno,bankid=@bankid,bankname=@bankname where id=@id ", con)
            SqliteCmd.Parameters.AddWithValue("@VoucherNo", VoucherNo)
            SqliteCmd.Parameters.AddWithValue("@VoucherDate", VoucherDate)
            SqliteCmd.Parameters.AddWithValue("@PayTo", PayTo)
            SqliteCmd.Parameters.AddWithValue("@PayName", PayName)
            SqliteCmd.Parameters.AddWithValue("@PayDesc", PayDesc)
            ' Amount is a Double, matching the type used by insertPaymentVouchers for the same
            ' column.
            SqliteCmd.Parameters.AddWithValue("@Amount", Amount)
            SqliteCmd.Parameters.AddWithValue("@Payby", Payby)
            SqliteCmd.Parameters.AddWithValue("@currencyid", currencyid)
            SqliteCmd.Parameters.AddWithValue("@Desc", Desc)
            SqliteCmd.Parameters.AddWithValue("@NotebookNo", NotebookNo)
            SqliteCmd.Parameters.AddWithValue("@idno", idno)
            SqliteCmd.Parameters.AddWithValue("@LegalInfo", LegalInfo)
            SqliteCmd.Parameters.AddWithValue("@transferno", transferno)
            SqliteCmd.Parameters.AddWithValue("@bankid", bankid)
            SqliteCmd.Parameters.AddWithValue("@bankname", bankname)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            updatePaymentVouchers = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Overwrites one ReceivableVouchers row, found by id, including ClientName and ChqKeeping, so
    ''' callers must pass the current values of any fields they do not mean to change.
    ''' </summary>
    Public Function updateReceivableVouchers(ByVal VoucherNo As Integer, ByVal VoucherDate As Integer, ByVal PayTo As Integer, ByVal PayName As String, ByVal PayDesc As Integer, ByVal Amount As Double, ByVal currencyid As String, ByVal Payby As Integer, ByVal Desc As String, ByVal NotebookNo As Integer, ByVal idno As Integer, ByVal id As Integer, ByVal transferno As String, ByVal bankid As String, ByVal bankname As String, ByVal ClientName As String, ByVal ChqKeeping As Integer) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("update ReceivableVouchers set VoucherNo=@VoucherNo,VoucherDate=@VoucherDate,PayTo=@PayTo,PayName=@PayName,PayDesc=@PayDesc,Amount=@Amount,currencyid=@currencyid,Payby=@Payby,Desc=@Desc,NotebookNo=@NotebookNo,idno=@idno,transferno=@transferno,bankid=@bankid,bankname=@bankname,ClientName=@ClientName,ChqKeeping=@ChqKeeping where id=@id ", con)
            SqliteCmd.Parameters.AddWithValue("@VoucherNo", VoucherNo)
            SqliteCmd.Parameters.AddWithValue("@VoucherDate", VoucherDate)
            SqliteCmd.Parameters.AddWithValue("@PayTo", PayTo)
            SqliteCmd.Parameters.AddWithValue("@PayName", PayName)
            SqliteCmd.Parameters.AddWithValue("@PayDesc", PayDesc)
            ' ClientName and ChqKeeping are bound out of their SQL order; binding by name makes
            ' the order of these calls irrelevant.
            SqliteCmd.Parameters.AddWithValue("@ClientName", ClientName)
            SqliteCmd.Parameters.AddWithValue("@Amount", Amount)
            SqliteCmd.Parameters.AddWithValue("@Payby", Payby)
            SqliteCmd.Parameters.AddWithValue("@currencyid", currencyid)
            SqliteCmd.Parameters.AddWithValue("@Desc", Desc)
            SqliteCmd.Parameters.AddWithValue("@NotebookNo", NotebookNo)
            SqliteCmd.Parameters.AddWithValue("@idno", idno)
            SqliteCmd.Parameters.AddWithValue("@ChqKeeping", ChqKeeping)
            SqliteCmd.Parameters.AddWithValue("@transferno", transferno)
            SqliteCmd.Parameters.AddWithValue("@bankid", bankid)
            SqliteCmd.Parameters.AddWithValue("@bankname", bankname)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            updateReceivableVouchers = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Inserts one PayableCheques row together with its VoucherID and returns the generated id by
    ''' reference. VoucherID defaults to 0 when the caller omits it. idno is a Long here, whereas
    ''' updatePayableCheque takes an Integer.
    ''' </summary>
    Public Function insertPayableCheque(ByVal idno As Long, ByVal bankid As String, ByVal BankName As String, ByVal ChqNo As String, ByVal ChqStatus As String, ByVal Notes As String, ByVal ChqDate As Integer, ByVal ClientName As String, ByVal Amount As String, ByVal currencyid As String, ByVal ChqDesc As String, ByVal DateIssued As Integer, ByVal ChqCrossing As Boolean, ByVal ChqCrossingDesc As String, ByVal ChqKeeping As Integer, ByVal ChqKeepingDesc As String, ByVal NotebookNo As Integer, ByRef id As Integer, Optional ByVal VoucherID As Integer = 0) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("INSERT INTO PayableCheques (idno,bankid,BankName,ChqNo,ChqStatus,Notes,ChqDate,ClientName,Amount,currencyid,ChqDesc,DateIssued,ChqCrossing,ChqCrossingDesc,ChqKeeping,ChqKeepingDesc,NotebookNo,VoucherID)  VALUES (@idno,@bankid,@BankName,@ChqNo,@ChqStatus,@Notes,@ChqDate,@ClientName,@Amount,@currencyid,@ChqDesc,@DateIssued,@ChqCrossing,@ChqCrossingDesc,@ChqKeeping,@ChqKeepingDesc,@NotebookNo,@VoucherID)", con)
            SqliteCmd.Parameters.AddWithValue("@idno", idno)
            SqliteCmd.Parameters.AddWithValue("@bankid", bankid)
            SqliteCmd.Parameters.AddWithValue("@BankName", BankName)
            SqliteCmd.Parameters.AddWithValue("@ChqNo", ChqNo)
            SqliteCmd.Parameters.AddWithValue("@ChqStatus", ChqStatus)
            SqliteCmd.Parameters.AddWithValue("@Notes", Notes)
            SqliteCmd.Parameters.AddWithValue("@ChqDate", ChqDate)
            SqliteCmd.Parameters.AddWithValue("@ClientName", ClientName)
            SqliteCmd.Parameters.AddWithValue("@Amount", Amount)
            SqliteCmd.Parameters.AddWithValue("@currencyid", currencyid)
            SqliteCmd.Parameters.AddWithValue("@ChqDesc", ChqDesc)
            SqliteCmd.Parameters.AddWithValue("@DateIssued", DateIssued)
            ' Stores crossing as 1 or 0, the same encoding updatePayableCheque writes, so inserted
            ' and updated rows match.
            If ChqCrossing Then
                SqliteCmd.Parameters.AddWithValue("@ChqCrossing", 1)
            Else
                SqliteCmd.Parameters.AddWithValue("@ChqCrossing", 0)
            End If
            SqliteCmd.Parameters.AddWithValue("@ChqCrossingDesc", ChqCrossingDesc)
            SqliteCmd.Parameters.AddWithValue("@ChqKeeping", ChqKeeping)
            SqliteCmd.Parameters.AddWithValue("@ChqKeepingDesc", ChqKeepingDesc)
            SqliteCmd.Parameters.AddWithValue("@NotebookNo", NotebookNo)
            ' Unlike updatePayableCheque, this statement does write VoucherID, so a row's
            ' VoucherID is set only when it is inserted.
            SqliteCmd.Parameters.AddWithValue("@VoucherID", VoucherID)
            SqliteCmd.ExecuteNonQuery()

            ' idno is a Long and NotebookNo an Integer, and both become digits in the query text;
            ' idno 1001 and NotebookNo 2 give "where idno=1001 And NotebookNo=2". A missing row
            ' throws at Rows(0), and duplicate pairs yield whichever row comes first.
            id = GetDataTable("select id from PayableCheques where idno=" & idno & " And NotebookNo=" & NotebookNo).Rows(0)("id")

            insertPayableCheque = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Adds one Payees row with a display name and a PayeeID string. Nothing here checks for an
    ''' existing payee, so any duplicate check comes from the table's own constraints, which
    ''' ExecuteNonQuery would raise as an exception.
    ''' </summary>
    Public Function insertPayee(ByVal Name As String, ByVal PayeeID As String) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("INSERT INTO Payees (Name,PayeeID)  VALUES (@Name,@PayeeID)", con)
            SqliteCmd.Parameters.AddWithValue("@Name", Name)
            SqliteCmd.Parameters.AddWithValue("@PayeeID", PayeeID)
            SqliteCmd.ExecuteNonQuery()
            insertPayee = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Adds one CostCenter row from a name and a CostCenterID string. This method neither checks
    ''' for duplicates nor returns the new id.
    ''' </summary>
    Public Function insertCostCenter(ByVal Name As String, ByVal CostCenterID As String) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("INSERT INTO CostCenter (Name,CostCenterID)  VALUES (@Name,@CostCenterID)", con)
            SqliteCmd.Parameters.AddWithValue("@Name", Name)
            SqliteCmd.Parameters.AddWithValue("@CostCenterID", CostCenterID)
            SqliteCmd.ExecuteNonQuery()
            insertCostCenter = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Adds one Clients row that holds only a name; the table supplies any other column values
    ''' itself.
    ''' </summary>
    Public Function insertClient(ByVal Name As String) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("INSERT INTO Clients (Name)  VALUES (@Name)", con)
            SqliteCmd.Parameters.AddWithValue("@Name", Name)
            SqliteCmd.ExecuteNonQuery()
            insertClient = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Renames a payee and changes its PayeeID, selecting the row by id. id is a String, so it is
    ''' bound as text.
    ''' </summary>
    Public Function updatePayee(ByVal Name As String, ByVal PayeeID As String, ByVal id As String) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("update Payees set Name=@Name,PayeeID=@PayeeID where id=@id ", con)
            SqliteCmd.Parameters.AddWithValue("@Name", Name)
            SqliteCmd.Parameters.AddWithValue("@PayeeID", PayeeID)
            ' When the id column has integer affinity, SQLite converts the bound text before
            ' comparing, so "12" matches row 12. A value that matches no row updates nothing and
            ' still returns True.
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            updatePayee = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Changes the name and CostCenterID of the CostCenter row with the given id, which is passed
    ''' as text, as in updatePayee.
    ''' </summary>
    Public Function updateCostCenter(ByVal Name As String, ByVal CostCenterID As String, ByVal id As String) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("update CostCenter set Name=@Name,CostCenterID=@CostCenterID where id=@id ", con)
            SqliteCmd.Parameters.AddWithValue("@Name", Name)
            SqliteCmd.Parameters.AddWithValue("@CostCenterID", CostCenterID)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            updateCostCenter = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Changes only the name of the Clients row with the given id. Any other columns in that row
    ''' keep their values.
    ''' </summary>
    Public Function updateClient(ByVal Name As String, ByVal id As String) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("update Clients set Name=@Name where id=@id ", con)
            SqliteCmd.Parameters.AddWithValue("@Name", Name)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            updateClient = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Marks one RegisterCheques row as printed by setting Printed to 1. Running it again leaves
    ''' the same result, and nothing here ever resets the flag to 0.
    ''' </summary>
    Public Function updateChequePrintedStatus(ByVal id As String) As Boolean
        Try
            Connect()

            ' Writes to RegisterCheques, the table that getMaxCheuqeForDemoVersion reads, not to
            ' PayableCheques, which the insert and update methods above write.
            SqliteCmd = New SQLiteCommand("update RegisterCheques set Printed=1 where id=@id ", con)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            updateChequePrintedStatus = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Sets Printed to 1 on one ReceivableCheques row; it is the receivable-side counterpart of
    ''' updateChequePrintedStatus.
    ''' </summary>
    Public Function updateReceivableChequePrintedStatus(ByVal id As String) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("update ReceivableCheques set Printed=1 where id=@id ", con)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            updateReceivableChequePrintedStatus = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Sets CheqDate on one RegisterCheques row to the local date at the moment of the call; the
    ''' time of day is dropped.
    ''' </summary>
    Public Function updateChequeDate(ByVal id As String) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("update RegisterCheques set CheqDate=@CheqDate where id=@id ", con)
            ' The date is formatted as eight characters: a four-digit year, then a two-digit
            ' month, then a two-digit day. It is bound as a String, so the stored value sorts in
            ' date order as text, but whether it is stored as text or as a number depends on the
            ' column's affinity.
            SqliteCmd.Parameters.AddWithValue("@CheqDate", Now.Date.ToString("yyyyMMdd"))
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            updateChequeDate = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Same as updateChequeDate, but for a ReceivableCheques row: it writes today's local date,
    ''' formatted as yyyyMMdd, into CheqDate.
    ''' </summary>
    Public Function updateReceivableChequeDate(ByVal id As String) As Boolean
        Try
            Connect()

            SqliteCmd = New SQLiteCommand("update ReceivableCheques set CheqDate=@CheqDate where id=@id ", con)
            ' Uses the same yyyyMMdd string format as updateChequeDate, so the two cheque tables
            ' store dates in the same form.
            SqliteCmd.Parameters.AddWithValue("@CheqDate", Now.Date.ToString("yyyyMMdd"))
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            updateReceivableChequeDate = True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
End Class
