''' <summary>The order form's import (引入) through BelvaRia.ufrmShowsel, and its print (打印).</summary>
<Collection("db")>
Public Class ImportPrintTests

    ''' <summary>
    ''' Open requests only: nothing ordered yet (XDSL null or 0), JH 0 and QRJG 1, which keeps R-001
    ''' and R-002 and drops the already ordered R-003.
    ''' </summary>
    Private Const ReqWhe As String = "(isnull(XDSL,0)=0) and (JH=0) and (isnull(QRJG,0)=1)"

    ''' <summary>Shows ufrmShowsel on the purchase requests modally; job runs on it once it is up.</summary>
    Private Sub ShowSel(ByVal job As Action(Of BelvaRia.ufrmShowsel), Optional ByVal intLock As Integer = 0)
        Dim frm As New BelvaRia.ufrmShowsel With {.vSour = "vtbcgrequstW", .vDest = "D1", .colWhe = ReqWhe, .LockIndex = intLock, .Tag = "200070"}
        ' The dialog writes its result into these shared tables, so they are emptied first and
        ' each assertion sees only this dialog's output.
        pubTempHash1.Clear() : pubTempHash2.Clear()
        ' ShowDialog blocks until the dialog closes, so the job has to be registered before it is
        ' called.
        OnDialog(Of BelvaRia.ufrmShowsel)(job)
        frm.ShowDialog()
    End Sub

    Private Function Ticked(ByVal frm As BelvaRia.ufrmShowsel) As Integer
        Return frm.dgvMain.Rows.Cast(Of DataGridViewRow).Count(Function(r) CBool(r.Cells("CheckOk").Value))
    End Function

    <Fact>
    Public Sub ShowselListsConfiguredColumnsAndFiltersAsYouType()
        UseFreshDb()
        Dim intAll, intKey, intNone As Integer, strHead As String = ""
        ' Typing in txtKey refilters the grid at once, so the row count is read after each text;
        ' clearing the key restores both rows before the import.
        ShowSel(Sub(f)
                    intAll = f.dgvMain.Rows.Count
                    strHead = f.dgvMain.Columns("JHBH").HeaderText
                    f.txtKey.Text = "支架"
                    intKey = f.dgvMain.Rows.Count
                    f.txtKey.Text = "no such part"
                    intNone = f.dgvMain.Rows.Count
                    f.txtKey.Text = ""
                    f.btnImp.PerformClick()
                End Sub)
        Assert.Equal(2, intAll)          ' R-001 and R-002 are open; R-003 is ordered already
        Assert.Equal("申请单号", strHead)
        Assert.Equal(1, intKey)
        Assert.Equal(0, intNone)
        ' pubTempHash1 holds the imported grid rows from key 1 and pubTempHash2 their column
        ' names, so Cells(1) is the JHBH value; with no option changed the mode reported in
        ' pubStrTmp3 is T (累加).
        Assert.Equal(2, pubTempHash1.Count)
        Assert.Equal("JHBH", pubTempHash2(1))
        Assert.Equal("R-001", CType(pubTempHash1(1), DataGridViewRow).Cells(1).Value)
        Assert.Equal("T", pubStrTmp3)
    End Sub

    <Fact>
    Public Sub ShowselSelectionRules()
        UseFreshDb()
        Dim intNone, intAll, intClick, intInv As Integer
        ' 全不选 then 确认 gives no rows; 全选 ticks all; 反选 inverts; 替代 when the lock allows it.
        ShowSel(Sub(f)
                    ' Trace: untick all gives 0, tick all gives 2, Space unticks row 0 leaving 1,
                    ' invert then leaves 1, and a final untick all means the import carries no
                    ' rows.
                    f.rbS2.PerformClick() : intNone = Ticked(f)
                    f.rbS1.PerformClick() : intAll = Ticked(f)
                    ' Space on a tick cell toggles it, as a click does.
                    f.dgvMain.CurrentCell = f.dgvMain.Rows(0).Cells("CheckOk")
                    Raise(f.dgvMain, "OnKeyDown", New KeyEventArgs(Keys.Space))
                    Raise(f.dgvMain, "OnKeyUp", New KeyEventArgs(Keys.Space))
                    ' EndEdit commits the toggled cell so Ticked reads the new value.
                    f.dgvMain.EndEdit()
                    intClick = Ticked(f)
                    f.rbS3.PerformClick() : intInv = Ticked(f)
                    f.rbS2.PerformClick()
                    f.rb2.Checked = True
                    f.btnImp.PerformClick()
                End Sub)
        Assert.Equal({0, 2, 1, 1}, {intNone, intAll, intClick, intInv})
        ' 替代 with nothing ticked imports no rows but still reports F.
        Assert.Equal(0, pubTempHash1.Count)
        Assert.Equal("F", pubStrTmp3)
        ' 取消选择 leaves both tables empty.
        ShowSel(Sub(f) f.btnCanc.PerformClick())
        Assert.Equal(0, pubTempHash1.Count)
        Assert.Equal(0, pubTempHash2.Count)
        ' LockIndex 1 forces 累加, 2 forces 替代.
        Dim blEnabled As Boolean = True
        ShowSel(Sub(f)
                    ' Under a lock, neither mode option can be changed by the user.
                    blEnabled = f.rb1.Enabled Or f.rb2.Enabled
                    f.btnImp.PerformClick()
                End Sub, 2)
        Assert.False(blEnabled)
        Assert.Equal("F", pubStrTmp3)
        ' Rows start out ticked, so importing without touching the grid brings both requests.
        Assert.Equal(2, pubTempHash1.Count)
    End Sub

    ''' <summary>The order form, shown, with a new order whose supplier is set when blSupplier.</summary>
    Private Function NewOrder(ByVal blSupplier As Boolean) As ufrmwwOrder
        Dim frm As New ufrmwwOrder With {.Tag = "200070"}
        ' Pump lets the shown form finish loading before its buttons are clicked.
        frm.Show() : Pump(200)
        frm.btnAdd.PerformClick()
        frm.txtYJRQ.Text = "2024-06-30"
        ' A one-line If covers all three statements; the 13 typed in txtSL becomes each imported
        ' line's SLRATE.
        If blSupplier Then frm.txtGYS.Text = "S001" : frm.txtKHJC.Text = "华达五金" : frm.txtSL.Text = "13"
        Return frm
    End Function

    ''' <summary>The next choice dialog (print layout or import source) picks item n.</summary>
    Private Sub ChooseNext(ByVal n As Integer)
        ' Registered before the click that opens the choice dialog; Import relies on the choice
        ' dialog appearing before the selection dialog.
        OnDialog(Of ufrmMore.ufrmChoose)(Sub(f)
                                             f.lstItem.SelectedIndex = n
                                             f.btnOK.PerformClick()
                                         End Sub)
    End Sub

    ''' <summary>引入 from source n (0 requests, 1 plan), ticking the rows whose first column is in strKeys ("" = all).</summary>
    Private Sub Import(ByVal frm As ufrmwwOrder, ByVal n As Integer, ByVal blReplace As Boolean, Optional ByVal strKeys As String = "")
        ChooseNext(n)
        OnDialog(Of BelvaRia.ufrmShowsel)(Sub(f)
                                              For Each r As DataGridViewRow In f.dgvMain.Rows
                                                  ' A row is ticked when its first column occurs
                                                  ' anywhere in strKeys, so several keys can be passed
                                                  ' joined in one string, and an empty strKeys ticks
                                                  ' every row.
                                                  r.Cells("CheckOk").Value = If(strKeys = "" OrElse strKeys.Contains(CStr(r.Cells(1).Value)), 1, 0)
                                              Next
                                              If blReplace Then f.rb2.Checked = True Else f.rb1.Checked = True
                                              f.btnImp.PerformClick()
                                          End Sub)
        frm.btnImport.PerformClick()
    End Sub

    Private Function Lines(ByVal frm As ufrmwwOrder) As List(Of DataRow)
        ' Deleted rows stay in the table until changes are accepted, so they are filtered out
        ' here.
        Return frm.DsMain.Tables("D1").Rows.Cast(Of DataRow).Where(Function(r) r.RowState <> DataRowState.Deleted).ToList
    End Function

    <Fact>
    Public Sub ImportIsRefusedWithoutSupplier()
        UseFreshDb()
        Dim frm As ufrmwwOrder = NewOrder(False)
        Dim blShown As Boolean = False
        OnDialog(Of BelvaRia.ufrmShowsel)(Sub(f)
                                              blShown = True
                                              f.Close()
                                          End Sub)
        ' Without a supplier the import stops at a reminder and the selection dialog is never
        ' opened.
        frm.btnImport.PerformClick()
        Pump(200)
        ' Single also checks that exactly one message was shown.
        Assert.Equal("提醒：引入操作之前要先选定供商商！", Messages.Single)
        Assert.False(blShown)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub ImportAppendsAndReplacesLinesFromBothSources()
        UseFreshDb()
        Dim frm As ufrmwwOrder = NewOrder(True)
        Import(frm, 0, False)
        Assert.Equal({"R-001", "R-002"}, Lines(frm).Select(Function(r) CStr(r("JHBH"))).ToArray)
        Import(frm, 1, False)                       ' 累加: the plan's open rows follow
        Dim rows As List(Of DataRow) = Lines(frm)
        Assert.Equal({"R-001", "R-002", "J-001", "J-002"}, rows.Select(Function(r) CStr(r("JHBH"))).ToArray)
        ' In 累加 mode the new lines follow the old ones and XC runs on from 3.
        Assert.Equal({1, 2, 3, 4}, rows.Select(Function(r) CInt(r("XC"))).ToArray)
        Assert.Equal(150D, CDec(rows(2)("SL")))      ' J-001: 200 planned - 50 ordered
        Assert.Equal("P-1002", rows(2)("LPBH"))
        Assert.All(rows, Sub(r)
                             ' Imported lines carry 0 for YRKL and JE and take their tax rate from
                             ' the header's 13.
                             Assert.Equal(0D, CDec(r("YRKL")))
                             Assert.Equal(13D, CDec(r("SLRATE")))
                             Assert.Equal(0D, CDec(r("JE")))
                         End Sub)
        Import(frm, 0, True, "R-002")                ' 替代: only the ticked request remains
        rows = Lines(frm)
        Assert.Equal("R-002", CStr(rows.Single()("JHBH")))
        ' In 替代 mode the old lines are dropped and numbering restarts at 1.
        Assert.Equal(1, CInt(rows.Single()("XC")))
        frm.btnSave.PerformClick()
        Assert.Empty(Messages)
        ' R-002's part is P-2001, so the saved details hold that line alone.
        Assert.Equal("P-2001", Scalar("select string_agg(lpbh, ',') from tbwwordet where bh=" & frm.lbSysbh.Text))
        frm.Dispose()
    End Sub

    ''' <summary>What 引入 offers from source n (0 requests, 1 plan) as sorted "key:SL"; it imports nothing.</summary>
    Private Function Offered(ByVal frm As ufrmwwOrder, ByVal n As Integer) As String
        Dim lstRows As New List(Of String)
        ChooseNext(n)
        OnDialog(Of BelvaRia.ufrmShowsel)(Sub(f)
                                              ' CDbl drops trailing decimals, so quantities
                                              ' compare as "100", not "100.00"; the dialog is
                                              ' cancelled so nothing is imported.
                                              lstRows = f.dgvMain.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value) & ":" & CDbl(r.Cells("SL").Value)).ToList
                                              f.btnCanc.PerformClick()
                                          End Sub)
        frm.btnImport.PerformClick()
        ' Sorting makes the result independent of grid order.
        lstRows.Sort()
        Return String.Join(",", lstRows)
    End Function

    Private Sub DeleteLine(ByVal frm As ufrmwwOrder, ByVal strJhbh As String)
        ' Looks the line up by JHBH and makes its LPBH cell current so the delete button removes
        ' that line; an empty strJhbh matches a line entered by hand, which has no JHBH.
        frm.dgvMain.CurrentCell = frm.dgvMain.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("JHBH").Value) = strJhbh).Cells("LPBH")
        frm.btnDelnow0.PerformClick()
    End Sub

    <Fact>
    Public Sub OrderedRequestsAndPlanRowsLeaveTheImport()
        UseFreshDb()
        Dim frm As ufrmwwOrder = NewOrder(True)
        Import(frm, 0, False, "R-002")
        Import(frm, 1, False, "J-002")
        Lines(frm).First(Function(r) CStr(r("JHBH")) = "J-002")("SL") = 30
        frm.btnSave.PerformClick()
        ' Once any of a request is ordered it leaves the list, whereas a plan row stays with what
        ' is still open: J-002's 70 minus 30 ordered offers 40.
        Assert.Equal("R-001:100", Offered(frm, 0))
        Assert.Equal("J-001:150,J-002:40", Offered(frm, 1))
        Lines(frm).First(Function(r) CStr(r("JHBH")) = "J-002")("SL") = 70
        frm.btnSave.PerformClick()
        ' Ordering all 70 of J-002 removes it from the plan list.
        Assert.Equal("J-001:150", Offered(frm, 1))
        DeleteLine(frm, "R-002")
        frm.btnSave.PerformClick()
        ' Deleting the R-002 line and saving makes its full 50 available again.
        Assert.Equal("R-001:100,R-002:50", Offered(frm, 0))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub TotalFollowsInsertedDeletedAndRepricedLines()
        UseFreshDb()
        Dim frm As ufrmwwOrder = NewOrder(True)
        For Each strPrice As String In {"28.2", "51.2"}
            frm.txtLPBH0.Text = "P-1001" : frm.txtLPMC0.Text = "齿轮轴" : frm.txtQGSL0.Text = "10" : frm.txtGJ0.Text = strPrice
            frm.cmbDW0.Text = "PCS" : frm.cmbJGFS.SelectedIndex = 0
            ' Each click adds a hand-entered line from the editor fields: 10 × 28.2 + 10 × 51.2 =
            ' 282 + 512 = 794.
            frm.btnUp0.PerformClick()
        Next
        Assert.Equal(794D, CDec(frm.txtXX.Text))
        frm.btnSave.PerformClick()
        Assert.Equal(794D, CDec(Scalar("select hj from tbwword where sysbh=" & frm.lbSysbh.Text)))
        ' Removes the first hand-entered line (282), leaving 512, whose capital figures appear in
        ' txtDX.
        DeleteLine(frm, "")
        Assert.Equal(512D, CDec(frm.txtXX.Text))
        Assert.Equal("伍佰壹拾贰元整", frm.txtDX.Text)
        Import(frm, 0, False, "R-001")               ' every line is repriced to 0
        Assert.Equal(0D, CDec(frm.txtXX.Text))
        frm.btnSave.PerformClick()
        Assert.Equal(0D, CDec(Scalar("select hj from tbwword where sysbh=" & frm.lbSysbh.Text)))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub PrintShowsChosenLayoutWithHeaderFieldsAndLines()
        UseFreshDb()
        ' The company name set here is expected as the first header line of every layout.
        Scalar("update tbsystyp set val=N'华锐精密' where kind=N'公司名称'")
        Dim frm As ufrmwwOrder = NewOrder(True)
        Import(frm, 0, False)
        ' A second material row belongs to order 999, so layout 3 must list only M-01, which
        ' belongs to this order.
        Scalar("insert into tbwwordmat (bh, xc, lpbh, lpmc, sl) values (" & frm.lbSysbh.Text & ", 1, 'M-01', '圆钢', 5), (999, 1, 'M-99', '别单', 1)")
        frm.btnSave.PerformClick()
        Dim lstLines As New List(Of String)
        ' Choices 1 and 3 select the layouts repKhcgww1 and repKhcgww3.
        For Each n As Integer In {1, 3}
            ChooseNext(n)
            OnDialog(Of PrintPreviewDialog)(Sub(d)
                                                ' Lines are filled only while the pages render, so
                                                ' the preview is pumped first and the lines are
                                                ' copied before the dialog closes.
                                                Pump(500)
                                                lstLines = Report.ReportDocument.Last.Lines.ToList
                                                d.Close()
                                            End Sub)
            frm.btnPrint.PerformClick()
            Dim doc As Report.ReportDocument = Report.ReportDocument.Last
            Assert.Equal({"华锐精密", "未设置地址"}, {doc.Header(0), doc.Header(2)})
            Assert.Contains(New KeyValuePair(Of String, String)("厂商简称", "华达五金"), doc.Fields)
            Assert.Contains(New KeyValuePair(Of String, String)("经办人", "系统管理员"), doc.Fields)
            Assert.Contains(doc.Title, lstLines)
            Assert.Contains("华锐精密", lstLines)
            If n = 1 Then
                Assert.Equal("repKhcgww1", frm.edtForm.PrintRepName)
                Assert.Equal("委外加工订单(格式二)", doc.Title)
                ' Columns are located by header text, so the check does not depend on column
                ' order; P-1001 and P-2001 come from R-001 and R-002.
                Assert.Equal({"P-1001", "P-2001"}, doc.Rows.Select(Function(r) r(doc.Columns.IndexOf("零件图号"))).ToArray)
                Assert.Contains(lstLines, Function(s) s.Contains("P-2001"))
            Else
                Assert.Equal("repKhcgww3", frm.edtForm.PrintRepName)
                Assert.Equal("加工材料清单", doc.Title)
                ' The material layout's part column is matched case-insensitively by name.
                Assert.Equal({"M-01"}, doc.Rows.Select(Function(r) r(doc.Columns.FindIndex(Function(c) c.ToUpper = "LPBH"))).ToArray)
            End If
        Next
        ' Neither layout may raise any message box.
        Assert.Empty(Messages)
        frm.Dispose()
    End Sub

End Class
