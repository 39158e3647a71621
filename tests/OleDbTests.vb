''' <summary>The OLE DB stand-in's rewriting rules, run through OleDbCommand on the test database.</summary>
<Collection("db")>
Public Class OleDbTests

    ''' <summary>
    ''' Builds a command on the shared connection pubConn and adds the parameters in the order
    ''' given, so each ? placeholder is bound by position; statements without placeholders pass
    ''' none.
    ''' </summary>
    Private Function Cmd(ByVal strSql As String, ByVal ParamArray pars() As OleDbParameter) As OleDbCommand
        Dim c As New OleDbCommand(strSql, pubConn)
        c.Parameters.AddRange(pars)
        Return c
    End Function

    <Fact>
    Public Sub TopAndConvertAreRewritten()
        ' The table tt is created again in several tests, so each test starts from a fresh
        ' database.
        TestEnv.UseFreshDb()
        Dim rows As New List(Of String)
        ' The three VALUES rows c, a and b sort to a, b, c, and TOP 2 has to act as a row limit
        ' for the result to be exactly a then b.
        Using rd As OleDbDataReader = Cmd("select top 2 x from (values ('c'),('a'),('b')) v(x) order by x").ExecuteReader()
            While rd.Read : rows.Add(rd.GetString(0)) : End While
        End Using
        Assert.Equal({"a", "b"}, rows)
        ' insert … select top 1 with no FROM: the top 1 is simply dropped.
        Cmd("create table tt (id integer, s varchar(20))").ExecuteNonQuery()
        ' The literal 07 is stored as the integer 7, and CONVERT with style 23 turns GETDATE()
        ' into today's date as yyyy-MM-dd, so the concatenation read back is "7 " followed by
        ' today's date.
        Cmd("insert into tt (id,s) select top 1 07,convert(varchar,getdate(),23)").ExecuteNonQuery()
        Assert.Equal("7 " & Format(Date.Today, "yyyy-MM-dd"), TestEnv.Scalar("select id||' '||s from tt"))
    End Sub

    <Fact>
    Public Sub QuestionMarksAreBoundInOrderAndConverted()
        TestEnv.UseFreshDb()
        ' The quoted ? stays; the others are bound in order, text converted to each OleDbType ("" is NULL for numbers).
        Dim c As OleDbCommand = Cmd("select '?' || ? || (? + 1)::text || coalesce(?::text, 'null') || (?)::text",
                                    New OleDbParameter("a", OleDbType.VarWChar) With {.Value = "x"},
                                    New OleDbParameter("b", OleDbType.Integer) With {.Value = "41"},
                                    New OleDbParameter("c", OleDbType.Numeric) With {.Value = ""},
                                    New OleDbParameter("d", OleDbType.Boolean) With {.Value = "1"})
        ' Traced: the quoted ? stays as ?, a gives x, b's text "41" becomes integer 41 and +1
        ' makes 42, c's empty text becomes NULL so coalesce yields null, and d's "1" becomes true,
        ' giving ?x42nulltrue.
        Assert.Equal("?x42nulltrue", c.ExecuteScalar())
    End Sub

    <Fact>
    Public Sub StoredProcedureFillsOutputParameter()
        TestEnv.UseFreshDb()
        ' The function hands back its result only through the out argument str, which joins a and
        ' b with a slash.
        Cmd("create function spEcho(a bigint, b integer, out str varchar) as $$ begin str := a || '/' || b; end $$ language plpgsql").ExecuteNonQuery()
        Dim o As New OleDbParameter With {.ParameterName = "@str", .OleDbType = OleDbType.VarChar, .Direction = ParameterDirection.Output, .Size = 30, .Value = ""}
        ' @b is passed as the text "015", and the Integer conversion drops the leading zero, so
        ' the output reads 5/15 rather than 5/015.
        Dim c As OleDbCommand = Cmd("spEcho", New OleDbParameter With {.ParameterName = "@a", .OleDbType = OleDbType.BigInt, .Value = 5},
                                    New OleDbParameter With {.ParameterName = "@b", .OleDbType = OleDbType.Integer, .Value = "015"}, o)
        c.CommandType = CommandType.StoredProcedure
        c.ExecuteNonQuery()
        Assert.Equal("5/15", o.Value)
    End Sub

    <Fact>
    Public Sub CommandBuilderWritesFilledRowsBack()
        TestEnv.UseFreshDb()
        Cmd("create table tt (id integer primary key, nam varchar(20), amt numeric(18,2), pic bytea)").ExecuteNonQuery()
        Cmd("insert into tt values (1,'a',1.5,null)").ExecuteNonQuery()
        Dim ds As New DataSet
        ' The adapter's SELECT uses upper-case column names and TOP, and Fill names the resulting
        ' DataTable "T".
        Dim da As New OleDbDataAdapter("SELECT TOP 1 ID,NAM,AMT,PIC FROM tt", pubConn)
        da.Fill(ds, "T")
        ' The builder derives the INSERT and UPDATE commands from the adapter's SELECT and the
        ' primary key on id, and it has to exist before Update is called.
        Dim cb As New OleDbCommandBuilder(da)
        ds.Tables(0).Rows(0)("NAM") = "b"
        ' The new row supplies the amount as the text "12.5" and a picture of two bytes.
        ds.Tables(0).Rows.Add(2, "c", "12.5", New Byte() {1, 2})
        da.Update(ds, "T")
        ' Expected per row: 1, b, 1.50 (numeric(18,2)) and 0 for the NULL picture give 1b1.500,
        ' while 2, c, 12.50 and a byte length of 2 give 2c12.502.
        Assert.Equal("1b1.500,2c12.502", TestEnv.Scalar("select string_agg(id||nam||amt||coalesce(length(pic),0), ',' order by id) from tt"))
    End Sub

    <Fact>
    Public Sub BackupAndRestoreGoThroughPgDump()
        TestEnv.UseFreshDb()
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "oledbtests.bak")
        Cmd("create table tt (id integer)").ExecuteNonQuery()
        Cmd("insert into tt values (1)").ExecuteNonQuery()
        Cmd("BACKUP DATABASE ralbetra_test TO DISK = '" & strFile & "'").ExecuteNonQuery()
        ' Emptying the table after the backup is what lets the count of 1 prove that the restore
        ' brought the row back.
        Cmd("delete from tt").ExecuteNonQuery()
        Cmd("RESTORE DATABASE ralbetra_test FROM DISK = '" & strFile & "' WITH REPLACE").ExecuteNonQuery()
        Assert.Equal(1L, TestEnv.Scalar("select count(*) from tt"))
        ' A backup file that does not exist makes the restore fail with InvalidOperationException.
        Assert.Throws(Of InvalidOperationException)(Sub() Cmd("RESTORE DATABASE ralbetra_test FROM DISK = '/nonexistent/x.bak'").ExecuteNonQuery())
    End Sub

End Class
