Imports MicoLibrary.sysUtils

Partial Public Class ufrmwwOrder
    Inherits RALBETRA.ufrmMore

    ''' <summary>
    ''' 新增数据
    ''' </summary>
    Friend Overrides Function oAddData() As Boolean
        MyBase.oAddData()
        If myhashTab.Item("AUTOBH") = "1" Then
            ' When AUTOBH is "1", the number is rebuilt from whatever the base put in
            ' StrbhControl. It becomes "WW", then two-digit year and month (characters 3 to 6 of
            ' the date as yyyyMMdd), then characters 7 to 10 of the existing number. For example,
            ' a base number ending in "0017" keeps "0017". Substring throws if that text is
            ' shorter than 10 characters.
            edtForm.StrbhControl.Text = "WW" & Format(Date.Today, "yyyy-MM-dd").Replace("-", "").Substring(2, 4) & edtForm.StrbhControl.Text.Trim.Substring(6, 4)
        End If

        ' A new order starts with a zero total in txtXX. txtDX gets "零", the Chinese numeral for
        ' zero.
        txtXX.Text = "0"
        txtDX.Text = "零"
        txtKHHM.Text = "0"

        txtCRTGH.Text = pubEmpNo
        txtCRTNAM.Text = pubEmpNam
        txtCGRQ.Text = Format(Date.Today, "yyyy-MM-dd")

        txtCRTDAT.Text = Format(Date.Today, "yyyy-MM-dd") & " " & TimeOfDay.ToLongTimeString.Trim
        ' Both status boxes start at the configured initial texts HJ1_KSZT and HJ2_KSZT. The
        ' upload check in dgvMain_CellClick compares HJ1_Stat with HJ1_JSZT instead.
        txtSHZT.Text = CStr(myhashTab.Item("HJ1_KSZT"))
        txtQRZT.Text = CStr(myhashTab.Item("HJ2_KSZT"))
        ' The default terms are five numbered lines joined with vbLf, not vbCrLf.
        txtMemo.Text = "1.所订产品须经本公司品保单位承认且符合RoHS标准方可进料，若未经承认或不符合Rohs标准,本公司将一概不予接受并追究厂商相应赔偿责任。"
        txtMemo.Text = txtMemo.Text & vbLf & "2.所订产品经品管单位判定不合格或生产过程中发现品质不良情形,厂商应于接到通知两日内自行取回,并于三日内补回良品,逾期本公司将不负责保管。"
        txtMemo.Text = txtMemo.Text & vbLf & "3.厂商必须在交货期内履行交货义务,否则每超交一天按所订货款之5%缴纳罚金将从当月货款中扣除,若因此影响本公司出货日,厂商应付全部责任及损失。"
        txtMemo.Text = txtMemo.Text & vbLf & "4.厂商在收到订单24小时内签回订单并确认交期。"
        txtMemo.Text = txtMemo.Text & vbLf & "5.交货时请于送货单上注明订单号码,本公司结算方式为当月25号,26日以后为下个月,并于26-30日前传回对帐单于本公司,否则算为下个月货款。"
        txtYZBH.Text = pubEmpNo
        txtYZMC.Text = pubEmpNam
        ' The first category is picked only when nothing is selected and the list has items; an
        ' existing choice is kept. An empty list leaves -1 in place.
        cmbCGLB.SelectedIndex = IIf(cmbCGLB.SelectedIndex < 0 And cmbCGLB.Items.Count > 0, 0, cmbCGLB.SelectedIndex)
        tabEdit.SelectedIndex = 0
        txtLPBH0.Focus()
        txtLPBH0.SelectAll()
        Return True
    End Function
    Private Sub btnSXRQ_Click(sender As Object, e As EventArgs) Handles btnSXRQ.Click
        showDat(txtCGRQ)
    End Sub

    Private Sub btnYJRQ_Click(sender As Object, e As EventArgs) Handles btnYJRQ.Click
        showDat(txtYJRQ)
    End Sub

    ''' <summary>
    ''' 刷新
    ''' </summary>
    Friend Overrides Function oRefresh() As Boolean
        ' Refresh only reloads the four combo lists through the Load handler.
        ufrmwwOrder_Load(Nothing, Nothing)
        Return True
    End Function

    ''' <summary>
    ''' 打印
    ''' </summary>
    Friend Overrides Function oPrtData(Optional ByVal intStart As Integer = 10) As Boolean
        ' The five report names are paired with their display titles before the base print routine
        ' runs.
        edtForm.repNam1 = "repKhcgww" : edtForm.repfileNam1 = readValue("委外加工订单(默认)", ShowTyp)
        edtForm.repNam2 = "repKhcgww1" : edtForm.repfileNam2 = readValue("委外加工订单(格式二)", ShowTyp)
        edtForm.repNam3 = "repKhcgww2" : edtForm.repfileNam3 = readValue("委外加工订单(格式三)", ShowTyp)
        edtForm.repNam4 = "repKhcgww3" : edtForm.repfileNam4 = readValue("加工材料清单", ShowTyp)
        edtForm.repNam5 = "repKhcgww4" : edtForm.repfileNam5 = readValue("加工材料清单(格式二)", ShowTyp)
        MyBase.oPrtData(10)

        ' If the base left PrintRepName blank, the print falls back to "repKhcgd".
        edtForm.PrintRepName = IIf(edtForm.PrintRepName.Trim = "", "repKhcgd", edtForm.PrintRepName.Trim)
        pubStrTmp3 = ""
        ' The header values go into the shared hash under prtp1 to prtp3.
        pubShareHash("prtp1") = readValue(getFieldValue("tbsystyp", "val", " where kind=N'公司名称'"), ShowTyp)
        pubShareHash("prtp2") = "TEL:" & readValue(getFieldValue("tbsystyp", "val", " where kind=N'公司电话'"), ShowTyp) & " FAX:" & readValue(getFieldValue("tbsystyp", "val", " where kind=N'公司传真'"), ShowTyp)
        ' With both phone and fax unset, the joined text is exactly "TEL: FAX:", so it is replaced
        ' by a placeholder. If only one is set, the text is kept as is.
        pubShareHash("prtp2") = IIf(pubShareHash("prtp2") = "TEL: FAX:", "未设置电话", pubShareHash("prtp2"))
        pubShareHash("prtp3") = readValue(getFieldValue("tbsystyp", "val", " where kind=N'公司地址'"), ShowTyp)
        pubShareHash("prtp3") = IIf(pubShareHash("prtp3") = "", "未设置地址", pubShareHash("prtp3"))
        Return True
    End Function

    Private Sub ufrmwwOrder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        getFieldValues("tbsystyp", "val", "where kind=N'加工订单类别'", True, pubTempHash2, cmbCGLB)
        getFieldValues("tbsystyp", "val", "where kind=N'加工工序'", True, pubTempHash2, cmbJGFS)
        getFieldValues("tbsystyp", "val", "where kind=N'计量单位'", True, pubTempHash2, cmbDW0)
        getFieldValues("tbsystyp", "val", "where kind=N'零件种类'", True, pubTempHash2, cmbKind)
    End Sub

    Private Sub ufrmwwOrder_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        MyBase.oInitData()
        picSH.BringToFront()
        txtXX.ReadOnly = True
        rmvDetail.MergeColumnNames.Add("DDNO")
        rmvDetail.MergeColumnNames.Add("DDRQ")
        rmvDetail.MergeColumnNames.Add("KHJC")
        ' The grid combo columns copy the items the Load handler put into cmbJGFS and cmbKind. The
        ' rebuilds in btnJGFS_Click and btnKind_Click keep them in step afterwards.
        For i = 0 To cmbJGFS.Items.Count - 1
            CType(dgvMain.Columns("JGFS"), DataGridViewComboBoxColumn).Items.Add(cmbJGFS.Items(i))
            CType(rmvDetail.Columns("JGFS"), DataGridViewComboBoxColumn).Items.Add(cmbJGFS.Items(i))
        Next

        For i = 0 To cmbKind.Items.Count - 1
            CType(dgvMain.Columns("KHLH"), DataGridViewComboBoxColumn).Items.Add(cmbKind.Items(i))
            CType(rmvDetail.Columns("KHLH"), DataGridViewComboBoxColumn).Items.Add(cmbKind.Items(i))
        Next

        ' These handlers are attached in Shown, so they apply to rmvDetail only once the form has
        ' been shown.
        AddHandler rmvDetail.RowPostPaint, AddressOf RowPostPaint
        AddHandler rmvDetail.CellFormatting, AddressOf CellFormatting
        AddHandler rmvDetail.DataError, AddressOf grdDataError

    End Sub

    ''' <summary>
    ''' 初始化数据
    ''' </summary>
    Friend Overrides Function oInitData() As Boolean
        Dim WheChk As String = ""
        edtForm.FormKind = 3
        ' The two approval stages are bound to their status, user, date and employee-number boxes.
        ' The first stage (HJ1) is the one the attachment code checks before allowing uploads.
        edtForm.HJ1_Stat = txtSHZT : edtForm.HJ1_User = txtSHNAM : edtForm.HJ1_Date = txtSHDAT : edtForm.HJ1_GH = txtSHGH
        edtForm.HJ2_Stat = txtQRZT : edtForm.HJ2_User = txtQRNAM : edtForm.HJ2_Date = txtQRDAT : edtForm.HJ2_GH = txtQRGH
        edtForm.MultiChkBox = False
        edtForm.StrbhControl = txtBH
        edtForm.EditContain1 = TabPage2 : edtForm.EditContain2 = pnlDettop : edtForm.EditContain3 = pnlDetbottom
        edtForm.PrintRepName = "repKhcgww"
        edtForm.MainAdpt = adtMain : edtForm.Mainds = DsMain : edtForm.Mainsel = "*" : edtForm.Buildwhe = "(1=1)"
        If TextBox1.Text.Trim <> "" Then
            ' Each non-empty ZDn names a column. Each one adds " or (column like N" plus the
            ' quoted "%text%" pattern from AddYh. With ZD1 and ZD2 set, the result is two
            ' or-joined LIKE tests.
            WheChk = WheChk & returnStr(myhashTab.Item("ZD1").ToString.Trim <> "", " or (" & myhashTab.Item("ZD1").ToString.Trim & " like N" & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            WheChk = WheChk & returnStr(myhashTab.Item("ZD2").ToString.Trim <> "", " or (" & myhashTab.Item("ZD2").ToString.Trim & " like N" & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            WheChk = WheChk & returnStr(myhashTab.Item("ZD3").ToString.Trim <> "", " or (" & myhashTab.Item("ZD3").ToString.Trim & " like N" & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            WheChk = WheChk & returnStr(myhashTab.Item("ZD4").ToString.Trim <> "", " or (" & myhashTab.Item("ZD4").ToString.Trim & " like N" & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            WheChk = WheChk & returnStr(myhashTab.Item("ZD5").ToString.Trim <> "", " or (" & myhashTab.Item("ZD5").ToString.Trim & " like N" & AddYh("%" & TextBox1.Text.Trim & "%", 3) & ")", "")
            ' Substring(3) drops the leading " or" of the first test, so the tests are joined only
            ' between each other.
            If WheChk.Trim <> "" Then WheChk = WheChk.Substring(3, WheChk.Length - 3)
        End If
        ' The search filter is appended to "(1=1)" as " and (...)". An empty search adds nothing.
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(WheChk.Trim = "", "", " and (" & WheChk & ")")
        WheChk = ""
        ' The date filter applies only when chkDat is ticked and MASTDAT names a column. SQL
        ' BETWEEN includes both dat1 and dat2.
        If chkDat.Checked = True And myhashTab.Item("MASTDAT").ToString <> "" Then
            WheChk = "(" & myhashTab.Item("MASTDAT").ToString.Trim & " between " & AddYh(dat1.Text, 3) & " and "
            WheChk = WheChk & AddYh(dat2.Text, 3) & ")"
        End If
        edtForm.Buildwhe = edtForm.Buildwhe & returnStr(WheChk.Trim = "", "", " and (" & WheChk & ")")
        edtForm.Buildord = CStr(myhashTab.Item("ORDERPX"))
        grdEdit1 = dgvMain : adtEdit1 = adtMX1 : selZD1 = "*"
        adtEdit2 = adtMX2 : selZD2 = "*"
        grdEdit4 = dgv3 : adtEdit4 = adtMX3 : selZD4 = "*"
        picSign1 = picSH : picSign2 = picQR
        ' The first three reports print from detail table D1 and the two material-list reports
        ' from D2, matching repNam1 to repNam5.
        edtForm.prtdetTab1 = "D1" : edtForm.prtdetTab2 = "D1" : edtForm.prtdetTab3 = "D1"
        edtForm.prtdetTab4 = "D2"
        edtForm.prtdetTab5 = "D2"
        MyBase.oInitData()
        Return True
    End Function

    ''' <summary>
    ''' 删除数据
    ''' </summary>
    Friend Overrides Function oDelData() As Boolean
        Return MyBase.oDelData()
    End Function

    ''' <summary>
    ''' 保存数据
    ''' </summary>
    Friend Overrides Function oSavData() As Boolean
        Dim tbFind As Boolean
        Dim tbMain As DataRow
        Dim str1 As String = ""
        Dim drLine As DataRow
        ' The expected date and the supplier are required. Either one missing stops the save
        ' before anything is written.
        If txtYJRQ.Text = "" Then MsgBox(readValue("[预达日期]是必须设置的项", ShowTyp)) : Return False
        If txtKHJC.Text = "" Then MsgBox(readValue("[外协厂商]是必须设置的项", ShowTyp)) : Return False
        ' The row is located by lbSysbh through Rows.Find, which needs a primary key on the master
        ' table. No match means a new order.
        tbMain = edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString.Trim).Rows.Find(lbSysbh.Text.Trim)
        tbFind = tbMain IsNot Nothing
        If tbFind = False Then
            ' A new order is refused if its number already exists in the database under
            ' MASTKEYSTR, because another user may have saved it meanwhile.
            str1 = readValue(getFieldValue(myhashTab.Item("MASTTAB").ToString.Trim, myhashTab.Item("MASTKEYSTR").ToString.Trim, " where " & myhashTab.Item("MASTKEYSTR").ToString.Trim & "=N" & AddYh(edtForm.StrbhControl.Text.Trim, 3)), "")
            If str1.Trim <> "" Then MsgBox(readValue("此编号现在已被占用，请手动将编号上调之后再保存！", ShowTyp), , readValue("提醒", ShowTyp)) : Return False
            tbMain = edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString.Trim).NewRow
        Else
            ' Existing rows are edited between BeginEdit and EndEdit, so the changes are committed
            ' together.
            tbMain.BeginEdit()
        End If
        tbMain.Item("SYSBH") = lbSysbh.Text.Trim
        tbMain.Item("DDNO") = txtBH.Text.Trim
        tbMain.Item("SQDH") = txtSGDH.Text.Trim
        tbMain.Item("DDRQ") = txtCGRQ.Text.Trim
        tbMain.Item("KHBH") = txtGYS.Text.Trim
        tbMain.Item("YZNO") = txtYZBH.Text.Trim
        tbMain.Item("YZNAM") = txtYZMC.Text.Trim
        tbMain.Item("YDRQ") = txtYJRQ.Text.Trim
        tbMain.Item("MEMO") = txtMemo.Text.Trim
        tbMain.Item("QR") = 0
        tbMain.Item("KHJC") = txtKHJC.Text.Trim
        tbMain.Item("KHDH") = txtKHDH.Text.Trim
        tbMain.Item("KHCZ") = txtKHCZ.Text.Trim
        tbMain.Item("LLR") = txtLLR.Text.Trim

        tbMain.Item("BB") = txtBB.Text.Trim
        ' Empty quantity or total boxes are stored as "0".
        tbMain.Item("SL") = IIf(txtSL.Text.Trim = "", "0", txtSL.Text.Trim)
        tbMain.Item("HJ") = IIf(txtXX.Text = "", "0", txtXX.Text.Trim)
        tbMain.Item("KHDZ") = txtKHDZ.Text.Trim
        tbMain.Item("KHHM") = txtKHHM.Text.Trim

        tbMain.Item("CGLB") = cmbCGLB.Text.Trim
        tbMain.Item("CRTGH") = txtCRTGH.Text.Trim
        tbMain.Item("CRTNAM") = txtCRTNAM.Text.Trim
        tbMain.Item("CRTDAT") = txtCRTDAT.Text.Trim
        tbMain.Item("SHGH") = txtSHGH.Text.Trim
        tbMain.Item("SHNAM") = txtSHNAM.Text.Trim
        tbMain.Item("SHDAT") = txtSHDAT.Text.Trim
        tbMain.Item("QRGH") = txtQRGH.Text.Trim
        tbMain.Item("QRNAM") = txtQRNAM.Text.Trim
        tbMain.Item("QRDAT") = txtQRDAT.Text.Trim
        tbMain.Item("YQDAT") = txtYQRQ.Text.Trim
        ' FINISH is kept for an existing order and starts at 0 for a new one.
        tbMain.Item("FINISH") = IIf(tbFind = True, tbMain.Item("FINISH"), 0)
        If tbFind = False Then
            edtForm.Mainds.Tables(myhashTab.Item("MASTTAB")).Rows.Add(tbMain)
        Else
            tbMain.EndEdit()
        End If
        ' The master row is written first. The D1 lines are stamped and saved afterwards by the
        ' base save.
        edtForm.MainAdpt.Update(edtForm.Mainds, CStr(myhashTab.Item("MASTTAB")))

        edtForm.Mainds.Tables(myhashTab.Item("MASTTAB")).AcceptChanges()

        ' Each remaining D1 line takes the current order number, so the lines follow a renumbered
        ' order. Deleted rows are skipped because reading or writing their fields throws.
        For Each drLine In edtForm.Mainds.Tables("D1").Rows
            If drLine.RowState <> DataRowState.Deleted Then
                drLine.Item("DDNO") = txtBH.Text.Trim
            End If
        Next

        ' The base save writes the rest, and its result decides the outcome.
        Return MyBase.oSavData()
    End Function

End Class
