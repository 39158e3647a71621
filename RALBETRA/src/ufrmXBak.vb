''' <summary>
''' 备份与恢复: the whole database to a file and back, through the server's own
''' BACKUP DATABASE / RESTORE DATABASE statements on pubConn.
''' </summary>
Partial Public Class ufrmXBak

    Private Sub btnBak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBak.Click
        dlgSave.FileName = pubConn.Database & "_" & Format(Now, "yyyyMMddHHmm") & ".bak"
        If dlgSave.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        doBackup(dlgSave.FileName)
    End Sub

    Private Sub btnRes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRes.Click
        If dlgOpen.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        doRestore(dlgOpen.FileName)
    End Sub

    ''' <summary>Writes the database to strFile; True when the file is there afterwards.</summary>
    Friend Function doBackup(ByVal strFile As String) As Boolean
        Try
            showCursor(Me)
            ExecSQL("BACKUP DATABASE " & pubConn.Database & " TO DISK = " & AddYh(strFile, 3), False, pubRead1)
        Catch ex As Exception
            MsgBox(readValue("备份失败：", ShowTyp) & ex.Message)
            Return False
        Finally
            closeAll(Me)
        End Try
        If Not IO.File.Exists(strFile) Then MsgBox(readValue("备份失败：没有生成备份文件！", ShowTyp)) : Return False
        MsgBox(readValue("备份成功！备份文件：", ShowTyp) & strFile)
        Return True
    End Function

    ''' <summary>
    ''' After a Yes to the question, replaces the database with the backup in strFile, then makes
    ''' sure pubConn works again.
    ''' </summary>
    Friend Function doRestore(ByVal strFile As String) As Boolean
        If Not IO.File.Exists(strFile) Then MsgBox(readValue("备份文件不存在！", ShowTyp)) : Return False
        If MessageBox.Show(readValue("恢复将用备份文件中的数据替换当前的全部数据，是否继续？", ShowTyp), readValue("提醒", ShowTyp), _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
            Return False
        End If
        Dim blOk As Boolean = True
        Try
            showCursor(Me)
            ExecSQL("RESTORE DATABASE " & pubConn.Database & " FROM DISK = " & AddYh(strFile, 3) & " WITH REPLACE", False, pubRead1)
        Catch ex As Exception
            MsgBox(readValue("恢复失败：", ShowTyp) & ex.Message)
            blOk = False
        Finally
            closeAll(Me)
        End Try
        ' The server may have dropped the connection while the database was replaced.
        Try
            If pubConn.State <> ConnectionState.Open Then pubConn.Open()
            getFieldValue("tbsysuser", "count(*)", "")
        Catch ex As Exception
            pubConn.Close()
            pubConn.Open()
        End Try
        If blOk Then MsgBox(readValue("恢复成功！", ShowTyp))
        Return blOk
    End Function

End Class
