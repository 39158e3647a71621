''' <summary>
''' 锁定屏幕: a modal window over the whole screen that only the logged-in user's password
''' closes; every other way of closing it is cancelled.
''' </summary>
Partial Public Class ufrmXLck

    Private blUnlock As Boolean = False

    Private Sub ufrmXLck_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblUser.Text = readValue("用户:", ShowTyp) & pubEmpNo & " " & pubEmpNam
        Me.Bounds = Screen.PrimaryScreen.Bounds     ' the whole screen, the program behind it hidden
    End Sub

    Private Sub ufrmXLck_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        pnlLock.Location = New Point(Math.Max(0, (ClientSize.Width - pnlLock.Width) \ 2), Math.Max(0, (ClientSize.Height - pnlLock.Height) \ 2))
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtPwd.Text <> ufrmXPwd.userPwd() Then
            MsgBox(readValue("密码错误，无法解锁！", ShowTyp))
            txtPwd.Focus() : txtPwd.SelectAll()
            Exit Sub
        End If
        blUnlock = True
        Me.Close()
    End Sub

    Private Sub ufrmXLck_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only the program's own exit and the system's shutdown get past the lock.
        If blUnlock OrElse e.CloseReason = CloseReason.WindowsShutDown OrElse e.CloseReason = CloseReason.ApplicationExitCall Then Exit Sub
        e.Cancel = True
    End Sub

End Class
