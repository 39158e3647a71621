Imports MicoLibrary
Partial Public Class ufrmwwOrder
    Inherits RALBETRA.ufrmMore

    ''' <summary>
    ''' Undoes the approval steps applied by oChkData. The reopen label resets the line and master
    ''' close state first. Then each HJ step whose status column and KSZT value are configured, and
    ''' whose CZNAM_F equals chkFlagNam, has its attachment flag set to False and its status column
    ''' set to the KSZT value. Several steps can match, and all are applied in order.
    ''' </summary>
    Friend Overrides Function oUnChkData(ByVal chkFlag As String, Optional ByVal chkFlagNam As String = "") As Boolean
        Dim thismaintemp As DataRow
        Dim thissqlstr As String
        ' Both sides go through readValue, so a translated reopen label still matches. Lines are
        ' reset to QXSL 0, and the master EXP goes back to '0', which undoes the '9' that the
        ' close in oChkData writes.
        If sysUtils.readValue(chkFlagNam.Trim, sysUtils.ShowTyp) = sysUtils.readValue("反关闭", sysUtils.ShowTyp) Then
            thissqlstr = "update tbwwordet set QXSL=0 where bh=0" & Me.lbSysbh.Text.Trim
            sysUtils.ExecSQL(thissqlstr)
            thissqlstr = "update tbwword set EXP='0' where sysbh=" & Me.lbSysbh.Text.Trim
            sysUtils.ExecSQL(thissqlstr)
        End If
        ' Rows.Find looks up the master row by its primary key, so the master table needs a key
        ' set for this lookup to work.
        thismaintemp = edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Rows.Find(Me.lbSysbh.Text.Trim)
        ' A missing master row or a blank flag name shows a message but still returns True, so the
        ' caller goes on as if the step passed.
        If thismaintemp Is Nothing Or sysUtils.readValue(chkFlagNam, "") = "" Then
            MsgBox("未明确要处理的单据")
            Return True
        End If
        If (myhashTab("HJ1_INSSTAFIED").ToString <> "") And _
            (myhashTab("HJ1_KSZT").ToString <> "") And _
            sysUtils.readValue(myhashTab("HJ1_CZNAM_F"), "") = chkFlagNam Then
            ' The empty Then branch means a blank PIC setting skips the flag. A configured name
            ' that is not a column of the master table is skipped without error.
            If sysUtils.readValue(myhashTab("HJ1_PIC"), "").Trim = "" Then
            ElseIf edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains(sysUtils.readValue(myhashTab("HJ1_PIC"), "")) Then
                thismaintemp(sysUtils.readValue(myhashTab("HJ1_PIC"), "")) = False
            End If
            If edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains(sysUtils.readValue(myhashTab("HJ1_INSSTAFIED"), "")) Then
                thismaintemp(sysUtils.readValue(myhashTab("HJ1_INSSTAFIED"), "")) = sysUtils.readValue(myhashTab("HJ1_KSZT"), "")
            End If
        End If
        If (myhashTab("HJ2_INSSTAFIED").ToString <> "") And _
                (myhashTab("HJ2_KSZT").ToString <> "") And _
                    sysUtils.readValue(myhashTab("HJ2_CZNAM_F"), "") = chkFlagNam Then
            If sysUtils.readValue(myhashTab("HJ2_PIC"), "").Trim = "" Then
            ElseIf edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains(sysUtils.readValue(myhashTab("HJ2_PIC"), "")) Then
                thismaintemp(sysUtils.readValue(myhashTab("HJ2_PIC"), "")) = False
            End If
            If edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains(sysUtils.readValue(myhashTab("HJ2_INSSTAFIED"), "")) Then
                thismaintemp(sysUtils.readValue(myhashTab("HJ2_INSSTAFIED"), "")) = sysUtils.readValue(myhashTab("HJ2_KSZT"), "")
            End If
        End If
        If (myhashTab("HJ3_INSSTAFIED").ToString <> "") And _
               (myhashTab("HJ3_KSZT").ToString <> "") And _
                    sysUtils.readValue(myhashTab("HJ3_CZNAM_F"), "") = chkFlagNam Then
            If sysUtils.readValue(myhashTab("HJ3_PIC"), "").Trim = "" Then
            ElseIf edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains(sysUtils.readValue(myhashTab("HJ3_PIC"), "")) Then
                thismaintemp(sysUtils.readValue(myhashTab("HJ3_PIC"), "")) = False
            End If
            If edtForm.Mainds.Tables(myhashTab("MASTTAB").ToString.Trim).Columns.Contains(sysUtils.readValue(myhashTab("HJ3_INSSTAFIED"), "")) Then
                thismaintemp(sysUtils.readValue(myhashTab("HJ3_INSSTAFIED"), "")) = sysUtils.readValue(myhashTab("HJ3_KSZT"), "")
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Enter and Down move focus forward, and Up moves it back, among tab-stop controls including
    ''' nested ones. Wrap is off, so from the last or first control the focus stays where it is.
    ''' </summary>
    Private Sub txt_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLPBH0.KeyDown, txtLPMC0.KeyDown, txtLPGG0.KeyDown, txtQGSL0.KeyDown, txtPP.KeyDown, txtGJ0.KeyDown, txtCZ0.KeyDown, txtXH.KeyDown, cmbDW0.KeyDown, cmbKind.KeyDown, cmbJGFS.KeyDown
        Try
            If (e.KeyValue = Keys.Return) Or (e.KeyValue = Keys.Down) Then
                SelectNextControl(CType(sender, Control), True, True, True, False)
            ElseIf e.KeyValue = Keys.Up Then
                SelectNextControl(CType(sender, Control), False, True, True, False)
            End If
        Catch ex As Exception
            MsgBox(sysUtils.readValue(ex.Message, sysUtils.ShowTyp))
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a product by code, easy code, name or type, and fills the line inputs from it. A
    ''' count of more than one opens the picker, exactly one is read directly, and zero returns
    ''' False. The name box is read before it is cleared, and if it was empty the filter is (1=1),
    ''' so every product matches whatever strBH holds.
    ''' </summary>
    Private Function getValue0(ByVal strBH As String) As Boolean
        Dim thisKind0 As String = ""
        Dim thissql As String
        thisKind0 = Me.txtLPMC0.Text.Trim
        Dim stockNum As String = "0"
        lbph0.Text = "0"
        cmbDW0.Text = ""
        ' Clearing the part number fires txtLPBH0_TextChanged, which resets the other line inputs
        ' and clears cmbTyprat0. The unit list in cmbDW0 is not cleared, so units from earlier
        ' lookups stay as choices.
        Me.txtLPBH0.Text = ""
        Me.txtLPMC0.Text = ""
        Me.cmbTyprat0.Text = ""
        cmbTyprat0.Items.Clear()
        '通过料品编号/名称/产品类型 在 products 表中得到资料
        stockNum = sysUtils.getFieldValue("products", "count(料品名稱)", IIf(thisKind0 = "", "where (1=1)", "where ((料品編號 like N" & sysUtils.FormatLike(strBH.Trim, 3) & ") or (isnull(EASYCODE,'') like N" & sysUtils.FormatLike(strBH.Trim, 3) & ") or (料品名稱 like N" & sysUtils.FormatLike(strBH.Trim, 3) & ") or (產品類型 like N" & sysUtils.FormatLike(strBH.Trim, 3) & "))"))
        '只有一条时，直接不弹出（因为上层有判断，暂时不处理）
        If CInt(stockNum) > 1 Then
            Dim thisfrm As New ufrmShowtip
            Dim i As Integer
            Dim thisdgvr As DataGridViewRow
            thisfrm.thisCheck = False
            thisfrm.thisImport = True
            thisfrm.thisCondition = True
            thisfrm.thisFilter = ""
            thisfrm.thisSql("料品編號 料品编号,料品名稱 料品名称,產品類型 产品类型,LPGG 材质,WX2 样式,體積單位 品牌,LPXH 型号,WXSIZE 尺寸,PERCENTS 颜色,isnull(ZUNIT1,'') 单位1,cast(isnull(ZUITTR1,1) as varchar) A1,sysbh" _
                                , IIf(thisKind0 = "", "(1=1)", "((料品編號 like N" & sysUtils.FormatLike(strBH, 3) & ") or (isnull(EASYCODE,'') like N" & sysUtils.FormatLike(strBH.Trim, 3) & ") or (料品名稱 like N" & sysUtils.FormatLike(strBH.Trim, 3) & ") or (產品類型 like N" & sysUtils.FormatLike(strBH.Trim, 3) & ")) ") _
                                , " order by 料品編號") _
                                = "products"
            thisfrm.Tag = Me.Tag
            sysUtils.pubTempHash2.Clear()
            thisfrm.ShowDialog()
            ' The part number is set first because its TextChanged handler clears the name, the
            ' other fields, lbph0 and cmbTyprat0. If the number were set later, those values would
            ' be wiped. If several rows are picked, the last one wins.
            For i = 1 To sysUtils.pubTempHash2.Count
                thisdgvr = CType(sysUtils.pubTempHash2(i), DataGridViewRow)
                txtLPBH0.Text = thisdgvr.Cells("料品编号").Value.ToString.Trim
                txtLPMC0.Text = thisdgvr.Cells("料品名称").Value.ToString.Trim
                txtLPGG0.Text = thisdgvr.Cells("产品类型").Value.ToString.Trim
                txtCZ0.Text = thisdgvr.Cells("材质").Value.ToString.Trim
                txtPP.Text = thisdgvr.Cells("品牌").Value.ToString.Trim
                txtXH.Text = thisdgvr.Cells("型号").Value.ToString.Trim
                ' A unit is added only when it is not already listed, so repeated lookups of the
                ' same unit do not add duplicates.
                If Not cmbDW0.Items.Contains(thisdgvr.Cells("单位1").Value.ToString.Trim) Then cmbDW0.Items.Add(thisdgvr.Cells("单位1").Value.ToString.Trim)
                cmbTyprat0.Items.Add("1")
                lbph0.Text = thisdgvr.Cells("sysbh").Value.ToString.Trim
                txtGJ0.Text = "0"
                txtGE0.Text = "0"
                txtQGSL0.Text = "0"
            Next
            ' True when at least one row was picked. A cancelled picker returns False, and the
            ' inputs stay cleared.
            Return (sysUtils.pubTempHash2.Count >= 1)
        ElseIf CInt(stockNum) = 1 Then
            '只有一条时，直接传出库存数（如上，只不过这儿不判断）
            thissql = ("select 料品編號 料品编号,料品名稱 料品名称,產品類型 产品类型,isnull(ZUNIT1,'') 单位1,cast(isnull(ZUITTR1,1) as varchar) A1,LPGG 材质,WX2 样式,體積單位 品牌,LPXH 型号,WXSIZE 尺寸,PERCENTS 颜色,sysbh" _
                          & " from products " _
                          & IIf(thisKind0 = "", "where (1=1)", "where ((料品編號 like N" & sysUtils.FormatLike(strBH.Trim, 3) & ") or (isnull(EASYCODE,'') like N" & sysUtils.FormatLike(strBH.Trim, 3) & ") or (料品名稱 like N" & sysUtils.FormatLike(strBH.Trim, 3) & ") or (產品類型 like N" & sysUtils.FormatLike(strBH.Trim, 3) & "))"))
            ' Columns are read by position in this SELECT, which is ordered differently from the
            ' picker's: 0 code, 1 name, 2 type, 3 unit, 4 A1, 5 材质, 7 品牌, 8 型号, 11 sysbh.
            sysUtils.ExecSQL(thissql, True, sysUtils.pubRead1)
            Do While sysUtils.pubRead1.Read
                txtLPBH0.Text = sysUtils.readValue(sysUtils.pubRead1.GetValue(0), "").Trim
                txtLPMC0.Text = sysUtils.readValue(sysUtils.pubRead1.GetValue(1), "").Trim
                txtLPGG0.Text = sysUtils.readValue(sysUtils.pubRead1.GetValue(2), "").Trim
                txtCZ0.Text = sysUtils.readValue(sysUtils.pubRead1.GetValue(5), "").Trim
                txtPP.Text = sysUtils.readValue(sysUtils.pubRead1.GetValue(7), "").Trim
                txtXH.Text = sysUtils.readValue(sysUtils.pubRead1.GetValue(8), "").Trim
                lbph0.Text = sysUtils.readValue(sysUtils.pubRead1.GetValue(11), "").Trim
                If Not cmbDW0.Items.Contains(sysUtils.readValue(sysUtils.pubRead1.GetValue(3), "").Trim) Then cmbDW0.Items.Add(sysUtils.readValue(sysUtils.pubRead1.GetValue(3), "").Trim)
                cmbTyprat0.Items.Add(sysUtils.readValue(sysUtils.pubRead1.GetValue(4), "").Trim)
                txtGJ0.Text = "0"
                txtGE0.Text = "0"
                txtQGSL0.Text = "0"
            Loop
            ' Success is judged by lbph0. If no row is read, it keeps the "0" left by the reset,
            ' and the method returns False.
            Return (Me.lbph0.Text.Trim <> "0")
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' When SL or DJ changes, JE is recomputed as SL × DJ. For example, SL 4 and DJ 2.5 give JE 10,
    ''' and a blank SL or DJ gives "0". Writing JE raises this event again for the JE column, and
    ''' that pass only refreshes the total.
    ''' </summary>
    Private Sub dgvMain_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMain.CellValueChanged
        Try
            If (dgvMain.Columns(e.ColumnIndex).Name = "SL" _
               Or dgvMain.Columns(e.ColumnIndex).Name = "DJ") Then
                If (dgvMain.Rows(e.RowIndex).Cells("SL").Value.ToString.Trim = "" _
                    Or dgvMain.Rows(e.RowIndex).Cells("DJ").Value.ToString.Trim = "") Then
                    dgvMain.Rows(e.RowIndex).Cells("JE").Value = "0"
                Else
                    dgvMain.Rows(e.RowIndex).Cells("JE").Value = dgvMain.Rows(e.RowIndex).Cells("SL").Value * dgvMain.Rows(e.RowIndex).Cells("DJ").Value
                End If
                ' The move to the JE cell is posted through BeginInvoke, so it runs after this
                ' event returns. Changing the current cell inside the grid's own value-changed
                ' event would re-enter the grid.
                dgvMain.BeginInvoke(New MethodInvoker(Sub() dgvMain.CurrentCell = dgvMain.Rows(e.RowIndex).Cells("JE")))
            End If
            '金额合计
            txtXX.Text = CStr(DsMain.Tables("D1").Compute("sum(JE)", ""))
        Catch ex As Exception
            ' Any failure, such as a non-numeric SL or DJ in the multiplication, is reported and
            ' the cell edit is cancelled.
            MsgBox(sysUtils.readValue(ex.Message, sysUtils.ShowTyp))
            dgvMain.CancelEdit()
        End Try
    End Sub


    ''' <summary>
    ''' The "0" for an empty grid avoids Compute's result on a table with no rows. Other methods
    ''' call this handler directly to refresh the total.
    ''' </summary>
    Private Sub grdDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvView.DoubleClick
        '原币合计
        txtXX.Text = IIf(dgvMain.RowCount > 0, DsMain.Tables("D1").Compute("sum(JE)", ""), "0")
    End Sub
    ''' <summary>
    ''' Turns the total in txtXX into the uppercase text in txtDX. A blank or "0" total gives the 零
    ''' text. Any other value is parsed with the invariant culture, where "1,234.50" reads as
    ''' 1234.50, and passed to the database function dbo.castMoney. A value that fails to parse is
    ''' sent as 0.
    ''' </summary>
    Private Sub txtXX_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtXX.TextChanged
        Dim thisMoney As Decimal = 0
        If dgvMain.RowCount > 0 Then
            '小写转大写
            Decimal.TryParse(txtXX.Text.Trim, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, thisMoney)
            txtDX.Text = IIf(txtXX.Text.Trim = "" Or txtXX.Text.Trim = "0", sysUtils.readValue("零", sysUtils.ShowTyp), sysUtils.getFieldValue("TB", "dbo.castMoney(" & thisMoney.ToString(Globalization.CultureInfo.InvariantCulture) & ")", ""))
        Else
            ' With no rows, the total is forced back to "0", whatever text was typed.
            txtXX.Text = "0"
            txtDX.Text = "零"
        End If
    End Sub
    ''' <summary>
    ''' Supplier picker. The supplier fields are cleared before the results are read, so cancelling
    ''' leaves no supplier. If several rows are picked, the last one wins. txtKHHM receives the
    ''' supplier's SYSBH, and a blank tax rate becomes "0".
    ''' </summary>
    Private Sub khDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGYS.DoubleClick
        Dim thisfrm As New ufrmShowtip
        Dim i As Integer
        Dim thisdgvr As DataGridViewRow
        thisfrm.thisCheck = False
        thisfrm.thisImport = True
        thisfrm.thisCondition = True
        thisfrm.thisFilter = ""
        thisfrm.findModBH = "140180"
        thisfrm.thisSql("供商編號" _
                                  & ",供商簡稱" _
                                  & ",電話" _
                                  & ",傳真" _
                                  & ",聯絡人" _
                                  & ",公司地址" _
                                  & ",幣別" _
                                  & ",cast(稅率 as varchar) 税率,SYSBH" _
                                  , "(BLJG=0) and (DB=3)" _
                                  , "order by 供商編號") _
                                  = "suppliers"
        thisfrm.Tag = Me.Tag
        sysUtils.pubTempHash2.Clear()
        thisfrm.ShowDialog()
        Me.txtGYS.Text = ""
        Me.txtKHJC.Text = ""
        Me.txtKHHM.Text = "0"
        Me.txtLLR.Text = ""
        Me.txtKHDH.Text = ""
        Me.txtKHCZ.Text = ""
        Me.txtKHDZ.Text = ""
        Me.txtBB.Text = ""
        Me.txtSL.Text = "0"
        For i = 1 To sysUtils.pubTempHash2.Count
            thisdgvr = CType(sysUtils.pubTempHash2(i), DataGridViewRow)
            Me.txtGYS.Text = thisdgvr.Cells("供商編號").Value.ToString.Trim
            Me.txtKHJC.Text = thisdgvr.Cells("供商簡稱").Value.ToString.Trim
            Me.txtKHDH.Text = thisdgvr.Cells("電話").Value.ToString.Trim
            Me.txtKHCZ.Text = thisdgvr.Cells("傳真").Value.ToString.Trim
            Me.txtKHDZ.Text = thisdgvr.Cells("公司地址").Value.ToString.Trim
            Me.txtKHHM.Text = thisdgvr.Cells("SYSBH").Value.ToString.Trim
            Me.txtSL.Text = IIf(thisdgvr.Cells("税率").Value.ToString.Trim = "", "0", thisdgvr.Cells("税率").Value.ToString.Trim)
            Me.txtBB.Text = thisdgvr.Cells("幣別").Value.ToString.Trim
            Me.txtLLR.Text = thisdgvr.Cells("聯絡人").Value.ToString.Trim
        Next
    End Sub

    Private Sub btnYQRQ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYQRQ.Click
        showDat(txtYQRQ)
    End Sub
    ''' <summary>
    ''' Answers import questions by code. Codes 1 to 6 return a column name or value and set
    ''' pubStrTmp1 to "2". Code 10 returns a row filter chosen by the source view and sets it to
    ''' "0". Code 15 returns a warning when no supplier is chosen, or "" otherwise. Code 20 reprices
    ''' the lines. Any other code sets "2" and returns "". Codes 15 and 20 leave pubStrTmp1 as it
    ''' was.
    ''' </summary>
    Friend Overrides Function getImpcond(ByVal intflag As Integer, Optional ByVal strSour As String = "", Optional ByVal strDest As String = "") As String
        If ((intflag > 0) And (intflag < 7)) Then
            sysUtils.pubStrTmp1 = "2"
            If intflag = 1 Then Return "YRKL"
            If intflag = 2 Then Return "XC"
            If intflag = 3 Then Return "SLRATE"
            If intflag = 4 Then Return "0"
            If intflag = 5 Then Return "line"
            If intflag = 6 Then Return IIf(txtSL.Text = "", "0", txtSL.Text.Trim)
            Return ""
        ElseIf (intflag = 10) And (strSour.Trim = "vtbcgrequstW") Then
            sysUtils.pubStrTmp1 = "0"
            Return "(isnull(XDSL,0)=0) and (JH=0) and (isnull(QRJG,0)=1)"
        ElseIf (intflag = 10) And (strSour.Trim = "vtbwwpland") Then
            sysUtils.pubStrTmp1 = "0"
            Return "(isnull(XDSL,0)<(isnull(JHSL,0)-isnull(CXSL,0))) and (mrp=0) and (isnull(SHJG,0)=1)"
        ElseIf (intflag = 15) Then
            Return IIf(Me.txtKHJC.Text.Trim = "", sysUtils.readValue("提醒：引入操作之前要先选定供商商！", sysUtils.ShowTyp), "")
        ElseIf (intflag = 20) Then
            ' 按加工方式 进行回写单价
            Dim thiscol As String = ""
            Dim thisrow As DataRow
            For Each thisrow In DsMain.Tables("D1").Rows
                ' Deleted rows are skipped because their current values cannot be read.
                If thisrow.RowState <> DataRowState.Deleted Then
                    thiscol = thisrow("JGFS")
                    thisrow("DJ") = "0"
                    ' DJ has just been set to "0", so JE always comes out as "0.0000" here. For
                    ' example, SL 12 gives 0 × 12, which is 0.
                    thisrow("JE") = Format(CDbl(IIf(sysUtils.readValue(thisrow("DJ"), "") = "", "0", (thisrow("DJ")))) * CDbl(IIf(sysUtils.readValue(thisrow("SL"), "") = "", "0", (thisrow("SL")))), "0.0000")
                End If
            Next
            grdDoubleClick(Nothing, Nothing)   '金额合计
            Return ""
        Else
            sysUtils.pubStrTmp1 = "2"
            Return ""
        End If
    End Function
    ''' <summary>
    ''' Enter opens the supplier picker, the same as a double-click.
    ''' </summary>
    Private Sub GYS_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtGYS.KeyDown
        If e.KeyCode = Keys.Enter Then
            khDoubleClick(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Enter opens the employee picker, the same as a double-click.
    ''' </summary>
    Private Sub txtYZBH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtYZBH.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtYZBH_DoubleClick(sender, e)
        End If
    End Sub
End Class
