<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmsysFace_WW
    Inherits RALBETRA.ufrmBlank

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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ufrmsysFace_WW))
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlClient = New System.Windows.Forms.Panel()
        Me.btn_1QQ = New System.Windows.Forms.Button()
        Me.btn42_YMJZ = New System.Windows.Forms.Button()
        Me.btn32 = New System.Windows.Forms.Button()
        Me.btn52_KMZB = New System.Windows.Forms.Button()
        Me.btn32_YSBZ = New System.Windows.Forms.Button()
        Me.btnTrant = New System.Windows.Forms.Button()
        Me.btn21_BM = New System.Windows.Forms.Button()
        Me.btn22_RY = New System.Windows.Forms.Button()
        Me.btn24 = New System.Windows.Forms.Button()
        Me.btn_1CS = New System.Windows.Forms.Button()
        Me.btnSMS = New System.Windows.Forms.Button()
        Me.btn_1LRF = New System.Windows.Forms.Button()
        Me.btn14 = New System.Windows.Forms.Button()
        Me.btn_1JC = New System.Windows.Forms.Button()
        Me.btn13 = New System.Windows.Forms.Button()
        Me.btnSwich = New System.Windows.Forms.Button()
        Me.btnLck = New System.Windows.Forms.Button()
        Me.btnModpwd = New System.Windows.Forms.Button()
        Me.btnBF = New System.Windows.Forms.Button()
        Me.lvReport = New System.Windows.Forms.ListView()
        Me.col1 = New System.Windows.Forms.ColumnHeader()
        Me.col2 = New System.Windows.Forms.ColumnHeader()
        Me.col3 = New System.Windows.Forms.ColumnHeader()
        Me.col4 = New System.Windows.Forms.ColumnHeader()
        Me.col5 = New System.Windows.Forms.ColumnHeader()
        Me.col6 = New System.Windows.Forms.ColumnHeader()
        Me.col7 = New System.Windows.Forms.ColumnHeader()
        Me.pnlButton = New System.Windows.Forms.Panel()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.btnGBDD = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.btnFJGF = New System.Windows.Forms.Button()
        Me.btn12_YSCS = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btn23 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnOrder = New System.Windows.Forms.Button()
        Me.pnlMain.SuspendLayout()
        Me.pnlClient.SuspendLayout()
        Me.pnlButton.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlClient)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1028, 746)
        Me.pnlMain.TabIndex = 1
        '
        'pnlClient
        '
        Me.pnlClient.BackgroundImage = CType(resources.GetObject("pnlClient.BackgroundImage"), System.Drawing.Image)
        Me.pnlClient.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlClient.Controls.Add(Me.btn_1QQ)
        Me.pnlClient.Controls.Add(Me.btn42_YMJZ)
        Me.pnlClient.Controls.Add(Me.btn32)
        Me.pnlClient.Controls.Add(Me.btn52_KMZB)
        Me.pnlClient.Controls.Add(Me.btn32_YSBZ)
        Me.pnlClient.Controls.Add(Me.btnTrant)
        Me.pnlClient.Controls.Add(Me.btn21_BM)
        Me.pnlClient.Controls.Add(Me.btn22_RY)
        Me.pnlClient.Controls.Add(Me.btn24)
        Me.pnlClient.Controls.Add(Me.btn_1CS)
        Me.pnlClient.Controls.Add(Me.btnSMS)
        Me.pnlClient.Controls.Add(Me.btn_1LRF)
        Me.pnlClient.Controls.Add(Me.btn14)
        Me.pnlClient.Controls.Add(Me.btn_1JC)
        Me.pnlClient.Controls.Add(Me.btn13)
        Me.pnlClient.Controls.Add(Me.btnSwich)
        Me.pnlClient.Controls.Add(Me.btnLck)
        Me.pnlClient.Controls.Add(Me.btnModpwd)
        Me.pnlClient.Controls.Add(Me.btnBF)
        Me.pnlClient.Controls.Add(Me.lvReport)
        Me.pnlClient.Controls.Add(Me.pnlButton)
        Me.pnlClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlClient.Location = New System.Drawing.Point(0, 0)
        Me.pnlClient.Name = "pnlClient"
        Me.pnlClient.Size = New System.Drawing.Size(1028, 746)
        Me.pnlClient.TabIndex = 7
        '
        'btn_1QQ
        '
        Me.btn_1QQ.BackColor = System.Drawing.Color.Transparent
        Me.btn_1QQ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_1QQ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_1QQ.FlatAppearance.BorderSize = 0
        Me.btn_1QQ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1QQ.Font = New System.Drawing.Font("宋体", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_1QQ.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn_1QQ.Location = New System.Drawing.Point(675, 1)
        Me.btn_1QQ.Name = "btn_1QQ"
        Me.btn_1QQ.Size = New System.Drawing.Size(67, 61)
        Me.btn_1QQ.TabIndex = 68
        Me.btn_1QQ.TabStop = False
        Me.btn_1QQ.Text = "帮助"
        Me.btn_1QQ.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_1QQ.UseVisualStyleBackColor = False
        '
        'btn42_YMJZ
        '
        Me.btn42_YMJZ.BackColor = System.Drawing.Color.White
        Me.btn42_YMJZ.BackgroundImage = CType(resources.GetObject("btn42_YMJZ.BackgroundImage"), System.Drawing.Image)
        Me.btn42_YMJZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn42_YMJZ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn42_YMJZ.FlatAppearance.BorderSize = 0
        Me.btn42_YMJZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn42_YMJZ.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn42_YMJZ.ForeColor = System.Drawing.Color.Blue
        Me.btn42_YMJZ.Location = New System.Drawing.Point(828, 173)
        Me.btn42_YMJZ.Name = "btn42_YMJZ"
        Me.btn42_YMJZ.Size = New System.Drawing.Size(70, 24)
        Me.btn42_YMJZ.TabIndex = 17
        Me.btn42_YMJZ.TabStop = False
        Me.btn42_YMJZ.Tag = "200080"
        Me.btn42_YMJZ.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn42_YMJZ.UseVisualStyleBackColor = False
        Me.btn42_YMJZ.Visible = False
        '
        'btn32
        '
        Me.btn32.BackColor = System.Drawing.Color.White
        Me.btn32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn32.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn32.FlatAppearance.BorderSize = 0
        Me.btn32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn32.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn32.ForeColor = System.Drawing.Color.Blue
        Me.btn32.Image = CType(resources.GetObject("btn32.Image"), System.Drawing.Image)
        Me.btn32.Location = New System.Drawing.Point(887, 142)
        Me.btn32.Name = "btn32"
        Me.btn32.Size = New System.Drawing.Size(62, 19)
        Me.btn32.TabIndex = 24
        Me.btn32.TabStop = False
        Me.btn32.Tag = "200050"
        Me.btn32.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn32.UseVisualStyleBackColor = False
        Me.btn32.Visible = False
        '
        'btn52_KMZB
        '
        Me.btn52_KMZB.BackColor = System.Drawing.Color.White
        Me.btn52_KMZB.BackgroundImage = CType(resources.GetObject("btn52_KMZB.BackgroundImage"), System.Drawing.Image)
        Me.btn52_KMZB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn52_KMZB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn52_KMZB.FlatAppearance.BorderSize = 0
        Me.btn52_KMZB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn52_KMZB.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn52_KMZB.ForeColor = System.Drawing.Color.Blue
        Me.btn52_KMZB.Location = New System.Drawing.Point(765, 174)
        Me.btn52_KMZB.Name = "btn52_KMZB"
        Me.btn52_KMZB.Size = New System.Drawing.Size(70, 24)
        Me.btn52_KMZB.TabIndex = 20
        Me.btn52_KMZB.TabStop = False
        Me.btn52_KMZB.Tag = "200110"
        Me.btn52_KMZB.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn52_KMZB.UseVisualStyleBackColor = False
        Me.btn52_KMZB.Visible = False
        '
        'btn32_YSBZ
        '
        Me.btn32_YSBZ.BackColor = System.Drawing.Color.White
        Me.btn32_YSBZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn32_YSBZ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn32_YSBZ.FlatAppearance.BorderSize = 0
        Me.btn32_YSBZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn32_YSBZ.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn32_YSBZ.ForeColor = System.Drawing.Color.Blue
        Me.btn32_YSBZ.Image = CType(resources.GetObject("btn32_YSBZ.Image"), System.Drawing.Image)
        Me.btn32_YSBZ.Location = New System.Drawing.Point(887, 105)
        Me.btn32_YSBZ.Name = "btn32_YSBZ"
        Me.btn32_YSBZ.Size = New System.Drawing.Size(62, 19)
        Me.btn32_YSBZ.TabIndex = 32
        Me.btn32_YSBZ.TabStop = False
        Me.btn32_YSBZ.Tag = "200040"
        Me.btn32_YSBZ.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn32_YSBZ.UseVisualStyleBackColor = False
        Me.btn32_YSBZ.Visible = False
        '
        'btnTrant
        '
        Me.btnTrant.BackColor = System.Drawing.Color.White
        Me.btnTrant.BackgroundImage = CType(resources.GetObject("btnTrant.BackgroundImage"), System.Drawing.Image)
        Me.btnTrant.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnTrant.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTrant.FlatAppearance.BorderSize = 0
        Me.btnTrant.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTrant.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnTrant.ForeColor = System.Drawing.Color.Blue
        Me.btnTrant.Location = New System.Drawing.Point(817, 130)
        Me.btnTrant.Name = "btnTrant"
        Me.btnTrant.Size = New System.Drawing.Size(65, 28)
        Me.btnTrant.TabIndex = 65
        Me.btnTrant.TabStop = False
        Me.btnTrant.Tag = "100140"
        Me.btnTrant.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnTrant.UseVisualStyleBackColor = False
        Me.btnTrant.Visible = False
        '
        'btn21_BM
        '
        Me.btn21_BM.BackColor = System.Drawing.Color.White
        Me.btn21_BM.BackgroundImage = CType(resources.GetObject("btn21_BM.BackgroundImage"), System.Drawing.Image)
        Me.btn21_BM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn21_BM.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn21_BM.FlatAppearance.BorderSize = 0
        Me.btn21_BM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn21_BM.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn21_BM.ForeColor = System.Drawing.Color.Blue
        Me.btn21_BM.Location = New System.Drawing.Point(779, 251)
        Me.btn21_BM.Name = "btn21_BM"
        Me.btn21_BM.Size = New System.Drawing.Size(59, 21)
        Me.btn21_BM.TabIndex = 11
        Me.btn21_BM.TabStop = False
        Me.btn21_BM.Tag = "100110"
        Me.btn21_BM.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn21_BM.UseVisualStyleBackColor = False
        Me.btn21_BM.Visible = False
        '
        'btn22_RY
        '
        Me.btn22_RY.BackColor = System.Drawing.Color.White
        Me.btn22_RY.BackgroundImage = CType(resources.GetObject("btn22_RY.BackgroundImage"), System.Drawing.Image)
        Me.btn22_RY.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn22_RY.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn22_RY.FlatAppearance.BorderSize = 0
        Me.btn22_RY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn22_RY.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn22_RY.ForeColor = System.Drawing.Color.Blue
        Me.btn22_RY.Location = New System.Drawing.Point(841, 251)
        Me.btn22_RY.Name = "btn22_RY"
        Me.btn22_RY.Size = New System.Drawing.Size(69, 21)
        Me.btn22_RY.TabIndex = 12
        Me.btn22_RY.TabStop = False
        Me.btn22_RY.Tag = "100120"
        Me.btn22_RY.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn22_RY.UseVisualStyleBackColor = False
        Me.btn22_RY.Visible = False
        '
        'btn24
        '
        Me.btn24.BackColor = System.Drawing.Color.White
        Me.btn24.BackgroundImage = CType(resources.GetObject("btn24.BackgroundImage"), System.Drawing.Image)
        Me.btn24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn24.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn24.FlatAppearance.BorderSize = 0
        Me.btn24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn24.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn24.ForeColor = System.Drawing.Color.Blue
        Me.btn24.Location = New System.Drawing.Point(841, 225)
        Me.btn24.Name = "btn24"
        Me.btn24.Size = New System.Drawing.Size(69, 21)
        Me.btn24.TabIndex = 28
        Me.btn24.TabStop = False
        Me.btn24.Tag = "200010"
        Me.btn24.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn24.UseVisualStyleBackColor = False
        Me.btn24.Visible = False
        '
        'btn_1CS
        '
        Me.btn_1CS.BackColor = System.Drawing.Color.Transparent
        Me.btn_1CS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_1CS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_1CS.FlatAppearance.BorderSize = 0
        Me.btn_1CS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1CS.Font = New System.Drawing.Font("宋体", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_1CS.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn_1CS.Location = New System.Drawing.Point(928, 0)
        Me.btn_1CS.Name = "btn_1CS"
        Me.btn_1CS.Size = New System.Drawing.Size(84, 61)
        Me.btn_1CS.TabIndex = 44
        Me.btn_1CS.TabStop = False
        Me.btn_1CS.Text = "技术支持"
        Me.btn_1CS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_1CS.UseVisualStyleBackColor = False
        '
        'btnSMS
        '
        Me.btnSMS.BackColor = System.Drawing.Color.White
        Me.btnSMS.BackgroundImage = CType(resources.GetObject("btnSMS.BackgroundImage"), System.Drawing.Image)
        Me.btnSMS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSMS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSMS.FlatAppearance.BorderSize = 0
        Me.btnSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSMS.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSMS.ForeColor = System.Drawing.Color.Blue
        Me.btnSMS.Location = New System.Drawing.Point(817, 103)
        Me.btnSMS.Name = "btnSMS"
        Me.btnSMS.Size = New System.Drawing.Size(64, 23)
        Me.btnSMS.TabIndex = 64
        Me.btnSMS.TabStop = False
        Me.btnSMS.Tag = ""
        Me.btnSMS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSMS.UseVisualStyleBackColor = False
        Me.btnSMS.Visible = False
        '
        'btn_1LRF
        '
        Me.btn_1LRF.BackColor = System.Drawing.Color.Transparent
        Me.btn_1LRF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_1LRF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_1LRF.FlatAppearance.BorderSize = 0
        Me.btn_1LRF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1LRF.Font = New System.Drawing.Font("宋体", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_1LRF.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn_1LRF.Location = New System.Drawing.Point(841, 0)
        Me.btn_1LRF.Name = "btn_1LRF"
        Me.btn_1LRF.Size = New System.Drawing.Size(81, 61)
        Me.btn_1LRF.TabIndex = 42
        Me.btn_1LRF.TabStop = False
        Me.btn_1LRF.Text = "升级程序"
        Me.btn_1LRF.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_1LRF.UseVisualStyleBackColor = False
        '
        'btn14
        '
        Me.btn14.BackColor = System.Drawing.Color.White
        Me.btn14.BackgroundImage = CType(resources.GetObject("btn14.BackgroundImage"), System.Drawing.Image)
        Me.btn14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn14.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn14.FlatAppearance.BorderSize = 0
        Me.btn14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn14.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn14.ForeColor = System.Drawing.Color.Blue
        Me.btn14.Location = New System.Drawing.Point(760, 135)
        Me.btn14.Name = "btn14"
        Me.btn14.Size = New System.Drawing.Size(65, 27)
        Me.btn14.TabIndex = 26
        Me.btn14.TabStop = False
        Me.btn14.Tag = "170101"
        Me.btn14.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn14.UseVisualStyleBackColor = False
        Me.btn14.Visible = False
        '
        'btn_1JC
        '
        Me.btn_1JC.BackColor = System.Drawing.Color.Transparent
        Me.btn_1JC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_1JC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_1JC.FlatAppearance.BorderSize = 0
        Me.btn_1JC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1JC.Font = New System.Drawing.Font("宋体", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn_1JC.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btn_1JC.Location = New System.Drawing.Point(743, 0)
        Me.btn_1JC.Name = "btn_1JC"
        Me.btn_1JC.Size = New System.Drawing.Size(92, 61)
        Me.btn_1JC.TabIndex = 41
        Me.btn_1JC.TabStop = False
        Me.btn_1JC.Text = "演示下载"
        Me.btn_1JC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_1JC.UseVisualStyleBackColor = True
        '
        'btn13
        '
        Me.btn13.BackColor = System.Drawing.Color.White
        Me.btn13.BackgroundImage = CType(resources.GetObject("btn13.BackgroundImage"), System.Drawing.Image)
        Me.btn13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn13.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn13.FlatAppearance.BorderSize = 0
        Me.btn13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn13.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn13.ForeColor = System.Drawing.Color.Blue
        Me.btn13.Location = New System.Drawing.Point(760, 108)
        Me.btn13.Name = "btn13"
        Me.btn13.Size = New System.Drawing.Size(64, 22)
        Me.btn13.TabIndex = 25
        Me.btn13.TabStop = False
        Me.btn13.Tag = "170100"
        Me.btn13.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn13.UseVisualStyleBackColor = False
        Me.btn13.Visible = False
        '
        'btnSwich
        '
        Me.btnSwich.BackColor = System.Drawing.Color.Transparent
        Me.btnSwich.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSwich.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSwich.FlatAppearance.BorderSize = 0
        Me.btnSwich.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSwich.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnSwich.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnSwich.ImageIndex = 0
        Me.btnSwich.Location = New System.Drawing.Point(18, 0)
        Me.btnSwich.Name = "btnSwich"
        Me.btnSwich.Size = New System.Drawing.Size(96, 61)
        Me.btnSwich.TabIndex = 40
        Me.btnSwich.TabStop = False
        Me.btnSwich.Text = "切换用户"
        Me.btnSwich.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnSwich.UseVisualStyleBackColor = False
        '
        'btnLck
        '
        Me.btnLck.BackColor = System.Drawing.Color.Transparent
        Me.btnLck.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnLck.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLck.FlatAppearance.BorderSize = 0
        Me.btnLck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLck.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnLck.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnLck.ImageIndex = 0
        Me.btnLck.Location = New System.Drawing.Point(120, 0)
        Me.btnLck.Name = "btnLck"
        Me.btnLck.Size = New System.Drawing.Size(96, 61)
        Me.btnLck.TabIndex = 39
        Me.btnLck.TabStop = False
        Me.btnLck.Text = "锁定屏幕"
        Me.btnLck.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnLck.UseVisualStyleBackColor = False
        '
        'btnModpwd
        '
        Me.btnModpwd.BackColor = System.Drawing.Color.Transparent
        Me.btnModpwd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnModpwd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnModpwd.FlatAppearance.BorderSize = 0
        Me.btnModpwd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModpwd.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnModpwd.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnModpwd.ImageIndex = 0
        Me.btnModpwd.Location = New System.Drawing.Point(222, 0)
        Me.btnModpwd.Name = "btnModpwd"
        Me.btnModpwd.Size = New System.Drawing.Size(96, 61)
        Me.btnModpwd.TabIndex = 38
        Me.btnModpwd.TabStop = False
        Me.btnModpwd.Text = "修改密码"
        Me.btnModpwd.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnModpwd.UseVisualStyleBackColor = False
        '
        'btnBF
        '
        Me.btnBF.BackColor = System.Drawing.Color.Transparent
        Me.btnBF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnBF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBF.FlatAppearance.BorderSize = 0
        Me.btnBF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBF.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnBF.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnBF.ImageIndex = 0
        Me.btnBF.Location = New System.Drawing.Point(324, 0)
        Me.btnBF.Name = "btnBF"
        Me.btnBF.Size = New System.Drawing.Size(96, 61)
        Me.btnBF.TabIndex = 37
        Me.btnBF.TabStop = False
        Me.btnBF.Text = "备份与恢复"
        Me.btnBF.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnBF.UseVisualStyleBackColor = False
        '
        'lvReport
        '
        Me.lvReport.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.col1, Me.col2, Me.col3, Me.col4, Me.col5, Me.col6, Me.col7})
        Me.lvReport.Font = New System.Drawing.Font("宋体", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(135, Byte))
        Me.lvReport.FullRowSelect = True
        Me.lvReport.GridLines = True
        Me.lvReport.Location = New System.Drawing.Point(33, 421)
        Me.lvReport.MultiSelect = False
        Me.lvReport.Name = "lvReport"
        Me.lvReport.Size = New System.Drawing.Size(683, 182)
        Me.lvReport.TabIndex = 36
        Me.lvReport.UseCompatibleStateImageBehavior = False
        Me.lvReport.View = System.Windows.Forms.View.Details
        '
        'col1
        '
        Me.col1.Text = "序号"
        Me.col1.Width = 45
        '
        'col2
        '
        Me.col2.Text = "查询/报表名称"
        Me.col2.Width = 165
        '
        'col3
        '
        Me.col3.Text = "注释"
        Me.col3.Width = 250
        '
        'col4
        '
        Me.col4.Text = "属性"
        '
        'col5
        '
        Me.col5.Text = "操作"
        '
        'col6
        '
        Me.col6.Text = "更新日期"
        Me.col6.Width = 98
        '
        'col7
        '
        Me.col7.Text = "Event"
        Me.col7.Width = 0
        '
        'pnlButton
        '
        Me.pnlButton.Controls.Add(Me.PictureBox8)
        Me.pnlButton.Controls.Add(Me.PictureBox7)
        Me.pnlButton.Controls.Add(Me.PictureBox6)
        Me.pnlButton.Controls.Add(Me.PictureBox5)
        Me.pnlButton.Controls.Add(Me.PictureBox4)
        Me.pnlButton.Controls.Add(Me.PictureBox3)
        Me.pnlButton.Controls.Add(Me.PictureBox2)
        Me.pnlButton.Controls.Add(Me.Button3)
        Me.pnlButton.Controls.Add(Me.btnGBDD)
        Me.pnlButton.Controls.Add(Me.Button7)
        Me.pnlButton.Controls.Add(Me.btnFJGF)
        Me.pnlButton.Controls.Add(Me.btn12_YSCS)
        Me.pnlButton.Controls.Add(Me.Button5)
        Me.pnlButton.Controls.Add(Me.btn23)
        Me.pnlButton.Controls.Add(Me.Button6)
        Me.pnlButton.Controls.Add(Me.PictureBox1)
        Me.pnlButton.Controls.Add(Me.btnOrder)
        Me.pnlButton.Location = New System.Drawing.Point(3, 108)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(732, 307)
        Me.pnlButton.TabIndex = 67
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.InitialImage = Nothing
        Me.PictureBox8.Location = New System.Drawing.Point(46, 87)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox8.TabIndex = 73
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.InitialImage = Nothing
        Me.PictureBox7.Location = New System.Drawing.Point(573, 236)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(48, 20)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox7.TabIndex = 72
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.InitialImage = Nothing
        Me.PictureBox6.Location = New System.Drawing.Point(417, 236)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(48, 20)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox6.TabIndex = 71
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.InitialImage = Nothing
        Me.PictureBox5.Location = New System.Drawing.Point(351, 86)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox5.TabIndex = 70
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.InitialImage = Nothing
        Me.PictureBox4.Location = New System.Drawing.Point(351, 183)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox4.TabIndex = 69
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.InitialImage = Nothing
        Me.PictureBox3.Location = New System.Drawing.Point(417, 145)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(48, 20)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox3.TabIndex = 68
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.InitialImage = Nothing
        Me.PictureBox2.Location = New System.Drawing.Point(107, 145)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(48, 20)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox2.TabIndex = 67
        Me.PictureBox2.TabStop = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.White
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button3.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Blue
        Me.Button3.Location = New System.Drawing.Point(626, 207)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(96, 64)
        Me.Button3.TabIndex = 33
        Me.Button3.TabStop = False
        Me.Button3.Tag = "200060"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.UseWaitCursor = True
        '
        'btnGBDD
        '
        Me.btnGBDD.BackColor = System.Drawing.Color.White
        Me.btnGBDD.BackgroundImage = CType(resources.GetObject("btnGBDD.BackgroundImage"), System.Drawing.Image)
        Me.btnGBDD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnGBDD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGBDD.FlatAppearance.BorderSize = 0
        Me.btnGBDD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGBDD.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnGBDD.ForeColor = System.Drawing.Color.Blue
        Me.btnGBDD.Location = New System.Drawing.Point(471, 112)
        Me.btnGBDD.Name = "btnGBDD"
        Me.btnGBDD.Size = New System.Drawing.Size(96, 65)
        Me.btnGBDD.TabIndex = 66
        Me.btnGBDD.TabStop = False
        Me.btnGBDD.Tag = "100140"
        Me.btnGBDD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnGBDD.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.White
        Me.Button7.BackgroundImage = CType(resources.GetObject("Button7.BackgroundImage"), System.Drawing.Image)
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button7.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Blue
        Me.Button7.Location = New System.Drawing.Point(315, 17)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(96, 64)
        Me.Button7.TabIndex = 33
        Me.Button7.TabStop = False
        Me.Button7.Tag = "200100"
        Me.Button7.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button7.UseVisualStyleBackColor = False
        '
        'btnFJGF
        '
        Me.btnFJGF.BackColor = System.Drawing.Color.White
        Me.btnFJGF.BackgroundImage = CType(resources.GetObject("btnFJGF.BackgroundImage"), System.Drawing.Image)
        Me.btnFJGF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnFJGF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnFJGF.FlatAppearance.BorderSize = 0
        Me.btnFJGF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFJGF.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnFJGF.ForeColor = System.Drawing.Color.Blue
        Me.btnFJGF.Location = New System.Drawing.Point(471, 207)
        Me.btnFJGF.Name = "btnFJGF"
        Me.btnFJGF.Size = New System.Drawing.Size(96, 64)
        Me.btnFJGF.TabIndex = 34
        Me.btnFJGF.TabStop = False
        Me.btnFJGF.Tag = "150040"
        Me.btnFJGF.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnFJGF.UseVisualStyleBackColor = False
        '
        'btn12_YSCS
        '
        Me.btn12_YSCS.BackColor = System.Drawing.Color.White
        Me.btn12_YSCS.BackgroundImage = CType(resources.GetObject("btn12_YSCS.BackgroundImage"), System.Drawing.Image)
        Me.btn12_YSCS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn12_YSCS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn12_YSCS.FlatAppearance.BorderSize = 0
        Me.btn12_YSCS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn12_YSCS.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn12_YSCS.ForeColor = System.Drawing.Color.Blue
        Me.btn12_YSCS.Location = New System.Drawing.Point(7, 17)
        Me.btn12_YSCS.Name = "btn12_YSCS"
        Me.btn12_YSCS.Size = New System.Drawing.Size(96, 64)
        Me.btn12_YSCS.TabIndex = 12
        Me.btn12_YSCS.TabStop = False
        Me.btn12_YSCS.Tag = ""
        Me.btn12_YSCS.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn12_YSCS.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.White
        Me.Button5.BackgroundImage = CType(resources.GetObject("Button5.BackgroundImage"), System.Drawing.Image)
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Blue
        Me.Button5.Location = New System.Drawing.Point(315, 111)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(96, 64)
        Me.Button5.TabIndex = 33
        Me.Button5.TabStop = False
        Me.Button5.Tag = "200090"
        Me.Button5.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button5.UseVisualStyleBackColor = False
        '
        'btn23
        '
        Me.btn23.BackColor = System.Drawing.Color.White
        Me.btn23.BackgroundImage = CType(resources.GetObject("btn23.BackgroundImage"), System.Drawing.Image)
        Me.btn23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn23.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn23.FlatAppearance.BorderSize = 0
        Me.btn23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn23.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btn23.ForeColor = System.Drawing.Color.Blue
        Me.btn23.Location = New System.Drawing.Point(7, 113)
        Me.btn23.Name = "btn23"
        Me.btn23.Size = New System.Drawing.Size(96, 64)
        Me.btn23.TabIndex = 27
        Me.btn23.TabStop = False
        Me.btn23.Tag = "140180"
        Me.btn23.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btn23.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.White
        Me.Button6.BackgroundImage = CType(resources.GetObject("Button6.BackgroundImage"), System.Drawing.Image)
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Blue
        Me.Button6.Location = New System.Drawing.Point(315, 207)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(96, 64)
        Me.Button6.TabIndex = 31
        Me.Button6.TabStop = False
        Me.Button6.Tag = "200120"
        Me.Button6.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button6.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(261, 145)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 30
        Me.PictureBox1.TabStop = False
        '
        'btnOrder
        '
        Me.btnOrder.BackColor = System.Drawing.Color.White
        Me.btnOrder.BackgroundImage = CType(resources.GetObject("btnOrder.BackgroundImage"), System.Drawing.Image)
        Me.btnOrder.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnOrder.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOrder.FlatAppearance.BorderSize = 0
        Me.btnOrder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOrder.Font = New System.Drawing.Font("宋体", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.btnOrder.ForeColor = System.Drawing.Color.Blue
        Me.btnOrder.Location = New System.Drawing.Point(161, 113)
        Me.btnOrder.Name = "btnOrder"
        Me.btnOrder.Size = New System.Drawing.Size(96, 64)
        Me.btnOrder.TabIndex = 30
        Me.btnOrder.TabStop = False
        Me.btnOrder.Tag = "200070"
        Me.btnOrder.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.btnOrder.UseVisualStyleBackColor = False
        '
        'ufrmsysFace_WW
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.ClientSize = New System.Drawing.Size(1028, 746)
        Me.Controls.Add(Me.pnlMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ufrmsysFace_WW"
        Me.Text = "导航窗口"
        Me.pnlMain.ResumeLayout(False)
        Me.pnlClient.ResumeLayout(False)
        Me.pnlButton.ResumeLayout(False)
        Me.pnlButton.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents pnlClient As System.Windows.Forms.Panel
    Friend WithEvents btn22_RY As System.Windows.Forms.Button
    Friend WithEvents btn21_BM As System.Windows.Forms.Button
    Friend WithEvents btn42_YMJZ As System.Windows.Forms.Button
    Friend WithEvents btn52_KMZB As System.Windows.Forms.Button
    Friend WithEvents btn32 As System.Windows.Forms.Button
    Friend WithEvents btn14 As System.Windows.Forms.Button
    Friend WithEvents btn13 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents btnOrder As System.Windows.Forms.Button
    Friend WithEvents btn24 As System.Windows.Forms.Button
    Friend WithEvents btn23 As System.Windows.Forms.Button
    Friend WithEvents btn12_YSCS As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btn32_YSBZ As System.Windows.Forms.Button
    Friend WithEvents btnSwich As System.Windows.Forms.Button
    Friend WithEvents btnLck As System.Windows.Forms.Button
    Friend WithEvents btnModpwd As System.Windows.Forms.Button
    Friend WithEvents btnBF As System.Windows.Forms.Button
    Friend WithEvents lvReport As System.Windows.Forms.ListView
    Friend WithEvents col1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents col7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btn_1CS As System.Windows.Forms.Button
    Friend WithEvents btn_1LRF As System.Windows.Forms.Button
    Friend WithEvents btn_1JC As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnFJGF As System.Windows.Forms.Button
    Friend WithEvents btnSMS As System.Windows.Forms.Button
    Friend WithEvents btnTrant As System.Windows.Forms.Button
    Friend WithEvents btnGBDD As System.Windows.Forms.Button
    Friend WithEvents pnlButton As System.Windows.Forms.Panel
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_1QQ As System.Windows.Forms.Button

End Class
