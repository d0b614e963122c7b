' Keeps activation records in a table named schema inside Act.db, an SQLite file in the
' application's folder. Each data method opens its own connection through Connect, runs one
' command held in the shared SqliteCmd field, and closes the connection through Disconnect in its
' Finally block. Callers therefore never manage the connection themselves. CheckDBSchema is meant
' to run before the other methods so the table exists. Insert and update store each MAC twice: as
' given, and encrypted by EncDec.
Imports System.Data.SQLite

Public Class clsActivation
    ''' <summary>
    ''' Built once per instance from the executable's folder. If Act.db is missing there, opening
    ''' the connection creates an empty file, which CheckDBSchema then fills with the table.
    ''' </summary>
    Dim ConnectionString As String = "Data Source=" & My.Application.Info.DirectoryPath & "\Act.db;Version=3;Password=YOUR_DB_PASSWORD;"
    Dim con As New SQLiteConnection(ConnectionString)
    ''' <summary>
    ''' Every method reassigns this field before using it, so no command state carries over between
    ''' calls.
    ''' </summary>
    Dim SqliteCmd As New SQLiteCommand()
    Dim dr As SQLiteDataReader


    Public Function CheckDBSchema() As Boolean
        Try
            Try
                ' Any failure of this probe counts as a missing table. On a brand-new Act.db the
                ' select fails with no such table, and the Catch creates it.
                GetDataTable("select * from schema")
            Catch ex As Exception
                ' The vbTab characters are only whitespace in the SQL. The id column has no unique
                ' constraint, and PayStatus has integer affinity, so a string such as "1" passed
                ' by the callers is stored as 1.
                Me.ExecuteCommand("CREATE TABLE schema(" & vbTab & "id INTEGER NOT NULL," & vbTab & "MacAddress TEXT NOT NULL," & vbTab & "Address TEXT NOT NULL," & vbTab & "Key TEXT NOT NULL,   Email TEXT,   IPAddress TEXT,   PayStatus INTEGER,   StartDate INTEGER)")
            End Try

        Catch ex As Exception
            Throw ex
        End Try
    End Function
    ''' <summary>
    ''' The caller supplies id. Inserting the same id twice gives two rows, which UpdateActivation
    ''' and DeleteActivation then both affect.
    ''' </summary>
    Public Function InsertActivation(ByVal mac As String, ByVal key As String, ByVal id As Integer, ByVal Email As String, ByVal IPAddress As String, ByVal PayStatus As String, ByVal StartDate As Integer) As Boolean
        Try
            Me.Connect()
            Dim enc As New EncDec
            SqliteCmd = New SQLiteCommand("INSERT INTO [schema] (MacAddress,Address,Key,id,Email,IPAddress,PayStatus,StartDate) VALUES (@MacAddress ,@Address,@Key,@id,@Email,@IPAddress,@PayStatus,@StartDate)", con)
            SqliteCmd.Parameters.AddWithValue("@MacAddress", mac)
            ' The plain and encrypted forms come from the same input, which keeps the two columns
            ' consistent.
            SqliteCmd.Parameters.AddWithValue("@Address", enc.EncryptString(mac))
            SqliteCmd.Parameters.AddWithValue("@Key", key)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.Parameters.AddWithValue("@Email", Email)
            SqliteCmd.Parameters.AddWithValue("@IPAddress", IPAddress)
            SqliteCmd.Parameters.AddWithValue("@PayStatus", PayStatus)
            SqliteCmd.Parameters.AddWithValue("@StartDate", StartDate)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Me.Disconnect()
        End Try
    End Function
    Public Function UpdateActivation(ByVal mac As String, ByVal key As String, ByVal id As Integer, ByVal Email As String, ByVal IPAddress As String, ByVal PayStatus As String, ByVal StartDate As Integer) As Boolean
        Try
            Me.Connect()
            Dim enc As New EncDec
            ' If no row has this id, zero rows change and the method still returns True.
            SqliteCmd = New SQLiteCommand("update [schema] set MacAddress=@MacAddress,Address=@Address,Key=@Key,Email=@Email,IPAddress=@IPAddress,PayStatus=@PayStatus,StartDate=@StartDate where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@MacAddress", mac)
            SqliteCmd.Parameters.AddWithValue("@Address", enc.EncryptString(mac))
            SqliteCmd.Parameters.AddWithValue("@Key", key)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.Parameters.AddWithValue("@Email", Email)
            SqliteCmd.Parameters.AddWithValue("@IPAddress", IPAddress)
            SqliteCmd.Parameters.AddWithValue("@PayStatus", PayStatus)
            SqliteCmd.Parameters.AddWithValue("@StartDate", StartDate)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Me.Disconnect()
        End Try
    End Function
    Public Function DeleteActivation(ByVal id As Integer) As Boolean
        Try
            Me.Connect()
            SqliteCmd = New SQLiteCommand("delete from  schema  where id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Me.Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' The adapter copies the rows into a disconnected DataTable, so the result stays usable after
    ''' Disconnect closes the connection.
    ''' </summary>
    Public Function GetDataTable(ByVal str As String) As DataTable
        Try
            Me.Connect()
            SqliteCmd = New SQLiteCommand(str, con)
            SqliteCmd.CommandType = CommandType.Text
            Dim da As New SQLiteDataAdapter(SqliteCmd)
            Dim t As New DataTable()
            da.Fill(t)
            Return t
        Catch ex As Exception
            Throw ex
        Finally
            Me.Disconnect()
        End Try
    End Function
    Public Sub Disconnect()
        Try
            ' The state check makes repeated calls harmless.
            If con.State = ConnectionState.Open Then con.Close()
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Function ExecuteCommand(ByVal command As String) As Boolean
        Try
            Me.Connect()
            SqliteCmd = New SQLiteCommand()
            SqliteCmd.Connection = con
            SqliteCmd.CommandType = CommandType.Text
            SqliteCmd.CommandText = command
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Me.Disconnect()
        End Try
    End Function

    Public Sub Connect()
        Try
            ' A new connection object replaces the previous one on every call without closing it,
            ' so each Connect must be paired with a Disconnect, as every Finally here does.
            con = New SQLiteConnection()
            con.ConnectionString = ConnectionString
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
