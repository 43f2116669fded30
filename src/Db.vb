Imports System.Configuration
Imports System.IO
Imports Mono.Data.Sqlite

Namespace RPMS
    ''' <summary>
    ''' Data access: opens the SQLite database of the connection string "RPMS" (App_Data/rpms.db),
    ''' applies App_Data/schema.sql when the file does not exist yet, and runs commands whose
    ''' values are passed as parameters @p0, @p1, … in the order given.
    ''' </summary>
    Public Module Db
        ''' <summary>
        ''' Makes the existence check and the schema run one step across concurrent requests, so two
        ''' requests cannot both find the file missing and both run schema.sql.
        ''' </summary>
        Private ReadOnly CreateLock As New Object()

        Public Function Open() As SqliteConnection
            Dim dataDirectory = CStr(AppDomain.CurrentDomain.GetData("DataDirectory"))
            Dim connectionString = ConfigurationManager.ConnectionStrings("RPMS").ConnectionString
            ' Resolves the file path only for the existence check, e.g. "|DataDirectory|rpms.db"
            ' becomes the App_Data folder, a separator, and "rpms.db"; the connection itself is
            ' still opened with the unchanged string.
            Dim file = New SqliteConnectionStringBuilder(connectionString).DataSource.Replace("|DataDirectory|", dataDirectory & Path.DirectorySeparatorChar)
            Dim connection As New SqliteConnection(connectionString)
            SyncLock CreateLock
                ' Checked before Open because opening an SQLite connection creates a missing file,
                ' after which it would no longer look new.
                Dim isNew = Not IO.File.Exists(file)
                connection.Open()
                If isNew Then
                    ' The whole of schema.sql is sent as one command text, so every statement in
                    ' it runs on the new database.
                    Using command As New SqliteCommand(IO.File.ReadAllText(Path.Combine(dataDirectory, "schema.sql")), connection)
                        command.ExecuteNonQuery()
                    End Using
                End If
            End SyncLock
            ' The caller owns the open connection and must dispose it; Query, Scalar and Execute
            ' do so through Using.
            Return connection
        End Function

        Private Function NewCommand(connection As SqliteConnection, sql As String, values As Object()) As SqliteCommand
            Dim command As New SqliteCommand(sql, connection)
            For i = 0 To values.Length - 1
                ' Names follow position: values(0) is bound as @p0, values(1) as @p1, so the SQL
                ' must number its placeholders in the same order. An empty array binds nothing.
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return command
        End Function

        Public Function Query(sql As String, ParamArray values As Object()) As DataTable
            Using connection = Open(), command = NewCommand(connection, sql, values), reader = command.ExecuteReader()
                Dim table As New DataTable()
                ' The table is filled completely before the Using block disposes the reader,
                ' command and connection, so the returned DataTable stays usable after the
                ' database is closed.
                table.Load(reader)
                Return table
            End Using
        End Function

        Public Function Scalar(sql As String, ParamArray values As Object()) As Object
            Using connection = Open(), command = NewCommand(connection, sql, values)
                ' Returns the first column of the first row, e.g. the single COUNT or SUM that
                ' callers select.
                Return command.ExecuteScalar()
            End Using
        End Function

        Public Function Execute(sql As String, ParamArray values As Object()) As Integer
            Using connection = Open(), command = NewCommand(connection, sql, values)
                Return command.ExecuteNonQuery()
            End Using
        End Function
    End Module
End Namespace
