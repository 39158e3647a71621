' Stand-in for the OLE DB provider (System.Data.OleDb): this library hands the work to Npgsql on PostgreSQL.
' OleDbCommand rewrites only the SQL Server forms that PostgreSQL lacks: "select top N" (-> limit N),
' convert(varchar,getdate(),23), "?" placeholders (-> $1, $2… bound in Parameters order), stored
' procedure calls with output parameters, and BACKUP/RESTORE DATABASE (-> pg_dump / pg_restore).
Imports Npgsql

Namespace OleDb
    Public NotInheritable Class OleDbCommand
        Inherits DbCommand

        Private _conn As OleDbConnection
        Private _text As String = ""
        Private ReadOnly _params As New OleDbParameterCollection()

        Public Sub New()
        End Sub

        Public Sub New(cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(cmdText As String, connection As OleDbConnection)
            CommandText = cmdText : _conn = connection
        End Sub

        Public Overrides Property CommandText As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = If(value, "")
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean = True
        Public Overrides Property UpdatedRowSource As UpdateRowSource = UpdateRowSource.Both

        Public Shadows Property Connection As OleDbConnection
            Get
                Return _conn
            End Get
            Set(value As OleDbConnection)
                _conn = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return _conn
            End Get
            Set(value As DbConnection)
                _conn = CType(value, OleDbConnection)
            End Set
        End Property

        ''' <summary>
        ''' The transaction always reads as Nothing and an assigned one is dropped, whereas the real
        ''' OleDbCommand keeps the Transaction it is given.
        ''' </summary>
        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return Nothing
            End Get
            Set(value As DbTransaction)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return _params
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return _params
            End Get
        End Property

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return New OleDbParameter()
        End Function

        ''' <summary>
        ''' Does nothing here, unlike the real Cancel, which asks the provider to stop a running
        ''' command.
        ''' </summary>
        Public Overrides Sub Cancel()
        End Sub

        ''' <summary>
        ''' Does nothing here, where the real Prepare has the provider prepare the command and
        ''' throws while the connection is closed.
        ''' </summary>
        Public Overrides Sub Prepare()
        End Sub

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(behavior As CommandBehavior) As OleDbDataReader
            Dim side As Boolean
            Dim nc = Conn().Target(side)
            Dim inner = If(CommandType = CommandType.StoredProcedure, Build(nc, False), Build(nc))
            Dim b = behavior And Not CommandBehavior.CloseConnection
            If side Then b = b Or CommandBehavior.CloseConnection
            Dim r As OleDbDataReader
            Try
                r = New OleDbDataReader(inner.ExecuteReader(b), If((behavior And CommandBehavior.CloseConnection) <> 0, _conn, Nothing))
            Catch
                If side Then nc.Dispose()
                Throw
            End Try
            If Not side Then _conn.ActiveReader = r
            Return r
        End Function

        Protected Overrides Function ExecuteDbDataReader(behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            If BackupOrRestore() Then Return -1
            If CommandType = CommandType.StoredProcedure Then
                Run(AddressOf RunProc)
                Return -1
            End If
            Return Run(Function(nc) Build(nc).ExecuteNonQuery())
        End Function

        Public Overrides Function ExecuteScalar() As Object
            If CommandType = CommandType.StoredProcedure Then Return Run(AddressOf RunProc)
            Return Run(Function(nc) Build(nc).ExecuteScalar())
        End Function

        Private Function Conn() As OleDbConnection
            If _conn Is Nothing Then Throw New InvalidOperationException("Connection property has not been initialized.")
            Return _conn
        End Function

        Private Function Run(Of T)(work As Func(Of NpgsqlConnection, T)) As T
            Dim side As Boolean
            Dim nc = Conn().Target(side)
            Try
                Return work(nc)
            Finally
                If side Then nc.Dispose()
            End Try
        End Function

        ' A text command: the SQL rewritten, parameters bound positionally.
        Private Function Build(nc As NpgsqlConnection) As NpgsqlCommand
            Dim n As Integer
            Dim cmd As New NpgsqlCommand(Rewrite(_text, n), nc) With {.CommandTimeout = CommandTimeout}
            For i = 0 To Math.Min(n, _params.Count) - 1
                cmd.Parameters.Add(_params(i).ToNpgsql())
            Next
            Return cmd
        End Function

        ' A stored procedure: "select * from name($1…)" over the input parameters (a function), or,
        ' for a PostgreSQL procedure, "call name($1…, NULL…)" with NULL for its output arguments.
        Private Function Build(nc As NpgsqlConnection, asCall As Boolean) As NpgsqlCommand
            Dim cmd As New NpgsqlCommand() With {.Connection = nc, .CommandTimeout = CommandTimeout}
            Dim args As New List(Of String)
            For Each p As OleDbParameter In _params
                Select Case p.Direction
                    Case ParameterDirection.Input, ParameterDirection.InputOutput
                        cmd.Parameters.Add(p.ToNpgsql())
                        args.Add("$" & cmd.Parameters.Count)
                    Case ParameterDirection.Output
                        If asCall Then args.Add("NULL")
                End Select
            Next
            Dim name = _text.Replace("[", "").Replace("]", "").Trim()
            cmd.CommandText = If(asCall, "call ", "select * from ") & name & "(" & String.Join(",", args) & ")"
            Return cmd
        End Function

        ' Runs the procedure, copies the first returned row into the output parameters (a column of
        ' the same name as the parameter without "@", else the next column in order) and returns its first cell.
        Private Function RunProc(nc As NpgsqlConnection) As Object
            Dim r As NpgsqlDataReader
            Try
                r = Build(nc, False).ExecuteReader()
            Catch ex As PostgresException When ex.SqlState = "42809" ' a procedure, not a function
                r = Build(nc, True).ExecuteReader()
            End Try
            Using r
                If Not r.Read() Then Return Nothing
                Dim used As New HashSet(Of Integer), rest As New List(Of OleDbParameter)
                For Each p As OleDbParameter In _params
                    If p.Direction = ParameterDirection.Input Then Continue For
                    Dim k = -1
                    For i = 0 To r.FieldCount - 1
                        If String.Equals(r.GetName(i), p.ParameterName.TrimStart("@"c), StringComparison.OrdinalIgnoreCase) Then k = i
                    Next
                    If k < 0 OrElse used.Contains(k) Then rest.Add(p) Else p.Value = r.GetValue(k) : used.Add(k)
                Next
                Dim j = 0
                For Each p In rest
                    While used.Contains(j) : j += 1 : End While
                    If j < r.FieldCount Then p.Value = r.GetValue(j) : used.Add(j)
                Next
                Return r.GetValue(0)
            End Using
        End Function

        ' SQL Server forms PostgreSQL lacks. Quoted strings are left untouched; n = number of "?" found.
        Private Shared Function Rewrite(sql As String, ByRef n As Integer) As String
            Dim lits As New List(Of String), sb As New StringBuilder()
            Dim i = 0
            While i < sql.Length
                Dim c = sql(i)
                If c = "'"c OrElse c = """"c Then
                    Dim j = i + 1
                    Do While j < sql.Length
                        If sql(j) = c Then
                            If j + 1 < sql.Length AndAlso sql(j + 1) = c Then j += 2 : Continue Do
                            Exit Do
                        End If
                        j += 1
                    Loop
                    j = Math.Min(j, sql.Length - 1)
                    sb.Append(ChrW(1)).Append(lits.Count).Append(ChrW(2))
                    lits.Add(sql.Substring(i, j - i + 1))
                    i = j + 1
                Else
                    sb.Append(c) : i += 1
                End If
            End While
            Dim s = sb.ToString()
            Const opt = RegexOptions.IgnoreCase
            s = Regex.Replace(s, "convert\s*\(\s*n?varchar\s*(\(\s*\d+\s*\))?\s*,\s*getdate\s*\(\s*\)\s*,\s*23\s*\)", "to_char(now(),'YYYY-MM-DD')", opt)
            Dim m = Regex.Match(s, "\bselect\s+(distinct\s+)?(top\s*\(?\s*(\d+)\s*\)?\s+)", opt)
            If m.Success Then
                Dim g = m.Groups(2)
                Dim tail = s.Substring(g.Index + g.Length)
                s = s.Substring(0, g.Index) & tail
                If Regex.IsMatch(tail, "\bfrom\b", opt) Then
                    Dim t = Regex.Match(s, "[\s;]*$")
                    s = s.Substring(0, t.Index) & " limit " & m.Groups(3).Value & t.Value
                End If
            End If
            n = 0
            sb.Clear()
            For Each c In s
                If c = "?"c Then n += 1 : sb.Append("$"c).Append(n) Else sb.Append(c)
            Next
            Return Regex.Replace(sb.ToString(), ChrW(1) & "(\d+)" & ChrW(2), Function(x) lits(CInt(x.Groups(1).Value)))
        End Function

        ' BACKUP DATABASE x TO DISK='f' / RESTORE DATABASE x FROM DISK='f' [WITH REPLACE]: the connection's
        ' database is dumped with pg_dump -Fc to f, or restored from f with pg_restore in one transaction.
        Private Function BackupOrRestore() As Boolean
            Dim m = Regex.Match(_text, "^\s*(backup|restore)\s+database\s+\S+\s+(to|from)\s+disk\s*=\s*N?'((?:[^']|'')*)'", RegexOptions.IgnoreCase)
            If Not m.Success Then Return False
            Dim c = Conn()
            Dim file = m.Groups(3).Value.Replace("''", "'")
            Dim q = Function(a As String) """" & a.Replace("""", "\""") & """"
            Dim args = String.Format("-h {0} -p {1} -U {2} -w ", q(c.Host), c.Port, q(c.User))
            Dim exe As String
            If m.Groups(1).Value.ToLower() = "backup" Then
                exe = "pg_dump" : args &= "-Fc -f " & q(file) & " " & q(c.DbName)
            Else
                exe = "pg_restore" : args &= "--clean --if-exists --single-transaction --no-owner -d " & q(c.DbName) & " " & q(file)
                If c.ActiveReader IsNot Nothing Then c.ActiveReader.Close()
                ' Sessions of this database left inside a transaction would hold locks the restore waits for.
                Run(Function(nc) New NpgsqlCommand("select pg_terminate_backend(pid) from pg_stat_activity where datname=current_database() " &
                                                   "and usename=current_user and pid<>pg_backend_pid() and state like 'idle in transaction%'", nc).ExecuteNonQuery())
                NpgsqlConnection.ClearAllPools()
            End If
            ' SQL Server's BACKUP and RESTORE write and read the file on the database server, but
            ' here pg_dump or pg_restore is started by name as a local process, so the disk path
            ' is resolved on the machine running this code and the tool must be found there.
            Dim psi As New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
            psi.EnvironmentVariables("PGPASSWORD") = c.Password
            Using p = Process.Start(psi)
                p.StandardOutput.ReadToEndAsync()
                Dim err = p.StandardError.ReadToEnd()
                p.WaitForExit()
                If p.ExitCode <> 0 Then Throw New InvalidOperationException(err.Trim())
            End Using
            Return True
        End Function
    End Class
End Namespace
