' Handles the order form's entry helpers, its lookup buttons and its file attachments, which are
' stored as binary rows in TBWWFILE. Number boxes filter keys and recompute the line amount as
' they change. The type buttons open a ufrmType dialog, then reload their combo box and, where
' needed, the matching grid columns. Each upload, from the fixed buttons or from grid button
' cells, takes the next FileID and passes the file to addPicback, which inserts the row. The
' button or cell then keeps the file name for display and the FileID for later download or delete.
Imports OleDb
Imports MicoLibrary.sysUtils

Partial Public Class ufrmwwOrder
    Inherits RALBETRA.ufrmMore

    ''' <summary>
    ''' This allows digits, backspace, and at most one "." and one "-" per box. The check
    ''' runs on keys only.
    ''' </summary>
    Private Sub txt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtGJ0.KeyPress, txtQGSL0.KeyPress
        ' KeyChar converts to a one-character string, so Trim turns a space into an empty string
        ' that matches none of the allowed keys and falls through to the final branch.
        Dim strKey As String = e.KeyChar
        ' The sender's current Text is searched, so in a box holding "1.5" a second "." is
        ' swallowed, while in "15" it is accepted.
        If strKey.Trim = "." And CType(sender, System.Windows.Forms.TextBox).Text.IndexOf(".") >= 0 Then
            e.Handled = True
        ElseIf strKey.Trim = "-" And CType(sender, System.Windows.Forms.TextBox).Text.IndexOf("-") >= 0 Then
            e.Handled = True
        ElseIf IsNumeric(e.KeyChar) Or strKey.Trim = "." Or e.KeyChar = ControlChars.Back Or strKey.Trim = "-" Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub btnDelnow0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelnow0.Click
        If dgvMain.CurrentRow IsNot Nothing Then '行肯定是选中状态的,且不是新行
            ' The row goes only from the grid's rows, and nothing is written to the database here.
            dgvMain.Rows.RemoveAt(dgvMain.CurrentRow.Index) '直接删除
            grdDoubleClick(Nothing, Nothing)   '金额合计
            MsgBox(readValue("提示：点击[存储]按钮以后删除才会生效", ShowTyp))
        Else
            MsgBox(readValue("没有指定要删除的表格行", ShowTyp))
        End If
    End Sub


    ''' <summary>
    ''' Needs at least one of txtGYS or txtKHJC filled before the lookup runs, and otherwise sends
    ''' the user back to txtGYS.
    ''' </summary>
    Private Sub txtLPBH0_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLPBH0.DoubleClick
        Try
            If txtGYS.Text.Trim = "" And txtKHJC.Text.Trim = "" Then
                MsgBox(readValue("先点击[选择厂商]按钮选择外协厂商！", ShowTyp))
                txtGYS.Focus()
            ElseIf getValue0("") Then
                ' When getValue0 reports True, focus moves to the next control in tab order so
                ' entry can go on.
                Me.SelectNextControl(CType(sender, Control), True, True, True, False)
            End If
        Catch ex As Exception
            ' Any error raised by the lookup is shown as a message, and the form stays open.
            MsgBox(readValue(ex.Message, ShowTyp))
        End Try
    End Sub

    Private Sub btnXkh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXkh.Click
        ' The button only reuses the double-click handler, so both paths behave the same.
        khDoubleClick(sender, e)
    End Sub

    Private Sub btnXsp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnXsp1.Click
        txtLPBH0_DoubleClick(txtLPBH0, e)
    End Sub

    Private Sub btnJBR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJBR.Click
        ' Passes txtYZBH as the sender, since the double-click handler may read it, and Nothing
        ' for the event arguments.
        txtYZBH_DoubleClick(txtYZBH, Nothing)
    End Sub


    ''' <summary>
    ''' The four type buttons share one pattern: remember the combo text, open ufrmType set up for
    ''' one kind, then reload the combo from tbsystyp for that kind once the dialog closes.
    ''' </summary>
    Private Sub btnJGLB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJGLB.Click
        Dim frmP As New ufrmType
        Dim strCombo As String
        ' Saved before the dialog so the same entry can be chosen again after the list is rebuilt.
        strCombo = cmbCGLB.Text.Trim
        frmP.SQLF = readValue("加工订单类别", ShowTyp)
        frmP.COL0 = readValue("加工订单类别", ShowTyp)
        frmP.COL1 = readValue("备注", ShowTyp)
        frmP.COL2 = ""
        frmP.COL3 = ""
        ' LBM and Tag differ only in the codes passed to ufrmType; each kind uses its own LBM
        ' value.
        frmP.LBM = "AE"
        frmP.Tag = "100100"
        frmP.ShowDialog()
        getFieldValues("tbsystyp", "val", "where kind=N'加工订单类别'", True, pubTempHash2, cmbCGLB)
        ' IndexOf gives -1 when the earlier text is no longer in the list, so the combo is left
        ' with nothing selected.
        cmbCGLB.SelectedIndex = cmbCGLB.Items.IndexOf(strCombo)
    End Sub

    Private Sub btnJGFS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnJGFS.Click
        Dim strCombo As String
        Dim frmP As ufrmType
        strCombo = cmbJGFS.Text.Trim
        frmP = New ufrmType
        frmP.SQLF = readValue("加工工序", ShowTyp)
        frmP.COL0 = readValue("加工工序", ShowTyp)
        frmP.COL1 = readValue("备注", ShowTyp)
        frmP.COL2 = ""
        frmP.COL3 = ""
        frmP.LBM = "BC"
        frmP.Tag = "100100"
        frmP.ShowDialog()
        getFieldValues("tbsystyp", "val", "where kind=N'加工工序'", True, pubTempHash2, cmbJGFS)
        cmbJGFS.SelectedIndex = cmbJGFS.Items.IndexOf(strCombo)
        ' The JGFS grid columns in dgvMain and rmvDetail take their items from cmbJGFS, so they
        ' are cleared and refilled in the same order to match the reloaded list.
        CType(dgvMain.Columns("JGFS"), DataGridViewComboBoxColumn).Items.Clear()
        CType(rmvDetail.Columns("JGFS"), DataGridViewComboBoxColumn).Items.Clear()
        For i As Integer = 0 To cmbJGFS.Items.Count - 1
            CType(dgvMain.Columns("JGFS"), DataGridViewComboBoxColumn).Items.Add(cmbJGFS.Items(i))
            CType(rmvDetail.Columns("JGFS"), DataGridViewComboBoxColumn).Items.Add(cmbJGFS.Items(i))
        Next i
    End Sub

    Private Sub btnDW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDW.Click
        Dim strCombo As String
        Dim frmP As ufrmType
        strCombo = cmbDW0.Text.Trim
        frmP = New ufrmType
        frmP.SQLF = readValue("计量单位", ShowTyp)
        frmP.COL0 = readValue("计量单位", ShowTyp)
        frmP.COL1 = readValue("备注", ShowTyp)
        frmP.COL2 = ""
        frmP.COL3 = ""
        frmP.LBM = "21"
        frmP.Tag = "100100"
        frmP.ShowDialog()
        getFieldValues("tbsystyp", "val", "where kind=N'计量单位'", True, pubTempHash2, cmbDW0)
        cmbDW0.SelectedIndex = cmbDW0.Items.IndexOf(strCombo)
    End Sub

    Private Sub btnKind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKind.Click
        Dim strCombo As String
        Dim frmP As ufrmType
        strCombo = cmbKind.Text.Trim
        frmP = New ufrmType
        frmP.SQLF = readValue("零件种类", ShowTyp)
        frmP.COL0 = readValue("零件种类", ShowTyp)
        frmP.COL1 = readValue("备注", ShowTyp)
        frmP.COL2 = ""
        frmP.COL3 = ""
        frmP.LBM = "BD"
        frmP.Tag = "100100"
        frmP.ShowDialog()
        getFieldValues("tbsystyp", "val", "where kind=N'零件种类'", True, pubTempHash2, cmbKind)
        cmbKind.SelectedIndex = cmbKind.Items.IndexOf(strCombo)
        ' The KHLH columns of both grids are rebuilt from cmbKind in the same way, keeping cell
        ' choices in step with the edited part kinds.
        CType(dgvMain.Columns("KHLH"), DataGridViewComboBoxColumn).Items.Clear()
        CType(rmvDetail.Columns("KHLH"), DataGridViewComboBoxColumn).Items.Clear()
        For i As Integer = 0 To cmbKind.Items.Count - 1
            CType(dgvMain.Columns("KHLH"), DataGridViewComboBoxColumn).Items.Add(cmbKind.Items(i))
            CType(rmvDetail.Columns("KHLH"), DataGridViewComboBoxColumn).Items.Add(cmbKind.Items(i))
        Next i
        cmbKind.Focus()
    End Sub

    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGJ0.TextChanged, txtQGSL0.TextChanged
        ' If either box is empty or not yet a number (a lone sign or point), the amount shows 0.
        If Not IsNumeric(txtQGSL0.Text) Or Not IsNumeric(txtGJ0.Text) Then
            ' IsNumeric fails on partial input such as "-" or ".", so the amount is reset rather
            ' than converting text that cannot be read.
            txtGE0.Text = "0"
        Else
            ' The amount is quantity times price rounded to two places; for example 2.5 × 1.333 =
            ' 3.3325 shows as 3.33.
            txtGE0.Text = IIf(txtQGSL0.Text.Trim = "" Or txtGJ0.Text.Trim = "", "0", Math.Round(CDbl(txtQGSL0.Text.Trim) * CDbl(txtGJ0.Text.Trim), 2))
        End If
    End Sub

    Private Sub showPic(ByVal strKH As String)
    End Sub

    ''' <summary>
    ''' Inserts one TBWWFILE row holding the whole file as bytes and returns True once Update
    ''' finishes; a failure raises an exception instead of returning False.
    ''' </summary>
    Private Function addPicback(ByVal strFile As String, ByVal strNam As String, ByVal strSYSBH As String, ByVal strExp As String) As Boolean
        Dim da As OleDbDataAdapter
        Dim cb As OleDbCommandBuilder
        Dim temSet As New DataSet
        Dim dr As DataRow
        Dim ll_strsql As String

        Dim streamInfo As System.IO.FileStream
        Dim arrFile() As Byte
        streamInfo = New System.IO.FileStream(strFile, System.IO.FileMode.Open, System.IO.FileAccess.Read, System.IO.FileShare.ReadWrite)
        ' The array is sized to the exact file length so that one Read call fills it from offset
        ' 0.
        ReDim arrFile(CInt(streamInfo.Length - 1))
        streamInfo.Read(arrFile, 0, CInt(streamInfo.Length))
        streamInfo.Close()
        ' The TOP 1 query only gives the adapter the table's columns; the row it may return is
        ' left unchanged.
        ll_strsql = "SELECT TOP 1 fileid,filesn,files,uptime,Expname,ITEMID FROM TBWWFILE  "
        da = New OleDbDataAdapter(ll_strsql, pubConn)
        da.Fill(temSet, "TBPIC")

        dr = temSet.Tables(0).NewRow
        dr("FILESN") = strNam
        dr("FILES") = arrFile
        dr("FILEID") = strSYSBH
        dr("Expname") = strExp
        ' ITEMID is always 0 for these rows, and UPTIME holds today's date as yyyy-MM-dd text.
        dr("ITEMID") = 0
        dr("UPTIME") = Format(Date.Today, "yyyy-MM-dd")
        temSet.Tables(0).Rows.Add(dr)

        ' The command builder makes the INSERT from the SELECT, so Update sends only the added
        ' row.
        cb = New OleDbCommandBuilder(da)
        da.Update(temSet, "TBPIC")

        If tabEdit.SelectedIndex = 2 Then showPic(IIf(lbSysbh.Text = "", "0", lbSysbh.Text.Trim))

        temSet = Nothing : da = Nothing
        Return True
    End Function

    ''' <summary>
    ''' One handler serves all eight buttons: a caption equal to "上传文件" means upload, and any other
    ''' caption means the button already holds a file that may be cleared.
    ''' </summary>
    Private Sub btnT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnT8.Click, btnT7.Click, btnT6.Click, btnT5.Click, btnT4.Click, btnT3.Click, btnT2.Click, btnT1.Click
        Dim strT, strFile, strSYSBH, strName As String
        strT = "" : strFile = ""
        strSYSBH = "" : strName = ""

        strT = CType(sender, Button).Text.Trim
        If readValue(strT, ShowTyp) = readValue("上传文件", ShowTyp) Then
            ofdForm.FileName = ""
            ofdForm.ShowDialog()
            strFile = ofdForm.FileName
            If strFile = "" Then Exit Sub                                   '没有选择要上传的文件
            showCursor(Me)                                                  'sysUtils

            '获得MAXID
            strSYSBH = readValue(getFieldValue("TBWWFILE", "MAX(FileID)", "WHERE 1=1"), "")
            ' An empty result, as with an empty table, counts as 0, so the first file gets ID 1.
            strSYSBH = IIf(strSYSBH = "", "0", strSYSBH)

            ' The new ID is the current maximum plus one; for example, a maximum of 41 gives
            ' FileID 42.
            strSYSBH = (Convert.ToInt32(strSYSBH) + 1).ToString

            strName = System.IO.Path.GetFileName(strFile)

            If addPicback(strFile, strName, strSYSBH, System.IO.Path.GetExtension(strFile)) Then
                ' After the insert, the caption shows the file name and Tag keeps the FileID used
                ' by the clear branch.
                CType(sender, Button).Text = strName
                CType(sender, Button).Tag = strSYSBH
            End If

            closeAll(Me)                                                    '取消cursor
        Else
            If MessageBox.Show(readValue("是否清除此文件?", ShowTyp), readValue("提醒", ShowTyp), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                ' The ID from Tag follows a literal 0, so Tag "42" builds FileID=042, which a
                ' numeric comparison reads as 42.
                ExecSQL("DELETE FROM TBWWFILE WHERE FileID=0" & CLng(Val(readValue(CType(sender, Button).Tag, ""))), False, pubRead1, True, pubComm1)
                CType(sender, Button).Text = readValue("上传文件", ShowTyp)
                ' Resetting the caption to "上传文件" returns the button to upload mode on the next
                ' click.
                CType(sender, Button).Tag = "0"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Button columns T21 to T29 show file names, and the matching columns T11 to T19 hold the
    ''' FileIDs; an empty name cell uploads, and a filled one offers download and then clear.
    ''' </summary>
    Private Sub dgvMain_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMain.CellClick
        Dim strT, strFile, strFileID, strFileName, strQueryf, strName, strSYSBH As String
        ' Only button columns carry file actions; clicks on headers and other cells are ignored.
        If e.ColumnIndex < 0 OrElse e.RowIndex < 0 OrElse (CType(sender, System.Windows.Forms.DataGridView)).Columns(e.ColumnIndex).CellType.Name <> "DataGridViewButtonCell" Then Exit Sub
        If CType(sender, System.Windows.Forms.DataGridView).CurrentRow Is Nothing Then Exit Sub

        strSYSBH = "" : strName = "" : strQueryf = ""

        strSYSBH = readValue(CType(sender, System.Windows.Forms.DataGridView).CurrentCell.Value, "")
        strName = readValue(dgvMain.Columns(dgvMain.CurrentCell.ColumnIndex).Name, "")
        ' Maps the clicked name column to its ID column; for example, a click in T23 reads and
        ' writes the FileID in T13.
        If strName = "T21" Then
            strQueryf = "T11"
        ElseIf strName = "T22" Then
            strQueryf = "T12"
        ElseIf strName = "T23" Then
            strQueryf = "T13"
        ElseIf strName = "T24" Then
            strQueryf = "T14"
        ElseIf strName = "T25" Then
            strQueryf = "T15"
        ElseIf strName = "T26" Then
            strQueryf = "T16"
        ElseIf strName = "T27" Then
            strQueryf = "T17"
        ElseIf strName = "T28" Then
            strQueryf = "T18"
        ElseIf strName = "T29" Then
            strQueryf = "T19"
        End If

        strT = "" : strFileID = "" : strFileName = "" : strFile = ""
        If strSYSBH = "" Then                                               '文件名为空，上传文件
            ' Uploads are refused when the status label equals the approved status text stored
            ' under HJ1_JSZT.
            If edtForm.HJ1_Stat.Text = readValue(myhashTab("HJ1_JSZT"), "") Then
                MsgBox(readValue("警告:已经审核的加工订单不许修改！", ShowTyp))
                Exit Sub
            End If
            If MessageBox.Show(readValue("你想开始上传文件?", ShowTyp), readValue("提醒", ShowTyp), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

            ofdForm.FileName = ""
            ofdForm.ShowDialog()
            strFile = ofdForm.FileName
            If strFile = "" Then Exit Sub                               '没有选择要上传的文件

            ' Same next-ID rule as the fixed buttons: MAX(FileID) plus one, starting from 1.
            strFileID = readValue(getFieldValue("TBWWFILE", "MAX(FileID)", "WHERE 1=1"), "")
            strFileID = IIf(strFileID = "", "0", strFileID)

            strFileID = (Convert.ToInt32(strFileID) + 1).ToString

            strFileName = System.IO.Path.GetFileName(strFile)

            If addPicback(strFile, strFileName, strFileID, System.IO.Path.GetExtension(strFile)) Then
                ' The name goes to the clicked cell and the new ID to the paired column; both
                ' change only if the insert succeeds.
                CType(sender, System.Windows.Forms.DataGridView).CurrentRow.Cells(strName).Value = strFileName
                CType(sender, System.Windows.Forms.DataGridView).CurrentRow.Cells(strQueryf).Value = strFileID
            End If

        Else                                                            '下载
            If MessageBox.Show(readValue("你想下载此文件?", ShowTyp), readValue("提醒", ShowTyp), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                ' Declining the download skips to the clear prompt below, unless the order is
                ' already approved, in which case the handler ends.
                If edtForm.HJ1_Stat.Text = readValue(myhashTab("HJ1_JSZT"), "") Then Exit Sub
            Else

                strSYSBH = readValue(CType(sender, System.Windows.Forms.DataGridView).CurrentRow.Cells(strQueryf).Value, "")
                strSYSBH = IIf(strSYSBH = "", "0", strSYSBH)

                strFile = System.Windows.Forms.Application.StartupPath
                ' Adds TempData under the startup folder whether or not StartupPath ends with a
                ' backslash, so the path never gets a doubled or missing separator.
                strFile = strFile & IIf(strFile.Substring(strFile.Length - 1, 1) = "\", "TempData\", "\TempData\")
                ' The saved file takes the stored name's last part only, so any folder in FilesN
                ' is dropped.
                strFile = strFile & System.IO.Path.GetFileName(readValue(getFieldValue("TBWWFILE", "FilesN", " where FileID=0" & CLng(Val(strSYSBH))), ""))

                Try
                    ' On failure the message is shown and the handler exits, while Finally still
                    ' resets the cursor.
                    saveFileout(strFile, "TBWWFILE", "files", "FileID", strSYSBH.Trim)
                Catch ex As Exception
                    MsgBox(ex.Message)
                    Exit Sub
                Finally
                    closeAll(Me)
                End Try

                ' After a successful download the handler always exits, so the clear prompt is
                ' reached only when the download was declined.
                If MsgBox(readValue("成功下载至:" & strFile & ",是否立即打开?", ShowTyp), MsgBoxStyle.YesNo, readValue("提醒", ShowTyp)) = MsgBoxResult.No Then
                    Exit Sub
                Else
                    ShellOpen(strFile)
                    closeAll(Me)
                    Exit Sub
                End If

            End If
            If MessageBox.Show(readValue("你想清除此文件?", ShowTyp), readValue("提醒", ShowTyp), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            ' Deletes the row for the paired ID column's FileID, using the same 0-prefixed form as
            ' the fixed buttons.
            ExecSQL("DELETE FROM TBWWFILE WHERE FileID=0" & CLng(Val(readValue(CType(sender, System.Windows.Forms.DataGridView).CurrentRow.Cells(strQueryf).Value, ""))), False, pubRead1, True, pubComm1)
            ' Clearing the name cell makes the next click on it an upload again, and the ID column
            ' goes back to "0".
            CType(sender, System.Windows.Forms.DataGridView).CurrentRow.Cells(strName).Value = ""
            CType(sender, System.Windows.Forms.DataGridView).CurrentRow.Cells(strQueryf).Value = "0"
        End If
        closeAll(Me)
    End Sub

End Class
