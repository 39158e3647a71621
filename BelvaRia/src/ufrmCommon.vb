''' <summary>
''' Plain base of the library's dialogs, such as ufrmShowsel.
''' </summary>
Public Class ufrmCommon

End Class
