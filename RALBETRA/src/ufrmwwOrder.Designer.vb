Partial Class ufrmwwOrder
    Inherits ufrmMore

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ufrmwwOrder))
        Me.Label2001 = New System.Windows.Forms.Label()
        Me.txtCGRQ = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtYJRQ = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtYZBH = New System.Windows.Forms.TextBox()
        Me.txtYZMC = New System.Windows.Forms.TextBox()
        Me.txtSGDH = New System.Windows.Forms.TextBox()
        Me.Label1002 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtGYS = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbCGLB = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtKHDH = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtKHCZ = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLLR = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtKHJC = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtBB = New System.Windows.Forms.TextBox()
        Me.txtSL = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtKHDZ = New System.Windows.Forms.TextBox()
        Me.btnSXRQ = New System.Windows.Forms.Button()
        Me.btnYJRQ = New System.Windows.Forms.Button()
        Me.dgvMain = New System.Windows.Forms.DataGridView()
        Me.txtKHHM = New System.Windows.Forms.TextBox()
        Me.adtMX1 = New OleDb.OleDbDataAdapter()
        Me.OleDbCommand5 = New OleDb.OleDbCommand()
        Me.OleDbCommand6 = New OleDb.OleDbCommand()
        Me.OleDbCommand7 = New OleDb.OleDbCommand()
        Me.OleDbCommand8 = New OleDb.OleDbCommand()
        Me.OleDbCommand1 = New OleDb.OleDbCommand()
        Me.txtMemo = New System.Windows.Forms.TextBox()
        Me.OleDbCommand2 = New OleDb.OleDbCommand()
        Me.OleDbCommand3 = New OleDb.OleDbCommand()
        Me.OleDbCommand4 = New OleDb.OleDbCommand()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtYQRQ = New System.Windows.Forms.TextBox()
        Me.btnYQRQ = New System.Windows.Forms.Button()
        Me.adtMX2 = New OleDb.OleDbDataAdapter()
        Me.OleDbCommand9 = New OleDb.OleDbCommand()
        Me.OleDbCommand10 = New OleDb.OleDbCommand()
        Me.OleDbCommand11 = New OleDb.OleDbCommand()
        Me.OleDbCommand12 = New OleDb.OleDbCommand()
        Me.tab3 = New System.Windows.Forms.TabPage()
        Me.dgv3 = New System.Windows.Forms.DataGridView()
        Me.OleDbCommand13 = New OleDb.OleDbCommand()
        Me.OleDbCommand16 = New OleDb.OleDbCommand()
        Me.OleDbCommand14 = New OleDb.OleDbCommand()
        Me.OleDbCommand15 = New OleDb.OleDbCommand()
        Me.adtMX3 = New OleDb.OleDbDataAdapter()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btnXkh = New System.Windows.Forms.Button()
        Me.picQR = New System.Windows.Forms.PictureBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtQRGH = New System.Windows.Forms.TextBox()
        Me.txtQRDAT = New System.Windows.Forms.TextBox()
        Me.txtQRNAM = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSHGH = New System.Windows.Forms.TextBox()
        Me.txtSHDAT = New System.Windows.Forms.TextBox()
        Me.txtSHNAM = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtCRTGH = New System.Windows.Forms.TextBox()
        Me.txtCRTDAT = New System.Windows.Forms.TextBox()
        Me.txtCRTNAM = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtQRZT = New System.Windows.Forms.TextBox()
        Me.picSH = New System.Windows.Forms.PictureBox()
        Me.txtSHZT = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnXsp1 = New System.Windows.Forms.Button()
        Me.btnT8 = New System.Windows.Forms.Button()
        Me.btnT7 = New System.Windows.Forms.Button()
        Me.btnT6 = New System.Windows.Forms.Button()
        Me.btnT5 = New System.Windows.Forms.Button()
        Me.btnT4 = New System.Windows.Forms.Button()
        Me.btnT3 = New System.Windows.Forms.Button()
        Me.btnT2 = New System.Windows.Forms.Button()
        Me.btnT1 = New System.Windows.Forms.Button()
        Me.btnKind = New System.Windows.Forms.Button()
        Me.cmbKind = New System.Windows.Forms.ComboBox()
        Me.btnDelnow0 = New System.Windows.Forms.Button()
        Me.btnUp0 = New System.Windows.Forms.Button()
        Me.btnJGFS = New System.Windows.Forms.Button()
        Me.btnDW = New System.Windows.Forms.Button()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtXH = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.cmbJGFS = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lbph0 = New System.Windows.Forms.Label()
        Me.cmbDW0 = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtCZ0 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.txtGE0 = New System.Windows.Forms.TextBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtGJ0 = New System.Windows.Forms.TextBox()
        Me.cmbTyprat0 = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.txtLPGG0 = New System.Windows.Forms.TextBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.txtPP = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtQGSL0 = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.txtLPMC0 = New System.Windows.Forms.TextBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.txtLPBH0 = New System.Windows.Forms.TextBox()
        Me.tab4 = New System.Windows.Forms.TabPage()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtXX = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtDX = New System.Windows.Forms.TextBox()
        Me.btnJBR = New System.Windows.Forms.Button()
        Me.btnJGLB = New System.Windows.Forms.Button()
        Me.ofdForm = New System.Windows.Forms.OpenFileDialog()
        Me.Label16 = New System.Windows.Forms.Label()
        CType(Me.DsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabEdit.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.pnlDetbottom.SuspendLayout()
        Me.pnlDettop.SuspendLayout()
        Me.pnlDetlook1.SuspendLayout()
        Me.tcMain.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.tabPage1.SuspendLayout()
        Me.pnlBottom.SuspendLayout()
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab3.SuspendLayout()
        CType(Me.dgv3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picQR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSH, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.tab4.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabEdit
        '
        Me.tabEdit.Controls.Add(Me.tab3)
        Me.tabEdit.Controls.Add(Me.tab4)
        Me.tabEdit.Size = New System.Drawing.Size(1014, 309)
        Me.tabEdit.Controls.SetChildIndex(Me.tab4, 0)
        Me.tabEdit.Controls.SetChildIndex(Me.tab3, 0)
        Me.tabEdit.Controls.SetChildIndex(Me.tabMain, 0)
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.dgvMain)
        Me.tabMain.Controls.Add(Me.Panel1)
        Me.tabMain.Size = New System.Drawing.Size(1006, 281)
        Me.tabMain.Text = "加工零件的规格清单及相关图纸    "
        '
        'pnlDetbottom
        '
        Me.pnlDetbottom.BackColor = System.Drawing.Color.White
        Me.pnlDetbottom.Controls.Add(Me.Label15)
        Me.pnlDetbottom.Controls.Add(Me.txtDX)
        Me.pnlDetbottom.Controls.Add(Me.Label11)
        Me.pnlDetbottom.Controls.Add(Me.txtXX)
        Me.pnlDetbottom.Controls.Add(Me.picQR)
        Me.pnlDetbottom.Controls.Add(Me.Label24)
        Me.pnlDetbottom.Controls.Add(Me.txtQRGH)
        Me.pnlDetbottom.Controls.Add(Me.txtQRDAT)
        Me.pnlDetbottom.Controls.Add(Me.txtQRNAM)
        Me.pnlDetbottom.Controls.Add(Me.Label25)
        Me.pnlDetbottom.Controls.Add(Me.Label27)
        Me.pnlDetbottom.Controls.Add(Me.Label14)
        Me.pnlDetbottom.Controls.Add(Me.txtSHGH)
        Me.pnlDetbottom.Controls.Add(Me.txtSHDAT)
        Me.pnlDetbottom.Controls.Add(Me.txtSHNAM)
        Me.pnlDetbottom.Controls.Add(Me.Label22)
        Me.pnlDetbottom.Controls.Add(Me.Label26)
        Me.pnlDetbottom.Controls.Add(Me.txtCRTGH)
        Me.pnlDetbottom.Controls.Add(Me.txtCRTDAT)
        Me.pnlDetbottom.Controls.Add(Me.txtCRTNAM)
        Me.pnlDetbottom.Controls.Add(Me.Label37)
        Me.pnlDetbottom.Controls.Add(Me.txtQRZT)
        Me.pnlDetbottom.Controls.Add(Me.picSH)
        Me.pnlDetbottom.Controls.Add(Me.txtSHZT)
        Me.pnlDetbottom.Controls.Add(Me.Label23)
        Me.pnlDetbottom.Location = New System.Drawing.Point(0, 419)
        Me.pnlDetbottom.Size = New System.Drawing.Size(1014, 76)
        '
        'pnlDettop
        '
        Me.pnlDettop.BackColor = System.Drawing.Color.White
        Me.pnlDettop.Controls.Add(Me.btnJGLB)
        Me.pnlDettop.Controls.Add(Me.btnJBR)
        Me.pnlDettop.Controls.Add(Me.btnXkh)
        Me.pnlDettop.Controls.Add(Me.Label36)
        Me.pnlDettop.Controls.Add(Me.btnYQRQ)
        Me.pnlDettop.Controls.Add(Me.Label31)
        Me.pnlDettop.Controls.Add(Me.txtMemo)
        Me.pnlDettop.Controls.Add(Me.txtYQRQ)
        Me.pnlDettop.Controls.Add(Me.btnYJRQ)
        Me.pnlDettop.Controls.Add(Me.btnSXRQ)
        Me.pnlDettop.Controls.Add(Me.Label13)
        Me.pnlDettop.Controls.Add(Me.txtKHDZ)
        Me.pnlDettop.Controls.Add(Me.txtSL)
        Me.pnlDettop.Controls.Add(Me.Label12)
        Me.pnlDettop.Controls.Add(Me.txtBB)
        Me.pnlDettop.Controls.Add(Me.Label9)
        Me.pnlDettop.Controls.Add(Me.txtLLR)
        Me.pnlDettop.Controls.Add(Me.Label10)
        Me.pnlDettop.Controls.Add(Me.txtKHJC)
        Me.pnlDettop.Controls.Add(Me.Label8)
        Me.pnlDettop.Controls.Add(Me.txtKHCZ)
        Me.pnlDettop.Controls.Add(Me.Label7)
        Me.pnlDettop.Controls.Add(Me.txtKHDH)
        Me.pnlDettop.Controls.Add(Me.cmbCGLB)
        Me.pnlDettop.Controls.Add(Me.Label6)
        Me.pnlDettop.Controls.Add(Me.Label5)
        Me.pnlDettop.Controls.Add(Me.txtGYS)
        Me.pnlDettop.Controls.Add(Me.txtYZMC)
        Me.pnlDettop.Controls.Add(Me.Label4)
        Me.pnlDettop.Controls.Add(Me.txtYZBH)
        Me.pnlDettop.Controls.Add(Me.Label3)
        Me.pnlDettop.Controls.Add(Me.txtYJRQ)
        Me.pnlDettop.Controls.Add(Me.Label2001)
        Me.pnlDettop.Controls.Add(Me.txtCGRQ)
        Me.pnlDettop.Controls.Add(Me.Label1002)
        Me.pnlDettop.Controls.Add(Me.txtSGDH)
        Me.pnlDettop.Controls.Add(Me.txtKHHM)
        Me.pnlDettop.Size = New System.Drawing.Size(1014, 110)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtKHHM, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtSGDH, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label1002, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtCGRQ, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label2001, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtYJRQ, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label3, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtYZBH, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label4, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtYZMC, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtBH, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.lbBH, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtGYS, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label5, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label6, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.cmbCGLB, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtKHDH, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label7, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtKHCZ, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label8, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtKHJC, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label10, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtLLR, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label9, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtBB, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label12, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtSL, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtKHDZ, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label13, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.btnSXRQ, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.btnYJRQ, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtYQRQ, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.txtMemo, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label31, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.btnYQRQ, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.Label36, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.btnXkh, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.btnJBR, 0)
        Me.pnlDettop.Controls.SetChildIndex(Me.btnJGLB, 0)
        '
        'adtMain
        '
        Me.adtMain.DeleteCommand = Me.OleDbCommand1
        Me.adtMain.InsertCommand = Me.OleDbCommand4
        Me.adtMain.SelectCommand = Me.OleDbCommand2
        Me.adtMain.UpdateCommand = Me.OleDbCommand3
        '
        'lbBH
        '
        Me.lbBH.Location = New System.Drawing.Point(5, 12)
        Me.lbBH.Size = New System.Drawing.Size(70, 14)
        Me.lbBH.Text = "加工订单:"
        '
        'txtBH
        '
        Me.txtBH.Location = New System.Drawing.Point(75, 8)
        Me.txtBH.Size = New System.Drawing.Size(142, 23)
        Me.txtBH.Tag = "DDNO"
        '
        'pnlDetlook1
        '
        Me.pnlDetlook1.Size = New System.Drawing.Size(1014, 63)
        '
        'pnlDetlook3
        '
        Me.pnlDetlook3.Location = New System.Drawing.Point(3, 486)
        Me.pnlDetlook3.Size = New System.Drawing.Size(1014, 64)
        '
        'DatDetCx2
        '
        Me.DatDetCx2.CustomFormat = "yyyy-MM-dd"
        Me.DatDetCx2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        '
        'tcMain
        '
        Me.tcMain.Size = New System.Drawing.Size(1028, 585)
        '
        'TabPage2
        '
        Me.TabPage2.Size = New System.Drawing.Size(1020, 553)
        Me.TabPage2.Text = "編輯面板"
        '
        'tabPage1
        '
        Me.tabPage1.Size = New System.Drawing.Size(1020, 553)
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.Label16)
        Me.pnlBottom.Size = New System.Drawing.Size(1014, 54)
        Me.pnlBottom.Controls.SetChildIndex(Me.Label16, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.chkFormat, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.chkDat, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.dat1, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.lbTo, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.dat2, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.lbKey, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.TextBox1, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.btnFind, 0)
        Me.pnlBottom.Controls.SetChildIndex(Me.btnAdvance, 0)
        '
        'chkFormat
        '
        Me.chkFormat.Text = "自適應行高列寬"
        '
        'Label2001
        '
        Me.Label2001.AutoSize = True
        Me.Label2001.Location = New System.Drawing.Point(421, 12)
        Me.Label2001.Name = "Label2001"
        Me.Label2001.Size = New System.Drawing.Size(70, 14)
        Me.Label2001.TabIndex = 55
        Me.Label2001.Text = "下单日期:"
        '
        'txtCGRQ
        '
        Me.txtCGRQ.Location = New System.Drawing.Point(492, 7)
        Me.txtCGRQ.Name = "txtCGRQ"
        Me.txtCGRQ.ReadOnly = True
        Me.txtCGRQ.Size = New System.Drawing.Size(127, 23)
        Me.txtCGRQ.TabIndex = 56
        Me.txtCGRQ.Tag = "DDRQ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(625, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 14)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "预达日期:"
        '
        'txtYJRQ
        '
        Me.txtYJRQ.Location = New System.Drawing.Point(696, 7)
        Me.txtYJRQ.Name = "txtYJRQ"
        Me.txtYJRQ.ReadOnly = True
        Me.txtYJRQ.Size = New System.Drawing.Size(127, 23)
        Me.txtYJRQ.TabIndex = 58
        Me.txtYJRQ.Tag = "YDRQ"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 38)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 14)
        Me.Label4.TabIndex = 59
        Me.Label4.Text = "经 办 人:"
        '
        'txtYZBH
        '
        Me.txtYZBH.Location = New System.Drawing.Point(75, 33)
        Me.txtYZBH.Name = "txtYZBH"
        Me.txtYZBH.Size = New System.Drawing.Size(29, 23)
        Me.txtYZBH.TabIndex = 60
        Me.txtYZBH.Tag = "YZNO"
        Me.txtYZBH.Visible = False
        '
        'txtYZMC
        '
        Me.txtYZMC.Location = New System.Drawing.Point(75, 33)
        Me.txtYZMC.Name = "txtYZMC"
        Me.txtYZMC.ReadOnly = True
        Me.txtYZMC.Size = New System.Drawing.Size(80, 23)
        Me.txtYZMC.TabIndex = 61
        Me.txtYZMC.Tag = "YZNAM"
        '
        'txtSGDH
        '
        Me.txtSGDH.Location = New System.Drawing.Point(897, 7)
        Me.txtSGDH.Name = "txtSGDH"
        Me.txtSGDH.Size = New System.Drawing.Size(106, 23)
        Me.txtSGDH.TabIndex = 54
        Me.txtSGDH.Tag = "SQDH"
        '
        'Label1002
        '
        Me.Label1002.AutoSize = True
        Me.Label1002.Location = New System.Drawing.Point(826, 12)
        Me.Label1002.Name = "Label1002"
        Me.Label1002.Size = New System.Drawing.Size(70, 14)
        Me.Label1002.TabIndex = 53
        Me.Label1002.Text = "申请单号:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(219, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(70, 14)
        Me.Label5.TabIndex = 62
        Me.Label5.Text = "外协厂商:"
        '
        'txtGYS
        '
        Me.txtGYS.Location = New System.Drawing.Point(290, 32)
        Me.txtGYS.Name = "txtGYS"
        Me.txtGYS.ReadOnly = True
        Me.txtGYS.Size = New System.Drawing.Size(64, 23)
        Me.txtGYS.TabIndex = 63
        Me.txtGYS.Tag = "KHBH"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 62)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 14)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "加工类别:"
        '
        'cmbCGLB
        '
        Me.cmbCGLB.FormattingEnabled = True
        Me.cmbCGLB.Location = New System.Drawing.Point(75, 58)
        Me.cmbCGLB.Name = "cmbCGLB"
        Me.cmbCGLB.Size = New System.Drawing.Size(80, 22)
        Me.cmbCGLB.TabIndex = 65
        Me.cmbCGLB.Tag = "CGLB"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(421, 37)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(70, 14)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "厂商电话:"
        '
        'txtKHDH
        '
        Me.txtKHDH.Location = New System.Drawing.Point(492, 32)
        Me.txtKHDH.Name = "txtKHDH"
        Me.txtKHDH.ReadOnly = True
        Me.txtKHDH.Size = New System.Drawing.Size(127, 23)
        Me.txtKHDH.TabIndex = 67
        Me.txtKHDH.Tag = "KHDH"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(625, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 14)
        Me.Label8.TabIndex = 68
        Me.Label8.Text = "厂商传真:"
        '
        'txtKHCZ
        '
        Me.txtKHCZ.Location = New System.Drawing.Point(696, 32)
        Me.txtKHCZ.Name = "txtKHCZ"
        Me.txtKHCZ.ReadOnly = True
        Me.txtKHCZ.Size = New System.Drawing.Size(127, 23)
        Me.txtKHCZ.TabIndex = 69
        Me.txtKHCZ.Tag = "KHCZ"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(421, 62)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 14)
        Me.Label9.TabIndex = 72
        Me.Label9.Text = "联 络 人:"
        '
        'txtLLR
        '
        Me.txtLLR.Location = New System.Drawing.Point(492, 57)
        Me.txtLLR.Name = "txtLLR"
        Me.txtLLR.ReadOnly = True
        Me.txtLLR.Size = New System.Drawing.Size(127, 23)
        Me.txtLLR.TabIndex = 73
        Me.txtLLR.Tag = "LLR"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(219, 62)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 14)
        Me.Label10.TabIndex = 70
        Me.Label10.Text = "厂商简称:"
        '
        'txtKHJC
        '
        Me.txtKHJC.Location = New System.Drawing.Point(290, 57)
        Me.txtKHJC.Name = "txtKHJC"
        Me.txtKHJC.ReadOnly = True
        Me.txtKHJC.Size = New System.Drawing.Size(127, 23)
        Me.txtKHJC.TabIndex = 71
        Me.txtKHJC.Tag = "KHJC"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(826, 37)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 14)
        Me.Label12.TabIndex = 76
        Me.Label12.Text = "币别税率:"
        '
        'txtBB
        '
        Me.txtBB.Location = New System.Drawing.Point(897, 32)
        Me.txtBB.Name = "txtBB"
        Me.txtBB.ReadOnly = True
        Me.txtBB.Size = New System.Drawing.Size(51, 23)
        Me.txtBB.TabIndex = 77
        Me.txtBB.Tag = "BB"
        '
        'txtSL
        '
        Me.txtSL.Location = New System.Drawing.Point(947, 32)
        Me.txtSL.Name = "txtSL"
        Me.txtSL.ReadOnly = True
        Me.txtSL.Size = New System.Drawing.Size(56, 23)
        Me.txtSL.TabIndex = 78
        Me.txtSL.Tag = "SL"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(624, 62)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 14)
        Me.Label13.TabIndex = 79
        Me.Label13.Text = "厂商地址:"
        '
        'txtKHDZ
        '
        Me.txtKHDZ.Location = New System.Drawing.Point(696, 57)
        Me.txtKHDZ.Name = "txtKHDZ"
        Me.txtKHDZ.ReadOnly = True
        Me.txtKHDZ.Size = New System.Drawing.Size(307, 23)
        Me.txtKHDZ.TabIndex = 80
        Me.txtKHDZ.Tag = "KHDZ"
        '
        'btnSXRQ
        '
        Me.btnSXRQ.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnSXRQ.Location = New System.Drawing.Point(600, 9)
        Me.btnSXRQ.Name = "btnSXRQ"
        Me.btnSXRQ.Size = New System.Drawing.Size(18, 19)
        Me.btnSXRQ.TabIndex = 97
        Me.btnSXRQ.Text = "▼"
        Me.btnSXRQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSXRQ.UseVisualStyleBackColor = True
        '
        'btnYJRQ
        '
        Me.btnYJRQ.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnYJRQ.Location = New System.Drawing.Point(804, 9)
        Me.btnYJRQ.Name = "btnYJRQ"
        Me.btnYJRQ.Size = New System.Drawing.Size(18, 19)
        Me.btnYJRQ.TabIndex = 98
        Me.btnYJRQ.Text = "▼"
        Me.btnYJRQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnYJRQ.UseVisualStyleBackColor = True
        '
        'dgvMain
        '
        Me.dgvMain.AllowUserToAddRows = False
        Me.dgvMain.AutoGenerateColumns = False
        Me.dgvMain.BackgroundColor = System.Drawing.Color.White
        Me.dgvMain.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMain.DataSource = Me.DsMain
        Me.dgvMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvMain.Location = New System.Drawing.Point(3, 3)
        Me.dgvMain.Name = "dgvMain"
        Me.dgvMain.RowTemplate.Height = 23
        Me.dgvMain.Size = New System.Drawing.Size(1000, 172)
        Me.dgvMain.TabIndex = 118
        '
        'txtKHHM
        '
        Me.txtKHHM.Location = New System.Drawing.Point(308, 57)
        Me.txtKHHM.Name = "txtKHHM"
        Me.txtKHHM.Size = New System.Drawing.Size(37, 23)
        Me.txtKHHM.TabIndex = 99
        Me.txtKHHM.Tag = "KHHM"
        '
        'adtMX1
        '
        Me.adtMX1.DeleteCommand = Me.OleDbCommand5
        Me.adtMX1.FillLoadOption = System.Data.LoadOption.OverwriteChanges
        Me.adtMX1.InsertCommand = Me.OleDbCommand6
        Me.adtMX1.SelectCommand = Me.OleDbCommand7
        Me.adtMX1.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "TBSYSTYP", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("BH", "BH"), New System.Data.Common.DataColumnMapping("KIND", "KIND"), New System.Data.Common.DataColumnMapping("VAL", "VAL"), New System.Data.Common.DataColumnMapping("MEMO", "MEMO")})})
        Me.adtMX1.UpdateCommand = Me.OleDbCommand8
        '
        'OleDbCommand5
        '
        Me.OleDbCommand5.CommandText = "DELETE FROM TBWWORDET" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (ITEMID = ?)"
        Me.OleDbCommand5.CommandTimeout = 0
        Me.OleDbCommand5.Parameters.AddRange(New OleDb.OleDbParameter() {New OleDb.OleDbParameter("ITEMID", OleDb.OleDbType.BigInt, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ITEMID", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbCommand6
        '
        Me.OleDbCommand6.CommandText = resources.GetString("OleDbCommand6.CommandText")
        Me.OleDbCommand6.CommandTimeout = 0
        Me.OleDbCommand6.Parameters.AddRange(New OleDb.OleDbParameter() {New OleDb.OleDbParameter("DDNO", OleDb.OleDbType.VarChar, 10, "DDNO"), New OleDb.OleDbParameter("XC", OleDb.OleDbType.UnsignedTinyInt, 1, "XC"), New OleDb.OleDbParameter("LPBH", OleDb.OleDbType.LongVarWChar, 40, "LPBH"), New OleDb.OleDbParameter("KHLH", OleDb.OleDbType.LongVarWChar, 50, "KHLH"), New OleDb.OleDbParameter("SL", OleDb.OleDbType.Numeric, 9, System.Data.ParameterDirection.Input, False, CType(18, Byte), CType(3, Byte), "SL", System.Data.DataRowVersion.Current, Nothing), New OleDb.OleDbParameter("DW", OleDb.OleDbType.LongVarWChar, 10, "DW"), New OleDb.OleDbParameter("DJ", OleDb.OleDbType.Currency, 8, "DJ"), New OleDb.OleDbParameter("YRKL", OleDb.OleDbType.Numeric, 5, System.Data.ParameterDirection.Input, False, CType(9, Byte), CType(3, Byte), "YRKL", System.Data.DataRowVersion.Current, Nothing), New OleDb.OleDbParameter("RKRQ", OleDb.OleDbType.VarChar, 20, "RKRQ"), New OleDb.OleDbParameter("MEMO", OleDb.OleDbType.LongVarWChar, 40, "MEMO"), New OleDb.OleDbParameter("LPMC", OleDb.OleDbType.LongVarWChar, 50, "LPMC"), New OleDb.OleDbParameter("LPGG", OleDb.OleDbType.LongVarWChar, 50, "LPGG"), New OleDb.OleDbParameter("JE", OleDb.OleDbType.Currency, 8, "JE"), New OleDb.OleDbParameter("BH", OleDb.OleDbType.BigInt, 8, "BH"), New OleDb.OleDbParameter("LH", OleDb.OleDbType.BigInt, 8, "LH"), New OleDb.OleDbParameter("DWRATE", OleDb.OleDbType.Currency, 8, "DWRATE"), New OleDb.OleDbParameter("PP", OleDb.OleDbType.LongVarWChar, 50, "PP"), New OleDb.OleDbParameter("MODH1", OleDb.OleDbType.BigInt, 8, "MODH1"), New OleDb.OleDbParameter("MODH2", OleDb.OleDbType.BigInt, 8, "MODH2"), New OleDb.OleDbParameter("ITXH1", OleDb.OleDbType.BigInt, 8, "ITXH1"), New OleDb.OleDbParameter("ITXH2", OleDb.OleDbType.BigInt, 8, "ITXH2"), New OleDb.OleDbParameter("DAT1", OleDb.OleDbType.VarChar, 20, "DAT1"), New OleDb.OleDbParameter("DAT2", OleDb.OleDbType.VarChar, 20, "DAT2"), New OleDb.OleDbParameter("NUM1", OleDb.OleDbType.[Double], 8, "NUM1"), New OleDb.OleDbParameter("NUM2", OleDb.OleDbType.[Double], 8, "NUM2"), New OleDb.OleDbParameter("TCSL", OleDb.OleDbType.Currency, 8, "TCSL"), New OleDb.OleDbParameter("QXSL", OleDb.OleDbType.Currency, 8, "QXSL"), New OleDb.OleDbParameter("HDSL", OleDb.OleDbType.Currency, 8, "HDSL"), New OleDb.OleDbParameter("JHSL", OleDb.OleDbType.Currency, 8, "JHSL"), New OleDb.OleDbParameter("JHDAT", OleDb.OleDbType.VarChar, 20, "JHDAT"), New OleDb.OleDbParameter("JHBH", OleDb.OleDbType.VarChar, 20, "JHBH"), New OleDb.OleDbParameter("JHKHID", OleDb.OleDbType.BigInt, 8, "JHKHID"), New OleDb.OleDbParameter("JHKHNAM", OleDb.OleDbType.LongVarWChar, 20, "JHKHNAM"), New OleDb.OleDbParameter("JHKHJG", OleDb.OleDbType.Currency, 8, "JHKHJG"), New OleDb.OleDbParameter("JHKHBB", OleDb.OleDbType.VarChar, 10, "JHKHBB"), New OleDb.OleDbParameter("SLRATE", OleDb.OleDbType.Currency, 8, "SLRATE"), New OleDb.OleDbParameter("SHSL", OleDb.OleDbType.Currency, 8, "SHSL"), New OleDb.OleDbParameter("EXP1", OleDb.OleDbType.BigInt, 8, "EXP1"), New OleDb.OleDbParameter("EXP2", OleDb.OleDbType.Currency, 8, "EXP2"), New OleDb.OleDbParameter("EXP3", OleDb.OleDbType.VarChar, 10, "EXP3"), New OleDb.OleDbParameter("CZ", OleDb.OleDbType.LongVarWChar, 50, "CZ"), New OleDb.OleDbParameter("YS", OleDb.OleDbType.LongVarWChar, 50, "YS"), New OleDb.OleDbParameter("FLSL", OleDb.OleDbType.Numeric, 9, System.Data.ParameterDirection.Input, False, CType(18, Byte), CType(3, Byte), "FLSL", System.Data.DataRowVersion.Current, Nothing), New OleDb.OleDbParameter("JGFS", OleDb.OleDbType.LongVarWChar, 50, "JGFS"), New OleDb.OleDbParameter("T11", OleDb.OleDbType.BigInt, 8, "T11"), New OleDb.OleDbParameter("T12", OleDb.OleDbType.BigInt, 8, "T12"), New OleDb.OleDbParameter("T13", OleDb.OleDbType.BigInt, 8, "T13"), New OleDb.OleDbParameter("T14", OleDb.OleDbType.BigInt, 8, "T14"), New OleDb.OleDbParameter("T15", OleDb.OleDbType.BigInt, 8, "T15"), New OleDb.OleDbParameter("T16", OleDb.OleDbType.BigInt, 8, "T16"), New OleDb.OleDbParameter("T17", OleDb.OleDbType.BigInt, 8, "T17"), New OleDb.OleDbParameter("T18", OleDb.OleDbType.BigInt, 8, "T18"), New OleDb.OleDbParameter("T19", OleDb.OleDbType.BigInt, 8, "T19"), New OleDb.OleDbParameter("T21", OleDb.OleDbType.LongVarWChar, 50, "T21"), New OleDb.OleDbParameter("T22", OleDb.OleDbType.LongVarWChar, 50, "T22"), New OleDb.OleDbParameter("T23", OleDb.OleDbType.LongVarWChar, 50, "T23"), New OleDb.OleDbParameter("T24", OleDb.OleDbType.LongVarWChar, 50, "T24"), New OleDb.OleDbParameter("T25", OleDb.OleDbType.LongVarWChar, 50, "T25"), New OleDb.OleDbParameter("T26", OleDb.OleDbType.LongVarWChar, 50, "T26"), New OleDb.OleDbParameter("T27", OleDb.OleDbType.LongVarWChar, 50, "T27"), New OleDb.OleDbParameter("T28", OleDb.OleDbType.LongVarWChar, 50, "T28"), New OleDb.OleDbParameter("T29", OleDb.OleDbType.LongVarWChar, 50, "T29")})
        '
        'OleDbCommand7
        '
        Me.OleDbCommand7.CommandText = resources.GetString("OleDbCommand7.CommandText")
        Me.OleDbCommand7.CommandTimeout = 0
        '
        'OleDbCommand8
        '
        Me.OleDbCommand8.CommandText = resources.GetString("OleDbCommand8.CommandText")
        Me.OleDbCommand8.CommandTimeout = 0
        Me.OleDbCommand8.Parameters.AddRange(New OleDb.OleDbParameter() {New OleDb.OleDbParameter("DDNO", OleDb.OleDbType.VarChar, 10, "DDNO"), New OleDb.OleDbParameter("XC", OleDb.OleDbType.UnsignedTinyInt, 1, "XC"), New OleDb.OleDbParameter("LPBH", OleDb.OleDbType.LongVarWChar, 40, "LPBH"), New OleDb.OleDbParameter("KHLH", OleDb.OleDbType.LongVarWChar, 50, "KHLH"), New OleDb.OleDbParameter("SL", OleDb.OleDbType.Numeric, 9, System.Data.ParameterDirection.Input, False, CType(18, Byte), CType(3, Byte), "SL", System.Data.DataRowVersion.Current, Nothing), New OleDb.OleDbParameter("DW", OleDb.OleDbType.LongVarWChar, 10, "DW"), New OleDb.OleDbParameter("DJ", OleDb.OleDbType.Currency, 8, "DJ"), New OleDb.OleDbParameter("YRKL", OleDb.OleDbType.Numeric, 5, System.Data.ParameterDirection.Input, False, CType(9, Byte), CType(3, Byte), "YRKL", System.Data.DataRowVersion.Current, Nothing), New OleDb.OleDbParameter("RKRQ", OleDb.OleDbType.VarChar, 20, "RKRQ"), New OleDb.OleDbParameter("MEMO", OleDb.OleDbType.LongVarWChar, 40, "MEMO"), New OleDb.OleDbParameter("LPMC", OleDb.OleDbType.LongVarWChar, 50, "LPMC"), New OleDb.OleDbParameter("LPGG", OleDb.OleDbType.LongVarWChar, 40, "LPGG"), New OleDb.OleDbParameter("JE", OleDb.OleDbType.Currency, 8, "JE"), New OleDb.OleDbParameter("LH", OleDb.OleDbType.BigInt, 8, "LH"), New OleDb.OleDbParameter("BH", OleDb.OleDbType.BigInt, 8, "BH"), New OleDb.OleDbParameter("DWRATE", OleDb.OleDbType.Currency, 8, "DWRATE"), New OleDb.OleDbParameter("PP", OleDb.OleDbType.LongVarWChar, 50, "PP"), New OleDb.OleDbParameter("MODH1", OleDb.OleDbType.BigInt, 8, "MODH1"), New OleDb.OleDbParameter("MODH2", OleDb.OleDbType.BigInt, 8, "MODH2"), New OleDb.OleDbParameter("ITXH1", OleDb.OleDbType.BigInt, 8, "ITXH1"), New OleDb.OleDbParameter("ITXH2", OleDb.OleDbType.BigInt, 8, "ITXH2"), New OleDb.OleDbParameter("DAT1", OleDb.OleDbType.VarChar, 20, "DAT1"), New OleDb.OleDbParameter("DAT2", OleDb.OleDbType.VarChar, 20, "DAT2"), New OleDb.OleDbParameter("NUM1", OleDb.OleDbType.[Double], 8, "NUM1"), New OleDb.OleDbParameter("NUM2", OleDb.OleDbType.[Double], 8, "NUM2"), New OleDb.OleDbParameter("TCSL", OleDb.OleDbType.Currency, 8, "TCSL"), New OleDb.OleDbParameter("QXSL", OleDb.OleDbType.Currency, 8, "QXSL"), New OleDb.OleDbParameter("HDSL", OleDb.OleDbType.Currency, 8, "HDSL"), New OleDb.OleDbParameter("JHSL", OleDb.OleDbType.Currency, 8, "JHSL"), New OleDb.OleDbParameter("JHDAT", OleDb.OleDbType.VarChar, 20, "JHDAT"), New OleDb.OleDbParameter("JHBH", OleDb.OleDbType.VarChar, 20, "JHBH"), New OleDb.OleDbParameter("JHKHID", OleDb.OleDbType.BigInt, 8, "JHKHID"), New OleDb.OleDbParameter("JHKHNAM", OleDb.OleDbType.LongVarWChar, 20, "JHKHNAM"), New OleDb.OleDbParameter("JHKHJG", OleDb.OleDbType.Currency, 8, "JHKHJG"), New OleDb.OleDbParameter("JHKHBB", OleDb.OleDbType.VarChar, 10, "JHKHBB"), New OleDb.OleDbParameter("SLRATE", OleDb.OleDbType.Currency, 8, "SLRATE"), New OleDb.OleDbParameter("SHSL", OleDb.OleDbType.Currency, 8, "SHSL"), New OleDb.OleDbParameter("EXP1", OleDb.OleDbType.BigInt, 8, "EXP1"), New OleDb.OleDbParameter("EXP2", OleDb.OleDbType.Currency, 8, "EXP2"), New OleDb.OleDbParameter("EXP3", OleDb.OleDbType.VarChar, 10, "EXP3"), New OleDb.OleDbParameter("CZ", OleDb.OleDbType.LongVarWChar, 50, "CZ"), New OleDb.OleDbParameter("YS", OleDb.OleDbType.LongVarWChar, 50, "YS"), New OleDb.OleDbParameter("FLSL", OleDb.OleDbType.Numeric, 9, System.Data.ParameterDirection.Input, False, CType(18, Byte), CType(3, Byte), "FLSL", System.Data.DataRowVersion.Current, Nothing), New OleDb.OleDbParameter("JGFS", OleDb.OleDbType.LongVarWChar, 50, "JGFS"), New OleDb.OleDbParameter("T11", OleDb.OleDbType.BigInt, 8, "T11"), New OleDb.OleDbParameter("T12", OleDb.OleDbType.BigInt, 8, "T12"), New OleDb.OleDbParameter("T13", OleDb.OleDbType.BigInt, 8, "T13"), New OleDb.OleDbParameter("T14", OleDb.OleDbType.BigInt, 8, "T14"), New OleDb.OleDbParameter("T15", OleDb.OleDbType.BigInt, 8, "T15"), New OleDb.OleDbParameter("T16", OleDb.OleDbType.BigInt, 8, "T16"), New OleDb.OleDbParameter("T17", OleDb.OleDbType.BigInt, 8, "T17"), New OleDb.OleDbParameter("T18", OleDb.OleDbType.BigInt, 8, "T18"), New OleDb.OleDbParameter("T19", OleDb.OleDbType.BigInt, 8, "T19"), New OleDb.OleDbParameter("T21", OleDb.OleDbType.LongVarWChar, 50, "T21"), New OleDb.OleDbParameter("T22", OleDb.OleDbType.LongVarWChar, 50, "T22"), New OleDb.OleDbParameter("T23", OleDb.OleDbType.LongVarWChar, 50, "T23"), New OleDb.OleDbParameter("T24", OleDb.OleDbType.LongVarWChar, 50, "T24"), New OleDb.OleDbParameter("T25", OleDb.OleDbType.LongVarWChar, 50, "T25"), New OleDb.OleDbParameter("T26", OleDb.OleDbType.LongVarWChar, 50, "T26"), New OleDb.OleDbParameter("T27", OleDb.OleDbType.LongVarWChar, 50, "T27"), New OleDb.OleDbParameter("T28", OleDb.OleDbType.LongVarWChar, 50, "T28"), New OleDb.OleDbParameter("T29", OleDb.OleDbType.LongVarWChar, 50, "T29"), New OleDb.OleDbParameter("Original_ITEMID", OleDb.OleDbType.BigInt, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ITEMID", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbCommand1
        '
        Me.OleDbCommand1.CommandText = "DELETE FROM TBWWORD" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (SYSBH = ?)"
        Me.OleDbCommand1.CommandTimeout = 0
        Me.OleDbCommand1.Parameters.AddRange(New OleDb.OleDbParameter() {New OleDb.OleDbParameter("SYSBH", OleDb.OleDbType.BigInt, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SYSBH", System.Data.DataRowVersion.Original, Nothing)})
        '
        'txtMemo
        '
        Me.txtMemo.BackColor = System.Drawing.Color.White
        Me.txtMemo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtMemo.Location = New System.Drawing.Point(75, 82)
        Me.txtMemo.Multiline = True
        Me.txtMemo.Name = "txtMemo"
        Me.txtMemo.Size = New System.Drawing.Size(929, 23)
        Me.txtMemo.TabIndex = 190
        Me.txtMemo.Tag = "MEMO"
        '
        'OleDbCommand2
        '
        Me.OleDbCommand2.CommandText = resources.GetString("OleDbCommand2.CommandText")
        Me.OleDbCommand2.CommandTimeout = 0
        '
        'OleDbCommand3
        '
        Me.OleDbCommand3.CommandText = resources.GetString("OleDbCommand3.CommandText")
        Me.OleDbCommand3.CommandTimeout = 0
        Me.OleDbCommand3.Parameters.AddRange(New OleDb.OleDbParameter() {New OleDb.OleDbParameter("DDNO", OleDb.OleDbType.VarChar, 20, "DDNO"), New OleDb.OleDbParameter("SQDH", OleDb.OleDbType.VarChar, 20, "SQDH"), New OleDb.OleDbParameter("DDRQ", OleDb.OleDbType.VarChar, 20, "DDRQ"), New OleDb.OleDbParameter("KHBH", OleDb.OleDbType.VarChar, 16, "KHBH"), New OleDb.OleDbParameter("YZNAM", OleDb.OleDbType.LongVarWChar, 20, "YZNAM"), New OleDb.OleDbParameter("YZNO", OleDb.OleDbType.VarChar, 20, "YZNO"), New OleDb.OleDbParameter("YDRQ", OleDb.OleDbType.VarChar, 20, "YDRQ"), New OleDb.OleDbParameter("MEMO", OleDb.OleDbType.LongVarWChar, 500, "MEMO"), New OleDb.OleDbParameter("QR", OleDb.OleDbType.[Boolean], 1, "QR"), New OleDb.OleDbParameter("KHJC", OleDb.OleDbType.LongVarWChar, 20, "KHJC"), New OleDb.OleDbParameter("KHDH", OleDb.OleDbType.VarChar, 50, "KHDH"), New OleDb.OleDbParameter("KHCZ", OleDb.OleDbType.VarChar, 50, "KHCZ"), New OleDb.OleDbParameter("KHDZ", OleDb.OleDbType.LongVarWChar, 50, "KHDZ"), New OleDb.OleDbParameter("KHHM", OleDb.OleDbType.BigInt, 8, "KHHM"), New OleDb.OleDbParameter("LLR", OleDb.OleDbType.LongVarWChar, 30, "LLR"), New OleDb.OleDbParameter("BB", OleDb.OleDbType.VarChar, 10, "BB"), New OleDb.OleDbParameter("CGLB", OleDb.OleDbType.LongVarWChar, 20, "CGLB"), New OleDb.OleDbParameter("CRTGH", OleDb.OleDbType.VarChar, 20, "CRTGH"), New OleDb.OleDbParameter("CRTNAM", OleDb.OleDbType.LongVarWChar, 20, "CRTNAM"), New OleDb.OleDbParameter("CRTDAT", OleDb.OleDbType.VarChar, 20, "CRTDAT"), New OleDb.OleDbParameter("SHGH", OleDb.OleDbType.VarChar, 20, "SHGH"), New OleDb.OleDbParameter("SHNAM", OleDb.OleDbType.LongVarWChar, 30, "SHNAM"), New OleDb.OleDbParameter("SHDAT", OleDb.OleDbType.VarChar, 20, "SHDAT"), New OleDb.OleDbParameter("QRGH", OleDb.OleDbType.VarChar, 20, "QRGH"), New OleDb.OleDbParameter("QRNAM", OleDb.OleDbType.LongVarWChar, 30, "QRNAM"), New OleDb.OleDbParameter("QRDAT", OleDb.OleDbType.VarChar, 50, "QRDAT"), New OleDb.OleDbParameter("SYSBH", OleDb.OleDbType.BigInt, 8, "SYSBH"), New OleDb.OleDbParameter("SL", OleDb.OleDbType.Currency, 8, "SL"), New OleDb.OleDbParameter("HJ", OleDb.OleDbType.Currency, 8, "HJ"), New OleDb.OleDbParameter("YQDAT", OleDb.OleDbType.VarChar, 20, "YQDAT"), New OleDb.OleDbParameter("EXP", OleDb.OleDbType.VarChar, 20, "EXP"), New OleDb.OleDbParameter("FINISH", OleDb.OleDbType.[Boolean], 1, "FINISH"), New OleDb.OleDbParameter("Original_SYSBH", OleDb.OleDbType.BigInt, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "SYSBH", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbCommand4
        '
        Me.OleDbCommand4.CommandText = resources.GetString("OleDbCommand4.CommandText")
        Me.OleDbCommand4.CommandTimeout = 0
        Me.OleDbCommand4.Parameters.AddRange(New OleDb.OleDbParameter() {New OleDb.OleDbParameter("DDNO", OleDb.OleDbType.VarChar, 20, "DDNO"), New OleDb.OleDbParameter("SQDH", OleDb.OleDbType.VarChar, 20, "SQDH"), New OleDb.OleDbParameter("DDRQ", OleDb.OleDbType.VarChar, 20, "DDRQ"), New OleDb.OleDbParameter("KHBH", OleDb.OleDbType.VarChar, 16, "KHBH"), New OleDb.OleDbParameter("YZNAM", OleDb.OleDbType.LongVarWChar, 20, "YZNAM"), New OleDb.OleDbParameter("YZNO", OleDb.OleDbType.VarChar, 20, "YZNO"), New OleDb.OleDbParameter("YDRQ", OleDb.OleDbType.VarChar, 20, "YDRQ"), New OleDb.OleDbParameter("MEMO", OleDb.OleDbType.LongVarWChar, 500, "MEMO"), New OleDb.OleDbParameter("QR", OleDb.OleDbType.[Boolean], 1, "QR"), New OleDb.OleDbParameter("KHJC", OleDb.OleDbType.LongVarWChar, 20, "KHJC"), New OleDb.OleDbParameter("KHDH", OleDb.OleDbType.VarChar, 50, "KHDH"), New OleDb.OleDbParameter("KHCZ", OleDb.OleDbType.VarChar, 50, "KHCZ"), New OleDb.OleDbParameter("KHDZ", OleDb.OleDbType.LongVarWChar, 50, "KHDZ"), New OleDb.OleDbParameter("KHHM", OleDb.OleDbType.BigInt, 8, "KHHM"), New OleDb.OleDbParameter("LLR", OleDb.OleDbType.LongVarWChar, 30, "LLR"), New OleDb.OleDbParameter("BB", OleDb.OleDbType.VarChar, 10, "BB"), New OleDb.OleDbParameter("CGLB", OleDb.OleDbType.LongVarWChar, 20, "CGLB"), New OleDb.OleDbParameter("CRTGH", OleDb.OleDbType.VarChar, 20, "CRTGH"), New OleDb.OleDbParameter("CRTNAM", OleDb.OleDbType.LongVarWChar, 20, "CRTNAM"), New OleDb.OleDbParameter("CRTDAT", OleDb.OleDbType.VarChar, 20, "CRTDAT"), New OleDb.OleDbParameter("SHGH", OleDb.OleDbType.VarChar, 20, "SHGH"), New OleDb.OleDbParameter("SHNAM", OleDb.OleDbType.LongVarWChar, 30, "SHNAM"), New OleDb.OleDbParameter("SHDAT", OleDb.OleDbType.VarChar, 20, "SHDAT"), New OleDb.OleDbParameter("QRGH", OleDb.OleDbType.VarChar, 20, "QRGH"), New OleDb.OleDbParameter("QRNAM", OleDb.OleDbType.LongVarWChar, 30, "QRNAM"), New OleDb.OleDbParameter("QRDAT", OleDb.OleDbType.VarChar, 50, "QRDAT"), New OleDb.OleDbParameter("SYSBH", OleDb.OleDbType.BigInt, 8, "SYSBH"), New OleDb.OleDbParameter("SL", OleDb.OleDbType.Currency, 8, "SL"), New OleDb.OleDbParameter("HJ", OleDb.OleDbType.Currency, 8, "HJ"), New OleDb.OleDbParameter("EXP", OleDb.OleDbType.VarChar, 20, "EXP"), New OleDb.OleDbParameter("FINISH", OleDb.OleDbType.[Boolean], 1, "FINISH"), New OleDb.OleDbParameter("YQDAT", OleDb.OleDbType.VarChar, 20, "YQDAT")})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(219, 12)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(70, 14)
        Me.Label31.TabIndex = 100
        Me.Label31.Text = "要求交期:"
        '
        'txtYQRQ
        '
        Me.txtYQRQ.Location = New System.Drawing.Point(290, 7)
        Me.txtYQRQ.Name = "txtYQRQ"
        Me.txtYQRQ.ReadOnly = True
        Me.txtYQRQ.Size = New System.Drawing.Size(127, 23)
        Me.txtYQRQ.TabIndex = 101
        Me.txtYQRQ.Tag = "YQDAT"
        '
        'btnYQRQ
        '
        Me.btnYQRQ.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnYQRQ.Location = New System.Drawing.Point(397, 8)
        Me.btnYQRQ.Name = "btnYQRQ"
        Me.btnYQRQ.Size = New System.Drawing.Size(18, 19)
        Me.btnYQRQ.TabIndex = 102
        Me.btnYQRQ.Text = "▼"
        Me.btnYQRQ.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnYQRQ.UseVisualStyleBackColor = True
        '
        'adtMX2
        '
        Me.adtMX2.DeleteCommand = Me.OleDbCommand9
        Me.adtMX2.FillLoadOption = System.Data.LoadOption.OverwriteChanges
        Me.adtMX2.InsertCommand = Me.OleDbCommand10
        Me.adtMX2.SelectCommand = Me.OleDbCommand11
        Me.adtMX2.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "TBSYSTYP", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("BH", "BH"), New System.Data.Common.DataColumnMapping("KIND", "KIND"), New System.Data.Common.DataColumnMapping("VAL", "VAL"), New System.Data.Common.DataColumnMapping("MEMO", "MEMO")})})
        Me.adtMX2.UpdateCommand = Me.OleDbCommand12
        '
        'OleDbCommand9
        '
        Me.OleDbCommand9.CommandText = "DELETE FROM TBWWORDMAT" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (ITEMID = ?)"
        Me.OleDbCommand9.CommandTimeout = 0
        Me.OleDbCommand9.Parameters.AddRange(New OleDb.OleDbParameter() {New OleDb.OleDbParameter("ITEMID", OleDb.OleDbType.BigInt, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ITEMID", System.Data.DataRowVersion.Original, Nothing)})
        '
        'OleDbCommand10
        '
        Me.OleDbCommand10.CommandText = resources.GetString("OleDbCommand10.CommandText")
        Me.OleDbCommand10.CommandTimeout = 0
        Me.OleDbCommand10.Parameters.AddRange(New OleDb.OleDbParameter() {New OleDb.OleDbParameter("DDNO", OleDb.OleDbType.VarChar, 10, "DDNO"), New OleDb.OleDbParameter("XC", OleDb.OleDbType.UnsignedTinyInt, 1, "XC"), New OleDb.OleDbParameter("LPBH", OleDb.OleDbType.LongVarWChar, 40, "LPBH"), New OleDb.OleDbParameter("LPMC", OleDb.OleDbType.LongVarWChar, 50, "LPMC"), New OleDb.OleDbParameter("LPGG", OleDb.OleDbType.LongVarWChar, 40, "LPGG"), New OleDb.OleDbParameter("YS", OleDb.OleDbType.LongVarWChar, 10, "YS"), New OleDb.OleDbParameter("PP", OleDb.OleDbType.LongVarWChar, 30, "PP"), New OleDb.OleDbParameter("KHLH", OleDb.OleDbType.LongVarWChar, 30, "KHLH"), New OleDb.OleDbParameter("DW", OleDb.OleDbType.LongVarWChar, 10, "DW"), New OleDb.OleDbParameter("DJ", OleDb.OleDbType.Currency, 8, "DJ"), New OleDb.OleDbParameter("SL", OleDb.OleDbType.Numeric, 9, System.Data.ParameterDirection.Input, False, CType(18, Byte), CType(3, Byte), "SL", System.Data.DataRowVersion.Current, Nothing), New OleDb.OleDbParameter("JE", OleDb.OleDbType.Currency, 8, "JE"), New OleDb.OleDbParameter("YRKL", OleDb.OleDbType.Numeric, 5, System.Data.ParameterDirection.Input, False, CType(9, Byte), CType(3, Byte), "YRKL", System.Data.DataRowVersion.Current, Nothing), New OleDb.OleDbParameter("RKRQ", OleDb.OleDbType.VarChar, 20, "RKRQ"), New OleDb.OleDbParameter("MEMO", OleDb.OleDbType.LongVarWChar, 40, "MEMO"), New OleDb.OleDbParameter("LH", OleDb.OleDbType.BigInt, 8, "LH"), New OleDb.OleDbParameter("BH", OleDb.OleDbType.BigInt, 8, "BH"), New OleDb.OleDbParameter("DWRATE", OleDb.OleDbType.Currency, 8, "DWRATE"), New OleDb.OleDbParameter("MODH1", OleDb.OleDbType.BigInt, 8, "MODH1"), New OleDb.OleDbParameter("MODH2", OleDb.OleDbType.BigInt, 8, "MODH2"), New OleDb.OleDbParameter("ITXH1", OleDb.OleDbType.BigInt, 8, "ITXH1"), New OleDb.OleDbParameter("ITXH2", OleDb.OleDbType.BigInt, 8, "ITXH2"), New OleDb.OleDbParameter("DAT1", OleDb.OleDbType.VarChar, 20, "DAT1"), New OleDb.OleDbParameter("DAT2", OleDb.OleDbType.VarChar, 20, "DAT2"), New OleDb.OleDbParameter("NUM1", OleDb.OleDbType.[Double], 8, "NUM1"), New OleDb.OleDbParameter("NUM2", OleDb.OleDbType.[Double], 8, "NUM2"), New OleDb.OleDbParameter("TCSLL", OleDb.OleDbType.Currency, 8, "TCSLL"), New OleDb.OleDbParameter("TCSLB", OleDb.OleDbType.Currency, 8, "TCSLB"), New OleDb.OleDbParameter("HDSL", OleDb.OleDbType.Currency, 8, "HDSL"), New OleDb.OleDbParameter("JHBH", OleDb.OleDbType.VarChar, 20, "JHBH"), New OleDb.OleDbParameter("JHDAT", OleDb.OleDbType.VarChar, 20, "JHDAT"), New OleDb.OleDbParameter("EXP1", OleDb.OleDbType.VarChar, 10, "EXP1"), New OleDb.OleDbParameter("EXP2", OleDb.OleDbType.VarChar, 10, "EXP2"), New OleDb.OleDbParameter("EXP3", OleDb.OleDbType.VarChar, 10, "EXP3"), New OleDb.OleDbParameter("CZ", OleDb.OleDbType.LongVarWChar, 30, "CZ")})
        '
        'OleDbCommand11
        '
        Me.OleDbCommand11.CommandText = resources.GetString("OleDbCommand11.CommandText")
        Me.OleDbCommand11.CommandTimeout = 0
        '
        'OleDbCommand12
        '
        Me.OleDbCommand12.CommandText = resources.GetString("OleDbCommand12.CommandText")
        Me.OleDbCommand12.CommandTimeout = 0
        Me.OleDbCommand12.Parameters.AddRange(New OleDb.OleDbParameter() {New OleDb.OleDbParameter("DDNO", OleDb.OleDbType.VarChar, 10, "DDNO"), New OleDb.OleDbParameter("XC", OleDb.OleDbType.UnsignedTinyInt, 1, "XC"), New OleDb.OleDbParameter("LPBH", OleDb.OleDbType.LongVarWChar, 40, "LPBH"), New OleDb.OleDbParameter("LPMC", OleDb.OleDbType.LongVarWChar, 50, "LPMC"), New OleDb.OleDbParameter("LPGG", OleDb.OleDbType.LongVarWChar, 40, "LPGG"), New OleDb.OleDbParameter("YS", OleDb.OleDbType.LongVarWChar, 10, "YS"), New OleDb.OleDbParameter("PP", OleDb.OleDbType.LongVarWChar, 30, "PP"), New OleDb.OleDbParameter("KHLH", OleDb.OleDbType.LongVarWChar, 30, "KHLH"), New OleDb.OleDbParameter("DW", OleDb.OleDbType.LongVarWChar, 10, "DW"), New OleDb.OleDbParameter("DJ", OleDb.OleDbType.Currency, 8, "DJ"), New OleDb.OleDbParameter("SL", OleDb.OleDbType.Numeric, 9, System.Data.ParameterDirection.Input, False, CType(18, Byte), CType(3, Byte), "SL", System.Data.DataRowVersion.Current, Nothing), New OleDb.OleDbParameter("JE", OleDb.OleDbType.Currency, 8, "JE"), New OleDb.OleDbParameter("YRKL", OleDb.OleDbType.Numeric, 5, System.Data.ParameterDirection.Input, False, CType(9, Byte), CType(3, Byte), "YRKL", System.Data.DataRowVersion.Current, Nothing), New OleDb.OleDbParameter("RKRQ", OleDb.OleDbType.VarChar, 20, "RKRQ"), New OleDb.OleDbParameter("MEMO", OleDb.OleDbType.LongVarWChar, 40, "MEMO"), New OleDb.OleDbParameter("LH", OleDb.OleDbType.BigInt, 8, "LH"), New OleDb.OleDbParameter("BH", OleDb.OleDbType.BigInt, 8, "BH"), New OleDb.OleDbParameter("DWRATE", OleDb.OleDbType.Currency, 8, "DWRATE"), New OleDb.OleDbParameter("MODH1", OleDb.OleDbType.BigInt, 8, "MODH1"), New OleDb.OleDbParameter("MODH2", OleDb.OleDbType.BigInt, 8, "MODH2"), New OleDb.OleDbParameter("ITXH1", OleDb.OleDbType.BigInt, 8, "ITXH1"), New OleDb.OleDbParameter("ITXH2", OleDb.OleDbType.BigInt, 8, "ITXH2"), New OleDb.OleDbParameter("DAT1", OleDb.OleDbType.VarChar, 20, "DAT1"), New OleDb.OleDbParameter("DAT2", OleDb.OleDbType.VarChar, 20, "DAT2"), New OleDb.OleDbParameter("NUM1", OleDb.OleDbType.[Double], 8, "NUM1"), New OleDb.OleDbParameter("NUM2", OleDb.OleDbType.[Double], 8, "NUM2"), New OleDb.OleDbParameter("TCSLL", OleDb.OleDbType.Currency, 8, "TCSLL"), New OleDb.OleDbParameter("TCSLB", OleDb.OleDbType.Currency, 8, "TCSLB"), New OleDb.OleDbParameter("HDSL", OleDb.OleDbType.Currency, 8, "HDSL"), New OleDb.OleDbParameter("JHBH", OleDb.OleDbType.VarChar, 20, "JHBH"), New OleDb.OleDbParameter("JHDAT", OleDb.OleDbType.VarChar, 20, "JHDAT"), New OleDb.OleDbParameter("EXP1", OleDb.OleDbType.VarChar, 10, "EXP1"), New OleDb.OleDbParameter("EXP2", OleDb.OleDbType.VarChar, 10, "EXP2"), New OleDb.OleDbParameter("EXP3", OleDb.OleDbType.VarChar, 10, "EXP3"), New OleDb.OleDbParameter("CZ", OleDb.OleDbType.LongVarWChar, 30, "CZ"), New OleDb.OleDbParameter("Original_ITEMID", OleDb.OleDbType.BigInt, 8, System.Data.ParameterDirection.Input, False, CType(0, Byte), CType(0, Byte), "ITEMID", System.Data.DataRowVersion.Original, Nothing)})
        '
        'tab3
        '
        Me.tab3.Controls.Add(Me.dgv3)
        Me.tab3.Location = New System.Drawing.Point(4, 4)
        Me.tab3.Name = "tab3"
        Me.tab3.Padding = New System.Windows.Forms.Padding(3)
        Me.tab3.Size = New System.Drawing.Size(1006, 281)
        Me.tab3.TabIndex = 3
        Me.tab3.Text = "查看本订单已完工零件清单   "
        Me.tab3.UseVisualStyleBackColor = True
        '
        'dgv3
        '
        Me.dgv3.AllowUserToAddRows = False
        Me.dgv3.AutoGenerateColumns = False
        Me.dgv3.BackgroundColor = System.Drawing.Color.White
        Me.dgv3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgv3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv3.DataSource = Me.DsMain
        Me.dgv3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv3.Location = New System.Drawing.Point(3, 3)
        Me.dgv3.Name = "dgv3"
        Me.dgv3.RowTemplate.Height = 23
        Me.dgv3.Size = New System.Drawing.Size(1000, 275)
        Me.dgv3.TabIndex = 120
        '
        'OleDbCommand13
        '
        Me.OleDbCommand13.CommandText = "SELECT     a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         TB"
        Me.OleDbCommand13.CommandTimeout = 0
        '
        'OleDbCommand16
        '
        Me.OleDbCommand16.CommandText = "SELECT     a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         TB"
        Me.OleDbCommand16.CommandTimeout = 0
        '
        'OleDbCommand14
        '
        Me.OleDbCommand14.CommandText = "SELECT     a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         TB"
        Me.OleDbCommand14.CommandTimeout = 0
        '
        'OleDbCommand15
        '
        Me.OleDbCommand15.CommandText = "SELECT     a" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "FROM         TB" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "WHERE     (1" & _
            " = 2)"
        Me.OleDbCommand15.CommandTimeout = 0
        '
        'adtMX3
        '
        Me.adtMX3.DeleteCommand = Me.OleDbCommand13
        Me.adtMX3.FillLoadOption = System.Data.LoadOption.OverwriteChanges
        Me.adtMX3.InsertCommand = Me.OleDbCommand14
        Me.adtMX3.SelectCommand = Me.OleDbCommand15
        Me.adtMX3.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "TBSYSTYP", New System.Data.Common.DataColumnMapping() {New System.Data.Common.DataColumnMapping("BH", "BH"), New System.Data.Common.DataColumnMapping("KIND", "KIND"), New System.Data.Common.DataColumnMapping("VAL", "VAL"), New System.Data.Common.DataColumnMapping("MEMO", "MEMO")})})
        Me.adtMX3.UpdateCommand = Me.OleDbCommand16
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(3, 86)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(70, 14)
        Me.Label36.TabIndex = 191
        Me.Label36.Text = "备注说明:"
        '
        'btnXkh
        '
        Me.btnXkh.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnXkh.Location = New System.Drawing.Point(354, 32)
        Me.btnXkh.Name = "btnXkh"
        Me.btnXkh.Size = New System.Drawing.Size(67, 23)
        Me.btnXkh.TabIndex = 192
        Me.btnXkh.Text = "选择厂商"
        Me.btnXkh.UseVisualStyleBackColor = True
        '
        'picQR
        '
        Me.picQR.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.picQR.Location = New System.Drawing.Point(551, 48)
        Me.picQR.Name = "picQR"
        Me.picQR.Size = New System.Drawing.Size(145, 25)
        Me.picQR.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picQR.TabIndex = 255
        Me.picQR.TabStop = False
        Me.picQR.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(483, 10)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 14)
        Me.Label24.TabIndex = 254
        Me.Label24.Text = "确认用户:"
        Me.Label24.Visible = False
        '
        'txtQRGH
        '
        Me.txtQRGH.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtQRGH.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtQRGH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtQRGH.Location = New System.Drawing.Point(552, 9)
        Me.txtQRGH.Name = "txtQRGH"
        Me.txtQRGH.ReadOnly = True
        Me.txtQRGH.Size = New System.Drawing.Size(61, 16)
        Me.txtQRGH.TabIndex = 253
        Me.txtQRGH.TabStop = False
        Me.txtQRGH.Tag = "QRGH"
        Me.txtQRGH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtQRGH.Visible = False
        '
        'txtQRDAT
        '
        Me.txtQRDAT.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtQRDAT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtQRDAT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtQRDAT.Location = New System.Drawing.Point(552, 29)
        Me.txtQRDAT.Name = "txtQRDAT"
        Me.txtQRDAT.ReadOnly = True
        Me.txtQRDAT.Size = New System.Drawing.Size(143, 16)
        Me.txtQRDAT.TabIndex = 252
        Me.txtQRDAT.TabStop = False
        Me.txtQRDAT.Tag = "QRDAT"
        Me.txtQRDAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtQRDAT.Visible = False
        '
        'txtQRNAM
        '
        Me.txtQRNAM.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtQRNAM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtQRNAM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtQRNAM.Location = New System.Drawing.Point(619, 9)
        Me.txtQRNAM.Name = "txtQRNAM"
        Me.txtQRNAM.ReadOnly = True
        Me.txtQRNAM.Size = New System.Drawing.Size(77, 16)
        Me.txtQRNAM.TabIndex = 251
        Me.txtQRNAM.TabStop = False
        Me.txtQRNAM.Tag = "QRNAM"
        Me.txtQRNAM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtQRNAM.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(483, 32)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(70, 14)
        Me.Label25.TabIndex = 250
        Me.Label25.Text = "确认日期:"
        Me.Label25.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(483, 52)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 14)
        Me.Label27.TabIndex = 249
        Me.Label27.Text = "确认签名:"
        Me.Label27.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(224, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 14)
        Me.Label14.TabIndex = 247
        Me.Label14.Text = "审核用户:"
        '
        'txtSHGH
        '
        Me.txtSHGH.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtSHGH.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSHGH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSHGH.Location = New System.Drawing.Point(292, 10)
        Me.txtSHGH.Name = "txtSHGH"
        Me.txtSHGH.ReadOnly = True
        Me.txtSHGH.Size = New System.Drawing.Size(65, 16)
        Me.txtSHGH.TabIndex = 246
        Me.txtSHGH.TabStop = False
        Me.txtSHGH.Tag = "SHGH"
        Me.txtSHGH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSHDAT
        '
        Me.txtSHDAT.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtSHDAT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSHDAT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSHDAT.Location = New System.Drawing.Point(292, 30)
        Me.txtSHDAT.Name = "txtSHDAT"
        Me.txtSHDAT.ReadOnly = True
        Me.txtSHDAT.Size = New System.Drawing.Size(152, 16)
        Me.txtSHDAT.TabIndex = 245
        Me.txtSHDAT.TabStop = False
        Me.txtSHDAT.Tag = "SHDAT"
        Me.txtSHDAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSHNAM
        '
        Me.txtSHNAM.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtSHNAM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSHNAM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSHNAM.Location = New System.Drawing.Point(363, 10)
        Me.txtSHNAM.Name = "txtSHNAM"
        Me.txtSHNAM.ReadOnly = True
        Me.txtSHNAM.Size = New System.Drawing.Size(81, 16)
        Me.txtSHNAM.TabIndex = 244
        Me.txtSHNAM.TabStop = False
        Me.txtSHNAM.Tag = "SHNAM"
        Me.txtSHNAM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(223, 31)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(70, 14)
        Me.Label22.TabIndex = 243
        Me.Label22.Text = "审核日期:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(4, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 14)
        Me.Label26.TabIndex = 241
        Me.Label26.Text = "创建用户:"
        '
        'txtCRTGH
        '
        Me.txtCRTGH.BackColor = System.Drawing.Color.White
        Me.txtCRTGH.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCRTGH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCRTGH.Location = New System.Drawing.Point(74, 10)
        Me.txtCRTGH.Name = "txtCRTGH"
        Me.txtCRTGH.ReadOnly = True
        Me.txtCRTGH.Size = New System.Drawing.Size(60, 16)
        Me.txtCRTGH.TabIndex = 240
        Me.txtCRTGH.TabStop = False
        Me.txtCRTGH.Tag = "CRTGH"
        Me.txtCRTGH.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCRTDAT
        '
        Me.txtCRTDAT.BackColor = System.Drawing.Color.White
        Me.txtCRTDAT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCRTDAT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCRTDAT.Location = New System.Drawing.Point(74, 30)
        Me.txtCRTDAT.Name = "txtCRTDAT"
        Me.txtCRTDAT.ReadOnly = True
        Me.txtCRTDAT.Size = New System.Drawing.Size(137, 16)
        Me.txtCRTDAT.TabIndex = 239
        Me.txtCRTDAT.TabStop = False
        Me.txtCRTDAT.Tag = "CRTDAT"
        Me.txtCRTDAT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtCRTNAM
        '
        Me.txtCRTNAM.BackColor = System.Drawing.Color.White
        Me.txtCRTNAM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCRTNAM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtCRTNAM.Location = New System.Drawing.Point(140, 10)
        Me.txtCRTNAM.Name = "txtCRTNAM"
        Me.txtCRTNAM.ReadOnly = True
        Me.txtCRTNAM.Size = New System.Drawing.Size(72, 16)
        Me.txtCRTNAM.TabIndex = 238
        Me.txtCRTNAM.TabStop = False
        Me.txtCRTNAM.Tag = "CRTNAM"
        Me.txtCRTNAM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label37.Location = New System.Drawing.Point(5, 28)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(70, 14)
        Me.Label37.TabIndex = 237
        Me.Label37.Text = "创建日期:"
        '
        'txtQRZT
        '
        Me.txtQRZT.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtQRZT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtQRZT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtQRZT.Location = New System.Drawing.Point(552, 52)
        Me.txtQRZT.Name = "txtQRZT"
        Me.txtQRZT.ReadOnly = True
        Me.txtQRZT.Size = New System.Drawing.Size(142, 16)
        Me.txtQRZT.TabIndex = 257
        Me.txtQRZT.TabStop = False
        Me.txtQRZT.Tag = "QRZT"
        Me.txtQRZT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtQRZT.Visible = False
        '
        'picSH
        '
        Me.picSH.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.picSH.Location = New System.Drawing.Point(291, 49)
        Me.picSH.Name = "picSH"
        Me.picSH.Size = New System.Drawing.Size(156, 24)
        Me.picSH.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picSH.TabIndex = 248
        Me.picSH.TabStop = False
        '
        'txtSHZT
        '
        Me.txtSHZT.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtSHZT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSHZT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtSHZT.Location = New System.Drawing.Point(295, 53)
        Me.txtSHZT.Name = "txtSHZT"
        Me.txtSHZT.ReadOnly = True
        Me.txtSHZT.Size = New System.Drawing.Size(152, 16)
        Me.txtSHZT.TabIndex = 256
        Me.txtSHZT.TabStop = False
        Me.txtSHZT.Tag = "SHZT"
        Me.txtSHZT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(223, 52)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(70, 14)
        Me.Label23.TabIndex = 242
        Me.Label23.Text = "审核状态:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.btnXsp1)
        Me.Panel1.Controls.Add(Me.btnT8)
        Me.Panel1.Controls.Add(Me.btnT7)
        Me.Panel1.Controls.Add(Me.btnT6)
        Me.Panel1.Controls.Add(Me.btnT5)
        Me.Panel1.Controls.Add(Me.btnT4)
        Me.Panel1.Controls.Add(Me.btnT3)
        Me.Panel1.Controls.Add(Me.btnT2)
        Me.Panel1.Controls.Add(Me.btnT1)
        Me.Panel1.Controls.Add(Me.btnKind)
        Me.Panel1.Controls.Add(Me.cmbKind)
        Me.Panel1.Controls.Add(Me.btnDelnow0)
        Me.Panel1.Controls.Add(Me.btnUp0)
        Me.Panel1.Controls.Add(Me.btnJGFS)
        Me.Panel1.Controls.Add(Me.btnDW)
        Me.Panel1.Controls.Add(Me.Label49)
        Me.Panel1.Controls.Add(Me.txtXH)
        Me.Panel1.Controls.Add(Me.Label46)
        Me.Panel1.Controls.Add(Me.cmbJGFS)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.lbph0)
        Me.Panel1.Controls.Add(Me.cmbDW0)
        Me.Panel1.Controls.Add(Me.Label54)
        Me.Panel1.Controls.Add(Me.txtCZ0)
        Me.Panel1.Controls.Add(Me.CheckBox1)
        Me.Panel1.Controls.Add(Me.Label56)
        Me.Panel1.Controls.Add(Me.txtGE0)
        Me.Panel1.Controls.Add(Me.Label57)
        Me.Panel1.Controls.Add(Me.txtGJ0)
        Me.Panel1.Controls.Add(Me.cmbTyprat0)
        Me.Panel1.Controls.Add(Me.Label58)
        Me.Panel1.Controls.Add(Me.txtLPGG0)
        Me.Panel1.Controls.Add(Me.Label59)
        Me.Panel1.Controls.Add(Me.Label60)
        Me.Panel1.Controls.Add(Me.txtPP)
        Me.Panel1.Controls.Add(Me.Label62)
        Me.Panel1.Controls.Add(Me.txtQGSL0)
        Me.Panel1.Controls.Add(Me.Label63)
        Me.Panel1.Controls.Add(Me.txtLPMC0)
        Me.Panel1.Controls.Add(Me.Label64)
        Me.Panel1.Controls.Add(Me.txtLPBH0)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(3, 175)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1000, 103)
        Me.Panel1.TabIndex = 193
        '
        'btnXsp1
        '
        Me.btnXsp1.Location = New System.Drawing.Point(563, 53)
        Me.btnXsp1.Name = "btnXsp1"
        Me.btnXsp1.Size = New System.Drawing.Size(171, 22)
        Me.btnXsp1.TabIndex = 277
        Me.btnXsp1.Text = "浏览零件规格历史记录"
        Me.btnXsp1.UseVisualStyleBackColor = True
        '
        'btnT8
        '
        Me.btnT8.Location = New System.Drawing.Point(821, 77)
        Me.btnT8.Name = "btnT8"
        Me.btnT8.Size = New System.Drawing.Size(81, 25)
        Me.btnT8.TabIndex = 295
        Me.btnT8.Text = "上传文件"
        Me.btnT8.UseVisualStyleBackColor = True
        '
        'btnT7
        '
        Me.btnT7.Location = New System.Drawing.Point(821, 52)
        Me.btnT7.Name = "btnT7"
        Me.btnT7.Size = New System.Drawing.Size(81, 25)
        Me.btnT7.TabIndex = 294
        Me.btnT7.Text = "上传文件"
        Me.btnT7.UseVisualStyleBackColor = True
        '
        'btnT6
        '
        Me.btnT6.Location = New System.Drawing.Point(821, 27)
        Me.btnT6.Name = "btnT6"
        Me.btnT6.Size = New System.Drawing.Size(81, 25)
        Me.btnT6.TabIndex = 293
        Me.btnT6.Text = "上传文件"
        Me.btnT6.UseVisualStyleBackColor = True
        '
        'btnT5
        '
        Me.btnT5.Location = New System.Drawing.Point(821, 2)
        Me.btnT5.Name = "btnT5"
        Me.btnT5.Size = New System.Drawing.Size(81, 25)
        Me.btnT5.TabIndex = 292
        Me.btnT5.Text = "上传文件"
        Me.btnT5.UseVisualStyleBackColor = True
        '
        'btnT4
        '
        Me.btnT4.Location = New System.Drawing.Point(740, 77)
        Me.btnT4.Name = "btnT4"
        Me.btnT4.Size = New System.Drawing.Size(81, 25)
        Me.btnT4.TabIndex = 291
        Me.btnT4.Text = "上传文件"
        Me.btnT4.UseVisualStyleBackColor = True
        '
        'btnT3
        '
        Me.btnT3.Location = New System.Drawing.Point(740, 52)
        Me.btnT3.Name = "btnT3"
        Me.btnT3.Size = New System.Drawing.Size(81, 25)
        Me.btnT3.TabIndex = 290
        Me.btnT3.Text = "上传文件"
        Me.btnT3.UseVisualStyleBackColor = True
        '
        'btnT2
        '
        Me.btnT2.Location = New System.Drawing.Point(740, 27)
        Me.btnT2.Name = "btnT2"
        Me.btnT2.Size = New System.Drawing.Size(81, 25)
        Me.btnT2.TabIndex = 289
        Me.btnT2.Text = "上传文件"
        Me.btnT2.UseVisualStyleBackColor = True
        '
        'btnT1
        '
        Me.btnT1.Location = New System.Drawing.Point(740, 2)
        Me.btnT1.Name = "btnT1"
        Me.btnT1.Size = New System.Drawing.Size(81, 25)
        Me.btnT1.TabIndex = 288
        Me.btnT1.Text = "上传文件"
        Me.btnT1.UseVisualStyleBackColor = True
        '
        'btnKind
        '
        Me.btnKind.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnKind.Location = New System.Drawing.Point(669, 77)
        Me.btnKind.Name = "btnKind"
        Me.btnKind.Size = New System.Drawing.Size(65, 23)
        Me.btnKind.TabIndex = 287
        Me.btnKind.Text = "种类设置"
        Me.btnKind.UseVisualStyleBackColor = True
        '
        'cmbKind
        '
        Me.cmbKind.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbKind.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbKind.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKind.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbKind.FormattingEnabled = True
        Me.cmbKind.Location = New System.Drawing.Point(564, 77)
        Me.cmbKind.Name = "cmbKind"
        Me.cmbKind.Size = New System.Drawing.Size(105, 23)
        Me.cmbKind.TabIndex = 111
        Me.cmbKind.Tag = ""
        '
        'btnDelnow0
        '
        Me.btnDelnow0.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnDelnow0.Location = New System.Drawing.Point(910, 51)
        Me.btnDelnow0.Name = "btnDelnow0"
        Me.btnDelnow0.Size = New System.Drawing.Size(81, 44)
        Me.btnDelnow0.TabIndex = 113
        Me.btnDelnow0.Text = "删除行"
        Me.btnDelnow0.UseVisualStyleBackColor = True
        '
        'btnUp0
        '
        Me.btnUp0.Font = New System.Drawing.Font("宋体", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnUp0.Location = New System.Drawing.Point(910, 6)
        Me.btnUp0.Name = "btnUp0"
        Me.btnUp0.Size = New System.Drawing.Size(81, 44)
        Me.btnUp0.TabIndex = 112
        Me.btnUp0.Text = "插入行"
        Me.btnUp0.UseVisualStyleBackColor = True
        '
        'btnJGFS
        '
        Me.btnJGFS.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnJGFS.Location = New System.Drawing.Point(486, 53)
        Me.btnJGFS.Name = "btnJGFS"
        Me.btnJGFS.Size = New System.Drawing.Size(70, 23)
        Me.btnJGFS.TabIndex = 285
        Me.btnJGFS.Text = "工序设置"
        Me.btnJGFS.UseVisualStyleBackColor = True
        '
        'btnDW
        '
        Me.btnDW.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnDW.Location = New System.Drawing.Point(168, 53)
        Me.btnDW.Name = "btnDW"
        Me.btnDW.Size = New System.Drawing.Size(66, 23)
        Me.btnDW.TabIndex = 284
        Me.btnDW.Text = "单位设置"
        Me.btnDW.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(241, 32)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(70, 14)
        Me.Label49.TabIndex = 283
        Me.Label49.Text = "零件型号:"
        '
        'txtXH
        '
        Me.txtXH.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.txtXH.Location = New System.Drawing.Point(313, 28)
        Me.txtXH.Name = "txtXH"
        Me.txtXH.Size = New System.Drawing.Size(172, 23)
        Me.txtXH.TabIndex = 105
        Me.txtXH.Tag = ""
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(39, 57)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(42, 14)
        Me.Label46.TabIndex = 281
        Me.Label46.Text = "单位:"
        '
        'cmbJGFS
        '
        Me.cmbJGFS.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbJGFS.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbJGFS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbJGFS.FormattingEnabled = True
        Me.cmbJGFS.Location = New System.Drawing.Point(313, 53)
        Me.cmbJGFS.Name = "cmbJGFS"
        Me.cmbJGFS.Size = New System.Drawing.Size(172, 22)
        Me.cmbJGFS.TabIndex = 108
        Me.cmbJGFS.Tag = "QGLB"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(241, 58)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(70, 14)
        Me.Label30.TabIndex = 280
        Me.Label30.Text = "加工工序:"
        '
        'lbph0
        '
        Me.lbph0.AutoSize = True
        Me.lbph0.Location = New System.Drawing.Point(557, 58)
        Me.lbph0.Name = "lbph0"
        Me.lbph0.Size = New System.Drawing.Size(14, 14)
        Me.lbph0.TabIndex = 278
        Me.lbph0.Tag = "0"
        Me.lbph0.Text = "0"
        Me.lbph0.Visible = False
        '
        'cmbDW0
        '
        Me.cmbDW0.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cmbDW0.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cmbDW0.Font = New System.Drawing.Font("宋体", 11.0!)
        Me.cmbDW0.FormattingEnabled = True
        Me.cmbDW0.Location = New System.Drawing.Point(83, 53)
        Me.cmbDW0.Name = "cmbDW0"
        Me.cmbDW0.Size = New System.Drawing.Size(84, 23)
        Me.cmbDW0.TabIndex = 107
        Me.cmbDW0.Tag = ""
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(11, 33)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(70, 14)
        Me.Label54.TabIndex = 122
        Me.Label54.Text = "零件材质:"
        '
        'txtCZ0
        '
        Me.txtCZ0.Location = New System.Drawing.Point(83, 28)
        Me.txtCZ0.Name = "txtCZ0"
        Me.txtCZ0.Size = New System.Drawing.Size(150, 23)
        Me.txtCZ0.TabIndex = 104
        Me.txtCZ0.Tag = ""
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.ForeColor = System.Drawing.Color.Crimson
        Me.CheckBox1.Location = New System.Drawing.Point(571, 55)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(82, 18)
        Me.CheckBox1.TabIndex = 120
        Me.CheckBox1.Text = "锁定报价"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.ForeColor = System.Drawing.Color.Maroon
        Me.Label56.Location = New System.Drawing.Point(492, 83)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(70, 14)
        Me.Label56.TabIndex = 116
        Me.Label56.Text = "零件分类:"
        '
        'txtGE0
        '
        Me.txtGE0.Location = New System.Drawing.Point(385, 77)
        Me.txtGE0.Name = "txtGE0"
        Me.txtGE0.ReadOnly = True
        Me.txtGE0.Size = New System.Drawing.Size(100, 23)
        Me.txtGE0.TabIndex = 115
        Me.txtGE0.TabStop = False
        Me.txtGE0.Tag = ""
        Me.txtGE0.Text = "0"
        Me.txtGE0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(241, 81)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(70, 14)
        Me.Label57.TabIndex = 114
        Me.Label57.Text = "加工单价:"
        '
        'txtGJ0
        '
        Me.txtGJ0.Location = New System.Drawing.Point(313, 77)
        Me.txtGJ0.Name = "txtGJ0"
        Me.txtGJ0.Size = New System.Drawing.Size(71, 23)
        Me.txtGJ0.TabIndex = 110
        Me.txtGJ0.Tag = ""
        Me.txtGJ0.Text = "0"
        Me.txtGJ0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmbTyprat0
        '
        Me.cmbTyprat0.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTyprat0.Enabled = False
        Me.cmbTyprat0.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.cmbTyprat0.FormattingEnabled = True
        Me.cmbTyprat0.Location = New System.Drawing.Point(124, 53)
        Me.cmbTyprat0.Name = "cmbTyprat0"
        Me.cmbTyprat0.Size = New System.Drawing.Size(47, 23)
        Me.cmbTyprat0.TabIndex = 112
        Me.cmbTyprat0.TabStop = False
        Me.cmbTyprat0.Tag = ""
        Me.cmbTyprat0.Visible = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(492, 8)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(70, 14)
        Me.Label58.TabIndex = 111
        Me.Label58.Text = "零件规格:"
        '
        'txtLPGG0
        '
        Me.txtLPGG0.Location = New System.Drawing.Point(564, 3)
        Me.txtLPGG0.MaxLength = 40
        Me.txtLPGG0.Name = "txtLPGG0"
        Me.txtLPGG0.Size = New System.Drawing.Size(169, 23)
        Me.txtLPGG0.TabIndex = 103
        Me.txtLPGG0.Tag = ""
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(433, -136)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(14, 14)
        Me.Label59.TabIndex = 109
        Me.Label59.Tag = "0"
        Me.Label59.Text = "0"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(492, 33)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(70, 14)
        Me.Label60.TabIndex = 108
        Me.Label60.Text = "零件尺寸:"
        '
        'txtPP
        '
        Me.txtPP.Location = New System.Drawing.Point(564, 28)
        Me.txtPP.Name = "txtPP"
        Me.txtPP.Size = New System.Drawing.Size(169, 23)
        Me.txtPP.TabIndex = 106
        Me.txtPP.Tag = ""
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(11, 83)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(70, 14)
        Me.Label62.TabIndex = 103
        Me.Label62.Text = "加工数量:"
        '
        'txtQGSL0
        '
        Me.txtQGSL0.Location = New System.Drawing.Point(83, 78)
        Me.txtQGSL0.Name = "txtQGSL0"
        Me.txtQGSL0.Size = New System.Drawing.Size(150, 23)
        Me.txtQGSL0.TabIndex = 109
        Me.txtQGSL0.Tag = ""
        Me.txtQGSL0.Text = "0"
        Me.txtQGSL0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(241, 8)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(70, 14)
        Me.Label63.TabIndex = 101
        Me.Label63.Text = "零件名称:"
        '
        'txtLPMC0
        '
        Me.txtLPMC0.Location = New System.Drawing.Point(313, 3)
        Me.txtLPMC0.MaxLength = 50
        Me.txtLPMC0.Name = "txtLPMC0"
        Me.txtLPMC0.Size = New System.Drawing.Size(172, 23)
        Me.txtLPMC0.TabIndex = 102
        Me.txtLPMC0.Tag = ""
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(12, 8)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(70, 14)
        Me.Label64.TabIndex = 99
        Me.Label64.Text = "零件图号:"
        '
        'txtLPBH0
        '
        Me.txtLPBH0.Location = New System.Drawing.Point(83, 3)
        Me.txtLPBH0.MaxLength = 40
        Me.txtLPBH0.Name = "txtLPBH0"
        Me.txtLPBH0.Size = New System.Drawing.Size(150, 23)
        Me.txtLPBH0.TabIndex = 101
        Me.txtLPBH0.Tag = ""
        '
        'tab4
        '
        Me.tab4.Controls.Add(Me.Label47)
        Me.tab4.Controls.Add(Me.Label48)
        Me.tab4.Controls.Add(Me.Label35)
        Me.tab4.Controls.Add(Me.Label45)
        Me.tab4.Controls.Add(Me.Label43)
        Me.tab4.Controls.Add(Me.Label44)
        Me.tab4.Controls.Add(Me.Label69)
        Me.tab4.Controls.Add(Me.Label68)
        Me.tab4.Controls.Add(Me.Label67)
        Me.tab4.Controls.Add(Me.Label42)
        Me.tab4.Controls.Add(Me.Label41)
        Me.tab4.Controls.Add(Me.Label40)
        Me.tab4.Controls.Add(Me.Label39)
        Me.tab4.Controls.Add(Me.Label38)
        Me.tab4.Controls.Add(Me.Label66)
        Me.tab4.Controls.Add(Me.Label65)
        Me.tab4.Controls.Add(Me.Label61)
        Me.tab4.Controls.Add(Me.Label50)
        Me.tab4.Controls.Add(Me.Label51)
        Me.tab4.Controls.Add(Me.Label52)
        Me.tab4.Controls.Add(Me.Label53)
        Me.tab4.Controls.Add(Me.Label55)
        Me.tab4.Location = New System.Drawing.Point(4, 4)
        Me.tab4.Name = "tab4"
        Me.tab4.Padding = New System.Windows.Forms.Padding(3)
        Me.tab4.Size = New System.Drawing.Size(1006, 281)
        Me.tab4.TabIndex = 4
        Me.tab4.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("宋体", 8.5!)
        Me.Label47.ForeColor = System.Drawing.Color.Crimson
        Me.Label47.Location = New System.Drawing.Point(449, 36)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(239, 12)
        Me.Label47.TabIndex = 293
        Me.Label47.Text = "2、已交良品 + 已交不良 = 供应商交货总量"
        Me.Label47.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("宋体", 8.5!)
        Me.Label48.ForeColor = System.Drawing.Color.Crimson
        Me.Label48.Location = New System.Drawing.Point(449, 20)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(197, 12)
        Me.Label48.TabIndex = 292
        Me.Label48.Text = "1、待入库量：加工套数 - 已交良品"
        Me.Label48.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label35.ForeColor = System.Drawing.Color.Crimson
        Me.Label35.Location = New System.Drawing.Point(212, 125)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(464, 13)
        Me.Label35.TabIndex = 291
        Me.Label35.Text = "提醒:加工单[存储]后还需[审核]方可生效,操作顺序:[增加]->[存储]->[审核]"
        Me.Label35.Visible = False
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("宋体", 8.5!)
        Me.Label45.ForeColor = System.Drawing.Color.Crimson
        Me.Label45.Location = New System.Drawing.Point(213, 96)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(311, 12)
        Me.Label45.TabIndex = 290
        Me.Label45.Text = "3、已退料量 + 已退不良 = 退回材料或半成品部件的总量"
        Me.Label45.Visible = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("宋体", 8.5!)
        Me.Label43.ForeColor = System.Drawing.Color.Crimson
        Me.Label43.Location = New System.Drawing.Point(213, 80)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(263, 12)
        Me.Label43.TabIndex = 288
        Me.Label43.Text = "1、已发数量：累计发出材料或半成品部件的数量"
        Me.Label43.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("宋体", 8.5!)
        Me.Label44.ForeColor = System.Drawing.Color.Crimson
        Me.Label44.Location = New System.Drawing.Point(486, 80)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(419, 12)
        Me.Label44.TabIndex = 289
        Me.Label44.Text = "2、入库折算：已交回入库的良品和不良品总数折算成交回的材料或半成品数量"
        Me.Label44.Visible = False
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label69.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label69.Location = New System.Drawing.Point(19, 145)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(595, 13)
        Me.Label69.TabIndex = 287
        Me.Label69.Text = "6、备注：[发料记录]和[送货记录]不需要输入,随着此加工单后续仓管的收发料件作业而自动刷新显示"
        Me.Label69.Visible = False
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label68.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label68.Location = New System.Drawing.Point(19, 128)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(864, 13)
        Me.Label68.TabIndex = 286
        Me.Label68.Text = "5、关闭加工单：对于中止的加工单则必须关闭,使仓库停止收发此单料件:点击[浏览面板]标签页->双击要关闭的加工单->点击[审核]按钮下关闭即可"
        Me.Label68.Visible = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label67.ForeColor = System.Drawing.Color.DeepPink
        Me.Label67.Location = New System.Drawing.Point(20, 241)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(783, 13)
        Me.Label67.TabIndex = 285
        Me.Label67.Text = "5、对于五金等特殊加工件则需要不断更新图纸,每次加工的图纸可能会变化,此类情况可以将每次加工的图号输入到加工件的[材质]栏位"
        Me.Label67.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label42.ForeColor = System.Drawing.Color.Crimson
        Me.Label42.Location = New System.Drawing.Point(20, 209)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(626, 13)
        Me.Label42.TabIndex = 284
        Me.Label42.Text = "3、进行任何修改或录入操作以后均需要点击顶部的[存储]按钮予以保存；此单据需要经过审核以后才能生效"
        Me.Label42.Visible = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label41.ForeColor = System.Drawing.Color.Crimson
        Me.Label41.Location = New System.Drawing.Point(20, 163)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(66, 13)
        Me.Label41.TabIndex = 283
        Me.Label41.Text = "其他说明:"
        Me.Label41.Visible = False
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label40.ForeColor = System.Drawing.Color.Crimson
        Me.Label40.Location = New System.Drawing.Point(20, 225)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(750, 13)
        Me.Label40.TabIndex = 282
        Me.Label40.Text = "4、表格中如何隐藏列：右击表格-->修改表格列宽-->设置宽度为0后确定-->右击表格-->存储表格格式-->重新打开窗口即可生效"
        Me.Label40.Visible = False
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label39.ForeColor = System.Drawing.Color.Crimson
        Me.Label39.Location = New System.Drawing.Point(20, 193)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(406, 13)
        Me.Label39.TabIndex = 281
        Me.Label39.Text = "2、表格中[价格]列：当税率>0时，此价格为含税价；反之为不含税价"
        Me.Label39.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label38.ForeColor = System.Drawing.Color.Crimson
        Me.Label38.Location = New System.Drawing.Point(20, 179)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(550, 13)
        Me.Label38.TabIndex = 280
        Me.Label38.Text = "1、表格中[发料套数]-[加工套数]=总不良套数：即本次外发加工所允许供应商产生的不良套数"
        Me.Label38.Visible = False
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label66.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label66.Location = New System.Drawing.Point(39, 112)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(544, 13)
        Me.Label66.TabIndex = 279
        Me.Label66.Text = "点击[存储]按钮更新即可 (若此加工单已经审核则需要先点[反审核].反审核方可删除或修改)"
        Me.Label66.Visible = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label65.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label65.Location = New System.Drawing.Point(19, 96)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(802, 13)
        Me.Label65.TabIndex = 278
        Me.Label65.Text = "4、删除加工单中的某行明细：点击[浏览面板]-->双击要删除明细的加工单所在行-->点击单据中要删除的表格行-->点击[删除表格行]-->"
        Me.Label65.Visible = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label61.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label61.Location = New System.Drawing.Point(19, 80)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(834, 13)
        Me.Label61.TabIndex = 277
        Me.Label61.Text = "3、修改加工单：点击[浏览面板]-->双击要修改的加工单所在表格行-->修改后点击[存储]按钮(若此加工单已审核,还需先点[反审核]方可修改)"
        Me.Label61.Visible = False
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label50.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label50.Location = New System.Drawing.Point(39, 48)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(723, 13)
        Me.Label50.TabIndex = 276
        Me.Label50.Text = "点击[存储]按钮保存此加工单-->点击[审核]按钮下的审核-->点击[打印]按钮输出加工单和预定发料清单-->新增加工单完成"
        Me.Label50.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label51.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label51.Location = New System.Drawing.Point(20, 2)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(66, 13)
        Me.Label51.TabIndex = 275
        Me.Label51.Text = "操作说明:"
        Me.Label51.Visible = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label52.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label52.Location = New System.Drawing.Point(20, 64)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(841, 13)
        Me.Label52.TabIndex = 274
        Me.Label52.Text = "2、删除加工单：点击[浏览面板]-->双击要删除的加工单所在表格行-->点击[删除]按钮(若此加工单已审核,还需先点[反审核].反审核方可删除)"
        Me.Label52.Visible = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label53.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label53.Location = New System.Drawing.Point(40, 32)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(800, 13)
        Me.Label53.TabIndex = 273
        Me.Label53.Text = "输入加工套数和加工类别-->点击[插入表格行]按钮-->依照同样方法在[预定发料明细]标签页输入本次加工需要发给厂商的料件及数量-->"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label53.Visible = False
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("宋体", 9.5!)
        Me.Label55.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label55.Location = New System.Drawing.Point(20, 18)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(817, 13)
        Me.Label55.TabIndex = 272
        Me.Label55.Text = "1、新增加工订单：点击[增加]按钮-->点击[选择厂商]按钮选择协作厂商-->点击[加工料品明细]标签页-->点击[选择料件]选择加工料件-->"
        Me.Label55.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(731, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(70, 14)
        Me.Label11.TabIndex = 264
        Me.Label11.Text = "金额合计:"
        '
        'txtXX
        '
        Me.txtXX.BackColor = System.Drawing.SystemColors.Control
        Me.txtXX.Location = New System.Drawing.Point(802, 6)
        Me.txtXX.Name = "txtXX"
        Me.txtXX.ReadOnly = True
        Me.txtXX.Size = New System.Drawing.Size(187, 23)
        Me.txtXX.TabIndex = 265
        Me.txtXX.Tag = ""
        Me.txtXX.Text = "0"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(731, 36)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 14)
        Me.Label15.TabIndex = 266
        Me.Label15.Text = "大写合计:"
        '
        'txtDX
        '
        Me.txtDX.Location = New System.Drawing.Point(802, 31)
        Me.txtDX.Name = "txtDX"
        Me.txtDX.ReadOnly = True
        Me.txtDX.Size = New System.Drawing.Size(187, 23)
        Me.txtDX.TabIndex = 267
        Me.txtDX.Tag = ""
        Me.txtDX.Text = "零"
        '
        'btnJBR
        '
        Me.btnJBR.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnJBR.Location = New System.Drawing.Point(155, 33)
        Me.btnJBR.Name = "btnJBR"
        Me.btnJBR.Size = New System.Drawing.Size(67, 23)
        Me.btnJBR.TabIndex = 193
        Me.btnJBR.Text = "选经办人"
        Me.btnJBR.UseVisualStyleBackColor = True
        '
        'btnJGLB
        '
        Me.btnJGLB.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.btnJGLB.Location = New System.Drawing.Point(155, 58)
        Me.btnJGLB.Name = "btnJGLB"
        Me.btnJGLB.Size = New System.Drawing.Size(67, 23)
        Me.btnJGLB.TabIndex = 194
        Me.btnJGLB.Text = "类别设置"
        Me.btnJGLB.UseVisualStyleBackColor = True
        '
        'ofdForm
        '
        Me.ofdForm.FileName = "OpenFileDialog1"
        Me.ofdForm.Filter = "所有文件|*.*"
        Me.ofdForm.Title = "请选择要上传的文件"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("宋体", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label16.Location = New System.Drawing.Point(127, 19)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(401, 22)
        Me.Label16.TabIndex = 82
        Me.Label16.Text = "双击表格中的加工订单即可查看或修改"
        '
        'ufrmwwOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(1028, 585)
        Me.Name = "ufrmwwOrder"
        CType(Me.DsMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabEdit.ResumeLayout(False)
        Me.tabMain.ResumeLayout(False)
        Me.pnlDetbottom.ResumeLayout(False)
        Me.pnlDetbottom.PerformLayout()
        Me.pnlDettop.ResumeLayout(False)
        Me.pnlDettop.PerformLayout()
        Me.pnlDetlook1.ResumeLayout(False)
        Me.pnlDetlook1.PerformLayout()
        Me.tcMain.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.tabPage1.ResumeLayout(False)
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab3.ResumeLayout(False)
        CType(Me.dgv3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picQR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSH, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tab4.ResumeLayout(False)
        Me.tab4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
