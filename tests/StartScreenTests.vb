''' <summary>The start screen ufrmsysFace_WW inside ufrmMain: rights, module events, message hint, ShowHint, notices, updater.</summary>
<Collection("db")>
Public Class StartScreenTests

    ''' <summary>Opens the main window, which opens the start screen, and returns the start screen.</summary>
    Private Function OpenFace(Optional ByRef frmMain As ufrmMain = Nothing) As ufrmsysFace_WW
        ' Returning the main window through ByRef lets callers close it or check it; the start
        ' screen has to be the only MDI child it opens.
        frmMain = New ufrmMain
        frmMain.Show()
        Pump(500)
        Return CType(frmMain.MdiChildren.Single, ufrmsysFace_WW)
    End Function

    Private Function Hints() As List(Of ufrmHint)
        Return Application.OpenForms.OfType(Of ufrmHint).ToList
    End Function

    <Fact>
    Public Sub RightsOnOpen()
        UseFreshDb()
        Dim frmMain As ufrmMain = Nothing
        Dim face As ufrmsysFace_WW = OpenFace(frmMain)
        ' The default login enables every button on the panel.
        Assert.True(face.pnlButton.Controls.OfType(Of Button).All(Function(b) b.Enabled))
        frmMain.Close()
        LoginAs("USR01")   ' granted 200070 through its group
        face = OpenFace()
        ' Under USR01 an enabled button's text is empty, while each of the seven disabled buttons
        ' reads 已被禁用.
        Assert.True(face.btnOrder.Enabled) : Assert.Equal("", face.btnOrder.Text)
        Assert.False(face.Button3.Enabled) : Assert.Equal("已被禁用", face.Button3.Text)
        Assert.True(face.btnGBDD.Enabled)
        Assert.Equal(7, face.pnlButton.Controls.OfType(Of Button).Count(Function(b) Not b.Enabled))
    End Sub

    <Fact>
    Public Sub ModuleButtonsAndReportRows()
        UseFreshDb()
        Dim frmMain As ufrmMain = Nothing
        Dim face As ufrmsysFace_WW = OpenFace(frmMain)
        Assert.Equal({"1", "2", "3"}, face.lvReport.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        face.Button3.PerformClick()   ' 200060 and report row 250080 are not registered
        face.lvReport.Items(0).Selected = True
        Raise(face.lvReport, "OnDoubleClick")
        ' Both the unregistered button and the report row produce the same error message, and no
        ' form is opened.
        Assert.Equal({"执行功能时出错！", "执行功能时出错！"}, Messages)
        Assert.Single(frmMain.MdiChildren)
        face.btnOrder.PerformClick()
        Pump(500)
        ' The order button opens ufrmwwOrder with Tag 200070 as another MDI child.
        Assert.Contains(frmMain.MdiChildren, Function(f) f.GetType.Name = "ufrmwwOrder" AndAlso f.Tag = "200070")
    End Sub

    <Fact>
    Public Sub HintOnOpenOnlyWithUnreadMessage()
        UseFreshDb()
        Dim frmMain As ufrmMain = Nothing
        Dim face As ufrmsysFace_WW = OpenFace(frmMain)
        Assert.Empty(Hints)
        ' With no unread message there is no hint window, and mySmsTask is Nothing.
        Assert.Null(face.mySmsTask)
        frmMain.Close()
        ' An active message for every employee, delivered while it has no log row of its own.
        Scalar("insert into tbsyssms (sysbh,flag,qtxt,htxt,wsel,wjg) values (7,1,N'请审核订单',N'DD001',N'select @intOutput=count(ITEMID) from tbsyssmslog where EMPID=#@EMPID# AND SMSBH=07','0')")
        face = OpenFace()
        Dim hint As ufrmHint = Hints.Single
        Assert.Equal("1条新消息  [点击内容查看下一条]", hint.myTitleText)
        Assert.Equal("请审核订单DD001", hint.lblText.Text)
        Assert.True(hint.TopMost) : Assert.False(hint.ShowInTaskbar)
        Assert.Same(hint, face.mySmsTask)
        Assert.Equal(1L, CLng(Scalar("select count(*) from tbsyssmslog where empid=1 and smsbh=7")))
    End Sub

    <Fact>
    Public Sub ShowHintAddsMessageHintShowsReadsAndCloses()
        UseFreshDb()
        Dim frmMain As ufrmMain = Nothing
        Dim face As ufrmsysFace_WW = OpenFace(frmMain)
        Assert.True(face.ShowHint("第一条", 1))
        Dim hint As ufrmHint = Hints.Single
        Assert.Equal("第一条", hint.lblText.Text)
        Assert.True(face.ShowHint("第二条", 1))
        ' A second ShowHint reuses the open hint window: it shows the newest text and counts two
        ' messages.
        Assert.Same(hint, Hints.Single)
        Assert.Equal("第二条", hint.lblText.Text)
        Assert.Equal("2条新消息  [点击内容查看下一条]", hint.myTitleText)
        Assert.Equal(2L, CLng(Scalar("select count(*) from tbsyssmslog where empid=1")))   ' spSMS ran twice, one row each
        ' Each click on the text marks the message shown as read (hj=1) and steps to the next; the
        ' click on the last message closes the window and clears mySmsTask.
        Raise(hint.lblText, "OnClick")
        Assert.Equal("第一条", hint.lblText.Text)
        Assert.Equal("1条新消息  [点击内容查看下一条]", hint.myTitleText)
        Assert.Equal("第二条", Scalar("select s.qtxt from tbsyssmslog l join tbsyssms s on s.sysbh=l.smsbh where l.hj=1"))
        Raise(hint.lblText, "OnClick")
        Assert.Empty(Hints)
        Assert.Null(face.mySmsTask)
        Assert.True(face.ShowHint("第三条", 1))
        Assert.Equal("第三条", Hints.Single.lblText.Text)
        frmMain.Close()
        ' With the main window closed, ShowHint returns False.
        Assert.False(face.ShowHint("第四条", 1))   ' no screen open
    End Sub

    <Fact>
    Public Sub MessageToOneUserReachesOnlyThatUser()
        UseFreshDb()
        Dim frmMain As ufrmMain = Nothing
        Dim face As ufrmsysFace_WW = OpenFace(frmMain)
        Assert.False(face.ShowHint("给张伟", 15))      ' USR01's employee 15; the sender gets nothing
        Assert.Empty(Hints)
        frmMain.Close()
        ' A message sent to employee 15 writes a log row only for 15, so the sender sees nothing
        ' even after logging in again.
        OpenFace(frmMain)                                ' the sender logs in again
        Assert.Empty(Hints)
        frmMain.Close()
        LoginAs("USR01")
        OpenFace()
        Assert.Equal("给张伟", Hints.Single.lblText.Text)
        Assert.Equal("15", readValue(Scalar("select string_agg(empid::text, ',') from tbsyssmslog"), ""))
    End Sub

    <Fact>
    Public Sub NoticesAndUpdaterAnsweredNo()
        UseFreshDb()
        Dim frmMain As ufrmMain = Nothing
        Dim face As ufrmsysFace_WW = OpenFace(frmMain)
        Raise(face.btnTrant, "OnClick")   ' hidden in the designer, so PerformClick does nothing
        Raise(face.btn14, "OnClick")
        Answer = DialogResult.No
        ' Answering No to the updater question keeps the main window open.
        face.btn_1LRF.PerformClick()
        Assert.Equal({"本功能仅适用于网络版", "本功能仅适用于网络版", "启动升级程序需要先关闭本程序,是否继续?"}, Messages)
        Assert.True(frmMain.Visible)
    End Sub

End Class
