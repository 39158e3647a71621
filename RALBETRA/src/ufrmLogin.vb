''' <summary>
''' Login: the user code and password are checked against tbsysuser; on success the pub… fields of
''' sysUtils name that user. A wrong password is refused and asked again; Cancel ends the program.
''' </summary>
Public Class ufrmLogin

    ''' <summary>Sets the pub… user fields and returns True when yhgh and strPwd match a user.</summary>
    Friend Function checkLogin(ByVal yhgh As String, ByVal strPwd As String) As Boolean
        Dim cmd As New OleDbCommand("select yhnam, empid, istrant from tbsysuser where yhgh=? and pwd=?", pubConn)
        cmd.Parameters.Add("@yhgh", OleDbType.VarWChar).Value = yhgh
        cmd.Parameters.Add("@pwd", OleDbType.VarWChar).Value = strPwd
        Using rd As OleDbDataReader = cmd.ExecuteReader
            If Not rd.Read Then Return False
            pubEmpNo = yhgh
            pubEmpNam = readValue(rd.GetValue(0), "")
            pubEmpId = readValue(rd.GetValue(1), "")
            pubEmpTrant = readValue(rd.GetValue(2), "")
        End Using
        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If checkLogin(txtUser.Text.Trim, txtPwd.Text) Then
            Me.DialogResult = DialogResult.OK
        Else
            MsgBox(readValue("用户编号或密码错误！", ShowTyp))
            txtPwd.Text = ""
            txtPwd.Focus()
        End If
    End Sub

End Class
