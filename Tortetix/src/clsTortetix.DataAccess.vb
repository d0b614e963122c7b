' Reads and writes the program's settings, users, schema and logo tables in a SQLite database
' through two shared helpers, GetDataTable for queries and ExecuteCommand for statements. Every
' call runs Connect, then builds its command on the shared con and SqliteCmd fields, then runs
' Disconnect in a Finally block, so no connection stays open between calls. Because each Connect
' replaces con, a call started while another is still running would take over the connection the
' first is using. Text values are put into the SQL through SqlText, and numbers are joined in as
' they are.
Imports System.Data.SQLite
Imports System.Windows.Forms
Partial Public Class clsTortetix
    Public Function UpdatePaymentSettings(ByVal AutoComp As Integer, ByVal AlignDate As Integer, ByVal DescPrint As Integer, ByVal ThousandComma As Integer, ByVal PrintRight As Integer, ByVal HideCurrency As Integer, ByVal sSymbol As String, ByVal sSign As String, ByVal sPlace As String, ByVal HindiNumber As Integer, ByVal UpdateDateP As Integer, ByVal ShowDateIntermittently As Integer, ByVal MaaaTafqeet As Integer, ByVal sSymboltafqeet As String, ByVal FontName As String, ByVal FullCurrencyName As Integer, ByVal ifieldmandatory As Integer, ByVal iCurrencyParts As Integer, ByVal FontColorName As String, ByVal iPrintSpecial As Integer, ByVal DateSeparator As String, ByVal sMaxNodigits As String, ByVal iDontEmptyChqCross As Integer, ByVal iReverseBeginPrint As Integer, ByVal sSign2 As String, ByVal HideCountry As Integer, ByVal iHide_letter_s As Integer) As Boolean
        Try
            ' Has no WHERE clause, so every row of PaymentSettings gets these values. Integer
            ' flags go in as bare numbers; text goes in quoted through SqlText, MaxNodigits as a
            ' parameter.
            Connect()
            SqliteCmd = New SQLiteCommand("update PaymentSettings set AutoComp=" & AutoComp & ",AlignDate=" & AlignDate & ",DescPrint=" & DescPrint & ",ThousandComma=" & ThousandComma & ",PrintRight=" & PrintRight & ",HideCurrency=" & HideCurrency & ",Symbol='" & SqlText(sSymbol) & "',Sign='" & SqlText(sSign) & "',Place='" & SqlText(sPlace) & "',HindiNumber=" & HindiNumber & ",UpdateDateP=" & UpdateDateP & ",ShowDateIntermittently=" & ShowDateIntermittently & ",MaaaTafqeet=" & MaaaTafqeet & ",Symboltafqeet='" & SqlText(sSymboltafqeet) & "',FontName='" & SqlText(FontName) & "',FullCurrencyName=" & FullCurrencyName & ",fieldmandatory=" & ifieldmandatory & ",CurrencyParts=" & iCurrencyParts & ",FontColorName='" & SqlText(FontColorName) & "',PrintSpecial=" & iPrintSpecial & ",DateSeparator='" & SqlText(DateSeparator) & "',DontEmptyChqCross=" & iDontEmptyChqCross & ",ReverseBeginPrint=" & iReverseBeginPrint & ",Sign2='" & SqlText(sSign2) & "',HideCountry=" & HideCountry & ",Hide_letter_s=" & iHide_letter_s & ",MaxNodigits=@MaxNodigits", con)
            ' AddWithValue binds the string as it is, so this value needs no quote doubling and is
            ' stored as text.
            SqliteCmd.Parameters.AddWithValue("@MaxNodigits", sMaxNodigits)
            SqliteCmd.ExecuteNonQuery()
            ' True is the only value this method returns; any failure is rethrown to the caller
            ' instead of returning False.
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    Public Function UpdateReceivableSettings(ByVal AutoComp As Integer, ByVal AlignDate As Integer, ByVal DescPrint As Integer, ByVal ThousandComma As Integer, ByVal PrintRight As Integer, ByVal HideCurrency As Integer, ByVal sSymbol As String, ByVal sSign As String, ByVal sPlace As String, ByVal HindiNumber As Integer, ByVal UpdateDateP As Integer, ByVal ShowDateIntermittently As Integer, ByVal MaaaTafqeet As Integer, ByVal sSymboltafqeet As String, ByVal FontName As String, ByVal FullCurrencyName As Integer, ByVal ifieldmandatory As Integer, ByVal iCurrencyParts As Integer, ByVal FontColorName As String, ByVal iPrintSpecial As Integer, ByVal DateSeparator As String, ByVal sMaxNodigits As String, ByVal iDontEmptyChqCross As Integer, ByVal iReverseBeginPrint As Integer, ByVal sSign2 As String, ByVal HideCountry As Integer, ByVal iOldFormReceipt As Integer) As Boolean
        Try
            ' Same column list as UpdatePaymentSettings, except OldFormReceipt instead of
            ' Hide_letter_s.
            Connect()
            SqliteCmd = New SQLiteCommand("update ReceivableSettings set AutoComp=" & AutoComp & ",AlignDate=" & AlignDate & ",DescPrint=" & DescPrint & ",ThousandComma=" & ThousandComma & ",PrintRight=" & PrintRight & ",HideCurrency=" & HideCurrency & ",Symbol='" & SqlText(sSymbol) & "',Sign='" & SqlText(sSign) & "',Place='" & SqlText(sPlace) & "',HindiNumber=" & HindiNumber & ",UpdateDateP=" & UpdateDateP & ",ShowDateIntermittently=" & ShowDateIntermittently & ",MaaaTafqeet=" & MaaaTafqeet & ",Symboltafqeet='" & SqlText(sSymboltafqeet) & "',FontName='" & SqlText(FontName) & "',FullCurrencyName=" & FullCurrencyName & ",fieldmandatory=" & ifieldmandatory & ",CurrencyParts=" & iCurrencyParts & ",FontColorName='" & SqlText(FontColorName) & "',PrintSpecial=" & iPrintSpecial & ",DateSeparator='" & SqlText(DateSeparator) & "',DontEmptyChqCross=" & iDontEmptyChqCross & ",ReverseBeginPrint=" & iReverseBeginPrint & ",Sign2='" & SqlText(sSign2) & "',HideCountry=" & HideCountry & ",OldFormReceipt=" & iOldFormReceipt & ",MaxNodigits=@MaxNodigits", con)
            SqliteCmd.Parameters.AddWithValue("@MaxNodigits", sMaxNodigits)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Has no WHERE clause, so every PaymentSettings row gets these margins, paper size and
    ''' orientation. Each call opens and closes its own connection through ExecuteCommand.
    ''' </summary>
    Public Function UpdatePaymentSettingsMargin(ByVal Left As Integer, ByVal Top As Integer, ByVal Bottom As Integer, ByVal Right As Integer, ByVal PaperSize As String, ByVal Landscape As Integer) As Boolean
        Try
            Return ExecuteCommand("update PaymentSettings set Left=" & Left & ",Top=" & Top & ",Bottom=" & Bottom & ",Right=" & Right & ",PaperSize='" & SqlText(PaperSize) & "',Landscape=" & Landscape)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function AddUpdPrintSpecialPaperSettings(ByVal bankId As Integer, ByVal Left As Integer, ByVal Top As Integer, ByVal Bottom As Integer, ByVal Right As Integer, ByVal PaperSize As String, ByVal Landscape As Integer) As Boolean
        Try
            ' Works as an upsert keyed on BankID. A read on its own connection decides between
            ' update and insert, so the first save for a bank inserts a row and later saves
            ' overwrite it. If several rows already share the BankID, the update changes all of
            ' them.
            If GetPrintSpecialPaperSettings(bankId).Rows.Count > 0 Then
                Return ExecuteCommand("update PrintSpecialPaper set Left=" & Left & ",Top=" & Top & ",Bottom=" & Bottom & ",Right=" & Right & ",PaperSize='" & SqlText(PaperSize) & "',Landscape=" & Landscape & " where BankID=" & bankId)
            Else
                Return ExecuteCommand("insert into PrintSpecialPaper (Left,Top,Bottom,Right,PaperSize,Landscape,BankID)values(" & Left & "," & Top & "," & Bottom & "," & Right & ",'" & SqlText(PaperSize) & "'," & Landscape & "," & bankId & ")")
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function GetPrintSpecialPaperSettings(ByVal bankId As Integer) As DataTable
        Try
            ' Returns an empty table, not Nothing, when the bank has no row, and that empty table
            ' is what sends AddUpdPrintSpecialPaperSettings to the insert branch.
            Return GetDataTable("select * from PrintSpecialPaper where BankID=" & bankId)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function UpdatePaymentSettingsPrinter(ByVal PrinterName As String) As Boolean
        Try
            ' Sets the printer on every PaymentSettings row, like the other PaymentSettings
            ' updates.
            Return ExecuteCommand("update PaymentSettings set PrinterName='" & SqlText(PrinterName) & "'")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Doubles each single quote so that text can sit inside a quoted SQL literal without ending
    ''' it. For example, it's becomes it''s, which SQLite reads back as it's.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
    ''' <summary>
    ''' Runs any SQL text and copies the result set into a new DataTable. The table holds its own
    ''' copy of the rows, so it stays usable after Disconnect closes the connection in Finally.
    ''' </summary>
    Public Function GetDataTable(ByVal str As String) As DataTable
        Try
            Connect()
            SqliteCmd = New SQLiteCommand(str, con)
            SqliteCmd.CommandType = CommandType.Text
            Dim SQliteDA As New SQLiteDataAdapter(SqliteCmd)
            Dim dt As New DataTable
            ' Fill runs the query on the already-open connection and loads every returned row
            ' before the connection is closed.
            SQliteDA.Fill(dt)
            Return dt
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Executes a statement that returns no rows, on a fresh connection that is closed again in
    ''' Finally. Callers get True on success, and a failed statement reaches them as an exception.
    ''' </summary>
    Public Function ExecuteCommand(ByVal command As String) As Boolean
        Try
            Connect()
            SqliteCmd = New SQLiteCommand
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
    ''' <summary>
    ''' Answers whether the users table has no rows by loading the whole table and counting it. Zero
    ''' rows gives True and one or more gives False.
    ''' </summary>
    Public Function CheckUsersEmpty() As Boolean
        Try
            Dim dt As New DataTable
            ' The DataTable created just above is discarded, and this result replaces it.
            dt = GetDataTable("select * from users")
            If dt.Rows.Count > 0 Then Return False
            Return True
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function getSchema() As DataTable
        Try
            Return GetDataTable("select * from schema")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function GetCompanyLogo() As DataTable
        Try
            Return GetDataTable("select * from CompanyLogo")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' Closes con only when it is open, so a call after a failed open, or a second call, does
    ''' nothing. The check reads con, so Connect must have run at least once before this is called.
    ''' </summary>
    Public Sub Disconnect()
        Try
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub Connect()
        Try
            ' Each call builds a new connection from ConnectionString. Any connection that con
            ' held before is dropped without being closed here, so callers pair every Connect with
            ' a Disconnect.
            con = New SQLiteConnection
            con.ConnectionString = ConnectionString
            ' Has the System.Data.SQLite provider parse the connection string with the .NET
            ' framework's connection string rules instead of its own parser.
            con.ParseViaFramework = True
            ' The connection was just created, so it is always Closed at this point, and Open runs
            ' on every call.
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
End Class
