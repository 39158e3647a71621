''' <summary>
''' 我的消息 (Tag 100860): the logged-in user's messages of today and before, read or not
''' (tbsyssmslog with their text from tbsyssms), and a new message sent through the open start
''' screen's ShowHint to the picked user, or to every user when none is picked.
''' </summary>
Partial Public Class ufrmSMS

    Private Sub ufrmSMS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The first entry, empid 0, sends to every user.
        Dim tbUser As New DataTable
        Dim adt As New OleDb.OleDbDataAdapter("select empid, yhgh, yhnam from tbsysuser where empid is not null order by yhgh", pubConn)
        adt.Fill(tbUser)
        tbUser.Columns.Add("NAM", GetType(String))
        For Each dr As DataRow In tbUser.Rows
            dr("NAM") = readValue(dr("yhgh"), "") & " " & readValue(dr("yhnam"), "")
        Next
        Dim drAll As DataRow = tbUser.NewRow
        drAll("empid") = 0 : drAll("NAM") = readValue("(全部用户)", ShowTyp)
        tbUser.Rows.InsertAt(drAll, 0)
        cmbUser.DisplayMember = "NAM"
        cmbUser.ValueMember = "empid"
        cmbUser.DataSource = tbUser
        loadSMS()
    End Sub

    ''' <summary>Reloads the list, newest first.</summary>
    Friend Sub loadSMS()
        Dim adt As New OleDb.OleDbDataAdapter("select l.dat as DAT, s.qtxt as TXT, " & _
            "case when isnull(l.isxtold,0)=0 and isnull(l.issjold,0)=0 then N'未读' else N'已读' end as ZT " & _
            "from tbsyssmslog l inner join tbsyssms s on s.sysbh=l.smsbh " & _
            "where l.empid=? and l.dat<=? order by l.dat desc, l.itemid desc", pubConn)
        adt.SelectCommand.Parameters.Add("@empid", OleDb.OleDbType.Integer).Value = CInt(Val(pubEmpId))
        adt.SelectCommand.Parameters.Add("@dat", OleDb.OleDbType.VarChar).Value = Format(Date.Today, "yyyy-MM-dd")
        Dim tb As New DataTable
        adt.Fill(tb)
        dgvSMS.DataSource = tb
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        If txtMsg.Text.Trim = "" Then
            MsgBox(readValue("请输入消息内容！", ShowTyp))
            txtMsg.Focus()
            Exit Sub
        End If
        If frmAccept Is Nothing Then
            MsgBox(readValue("导航窗口未打开，无法发送消息！", ShowTyp))
            Exit Sub
        End If
        Dim lngEmpid As Long = 0
        If cmbUser.SelectedIndex > 0 Then lngEmpid = CLng(cmbUser.SelectedValue)
        CType(frmAccept, ufrmsysFace_WW).ShowHint(txtMsg.Text.Trim, lngEmpid)
        txtMsg.Text = ""
        loadSMS()
    End Sub

End Class
