' Reads and writes lookup, voucher-book and settings tables in a SQLite database as part of
' clsTortetix: CostCenter, Clients, Payees, ChqKeeping, PayableChqStatus, the book and voucher
' book tables, bankrecfield layout rows and the two voucher settings tables. Reads pass a SQL
' string to the class's GetDataTable helper and return its DataTable. Writes build a parameterized
' SQLiteCommand on the shared con connection, with Connect called before it and Disconnect called
' in a Finally block. Each write method returns True when the command runs and rethrows any
' exception, so it never returns False and callers must catch exceptions to detect failure. Many
' readers call Disconnect in Finally without calling Connect themselves, so they rely on
' Disconnect tolerating a connection this method did not open.
Imports Microsoft.Office.Interop
Imports System.Data.SqlClient
Imports System.Data.SQLite
Partial Public Class clsTortetix
    ''' <summary>
    ''' Returns id, Name and CostCenterID, ordered by id, either for all cost centers or for those
    ''' whose Name or CostCenterID contains sValue as a substring.
    ''' </summary>
    Function GetCostCenterSearch(Optional ByVal sValue As String = "") As DataTable
        Try
          
            ' An empty or default argument skips filtering and returns every cost center.
            If sValue = "" Then


                Return GetDataTable("select id,Name,CostCenterID from CostCenter order by id asc")
            Else
                ' Each single quote is doubled before the value is placed inside the LIKE literal,
                ' so "O'Neil" becomes "O''Neil" and the string literal stays closed. The same
                ' value is matched against both columns with an OR.
                Return GetDataTable("select id,Name,CostCenterID from CostCenter where Name like '%" & Replace(sValue, "'", "''") & "%' or CostCenterID like '%" & Replace(sValue, "'", "''") & "%' order by id asc")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns all columns for payees whose PayeeID is not the empty string.
    ''' </summary>
    Function GetPayeeID() As DataTable
        Try

            Return GetDataTable("select * from Payees where  PayeeID <>''")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns all columns for cost centers whose CostCenterID is not the empty string.
    ''' </summary>
    Function GetCostCenterID() As DataTable
        Try

            Return GetDataTable("select * from CostCenter where  CostCenterID <>''")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Looks up one cost center's name by numeric ID and returns "" when no row matches.
    ''' </summary>
    Function GetCostCenterNameByID(ByVal id As Integer) As String
        Try
            Dim dt As New DataTable
            ' The integer is concatenated straight into the SQL text, so id 7 gives "where ID=7".
            dt = GetDataTable("select name from CostCenter where ID=" & id)
            ' This first query serves only to test for an empty result, which returns "" instead
            ' of indexing a missing row.
            If dt.Rows.Count = 0 Then Return ""
            ' Runs the same query a second time and converts the first column of its first row to
            ' a String.
            Return CStr(GetDataTable("select name from CostCenter where ID=" & id).Rows(0)(0))

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns id and Name for clients, ordered by id, either for all clients or for those whose
    ''' Name contains sValue.
    ''' </summary>
    Function GetClientSearch(Optional ByVal sValue As String = "") As DataTable
        Try
            If sValue = "" Then

                Return GetDataTable("select id,Name from Clients order by id asc")
            Else


                ' Single quotes in sValue are doubled so the value stays inside the LIKE string
                ' literal.
                Return GetDataTable("select id,Name from Clients where Name like '%" & Replace(sValue, "'", "''") & "%' order by id asc")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Returns the bankrecfield rows that match both the given bankrecid and the field name.
    ''' </summary>
    Function Getbankrecfield(ByVal sFieldName As String, ByVal bankrecid As Integer) As DataTable
        Try
            ' bankrecid is concatenated as a number and sFieldName as a quoted literal with its
            ' quotes doubled, so bankrecid 4 and "Date" give "bankrecid=4 and Fieldname='Date'".
            Return GetDataTable("select * from bankrecfield where bankrecid=" & bankrecid & " and Fieldname='" & Replace(sFieldName, "'", "''") & "'")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Stores one field's layout values from a clsFields object as a bankrecfield row tied to
    ''' bankrecid.
    ''' </summary>
    Function Addbankrecfield(ByVal bFiels As clsFields, ByVal bankrecid As Integer) As Boolean
        Try
            ' deletebankrecfield is called with the same bankrecid and field name before the
            ' insert. It runs before Connect, so it completes before this method opens its own
            ' connection.
            deletebankrecfield(bankrecid, bFiels.Fieldname)
            Connect()
            ' Twelve named parameters map one-to-one onto the twelve listed columns. A new column
            ' needs an entry in the column list, the VALUES list and a matching AddWithValue call.
            SqliteCmd = New SQLiteCommand("INSERT INTO bankrecfield (bankrecid,Fieldname,fontsize,Lineweight,horizontaldimension,Verticaldimension,width,Linespacing,Alignment,DateSeparated,DisplacementV,DisplacementH) VALUES (@bankrecid,@Fieldname,@fontsize,@Lineweight,@horizontaldimension,@Verticaldimension,@width,@Linespacing,@Alignment,@DateSeparated,@DisplacementV,@DisplacementH)", con)
            SqliteCmd.Parameters.AddWithValue("@bankrecid", bankrecid)
            SqliteCmd.Parameters.AddWithValue("@Fieldname", bFiels.Fieldname)
            SqliteCmd.Parameters.AddWithValue("@fontsize", bFiels.fontsize)
            SqliteCmd.Parameters.AddWithValue("@Lineweight", bFiels.Lineweight)
            SqliteCmd.Parameters.AddWithValue("@horizontaldimension", bFiels.horizontaldimension)
            SqliteCmd.Parameters.AddWithValue("@Verticaldimension", bFiels.Verticaldimension)
            SqliteCmd.Parameters.AddWithValue("@width", bFiels.width)
            SqliteCmd.Parameters.AddWithValue("@Linespacing", bFiels.Linespacing)
            SqliteCmd.Parameters.AddWithValue("@Alignment", bFiels.Alignment)
            SqliteCmd.Parameters.AddWithValue("@DateSeparated", bFiels.DateSeparated)
            SqliteCmd.Parameters.AddWithValue("@DisplacementV", bFiels.DisplacementV)
            SqliteCmd.Parameters.AddWithValue("@DisplacementH", bFiels.DisplacementH)
            SqliteCmd.ExecuteNonQuery()
            ' True is returned only after ExecuteNonQuery completes. Any failure leaves through
            ' the Catch as a rethrown exception.
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            ' Runs on both the success and the exception path, so Disconnect follows every Connect
            ' made in this method.
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Inserts a book row holding only a name. The name is sent as a parameter, so it needs no
    ''' quote escaping.
    ''' </summary>
    Function AddBook(ByVal sName As String) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO book (name) VALUES (@name)", con)
            SqliteCmd.Parameters.AddWithValue("@name", sName)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Inserts a VoucherReceivableBook row holding only a name.
    ''' </summary>
    Function AddBookVoucherReceivableBook(ByVal sName As String) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO VoucherReceivableBook (name) VALUES (@name)", con)
            SqliteCmd.Parameters.AddWithValue("@name", sName)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Inserts a ChqKeeping row with its three name columns, ar_name, en_name and fr_name, which
    ''' GetPayableChqStatusList-style readers pick between by language.
    ''' </summary>
    Function AddChqKeeping(ByVal ar_name As String, ByVal en_name As String, ByVal fr_name As String) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO ChqKeeping (ar_name,en_name,fr_name) VALUES (@ar_name,@en_name,@fr_name)", con)
            SqliteCmd.Parameters.AddWithValue("@ar_name", ar_name)
            SqliteCmd.Parameters.AddWithValue("@en_name", en_name)
            SqliteCmd.Parameters.AddWithValue("@fr_name", fr_name)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Overwrites all three name columns of the ChqKeeping row whose id matches. An id that matches
    ''' nothing changes no row and still returns True.
    ''' </summary>
    Function UpdChqKeeping(ByVal ar_name As String, ByVal en_name As String, ByVal fr_name As String, ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("update ChqKeeping set ar_name=@ar_name,en_name=@en_name,fr_name=@fr_name where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@ar_name", ar_name)
            SqliteCmd.Parameters.AddWithValue("@en_name", en_name)
            SqliteCmd.Parameters.AddWithValue("@fr_name", fr_name)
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
    ''' Returns every ChqKeeping row and column. Disconnect runs in Finally although this method
    ''' does not call Connect.
    ''' </summary>
    Function GetChqKeeping() As DataTable
        Try
            Return GetDataTable("select * from  ChqKeeping ")
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Returns the ChqKeeping row for one id, with the integer concatenated into the WHERE clause.
    ''' </summary>
    Function GetChqKeepingbyid(ByVal id As Integer) As DataTable
        Try
            Return GetDataTable("select * from  ChqKeeping where id=" & id)
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function

    ''' <summary>
    ''' Renames the book row with the given id. A missing id updates nothing and still returns True.
    ''' </summary>
    Function UpdateBook(ByVal sName As String, ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("update book set name=@name where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@name", sName)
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
    ''' Renames the VoucherReceivableBook row with the given id.
    ''' </summary>
    Function UpdateVoucherReceivableBookBook(ByVal sName As String, ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("update VoucherReceivableBook set name=@name where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@name", sName)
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
    ''' Deletes the book row with the given id. The id is an Integer, so concatenating it can only
    ''' add digits and a possible minus sign to the SQL.
    ''' </summary>
    Function DelBook(ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("delete from book where id=" & id, con)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Deletes the VoucherReceivableBook row with the given id.
    ''' </summary>
    Function DelBookReceivableVouchers(ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("delete from VoucherReceivableBook where id=" & id, con)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Returns one book row when id is positive and every book row when id is 0, the default, or
    ''' negative.
    ''' </summary>
    Function GetBook(Optional ByVal id As Integer = 0) As DataTable
        Try
            Dim where As String = ""
            ' With id 3 the SQL becomes "select * from  book  where id=3". With id 0 or below,
            ' where stays "" and no filter is added.
            If id > 0 Then where = " where id=" & id
            Return GetDataTable("select * from  book " & where)
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Same positive-id-or-all pattern as GetBook, applied to VoucherReceivableBook.
    ''' </summary>
    Function GetVoucherReceivableBook(Optional ByVal id As Integer = 0) As DataTable
        Try
            Dim where As String = ""
            If id > 0 Then where = " where id=" & id
            Return GetDataTable("select * from  VoucherReceivableBook " & where)
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Same positive-id-or-all pattern, applied to VoucherPaymentBook.
    ''' </summary>
    Function GetVoucherPaymentBook(Optional ByVal id As Integer = 0) As DataTable
        Try
            Dim where As String = ""
            If id > 0 Then where = " where id=" & id
            Return GetDataTable("select * from  VoucherPaymentBook " & where)
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Deletes the VoucherPaymentBook row with the given id.
    ''' </summary>
    Function DelVoucherPaymentBook(ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("delete from VoucherPaymentBook where id=" & id, con)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Inserts a VoucherPaymentBook row holding only a name.
    ''' </summary>
    Function AddVoucherPaymentBook(ByVal sName As String) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO VoucherPaymentBook (name) VALUES (@name)", con)
            SqliteCmd.Parameters.AddWithValue("@name", sName)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Renames the VoucherPaymentBook row with the given id.
    ''' </summary>
    Function UpdateVoucherPaymentBook(ByVal sName As String, ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("update VoucherPaymentBook set name=@name where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@name", sName)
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
    ''' Inserts a VoucherReceiptBook row holding only a name.
    ''' </summary>
    Function AddVoucherReceiptBook(ByVal sName As String) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO VoucherReceiptBook (name) VALUES (@name)", con)
            SqliteCmd.Parameters.AddWithValue("@name", sName)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Renames the VoucherReceiptBook row with the given id.
    ''' </summary>
    Function UpdateVoucherReceiptBook(ByVal sName As String, ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("update VoucherReceiptBook set name=@name where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@name", sName)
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
    ''' Same positive-id-or-all pattern, applied to VoucherReceiptBook.
    ''' </summary>
    Function GetVoucherReceiptBook(Optional ByVal id As Integer = 0) As DataTable
        Try
            Dim where As String = ""
            If id > 0 Then where = " where id=" & id
            Return GetDataTable("select * from  VoucherReceiptBook " & where)
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Deletes the VoucherReceiptBook row with the given id.
    ''' </summary>
    Function DelVoucherReceiptBook(ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("delete from VoucherReceiptBook where id=" & id, con)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Inserts a Payablebook row holding only a name.
    ''' </summary>
    Function AddPayableBook(ByVal sName As String) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO Payablebook (name) VALUES (@name)", con)
            SqliteCmd.Parameters.AddWithValue("@name", sName)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Inserts a Receivablebook row holding only a name.
    ''' </summary>
    Function AddReceivableBook(ByVal sName As String) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO Receivablebook (name) VALUES (@name)", con)
            SqliteCmd.Parameters.AddWithValue("@name", sName)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Inserts a PayableChqStatus row with one name per language column.
    ''' </summary>
    Function AddPayableChqStatus(ByVal ar_name As String, ByVal en_name As String, ByVal fr_name As String) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO PayableChqStatus (ar_name,en_name,fr_name) VALUES (@ar_name,@en_name,@fr_name)", con)
            SqliteCmd.Parameters.AddWithValue("@ar_name", ar_name)
            SqliteCmd.Parameters.AddWithValue("@en_name", en_name)
            SqliteCmd.Parameters.AddWithValue("@fr_name", fr_name)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Overwrites all three name columns of the PayableChqStatus row whose id matches.
    ''' </summary>
    Function UpdPayableChqStatus(ByVal ar_name As String, ByVal en_name As String, ByVal fr_name As String, ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("update PayableChqStatus set ar_name=@ar_name,en_name=@en_name,fr_name=@fr_name where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@ar_name", ar_name)
            SqliteCmd.Parameters.AddWithValue("@en_name", en_name)
            SqliteCmd.Parameters.AddWithValue("@fr_name", fr_name)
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
    ''' Returns every PayableChqStatus row and column, without ordering.
    ''' </summary>
    Function GetPayableChqStatus() As DataTable
        Try
            Return GetDataTable("select * from  PayableChqStatus ")
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Returns a single-column table of status names in the current language, ordered by id so the
    ''' rows keep a stable order.
    ''' </summary>
    Function GetPayableChqStatusList() As DataTable
        Try
            Dim name As String

            ' language is a class member read here. "ar-JO" selects ar_name and "en-GB" selects
            ' en_name.
            If language = "ar-JO" Then
                name = "ar_name"
            ElseIf language = "en-GB" Then
                name = "en_name"


            Else
                ' Any other value, including "en-US" or an empty string, falls through to fr_name.
                name = "fr_name"
            End If

            ' The column name comes only from the three fixed literals above, never from outside
            ' input.
            Return GetDataTable("select " & name & " from  PayableChqStatus order by id")
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Returns the PayableChqStatus row for one id.
    ''' </summary>
    Function GetPayableChqStatusbyid(ByVal id As Integer) As DataTable
        Try
            Return GetDataTable("select * from  PayableChqStatus where id=" & id)
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Renames the Payablebook row with the given id.
    ''' </summary>
    Function UpdatePayableBook(ByVal sName As String, ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("update Payablebook set name=@name where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@name", sName)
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
    ''' Renames the Receivablebook row with the given id.
    ''' </summary>
    Function UpdateReceivableBook(ByVal sName As String, ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("update Receivablebook set name=@name where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@name", sName)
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
    ''' Same positive-id-or-all pattern, applied to Payablebook.
    ''' </summary>
    Function GetPayableBook(Optional ByVal id As Integer = 0) As DataTable
        Try
            Dim where As String = ""
            If id > 0 Then where = " where id=" & id
            Return GetDataTable("select * from  Payablebook " & where)
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Same positive-id-or-all pattern, applied to Receivablebook.
    ''' </summary>
    Function GetReceivableBook(Optional ByVal id As Integer = 0) As DataTable
        Try
            Dim where As String = ""
            If id > 0 Then where = " where id=" & id
            Return GetDataTable("select * from  Receivablebook " & where)
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Deletes the Payablebook row with the given id.
    ''' </summary>
    Function DelPayableBook(ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("delete from Payablebook where id=" & id, con)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Deletes the Receivablebook row with the given id.
    ''' </summary>
    Function DelReceivableBook(ByVal id As Integer) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("delete from Receivablebook where id=" & id, con)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Inserts one ReceiptVoucherSettings row. The margins and font are stored as strings, and
    ''' CkBLine is stored as an integer.
    ''' </summary>
    Function AddReceiptVoucherSettings(ByVal VocherName As String, ByVal CkBLine As Integer, ByVal CompanyInfo As String, ByVal CompanyInfoFont As String, ByVal HeaderMargin As String, ByVal FooterMargin As String) As Boolean
        Try
            Connect()
            ' The column and parameter names keep the spelling VocherName, which has to match the
            ' table's column name as written.
            SqliteCmd = New SQLiteCommand("INSERT INTO ReceiptVoucherSettings (VocherName,CkBLine,CompanyInfo,CompanyInfoFont,HeaderMargin,FooterMargin) VALUES (@VocherName,@CkBLine,@CompanyInfo,@CompanyInfoFont,@HeaderMargin,@FooterMargin)", con)
            SqliteCmd.Parameters.AddWithValue("@VocherName", VocherName)
            SqliteCmd.Parameters.AddWithValue("@CkBLine", CkBLine)
            SqliteCmd.Parameters.AddWithValue("@CompanyInfo", CompanyInfo)
            SqliteCmd.Parameters.AddWithValue("@CompanyInfoFont", CompanyInfoFont)
            SqliteCmd.Parameters.AddWithValue("@HeaderMargin", HeaderMargin)
            SqliteCmd.Parameters.AddWithValue("@FooterMargin", FooterMargin)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Inserts one PaymentVoucherSettings row with the same six columns as the receipt version.
    ''' AddMr and phrase are not set here, so they are written only by UpdatePaymentVoucherSettings.
    ''' </summary>
    Function AddPaymentVoucherSettings(ByVal VocherName As String, ByVal CkBLine As Integer, ByVal CompanyInfo As String, ByVal CompanyInfoFont As String, ByVal HeaderMargin As String, ByVal FooterMargin As String) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO PaymentVoucherSettings (VocherName,CkBLine,CompanyInfo,CompanyInfoFont,HeaderMargin,FooterMargin) VALUES (@VocherName,@CkBLine,@CompanyInfo,@CompanyInfoFont,@HeaderMargin,@FooterMargin)", con)
            SqliteCmd.Parameters.AddWithValue("@VocherName", VocherName)
            SqliteCmd.Parameters.AddWithValue("@CkBLine", CkBLine)
            SqliteCmd.Parameters.AddWithValue("@CompanyInfo", CompanyInfo)
            SqliteCmd.Parameters.AddWithValue("@CompanyInfoFont", CompanyInfoFont)
            SqliteCmd.Parameters.AddWithValue("@HeaderMargin", HeaderMargin)
            SqliteCmd.Parameters.AddWithValue("@FooterMargin", FooterMargin)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Returns every PaymentVoucherSettings row.
    ''' </summary>
    Function GetPaymentVoucherSettings() As DataTable
        Try
            Return GetDataTable("select * from  PaymentVoucherSettings")
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Returns every ReceiptVoucherSettings row.
    ''' </summary>
    Function GetReceiptVoucherSettings() As DataTable
        Try
            Return GetDataTable("select * from  ReceiptVoucherSettings")
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Writes the six receipt settings values. It takes no id, so no row is singled out.
    ''' </summary>
    Function UpdateReceiptVoucherSettings(ByVal VocherName As String, ByVal CkBLine As Integer, ByVal CompanyInfo As String, ByVal CompanyInfoFont As String, ByVal HeaderMargin As String, ByVal FooterMargin As String) As Boolean
        Try
            Connect()
            ' The statement has no WHERE clause, so it sets these values on every row in
            ' ReceiptVoucherSettings. With an empty table it changes nothing and still returns
            ' True.
            SqliteCmd = New SQLiteCommand("update ReceiptVoucherSettings  set VocherName=@VocherName,CkBLine=@CkBLine, CompanyInfo=@CompanyInfo,CompanyInfoFont=@CompanyInfoFont,HeaderMargin=@HeaderMargin,FooterMargin=@FooterMargin ", con)
            SqliteCmd.Parameters.AddWithValue("@VocherName", VocherName)
            SqliteCmd.Parameters.AddWithValue("@CkBLine", CkBLine)
            SqliteCmd.Parameters.AddWithValue("@CompanyInfo", CompanyInfo)
            SqliteCmd.Parameters.AddWithValue("@CompanyInfoFont", CompanyInfoFont)
            SqliteCmd.Parameters.AddWithValue("@HeaderMargin", HeaderMargin)
            SqliteCmd.Parameters.AddWithValue("@FooterMargin", FooterMargin)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Writes the payment settings, including the AddMr integer and phrase text that the insert
    ''' method does not set.
    ''' </summary>
    Function UpdatePaymentVoucherSettings(ByVal VocherName As String, ByVal CkBLine As Integer, ByVal CompanyInfo As String, ByVal CompanyInfoFont As String, ByVal HeaderMargin As String, ByVal FooterMargin As String, ByVal iAddMr As Integer, ByVal phrase As String) As Boolean
        Try
            Connect()
            ' This statement also has no WHERE clause, so every row in PaymentVoucherSettings
            ' receives the same eight values.
            SqliteCmd = New SQLiteCommand("update PaymentVoucherSettings  set VocherName=@VocherName,CkBLine=@CkBLine, CompanyInfo=@CompanyInfo,CompanyInfoFont=@CompanyInfoFont,HeaderMargin=@HeaderMargin,FooterMargin=@FooterMargin,AddMr=@AddMr,phrase=@phrase ", con)
            SqliteCmd.Parameters.AddWithValue("@VocherName", VocherName)
            SqliteCmd.Parameters.AddWithValue("@CkBLine", CkBLine)
            SqliteCmd.Parameters.AddWithValue("@CompanyInfo", CompanyInfo)
            SqliteCmd.Parameters.AddWithValue("@CompanyInfoFont", CompanyInfoFont)
            SqliteCmd.Parameters.AddWithValue("@HeaderMargin", HeaderMargin)
            SqliteCmd.Parameters.AddWithValue("@FooterMargin", FooterMargin)

            ' iAddMr is passed as an Integer and stored in the AddMr column. phrase is stored as
            ' given.
            SqliteCmd.Parameters.AddWithValue("@AddMr", iAddMr)
            SqliteCmd.Parameters.AddWithValue("@phrase", phrase)

            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function

End Class
