''' <summary>
''' 关闭订单 (Tag 100870): the outsourced-processing orders not yet closed, each with a tick;
''' the ticked ones are closed the way the order form's 此单关闭 step closes one
''' (ufrmwwOrder.oChkData and step 2 of its settings): the lines' open quantity goes to QXSL, the
''' order's EXP becomes '9' and its closing status, user, date and stamp are set.
''' </summary>
Partial Public Class ufrmClose

    Private Sub ufrmClose_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadOrders()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from every order whose EXP is not '9' (a null EXP counts as open), sorted
    ''' by DDNO. The values in Rows.Add follow the grid's column order: the XZ tick first
    ''' (unticked), then SYSBH and the text columns. Refresh and the end of each close call it, so
    ''' closed orders drop out.
    ''' </summary>
    Friend Sub loadOrders()
        Dim tb As New DataTable
        Dim adt As New OleDb.OleDbDataAdapter("select SYSBH, DDNO, DDRQ, KHJC, YDRQ, SHZT from tbwword where isnull(EXP,'') <> '9' order by DDNO", pubConn)
        adt.Fill(tb)
        dgvOrder.Rows.Clear()
        For Each dr As DataRow In tb.Rows
            dgvOrder.Rows.Add(False, dr("SYSBH"), readValue(dr("DDNO"), ""), readValue(dr("DDRQ"), ""), _
                              readValue(dr("KHJC"), ""), readValue(dr("YDRQ"), ""), readValue(dr("SHZT"), ""))
        Next
        ' The rows are new and unticked, so the select-all box is cleared to match them.
        chkAll.Checked = False
    End Sub

    Private Sub chkAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAll.Click
        For Each grdRow As DataGridViewRow In dgvOrder.Rows
            ' Every row takes the state the box has after the click.
            grdRow.Cells("XZ").Value = chkAll.Checked
        Next
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click
        loadOrders()
    End Sub

    Private Sub btnGB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGB.Click
        ' Commits a tick still being edited; otherwise that row would be read with its old value.
        dgvOrder.EndEdit()
        Dim lstBh As New List(Of Long)
        For Each grdRow As DataGridViewRow In dgvOrder.Rows
            If Convert.ToBoolean(grdRow.Cells("XZ").Value) Then
                lstBh.Add(CLng(grdRow.Cells("SYSBH").Value))
            End If
        Next
        If lstBh.Count = 0 Then MsgBox(readValue("请先勾选要关闭的订单！", ShowTyp)) : Exit Sub
        If MessageBox.Show(readValue("确定关闭勾选的" & lstBh.Count & "张订单吗？关闭后未交数量将被取消。", ShowTyp), readValue("提醒", ShowTyp), _
                           MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        For Each lngBh As Long In lstBh
            ' QXSL grows by the open quantity, so it ends as sl-yrkl+TCSL. With sl 10, yrkl 6,
            ' TCSL 0 and QXSL 1: 1+(10-6+0-1)=4, leaving nothing open. The lines are matched by bh
            ' to the order's SYSBH.
            Dim cmd As New OleDb.OleDbCommand("update tbwwordet set QXSL=isnull(QXSL,0)+(isnull(sl,0)-isnull(yrkl,0)+isnull(TCSL,0)-isnull(QXSL,0)) where bh=?", pubConn)
            cmd.Parameters.Add("@bh", OleDb.OleDbType.BigInt).Value = lngBh
            cmd.ExecuteNonQuery()
            ' The closing user's code and name come from the fields that the login filled.
            cmd = New OleDb.OleDbCommand("update tbwword set EXP='9', QRZT=?, QRGH=?, QRNAM=?, QRDAT=?, QRPIC=? where sysbh=?", pubConn)
            cmd.Parameters.Add("@qrzt", OleDb.OleDbType.VarWChar).Value = "已关闭"
            cmd.Parameters.Add("@qrgh", OleDb.OleDbType.VarWChar).Value = pubEmpNo
            cmd.Parameters.Add("@qrnam", OleDb.OleDbType.VarWChar).Value = pubEmpNam
            cmd.Parameters.Add("@qrdat", OleDb.OleDbType.VarWChar).Value = Format(Now, "yyyy-MM-dd HH:mm:ss")
            cmd.Parameters.Add("@qrpic", OleDb.OleDbType.Boolean).Value = True
            cmd.Parameters.Add("@sysbh", OleDb.OleDbType.BigInt).Value = lngBh
            cmd.ExecuteNonQuery()
        Next
        MsgBox(readValue("已关闭" & lstBh.Count & "张订单。", ShowTyp))
        loadOrders()
    End Sub

End Class
