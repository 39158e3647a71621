' Designer-side half of a form derived from ufrmMore: it declares the form's controls and the
' components container, builds the controls through InitializeComponent in the constructor, and
' releases them in Dispose.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ufrmwwOrder
    Inherits ufrmMore

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose call, not during finalization, and
        ' is skipped when it was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form's cleanup runs in either case.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods subscribe through Handles clauses.
    ''' </summary>
    Friend WithEvents btnT6 As System.Windows.Forms.Button
    Friend WithEvents btnT5 As System.Windows.Forms.Button
    Friend WithEvents btnT4 As System.Windows.Forms.Button
    Friend WithEvents btnT3 As System.Windows.Forms.Button
    Friend WithEvents btnT2 As System.Windows.Forms.Button
    Friend WithEvents btnT1 As System.Windows.Forms.Button
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents ofdForm As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label16 As System.Windows.Forms.Label
End Class
