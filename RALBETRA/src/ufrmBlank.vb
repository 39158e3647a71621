''' <summary>
''' Plain base of the full-screen pages that ufrmMain shows as MDI children, such as the start
''' screen ufrmsysFace_WW.
''' </summary>
Public Class ufrmBlank

End Class
