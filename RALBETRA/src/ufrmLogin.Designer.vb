<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmLogin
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
        Me.lbUser = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.lbPwd = New System.Windows.Forms.Label()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCanc = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbUser
        '
        Me.lbUser.AutoSize = True
        Me.lbUser.Location = New System.Drawing.Point(24, 24)
        Me.lbUser.Name = "lbUser"
        Me.lbUser.Text = "用户编号:"
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(104, 20)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(160, 23)
        Me.txtUser.TabIndex = 0
        '
        'lbPwd
        '
        Me.lbPwd.AutoSize = True
        Me.lbPwd.Location = New System.Drawing.Point(24, 60)
        Me.lbPwd.Name = "lbPwd"
        Me.lbPwd.Text = "密    码:"
        '
        'txtPwd
        '
        Me.txtPwd.Location = New System.Drawing.Point(104, 56)
        Me.txtPwd.Name = "txtPwd"
        Me.txtPwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPwd.Size = New System.Drawing.Size(160, 23)
        Me.txtPwd.TabIndex = 1
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(104, 96)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 28)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "登录"
        '
        'btnCanc
        '
        Me.btnCanc.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCanc.Location = New System.Drawing.Point(189, 96)
        Me.btnCanc.Name = "btnCanc"
        Me.btnCanc.Size = New System.Drawing.Size(75, 28)
        Me.btnCanc.TabIndex = 3
        Me.btnCanc.Text = "取消"
        '
        'ufrmLogin
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnCanc
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 144)
        Me.Controls.Add(Me.lbUser)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.lbPwd)
        Me.Controls.Add(Me.txtPwd)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCanc)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ufrmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "用户登录"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lbUser As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents lbPwd As System.Windows.Forms.Label
    Friend WithEvents txtPwd As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCanc As System.Windows.Forms.Button
End Class
