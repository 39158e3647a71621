' Adds detail lines to an outsourcing order form and applies approval-step updates. The employee
' lookup fills the responsible person through a dialog and the shared pubTempHash2 collection. The
' line editor's TextChanged handler resets its inputs, and btnUp0_Click checks them, calls
' insData0 to append a row to the in-memory dataset, then clears the part number to start the next
' line. oChkData runs when a check step is applied: it can run SQL against the order tables, then
' sets status and attachment columns on the master row.
Imports MicoLibrary
Imports MicoLibrary.sysUtils

Partial Public Class ufrmwwOrder
    Inherits RALBETRA.ufrmMore

    Private Sub txtYZBH_DoubleClick(sender As Object, e As System.EventArgs) Handles txtYZBH.DoubleClick
        Dim o As New ufrmShowtip
        ' The dialog is set up for import with an empty filter, so the chosen grid rows come back
        ' through pubTempHash2 rather than as a return value.
        o.thisCheck = False : o.thisImport = True : o.thisCondition = True : o.thisFilter = ""
        o.thisSql("員工編號,部門,員工姓名,籍貫,職務,手機,sysbh", "(部門<>N'away') and (zzzt=N'在职') ", "order by 員工姓名") = "employees"
        ' pubTempHash2 is cleared before the dialog opens so that afterwards it holds only rows
        ' picked in this dialog.
        o.Tag = Me.Tag : pubTempHash2.Clear() : o.ShowDialog()

        '輸出：
        txtYZBH.Text = "" : txtYZMC.Text = ""
        '負責人(員工編號)
        For i As Integer = 1 To pubTempHash2.Count
            ' Each pass overwrites both boxes, so with several rows picked the last one wins, and
            ' with none both stay blank.
            Dim dtRow As DataGridViewRow = pubTempHash2.Item(i)
            ' Assigning the number fires txtYZBH_TextChanged, which clears txtYZMC, so the name
            ' has to be set after the number.
            txtYZBH.Text = dtRow.Cells("員工編號").Value.ToString
            txtYZMC.Text = dtRow.Cells("員工姓名").Value.ToString
        Next
    End Sub

    Private Sub txtYZBH_TextChanged(sender As Object, e As System.EventArgs) Handles txtYZBH.TextChanged
        ' Any edit to the employee number drops the name, so a name never stays next to a number
        ' it was not picked with.
        txtYZMC.Text = ""
    End Sub

    ''' <summary>
    ''' 添加记录到明细
    ''' </summary>
    Friend Overloads Function insData0(ByVal strTab As String) As Boolean
        ' The row is only added to the in-memory table here; nothing is written to the database in
        ' this method.
        Dim dt As DataTable = edtForm.Mainds.Tables(strTab) : Dim ta As DataRow = dt.NewRow
        ' The line number is the current row count plus one, so a table holding 3 rows gives the
        ' new row 4.
        ta("XC") = dt.Rows.Count + 1
        ta("LPBH") = txtLPBH0.Text.Trim : ta("LPMC") = txtLPMC0.Text.Trim
        ta("LPGG") = txtLPGG0.Text.Trim : ta("CZ") = txtCZ0.Text.Trim : ta("YS") = txtXH.Text.Trim
        ta("PP") = txtPP.Text.Trim : ta("DW") = cmbDW0.Text.Trim : ta("DWRATE") = "1"
        ' The requested quantity goes into both SL and FLSL.
        ta("SL") = txtQGSL0.Text.Trim : ta("FLSL") = txtQGSL0.Text.Trim
        ' Blank tax, price and amount inputs become "0", so numeric columns never receive an empty
        ' string.
        ta("SLRATE") = IIf(txtSL.Text.Trim = "", "0", txtSL.Text.Trim)

        ta("JGFS") = cmbJGFS.Text : ta("DJ") = IIf(txtGJ0.Text.Trim = "", "0", txtGJ0.Text.Trim)
        ta("JE") = IIf(txtGE0.Text.Trim = "", "0", txtGE0.Text.Trim)
        ta("KHLH") = cmbKind.Text.Trim : ta("MODH1") = 0 : ta("ITXH1") = 0
        ta("DAT1") = Format(Today(), "yyyy-MM-dd") : ta("YRKL") = "0" : ta("MEMO") = ""
        ta("JHKHJG") = "0" : ta("JHKHID") = "0" : ta("JHKHBB") = "" : ta("JHKHNAM") = ""
        ta("JHDAT") = "" : ta("JHBH") = "" : ta("JHSL") = "0"
        ' A button still showing the default upload caption means no file was attached, so "" is
        ' stored; otherwise the caption itself is kept.
        ta("T21") = IIf(readValue(btnT1.Text, ShowTyp) = readValue("上传文件", ShowTyp), "", readValue(btnT1.Text, ShowTyp))
        ta("T22") = IIf(readValue(btnT2.Text, ShowTyp) = readValue("上传文件", ShowTyp), "", readValue(btnT2.Text, ShowTyp))
        ta("T23") = IIf(readValue(btnT3.Text, ShowTyp) = readValue("上传文件", ShowTyp), "", readValue(btnT3.Text, ShowTyp))
        ta("T24") = IIf(readValue(btnT4.Text, ShowTyp) = readValue("上传文件", ShowTyp), "", readValue(btnT4.Text, ShowTyp))
        ta("T25") = IIf(readValue(btnT5.Text, ShowTyp) = readValue("上传文件", ShowTyp), "", readValue(btnT5.Text, ShowTyp))
        ta("T26") = IIf(readValue(btnT6.Text, ShowTyp) = readValue("上传文件", ShowTyp), "", readValue(btnT6.Text, ShowTyp))
        ta("T27") = IIf(readValue(btnT7.Text, ShowTyp) = readValue("上传文件", ShowTyp), "", readValue(btnT7.Text, ShowTyp))
        ta("T28") = IIf(readValue(btnT8.Text, ShowTyp) = readValue("上传文件", ShowTyp), "", readValue(btnT8.Text, ShowTyp))
        ta("T29") = ""

        ' The button Tag values go into T11–T18, with an empty Tag stored as "0", which matches
        ' the "0" that txtLPBH0_TextChanged puts there.
        ta("T11") = IIf(readValue(btnT1.Tag, "") = "", "0", readValue(btnT1.Tag, ""))
        ta("T12") = IIf(readValue(btnT2.Tag, "") = "", "0", readValue(btnT2.Tag, ""))
        ta("T13") = IIf(readValue(btnT3.Tag, "") = "", "0", readValue(btnT3.Tag, ""))
        ta("T14") = IIf(readValue(btnT4.Tag, "") = "", "0", readValue(btnT4.Tag, ""))
        ta("T15") = IIf(readValue(btnT5.Tag, "") = "", "0", readValue(btnT5.Tag, ""))
        ta("T16") = IIf(readValue(btnT6.Tag, "") = "", "0", readValue(btnT6.Tag, ""))
        ta("T17") = IIf(readValue(btnT7.Tag, "") = "", "0", readValue(btnT7.Tag, ""))
        ta("T18") = IIf(readValue(btnT8.Tag, "") = "", "0", readValue(btnT8.Tag, ""))
        ta("T19") = "0"
        ta("LH") = IIf(lbph0.Text.Trim = "", "0", lbph0.Text.Trim)

        dt.Rows.Add(ta)
        Return True

    End Function

    Private Sub btnUp0_Click(sender As Object, e As System.EventArgs) Handles btnUp0.Click
        ' The conditions are joined with Or, so all of them are evaluated. Beyond the fields named
        ' in the message, the quantity must be numeric and not "0", and the price must be numeric,
        ' with a blank price counting as "0".
        If txtLPBH0.Text.Trim = "" Or cmbJGFS.Text.Trim = "" Or txtLPMC0.Text.Trim = "" Or txtQGSL0.Text.Trim = "" Or _
            txtQGSL0.Text.Trim = "0" Or cmbDW0.Text.Trim = "" Or Not IsNumeric(txtQGSL0.Text) Or Not IsNumeric(IIf(txtGJ0.Text.Trim = "", "0", txtGJ0.Text)) Then
            MsgBox(readValue("操作错误：零件图号、零件名称、单位、加工工序 是必填项！", ShowTyp), , readValue("提示", ShowTyp))
            Exit Sub
        Else
            ' insData0 has to run before txtLPBH0 is cleared, because clearing it fires
            ' txtLPBH0_TextChanged and wipes every other line input.
            insData0("D1") : txtLPBH0.Text = "" : txtLPBH0.Focus()
            ' Called with no sender or event arguments, only to recompute the amount total after
            ' the new row is added.
            grdDoubleClick(Nothing, Nothing)   '金额合计
        End If
    End Sub

    Private Sub txtLPBH0_TextChanged(sender As Object, e As System.EventArgs) Handles txtLPBH0.TextChanged

        ' A new part number resets every dependent field to the defaults that insData0 reads as
        ' "none": "0" for numbers and Tags, and the upload caption on the buttons.
        lbph0.Text = "0" : txtPP.Text = "" : txtLPMC0.Text = "" : txtLPGG0.Text = "" : txtGJ0.Text = "0"
        txtGE0.Text = "0" : txtQGSL0.Text = "0" : txtCZ0.Text = "" : txtXH.Text = ""
        cmbTyprat0.Items.Clear()
        btnT1.Text = readValue("上传文件", ShowTyp) : btnT2.Text = readValue("上传文件", ShowTyp) : btnT3.Text = readValue("上传文件", ShowTyp)
        btnT4.Text = readValue("上传文件", ShowTyp) : btnT5.Text = readValue("上传文件", ShowTyp) : btnT6.Text = readValue("上传文件", ShowTyp)
        btnT7.Text = readValue("上传文件", ShowTyp) : btnT8.Text = readValue("上传文件", ShowTyp)
        btnT1.Tag = "0" : btnT2.Tag = "0" : btnT3.Tag = "0" : btnT4.Tag = "0" : btnT5.Tag = "0" : btnT6.Tag = "0" : btnT7.Tag = "0" : btnT8.Tag = "0"

    End Sub

    Friend Overrides Function oChkData(ByVal grdRow As System.Windows.Forms.DataGridViewRow, ByVal chkFlag As String, _
                                      Optional ByVal chkFlagNam As String = "") As Boolean
        ' The database updates run only for the order-closing step, and only when lbSysbh parses
        ' as a whole number.
        If readValue(chkFlagNam.Trim, ShowTyp) = readValue("此单关闭", ShowTyp) Then
            Dim sysbhNum As Long
            If Long.TryParse(lbSysbh.Text.Trim(), sysbhNum) Then
                ' The new QXSL equals sl - yrkl + TCSL, with nulls read as 0. For example, sl 10,
                ' yrkl 4, TCSL 1 and QXSL 2 give 2 + (10 - 4 + 1 - 2) = 7.
                Dim sql0 As String = "update tbwwordet set QXSL=isnull(QXSL,0)+(isnull(sl,0)-isnull(yrkl,0)+isnull(TCSL,0)-isnull(QXSL,0)) where bh=0" & lbSysbh.Text.Trim()
                ExecSQL(sql0)
                ' Marks the master order with EXP='9' after its lines are updated.
                sql0 = "update tbwword set EXP='9' where sysbh=" & lbSysbh.Text.Trim() : ExecSQL(sql0)
            End If
        End If

        ' 更新“进度状态”,以及相应的“附件标记”
        Dim daRow As DataRow = edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString().Trim).Rows.Find(lbSysbh.Text.Trim)
        ' Nothing is changed, and True is still returned, when the master row is not found by
        ' lbSysbh or no step name was passed.
        If daRow Is Nothing Or readValue(chkFlagNam, "") = "" Then Return True

        ' Step slot 1 applies only when its status field and status value are both configured and
        ' its step name equals chkFlagNam.
        If Not (myhashTab.Item("HJ1_INSSTAFIED").ToString = "") And Not (myhashTab.Item("HJ1_JSZT").ToString = "") And
            readValue(myhashTab.Item("HJ1_HJNAM"), "") = chkFlagNam Then
            ' The attachment flag is set to True only when a flag column is configured and exists
            ' in the master table.
            If Not readValue(myhashTab.Item("HJ1_PIC"), "").Trim = "" And edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString().Trim).Columns.Contains(readValue(myhashTab.Item("HJ1_PIC"), "")) Then
                daRow.Item(readValue(myhashTab.Item("HJ1_PIC"), "")) = True
            End If
            If edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString().Trim).Columns.Contains(readValue(myhashTab.Item("HJ1_INSSTAFIED"), "")) Then
                daRow.Item(readValue(myhashTab.Item("HJ1_INSSTAFIED"), "")) = readValue(myhashTab.Item("HJ1_JSZT"), "")
            End If
        End If

        ' Slot 2 follows the same rules as slot 1 with the HJ2 keys, and slot 3 follows them with
        ' the HJ3 keys. If more than one slot matches chkFlagNam, each one is applied in turn.
        If Not (myhashTab.Item("HJ2_INSSTAFIED").ToString = "") And Not (myhashTab.Item("HJ2_JSZT").ToString = "") And
            readValue(myhashTab.Item("HJ2_HJNAM"), "") = chkFlagNam Then
            If Not readValue(myhashTab.Item("HJ2_PIC"), "").Trim = "" And edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString().Trim).Columns.Contains(readValue(myhashTab.Item("HJ2_PIC"), "")) Then
                daRow.Item(readValue(myhashTab.Item("HJ2_PIC"), "")) = True
            End If
            If edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString().Trim).Columns.Contains(readValue(myhashTab.Item("HJ2_INSSTAFIED"), "")) Then
                daRow.Item(readValue(myhashTab.Item("HJ2_INSSTAFIED"), "")) = readValue(myhashTab.Item("HJ2_JSZT"), "")
            End If
        End If

        If Not (myhashTab.Item("HJ3_INSSTAFIED").ToString = "") And Not (myhashTab.Item("HJ3_JSZT").ToString = "") And
            readValue(myhashTab.Item("HJ3_HJNAM"), "") = chkFlagNam Then
            If Not readValue(myhashTab.Item("HJ3_PIC"), "").Trim = "" And edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString().Trim).Columns.Contains(readValue(myhashTab.Item("HJ3_PIC"), "")) Then
                daRow.Item(readValue(myhashTab.Item("HJ3_PIC"), "")) = True
            End If
            If edtForm.Mainds.Tables(myhashTab.Item("MASTTAB").ToString().Trim).Columns.Contains(readValue(myhashTab.Item("HJ3_INSSTAFIED"), "")) Then
                daRow.Item(readValue(myhashTab.Item("HJ3_INSSTAFIED"), "")) = readValue(myhashTab.Item("HJ3_JSZT"), "")
            End If
        End If
        ' The result is always True, so callers cannot tell from it whether any column was
        ' changed.
        Return True

    End Function

End Class
