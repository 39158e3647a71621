''' <summary>
''' The base of the master/detail documents (单据). tabPage1 lists the documents (dgvView) and their
''' lines (rmvDetail) under the search bar; TabPage2 edits one document: every control in
''' EditContain1–3 whose Tag names a master column, lbSysbh its key, and the line grids grdEdit1–4
''' with the tables D1–D4 that adtEdit1–4 read and write. The toolbar runs 增加, 删除, 存储, 打印,
''' 审核, 反审核, 引入 and 刷新 through the Overridable functions a document form overrides.
''' The module's settings (myhashTab) come from its tbsysmenusub row and the grids' columns from
''' tbsysgrid, both found by the form's Tag, the event code that ShowForm sets.
''' </summary>
Partial Public Class ufrmMore

    ''' <summary>What the document form tells its base in oInitData (and oPrtData).</summary>
    Public Class EditSettings
        Public FormKind As Integer
        Public HJ1_Stat, HJ1_User, HJ1_Date, HJ1_GH As TextBox
        Public HJ2_Stat, HJ2_User, HJ2_Date, HJ2_GH As TextBox
        Public HJ3_Stat, HJ3_User, HJ3_Date, HJ3_GH As TextBox
        Public MultiChkBox As Boolean
        Public StrbhControl As TextBox
        Public EditContain1, EditContain2, EditContain3 As Control
        Public PrintRepName As String = ""
        Public MainAdpt As OleDb.OleDbDataAdapter
        Public Mainds As DataSet
        Public Mainsel As String = "*", Buildwhe As String = "(1=1)", Buildord As String = ""
        Public prtdetTab1 As String = "", prtdetTab2 As String = "", prtdetTab3 As String = "", prtdetTab4 As String = "", prtdetTab5 As String = ""
        Public repNam1 As String = "", repNam2 As String = "", repNam3 As String = "", repNam4 As String = "", repNam5 As String = ""
        Public repfileNam1 As String = "", repfileNam2 As String = "", repfileNam3 As String = "", repfileNam4 As String = "", repfileNam5 As String = ""
    End Class

    Protected Friend myhashTab As New Hashtable
    Protected Friend edtForm As New EditSettings
    Protected Friend grdEdit1, grdEdit2, grdEdit3, grdEdit4 As DataGridView
    Protected Friend adtEdit1, adtEdit2, adtEdit3, adtEdit4 As OleDb.OleDbDataAdapter
    Protected Friend selZD1 As String = "*", selZD2 As String = "*", selZD3 As String = "*", selZD4 As String = "*"
    Protected Friend picSign1, picSign2 As PictureBox
    ' The designer's SELECT of each line adapter, kept before it is narrowed to one document.
    Private hashSel As New Hashtable
    Private blRowGone, blRowSync As Boolean

    ''' <summary>
    ''' Settings, grid columns and approval steps are read before the Load event, so the document
    ''' form's Load and Shown handlers find them; the list follows once Load has filled its combos.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        If pubConn IsNot Nothing Then
            readSettings()
            buildColumns()
            Text = readValue(hashVal("MENUNAM"), ShowTyp)
            dat1.Value = Today.AddDays(1 - Today.Day) : dat2.Value = Today
            For n As Integer = 1 To 3
                If hashVal("HJ" & n & "_HJNAM") <> "" Then btnChk.DropDownItems.Add(readValue(hashVal("HJ" & n & "_HJNAM"), ShowTyp), Nothing, AddressOf mnuStep_Click).Tag = n
                If hashVal("HJ" & n & "_CZNAM_F") <> "" Then btnUnChk.DropDownItems.Add(readValue(hashVal("HJ" & n & "_CZNAM_F"), ShowTyp), Nothing, AddressOf mnuStep_Click).Tag = -n
            Next
        End If
        MyBase.OnLoad(e)
        If pubConn IsNot Nothing Then oInitData()
    End Sub

    Private Function hashVal(ByVal strKey As String) As String
        Return readValue(myhashTab(strKey), "").Trim
    End Function

    ''' <summary>The module's tbsysmenusub row, keyed by upper-case column name; NULL and no row give "".</summary>
    Private Sub readSettings()
        myhashTab.Clear()
        ExecSQL("select * from tbsysmenusub where event=0" & CLng(Val(readValue(Tag, ""))), True, pubRead1)
        Dim blRow As Boolean = pubRead1.Read
        For i As Integer = 0 To pubRead1.FieldCount - 1
            myhashTab(UCase(pubRead1.GetName(i))) = If(blRow, readValue(pubRead1.GetValue(i), ""), "")
        Next
        pubRead1.Close()
    End Sub

    ''' <summary>
    ''' The typed columns of every grid that tbsysgrid configures for this module: typ C combo box,
    ''' B button, else text; isshow F hidden, isedit T editable.
    ''' </summary>
    Private Sub buildColumns()
        Dim tbGrid As New DataTable
        Dim adt As New OleDb.OleDbDataAdapter("select * from tbsysgrid where modh=" & AddYh(readValue(Tag, ""), 3) & " order by grid, xh", pubConn)
        adt.Fill(tbGrid)
        For Each rowGrid As DataRow In tbGrid.Rows
            Dim grd As DataGridView = TryCast(Controls.Find(readValue(rowGrid("grid"), ""), True).FirstOrDefault, DataGridView)
            Dim strCol As String = readValue(rowGrid("col"), "").Trim
            If grd Is Nothing OrElse grd.Columns.Contains(strCol) Then Continue For
            If grd.Columns.Count = 0 Then
                AddHandler grd.CellFormatting, AddressOf CellFormatting
                AddHandler grd.DataError, AddressOf grdDataError
                AddHandler grd.RowPostPaint, AddressOf RowPostPaint
            End If
            Dim col As DataGridViewColumn
            Select Case readValue(rowGrid("typ"), "").Trim
                Case "C" : col = New DataGridViewComboBoxColumn With {.DisplayStyle = If(grd.ReadOnly, DataGridViewComboBoxDisplayStyle.Nothing, DataGridViewComboBoxDisplayStyle.DropDownButton)}
                Case "B" : col = New DataGridViewButtonColumn
                Case Else : col = New DataGridViewTextBoxColumn
            End Select
            col.Name = strCol : col.DataPropertyName = strCol
            col.HeaderText = readValue(rowGrid("head"), ShowTyp)
            col.Width = Math.Max(5, CInt(Val(readValue(rowGrid("kd"), "80"))))
            col.Visible = readValue(rowGrid("isshow"), "").Trim <> "F"
            col.ReadOnly = readValue(rowGrid("isedit"), "").Trim <> "T"
            grd.Columns.Add(col)
        Next
    End Sub

    ''' <summary>
    ''' Lists the documents: "select Mainsel from MASTTAB where Buildwhe order by Buildord" into the
    ''' table MASTTAB of Mainds (key SYSBH), and their lines from DETVIEW into rmvDetail. The open
    ''' document stays in the table (hidden from the list) even when the search leaves it out, so
    ''' that saving and approving still find it.
    ''' </summary>
    Friend Overridable Function oInitData() As Boolean
        If edtForm.MainAdpt Is Nothing OrElse edtForm.Mainds Is Nothing Then Return False
        Dim strTab As String = hashVal("MASTTAB")
        Dim strOrd As String = returnStr(edtForm.Buildord.Trim = "", "", " order by " & edtForm.Buildord)
        Dim tbMain As DataTable = fillTab(edtForm.MainAdpt, "select " & edtForm.Mainsel & " from " & strTab & " where " & edtForm.Buildwhe & strOrd, strTab)
        If tbMain.PrimaryKey.Length = 0 Then tbMain.PrimaryKey = New DataColumn() {tbMain.Columns("SYSBH")}
        Dim strHide As String = ""
        If lbSysbh.Text.Trim <> "" AndAlso curRow() Is Nothing Then
            strHide = "SYSBH<>" & CLng(Val(lbSysbh.Text))
            edtForm.MainAdpt.SelectCommand.CommandText = "select " & edtForm.Mainsel & " from " & strTab & " where SYSBH=" & CLng(Val(lbSysbh.Text))
            edtForm.MainAdpt.Fill(edtForm.Mainds, strTab)
        End If
        dgvView.DataSource = New DataView(tbMain, strHide, "", DataViewRowState.CurrentRows)
        If hashVal("DETVIEW") <> "" Then
            rmvDetail.DataSource = fillTab(New OleDb.OleDbDataAdapter, "select * from " & hashVal("DETVIEW") & " where " & hashVal("DETKEY") & _
                                           " in (select SYSBH from " & strTab & " where " & edtForm.Buildwhe & ")" & strOrd, hashVal("DETVIEW"))
        End If
        If Not edtForm.Mainds.Tables.Contains("D1") Then loadDetail("")
        lbCount.Text = readValue("共 " & dgvView.Rows.Count & " 张单据，" & rmvDetail.Rows.Count & " 行明细", ShowTyp)
        Return True
    End Function

    ''' <summary>Refills the Mainds table strTab through adt with strSql, on pubConn.</summary>
    Private Function fillTab(ByVal adt As OleDb.OleDbDataAdapter, ByVal strSql As String, ByVal strTab As String) As DataTable
        If adt.SelectCommand Is Nothing Then adt.SelectCommand = New OleDb.OleDbCommand
        For Each cmd As OleDb.OleDbCommand In {adt.SelectCommand, adt.InsertCommand, adt.UpdateCommand, adt.DeleteCommand}
            If cmd IsNot Nothing Then cmd.Connection = pubConn
        Next
        adt.SelectCommand.CommandText = strSql
        If edtForm.Mainds.Tables.Contains(strTab) Then edtForm.Mainds.Tables(strTab).Clear()
        adt.Fill(edtForm.Mainds, strTab)
        Return edtForm.Mainds.Tables(strTab)
    End Function

    ''' <summary>
    ''' The tables D1–D4 of the document strKey: "select selZDn from (the adapter's designer SELECT)
    ''' where DETKEY=key", or every row when that SELECT has no DETKEY column.
    ''' </summary>
    Private Sub loadDetail(ByVal strKey As String)
        Dim grds() As DataGridView = {grdEdit1, grdEdit2, grdEdit3, grdEdit4}
        Dim adts() As OleDb.OleDbDataAdapter = {adtEdit1, adtEdit2, adtEdit3, adtEdit4}
        Dim sels() As String = {selZD1, selZD2, selZD3, selZD4}
        Dim strKeyCol As String = hashVal("DETKEY")
        For i As Integer = 0 To 3
            If adts(i) Is Nothing Then Continue For
            If Not hashSel.ContainsKey(adts(i)) Then hashSel(adts(i)) = adts(i).SelectCommand.CommandText
            Dim strSql As String = "select " & sels(i) & " from (" & hashSel(adts(i)) & ") dt"
            If strKeyCol <> "" AndAlso System.Text.RegularExpressions.Regex.IsMatch(hashSel(adts(i)), "\b" & strKeyCol & "\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                strSql = strSql & " where " & strKeyCol & "=" & CLng(Val(strKey))
            End If
            fillTab(adts(i), strSql, "D" & (i + 1))
            If grds(i) IsNot Nothing Then
                If grds(i).DataSource IsNot edtForm.Mainds Then grds(i).DataSource = edtForm.Mainds
                If grds(i).DataMember = "" Then
                    AddHandler grds(i).RowsRemoved, AddressOf grdEdit_RowsRemoved
                    AddHandler grds(i).Rows.CollectionChanged, AddressOf grdEdit_RowsChanged
                End If
                grds(i).DataMember = "D" & (i + 1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Mono's DataGridView takes a bound row that Rows.RemoveAt removes (as 删除行 does) out of the
    ''' grid only. This deletes it from the table too, so that saving deletes it, and has Mono's grid
    ''' rebuild its rows from the table (its own ResetRows). A grid that clears itself to rebind
    ''' raises no Remove; under .NET the table has already lost the row and nothing happens.
    ''' </summary>
    Private Sub grdEdit_RowsChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        blRowGone = blRowGone OrElse e.Action = System.ComponentModel.CollectionChangeAction.Remove
    End Sub

    Private Sub grdEdit_RowsRemoved(ByVal sender As Object, ByVal e As DataGridViewRowsRemovedEventArgs)
        If Not blRowGone Then Return
        blRowGone = False
        Dim grd As DataGridView = CType(sender, DataGridView)
        Dim cm As CurrencyManager = CType(BindingContext(grd.DataSource, grd.DataMember), CurrencyManager)
        If blRowSync OrElse cm.Count <= grd.Rows.Count OrElse e.RowIndex >= cm.Count Then Return
        blRowSync = True
        Try
            CType(cm.List(e.RowIndex), DataRowView).Delete()
        Catch ex As ArgumentOutOfRangeException
        End Try
        grd.GetType.GetMethod("ResetRows", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.Invoke(grd, Nothing)
        blRowSync = False
    End Sub

    ''' <summary>The open document's row in the list table, Nothing when none is open or it is not saved.</summary>
    Private Function curRow() As DataRow
        If lbSysbh.Text.Trim = "" OrElse Not edtForm.Mainds.Tables.Contains(hashVal("MASTTAB")) Then Return Nothing
        Return edtForm.Mainds.Tables(hashVal("MASTTAB")).Rows.Find(CLng(Val(lbSysbh.Text)))
    End Function

    ''' <summary>Shows document strKey ("" = a blank one) on the edit page: its fields, lines and signatures.</summary>
    Friend Sub showData(ByVal strKey As String)
        Dim tbMain As DataTable = edtForm.Mainds.Tables(hashVal("MASTTAB"))
        lbSysbh.Text = strKey
        Dim rowMain As DataRow = curRow()
        Dim lstCtl As New List(Of Control)
        For Each ctlBox As Control In {edtForm.EditContain1, edtForm.EditContain2, edtForm.EditContain3}
            If ctlBox IsNot Nothing Then addControls(ctlBox, lstCtl)
        Next
        ' Twice, so that a box whose TextChanged clears another (a number clearing its name) does
        ' not leave that one empty.
        For intPass As Integer = 1 To 2
            For Each ctl As Control In lstCtl
                Dim strCol As String = readValue(ctl.Tag, "")
                If strCol = "" OrElse Not tbMain.Columns.Contains(strCol) Then Continue For
                Dim strVal As String = If(rowMain Is Nothing, "", readValue(rowMain(strCol), ""))
                If TypeOf ctl Is ComboBox Then CType(ctl, ComboBox).SelectedIndex = CType(ctl, ComboBox).FindStringExact(strVal)
                ctl.Text = strVal
            Next
        Next
        loadDetail(strKey)
        showSign()
    End Sub

    Private Sub addControls(ByVal ctlBox As Control, ByVal lstCtl As List(Of Control))
        For Each ctl As Control In ctlBox.Controls
            If Not lstCtl.Contains(ctl) Then lstCtl.Add(ctl) : addControls(ctl, lstCtl)
        Next
    End Sub

    ''' <summary>picSign1/picSign2 show a stamp while the master's HJ1_PIC/HJ2_PIC flag is set.</summary>
    Private Sub showSign()
        Dim rowMain As DataRow = curRow()
        For n As Integer = 1 To 2
            Dim pic As PictureBox = If(n = 1, picSign1, picSign2)
            Dim strCol As String = hashVal("HJ" & n & "_PIC")
            If pic Is Nothing Then Continue For
            Dim blShow As Boolean = rowMain IsNot Nothing AndAlso strCol <> "" AndAlso rowMain.Table.Columns.Contains(strCol) AndAlso readValue(rowMain(strCol), "") = "True"
            If blShow Then
                Dim bmp As New Bitmap(Math.Max(pic.Width, 1), Math.Max(pic.Height, 1))
                Using g As Graphics = Graphics.FromImage(bmp), pn As New Pen(Color.Red, 2)
                    g.DrawRectangle(pn, 1, 1, bmp.Width - 3, bmp.Height - 3)
                    TextRenderer.DrawText(g, readValue(hashVal("HJ" & n & "_JSZT"), ShowTyp) & " " & readValue(stepBoxes(n)(1)?.Text, ""), Font, New Rectangle(0, 0, bmp.Width, bmp.Height), _
                                          Color.Red, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                End Using
                pic.Image = bmp
            End If
            pic.Visible = blShow
        Next
    End Sub

    ''' <summary>A blank document: the next key in lbSysbh and, with AUTOBH 1, the next number of the month.</summary>
    Friend Overridable Function oAddData() As Boolean
        showData("")
        lbSysbh.Text = CStr(CLng(Val(getFieldValue(hashVal("MASTTAB"), "max(SYSBH)", ""))) + 1)
        If edtForm.StrbhControl IsNot Nothing AndAlso hashVal("AUTOBH") = "1" Then edtForm.StrbhControl.Text = nextNo()
        For n As Integer = 1 To 3
            If stepBoxes(n)(0) IsNot Nothing Then stepBoxes(n)(0).Text = hashVal("HJ" & n & "_KSZT")
        Next
        Return True
    End Function

    ''' <summary>
    ''' The next document number: the two letters after "ufrm" in the form's name, yyMM, and the
    ''' month's next four-digit sequence, e.g. WW24050001 for the first order of May 2024.
    ''' </summary>
    Private Function nextNo() As String
        Dim strPre As String = UCase(Mid(Name, 5, 2)) & Format(Today, "yyMM")
        Dim strCol As String = hashVal("MASTKEYSTR")
        Dim strMax As String = getFieldValue(hashVal("MASTTAB"), "max(" & strCol & ")", "where " & strCol & " like " & AddYh(strPre & "____", 3))
        Return strPre & Format(Val(Strings.Right(strMax, 4)) + 1, "0000")
    End Function

    ''' <summary>
    ''' After the document form has written the master: gives every line the master key (DETKEY),
    ''' writes D1–D4 (inserts, changes, deletes) and reloads the list and the document.
    ''' </summary>
    Friend Overridable Function oSavData() As Boolean
        Dim adts() As OleDb.OleDbDataAdapter = {adtEdit1, adtEdit2, adtEdit3, adtEdit4}
        Dim strKeyCol As String = hashVal("DETKEY")
        For i As Integer = 0 To 3
            Dim strTab As String = "D" & (i + 1)
            If adts(i) Is Nothing OrElse Not edtForm.Mainds.Tables.Contains(strTab) Then Continue For
            If strKeyCol <> "" AndAlso edtForm.Mainds.Tables(strTab).Columns.Contains(strKeyCol) Then
                For Each rowDet As DataRow In edtForm.Mainds.Tables(strTab).Select
                    If readValue(rowDet(strKeyCol), "") <> lbSysbh.Text.Trim Then rowDet(strKeyCol) = lbSysbh.Text.Trim
                Next
            End If
            adts(i).Update(edtForm.Mainds, strTab)
        Next
        oInitData()
        showData(lbSysbh.Text.Trim)
        Return True
    End Function

    ''' <summary>Deletes the open document's lines through their adapters, then the master row.</summary>
    Friend Overridable Function oDelData() As Boolean
        Dim rowMain As DataRow = curRow()
        If rowMain Is Nothing Then Return False
        Dim adts() As OleDb.OleDbDataAdapter = {adtEdit1, adtEdit2, adtEdit3, adtEdit4}
        For i As Integer = 0 To 3
            Dim strTab As String = "D" & (i + 1)
            If adts(i) Is Nothing OrElse Not edtForm.Mainds.Tables.Contains(strTab) Then Continue For
            For Each rowDet As DataRow In edtForm.Mainds.Tables(strTab).Select
                rowDet.Delete()
            Next
            adts(i).Update(edtForm.Mainds, strTab)
        Next
        rowMain.Delete()
        edtForm.MainAdpt.Update(edtForm.Mainds, hashVal("MASTTAB"))
        showData("")
        oInitData()
        Return True
    End Function

    Friend Overridable Function oRefresh() As Boolean
        Return True
    End Function

    Friend Overridable Function oChkData(ByVal grdRow As DataGridViewRow, ByVal chkFlag As String, Optional ByVal chkFlagNam As String = "") As Boolean
        Return True
    End Function

    Friend Overridable Function oUnChkData(ByVal chkFlag As String, Optional ByVal chkFlagNam As String = "") As Boolean
        Return True
    End Function

    ''' <summary>Status, user, date and user-number boxes of approval step n.</summary>
    Private Function stepBoxes(ByVal n As Integer) As TextBox()
        Select Case n
            Case 1 : Return {edtForm.HJ1_Stat, edtForm.HJ1_User, edtForm.HJ1_Date, edtForm.HJ1_GH}
            Case 2 : Return {edtForm.HJ2_Stat, edtForm.HJ2_User, edtForm.HJ2_Date, edtForm.HJ2_GH}
            Case Else : Return {edtForm.HJ3_Stat, edtForm.HJ3_User, edtForm.HJ3_Date, edtForm.HJ3_GH}
        End Select
    End Function

    ''' <summary>True, after telling the user, while step 1 (审核) has the open document at its end status.</summary>
    Private Function isLocked() As Boolean
        If edtForm.HJ1_Stat Is Nothing OrElse hashVal("HJ1_JSZT") = "" OrElse edtForm.HJ1_Stat.Text <> hashVal("HJ1_JSZT") Then Return False
        MsgBox(readValue("此单据已" & hashVal("HJ1_HJNAM") & "，不能修改或删除！请先[" & hashVal("HJ1_CZNAM_F") & "]。", ShowTyp), , readValue("提醒", ShowTyp))
        Return True
    End Function

    ''' <summary>
    ''' Approval step intStep of the saved open document: blChk sets its end status, user, date and
    ''' user number and calls oChkData; else it resets the status, clears the rest and calls
    ''' oUnChkData. The step's columns and whatever else changed in the master row are then written.
    ''' </summary>
    Friend Function doCheck(ByVal intStep As Integer, ByVal blChk As Boolean) As Boolean
        Dim strPre As String = "HJ" & intStep & "_"
        Dim strNam As String = hashVal(strPre & IIf(blChk, "HJNAM", "CZNAM_F"))
        Dim boxes() As TextBox = stepBoxes(intStep)
        Dim rowMain As DataRow = curRow()
        If rowMain Is Nothing OrElse boxes(0) Is Nothing Then
            MsgBox(readValue("请先存储单据，然后再[" & strNam & "]！", ShowTyp), , readValue("提醒", ShowTyp)) : Return False
        End If
        If (boxes(0).Text = hashVal(strPre & "JSZT")) = blChk Then
            MsgBox(readValue("此单据的状态是[" & boxes(0).Text & "]，不能[" & strNam & "]！", ShowTyp), , readValue("提醒", ShowTyp)) : Return False
        End If
        If blChk Then
            boxes(0).Text = hashVal(strPre & "JSZT") : boxes(1).Text = pubEmpNam
            boxes(2).Text = Format(Now, "yyyy-MM-dd HH:mm:ss") : boxes(3).Text = pubEmpNo
            If Not oChkData(dgvView.CurrentRow, CStr(intStep), strNam) Then showData(lbSysbh.Text) : Return False
        Else
            boxes(0).Text = hashVal(strPre & "KSZT") : boxes(1).Text = "" : boxes(2).Text = "" : boxes(3).Text = ""
            If Not oUnChkData(CStr(intStep), strNam) Then showData(lbSysbh.Text) : Return False
        End If
        For Each box As TextBox In boxes
            If box IsNot Nothing AndAlso rowMain.Table.Columns.Contains(readValue(box.Tag, "")) Then rowMain(readValue(box.Tag, "")) = box.Text
        Next
        ' One UPDATE of the changed columns, their values as parameters.
        Dim cmd As New OleDb.OleDbCommand("", pubConn)
        Dim strSet As String = ""
        For Each col As DataColumn In rowMain.Table.Columns
            If Not Equals(rowMain(col, DataRowVersion.Original), rowMain(col)) Then
                strSet = strSet & ", " & col.ColumnName & "=?"
                cmd.Parameters.Add(New OleDb.OleDbParameter With {.ParameterName = col.ColumnName, .Value = rowMain(col)})
            End If
        Next
        If strSet = "" Then Return True
        cmd.CommandText = "update " & hashVal("MASTTAB") & " set " & strSet.Substring(2) & " where SYSBH=?"
        cmd.Parameters.Add(New OleDb.OleDbParameter With {.ParameterName = "SYSBH", .Value = rowMain("SYSBH")})
        cmd.ExecuteNonQuery()
        oInitData()
        showSign()
        Return True
    End Function

    Private Sub mnuStep_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim n As Integer = CInt(CType(sender, ToolStripItem).Tag)
        doCheck(Math.Abs(n), n > 0)
    End Sub

    ''' <summary>Commits the cell and row being edited in the line grids.</summary>
    Private Sub endEdits()
        For Each grd As DataGridView In {grdEdit1, grdEdit2, grdEdit3, grdEdit4}
            If grd Is Nothing OrElse grd.DataSource Is Nothing Then Continue For
            grd.EndEdit()
            BindingContext(grd.DataSource, grd.DataMember).EndCurrentEdit()
        Next
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdd.Click
        tcMain.SelectedTab = TabPage2
        oAddData()
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        If lbSysbh.Text.Trim = "" Then MsgBox(readValue("请先[增加]或打开一张单据！", ShowTyp), , readValue("提醒", ShowTyp)) : Exit Sub
        If isLocked() Then Exit Sub
        endEdits()
        Try
            oSavData()
        Catch ex As Exception
            MsgBox(readValue(ex.Message, ShowTyp), , readValue("提醒", ShowTyp))
        End Try
    End Sub

    Private Sub btnDel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDel.Click
        If curRow() Is Nothing Then MsgBox(readValue("请先打开要删除的单据！", ShowTyp), , readValue("提醒", ShowTyp)) : Exit Sub
        If isLocked() Then Exit Sub
        If MessageBox.Show(readValue("确定要删除此单据及其明细吗？", ShowTyp), readValue("提醒", ShowTyp), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        If oDelData() Then tcMain.SelectedTab = tabPage1
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        If oPrtData() Then doPrint()
    End Sub

    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImport.Click
        doImport()
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRefresh.Click
        oRefresh()
        oInitData()
        If curRow() IsNot Nothing Then showData(lbSysbh.Text.Trim)
    End Sub

    Private Sub btnFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFind.Click
        oInitData()
    End Sub

    Private Sub btnAdvance_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAdvance.Click
        TextBox1.Text = "" : chkDat.Checked = False
        oInitData()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then oInitData()
    End Sub

    Private Sub chkFormat_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkFormat.CheckedChanged
        For Each grd As DataGridView In {dgvView, rmvDetail}
            grd.AutoSizeColumnsMode = If(chkFormat.Checked, DataGridViewAutoSizeColumnsMode.AllCells, DataGridViewAutoSizeColumnsMode.None)
            grd.AutoSizeRowsMode = If(chkFormat.Checked, DataGridViewAutoSizeRowsMode.AllCells, DataGridViewAutoSizeRowsMode.None)
        Next
    End Sub

    ''' <summary>A double-click on a listed document opens it on the edit page.</summary>
    Private Sub dgvView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles dgvView.DoubleClick
        If dgvView.CurrentRow Is Nothing Then Exit Sub
        showData(readValue(CType(dgvView.CurrentRow.DataBoundItem, DataRowView)("SYSBH"), ""))
        tcMain.SelectedTab = TabPage2
    End Sub

End Class
