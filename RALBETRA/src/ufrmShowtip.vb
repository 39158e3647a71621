''' <summary>
''' 选择资料: lists "select columns from table where ... order" and hands the chosen row(s) back
''' in pubTempHash2 under keys 1, 2, ... as DataGridViewRow (the grid stays alive with the form,
''' so the caller reads the cells by the column names of the query after ShowDialog returns).
''' </summary>
Partial Public Class ufrmShowtip
    Inherits System.Windows.Forms.Form

    ''' <summary>True: a tick column lets the user choose several rows.</summary>
    Public thisCheck As Boolean = False
    ''' <summary>True: the rows can be taken over (确定, double-click, Enter); False only shows them.</summary>
    Public thisImport As Boolean = True
    ''' <summary>True: the key-word box is shown.</summary>
    Public thisCondition As Boolean = True
    ''' <summary>The key word the list starts with.</summary>
    Public thisFilter As String = ""
    ''' <summary>The module the listed data belongs to (only kept).</summary>
    Public findModBH As String = ""

    Private strCols As String = "*", strWhe As String = "", strOrd As String = "", strTab As String = ""
    Private dtList As DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>thisSql(columns, where, order) = table or view</summary>
    Public WriteOnly Property thisSql(ByVal strColumns As String, ByVal strWhere As String, ByVal strOrder As String) As String
        Set(ByVal value As String)
            strCols = IIf(strColumns.Trim = "", "*", strColumns)
            strWhe = strWhere : strOrd = strOrder : strTab = value
        End Set
    End Property

    Private Sub ufrmShowtip_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = readValue(Text, ShowTyp) : lbFind.Text = readValue(lbFind.Text, ShowTyp)
        btnOK.Text = readValue(btnOK.Text, ShowTyp) : btnCanc.Text = readValue(btnCanc.Text, ShowTyp)
        pnlTop.Visible = thisCondition
        btnOK.Visible = thisImport
        Try
            loadList()
        Catch ex As Exception
            MsgBox(readValue(ex.Message, ShowTyp))
        End Try
        txtKey.Text = thisFilter
        applyFilter()
    End Sub

    Private Sub loadList()
        Dim da As New OleDb.OleDbDataAdapter("select " & strCols & " from " & strTab & _
            IIf(strWhe.Trim = "", "", " where " & strWhe) & " " & strOrd, pubConn)
        dtList = New DataTable("List")
        da.Fill(dtList)
        keepNames()
        dgvMain.Columns.Clear()
        If thisCheck Then
            dtList.Columns.Add("TmpCheck", GetType(Boolean)).DefaultValue = False
            For Each r As DataRow In dtList.Rows : r("TmpCheck") = False : Next
            dtList.AcceptChanges()
            Dim ck As New DataGridViewCheckBoxColumn
            ck.Name = "CheckOk" : ck.HeaderText = readValue("选中", ShowTyp) : ck.Width = 40 : ck.DataPropertyName = "TmpCheck"
            dgvMain.Columns.Add(ck)
        End If
        For Each dc As DataColumn In dtList.Columns
            If dc.ColumnName = "TmpCheck" Then Continue For
            Dim col As New DataGridViewTextBoxColumn
            col.Name = dc.ColumnName : col.HeaderText = dc.ColumnName : col.DataPropertyName = dc.ColumnName
            col.ReadOnly = True
            dgvMain.Columns.Add(col)
        Next
        dgvMain.DataSource = dtList.DefaultView
    End Sub

    ''' <summary>
    ''' The server may fold unquoted names to lower case; the result columns get back the spelling
    ''' of the caller's list (the alias, or the column name), so that cells are found by it.
    ''' </summary>
    Private Sub keepNames()
        Dim depth As Integer = 0, start As Integer = 0, items As New List(Of String)
        For i As Integer = 0 To strCols.Length
            If i = strCols.Length OrElse (strCols(i) = ","c And depth = 0) Then
                items.Add(strCols.Substring(start, i - start).Trim) : start = i + 1
            ElseIf strCols(i) = "("c Then
                depth += 1
            ElseIf strCols(i) = ")"c Then
                depth -= 1
            End If
        Next
        For Each it As String In items
            If it = "" OrElse it.EndsWith(")") Then Continue For
            Dim nam As String = it.Substring(Math.Max(it.LastIndexOf(" "), it.LastIndexOf(".")) + 1)
            If dtList.Columns.Contains(nam) Then dtList.Columns(nam).ColumnName = nam
        Next
    End Sub

    ''' <summary>Narrows the rows to those with the key word in any shown text column.</summary>
    Private Sub applyFilter()
        If dtList Is Nothing Then Exit Sub
        Dim kw As String = txtKey.Text.Trim, flt As String = ""
        If kw <> "" Then
            Dim lit As New System.Text.StringBuilder
            For Each ch As Char In kw
                If ch = "*"c Or ch = "%"c Or ch = "["c Or ch = "]"c Then
                    lit.Append("[").Append(ch).Append("]")
                ElseIf ch = "'"c Then
                    lit.Append("''")
                Else
                    lit.Append(ch)
                End If
            Next
            For Each dc As DataColumn In dtList.Columns
                If dc.DataType Is GetType(String) Then
                    flt &= IIf(flt = "", "", " or ") & "[" & dc.ColumnName.Replace("]", "\]") & "] like '%" & lit.ToString & "%'"
                End If
            Next
            If flt = "" Then flt = "1=0"
        End If
        dtList.DefaultView.RowFilter = flt
        lbCount.Text = readValue("共", ShowTyp) & " " & dtList.DefaultView.Count & " " & readValue("条", ShowTyp)
    End Sub

    Private Sub txtKey_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtKey.TextChanged
        applyFilter()
    End Sub

    Private Sub txtKey_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtKey.KeyDown
        If e.KeyCode = Keys.Down And dgvMain.Rows.Count > 0 Then
            dgvMain.Focus() : e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            e.Handled = True : e.SuppressKeyPress = True : takeRows()
        End If
    End Sub

    ''' <summary>Puts the ticked rows (or, with none ticked, the current row) into pubTempHash2 and closes.</summary>
    Private Sub takeRows()
        If Not thisImport Then Exit Sub
        dgvMain.EndEdit()
        pubTempHash2.Clear()
        Dim n As Integer = 0
        If thisCheck Then
            For Each r As DataGridViewRow In dgvMain.Rows
                If readValue(r.Cells("CheckOk").Value, "") <> "" AndAlso CBool(r.Cells("CheckOk").Value) Then
                    n += 1 : pubTempHash2.Add(n, r)
                End If
            Next
        End If
        If n = 0 And dgvMain.CurrentRow IsNot Nothing Then pubTempHash2.Add(1, dgvMain.CurrentRow)
        If pubTempHash2.Count = 0 Then
            MsgBox(readValue("没有选定任何资料", ShowTyp))
            Exit Sub
        End If
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        takeRows()
    End Sub

    Private Sub btnCanc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCanc.Click
        pubTempHash2.Clear()
        DialogResult = DialogResult.Cancel
        Close()
    End Sub

    Private Sub dgvMain_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMain.CellDoubleClick
        If e.RowIndex >= 0 AndAlso Not (thisCheck AndAlso dgvMain.Columns(e.ColumnIndex).Name = "CheckOk") Then takeRows()
    End Sub

    Private Sub dgvMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvMain.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True : takeRows()
        End If
    End Sub

    Private Sub dgvMain_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMain.CellContentClick
        ' A tick takes effect at once, not when the cell is left.
        If thisCheck AndAlso e.RowIndex >= 0 AndAlso dgvMain.Columns(e.ColumnIndex).Name = "CheckOk" Then dgvMain.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub ufrmShowtip_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If DialogResult <> DialogResult.OK Then pubTempHash2.Clear()
    End Sub
End Class
