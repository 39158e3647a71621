''' <summary>
''' The MDI main window. It opens the start screen when it loads; ShowForm opens the other forms by
''' their class name as its children.
''' </summary>
Public Class ufrmMain

    Private Sub ufrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = readValue("委外加工管理", ShowTyp) & " - " & pubEmpNam
        Dim frmFace As New ufrmsysFace_WW
        frmFace.MdiParent = Me
        frmFace.WindowState = FormWindowState.Maximized
        frmFace.Show()
    End Sub

    ''' <summary>
    ''' Creates the form class strFrm (a full name such as RALBETRA.ufrmwwOrder), sets its Tag to
    ''' strTag and shows it as a child of frmA, or modal when blDialog. An open form of the same class
    ''' and Tag is brought to the front instead.
    ''' </summary>
    Public Sub ShowForm(ByVal frmA As Form, ByVal strFrm As String, ByVal strTag As String, ByVal blDialog As Boolean)
        For Each frmOpen As Form In frmA.MdiChildren
            If frmOpen.GetType.FullName = strFrm And readValue(frmOpen.Tag, "") = strTag Then
                frmOpen.WindowState = FormWindowState.Maximized
                frmOpen.BringToFront()
                frmOpen.Activate()
                Exit Sub
            End If
        Next
        Dim frm As Form = CType(Activator.CreateInstance(Me.GetType.Assembly.GetType(strFrm, True)), Form)
        frm.Tag = strTag
        If blDialog Then
            frm.ShowDialog(frmA)
        Else
            frm.MdiParent = frmA
            frm.WindowState = FormWindowState.Maximized
            frm.Show()
        End If
    End Sub

End Class
