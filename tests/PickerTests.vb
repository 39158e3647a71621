''' <summary>The order lines: pickers, line entry, amounts, type lists, dates, attachments.</summary>
<Collection("db")>
Public Class PickerTests

    ''' <summary>A new order of the real form, its supplier chosen when strGys is given.</summary>
    Private Function NewOrder(Optional ByVal strGys As String = "") As ufrmwwOrder
        ' Opens the form the way the order tests do and presses Add, so every caller starts from
        ' an unsaved new order.
        Dim frm As New ufrmwwOrder With {.Tag = "200070"}
        frm.Show() : Pump(300)
        frm.btnAdd.PerformClick()
        ' In this single-line If, both assignments run only when strGys is given.
        If strGys <> "" Then frm.txtGYS.Text = strGys : frm.txtKHJC.Text = "x"
        Return frm
    End Function

    ''' <summary>Runs a control's protected OnXxx as the user's action would.</summary>
    ''' <summary>Picks the row whose cell strCol is strVal in the next picker and takes it with 确定.</summary>
    Private Sub PickRow(ByVal strCol As String, ByVal strVal As String, Optional ByVal rows As List(Of Integer) = Nothing)
        ' The action is registered before the click that opens the modal picker; it records how
        ' many rows the picker offered, and First throws when no row has strVal in that column.
        OnDialog(Of ufrmShowtip)(Sub(f)
                                     If rows IsNot Nothing Then rows.Add(f.dgvMain.Rows.Count)
                                     f.dgvMain.CurrentCell = f.dgvMain.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(strCol).Value.ToString = strVal).Cells(strCol)
                                     f.btnOK.PerformClick()
                                 End Sub)
    End Sub

    ''' <summary>Answers the next file dialog (Mono's own form) with strFile, as a user types it and clicks Open.</summary>
    Private Sub PickFile(ByVal strFile As String)
        ' Polls every 50 ms for a visible form whose type is named DialogForm; the timer is
        ' disposed on the first hit, so the dialog is answered once. It has to be started before
        ' the click that opens the dialog, because its ticks run inside the modal loop.
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType.Name = "DialogForm")
                                 If f Is Nothing Then Exit Sub
                                 tmr.Dispose()
                                 Dim lb As Label = f.Controls.OfType(Of Label).First(Function(l) l.Text.StartsWith("File name"))
                                 ' The file-name box is taken as the plain ComboBox (derived types
                                 ' are excluded by the exact-type check) whose Top is nearest the
                                 ' File name label.
                                 f.Controls.OfType(Of ComboBox).Where(Function(c) c.GetType Is GetType(ComboBox)).OrderBy(Function(c) Math.Abs(c.Top - lb.Top)).First.Text = strFile
                                 f.Controls.OfType(Of Button).First(Function(b) b.Text = "Open").PerformClick()
                             End Sub
        tmr.Start()
    End Sub

    <Fact>
    Public Sub PickerKeyWordNarrowsRowsTicksSeveralAndCancelLeavesNothing()
        UseFreshDb()
        ' thisCheck adds tick boxes for choosing several rows, and thisFilter sets the starting
        ' keyword.
        Dim frm As New ufrmShowtip With {.thisCheck = True, .thisFilter = "五"}
        ' The three index arguments are the column list, the WHERE condition and the ORDER BY
        ' clause; the assigned value names the source that is queried.
        frm.thisSql("供商編號,供商簡稱,電話,cast(稅率 as varchar) 税率,SYSBH", "(BLJG=0)", "order by 供商編號") = "suppliers"
        Dim counts As New List(Of Integer)
        OnDialog(Of ufrmShowtip)(Sub(f)
                                     counts.Add(f.dgvMain.Rows.Count)
                                     f.txtKey.Text = "0769"
                                     counts.Add(f.dgvMain.Rows.Count)
                                     f.txtKey.Text = "%"
                                     counts.Add(f.dgvMain.Rows.Count)
                                     f.txtKey.Text = ""
                                     f.dgvMain.Rows(0).Cells("CheckOk").Value = True
                                     f.dgvMain.Rows(2).Cells("CheckOk").Value = True
                                     f.btnOK.PerformClick()
                                 End Sub)
        frm.ShowDialog()
        ' One row matches the starting filter and still one after 0769; % gives none, so it is not
        ' a match-all wildcard. Once the key is cleared there are enough rows to tick rows 0 and
        ' 2.
        Assert.Equal({1, 1, 0}, counts)
        ' pubTempHash2 holds the ticked rows keyed from 1 in grid order: key 1 is row 0 (SYSBH 1)
        ' and key 2 is row 2 (S003).
        Assert.Equal(2, pubTempHash2.Count)
        Assert.Equal("S003", CType(pubTempHash2(2), DataGridViewRow).Cells("供商編號").Value)
        Assert.Equal("1", CType(pubTempHash2(1), DataGridViewRow).Cells("SYSBH").Value.ToString)
        ' Cancelling a later picker empties pubTempHash2, so nothing from the earlier choice
        ' survives.
        OnDialog(Of ufrmShowtip)(Sub(f) f.btnCanc.PerformClick())
        frm = New ufrmShowtip
        frm.thisSql("供商編號", "(1=1)", "") = "suppliers"
        frm.ShowDialog()
        Assert.Equal(0, pubTempHash2.Count)
    End Sub

    <Fact>
    Public Sub SupplierAndHandlerPickersFillTheirFields()
        UseFreshDb()
        Dim frm As ufrmwwOrder = NewOrder()
        PickRow("供商簡稱", "永兴电镀")
        frm.btnXkh.PerformClick()
        ' A single supplier pick fills eight header fields from that supplier's record.
        Assert.Equal({"S002", "永兴电镀", "0769-22345678", "0769-22345679", "刘小姐", "RMB", "3", "2"},
                     {frm.txtGYS.Text, frm.txtKHJC.Text, frm.txtKHDH.Text, frm.txtKHCZ.Text, frm.txtLLR.Text, frm.txtBB.Text, frm.txtSL.Text, frm.txtKHHM.Text})
        PickRow("供商編號", "S003")
        ' Pressing Enter in the supplier box opens the same picker as the button.
        Raise(frm.txtGYS, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("精工塑胶", frm.txtKHJC.Text)
        Dim rows As New List(Of Integer)
        PickRow("員工姓名", "张伟", rows)
        frm.btnJBR.PerformClick()
        ' The handler picker offers only three rows, because an employee marked as away is left
        ' out.
        Assert.Equal({3}, rows)   ' 王强 (away) is not offered
        Assert.Equal("E015", frm.txtYZBH.Text)
        Assert.Equal("张伟", frm.txtYZMC.Text)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub PartPickerRefusedWithoutSupplierThenSeveralOrOneMatch()
        UseFreshDb()
        Dim frm As ufrmwwOrder = NewOrder()
        frm.btnXsp1.PerformClick()
        ' The part picker is refused until a supplier is set.
        Assert.Equal("先点击[选择厂商]按钮选择外协厂商！", Messages.Last)
        frm.txtGYS.Text = "S001" : frm.txtKHJC.Text = "华达五金"
        Dim rows As New List(Of Integer)
        PickRow("料品编号", "P-2001", rows)
        frm.btnXsp1.PerformClick()
        Assert.Equal({3}, rows)
        Assert.Equal({"P-2001", "固定支架", "80×40×3", "3"}, {frm.txtLPBH0.Text, frm.txtLPMC0.Text, frm.txtLPGG0.Text, frm.lbph0.Text})
        ' With one product left, double-clicking the part box fills the line directly and shows no
        ' picker, which the next assertions check.
        ExecSQL("delete from products where 料品編號<>'P-1002'")
        Raise(frm.txtLPBH0, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal({"P-1002", "齿轮盖", "2"}, {frm.txtLPBH0.Text, frm.txtLPMC0.Text, frm.lbph0.Text})
        Assert.False(Application.OpenForms.OfType(Of ufrmShowtip).Any(Function(f) f.Visible))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub LineInsertRefusedThenAddedKeyFilterAndDelete()
        UseFreshDb()
        Dim frm As ufrmwwOrder = NewOrder("S001")
        frm.txtLPBH0.Text = "P-1001" : frm.txtLPMC0.Text = "齿轮轴" : frm.cmbDW0.Text = "PCS" : frm.txtQGSL0.Text = "5"
        frm.btnUp0.PerformClick()
        ' The processing type has not been chosen yet, so the line is refused with the
        ' required-fields message.
        Assert.Equal("操作错误：零件图号、零件名称、单位、加工工序 是必填项！", Messages.Last)
        frm.cmbJGFS.SelectedIndex = 0 : frm.txtQGSL0.Text = "0"
        frm.btnUp0.PerformClick()
        ' A quantity of 0 adds a second message and no row.
        Assert.Equal(2, Messages.Count)
        Assert.Equal(0, frm.DsMain.Tables("D1").Rows.Count)
        frm.txtQGSL0.Text = "5" : frm.btnUp0.PerformClick()
        Dim row As DataRow = frm.DsMain.Tables("D1").Rows(0)
        ' The first line gets XC 1, and combo index 0 is 车床; after it is added the entry boxes are
        ' cleared.
        Assert.Equal({"1", "P-1001", "齿轮轴", "车床", "5"}, {row("XC").ToString, row("LPBH"), row("LPMC"), row("JGFS"), CDec(row("SL")).ToString})
        Assert.Equal("", frm.txtLPMC0.Text)
        For Each k As Char In "1.-a.-"
            Dim e As New KeyPressEventArgs(k)
            Raise(frm.txtGJ0, "OnKeyPress", e)
            ' The key handler rejects a key by setting Handled, and accepted keys are appended
            ' here as a TextBox would; 1, the first . and the first - are accepted, and a and the
            ' repeated . and - are refused.
            If Not e.Handled Then frm.txtGJ0.AppendText(k)
        Next
        ' The leading 0 was not typed, so it was already in the box.
        Assert.Equal("01.-", frm.txtGJ0.Text)
        frm.dgvMain.CurrentCell = frm.dgvMain.Rows(0).Cells("LPBH")
        frm.btnDelnow0.PerformClick()
        ' Removing a line only takes effect in the database when the order is saved.
        Assert.Equal("提示：点击[存储]按钮以后删除才会生效", Messages.Last)
        Assert.Equal(0, frm.dgvMain.Rows.Count)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub LineAmountGridAmountTotalAndCapitalFigures()
        UseFreshDb()
        Dim frm As ufrmwwOrder = NewOrder("S001")
        frm.txtLPBH0.Text = "P-1002" : frm.txtLPMC0.Text = "齿轮盖" : frm.cmbDW0.Text = "PCS" : frm.cmbJGFS.SelectedIndex = 2
        frm.txtGJ0.Text = "1.234" : frm.txtQGSL0.Text = "-"
        ' A quantity of "-" gives an amount of 0, and the insert is refused.
        Assert.Equal("0", frm.txtGE0.Text)
        frm.btnUp0.PerformClick()
        Assert.Equal("操作错误：零件图号、零件名称、单位、加工工序 是必填项！", Messages.Last)
        frm.txtQGSL0.Text = "3"
        ' 1.234 × 3 = 3.702, which is shown as 3.7.
        Assert.Equal("3.7", frm.txtGE0.Text)
        frm.btnUp0.PerformClick()
        frm.dgvMain.CurrentCell = frm.dgvMain.Rows(0).Cells("SL")
        frm.dgvMain.BeginEdit(True)
        frm.dgvMain.EditingControl.Text = "1000"
        frm.dgvMain.EndEdit()
        Pump(100)
        ' Committing the quantity edit moves the current cell on to JE, and JE becomes 1.234 ×
        ' 1000 = 1234, which is also the total.
        Assert.Equal("JE", frm.dgvMain.CurrentCell.OwningColumn.Name)
        Assert.Equal(1234D, CDec(frm.dgvMain.Rows(0).Cells("JE").Value))
        Assert.Equal(1234D, CDec(frm.txtXX.Text))
        Assert.Equal("壹仟贰佰叁拾肆元整", frm.txtDX.Text)
        frm.dgvMain.Rows(0).Cells("DJ").Value = 0.5
        ' Changing the price to 0.5 gives 0.5 × 1000 = 500, and the capital figures follow.
        Assert.Equal("伍佰元整", frm.txtDX.Text)
        frm.dgvMain.Rows(0).Cells("SL").Value = 10.05
        Assert.Equal(5.025D, CDec(frm.txtXX.Text))
        ' 0.5 × 10.05 = 5.025 is kept unrounded in the total, while the capital figures round it
        ' up to 5.03.
        Assert.Equal("伍元零叁分", frm.txtDX.Text)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub TypeListAddsChangesDeletesAndCombosReload()
        UseFreshDb()
        Dim frm As ufrmwwOrder = NewOrder()
        Dim vals As New List(Of String), blHidden As Boolean
        ' The steps are posted, so that the dialog's message boxes get answered.
        OnDialog(Of ufrmType)(Sub(f) f.BeginInvoke(New MethodInvoker(
            Sub()
                ' The grid is read before any change: four types, with VAL2 hidden.
                vals.AddRange(f.dgvMain.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("VAL").Value.ToString))
                blHidden = Not f.dgvMain.Columns("VAL2").Visible
                ' Saving a freshly added empty row produces the required-value message; that row,
                ' row 4, is then named 抛光, row 0 is renamed, and row 3 is deleted after a
                ' confirmation.
                f.btnAdd.PerformClick()
                f.btnSave.PerformClick()
                f.dgvMain.Rows(4).Cells("VAL").Value = "抛光"
                f.dgvMain.Rows(0).Cells("VAL").Value = "数控车床"
                f.dgvMain.CurrentCell = f.dgvMain.Rows(3).Cells("VAL")
                f.btnDel.PerformClick()
                f.btnSave.PerformClick()
                f.btnClose.PerformClick()
            End Sub)))
        frm.btnJGFS.PerformClick()
        Assert.Equal({"车床", "铣床", "电镀", "喷涂"}, vals)
        Assert.True(blHidden)
        Assert.Equal({"[加工工序]不能为空", "是否删除[喷涂]?"}, Messages)
        Assert.Equal({"铣床", "电镀", "数控车床", "抛光"}.OrderBy(Function(s) s), frm.cmbJGFS.Items.Cast(Of String).OrderBy(Function(s) s))
        ' The grid's combo column is reloaded as well and holds the same four types as cmbJGFS.
        Assert.Equal(4, CType(frm.dgvMain.Columns("JGFS"), DataGridViewComboBoxColumn).Items.Count)
        ' The new type is given code BC005, and the renamed and deleted values are gone from
        ' tbsystyp.
        Assert.Equal("BC005", Scalar("select bh from tbsystyp where val='抛光'"))
        Assert.Equal(0L, CLng(Scalar("select count(*) from tbsystyp where val in ('车床','喷涂')")))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub DateButtonsFillTheirBoxes()
        UseFreshDb()
        Dim frm As ufrmwwOrder = NewOrder()
        For Each pair In {Tuple.Create(frm.btnSXRQ, frm.txtCGRQ), Tuple.Create(frm.btnYJRQ, frm.txtYJRQ), Tuple.Create(frm.btnYQRQ, frm.txtYQRQ)}
            OnDialog(Of Form)(Sub(f)
                                  Dim cal As MonthCalendar = f.Controls.OfType(Of MonthCalendar).Single
                                  cal.SetDate(#3/4/2025#)
                                  ' SetDate alone does not reach the form, so DateSelected is
                                  ' raised; each date button writes the chosen day into its paired
                                  ' box as yyyy-MM-dd.
                                  Raise(cal, "OnDateSelected", New DateRangeEventArgs(#3/4/2025#, #3/4/2025#))
                              End Sub)
            pair.Item1.PerformClick()
            Assert.Equal("2025-03-04", pair.Item2.Text)
        Next
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub HeaderAttachmentUploadsIntoLineAndClears()
        UseFreshDb()
        Dim frm As ufrmwwOrder = NewOrder("S001")
        frm.txtLPBH0.Text = "P-1001" : frm.txtLPMC0.Text = "齿轮轴" : frm.cmbDW0.Text = "PCS" : frm.cmbJGFS.SelectedIndex = 0 : frm.txtQGSL0.Text = "1"
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath, "图纸A.txt")
        IO.File.WriteAllText(strFile, "drawing A")
        PickFile(strFile)
        ' The file is held open for reading by another stream with FileShare.Read, so the upload
        ' succeeds only if it opens the file for reading alone.
        Using fsOther As New IO.FileStream(strFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read)   ' open in another program
            frm.btnT1.PerformClick()
        End Using
        ' The button shows the file name, and its Tag holds the stored fileid.
        Assert.Equal({"图纸A.txt", "1"}, {frm.btnT1.Text, frm.btnT1.Tag.ToString})
        Assert.Equal("drawing A", Text.Encoding.UTF8.GetString(CType(Scalar("select files from tbwwfile where fileid=1"), Byte())))
        PickFile(strFile)
        frm.btnT2.PerformClick()
        ' The first click uploads the file and the second asks to clear it; clearing restores the
        ' button's caption, sets Tag to 0 and removes that upload's row, so only fileid 1 remains.
        frm.btnT2.PerformClick()
        Assert.Equal("是否清除此文件?", Messages.Last)
        Assert.Equal({"上传文件", "0"}, {frm.btnT2.Text, frm.btnT2.Tag.ToString})
        Assert.Equal(1L, CLng(Scalar("select count(*) from tbwwfile")))
        frm.btnUp0.PerformClick()
        ' Adding the line copies the header attachments into T21/T11 and T22/T12.
        Assert.Equal({"图纸A.txt", "1", "", "0"}, {"T21", "T11", "T22", "T12"}.Select(Function(c) frm.DsMain.Tables("D1").Rows(0)(c).ToString))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub LineAttachmentUploadsDownloadsOpensClearsAndIsRefusedWhenApproved()
        UseFreshDb()
        Dim strLog As String = IO.Path.GetTempFileName
        Environment.SetEnvironmentVariable("RALBETRA_OPENED", strLog)
        ' With stubs/opener first on PATH, the program that opens downloaded files is found there;
        ' it writes the opened path to the log file named by the variable set just before.
        Environment.SetEnvironmentVariable("PATH", IO.Path.Combine(RepoDir, "stubs/opener") & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath, "drawB.txt")
        IO.File.WriteAllText(strFile, "drawing B")
        Dim frm As ufrmwwOrder = NewOrder("S001")
        frm.txtYJRQ.Text = "2025-01-01"
        frm.txtLPBH0.Text = "P-1001" : frm.txtLPMC0.Text = "齿轮轴" : frm.cmbDW0.Text = "PCS" : frm.cmbJGFS.SelectedIndex = 0 : frm.txtQGSL0.Text = "1"
        frm.btnUp0.PerformClick()
        frm.btnSave.PerformClick()
        ' Sets the current cell and raises OnCellClick on row 0, as a user's click on that cell
        ' would.
        Dim clickCell = Sub(strCol As String)
                            frm.dgvMain.CurrentCell = frm.dgvMain.Rows(0).Cells(strCol)
                            Raise(frm.dgvMain, "OnCellClick", New DataGridViewCellEventArgs(frm.dgvMain.Columns(strCol).Index, 0))
                        End Sub
        PickFile(strFile)
        clickCell("T22")
        Assert.Equal({"drawB.txt", "1"}, {frm.dgvMain.Rows(0).Cells("T22").Value.ToString, frm.dgvMain.Rows(0).Cells("T12").Value.ToString})
        ' On T22 the first click uploaded the file, and this second click downloads it into
        ' TempData under the startup path and opens it.
        clickCell("T22")
        Dim strOut As String = IO.Path.Combine(Application.StartupPath, "TempData", "drawB.txt")
        Assert.Equal("drawing B", IO.File.ReadAllText(strOut))
        Dim datEnd As Date = Now.AddSeconds(5)
        ' The opener runs as a separate process, so the log is polled for up to five seconds.
        Do While IO.File.ReadAllText(strLog) = "" And Now < datEnd : Pump(100) : Loop
        Assert.EndsWith("TempData/drawB.txt", IO.File.ReadAllText(strLog).Trim)
        ' A file cleared elsewhere: the failed download is reported, with no success question after it.
        PickFile(strFile)
        clickCell("T21")
        ' Deleting fileid 2 (the T21 upload) from the table makes the next download fail.
        ExecSQL("delete from tbwwfile where fileid=2")
        Dim intMsg As Integer = Messages.Count
        clickCell("T21")
        Assert.Equal("你想下载此文件?", Messages(intMsg))
        ' Exactly two messages appear: the download question and the failure report, with no
        ' success question after it.
        Assert.Equal(intMsg + 2, Messages.Count)
        ' 下载? No, then 清除? Yes
        Answer = DialogResult.No
        Dim n As Integer = Messages.Count
        Dim flip As New Timer With {.Interval = 10}
        AddHandler flip.Tick, Sub()
                                  ' The first question is answered No; once a new message has
                                  ' appeared the timer switches Answer to Yes, so the clear
                                  ' question that follows is answered Yes.
                                  If Messages.Count > n Then Answer = DialogResult.Yes : flip.Dispose()
                              End Sub
        flip.Start()
        clickCell("T22")
        Assert.Equal("你想清除此文件?", Messages.Last)
        Assert.Equal("", frm.dgvMain.Rows(0).Cells("T22").Value.ToString)
        Assert.Equal(0L, CLng(Scalar("select count(*) from tbwwfile")))
        frm.btnChk.DropDownItems(0).PerformClick()
        Assert.Equal("已审核", frm.txtSHZT.Text)
        ' After approval, clicking an attachment cell is refused with a warning.
        clickCell("T22")
        Assert.Equal("警告:已经审核的加工订单不许修改！", Messages.Last)
        frm.Dispose()
    End Sub

End Class
