' Runs the main dashboard form. When the form is shown, it disables the button panel for
' non-administrators and re-enables only the modules that tbsystrant grants. It then fills a fixed
' report list and runs the spSMS procedure to decide whether a message hint window should appear.
' Most buttons turn their Tag code into a form name through tbsysmenusub and open that form
' through the active ufrmMain; the others open dialogs, URLs or the updater, or restart the
' program. ShowHint reaches this form only through frmAccept, which Shown sets and FormClosed
' clears, and each caller sets mySmsCount before it creates or reads mySmsTask.
Imports MicoLibrary
Imports MicoLibrary.sysUtils

Public Class ufrmsysFace_WW

    ''' <summary>
    ''' Holds the message hint window; it stays Nothing until an unread message count above zero is
    ''' found.
    ''' </summary>
    Private task As ufrmHint
    ''' <summary>
    ''' Holds the unread message count as text, exactly as the count query returned it; the hint
    ''' title is built from this value.
    ''' </summary>
    Private smsCount As String
    Public Property mySmsCount() As String
        Get
            Return smsCount
        End Get
        Set(ByVal Value As String)
            smsCount = Value

        End Set
    End Property
    ''' <summary>
    ''' Reading this property also rewrites the hint's title from mySmsCount, so the count must be
    ''' set before the task is read, or the title shows the old number.
    ''' </summary>
    Public Property mySmsTask() As ufrmHint
        Get
            If task IsNot Nothing Then
                task.myTitleText = sysUtils.readValue(mySmsCount + "条新消息  [点击内容查看下一条]", ShowTyp)
            End If
            Return task
        End Get
        Set(ByVal value As ufrmHint)
            task = value
        End Set
    End Property

    ''' <summary>
    ''' Only an administrator (pubEmpTrant "1") keeps the buttons as designed; every other user
    ''' starts with all panel buttons disabled and gets back only the granted ones.
    ''' </summary>
    Private Sub ufrmsysFace_WW_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If sysUtils.pubEmpTrant = "1" Then '管理员可以全部使用
        Else
            ' Controls that are not Buttons are skipped, so labels and other panel controls keep
            ' their state and text.
            For Each ctl As Control In pnlButton.Controls
                If Not ctl.GetType.Name = "Button" Then
                    Continue For
                End If
                ctl.Enabled = False
                ctl.Text = sysUtils.readValue("已被禁用", ShowTyp)
            Next
            Dim strSql As String
            ' Selects visible module codes by two routes: user grants (isgrp=0) tied to the
            ' employee's group and user id when isusrtrt=1, or group grants (isgrp=1) to the
            ' employee's group when isgrptrt=1. The employee number is quoted through AddYh.
            strSql = "select modbh,show from tbsystrant where " & _
                "( (( (((show=1) and (isgrp=0) and (trtid in (select grpid from tbsysuser where (yhgh=" & AddYh(sysUtils.pubEmpNo, 3) & "))) and " & _
                "(grpusrid in (select yhid from tbsysuser where (yhgh=" & AddYh(sysUtils.pubEmpNo, 3) & ") and (isusrtrt=1))))    "
            strSql = strSql & "or ((show=1) and (isgrp=1) and (grpusrid in (select grpid from tbsysuser where (yhgh=" & AddYh(sysUtils.pubEmpNo, 3) & ") and (isgrptrt=1)))))" & _
                " ))" & _
                "  )" & _
                " order by modbh"
            ExecSQL(strSql, True, pubRead1, True, pubComm1)
            ' For each granted module row, every button whose Tag equals modbh is enabled and its
            ' text is cleared; all other controls keep their current Enabled and Text because IIf
            ' returns their own values.
            While pubRead1.Read
                For Each ctl As Control In pnlButton.Controls
                    ctl.Enabled = IIf(ctl.GetType.Name = "Button" And readValue(ctl.Tag, "") = readValue(pubRead1.GetValue(0), ""), _
                                                pubEmpTrant = "1" Or readValue(pubRead1.GetValue(1), ""), _
                                                ctl.Enabled)
                    ctl.Text = IIf(ctl.GetType.Name = "Button" And readValue(ctl.Tag, "") = readValue(pubRead1.GetValue(0), ""), _
                                                IIf(pubEmpTrant = "1" Or readValue(pubRead1.GetValue(1), ""), "", ctl.Text), _
                                                ctl.Text)
                Next
            End While
            ' This button is enabled for every non-administrator, whatever the grant query
            ' returns.
            btnGBDD.Enabled = True : btnGBDD.Text = ""
        End If
        '显示报表
        lvReport.Items.Clear()
        ' Each report row gets a 1-based number from its index; the first row is 1. The sixth
        ' subitem holds the module code that lvReport_DoubleClick looks up.
        Dim lvTmp As ListViewItem
        lvTmp = lvReport.Items.Add("")
        lvTmp.Text = lvTmp.Index + 1
        ' Subitems fill columns 1 to 6 in order: name, description, type, how to open it, a date,
        ' and the module code at SubItems(6).
        lvTmp.SubItems.Add(readValue("加工单价一览表", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("查询加工价格信息", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("内置", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("双击", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("2014-01-01", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("250080", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)

        lvTmp = lvReport.Items.Add("")
        lvTmp.Text = lvTmp.Index + 1
        lvTmp.SubItems.Add(readValue("加工单不良率统计", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("查询加工不良信息", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("内置", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("双击", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("2014-01-01", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("250070", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)

        lvTmp = lvReport.Items.Add("")
        lvTmp.Text = lvTmp.Index + 1
        lvTmp.SubItems.Add(readValue("厂商资质动态评估表", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("委外厂商评分对比", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("内置", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("双击", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("2014-01-01", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)
        lvTmp.SubItems.Add(readValue("250060", ShowTyp), Color.Black, lvReport.BackColor, lvReport.Font)

        '------------------判断是否有短信需要提示-------------------------------------
        Dim sysbhPar As New OleDb.OleDbParameter
        ' @sysbh 0 is passed, not a specific message number.
        sysbhPar.ParameterName = "@sysbh"
        sysbhPar.Size = 20
        sysbhPar.OleDbType = OleDb.OleDbType.BigInt
        sysbhPar.Direction = ParameterDirection.Input
        sysbhPar.Value = 0
        Dim empidPar As New OleDb.OleDbParameter
        empidPar.ParameterName = "@empid"
        empidPar.Size = 20
        empidPar.OleDbType = OleDb.OleDbType.Integer
        empidPar.Direction = ParameterDirection.Input
        ' An empty pubEmpId is sent as "0", so the Integer parameter still gets a number.
        empidPar.Value = IIf(pubEmpId = "", "0", pubEmpId) '+给pubEmpId转换出0，将pubEmpid为"null"
        Dim strPar As New OleDb.OleDbParameter
        strPar.ParameterName = "@str"
        strPar.OleDbType = OleDb.OleDbType.VarChar
        strPar.Direction = ParameterDirection.Output
        strPar.Size = 30
        strPar.Value = "" '+必须先给VALUE属性赋初值后才可以使用
        ' The @str output value is never read afterwards; only what spSMS does in the database
        ' matters here.
        exeProc("spSMS", False, sysbhPar, empidPar, strPar)
        ' Registers this form so that ShowHint, called from elsewhere, can update its hint;
        ' FormClosed clears it again.
        frmAccept = Me
        ' Counts today's log rows for this employee that have isxtold, issjold and hj all null or
        ' 0. The "0" prefix keeps the SQL valid when pubEmpId is empty: "" gives empid=0 and "12"
        ' gives empid=012, which is 12.
        pubStrTmp3 = readValue(getFieldValue("tbsyssmslog", "count(itemid)", "where (isnull(isxtold,0)=0) and (isnull(issjold,0)=0) and (empid=0" & pubEmpId & ") and (dat=convert(varchar,getdate(),23)) and isnull(hj,0)=0 "), "")
        ' An empty count result is treated as 0, and then no hint window is created.
        If CDbl(IIf(pubStrTmp3 = "", "0", pubStrTmp3)) <= 0 Then
            Exit Sub
        Else
            ' The count is stored before the hint is created, so the first read of mySmsTask gets
            ' the right title.
            mySmsCount = pubStrTmp3
            mySmsTask = New ufrmHint
        End If
    End Sub

    Private Sub tvMain_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
    End Sub
    Private Sub btnJC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub lvFunc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Enter routes to the same handler as a double-click.
    ''' </summary>
    Private Sub lvFunc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            lvFunc_DoubleClick(sender, Nothing)
        End If
    End Sub
    Private Sub btn_1TB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.pnlClient.Focus()
        ShellOpen("http://shop.example")
    End Sub
    ''' <summary>
    ''' One handler serves all these buttons; each button's Tag holds the event code for its module.
    ''' </summary>
    Private Sub btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn13.Click, btn21_BM.Click, btn22_RY.Click, btn24.Click, btn42_YMJZ.Click, btn52_KMZB.Click, btn32.Click, Button5.Click, Button3.Click, Button6.Click, btn23.Click, btnOrder.Click, btnFJGF.Click, Button7.Click
        Me.pnlClient.Focus()
        ' The form is captured before anything else and later cast to ufrmMain, so the active form
        ' must be the main window, or the cast throws.
        Dim frmA As Form = Form.ActiveForm
        If Not sender.GetType.Name = "Button" Then Exit Sub
        ' The "0" prefix keeps the WHERE clause valid when the Tag is empty: an empty Tag gives
        ' event=0, and no matching row leads to the error message below.
        Dim strDbfNam As String = sysUtils.getFieldValue("tbsysmenusub", "frmnam", "where event=0" & readValue(sender.Tag, ""))
        If strDbfNam.Trim = "" Then MsgBox(readValue("执行" & "功能时出错！", ShowTyp)) : Exit Sub
        ' The stored form name is taken as a class in the RALBETRA namespace.
        CType(frmA, ufrmMain).ShowForm(frmA, "RALBETRA." & strDbfNam, readValue(sender.Tag, ""), False)
    End Sub

    ''' <summary>
    ''' Only an administrator may open the parameter dialog; everyone else gets a message and
    ''' returns.
    ''' </summary>
    Private Sub btn12_YSCS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn12_YSCS.Click
        Me.pnlClient.Focus()
        If sysUtils.pubEmpTrant <> "1" Then
            MsgBox(readValue("此项操作只有管理员才可以操作！管理员:SYS01", ShowTyp))
            Exit Sub
        End If
        Dim ufrmParam As New ufrmCwParam
        ufrmParam.ShowDialog()
    End Sub

    Private Sub btn_1CS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1CS.Click
        Me.pnlClient.Focus()
        ' A failure to open the link is shown as a message instead of propagating.
        Try
            ShellOpen("tencent://Message/?menu=yes&exe=&uin=10001")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btn_1LRF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1LRF.Click
        Me.pnlClient.Focus()
        ' Answering No cancels; otherwise the updater starts first and the application then exits.
        If MessageBox.Show(readValue("启动" & "升级程序需要先关闭本程序,是否继续?", ShowTyp), readValue("提醒", ShowTyp), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        System.Diagnostics.Process.Start(Application.StartupPath & "\UpSystem.exe")
        Application.Exit()
    End Sub

    Private Sub btn_1JC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1JC.Click
        Me.pnlClient.Focus()
        ShellOpen("http://downloads.example/demo/tutorial.zip")
    End Sub

    ''' <summary>
    ''' The backup dialog is limited to administrators in the same way as the parameter dialog.
    ''' </summary>
    Private Sub btnBF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBF.Click
        Me.pnlClient.Focus()
        If sysUtils.pubEmpTrant <> "1" Then
            MsgBox(readValue("此项操作只有管理员才可以操作！管理员:SYS01", ShowTyp))
            Exit Sub
        End If
        Dim ufrmBak As New ufrmXBak
        ufrmBak.ShowDialog()
    End Sub

    Private Sub btnModpwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModpwd.Click
        Dim ufrmPwd As New ufrmXPwd
        ufrmPwd.ShowDialog()
    End Sub

    ''' <summary>
    ''' The hint window is closed before this form, and then Application.Restart starts a fresh
    ''' instance.
    ''' </summary>
    Private Sub btnSwich_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSwich.Click
        If mySmsTask IsNot Nothing Then mySmsTask.Close()
        Me.Close()
        Application.Restart()
    End Sub

    Private Sub btnLck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLck.Click
        Dim ufrmLck As New ufrmXLck
        ufrmLck.ShowDialog()
    End Sub

    Private Sub btnSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMS.Click
        Me.pnlClient.Focus()
        Dim ufrmTmp As New ufrmSMS
        ' The dialog gets its code through Tag, following the same Tag-code pattern the buttons
        ' use.
        ufrmTmp.Tag = "100860"
        ufrmTmp.ShowDialog()
    End Sub
    ''' <summary>
    ''' Inserts a new message row, runs spSMS, and refreshes the hint on the registered dashboard.
    ''' It returns True only when the recount is above zero and frmAccept is set; any exception is
    ''' shown and returns False.
    ''' </summary>
    Public Function ShowHint(ByVal strHit As String, ByVal intEmpid As Long) As Boolean
        Try
            ' The next SYSBH is max+1, and an empty table gives 1: a max of 41 gives "42".
            Dim strSysbh As String = readValue(getFieldValue("tbsyssms", "max(SYSBH)", "where 1=1"), "")
            strSysbh = IIf(strSysbh = "", "0", strSysbh)
            strSysbh = (CLng(strSysbh) + 1).ToString.Trim
            Dim strSql As String
            strSql = "insert into tbsyssms" & _
                " (SYSBH,FLAG,XTFLAG,SJFLAG,MODH,TITLE,STRSQL,STRGRP,STRORD,ISTXT,ISGB,QTXT,HTXT,"
            ' Uses "select top 1" with constants and no FROM, so exactly one row is inserted;
            ' SYSBH gets a "0" prefix, so 42 becomes 042.
            strSql = strSql & "WSEL,WJG,JB,HJ,DHCF) select top 1" & _
                " 0" & strSysbh & "," & _
                "1,1,0,'0',"
            ' The title combines the employee number, a fixed label and a timestamp to the second;
            ' the hint text is trimmed, quoted and sent as a Unicode literal.
            strSql = strSql & AddYh(pubEmpNo & "用户自定义" & Format(Now, "yyyyMMddHHmmss"), 3) & "," & "'','','',1,1," & "N" & AddYh(strHit.Trim, 3) & "," & "N'',"
            ' The stored count query names the receiver, or the #@EMPID# placeholder when intEmpid
            ' is 0. For receiver 7 and SYSBH 42 it reads EMPID=7 AND SMSBH=042.
            strSql = strSql & "N'select @intOutput=count(ITEMID) from tbsyssmslog where EMPID=" + IIf(intEmpid = 0, "#@EMPID#", intEmpid.ToString.Trim) + " AND SMSBH=0" & strSysbh & "',0,"
            strSql = strSql & "1001,0,'T'  "
            ExecSQL(strSql, False, Nothing, True, Nothing)

            Dim sysbhPar As New OleDb.OleDbParameter
            sysbhPar.ParameterName = "@sysbh"
            sysbhPar.Size = 20
            sysbhPar.OleDbType = OleDb.OleDbType.BigInt
            sysbhPar.Direction = ParameterDirection.Input
            sysbhPar.Value = 0
            Dim empidPar As New OleDb.OleDbParameter
            empidPar.ParameterName = "@empid"
            empidPar.Size = 20
            empidPar.OleDbType = OleDb.OleDbType.Integer
            empidPar.Direction = ParameterDirection.Input
            ' spSMS delivers to the employee it runs for: the receiver, or the sender when it goes to everyone.
            empidPar.Value = IIf(intEmpid = 0, pubEmpId, intEmpid)
            Dim strPar As New OleDb.OleDbParameter
            strPar.ParameterName = "@str"
            strPar.OleDbType = OleDb.OleDbType.VarChar
            strPar.Direction = ParameterDirection.Output
            strPar.Size = 30
            strPar.Value = "" '+必须先给VALUE属性赋初值后才可以使用
            exeProc("spSMS", False, sysbhPar, empidPar, strPar)
            ' This is the same unread-today count that Shown uses, always for the current
            ' employee, not for intEmpid.
            pubStrTmp3 = readValue(getFieldValue("tbsyssmslog", "count(itemid)", "where (isnull(isxtold,0)=0) and (isnull(issjold,0)=0) and (empid=0" & pubEmpId & ") and (dat=convert(varchar,getdate(),23)) and isnull(hj,0)=0 "), "")
            If CDbl(IIf(pubStrTmp3 = "", "0", pubStrTmp3)) <= 0 Then
                Return False
            End If
            ' Without a registered dashboard, nothing is updated and the function returns False
            ' even when messages exist.
            If frmAccept IsNot Nothing Then
                ' If no hint exists yet, the count is set and a new hint is created; otherwise the
                ' count is refreshed and the hint moves to this message's first unread item.
                If CType(frmAccept, ufrmsysFace_WW).mySmsTask Is Nothing Then
                    CType(frmAccept, ufrmsysFace_WW).mySmsCount = pubStrTmp3
                    CType(frmAccept, ufrmsysFace_WW).mySmsTask = New ufrmHint
                Else
                    CType(frmAccept, ufrmsysFace_WW).mySmsCount = pubStrTmp3
                    ' Picks the first unread item of the new message, ordered by itemid and then
                    ' jb; if none is found, myItemid becomes -1.
                    pubStrTmp3 = readValue(getFieldValue("tbsyssmslog", "itemid", _
                                                         "where smsbh=0" & strSysbh & _
                                                         " and (isnull(isxtold,0)=0) and (isnull(issjold,0)=0) and (empid=0" & pubEmpId & ") and (dat=convert(varchar,getdate(),23)) and isnull(hj,0)=0 " & _
                                                         "order by itemid,jb"), "")
                    CType(frmAccept, ufrmsysFace_WW).mySmsTask.myItemid = CLng(IIf(pubStrTmp3 = "", "-1", pubStrTmp3))
                End If

                Return True
            End If
            Return False
        Catch ex As Exception
            MessageBox.Show(readValue("错误:" & ex.Message, ShowTyp))
            Return False
        End Try

    End Function

    Private Sub BtnTrant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTrant.Click
        MsgBox(readValue("本功能仅适用于网络版", ShowTyp))
    End Sub

    ''' <summary>
    ''' Clears the registration, so ShowHint stops updating a closed form.
    ''' </summary>
    Private Sub ufrmsysFace_WW_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        frmAccept = Nothing
    End Sub

    Private Sub btnGBDD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGBDD.Click
        Me.pnlClient.Focus()
        Dim ufrmTmp As New ufrmClose
        ufrmTmp.Tag = "100870"
        ufrmTmp.ShowDialog()
    End Sub
    ''' <summary>
    ''' Does nothing when no row is selected; otherwise it copies the row's module code into the
    ''' list's Tag and resolves it the same way btn_Click does.
    ''' </summary>
    Private Sub lvReport_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvReport.DoubleClick
        Me.pnlClient.Focus()
        Dim frmA As Form = Form.ActiveForm
        If lvReport.SelectedItems.Count <= 0 Then Exit Sub
        ' SubItems(6) is the module code column filled in Shown; sender here is lvReport.
        sender.tag = readValue(lvReport.SelectedItems(0).SubItems(6).Text, "")

        Dim strDbfNam As String = sysUtils.getFieldValue("tbsysmenusub", "frmnam", "where event=0" & readValue(sender.Tag, ""))
        If strDbfNam.Trim = "" Then MsgBox(readValue("执行" & "功能时出错！", ShowTyp)) : Exit Sub
        CType(frmA, ufrmMain).ShowForm(frmA, "RALBETRA." & strDbfNam, readValue(sender.Tag, ""), False)
    End Sub
    Private Sub btn14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn14.Click
        MsgBox(readValue("本功能仅适用于网络版", ShowTyp))
    End Sub
    ''' <summary>
    ''' Opens the help file from the program folder through ShellOpen.
    ''' </summary>
    Private Sub btn_1QQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_1QQ.Click
        Me.pnlClient.Focus()
        ShellOpen(Application.StartupPath & "\help.chm")
    End Sub

End Class
