''' <summary>The start: login, the main window, and the sysUtils rules the forms rest on.</summary>
<Collection("db")>
Public Class StartTests

    <Fact>
    Public Sub LoginRefusesWrongPasswordAndSetsUserFields()
        UseFreshDb()
        ' Blanks the user fields that UseFreshDb's LoginAs already filled for SYS01, so the
        ' asserts below show that this form's own OK click set them.
        pubEmpNo = "" : pubEmpNam = "" : pubEmpId = "" : pubEmpTrant = ""
        Dim frm As New ufrmLogin
        frm.Show()
        frm.txtUser.Text = "SYS01" : frm.txtPwd.Text = "wrong"
        frm.btnOK.PerformClick()
        ' A wrong password leaves DialogResult at None, so the form stays open, and its one
        ' message box is recorded by the TestEnv closer.
        Assert.Equal(DialogResult.None, frm.DialogResult)
        Assert.Equal("", pubEmpNo)
        Assert.Single(Messages)
        ' The same form instance takes a second try after a refusal.
        frm.txtPwd.Text = "admin"
        frm.btnOK.PerformClick()
        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.Equal("SYS01", pubEmpNo)
        Assert.Equal("1", pubEmpTrant)
        Assert.NotEqual("", pubEmpNam)
        Assert.NotEqual("", pubEmpId)
    End Sub

    <Fact>
    Public Sub MainWindowOpensStartScreenAndShowFormReusesOpenForm()
        UseFreshDb()
        Dim frm As New ufrmMain
        frm.Show()
        ' The pump gives the main window time to open the start screen as its only MDI child.
        Pump(300)
        Assert.IsType(Of ufrmsysFace_WW)(frm.MdiChildren.Single)
        Assert.Equal(FormWindowState.Maximized, frm.MdiChildren(0).WindowState)
        ' An empty tag reuses the open start screen. Tag "X" opens a second one, and a repeat with
        ' "X" reuses that, so the count goes 1, 2, 2.
        frm.ShowForm(frm, "RALBETRA.ufrmsysFace_WW", "", False)
        Assert.Single(frm.MdiChildren)
        frm.ShowForm(frm, "RALBETRA.ufrmsysFace_WW", "X", False)
        frm.ShowForm(frm, "RALBETRA.ufrmsysFace_WW", "X", False)
        Assert.Equal(2, frm.MdiChildren.Length)
        Assert.Equal("X", frm.MdiChildren(1).Tag)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub SysUtilsRules()
        UseFreshDb()
        ' readValue gives the default only for DBNull and Nothing, so 0 comes back as "0".
        Assert.Equal("x", readValue(DBNull.Value, "x"))
        Assert.Equal("x", readValue(Nothing, "x"))
        Assert.Equal("0", readValue(0, "x"))
        Assert.Equal("已审核", readValue("已审核", ShowTyp))
        ' AddYh quotes the text and doubles inner quotes; FormatLike also adds % at both ends.
        Assert.Equal("'O''Brien'", AddYh("O'Brien", 3))
        Assert.Equal("'%a''b%'", FormatLike("a'b", 3))
        ' getFieldValue gives "" when no row matches.
        Assert.Equal("", getFieldValue("tbsysuser", "yhnam", "where yhgh='NOBODY'"))
        Assert.Equal("SYS01", getFieldValue("tbsysuser", "yhgh", "where yhgh=" & AddYh("SYS01", 3)))
        Dim cmb As New ComboBox
        ' getFieldValues fills the combo and pubTempHash2 with the same number of entries.
        getFieldValues("tbsystyp", "val", "where kind=N'计量单位'", True, pubTempHash2, cmb)
        Assert.True(cmb.Items.Count > 0)
        Assert.Equal(cmb.Items.Count, pubTempHash2.Count)
    End Sub

End Class
