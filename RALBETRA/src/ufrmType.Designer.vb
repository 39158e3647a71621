<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmType
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.dgvMain = New System.Windows.Forms.DataGridView()
        Me.colBH = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVAL = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colMEMO = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVAL2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colVAL3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.pnlTop.SuspendLayout()
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.btnAdd)
        Me.pnlTop.Controls.Add(Me.btnDel)
        Me.pnlTop.Controls.Add(Me.btnSave)
        Me.pnlTop.Controls.Add(Me.btnClose)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(560, 38)
        Me.pnlTop.TabIndex = 0
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(8, 6)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(80, 27)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.Text = "新增"
        '
        'btnDel
        '
        Me.btnDel.Location = New System.Drawing.Point(94, 6)
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Size = New System.Drawing.Size(80, 27)
        Me.btnDel.TabIndex = 1
        Me.btnDel.Text = "删除"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(180, 6)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 27)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "存储"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(266, 6)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(80, 27)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "关闭"
        '
        'dgvMain
        '
        Me.dgvMain.AllowUserToAddRows = False
        Me.dgvMain.AllowUserToDeleteRows = False
        Me.dgvMain.AutoGenerateColumns = False
        Me.dgvMain.BackgroundColor = System.Drawing.Color.White
        Me.dgvMain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colBH, Me.colVAL, Me.colMEMO, Me.colVAL2, Me.colVAL3})
        Me.dgvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMain.Name = "dgvMain"
        Me.dgvMain.RowHeadersWidth = 24
        Me.dgvMain.TabIndex = 1
        '
        'colBH
        '
        Me.colBH.DataPropertyName = "BH"
        Me.colBH.HeaderText = "编号"
        Me.colBH.Name = "BH"
        Me.colBH.ReadOnly = True
        Me.colBH.Width = 80
        '
        'colVAL
        '
        Me.colVAL.DataPropertyName = "VAL"
        Me.colVAL.Name = "VAL"
        Me.colVAL.Width = 160
        '
        'colMEMO
        '
        Me.colMEMO.DataPropertyName = "MEMO"
        Me.colMEMO.Name = "MEMO"
        Me.colMEMO.Width = 220
        '
        'colVAL2
        '
        Me.colVAL2.DataPropertyName = "VAL2"
        Me.colVAL2.Name = "VAL2"
        Me.colVAL2.Width = 120
        '
        'colVAL3
        '
        Me.colVAL3.DataPropertyName = "VAL3"
        Me.colVAL3.Name = "VAL3"
        Me.colVAL3.Width = 120
        '
        'ufrmType
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(560, 400)
        Me.Controls.Add(Me.dgvMain)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.MinimizeBox = False
        Me.Name = "ufrmType"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "类别设置"
        Me.pnlTop.ResumeLayout(False)
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnDel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dgvMain As System.Windows.Forms.DataGridView
    Friend WithEvents colBH As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVAL As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colMEMO As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVAL2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colVAL3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
