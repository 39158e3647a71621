<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmCwParam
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtGSMC = New System.Windows.Forms.TextBox()
        Me.txtGSDH = New System.Windows.Forms.TextBox()
        Me.txtGSCZ = New System.Windows.Forms.TextBox()
        Me.txtGSDZ = New System.Windows.Forms.TextBox()
        Me.txtWWJG = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1 .. Label5
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(16, 22)
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.Text = "公司名称:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(16, 54)
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.Text = "公司电话:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(16, 86)
        Me.Label3.Size = New System.Drawing.Size(80, 20)
        Me.Label3.Text = "公司传真:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(16, 118)
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.Text = "公司地址:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(16, 150)
        Me.Label5.Size = New System.Drawing.Size(80, 20)
        Me.Label5.Text = "委外价格:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtGSMC .. txtWWJG: the Tag is the parameter's kind in tbsystyp
        '
        Me.txtGSMC.Name = "txtGSMC"
        Me.txtGSMC.Location = New System.Drawing.Point(100, 20)
        Me.txtGSMC.Size = New System.Drawing.Size(300, 21)
        Me.txtGSMC.Tag = "公司名称"
        Me.txtGSDH.Name = "txtGSDH"
        Me.txtGSDH.Location = New System.Drawing.Point(100, 52)
        Me.txtGSDH.Size = New System.Drawing.Size(300, 21)
        Me.txtGSDH.Tag = "公司电话"
        Me.txtGSCZ.Name = "txtGSCZ"
        Me.txtGSCZ.Location = New System.Drawing.Point(100, 84)
        Me.txtGSCZ.Size = New System.Drawing.Size(300, 21)
        Me.txtGSCZ.Tag = "公司传真"
        Me.txtGSDZ.Name = "txtGSDZ"
        Me.txtGSDZ.Location = New System.Drawing.Point(100, 116)
        Me.txtGSDZ.Size = New System.Drawing.Size(300, 21)
        Me.txtGSDZ.Tag = "公司地址"
        Me.txtWWJG.Name = "txtWWJG"
        Me.txtWWJG.Location = New System.Drawing.Point(100, 148)
        Me.txtWWJG.Size = New System.Drawing.Size(300, 21)
        Me.txtWWJG.Tag = "委外价格"
        '
        'btnSave
        '
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Location = New System.Drawing.Point(224, 190)
        Me.btnSave.Size = New System.Drawing.Size(80, 28)
        Me.btnSave.Text = "保存"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Location = New System.Drawing.Point(320, 190)
        Me.btnExit.Size = New System.Drawing.Size(80, 28)
        Me.btnExit.Text = "退出"
        '
        'ufrmCwParam
        '
        Me.AcceptButton = Me.btnSave
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(424, 236)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtGSMC)
        Me.Controls.Add(Me.txtGSDH)
        Me.Controls.Add(Me.txtGSCZ)
        Me.Controls.Add(Me.txtGSDZ)
        Me.Controls.Add(Me.txtWWJG)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ufrmCwParam"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统参数"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGSMC As System.Windows.Forms.TextBox
    Friend WithEvents txtGSDH As System.Windows.Forms.TextBox
    Friend WithEvents txtGSCZ As System.Windows.Forms.TextBox
    Friend WithEvents txtGSDZ As System.Windows.Forms.TextBox
    Friend WithEvents txtWWJG As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
