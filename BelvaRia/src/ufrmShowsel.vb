' Shows a dialog that lists rows of a source table in a grid with a tick column, lets the user
' filter and tick them, and hands the ticked rows back through shared hashes. The caller sets
' vSour, vDest, colWhe, CanFormat, LockIndex and the form Tag before showing it. On Shown,
' getColumn reads the column layout from tbsyssource and then triggers btnFind, which builds and
' runs the query into DsMain's List table. Import stores the picks in pubTempHash1, pubTempHash2
' and pubStrTmp3, while Cancel empties the hashes.
Imports OleDb

Public Class ufrmShowsel
    Private strDest As String
    Private strSour As String
    ''' <summary>
    ''' colWhe is inserted as-is after "where", so it must hold a complete, non-empty condition.
    ''' </summary>
    Private strWhe As String
    Private blFormat As Boolean = True
    Private vlockInt As Integer = 0
    ''' <summary>
    ''' Comma-separated "scol dcol" pairs that alias each source column to its grid name; empty
    ''' means no columns are configured, and btnFind then returns without querying.
    ''' </summary>
    Dim strSelitem As String

    Public Property vDest() As String
        Get
            Return strDest
        End Get
        Set(ByVal Value As String)
            strDest = Value
        End Set
    End Property
    Public Property vSour() As String
        Get
            Return strSour
        End Get
        Set(ByVal Value As String)
            strSour = Value
        End Set
    End Property
    Public Property colWhe() As String
        Get
            Return strWhe
        End Get
        Set(ByVal Value As String)
            strWhe = Value
        End Set
    End Property
    Public Property CanFormat() As Boolean
        Get
            Return blFormat
        End Get
        Set(ByVal Value As Boolean)
            blFormat = Value
        End Set
    End Property
    ''' <summary>
    ''' 0 leaves both options choosable with rb1 preselected; 1 or 2 disables both and fixes the
    ''' choice on rb1 or rb2.
    ''' </summary>
    Public Property LockIndex() As Integer
        Get
            Return vlockInt
        End Get
        Set(ByVal Value As Integer)
            vlockInt = Value
        End Set
    End Property

    Private Sub ufrmShowsel_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        btnS.Enabled = CanFormat
        btnD.Enabled = CanFormat
        pnlBottom.SendToBack()
        ' Builds the columns and loads the rows, so it has to run before the autosize calls below.
        getColumn()
        If CanFormat Then
            dgvMain.AutoResizeRows()
            dgvMain.AutoResizeColumns()
        End If
        rb1.Enabled = LockIndex = 0
        rb2.Enabled = LockIndex = 0
        rb1.Checked = LockIndex = 1 Or LockIndex = 0
        rb2.Checked = LockIndex = 2

        AddHandler dgvMain.RowPostPaint, AddressOf RowPostPaint
        AddHandler dgvMain.CellFormatting, AddressOf CellFormatting

        AddHandler dgvMain.DataError, AddressOf grdDataError
        dgvMain.AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
    End Sub
    Private Sub getColumn()
        Dim Col As DataGridViewColumn, Sval As String
        cmbFind.Items.Clear()
        dgvMain.Columns.Clear()
        ' Layout rows are matched on source table, destination table and the form's Tag, so Tag
        ' must be set before the form is shown; xh orders the columns.
        Sval = "select scol,dcol,shead,kd,isshow,isfind from tbsyssource where stab=" & AddYh(vSour, 3) & _
                                                       " and dtab=" & AddYh(vDest, 3) & _
                                                       " and modh=" & AddYh(Me.Tag.ToString.Trim, 3) & _
                                                       " and avaid='T' order by xh"
        ExecSQL(Sval, True, pubRead1, True, Nothing)

        Col = New DataGridViewCheckBoxColumn()
        Col.Name = "CheckOk"
        Col.HeaderText = "选中"
        Col.Width = 40
        Col.Visible = True
        Col.DataPropertyName = "TmpCheck"
        dgvMain.Columns.Add(Col)

        Do While pubRead1.Read

            Col = New DataGridViewTextBoxColumn()
            Col.Name = readValue(pubRead1.GetValue(1), "")
            Col.HeaderText = readValue(pubRead1.GetValue(2), "")
            ' kd must convert to an integer, since CInt throws on an empty or non-numeric width.
            Col.Width = CInt(readValue(pubRead1.GetValue(3), ""))
            Col.Visible = readValue(pubRead1.GetValue(4), "") = "T"
            Col.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' Binds to dcol when present, otherwise to scol, which is the name the select list
            ' gives that column.
            Col.DataPropertyName = IIf(readValue(pubRead1.GetValue(1), "") = "", readValue(pubRead1.GetValue(0), ""), readValue(pubRead1.GetValue(1), ""))
            Col.ReadOnly = True
            ' Only scol values flagged isfind feed the keyword filter, where they are used as raw
            ' column names.
            If readValue(pubRead1.GetValue(5), "") = "T" Then cmbFind.Items.Add(readValue(pubRead1.GetValue(0), ""))

            dgvMain.Columns.Add(Col)
            strSelitem = strSelitem & readValue(pubRead1.GetValue(0), "") & " " & readValue(pubRead1.GetValue(1), "") & ","
        Loop

        If Not strSelitem = "" Then strSelitem = strSelitem.Substring(0, strSelitem.Length - 1)
        btnFind.PerformClick()

    End Sub

    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Dim strS As String, strTmp As String = ""
        Dim da As OleDbDataAdapter, i As Integer
        If Not DsMain.Tables("List") Is Nothing Then DsMain.Tables("List").Clear()
        If strSelitem = "" Then Exit Sub
        ' Every row starts ticked because TmpCheck is 1 and the CheckOk column is bound to it,
        ' which matches the default "all" option. The column is Boolean, so that the grid draws
        ' and toggles the tick (Mono's check box cell shows only Boolean values).
        If DsMain.Tables("List") Is Nothing Then DsMain.Tables.Add("List").Columns.Add("TmpCheck", GetType(Boolean))
        strS = "select 1 TmpCheck," & strSelitem & " from " & vSour
        strS = strS & " where " & colWhe
        For i = 0 To cmbFind.Items.Count - 1
            strTmp = strTmp & IIf(strTmp.Trim() = "", "", " or ") & cmbFind.Items.Item(i).ToString.Trim & " like ?"
        Next
        strS = strS & IIf(strTmp.Trim() = "", "", " and (" & strTmp & ")")
        da = New OleDbDataAdapter(strS, pubConn)
        ' OleDb binds ? markers by position, so one parameter is added per find column in the same
        ' order, and the names do not matter. An empty key gives "%%", which matches every
        ' non-null value.
        For i = 0 To cmbFind.Items.Count - 1
            da.SelectCommand.Parameters.Add("@p" & i.ToString(), OleDbType.VarWChar).Value = "%" & txtKey.Text.Trim & "%"
        Next
        da.Fill(DsMain, "List")
        dgvMain.DataMember = "List"
        closeAll(Me)
    End Sub

    Private Sub btnCanc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCanc.Click
        pubTempHash1.Clear()
        pubTempHash2.Clear()
        closeAll(Me)
        Me.Close()
    End Sub

    Private Sub btnImp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImp.Click

        Dim row As DataGridViewRow, Col As DataGridViewColumn, vInt As Integer = 0
        For Each row In Me.dgvMain.Rows
            ' Blank cells are skipped before conversion, so CType never receives an empty string.
            If Not readValue(row.Cells("CheckOk").Value, "") = "" Then
                If CType(readValue(row.Cells("CheckOk").Value, ""), Boolean) = True Then
                    vInt = vInt + 1
                    ' Keys start at 1 and count only ticked rows, in grid order.
                    pubTempHash1.Add(vInt, row)   '放入零时表中
                End If
            End If
        Next
        vInt = 0
        ' Index 0 is the CheckOk column and is skipped, so pubTempHash2 holds only data column
        ' names, keyed from 1.
        For Each Col In Me.dgvMain.Columns
            If vInt > 0 Then
                pubTempHash2.Add(vInt, Col.Name)
            End If
            vInt = vInt + 1
        Next
        pubStrTmp3 = IIf(rb1.Checked, "T", "F")
        closeAll(Me)
        Me.Close()
    End Sub
    Private Sub chkChange(ByVal vInt As Integer)
        Dim row As DataGridViewRow
        For Each row In Me.dgvMain.Rows
            ' 1 ticks every row, 2 clears every row, and 0 inverts each row, treating a blank cell
            ' as unticked.
            If vInt = 1 Then
                row.Cells("CheckOk").Value = 1
            ElseIf vInt = 2 Then
                row.Cells("CheckOk").Value = 0
            ElseIf vInt = 0 Then

                row.Cells("CheckOk").Value = IIf(readValue(row.Cells("CheckOk").Value, "") <> "" AndAlso CBool(readValue(row.Cells("CheckOk").Value, "")), 0, 1)
            End If
        Next
    End Sub
    Private Sub rbS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbS1.Click, rbS2.Click, rbS3.Click
        ' Each option's Tag selects the mode and must parse as an integer, or the conversion
        ' throws.
        chkChange(CType(CType(sender, RadioButton).Tag.ToString.Trim, Integer))
    End Sub

    Private Sub txtKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtKey.TextChanged
        ' Reruns the whole query on every keystroke, so the grid always reflects the current key.
        Me.btnFind.PerformClick()
    End Sub
End Class
