''' <summary>
''' 修改密码: the logged-in user (tbsysuser row of yhgh = pubEmpNo) changes the password after
''' typing the old one and the new one twice.
''' </summary>
Partial Public Class ufrmXPwd

    ''' <summary>The stored password of the logged-in user ("" when none).</summary>
    Friend Shared Function userPwd() As String
        Dim cmd As New OleDb.OleDbCommand("select pwd from tbsysuser where yhgh=?", pubConn)
        cmd.Parameters.Add("@yhgh", OleDb.OleDbType.VarChar).Value = pubEmpNo
        Return readValue(cmd.ExecuteScalar(), "")
    End Function

    Private Sub ufrmXPwd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblUser.Text = readValue("用户:", ShowTyp) & pubEmpNo & " " & pubEmpNam
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtOld.Text <> userPwd() Then
            MsgBox(readValue("原密码不正确！", ShowTyp))
            txtOld.Focus() : txtOld.SelectAll()
            Exit Sub
        End If
        If txtNew.Text <> txtNew2.Text Then
            MsgBox(readValue("两次输入的新密码不一致！", ShowTyp))
            txtNew2.Focus() : txtNew2.SelectAll()
            Exit Sub
        End If
        Dim cmd As New OleDb.OleDbCommand("update tbsysuser set pwd=? where yhgh=?", pubConn)
        cmd.Parameters.Add("@pwd", OleDb.OleDbType.VarChar).Value = txtNew.Text
        cmd.Parameters.Add("@yhgh", OleDb.OleDbType.VarChar).Value = pubEmpNo
        cmd.ExecuteNonQuery()
        MsgBox(readValue("密码修改成功，下次登录请使用新密码！", ShowTyp))
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
