''' <summary>
''' Shared test set-up: a fresh test database loaded from the program's database script and the
''' test data, the login through the program's own login check, and a closer that answers the
''' message boxes and drives the dialogs that the program shows modally.
''' </summary>
Public Module TestEnv

    Public ReadOnly DbName As String = If(Environment.GetEnvironmentVariable("RALBETRA_TESTDB"), "ralbetra_test")
    Public Messages As New List(Of String)
    Public Answer As DialogResult = DialogResult.Yes
    Private ReadOnly pending As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private WithEvents tmrClose As Timer

    Public ReadOnly Property RepoDir As String
        Get
            Dim strDir As String = IO.Path.GetDirectoryName(GetType(TestEnv).Assembly.Location)
            Do Until IO.File.Exists(IO.Path.Combine(strDir, "RALBETRA.sln"))
                strDir = IO.Path.GetDirectoryName(strDir)
            Loop
            Return strDir
        End Get
    End Property

    ''' <summary>Recreates the test database, opens pubConn on it and logs in as SYS01.</summary>
    Public Sub UseFreshDb()
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            frm.Dispose()
        Next
        Messages.Clear() : pending.Clear() : Answer = DialogResult.Yes
        If pubConn IsNot Nothing Then pubConn.Close()
        Psql("-c", "drop schema if exists public cascade; drop schema if exists dbo cascade; create schema public;")
        Psql("-f", IO.Path.Combine(RepoDir, "RALBETRA/db/ralbetra.sql"))
        Psql("-f", IO.Path.Combine(RepoDir, "tests/testdata.sql"))
        pubConn = New OleDbConnection("Provider=SQLOLEDB;Data Source=127.0.0.1;Initial Catalog=" & DbName & ";User ID=ralbetra;Password=ralbetra")
        pubConn.Open()
        pubTempHash1.Clear() : pubTempHash2.Clear() : pubShareHash.Clear()
        pubStrTmp1 = "" : pubStrTmp3 = "" : frmAccept = Nothing
        LoginAs("SYS01")
        If tmrClose IsNot Nothing Then tmrClose.Dispose()
        tmrClose = New Timer With {.Interval = 50}
        tmrClose.Start()
    End Sub

    ''' <summary>Logs in as that user through the program's own login check.</summary>
    Public Sub LoginAs(ByVal yhgh As String)
        Dim strPwd As String = readValue(Scalar("select pwd from tbsysuser where yhgh=" & AddYh(yhgh, 3)), "")
        Assert.True(New ufrmLogin().checkLogin(yhgh, strPwd))
    End Sub

    ''' <summary>The next form of type T that is shown gets action run on it; the action closes it.</summary>
    Public Sub OnDialog(Of T As Form)(ByVal action As Action(Of T))
        pending.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) action(CType(f, T))))
    End Sub

    ''' <summary>Raises a control's event through its protected On… method, as a user's action would.</summary>
    Public Sub Raise(ByVal ctl As Control, ByVal strOn As String, Optional ByVal e As EventArgs = Nothing)
        ctl.GetType.GetMethod(strOn, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(ctl, {If(e, EventArgs.Empty)})
        Pump(100)
    End Sub

    Public Sub Pump(ByVal ms As Integer)
        Dim datEnd As Date = Now.AddMilliseconds(ms)
        Do While Now < datEnd
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Function Scalar(ByVal strSql As String) As Object
        Return New OleDbCommand(strSql, pubConn).ExecuteScalar
    End Function

    Private Sub Psql(ByVal strOpt As String, ByVal strArg As String)
        Dim psi As New ProcessStartInfo("psql", "-q -v ON_ERROR_STOP=1 -h 127.0.0.1 -U ralbetra -d " & DbName & " " & strOpt & " """ & strArg & """") With {
            .UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        psi.EnvironmentVariables("PGPASSWORD") = "ralbetra"
        Using p As Process = Process.Start(psi)
            Dim strErr As String = p.StandardError.ReadToEnd
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New Exception("psql " & strArg & ": " & strErr)
        End Using
    End Sub

    ''' <summary>Answers message boxes with Answer, recording their text, and runs the pending dialog actions.</summary>
    Private Sub tmrClose_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrClose.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList
            If Not frm.Visible Then Continue For
            If frm.GetType.Name = "MessageBoxForm" Then
                Messages.Add(readValue(frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm), ""))
                frm.DialogResult = Answer
                Continue For
            End If
            Dim job = pending.FirstOrDefault(Function(p) p.Key Is frm.GetType)
            If job.Key IsNot Nothing Then
                pending.Remove(job)
                job.Value.Invoke(frm)
            End If
        Next
    End Sub

End Module
