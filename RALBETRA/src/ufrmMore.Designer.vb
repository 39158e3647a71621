<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ufrmMore
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tsMain = New System.Windows.Forms.ToolStrip()
        Me.btnAdd = New System.Windows.Forms.ToolStripButton()
        Me.btnDel = New System.Windows.Forms.ToolStripButton()
        Me.btnSave = New System.Windows.Forms.ToolStripButton()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        Me.btnChk = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnUnChk = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btnImport = New System.Windows.Forms.ToolStripButton()
        Me.btnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.tcMain = New System.Windows.Forms.TabControl()
        Me.tabPage1 = New System.Windows.Forms.TabPage()
        Me.dgvView = New System.Windows.Forms.DataGridView()
        Me.spView = New System.Windows.Forms.Splitter()
        Me.rmvDetail = New RALBETRA.RowMergeView()
        Me.pnlDetlook3 = New System.Windows.Forms.Panel()
        Me.lbCount = New System.Windows.Forms.Label()
        Me.DatDetCx2 = New System.Windows.Forms.DateTimePicker()
        Me.pnlDetlook1 = New System.Windows.Forms.Panel()
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.chkFormat = New System.Windows.Forms.CheckBox()
        Me.chkDat = New System.Windows.Forms.CheckBox()
        Me.dat1 = New System.Windows.Forms.DateTimePicker()
        Me.lbTo = New System.Windows.Forms.Label()
        Me.dat2 = New System.Windows.Forms.DateTimePicker()
        Me.lbKey = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.btnAdvance = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.tabEdit = New System.Windows.Forms.TabControl()
        Me.tabMain = New System.Windows.Forms.TabPage()
        Me.pnlDetbottom = New System.Windows.Forms.Panel()
        Me.pnlDettop = New System.Windows.Forms.Panel()
        Me.lbBH = New System.Windows.Forms.Label()
        Me.txtBH = New System.Windows.Forms.TextBox()
        Me.lbSysbh = New System.Windows.Forms.Label()
        Me.adtMain = New OleDb.OleDbDataAdapter()
        Me.DsMain = New System.Data.DataSet()
        Me.tsMain.SuspendLayout()
        Me.tcMain.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        CType(Me.dgvView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rmvDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDetlook3.SuspendLayout()
        Me.pnlDetlook1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tabEdit.SuspendLayout()
        Me.pnlDettop.SuspendLayout()
        CType(Me.DsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tsMain
        '
        Me.tsMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnAdd, Me.btnDel, Me.btnSave, Me.btnPrint, Me.btnChk, Me.btnUnChk, Me.btnImport, Me.btnRefresh})
        Me.tsMain.Location = New System.Drawing.Point(0, 0)
        Me.tsMain.Name = "tsMain"
        Me.tsMain.Size = New System.Drawing.Size(1028, 25)
        Me.tsMain.TabIndex = 0
        '
        'btnAdd .. btnRefresh
        '
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Text = "增加"
        Me.btnDel.Name = "btnDel"
        Me.btnDel.Text = "删除"
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Text = "存储"
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Text = "打印"
        Me.btnChk.Name = "btnChk"
        Me.btnChk.Text = "审核"
        Me.btnUnChk.Name = "btnUnChk"
        Me.btnUnChk.Text = "反审核"
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Text = "引入"
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Text = "刷新"
        '
        'tcMain
        '
        Me.tcMain.Controls.Add(Me.tabPage1)
        Me.tcMain.Controls.Add(Me.TabPage2)
        Me.tcMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcMain.Location = New System.Drawing.Point(0, 25)
        Me.tcMain.Name = "tcMain"
        Me.tcMain.SelectedIndex = 0
        Me.tcMain.Size = New System.Drawing.Size(1028, 560)
        Me.tcMain.TabIndex = 1
        '
        'tabPage1
        '
        Me.tabPage1.Controls.Add(Me.dgvView)
        Me.tabPage1.Controls.Add(Me.spView)
        Me.tabPage1.Controls.Add(Me.rmvDetail)
        Me.tabPage1.Controls.Add(Me.pnlDetlook3)
        Me.tabPage1.Controls.Add(Me.pnlDetlook1)
        Me.tabPage1.Name = "tabPage1"
        Me.tabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPage1.Size = New System.Drawing.Size(1020, 530)
        Me.tabPage1.TabIndex = 0
        Me.tabPage1.Text = "浏览面板"
        Me.tabPage1.UseVisualStyleBackColor = True
        '
        'dgvView
        '
        Me.dgvView.AllowUserToAddRows = False
        Me.dgvView.AllowUserToDeleteRows = False
        Me.dgvView.AutoGenerateColumns = False
        Me.dgvView.BackgroundColor = System.Drawing.Color.White
        Me.dgvView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvView.MultiSelect = False
        Me.dgvView.Name = "dgvView"
        Me.dgvView.ReadOnly = True
        Me.dgvView.RowTemplate.Height = 23
        Me.dgvView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvView.TabIndex = 1
        '
        'spView
        '
        Me.spView.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.spView.Name = "spView"
        Me.spView.Size = New System.Drawing.Size(1014, 4)
        Me.spView.TabStop = False
        '
        'rmvDetail
        '
        Me.rmvDetail.AllowUserToAddRows = False
        Me.rmvDetail.AllowUserToDeleteRows = False
        Me.rmvDetail.AutoGenerateColumns = False
        Me.rmvDetail.BackgroundColor = System.Drawing.Color.White
        Me.rmvDetail.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.rmvDetail.Name = "rmvDetail"
        Me.rmvDetail.ReadOnly = True
        Me.rmvDetail.RowTemplate.Height = 23
        Me.rmvDetail.Size = New System.Drawing.Size(1014, 200)
        Me.rmvDetail.TabIndex = 2
        '
        'pnlDetlook3
        '
        Me.pnlDetlook3.Controls.Add(Me.lbCount)
        Me.pnlDetlook3.Controls.Add(Me.DatDetCx2)
        Me.pnlDetlook3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDetlook3.Name = "pnlDetlook3"
        Me.pnlDetlook3.Size = New System.Drawing.Size(1014, 30)
        Me.pnlDetlook3.TabIndex = 3
        '
        'lbCount
        '
        Me.lbCount.AutoSize = True
        Me.lbCount.Location = New System.Drawing.Point(5, 8)
        Me.lbCount.Name = "lbCount"
        '
        'DatDetCx2
        '
        Me.DatDetCx2.Location = New System.Drawing.Point(880, 4)
        Me.DatDetCx2.Name = "DatDetCx2"
        Me.DatDetCx2.Size = New System.Drawing.Size(120, 23)
        Me.DatDetCx2.Visible = False
        '
        'pnlDetlook1
        '
        Me.pnlDetlook1.Controls.Add(Me.pnlBottom)
        Me.pnlDetlook1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDetlook1.Name = "pnlDetlook1"
        Me.pnlDetlook1.Size = New System.Drawing.Size(1014, 63)
        Me.pnlDetlook1.TabIndex = 0
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.chkFormat)
        Me.pnlBottom.Controls.Add(Me.chkDat)
        Me.pnlBottom.Controls.Add(Me.dat1)
        Me.pnlBottom.Controls.Add(Me.lbTo)
        Me.pnlBottom.Controls.Add(Me.dat2)
        Me.pnlBottom.Controls.Add(Me.lbKey)
        Me.pnlBottom.Controls.Add(Me.TextBox1)
        Me.pnlBottom.Controls.Add(Me.btnFind)
        Me.pnlBottom.Controls.Add(Me.btnAdvance)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(1014, 63)
        '
        'chkFormat
        '
        Me.chkFormat.AutoSize = True
        Me.chkFormat.Location = New System.Drawing.Point(5, 8)
        Me.chkFormat.Name = "chkFormat"
        Me.chkFormat.Text = "自适应行高列宽"
        '
        'chkDat
        '
        Me.chkDat.AutoSize = True
        Me.chkDat.Location = New System.Drawing.Point(545, 8)
        Me.chkDat.Name = "chkDat"
        Me.chkDat.Text = "日期"
        '
        'dat1
        '
        Me.dat1.CustomFormat = "yyyy-MM-dd"
        Me.dat1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dat1.Location = New System.Drawing.Point(612, 5)
        Me.dat1.Name = "dat1"
        Me.dat1.Size = New System.Drawing.Size(115, 23)
        '
        'lbTo
        '
        Me.lbTo.AutoSize = True
        Me.lbTo.Location = New System.Drawing.Point(731, 9)
        Me.lbTo.Name = "lbTo"
        Me.lbTo.Text = "至"
        '
        'dat2
        '
        Me.dat2.CustomFormat = "yyyy-MM-dd"
        Me.dat2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dat2.Location = New System.Drawing.Point(752, 5)
        Me.dat2.Name = "dat2"
        Me.dat2.Size = New System.Drawing.Size(115, 23)
        '
        'lbKey
        '
        Me.lbKey.AutoSize = True
        Me.lbKey.Location = New System.Drawing.Point(545, 38)
        Me.lbKey.Name = "lbKey"
        Me.lbKey.Text = "关键字"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(612, 34)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(255, 23)
        '
        'btnFind
        '
        Me.btnFind.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnFind.Location = New System.Drawing.Point(877, 4)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(80, 25)
        Me.btnFind.Text = "查找"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'btnAdvance
        '
        Me.btnAdvance.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnAdvance.Location = New System.Drawing.Point(877, 33)
        Me.btnAdvance.Name = "btnAdvance"
        Me.btnAdvance.Size = New System.Drawing.Size(80, 25)
        Me.btnAdvance.Text = "清除条件"
        Me.btnAdvance.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.tabEdit)
        Me.TabPage2.Controls.Add(Me.pnlDetbottom)
        Me.TabPage2.Controls.Add(Me.pnlDettop)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1020, 530)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "编辑面板"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'tabEdit
        '
        Me.tabEdit.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tabEdit.Controls.Add(Me.tabMain)
        Me.tabEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabEdit.Name = "tabEdit"
        Me.tabEdit.SelectedIndex = 0
        Me.tabEdit.TabIndex = 1
        '
        'tabMain
        '
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMain.TabIndex = 0
        Me.tabMain.UseVisualStyleBackColor = True
        '
        'pnlDetbottom
        '
        Me.pnlDetbottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDetbottom.Name = "pnlDetbottom"
        Me.pnlDetbottom.Size = New System.Drawing.Size(1014, 76)
        Me.pnlDetbottom.TabIndex = 2
        '
        'pnlDettop
        '
        Me.pnlDettop.Controls.Add(Me.lbBH)
        Me.pnlDettop.Controls.Add(Me.txtBH)
        Me.pnlDettop.Controls.Add(Me.lbSysbh)
        Me.pnlDettop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDettop.Name = "pnlDettop"
        Me.pnlDettop.Size = New System.Drawing.Size(1014, 110)
        Me.pnlDettop.TabIndex = 0
        '
        'lbBH
        '
        Me.lbBH.AutoSize = True
        Me.lbBH.Location = New System.Drawing.Point(5, 12)
        Me.lbBH.Name = "lbBH"
        Me.lbBH.Text = "编号:"
        '
        'txtBH
        '
        Me.txtBH.Location = New System.Drawing.Point(75, 8)
        Me.txtBH.Name = "txtBH"
        Me.txtBH.Size = New System.Drawing.Size(142, 23)
        Me.txtBH.TabIndex = 0
        '
        'lbSysbh
        '
        Me.lbSysbh.AutoSize = True
        Me.lbSysbh.Location = New System.Drawing.Point(980, 0)
        Me.lbSysbh.Name = "lbSysbh"
        Me.lbSysbh.Visible = False
        '
        'DsMain
        '
        Me.DsMain.DataSetName = "DsMain"
        '
        'ufrmMore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1028, 585)
        Me.Controls.Add(Me.tcMain)
        Me.Controls.Add(Me.tsMain)
        Me.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.Name = "ufrmMore"
        Me.tsMain.ResumeLayout(False)
        Me.tsMain.PerformLayout()
        Me.tcMain.ResumeLayout(False)
        Me.tabPage1.ResumeLayout(False)
        CType(Me.dgvView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rmvDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDetlook3.ResumeLayout(False)
        Me.pnlDetlook3.PerformLayout()
        Me.pnlDetlook1.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.tabEdit.ResumeLayout(False)
        Me.pnlDettop.ResumeLayout(False)
        Me.pnlDettop.PerformLayout()
        CType(Me.DsMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Protected Friend WithEvents tsMain As System.Windows.Forms.ToolStrip
    Protected Friend WithEvents btnAdd As System.Windows.Forms.ToolStripButton
    Protected Friend WithEvents btnDel As System.Windows.Forms.ToolStripButton
    Protected Friend WithEvents btnSave As System.Windows.Forms.ToolStripButton
    Protected Friend WithEvents btnPrint As System.Windows.Forms.ToolStripButton
    Protected Friend WithEvents btnChk As System.Windows.Forms.ToolStripDropDownButton
    Protected Friend WithEvents btnUnChk As System.Windows.Forms.ToolStripDropDownButton
    Protected Friend WithEvents btnImport As System.Windows.Forms.ToolStripButton
    Protected Friend WithEvents btnRefresh As System.Windows.Forms.ToolStripButton
    Protected Friend WithEvents tcMain As System.Windows.Forms.TabControl
    Protected Friend WithEvents tabPage1 As System.Windows.Forms.TabPage
    Protected Friend WithEvents dgvView As System.Windows.Forms.DataGridView
    Protected Friend WithEvents spView As System.Windows.Forms.Splitter
    Protected Friend WithEvents rmvDetail As RALBETRA.RowMergeView
    Protected Friend WithEvents pnlDetlook3 As System.Windows.Forms.Panel
    Protected Friend WithEvents lbCount As System.Windows.Forms.Label
    Protected Friend WithEvents DatDetCx2 As System.Windows.Forms.DateTimePicker
    Protected Friend WithEvents pnlDetlook1 As System.Windows.Forms.Panel
    Protected Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Protected Friend WithEvents chkFormat As System.Windows.Forms.CheckBox
    Protected Friend WithEvents chkDat As System.Windows.Forms.CheckBox
    Protected Friend WithEvents dat1 As System.Windows.Forms.DateTimePicker
    Protected Friend WithEvents lbTo As System.Windows.Forms.Label
    Protected Friend WithEvents dat2 As System.Windows.Forms.DateTimePicker
    Protected Friend WithEvents lbKey As System.Windows.Forms.Label
    Protected Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Protected Friend WithEvents btnFind As System.Windows.Forms.Button
    Protected Friend WithEvents btnAdvance As System.Windows.Forms.Button
    Protected Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Protected Friend WithEvents tabEdit As System.Windows.Forms.TabControl
    Protected Friend WithEvents tabMain As System.Windows.Forms.TabPage
    Protected Friend WithEvents pnlDetbottom As System.Windows.Forms.Panel
    Protected Friend WithEvents pnlDettop As System.Windows.Forms.Panel
    Protected Friend WithEvents lbBH As System.Windows.Forms.Label
    Protected Friend WithEvents txtBH As System.Windows.Forms.TextBox
    Protected Friend WithEvents lbSysbh As System.Windows.Forms.Label
    Protected Friend WithEvents adtMain As OleDb.OleDbDataAdapter
    Protected Friend WithEvents DsMain As System.Data.DataSet
End Class
