''' <summary>The database script's own code: dbo.castMoney and spSMS, called as the program calls them.</summary>
<Collection("db")>
Public Class DatabaseTests

    <Fact>
    Public Sub CastMoneyWritesCapitalFigures()
        TestEnv.UseFreshDb()
        ' Pairs of an amount literal and its expected capital figures: a zero run gives one 零
        ' (1005), 万 and 亿 groups keep their unit, cents after zero jiao get 零 (100000.01), whole
        ' amounts end in 整, amounts under one yuan have no 元, and negatives start with 负.
        Dim cases As String(,) = {
            {"1234.5", "壹仟贰佰叁拾肆元伍角"}, {"1234.56", "壹仟贰佰叁拾肆元伍角陆分"},
            {"10", "壹拾元整"}, {"1005", "壹仟零伍元整"}, {"100500", "壹拾万零伍佰元整"},
            {"100000.01", "壹拾万元零壹分"}, {"100010000", "壹亿零壹万元整"},
            {"0.05", "伍分"}, {"-8", "负捌元整"}}
        For i As Integer = 0 To cases.GetLength(0) - 1
            ' Amounts are spliced into the SQL text unquoted.
            Assert.Equal(cases(i, 1), getFieldValue("TB", "dbo.castMoney(" & cases(i, 0) & ")", ""))
        Next
    End Sub

    <Fact>
    Public Sub SpSmsAddsALogRowOnceOnly()
        TestEnv.UseFreshDb()
        ExecSQL("insert into tbsyssms (SYSBH,FLAG,XTFLAG,SJFLAG,MODH,TITLE,QTXT,WSEL,WJG,JB,HJ,DHCF) " &
                "values (042,1,1,0,'0','t',N'开会',N'select @intOutput=count(ITEMID) from tbsyssmslog where EMPID=#@EMPID# AND SMSBH=042',0,1001,0,'T')")
        ' The test expects 1 from the first run for this employee and 0 from the second.
        Assert.Equal("1", RunSms("15"))
        Assert.Equal("0", RunSms("15"))
        ' There must be exactly one log row for employee 15 today; 015 is the numeric literal 15.
        Assert.Equal("1", readValue(TestEnv.Scalar("select count(*) from tbsyssmslog where empid=015 and smsbh=042 and hj=0 and dat=to_char(now(),'YYYY-MM-DD')"), ""))
    End Sub

    Private Function RunSms(ByVal empid As String) As String
        Dim sysbh As New OleDb.OleDbParameter With {.ParameterName = "@sysbh", .OleDbType = OleDb.OleDbType.BigInt, .Value = 0}
        Dim emp As New OleDb.OleDbParameter With {.ParameterName = "@empid", .OleDbType = OleDb.OleDbType.Integer, .Value = empid}
        Dim str As New OleDb.OleDbParameter With {.ParameterName = "@str", .OleDbType = OleDb.OleDbType.VarChar,
            .Direction = ParameterDirection.Output, .Size = 30, .Value = ""}
        exeProc("spSMS", False, sysbh, emp, str)
        Return readValue(str.Value, "")
    End Function
End Class
