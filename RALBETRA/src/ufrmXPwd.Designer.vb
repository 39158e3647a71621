<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmXPwd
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
        Me.lblUser = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtOld = New System.Windows.Forms.TextBox()
        Me.txtNew = New System.Windows.Forms.TextBox()
        Me.txtNew2 = New System.Windows.Forms.TextBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblUser
        '
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Location = New System.Drawing.Point(16, 14)
        Me.lblUser.Size = New System.Drawing.Size(280, 20)
        Me.lblUser.Text = "用户:"
        '
        'Label1 .. Label3
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(16, 46)
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Text = "原密码:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(16, 78)
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Text = "新密码:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(16, 110)
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Text = "确认新密码:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOld, txtNew, txtNew2
        '
        Me.txtOld.Name = "txtOld"
        Me.txtOld.Location = New System.Drawing.Point(110, 44)
        Me.txtOld.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOld.Size = New System.Drawing.Size(186, 21)
        Me.txtNew.Name = "txtNew"
        Me.txtNew.Location = New System.Drawing.Point(110, 76)
        Me.txtNew.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNew.Size = New System.Drawing.Size(186, 21)
        Me.txtNew2.Name = "txtNew2"
        Me.txtNew2.Location = New System.Drawing.Point(110, 108)
        Me.txtNew2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNew2.Size = New System.Drawing.Size(186, 21)
        '
        'btnOK
        '
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Location = New System.Drawing.Point(120, 146)
        Me.btnOK.Size = New System.Drawing.Size(80, 28)
        Me.btnOK.Text = "确定"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Location = New System.Drawing.Point(216, 146)
        Me.btnExit.Size = New System.Drawing.Size(80, 28)
        Me.btnExit.Text = "取消"
        '
        'ufrmXPwd
        '
        Me.AcceptButton = Me.btnOK
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(316, 190)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtOld)
        Me.Controls.Add(Me.txtNew)
        Me.Controls.Add(Me.txtNew2)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ufrmXPwd"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "修改密码"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOld As System.Windows.Forms.TextBox
    Friend WithEvents txtNew As System.Windows.Forms.TextBox
    Friend WithEvents txtNew2 As System.Windows.Forms.TextBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
