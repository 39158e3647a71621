Partial Class ufrmwwOrder
    Inherits ufrmMore

    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtGYS As System.Windows.Forms.TextBox
    Friend WithEvents txtYZMC As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtYZBH As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtYJRQ As System.Windows.Forms.TextBox
    Friend WithEvents Label2001 As System.Windows.Forms.Label
    Friend WithEvents txtCGRQ As System.Windows.Forms.TextBox
    Friend WithEvents Label1002 As System.Windows.Forms.Label
    Friend WithEvents txtSGDH As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLLR As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtKHJC As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtKHCZ As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtKHDH As System.Windows.Forms.TextBox
    Friend WithEvents cmbCGLB As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtKHDZ As System.Windows.Forms.TextBox
    Friend WithEvents txtSL As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtBB As System.Windows.Forms.TextBox
    Friend WithEvents btnYJRQ As System.Windows.Forms.Button
    Friend WithEvents btnSXRQ As System.Windows.Forms.Button
    Protected Friend WithEvents dgvMain As System.Windows.Forms.DataGridView
    Friend WithEvents txtKHHM As System.Windows.Forms.TextBox
    Protected Friend WithEvents adtMX1 As OleDb.OleDbDataAdapter
    Friend WithEvents OleDbCommand5 As OleDb.OleDbCommand
    Friend WithEvents OleDbCommand6 As OleDb.OleDbCommand
    Friend WithEvents OleDbCommand7 As OleDb.OleDbCommand
    Friend WithEvents OleDbCommand8 As OleDb.OleDbCommand
    Friend WithEvents OleDbCommand1 As OleDb.OleDbCommand
    Friend WithEvents txtMemo As System.Windows.Forms.TextBox
    Friend WithEvents OleDbCommand4 As OleDb.OleDbCommand
    Friend WithEvents OleDbCommand2 As OleDb.OleDbCommand
    Friend WithEvents OleDbCommand3 As OleDb.OleDbCommand
    Friend WithEvents txtYQRQ As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btnYQRQ As System.Windows.Forms.Button
    Friend WithEvents tab3 As System.Windows.Forms.TabPage
    Protected Friend WithEvents adtMX2 As OleDb.OleDbDataAdapter
    Friend WithEvents OleDbCommand9 As OleDb.OleDbCommand
    Friend WithEvents OleDbCommand10 As OleDb.OleDbCommand
    Friend WithEvents OleDbCommand11 As OleDb.OleDbCommand
    Friend WithEvents OleDbCommand12 As OleDb.OleDbCommand
    Protected Friend WithEvents dgv3 As System.Windows.Forms.DataGridView
    Friend WithEvents OleDbCommand13 As OleDb.OleDbCommand
    Friend WithEvents OleDbCommand16 As OleDb.OleDbCommand
    Friend WithEvents OleDbCommand14 As OleDb.OleDbCommand
    Friend WithEvents OleDbCommand15 As OleDb.OleDbCommand
    Protected Friend WithEvents adtMX3 As OleDb.OleDbDataAdapter
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents btnXkh As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbDW0 As System.Windows.Forms.ComboBox
    Friend WithEvents btnXsp1 As System.Windows.Forms.Button
    Friend WithEvents btnDelnow0 As System.Windows.Forms.Button
    Friend WithEvents btnUp0 As System.Windows.Forms.Button
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents txtCZ0 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents txtGE0 As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtGJ0 As System.Windows.Forms.TextBox
End Class
