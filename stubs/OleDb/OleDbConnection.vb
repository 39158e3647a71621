' Stand-in for the OLE DB provider (System.Data.OleDb): this library hands the work to Npgsql on PostgreSQL.
' OleDbConnection takes the program's OLE DB connection string (Provider=…;Data Source=host[,port];
' Initial Catalog=db;User ID=…;Password=…) and opens an Npgsql connection to that server and database.
Imports Npgsql

Namespace OleDb
    Public NotInheritable Class OleDbConnection
        Inherits DbConnection

        Private _connStr As String = ""
        Friend Inner As NpgsqlConnection
        ' SQLOLEDB runs a second command on a hidden extra connection while a reader is open; so do we.
        Friend ActiveReader As OleDbDataReader
        Friend Host As String = "127.0.0.1", Port As Integer = 5432, DbName As String = "", User As String = "", Password As String = ""

        Shared Sub New()
            ' SQL Server datetime values carry no time zone; keep Npgsql's old DateTime handling.
            AppContext.SetSwitch("Npgsql.EnableLegacyTimestampBehavior", True)
        End Sub

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return _connStr
            End Get
            Set(value As String)
                If Inner IsNot Nothing Then Throw New InvalidOperationException("The connection is open.")
                _connStr = If(value, "")
                Dim b As New DbConnectionStringBuilder() With {.ConnectionString = _connStr}
                Dim g = Function(keys As String) As String
                            For Each k In keys.Split("|"c)
                                If b.ContainsKey(k) Then Return CStr(b(k)).Trim()
                            Next
                            Return ""
                        End Function
                ' The Provider keyword is never read here, so a string without one is taken as
                ' well, whereas the real OleDbConnection rejects a connection string that names no
                ' provider.
                Dim ds = g("Data Source|Server|Host").Split(","c)
                Host = If(ds(0) = "" OrElse ds(0) = "." OrElse ds(0).ToLower() = "(local)", "127.0.0.1", ds(0))
                Port = If(ds.Length > 1, CInt(ds(1)), 5432)
                DbName = g("Initial Catalog|Database")
                User = g("User ID|UID|User")
                Password = g("Password|PWD")
            End Set
        End Property

        Friend ReadOnly Property NpgsqlConnectionString As String
            Get
                Dim b As New NpgsqlConnectionStringBuilder With {.Host = Host, .Port = Port, .Database = DbName,
                    .Username = User, .Password = Password, .Enlist = False, .IncludeErrorDetail = True}
                Return b.ConnectionString
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return DbName
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Host
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' Gives Nothing while the connection is closed; the real ServerVersion throws
                ' InvalidOperationException then.
                Return Inner?.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(Inner Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Public Overrides Sub Open()
            If Inner IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            Dim c As New NpgsqlConnection(NpgsqlConnectionString)
            c.Open()
            Inner = c
            OnStateChange(New StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open))
        End Sub

        Public Overrides Sub Close()
            If Inner Is Nothing Then Return
            ActiveReader = Nothing
            Inner.Close()
            Inner = Nothing
            OnStateChange(New StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed))
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(databaseName As String)
            ' Any call throws here, where the real OleDbConnection switches the open connection to
            ' the named database.
            Throw New NotSupportedException()
        End Sub

        Protected Overrides Function BeginDbTransaction(isolationLevel As IsolationLevel) As DbTransaction
            ' BeginTransaction always throws here, while the real connection starts a transaction
            ' on the provider.
            Throw New NotSupportedException()
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return New OleDbCommand("", Me)
        End Function

        ' The Npgsql connection a command runs on: the main one, or a fresh pooled one while a reader is open.
        Friend Function Target(ByRef isSide As Boolean) As NpgsqlConnection
            If Inner Is Nothing Then Throw New InvalidOperationException("The connection is not open.")
            isSide = ActiveReader IsNot Nothing AndAlso Not ActiveReader.IsClosed
            If Not isSide Then Return Inner
            Dim c As New NpgsqlConnection(NpgsqlConnectionString)
            c.Open()
            Return c
        End Function
    End Class
End Namespace
