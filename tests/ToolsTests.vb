''' <summary>The start screen's tools: parameters, backup, password, lock, messages, closing orders.</summary>
<Collection("db")>
Public Class ToolsTests

    ''' <summary>
    ''' Reads one parameter from tbsystyp by its kind; a missing kind comes back as "".
    ''' </summary>
    Private Function Param(ByVal strKind As String) As String
        Return getFieldValue("tbsystyp", "val", " where kind=N'" & strKind & "'")
    End Function

    <Fact>
    Public Sub ParamsSavedAndReadByPrintHeader()
        UseFreshDb()
        ' With this row removed, the save below must insert it, not only update the rows that
        ' exist.
        Scalar("delete from tbsystyp where kind='委外价格'")   ' a missing row is inserted
        Dim frm As New ufrmCwParam
        frm.Show()
        frm.txtGSDH.Text = "0755-1234" : frm.txtWWJG.Text = "含税"
        frm.txtGSMC.Text = "深圳测试有限公司"
        frm.btnSave.PerformClick()
        frm.Dispose()
        Assert.Equal("深圳测试有限公司", Param("公司名称"))
        Assert.Equal("0755-1234", Param("公司电话"))
        Assert.Equal("含税", Param("委外价格"))
        ' A count of 1 shows that saving an existing kind changes its row instead of adding a
        ' duplicate.
        Assert.Equal(1L, CLng(Scalar("select count(*) from tbsystyp where kind='公司名称'")))
        ' A new form reads the saved values back when shown.
        frm = New ufrmCwParam
        frm.Show()
        Assert.Equal("深圳测试有限公司", frm.txtGSMC.Text)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub BackupChangeRestoreBringsRowBack()
        UseFreshDb()
        Dim strFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "ralbetra_tools_test.bak")
        ' Removes any leftover file so that the File.Exists check proves doBackup wrote it.
        IO.File.Delete(strFile)
        Dim frm As New ufrmXBak
        frm.Show()
        Assert.True(frm.doBackup(strFile))
        Assert.True(IO.File.Exists(strFile))
        Scalar("delete from tbsysuser where yhgh='USR01'")
        ' The closer answers doRestore's message box with No, so it returns False and the deleted
        ' row stays gone.
        Answer = DialogResult.No
        Assert.False(frm.doRestore(strFile))
        Assert.Equal("", getFieldValue("tbsysuser", "yhgh", "where yhgh='USR01'"))
        Answer = DialogResult.Yes
        Assert.True(frm.doRestore(strFile))
        Assert.Equal("USR01", getFieldValue("tbsysuser", "yhgh", "where yhgh='USR01'"))
        frm.Dispose()
        IO.File.Delete(strFile)
    End Sub

    <Fact>
    Public Sub PasswordChangeRefusedThenAccepted()
        UseFreshDb()
        ' Switches the login to USR01, so the form changes that user's password. The SYS01 check
        ' at the end shows other users keep theirs.
        LoginAs("USR01")
        Dim frm As New ufrmXPwd
        frm.Show()
        frm.txtOld.Text = "wrong" : frm.txtNew.Text = "new1" : frm.txtNew2.Text = "new1"
        frm.btnOK.PerformClick()
        ' The second try fixes the old password but mismatches the confirmation. Both refusals are
        ' recorded in order and the stored password is unchanged.
        frm.txtOld.Text = "user" : frm.txtNew2.Text = "new2"
        frm.btnOK.PerformClick()
        Assert.Equal({"原密码不正确！", "两次输入的新密码不一致！"}, Messages)
        Assert.Equal("user", Scalar("select pwd from tbsysuser where yhgh='USR01'"))
        frm.txtNew2.Text = "new1"
        frm.btnOK.PerformClick()
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.Equal("new1", Scalar("select pwd from tbsysuser where yhgh='USR01'"))
        Assert.Equal("admin", Scalar("select pwd from tbsysuser where yhgh='SYS01'"))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub LockRefusedThenReleased()
        UseFreshDb()
        Dim frm As New ufrmXLck
        frm.Show()
        ' Closing the lock form is refused; it stays visible until the right password is given.
        frm.Close()
        Assert.True(frm.Visible)
        frm.txtPwd.Text = "wrong"
        frm.btnOK.PerformClick()
        Assert.True(frm.Visible)
        Assert.Equal({"密码错误，无法解锁！"}, Messages)
        ' The password of SYS01, the user UseFreshDb logged in, releases the lock.
        frm.txtPwd.Text = "admin"
        frm.btnOK.PerformClick()
        Assert.False(frm.Visible)
    End Sub

    <Fact>
    Public Sub MessageSentShowsInListAndHintCount()
        UseFreshDb()
        Dim face As New ufrmsysFace_WW
        face.Show()
        ' The start screen is opened first so that its message count can be checked after sending.
        Pump(200)
        Dim frm As New ufrmSMS
        frm.Show()
        ' An empty message is refused with a message box before anything is sent.
        frm.btnSend.PerformClick()
        Assert.Equal({"请输入消息内容！"}, Messages)
        frm.cmbUser.SelectedIndex = 0      ' every user
        frm.txtMsg.Text = "明天九点开会"
        frm.btnSend.PerformClick()
        Assert.Contains(frm.dgvSMS.Rows.Cast(Of DataGridViewRow), Function(r) CStr(r.Cells("TXT").Value) = "明天九点开会" AndAlso CStr(r.Cells("ZT").Value) = "未读")
        Assert.Equal("1", face.mySmsCount)
        ' A successful send clears the text box.
        Assert.Equal("", frm.txtMsg.Text)
        frm.Dispose()
        face.Dispose()
    End Sub

    <Fact>
    Public Sub ClosingOrderSetsExpAndQxsl()
        UseFreshDb()
        ' Two orders with one detail line each. Only WW-T1 has received, returned and cancelled
        ' amounts.
        Scalar("insert into tbwword (sysbh, ddno, ddrq, khjc) values (9001, 'WW-T1', '2024-05-10', '华达五金'), (9002, 'WW-T2', '2024-05-10', '永兴电镀')")
        Scalar("insert into tbwwordet (bh, ddno, sl, yrkl, tcsl, qxsl) values (9001, 'WW-T1', 100, 60, 5, 10), (9002, 'WW-T2', 50, 0, 0, 0)")
        Dim frm As New ufrmClose
        frm.Show()
        Assert.Equal(2, frm.dgvOrder.Rows.Count)
        frm.btnGB.PerformClick()
        Assert.Equal({"请先勾选要关闭的订单！"}, Messages)
        ' Ticks only WW-T1, so the second click closes that order alone.
        frm.dgvOrder.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("DDNO").Value) = "WW-T1").Cells("XZ").Value = True
        frm.btnGB.PerformClick()
        ' Only the closed order changes: exp becomes "9" and qxsl becomes 45, which is sl 100 less
        ' yrkl 60 plus tcsl 5, while the earlier 10 is not kept. WW-T2 keeps 0 in both.
        Assert.Equal("9", Scalar("select exp from tbwword where sysbh=9001"))
        Assert.Equal("0", Scalar("select exp from tbwword where sysbh=9002"))
        Assert.Equal(45D, CDec(Scalar("select qxsl from tbwwordet where bh=9001")))
        Assert.Equal(0D, CDec(Scalar("select qxsl from tbwwordet where bh=9002")))
        ' The closed order drops out of the grid, leaving only WW-T2.
        Assert.Equal("WW-T2", CStr(frm.dgvOrder.Rows.Cast(Of DataGridViewRow).Single.Cells("DDNO").Value))
        frm.Dispose()
        ' Closing also stores the status, the logged-in user's number and name, and a true flag.
        Assert.Equal("已关闭|SYS01|系统管理员|true", readValue(Scalar("select qrzt||'|'||qrgh||'|'||qrnam||'|'||qrpic from tbwword where sysbh=9001"), ""))
        ' The order form shows it closed, and 反关闭 reopens it.
        Dim frmOrder As New ufrmwwOrder With {.Tag = "200070"}
        ' The pump lets the order list load before a row is picked from it.
        frmOrder.Show() : Pump(300)
        frmOrder.dgvView.CurrentCell = frmOrder.dgvView.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("DDNO").Value) = "WW-T1").Cells("DDNO")
        ' The double click, raised as a user's would be, loads the current row's order into the
        ' detail fields.
        Raise(frmOrder.dgvView, "OnDoubleClick")
        Assert.Equal("已关闭", frmOrder.txtQRZT.Text)
        Assert.True(frmOrder.picQR.Visible)
        ' Reopening sets the status back and returns exp and qxsl to 0, so the 45 from closing is
        ' cleared.
        frmOrder.btnUnChk.DropDownItems(1).PerformClick()
        Assert.Equal("未关闭|0|0", readValue(Scalar("select qrzt||'|'||exp||'|'||qxsl::int from tbwword join tbwwordet on bh=sysbh where sysbh=9001"), ""))
        frmOrder.Dispose()
    End Sub

End Class
