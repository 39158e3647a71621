<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmClose
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.dgvOrder = New System.Windows.Forms.DataGridView()
        Me.colXZ = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.colSYSBH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDDNO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colDDRQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colKHJC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colYDRQ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colSHZT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.chkAll = New System.Windows.Forms.CheckBox()
        Me.btnGB = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        CType(Me.dgvOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvOrder
        '
        Me.dgvOrder.AllowUserToAddRows = False
        Me.dgvOrder.AllowUserToDeleteRows = False
        Me.dgvOrder.BackgroundColor = System.Drawing.Color.White
        Me.dgvOrder.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colXZ, Me.colSYSBH, Me.colDDNO, Me.colDDRQ, Me.colKHJC, Me.colYDRQ, Me.colSHZT})
        Me.dgvOrder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvOrder.Name = "dgvOrder"
        Me.dgvOrder.RowHeadersWidth = 30
        '
        'colXZ
        '
        Me.colXZ.HeaderText = "选择"
        Me.colXZ.Name = "XZ"
        Me.colXZ.Width = 40
        '
        'colSYSBH
        '
        Me.colSYSBH.HeaderText = "SYSBH"
        Me.colSYSBH.Name = "SYSBH"
        Me.colSYSBH.Visible = False
        '
        'colDDNO
        '
        Me.colDDNO.HeaderText = "订单编号"
        Me.colDDNO.Name = "DDNO"
        Me.colDDNO.ReadOnly = True
        Me.colDDNO.Width = 110
        '
        'colDDRQ
        '
        Me.colDDRQ.HeaderText = "订单日期"
        Me.colDDRQ.Name = "DDRQ"
        Me.colDDRQ.ReadOnly = True
        Me.colDDRQ.Width = 90
        '
        'colKHJC
        '
        Me.colKHJC.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colKHJC.HeaderText = "外协厂商"
        Me.colKHJC.Name = "KHJC"
        Me.colKHJC.ReadOnly = True
        '
        'colYDRQ
        '
        Me.colYDRQ.HeaderText = "预达日期"
        Me.colYDRQ.Name = "YDRQ"
        Me.colYDRQ.ReadOnly = True
        Me.colYDRQ.Width = 90
        '
        'colSHZT
        '
        Me.colSHZT.HeaderText = "审核状态"
        Me.colSHZT.Name = "SHZT"
        Me.colSHZT.ReadOnly = True
        Me.colSHZT.Width = 70
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.chkAll)
        Me.pnlBottom.Controls.Add(Me.btnGB)
        Me.pnlBottom.Controls.Add(Me.btnRefresh)
        Me.pnlBottom.Controls.Add(Me.btnExit)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Size = New System.Drawing.Size(600, 44)
        '
        'chkAll
        '
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Location = New System.Drawing.Point(10, 12)
        Me.chkAll.Size = New System.Drawing.Size(80, 20)
        Me.chkAll.Text = "全选"
        '
        'btnGB
        '
        Me.btnGB.Name = "btnGB"
        Me.btnGB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGB.Location = New System.Drawing.Point(316, 8)
        Me.btnGB.Size = New System.Drawing.Size(100, 28)
        Me.btnGB.Text = "关闭所选订单"
        '
        'btnRefresh
        '
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefresh.Location = New System.Drawing.Point(424, 8)
        Me.btnRefresh.Size = New System.Drawing.Size(80, 28)
        Me.btnRefresh.Text = "刷新"
        '
        'btnExit
        '
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(512, 8)
        Me.btnExit.Size = New System.Drawing.Size(80, 28)
        Me.btnExit.Text = "退出"
        '
        'ufrmClose
        '
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(600, 400)
        Me.Controls.Add(Me.dgvOrder)
        Me.Controls.Add(Me.pnlBottom)
        Me.MinimizeBox = False
        Me.Name = "ufrmClose"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "关闭订单"
        CType(Me.dgvOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvOrder As System.Windows.Forms.DataGridView
    Friend WithEvents colXZ As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents colSYSBH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDDNO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colDDRQ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colKHJC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colYDRQ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colSHZT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents chkAll As System.Windows.Forms.CheckBox
    Friend WithEvents btnGB As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
