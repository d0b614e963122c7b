' Keeps the MultiDatabase registry table in TortetixMain.db, with one row per client database
' file, giving its name and description. Each public method opens a new connection through Connect
' and closes it in Finally through Disconnect. Because con and SqliteCmd are instance fields that
' each call replaces, a call nested inside another call's open connection takes over con. CheckDB
' should run before the other methods, since it creates the table and the first row if reading the
' table fails. InsertMultiDatabase also switches the active client database to the new file and
' has objMain check that file's schema.
Imports System.Data.SQLite
Public Class clsMultiDB


    ''' <summary>
    ''' Evaluated once per instance; every connection here points to the registry file
    ''' TortetixMain.db in this folder.
    ''' </summary>
    Dim strPath As String = GetDataBasePath()
    ''' <summary>
    ''' Built once when the instance is created, and reused by every later Connect.
    ''' </summary>
    Dim ConnectionString As String = "Data Source=" & strPath & "\TortetixMain.db;"
    ''' <summary>
    ''' Before any Connect this connection is closed, so an early Disconnect does nothing.
    ''' </summary>
    Dim con As New SQLiteConnection(ConnectionString)
    Dim SqliteCmd As New SQLiteCommand
    Dim dr As SQLiteDataReader

    Public Function InsertMultiDatabase(ByVal Description As String) As Boolean
        Try
            ' Taken before Connect because GetDataTable opens and closes its own connection, which
            ' would replace con. Example: a stored sequence value of 3 gives TortetixMain4.db.
            Dim strName As String = "TortetixMain" & GetMultiDatabaseNo() & ".db"
            Connect()
            SqliteCmd = New SQLiteCommand("INSERT INTO MultiDatabase (Name,Description) VALUES (@Name ,@Description)", con)
            SqliteCmd.Parameters.AddWithValue("@Name", strName)
            SqliteCmd.Parameters.AddWithValue("@Description", Description)
            SqliteCmd.ExecuteNonQuery()
            ' The registry connection is still open here, while objMain is pointed at the new file
            ' and its schema check runs against that file.
            sClientDB = strName
            objMain.ConnectionString = "Data Source=" & strPath & "\" & sClientDB & ";"
            objMain.CheckDBSchema()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Returns all columns of the rows whose Name matches exactly, or an empty table when none
    ''' match.
    ''' </summary>
    Public Function GetMultiDatabaseByname(ByVal Name As String) As DataTable
        Try
            Connect()
            SqliteCmd = New SQLiteCommand("select * from MultiDatabase where Name=@Name", con)
            SqliteCmd.CommandType = CommandType.Text
            SqliteCmd.Parameters.AddWithValue("@Name", Name)
            Dim ad As New SQLiteDataAdapter(SqliteCmd)
            Dim dt As New DataTable
            ad.Fill(dt)
            Return dt
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    Private Function GetMultiDatabaseNo() As Long
        Try
            ' With AUTOINCREMENT, SQLite stores the last issued id in sqlite_sequence. If no row
            ' exists there yet, IFNULL yields 0 + 1, so the result is 1. The sequence never goes
            ' down after a delete, so the generated name follows the next id and is not reused.
            Return CLng(GetDataTable("select IFNULL(MAX(seq), 0) + 1 from sqlite_sequence where name='MultiDatabase'").Rows(0).Item(0))
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function UpdatetMultiDatabase(ByVal Description As String, ByVal id As Integer) As Boolean
        Try
            Connect()
            ' Returns True even when no row has this id, because the affected-row count is
            ' ignored.
            SqliteCmd = New SQLiteCommand("Update MultiDatabase set Description=@Description where Id=@id", con)
            SqliteCmd.Parameters.AddWithValue("@Description", Description)
            SqliteCmd.Parameters.AddWithValue("@id", id)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    Public Function GetMultiDatabase() As DataTable
        Try
            ' Only id and Description are returned, and the Name column is left out.
            Return GetDataTable("select id,Description from MultiDatabase ")
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function GetMultiDatabase(ByVal id As Integer) As DataTable
        Try
            ' Because id is an Integer, the concatenated text can only contain digits and an
            ' optional sign.
            Return GetDataTable("select * from MultiDatabase where id=" & id)
        Catch ex As Exception
            Throw ex
        End Try
    End Function
    Public Function DelMultiDatabase(ByVal id As Integer) As Boolean

        Try
            Connect()
            ' Only the registry row is removed; this code does not touch the database file it
            ' names.
            SqliteCmd = New SQLiteCommand("delete from MultiDatabase where Id=" & id, con)
            SqliteCmd.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try

    End Function
    ''' <summary>
    ''' Any failure while creating or seeding the table is swallowed by the outer Catch, so CheckDB
    ''' never throws.
    ''' </summary>
    Public Sub CheckDB()
        Try

            Try
                ' This query only tests whether the table exists, and its result is not used; any
                ' exception here triggers the creation below.
                Dim dt As DataTable = GetDataTable("Select * from MultiDatabase")

            Catch ex As Exception

                ' AUTOINCREMENT makes SQLite keep the sqlite_sequence row that GetMultiDatabaseNo
                ' reads.
                ExecuteCommand("CREATE TABLE MultiDatabase(id INTEGER NOT NULL UNIQUE,Name TEXT NOT NULL,Description TEXT NOT NULL,	PRIMARY KEY(id AUTOINCREMENT))")
                ' The seed row names the registry file itself, so TortetixMain.db is also the
                ' first client database.
                ExecuteCommand("insert into MultiDatabase(Name,Description) values('TortetixMain.db', 'البيانات الافتراضية')")

            End Try

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs the given SQL text as-is, so callers must supply the complete statement. The connection
    ''' is closed in Finally even after a Return or an exception.
    ''' </summary>
    Public Function GetDataTable(ByVal str As String) As DataTable
        Try
            Connect()
            SqliteCmd = New SQLiteCommand(str, con)
            SqliteCmd.CommandType = CommandType.Text
            Dim ad As New SQLiteDataAdapter(SqliteCmd)
            Dim dt As New DataTable
            ad.Fill(dt)
            Return dt
        Catch ex As Exception
            Throw ex
        Finally
            Disconnect()
        End Try
    End Function
    ''' <summary>
    ''' Exceptions are rethrown, so the result is either True or an exception and never False.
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

    Public Sub Disconnect()

        Try
            ' Closing only when the connection is open makes repeated Disconnect calls do nothing.
            If con.State = ConnectionState.Open Then
                con.Close()

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Public Sub Connect()
        Try

            ' Each call makes a new connection object, so con refers only to the most recent
            ' Connect. Any connection opened earlier can no longer be reached through con.
            con = New SQLiteConnection
            con.ConnectionString = ConnectionString
            con.ParseViaFramework = True
            ' A newly created connection is always Closed, so Open runs on every call.
            If con.State = ConnectionState.Closed Then
                con.Open()

            End If
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
