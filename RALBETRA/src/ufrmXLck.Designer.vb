<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmXLck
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
        Me.pnlLock = New System.Windows.Forms.Panel()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlLock.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLock
        '
        Me.pnlLock.Name = "pnlLock"
        Me.pnlLock.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlLock.BackColor = System.Drawing.SystemColors.Control
        Me.pnlLock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlLock.Controls.Add(Me.lblTitle)
        Me.pnlLock.Controls.Add(Me.lblUser)
        Me.pnlLock.Controls.Add(Me.Label1)
        Me.pnlLock.Controls.Add(Me.txtPwd)
        Me.pnlLock.Controls.Add(Me.btnOK)
        Me.pnlLock.Location = New System.Drawing.Point(20, 20)
        Me.pnlLock.Size = New System.Drawing.Size(320, 150)
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Location = New System.Drawing.Point(12, 12)
        Me.lblTitle.Size = New System.Drawing.Size(294, 24)
        Me.lblTitle.Text = "屏幕已锁定"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblUser
        '
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Location = New System.Drawing.Point(12, 44)
        Me.lblUser.Size = New System.Drawing.Size(294, 20)
        Me.lblUser.Text = "用户:"
        Me.lblUser.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(12, 76)
        Me.Label1.Size = New System.Drawing.Size(70, 20)
        Me.Label1.Text = "密码:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPwd
        '
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.Location = New System.Drawing.Point(86, 74)
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwd.Size = New System.Drawing.Size(200, 21)
        '
        'btnOK
        '
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Location = New System.Drawing.Point(120, 108)
        Me.btnOK.Size = New System.Drawing.Size(80, 28)
        Me.btnOK.Text = "解锁"
        '
        'ufrmXLck
        '
        Me.AcceptButton = Me.btnOK
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(360, 190)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlLock)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "ufrmXLck"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "锁定屏幕"
        Me.TopMost = True
        Me.pnlLock.ResumeLayout(False)
        Me.pnlLock.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlLock As System.Windows.Forms.Panel
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
End Class
