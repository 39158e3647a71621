''' <summary>
''' 系统参数: the company header of the printed documents (公司名称, 公司电话, 公司传真, 公司地址)
''' and 委外价格, each one row of tbsystyp whose kind is the parameter's name and val its value.
''' Each text box carries its kind in Tag.
''' </summary>
Partial Public Class ufrmCwParam

    Private Function paramBoxes() As TextBox()
        Return New TextBox() {txtGSMC, txtGSDH, txtGSCZ, txtGSDZ, txtWWJG}
    End Function

    Private Sub ufrmCwParam_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For Each txt As TextBox In paramBoxes()
            Dim cmd As New OleDb.OleDbCommand("select val from tbsystyp where kind=?", pubConn)
            cmd.Parameters.Add("@kind", OleDb.OleDbType.VarChar).Value = CStr(txt.Tag)
            txt.Text = readValue(cmd.ExecuteScalar(), "")
        Next
    End Sub

    ''' <summary>Updates each parameter's row, inserting it when the kind has none yet.</summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            Dim arrBox As TextBox() = paramBoxes()
            For i As Integer = 0 To arrBox.Length - 1
                Dim txt As TextBox = arrBox(i)
                Dim cmd As New OleDb.OleDbCommand("update tbsystyp set val=? where kind=?", pubConn)
                cmd.Parameters.Add("@val", OleDb.OleDbType.VarChar).Value = txt.Text.Trim
                cmd.Parameters.Add("@kind", OleDb.OleDbType.VarChar).Value = CStr(txt.Tag)
                If cmd.ExecuteNonQuery() = 0 Then
                    cmd = New OleDb.OleDbCommand("insert into tbsystyp (kind, bh, val) values (?, ?, ?)", pubConn)
                    cmd.Parameters.Add("@kind", OleDb.OleDbType.VarChar).Value = CStr(txt.Tag)
                    cmd.Parameters.Add("@bh", OleDb.OleDbType.VarChar).Value = "CS00" & (i + 1)
                    cmd.Parameters.Add("@val", OleDb.OleDbType.VarChar).Value = txt.Text.Trim
                    cmd.ExecuteNonQuery()
                End If
            Next
        Catch ex As Exception
            MsgBox(readValue("保存失败：", ShowTyp) & ex.Message)
            Exit Sub
        End Try
        MsgBox(readValue("系统参数已保存！", ShowTyp))
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
