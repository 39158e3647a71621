''' <summary>
''' 类别设置: the rows of one kind of tbsystyp (SQLF). COL0..COL3 are the headers of VAL, MEMO,
''' VAL2 and VAL3 (an empty header hides its column); new rows get BH = LBM and a running number.
''' 新增 / 删除 / cell edits wait for 存储, which writes them through a DataAdapter.
''' </summary>
Partial Public Class ufrmType
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SQLF is the kind whose tbsystyp rows are listed and written. LBM is the prefix that nextBH
    ''' gives new codes.
    ''' </summary>
    Public SQLF As String = "", LBM As String = ""
    Public COL0 As String = "", COL1 As String = "", COL2 As String = "", COL3 As String = ""

    ''' <summary>
    ''' The one adapter both fills dt and writes it back, so its three write commands must match the
    ''' columns of its select.
    ''' </summary>
    Private da As OleDb.OleDbDataAdapter
    Private dt As DataTable
    Private WithEvents bs As New BindingSource

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub ufrmType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = readValue(IIf(COL0 = "", SQLF, COL0), ShowTyp) & readValue("设置", ShowTyp)
        For Each b As Button In New Button() {btnAdd, btnDel, btnSave, btnClose}
            b.Text = readValue(b.Text, ShowTyp)
        Next
        colBH.HeaderText = readValue(colBH.HeaderText, ShowTyp)
        ' heads and cols pair up by index, so header i controls the caption and visibility of grid
        ' column i.
        Dim heads() As String = {COL0, COL1, COL2, COL3}
        Dim cols() As DataGridViewColumn = {colVAL, colMEMO, colVAL2, colVAL3}
        For i As Integer = 0 To 3
            cols(i).HeaderText = readValue(heads(i), ShowTyp) : cols(i).Visible = readValue(heads(i), "").Trim <> ""
        Next
        ' SQLF goes into the query text as an N-prefixed literal, so the list holds only that
        ' kind's rows, sorted by code.
        da = New OleDb.OleDbDataAdapter("select itemid,kind,bh,val,memo,val2,val3 from tbsystyp where kind=N" & AddYh(SQLF, 3) & " order by bh,itemid", pubConn)
        da.InsertCommand = New OleDb.OleDbCommand("insert into tbsystyp(kind,bh,val,memo,val2,val3) values(?,?,?,?,?,?)", pubConn)
        da.UpdateCommand = New OleDb.OleDbCommand("update tbsystyp set val=?,memo=?,val2=?,val3=? where itemid=?", pubConn)
        da.DeleteCommand = New OleDb.OleDbCommand("delete from tbsystyp where itemid=?", pubConn)
        ' OleDb binds ? markers by position, so the parameters are added in the order of the
        ' markers. The update takes val, memo, val2 and val3, and itemid comes last.
        For Each c As String In New String() {"kind", "bh", "val", "memo", "val2", "val3"}
            da.InsertCommand.Parameters.Add(New OleDb.OleDbParameter(c, OleDb.OleDbType.VarWChar, 200, c))
            If c.StartsWith("val") Or c = "memo" Then da.UpdateCommand.Parameters.Add(New OleDb.OleDbParameter(c, OleDb.OleDbType.VarWChar, 200, c))
        Next
        ' Each command gets its own itemid parameter from keyParam, because one parameter object
        ' cannot sit in two collections.
        da.UpdateCommand.Parameters.Add(keyParam())
        da.DeleteCommand.Parameters.Add(keyParam())
        loadRows()
    End Sub

    Private Function keyParam() As OleDb.OleDbParameter
        ' The key is read from the row's Original version, so an edited row still updates its
        ' stored record. A deleted row, which has no Current version, still finds its record too.
        Return New OleDb.OleDbParameter("itemid", OleDb.OleDbType.Integer, 4, ParameterDirection.Input, False, CByte(0), CByte(0), "itemid", DataRowVersion.Original, Nothing)
    End Function

    Private Sub loadRows()
        dt = New DataTable("TYP")
        da.Fill(dt)
        ' Rows added without btnAdd still get the kind from this default.
        dt.Columns("kind").DefaultValue = SQLF
        bs.DataSource = dt
        dgvMain.DataSource = bs
    End Sub

    ''' <summary>The next free code: LBM and a three-digit number above every code with that prefix.</summary>
    Private Function nextBH() As String
        Dim tb As New DataTable, n As Integer = 0, v As Integer
        Dim q As New OleDb.OleDbDataAdapter("select bh from tbsystyp where bh like ?", pubConn)
        ' The prefix lookup covers every kind in tbsystyp, not only SQLF.
        q.SelectCommand.Parameters.Add(New OleDb.OleDbParameter("bh", OleDb.OleDbType.VarWChar)).Value = LBM.Replace("%", "\%").Replace("_", "\_") & "%"
        q.Fill(tb)
        ' Unsaved rows in dt are counted as well, so pressing 新增 twice gives two different codes.
        ' With LBM "A" and codes A001 and A007, n is 7 and the result is A008. A code such as
        ' "A1x" is skipped because TryParse fails.
        For Each r As DataRow In tb.Rows.Cast(Of DataRow).Concat(dt.Select("", "", DataViewRowState.CurrentRows))
            Dim s As String = readValue(r("bh"), "")
            If s.StartsWith(LBM) AndAlso Integer.TryParse(s.Substring(LBM.Length), v) AndAlso v > n Then n = v
        Next
        Return LBM & (n + 1).ToString("000")
    End Function

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        bs.EndEdit()
        Dim r As DataRow = dt.NewRow
        r("kind") = SQLF : r("bh") = nextBH() : r("val") = "" : r("memo") = ""
        dt.Rows.Add(r)
        ' The new code is above every existing one, so Find lands on the row just added.
        bs.Position = bs.Find("bh", r("bh"))
        dgvMain.CurrentCell = dgvMain.CurrentRow.Cells("VAL")
        dgvMain.BeginEdit(True)
    End Sub

    Private Sub btnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDel.Click
        If bs.Current Is Nothing Then MsgBox(readValue("没有指定要删除的表格行", ShowTyp)) : Exit Sub
        Dim rv As DataRowView = CType(bs.Current, DataRowView)
        If MessageBox.Show(readValue("是否删除", ShowTyp) & "[" & readValue(rv("val"), "") & "]?", readValue("提醒", ShowTyp), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            ' The row is only marked for deletion here. The database row goes when 存储 runs
            ' da.Update.
            bs.RemoveCurrent()
        End If
    End Sub

    ''' <summary>Writes the changes; refuses an empty or repeated name.</summary>
    Private Function saveRows() As Boolean
        dgvMain.EndEdit() : bs.EndEdit()
        Dim seen As New List(Of String)
        ' Rows already deleted are left out, so their names may be used again. The check is
        ' case-sensitive, so "ab" and "AB" both pass.
        For Each r As DataRow In dt.Select("", "", DataViewRowState.CurrentRows)
            Dim s As String = readValue(r("val"), "").Trim
            If s = "" Then MsgBox(readValue("[" & readValue(COL0, "") & "]不能为空", ShowTyp)) : Return False
            If seen.Contains(s) Then MsgBox(readValue("[" & s & "]已经存在", ShowTyp)) : Return False
            ' Only a value that really needed trimming is written back, which leaves untouched
            ' rows as they are.
            seen.Add(s) : If readValue(r("val"), "") <> s Then r("val") = s
        Next
        Try
            da.Update(dt)
        Catch ex As Exception
            MsgBox(readValue(ex.Message, ShowTyp)) : Return False
        End Try
        ' The insert does not return the new itemid, so the rows are reloaded. This gives new rows
        ' the key that later updates and deletes need.
        loadRows()
        Return True
    End Function

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        saveRows()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub ufrmType_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If dt Is Nothing Then Exit Sub
        dgvMain.EndEdit() : bs.EndEdit()
        If dt.GetChanges Is Nothing Then Exit Sub
        Select Case MessageBox.Show(readValue("资料已修改，是否存储?", ShowTyp), readValue("提醒", ShowTyp), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case DialogResult.Yes
                ' A failed save keeps the form open, so the changes are not lost.
                e.Cancel = Not saveRows()
            Case DialogResult.Cancel
                e.Cancel = True
        End Select
    End Sub
End Class
