' Stand-in for System.Data.OleDb, which Mono does not implement. It serves only the members that the
' forms call and hands the work on to SQLite through Mono.Data.Sqlite: the connection string's
' Data Source names a SQLite database file, and the rest of it (Provider=...) is left aside.
' The project builds it in place of the real classes only where the OS is not Windows.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Friend NotInheritable Class OleDbSchemaGuid
        ''' <summary>The OLE DB Tables schema rowset, the only one served.</summary>
        Public Shared ReadOnly Tables As New Guid("c8b52229-5cf3-11ce-ade5-00aa0044773d")
    End Class

    Friend Class OleDbConnection
        Friend ReadOnly Sqlite As New SqliteConnection()

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String

        Public ReadOnly Property State As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        ''' <summary>A file that does not exist fails here instead of being created empty.</summary>
        Public Sub Open()
            Dim parts As New DbConnectionStringBuilder() With {.ConnectionString = ConnectionString}
            Sqlite.ConnectionString = New SqliteConnectionStringBuilder() With {
                .DataSource = CStr(parts("Data Source")), .FailIfMissing = True}.ToString()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        ''' <summary>
        ''' The Tables rowset: TABLE_CATALOG, TABLE_SCHEMA, TABLE_NAME and TABLE_TYPE, one row per
        ''' table or view, filtered by the fourth restriction (the table type) when it is given.
        ''' </summary>
        Public Function GetOleDbSchemaTable(ByVal schema As Guid, ByVal restrictions As Object()) As DataTable
            Dim rowset As New DataTable("Tables")
            For Each column As String In {"TABLE_CATALOG", "TABLE_SCHEMA", "TABLE_NAME", "TABLE_TYPE"}
                rowset.Columns.Add(column, GetType(String))
            Next
            Dim sql As String = "select name, case when name like 'sqlite\_%' escape '\' then 'SYSTEM TABLE' " &
                "else upper(type) end from sqlite_master where type in ('table', 'view') order by name"
            Using cmd As New SqliteCommand(sql, Sqlite), rdr As SqliteDataReader = cmd.ExecuteReader()
                While rdr.Read()
                    If restrictions(3) Is Nothing OrElse rdr.GetString(1) = CStr(restrictions(3)) Then
                        rowset.Rows.Add(Nothing, Nothing, rdr.GetString(0), rdr.GetString(1))
                    End If
                End While
            End Using
            Return rowset
        End Function
    End Class

    Friend Class OleDbCommand
        Friend ReadOnly Sqlite As SqliteCommand

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Sqlite = New SqliteCommand(sql, connection.Sqlite)
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Sqlite.ExecuteReader())
        End Function
    End Class

    Friend Class OleDbDataReader
        Private ReadOnly reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.reader = reader
        End Sub

        ''' <summary>One row per column, with ColumnName, ColumnOrdinal and DataType among its fields.</summary>
        Public Function GetSchemaTable() As DataTable
            Return reader.GetSchemaTable()
        End Function

        Public Sub Close()
            reader.Close()
        End Sub
    End Class

    Friend Class OleDbDataAdapter
        Private ReadOnly adapter As SqliteDataAdapter

        Public Sub New(ByVal command As OleDbCommand)
            adapter = New SqliteDataAdapter(command.Sqlite)
        End Sub

        Public Function Fill(ByVal table As DataTable) As Integer
            Return adapter.Fill(table)
        End Function

        Public Sub Dispose()
            adapter.Dispose()
        End Sub
    End Class

    Friend Class OleDbCommandBuilder
        Public Function QuoteIdentifier(ByVal unquotedIdentifier As String, ByVal connection As OleDbConnection) As String
            Return New SqliteCommandBuilder().QuoteIdentifier(unquotedIdentifier)
        End Function
    End Class

End Namespace
