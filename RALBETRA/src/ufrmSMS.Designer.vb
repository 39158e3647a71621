<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmSMS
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
        Me.dgvSMS = New System.Windows.Forms.DataGridView()
        Me.colDAT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTXT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colZT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlSend = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbUser = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtMsg = New System.Windows.Forms.TextBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        CType(Me.dgvSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSend.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvSMS
        '
        Me.dgvSMS.AllowUserToAddRows = False
        Me.dgvSMS.AllowUserToDeleteRows = False
        Me.dgvSMS.AutoGenerateColumns = False
        Me.dgvSMS.BackgroundColor = System.Drawing.Color.White
        Me.dgvSMS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDAT, Me.colTXT, Me.colZT})
        Me.dgvSMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvSMS.Name = "dgvSMS"
        Me.dgvSMS.ReadOnly = True
        Me.dgvSMS.RowHeadersWidth = 30
        Me.dgvSMS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'colDAT
        '
        Me.colDAT.DataPropertyName = "DAT"
        Me.colDAT.HeaderText = "日期"
        Me.colDAT.Name = "DAT"
        Me.colDAT.Width = 90
        '
        'colTXT
        '
        Me.colTXT.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.colTXT.DataPropertyName = "TXT"
        Me.colTXT.HeaderText = "消息内容"
        Me.colTXT.Name = "TXT"
        '
        'colZT
        '
        Me.colZT.DataPropertyName = "ZT"
        Me.colZT.HeaderText = "状态"
        Me.colZT.Name = "ZT"
        Me.colZT.Width = 60
        '
        'pnlSend
        '
        Me.pnlSend.Controls.Add(Me.Label1)
        Me.pnlSend.Controls.Add(Me.cmbUser)
        Me.pnlSend.Controls.Add(Me.Label2)
        Me.pnlSend.Controls.Add(Me.txtMsg)
        Me.pnlSend.Controls.Add(Me.btnSend)
        Me.pnlSend.Controls.Add(Me.btnExit)
        Me.pnlSend.Name = "pnlSend"
        Me.pnlSend.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlSend.Size = New System.Drawing.Size(560, 120)
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(8, 10)
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "发送给:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmbUser
        '
        Me.cmbUser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUser.Name = "cmbUser"
        Me.cmbUser.Location = New System.Drawing.Point(72, 9)
        Me.cmbUser.Size = New System.Drawing.Size(200, 20)
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Size = New System.Drawing.Size(60, 20)
        Me.Label2.Text = "内容:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMsg
        '
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtMsg.Location = New System.Drawing.Point(72, 38)
        Me.txtMsg.MaxLength = 200
        Me.txtMsg.Multiline = True
        Me.txtMsg.Size = New System.Drawing.Size(476, 40)
        '
        'btnSend
        '
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.Location = New System.Drawing.Point(372, 84)
        Me.btnSend.Size = New System.Drawing.Size(80, 28)
        Me.btnSend.Text = "发送"
        '
        'btnExit
        '
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Location = New System.Drawing.Point(468, 84)
        Me.btnExit.Size = New System.Drawing.Size(80, 28)
        Me.btnExit.Text = "关闭"
        '
        'ufrmSMS
        '
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(560, 400)
        Me.Controls.Add(Me.dgvSMS)
        Me.Controls.Add(Me.pnlSend)
        Me.MinimizeBox = False
        Me.Name = "ufrmSMS"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "我的消息"
        CType(Me.dgvSMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSend.ResumeLayout(False)
        Me.pnlSend.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgvSMS As System.Windows.Forms.DataGridView
    Friend WithEvents colDAT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTXT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colZT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents pnlSend As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbUser As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtMsg As System.Windows.Forms.TextBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
