<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ufrmXBak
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
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.btnBak = New System.Windows.Forms.Button()
        Me.btnRes = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'lblInfo
        '
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Location = New System.Drawing.Point(16, 16)
        Me.lblInfo.Size = New System.Drawing.Size(352, 40)
        Me.lblInfo.Text = "备份：把整个数据库写入您选择的文件。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & _
            "恢复：用备份文件中的数据替换当前数据库的全部数据。"
        '
        'btnBak
        '
        Me.btnBak.Name = "btnBak"
        Me.btnBak.Location = New System.Drawing.Point(16, 64)
        Me.btnBak.Size = New System.Drawing.Size(108, 30)
        Me.btnBak.Text = "备份数据库"
        '
        'btnRes
        '
        Me.btnRes.Name = "btnRes"
        Me.btnRes.Location = New System.Drawing.Point(138, 64)
        Me.btnRes.Size = New System.Drawing.Size(108, 30)
        Me.btnRes.Text = "恢复数据库"
        '
        'btnExit
        '
        Me.btnExit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Location = New System.Drawing.Point(260, 64)
        Me.btnExit.Size = New System.Drawing.Size(108, 30)
        Me.btnExit.Text = "退出"
        '
        'dlgSave
        '
        Me.dlgSave.DefaultExt = "bak"
        Me.dlgSave.Filter = "备份文件 (*.bak)|*.bak|所有文件 (*.*)|*.*"
        Me.dlgSave.Title = "备份到"
        '
        'dlgOpen
        '
        Me.dlgOpen.Filter = "备份文件 (*.bak)|*.bak|所有文件 (*.*)|*.*"
        Me.dlgOpen.Title = "从备份文件恢复"
        '
        'ufrmXBak
        '
        Me.CancelButton = Me.btnExit
        Me.ClientSize = New System.Drawing.Size(384, 110)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnBak)
        Me.Controls.Add(Me.btnRes)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ufrmXBak"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "备份与恢复"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnBak As System.Windows.Forms.Button
    Friend WithEvents btnRes As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents dlgSave As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
End Class
