''' <summary>
''' The base form's print (打印) and import (引入) jobs. The toolbar calls
''' "If oPrtData() Then doPrint()" and "doImport()"; a module form overrides oPrtData (its report
''' names and the company header) and getImpcond (the import rules).
''' </summary>
Partial Public Class ufrmMore

    ' The report chosen by the last oPrtData (1-5; 0 = none), read by doPrint.
    Private intPrtChoice As Integer = 0

    ''' <summary>
    ''' 打印: offers the non-empty report names edtForm.repfileNam1-5 and sets edtForm.PrintRepName
    ''' to the chosen repNamN. False when there is nothing to print or the user cancels.
    ''' </summary>
    Friend Overridable Function oPrtData(Optional ByVal intStart As Integer = 10) As Boolean
        Dim lstNam As New List(Of String), lstNo As New List(Of Integer), i As Integer
        intPrtChoice = 0
        For i = 1 To 5
            If prtInfo(i, "repfileNam").Trim <> "" Then lstNam.Add(prtInfo(i, "repfileNam").Trim) : lstNo.Add(i)
        Next
        If lstNam.Count = 0 Then MsgBox(readValue("没有可打印的报表！", ShowTyp), , readValue("提醒", ShowTyp)) : Return False
        i = IIf(lstNam.Count = 1, 0, chooseItem(readValue("选择打印格式", ShowTyp), lstNam))
        If i < 0 Then edtForm.PrintRepName = "" : Return False
        intPrtChoice = lstNo(i)
        edtForm.PrintRepName = prtInfo(intPrtChoice, "repNam")
        Return True
    End Function

    ''' <summary>edtForm's field strField & n (repNam, repfileNam, prtdetTab) as text.</summary>
    Private Function prtInfo(ByVal n As Integer, ByVal strField As String) As String
        Return readValue(edtForm.GetType.GetField(strField & n).GetValue(edtForm), "")
    End Function

    ''' <summary>
    ''' Renders the report chosen by oPrtData: its title, the company header pubShareHash("prtp1"-
    ''' "prtp3"), the open order's master fields (the labelled controls of the edit page) and the
    ''' rows of the report's table edtForm.Mainds.Tables(prtdetTabN), then shows the print preview.
    ''' </summary>
    Friend Sub doPrint()
        If intPrtChoice = 0 Then Exit Sub
        If curRow() Is Nothing Then MsgBox(readValue("请先存储或打开要打印的单据！", ShowTyp), , readValue("提醒", ShowTyp)) : Exit Sub
        Dim dtMast As DataTable = curRow().Table
        tcMain.SelectedTab = TabPage2           ' the page whose fields are printed
        Dim doc As New Report.ReportDocument, strKey As String, i As Integer
        doc.Title = prtInfo(intPrtChoice, "repfileNam")
        For Each strKey In {"prtp1", "prtp2", "prtp3"}
            If readValue(pubShareHash(strKey), "").Trim <> "" Then doc.Header.Add(readValue(pubShareHash(strKey), "").Trim)
        Next
        ' Master fields: each edit control whose Tag names a master column, under the label on its left.
        Dim lstFld As New List(Of Object()), ctnDone As New List(Of Control)
        For Each ctn As Control In {edtForm.EditContain1, edtForm.EditContain2, edtForm.EditContain3}
            If ctn IsNot Nothing AndAlso Not ctnDone.Exists(Function(c) c Is ctn OrElse c.Contains(ctn)) Then
                ctnDone.Add(ctn) : addFields(ctn, ctn, dtMast, lstFld, ctnDone.Count * 100000)
            End If
        Next
        lstFld.Sort(Function(a, b) CInt(a(0)).CompareTo(CInt(b(0))))
        For Each fld As Object() In lstFld
            i = doc.Fields.FindIndex(Function(p) p.Key = CStr(fld(1)))
            If i < 0 Then
                doc.AddField(CStr(fld(1)), CStr(fld(2)))
            ElseIf CStr(fld(2)) <> "" Then
                doc.Fields(i) = New KeyValuePair(Of String, String)(CStr(fld(1)), (doc.Fields(i).Value & " " & CStr(fld(2))).Trim)
            End If
        Next
        ' The report's table, with the headers of the grid that shows it (no grid: its own columns).
        Dim dtDet As DataTable = edtForm.Mainds.Tables(prtInfo(intPrtChoice, "prtdetTab"))
        Dim lstCol As New List(Of String)
        If dtDet IsNot Nothing Then
            Dim grd As DataGridView = findGrid(Me, dtDet.TableName)
            If grd Is Nothing Then
                For Each dc As DataColumn In dtDet.Columns : lstCol.Add(dc.ColumnName) : doc.Columns.Add(dc.ColumnName) : Next
            Else
                For Each gc As DataGridViewColumn In grd.Columns.Cast(Of DataGridViewColumn).OrderBy(Function(c) c.DisplayIndex)
                    If gc.Visible AndAlso Not TypeOf gc Is DataGridViewButtonColumn AndAlso dtDet.Columns.Contains(gc.DataPropertyName) Then
                        lstCol.Add(gc.DataPropertyName) : doc.Columns.Add(gc.HeaderText)
                    End If
                Next
            End If
            For Each dr As DataRow In dtDet.Rows
                If dr.RowState <> DataRowState.Deleted Then doc.Rows.Add(lstCol.Select(Function(c) prtValue(dr(c))).ToArray)
            Next
        End If
        doc.ShowPreview(Me)
    End Sub

    ''' <summary>
    ''' Adds {sort key, label, text} for each shown edit box under ctn whose Tag names a master column;
    ''' its label is the "xxx:" Label on its left in the same row (boxes sharing a label are joined).
    ''' </summary>
    Private Sub addFields(ByVal ctn As Control, ByVal root As Control, ByVal dtMast As DataTable, ByVal lstFld As List(Of Object()), ByVal intBase As Integer)
        For Each ctl As Control In ctn.Controls
            If TypeOf ctl Is TextBoxBase OrElse TypeOf ctl Is ComboBox Then
                Dim strCol As String = readValue(ctl.Tag, "").Trim
                If strCol = "" OrElse Not dtMast.Columns.Contains(strCol) OrElse Not ctl.Visible Then Continue For
                ' A box hidden behind another one (in front of it) is not part of the page either.
                If ctn.Controls.Cast(Of Control).Any(Function(c) ctn.Controls.GetChildIndex(c) < ctn.Controls.GetChildIndex(ctl) AndAlso c.Visible AndAlso c.Bounds.Contains(ctl.Bounds)) Then Continue For
                Dim lb As Label = ctn.Controls.OfType(Of Label).Where(Function(l) l.Visible AndAlso l.Right <= ctl.Left + 4 AndAlso Math.Abs(l.Top + l.Bottom - ctl.Top - ctl.Bottom) < ctl.Height + 4 _
                                                                    AndAlso (l.Text.Trim.EndsWith(":") OrElse l.Text.Trim.EndsWith("："))).OrderBy(Function(l) -l.Right).FirstOrDefault
                Dim pt As Point = ctl.Location, par As Control = ctl.Parent
                Do While par IsNot root AndAlso par IsNot Nothing : pt.Offset(par.Location) : par = par.Parent : Loop
                lstFld.Add({intBase + CInt(Math.Round(pt.Y / 25)) * 2000 + pt.X, IIf(lb Is Nothing, strCol, lb.Text.Replace(" ", "").Trim.TrimEnd(":"c, "："c)), ctl.Text.Trim})
            ElseIf ctl.HasChildren AndAlso Not TypeOf ctl Is DataGridView Then
                addFields(ctl, root, dtMast, lstFld, intBase)
            End If
        Next
    End Sub

    Private Function findGrid(ByVal ctn As Control, ByVal strTab As String) As DataGridView
        For Each ctl As Control In ctn.Controls
            If TypeOf ctl Is DataGridView AndAlso CType(ctl, DataGridView).DataMember = strTab Then Return ctl
            Dim grd As DataGridView = findGrid(ctl, strTab)
            If grd IsNot Nothing Then Return grd
        Next
        Return Nothing
    End Function

    Private Function prtValue(ByVal v As Object) As String
        If TypeOf v Is Decimal OrElse TypeOf v Is Double OrElse TypeOf v Is Single Then Return CDec(v).ToString("0.####")
        Return readValue(v, "").Trim
    End Function

    ''' <summary>
    ''' The module's import rules (the order form overrides it): 1-6 detail column names and values
    ''' (1 delivered qty, 2 line number, 3 tax rate, 6 tax value), 10 the source's where-clause
    ''' (pubStrTmp1 = LockIndex), 15 a refusal text, 20 reprice. The base has no rules.
    ''' </summary>
    Friend Overridable Function getImpcond(ByVal intflag As Integer, Optional ByVal strSour As String = "", Optional ByVal strDest As String = "") As String
        Return ""
    End Function

    ''' <summary>
    ''' 引入: lets the user pick a source configured in tbsyssource for this module's lines (D1),
    ''' shows its open rows in BelvaRia.ufrmShowsel, and adds the ticked rows as new lines.
    ''' </summary>
    Friend Sub doImport()
        Const strDest As String = "D1"
        Dim strMsg As String = getImpcond(15)
        If strMsg.Trim <> "" Then MsgBox(strMsg, , readValue("提醒", ShowTyp)) : Exit Sub
        If lbSysbh.Text.Trim = "" Then MsgBox(readValue("请先[增加]或打开一张单据！", ShowTyp), , readValue("提醒", ShowTyp)) : Exit Sub
        If isLocked() Then Exit Sub
        Dim dtDet As DataTable = edtForm.Mainds.Tables(strDest)
        If dtDet Is Nothing Then Exit Sub
        Dim lstSour As New List(Of String), lstNam As New List(Of String)
        ExecSQL("select stab,min(xh) from tbsyssource where modh=" & AddYh(Me.Tag.ToString.Trim, 3) & " and dtab=" & AddYh(strDest, 3) & _
                " and avaid='T' group by stab order by stab", True, pubRead1)
        Do While pubRead1.Read : lstSour.Add(readValue(pubRead1.GetValue(0), "")) : Loop
        pubRead1.Close()
        If lstSour.Count = 0 Then MsgBox(readValue("没有设置引入来源！", ShowTyp), , readValue("提醒", ShowTyp)) : Exit Sub
        For Each strSour As String In lstSour
            lstNam.Add(readValue(getFieldValue("tbsyssource", "shead", "where stab=" & AddYh(strSour, 3) & " and dtab=" & AddYh(strDest, 3) & _
                       " and modh=" & AddYh(Me.Tag.ToString.Trim, 3) & " order by xh"), "") & "  [" & strSour & "]")
        Next
        Dim n As Integer = IIf(lstSour.Count = 1, 0, chooseItem(readValue("选择引入来源", ShowTyp), lstNam))
        If n < 0 Then Exit Sub

        Dim frmSel As New BelvaRia.ufrmShowsel
        Dim strWhe As String = getImpcond(10, lstSour(n), strDest)
        frmSel.vSour = lstSour(n) : frmSel.vDest = strDest
        frmSel.colWhe = IIf(strWhe.Trim = "", "(1=1)", strWhe)
        frmSel.LockIndex = CInt(Val(pubStrTmp1))
        frmSel.Tag = Me.Tag
        pubTempHash1.Clear() : pubTempHash2.Clear()
        frmSel.ShowDialog()
        If pubTempHash1.Count = 0 Then frmSel.Dispose() : Exit Sub

        ' 替代: the old lines go first.
        If pubStrTmp3 = "F" Then
            For Each dr As DataRow In dtDet.Rows.Cast(Of DataRow).ToList
                If dr.RowState <> DataRowState.Deleted Then dr.Delete()
            Next
        End If
        Dim strQty As String = getImpcond(1), strNo As String = getImpcond(2), strRate As String = getImpcond(3), strRateVal As String = getImpcond(6)
        For n = 1 To pubTempHash1.Count
            Dim grdRow As DataGridViewRow = CType(pubTempHash1(n), DataGridViewRow)
            Dim drNew As DataRow = dtDet.NewRow
            For Each de As DictionaryEntry In pubTempHash2
                Dim strCol As String = readValue(de.Value, "")
                If strCol <> "" AndAlso dtDet.Columns.Contains(strCol) Then
                    drNew(strCol) = IIf(grdRow.Cells(CInt(de.Key)).Value Is Nothing, DBNull.Value, grdRow.Cells(CInt(de.Key)).Value)
                End If
            Next
            If strQty <> "" AndAlso dtDet.Columns.Contains(strQty) Then drNew(strQty) = 0
            If strRate <> "" AndAlso dtDet.Columns.Contains(strRate) Then drNew(strRate) = IIf(strRateVal.Trim = "", 0, strRateVal)
            dtDet.Rows.Add(drNew)
        Next
        If strNo <> "" AndAlso dtDet.Columns.Contains(strNo) Then
            n = 0
            For Each dr As DataRow In dtDet.Rows
                If dr.RowState <> DataRowState.Deleted Then n += 1 : dr(strNo) = n
            Next
        End If
        frmSel.Dispose()
        getImpcond(20)
    End Sub

    ''' <summary>Offers the names in a small list dialog; the chosen index, or -1 on cancel.</summary>
    Friend Function chooseItem(ByVal strTitle As String, ByVal lstNam As List(Of String)) As Integer
        Using frm As New ufrmChoose
            frm.Text = strTitle
            frm.lstItem.Items.AddRange(lstNam.ToArray)
            frm.lstItem.SelectedIndex = 0
            If frm.ShowDialog(Me) <> DialogResult.OK Then Return -1
            Return frm.lstItem.SelectedIndex
        End Using
    End Function

    ''' <summary>The choice dialog of print formats and import sources.</summary>
    Friend Class ufrmChoose
        Inherits Form
        Friend WithEvents lstItem As New ListBox
        Friend WithEvents btnOK As New Button, btnCanc As New Button

        Public Sub New()
            FormBorderStyle = FormBorderStyle.FixedDialog : StartPosition = FormStartPosition.CenterParent
            MinimizeBox = False : MaximizeBox = False : ShowInTaskbar = False
            ClientSize = New Size(340, 200) : Font = New Font("宋体", 10.5!)
            lstItem.SetBounds(10, 10, 320, 140) : lstItem.IntegralHeight = False
            btnOK.SetBounds(150, 160, 85, 30) : btnOK.Text = readValue("确定", ShowTyp) : btnOK.DialogResult = DialogResult.OK
            btnCanc.SetBounds(245, 160, 85, 30) : btnCanc.Text = readValue("取消", ShowTyp) : btnCanc.DialogResult = DialogResult.Cancel
            AcceptButton = btnOK : CancelButton = btnCanc
            Controls.AddRange({lstItem, btnOK, btnCanc})
        End Sub

        Private Sub lstItem_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstItem.DoubleClick
            If lstItem.SelectedIndex >= 0 Then DialogResult = DialogResult.OK
        End Sub
    End Class

End Class
