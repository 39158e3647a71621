''' <summary>
''' Message hint: a small window at the bottom right of the screen, above the others and without a
''' taskbar button, that shows itself when it is created. It shows the text of the current unread
''' message of the logged-in user today (tbsyssmslog joined to tbsyssms); a click on the text marks that
''' log row read and shows the next, and after the last one the window closes. The start screen keeps it
''' in mySmsTask, whose getter sets myTitleText; myItemid points it at a given log row.
''' </summary>
Partial Public Class ufrmHint

    ' Today's unread log rows of one employee (the same rule as the start screen's count).
    Private Const strUnread As String = " from tbsyssmslog l where l.empid=? and l.dat=convert(varchar,getdate(),23)" & _
        " and isnull(l.hj,0)=0 and isnull(l.isxtold,0)=0 and isnull(l.issjold,0)=0"
    Private lngItemid As Long = -1

    Public Sub New()
        InitializeComponent()
        Dim rctArea As Rectangle = Screen.PrimaryScreen.WorkingArea
        Me.Location = New Point(rctArea.Right - Me.Width - 2, rctArea.Bottom - Me.Height - 2)
        If showItem(-1) Then
            Me.Show()
            ' The start screen stores this window only after New returns; the title is read then.
            Me.BeginInvoke(New MethodInvoker(AddressOf showTitle))
        End If
    End Sub

    ''' <summary>The title line above the message.</summary>
    Public Property myTitleText() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value
            Me.Text = value
        End Set
    End Property

    ''' <summary>The tbsyssmslog ITEMID shown; setting it shows that row when it is unread, else the first unread one (-1 = none).</summary>
    Public Property myItemid() As Long
        Get
            Return lngItemid
        End Get
        Set(ByVal value As Long)
            If Not showItem(value) Then
                Me.Close()
                Exit Property
            End If
            showTitle()
            If Not Me.Visible Then Me.Show()
        End Set
    End Property

    Protected Overrides ReadOnly Property ShowWithoutActivation() As Boolean
        Get
            Return True   ' the main window stays the active form
        End Get
    End Property

    ''' <summary>A command on pubConn with the user's empid as its first parameter.</summary>
    Private Function newCmd(ByVal strSql As String) As OleDb.OleDbCommand
        Dim cmd As New OleDb.OleDbCommand(strSql, pubConn)
        cmd.Parameters.Add("@empid", OleDb.OleDbType.Integer).Value = CInt(Val(pubEmpId))
        Return cmd
    End Function

    ''' <summary>Shows log row lngWant when it is unread, else the first unread one. False when there is none.</summary>
    Private Function showItem(ByVal lngWant As Long) As Boolean
        Dim cmd As OleDb.OleDbCommand = newCmd("select l.itemid, s.qtxt, s.htxt" & strUnread.Replace(" l where", " l left join tbsyssms s on s.sysbh=l.smsbh where") & _
                                               " order by case when l.itemid=? then 0 else 1 end, l.itemid")
        cmd.Parameters.Add("@itemid", OleDb.OleDbType.BigInt).Value = lngWant
        Using rd As OleDb.OleDbDataReader = cmd.ExecuteReader
            If Not rd.Read Then
                lngItemid = -1
                Return False
            End If
            lngItemid = CLng(rd.GetValue(0))
            lblText.Text = (readValue(rd.GetValue(1), "") & readValue(rd.GetValue(2), "")).Trim
        End Using
        Return True
    End Function

    ''' <summary>Sets the title from today's unread count, through the start screen's mySmsTask when it holds this window.</summary>
    Private Sub showTitle()
        If Me.IsDisposed Then Exit Sub
        Dim strCount As String = readValue(newCmd("select count(l.itemid)" & strUnread).ExecuteScalar, "0")
        Dim frmFace As ufrmsysFace_WW = TryCast(frmAccept, ufrmsysFace_WW)
        If frmFace IsNot Nothing Then
            frmFace.mySmsCount = strCount
            If frmFace.mySmsTask Is Me Then Exit Sub
        End If
        myTitleText = readValue(strCount & "条新消息  [点击内容查看下一条]", ShowTyp)
    End Sub

    Private Sub lblText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblText.Click
        If lngItemid >= 0 Then
            Dim cmd As OleDb.OleDbCommand = newCmd("update tbsyssmslog set hj=1, rdat=? where empid=? and itemid=?")
            cmd.Parameters.Clear()
            cmd.Parameters.Add("@rdat", OleDb.OleDbType.VarChar).Value = Format(Now, "yyyy-MM-dd HH:mm:ss")
            cmd.Parameters.Add("@empid", OleDb.OleDbType.Integer).Value = CInt(Val(pubEmpId))
            cmd.Parameters.Add("@itemid", OleDb.OleDbType.BigInt).Value = lngItemid
            cmd.ExecuteNonQuery()
        End If
        myItemid = -1
    End Sub

    Private Sub lblClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblClose.Click
        Me.Close()
    End Sub

    Private Sub ufrmHint_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' A closed hint is let go, so that the next ShowHint opens a new one.
        Dim frmFace As ufrmsysFace_WW = TryCast(frmAccept, ufrmsysFace_WW)
        If frmFace IsNot Nothing AndAlso frmFace.mySmsTask Is Me Then frmFace.mySmsTask = Nothing
    End Sub

End Class
