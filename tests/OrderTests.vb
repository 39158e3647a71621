''' <summary>The order form on its base ufrmMore: browse, open, add, save, delete, refresh, approve.</summary>
<Collection("db")>
Public Class OrderTests

    ''' <summary>Two orders: 1 in May 2024 with two lines (华达五金), 2 in June 2024 with one line (永兴电镀).</summary>
    Private Sub Seed()
        ExecSQL("insert into tbwword (sysbh,ddno,ddrq,ydrq,khbh,khjc,memo,sqdh) values " &
                "(1,'WW24050001','2024-05-06','2024-05-20','S001','华达五金','备注一','R-001'),(2,'WW24060001','2024-06-03','2024-06-20','S002','永兴电镀','','')")
        ExecSQL("insert into tbwwordet (bh,ddno,xc,lpbh,lpmc,sl,dj,je,jgfs,khlh,dw) values " &
                "(1,'WW24050001',1,'P-1001','齿轮轴',100,2.5,250,'车床','五金件','PCS'),(1,'WW24050001',2,'P-2001','固定支架',50,1,50,'电镀','五金件','件')," &
                "(2,'WW24060001',1,'P-1002','齿轮盖',30,2,60,'喷涂','塑胶件','PCS')")
    End Sub

    Private Function OpenForm() As ufrmwwOrder
        ' The Tag 200070 is the same value the start screen gives the order form it opens.
        Dim frm As New ufrmwwOrder With {.Tag = "200070"}
        frm.Show()
        Pump(300)
        Return frm
    End Function

    ''' <summary>Opens list row i as a double-click does (the grid's DoubleClick, no mouse over a cell).</summary>
    Private Sub DoubleClickRow(ByVal frm As ufrmwwOrder, ByVal i As Integer)
        ' The form's double-click handler works from the current row, so the current cell is set
        ' first; DataGridView has no public way to raise DoubleClick, so Control's protected
        ' OnDoubleClick is invoked through reflection.
        frm.dgvView.CurrentCell = frm.dgvView.Rows(i).Cells("DDNO")
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.dgvView, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub BrowseAndSearchByKeyWordAndDate()
        UseFreshDb() : Seed()
        Dim frm As ufrmwwOrder = OpenForm()
        Assert.Equal(2, frm.dgvView.Rows.Count)
        ' Row 0 of the list is the June order, so the later order comes first.
        Assert.Equal("WW24060001", frm.dgvView.Rows(0).Cells("DDNO").Value)
        ' The detail view shows the lines of both orders: three in all.
        Assert.Equal(3, frm.rmvDetail.Rows.Count)
        Assert.IsType(Of DataGridViewComboBoxColumn)(frm.dgvMain.Columns("JGFS"))
        Assert.IsType(Of DataGridViewButtonColumn)(frm.rmvDetail.Columns("T21"))
        Assert.False(frm.dgvMain.Columns("T11").Visible)
        Assert.Equal({"DDNO", "DDRQ", "KHJC"}, frm.rmvDetail.MergeColumnNames.ToArray)
        frm.TextBox1.Text = "华达"
        frm.btnFind.PerformClick()
        ' The keyword is matched with LIKE against five columns joined by OR, each pattern written
        ' as an N'' literal, after the constant (1=1).
        Assert.Equal("(1=1) and ( (DDNO like N'%华达%') or (KHJC like N'%华达%') or (KHBH like N'%华达%') or (YZNAM like N'%华达%') or (SQDH like N'%华达%'))", frm.edtForm.Buildwhe)
        Assert.Equal("WW24050001", frm.dgvView.Rows.Cast(Of DataGridViewRow).Single.Cells("DDNO").Value)
        Assert.Equal(2, frm.rmvDetail.Rows.Count)
        frm.TextBox1.Text = "" : frm.chkDat.Checked = True
        frm.dat1.Value = #6/1/2024# : frm.dat2.Value = #6/30/2024#
        frm.btnFind.PerformClick()
        ' With the keyword cleared and the date box ticked, only an inclusive BETWEEN on DDRQ
        ' remains, with both ends written as yyyy-MM-dd.
        Assert.Equal("(1=1) and ((DDRQ between '2024-06-01' and '2024-06-30'))", frm.edtForm.Buildwhe)
        Assert.Equal("WW24060001", frm.dgvView.Rows.Cast(Of DataGridViewRow).Single.Cells("DDNO").Value)
        frm.chkFormat.Checked = True
        Assert.Equal(DataGridViewAutoSizeColumnsMode.AllCells, frm.dgvView.AutoSizeColumnsMode)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub DoubleClickOpensOrderWithItsLines()
        UseFreshDb() : Seed()
        Dim frm As ufrmwwOrder = OpenForm()
        ' Row 1 is the May order WW24050001, because row 0 holds the June order.
        DoubleClickRow(frm, 1)
        Assert.Same(frm.TabPage2, frm.tcMain.SelectedTab)
        Assert.Equal("1", frm.lbSysbh.Text)
        Assert.Equal("WW24050001", frm.txtBH.Text)
        Assert.Equal("华达五金", frm.txtKHJC.Text)
        Assert.Equal("备注一", frm.txtMemo.Text)
        Assert.Equal("未审核", frm.txtSHZT.Text)
        Assert.Equal(2, frm.dgvMain.Rows.Count)
        Assert.Equal(300D, CDec(frm.txtXX.Text))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub AddAndSaveOrderWithLinesThenChangeIt()
        UseFreshDb()
        Dim frm As ufrmwwOrder = OpenForm()
        frm.btnAdd.PerformClick()
        Assert.Equal("1", frm.lbSysbh.Text)
        ' A new number is WW, then the year and month as yyMM, then a four-digit counter; on an
        ' empty table the counter is 0001.
        Assert.Equal("WW" & Format(Today, "yyMM") & "0001", frm.txtBH.Text)
        frm.txtGYS.Text = "S002" : frm.txtKHJC.Text = "永兴电镀"
        frm.btnSave.PerformClick()
        ' Saving without the expected-arrival date is refused, and the refusal is the last message
        ' recorded.
        Assert.Equal("[预达日期]是必须设置的项", Messages.Last)
        frm.txtYJRQ.Text = "2024-07-01"
        For Each strPart As String In {"P-1001", "P-2001"}
            frm.txtLPBH0.Text = strPart : frm.txtLPMC0.Text = "零件" : frm.txtQGSL0.Text = "10" : frm.cmbDW0.Text = "PCS" : frm.cmbJGFS.SelectedIndex = 0
            ' Each pass fills the entry boxes and adds one line through btnUp0, so two lines are
            ' saved.
            frm.btnUp0.PerformClick()
        Next
        frm.btnSave.PerformClick()
        Assert.Equal(frm.txtBH.Text, Scalar("select ddno from tbwword where sysbh=1"))
        Assert.Equal(2L, Scalar("select count(*) from tbwwordet where bh=1 and ddno=" & AddYh(frm.txtBH.Text, 3)))
        Assert.Equal(1, frm.dgvView.Rows.Count)
        frm.txtSGDH.Text = "R-009"
        ' Removing the first grid row and saving again deletes P-1001 from the database, leaving
        ' only P-2001.
        frm.dgvMain.Rows.RemoveAt(0)
        frm.btnSave.PerformClick()
        Assert.Equal("R-009", Scalar("select sqdh from tbwword where sysbh=1"))
        Assert.Equal("P-2001", Scalar("select string_agg(lpbh,',') from tbwwordet where bh=1"))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub NumberingCountsWithinTheMonth()
        UseFreshDb()
        ' The seeded row is from last month: sysbh continues from it (7 to 8), but the counter
        ' restarts at 0001 because only the current month's numbers count.
        ExecSQL("insert into tbwword (sysbh,ddno) values (7,'WW" & Format(Today.AddMonths(-1), "yyMM") & "0007')")
        Dim frm As ufrmwwOrder = OpenForm()
        frm.btnAdd.PerformClick()
        Assert.Equal("8", frm.lbSysbh.Text)
        Assert.Equal("WW" & Format(Today, "yyMM") & "0001", frm.txtBH.Text)
        ' The first new order was never saved; with 0003 now stored for this month, the next
        ' number is 0004, one above this month's highest rather than a count of rows, and sysbh
        ' goes to 10.
        ExecSQL("insert into tbwword (sysbh,ddno) values (9,'WW" & Format(Today, "yyMM") & "0003')")
        frm.btnAdd.PerformClick()
        Assert.Equal("10", frm.lbSysbh.Text)
        Assert.Equal("WW" & Format(Today, "yyMM") & "0004", frm.txtBH.Text)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub DeleteAsksThenRemovesOrderAndLines()
        UseFreshDb() : Seed()
        ' Materials rows exist for both orders, so the delete can be seen to remove only order
        ' 1's.
        ExecSQL("insert into tbwwordmat (bh,lpbh) values (1,'M-01'),(2,'M-02')")
        Dim frm As ufrmwwOrder = OpenForm()
        DoubleClickRow(frm, 1)
        ' Answer is the reply given to the confirmation box; No must leave both orders in place.
        Answer = DialogResult.No
        frm.btnDel.PerformClick()
        Pump(200)
        Assert.Equal(2L, Scalar("select count(*) from tbwword"))
        Answer = DialogResult.Yes
        frm.btnDel.PerformClick()
        Pump(200)
        Assert.Equal(0L, Scalar("select count(*) from tbwword where sysbh=1"))
        Assert.Equal(0L, Scalar("select count(*) from tbwwordet where bh=1"))
        Assert.Equal("M-02", Scalar("select string_agg(lpbh,',') from tbwwordmat"))
        Assert.Equal(1, frm.dgvView.Rows.Count)
        ' After the deletion the form is cleared, so the sysbh label is empty and only order 2
        ' remains in the list.
        Assert.Equal("", frm.lbSysbh.Text)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub RefreshReloadsListAndLists()
        UseFreshDb()
        Dim frm As ufrmwwOrder = OpenForm()
        Assert.Equal(0, frm.dgvView.Rows.Count)
        Seed()
        ' The new processing type is inserted after the form has loaded, so it appears in the
        ' combo only after Refresh reloads the lists.
        ExecSQL("insert into tbsystyp (kind,bh,val) values ('加工工序','BC009','抛光')")
        frm.btnRefresh.PerformClick()
        Assert.Equal(2, frm.dgvView.Rows.Count)
        Assert.Contains("抛光", frm.cmbJGFS.Items.Cast(Of String))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub ApproveLocksCloseAndUnapproveUnlock()
        UseFreshDb() : Seed()
        Dim frm As ufrmwwOrder = OpenForm()
        frm.btnAdd.PerformClick()
        ' Approving a new order that has not been saved is refused with a message and nothing is
        ' written.
        frm.btnChk.DropDownItems(0).PerformClick()
        Assert.Equal("请先存储单据，然后再[审核]！", Messages.Last)
        DoubleClickRow(frm, 1)
        frm.btnChk.DropDownItems(0).PerformClick()
        Assert.Equal("已审核|系统管理员|SYS01|true", readValue(Scalar("select shzt||'|'||shnam||'|'||shgh||'|'||shpic from tbwword where sysbh=1"), ""))
        Assert.Equal("已审核", frm.txtSHZT.Text)
        Assert.True(frm.picSH.Visible)
        frm.txtSGDH.Text = "X"
        ' While an order is approved, both Save and Delete are refused; the order count staying at
        ' 2 shows that the delete did nothing.
        frm.btnSave.PerformClick()
        Assert.Equal("此单据已审核，不能修改或删除！请先[反审核]。", Messages.Last)
        frm.btnDel.PerformClick()
        Assert.Equal(2L, Scalar("select count(*) from tbwword"))
        ' The second item closes the order: qrzt is set, exp becomes 9, and qxsl on the lines sums
        ' to 150, the two lines' quantities of 100 and 50.
        frm.btnChk.DropDownItems(1).PerformClick()
        Assert.Equal("已关闭|9|150", readValue(Scalar("select qrzt||'|'||exp||'|'||sum(qxsl)::int from tbwword join tbwwordet on bh=sysbh where sysbh=1 group by qrzt,exp"), ""))
        ' The close is undone first and the approval second; afterwards the approver name is
        ' empty, shpic is false, exp is 0 and the qxsl sum is 0.
        frm.btnUnChk.DropDownItems(1).PerformClick()
        frm.btnUnChk.DropDownItems(0).PerformClick()
        Assert.Equal("未审核||false|未关闭|0|0", readValue(Scalar("select shzt||'|'||shnam||'|'||shpic||'|'||qrzt||'|'||exp||'|'||sum(qxsl)::int from tbwword join tbwwordet on bh=sysbh where sysbh=1 group by shzt,shnam,shpic,qrzt,exp"), ""))
        Assert.False(frm.picSH.Visible)
        ' With the approval removed, the earlier change X saves.
        frm.btnSave.PerformClick()
        Assert.Equal("X", Scalar("select sqdh from tbwword where sysbh=1"))
        frm.Dispose()
    End Sub

End Class
