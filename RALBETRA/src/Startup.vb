''' <summary>
''' The start: opens pubConn from the ConnStr setting, asks for a login and runs the main window.
''' </summary>
Public Module Startup

    Public Sub Main()
        Application.EnableVisualStyles()
        ' An error in a handler is shown and the program goes on, as the framework does on Windows.
        AddHandler Application.ThreadException, Sub(sender, e) MsgBox(readValue(e.Exception.Message, ShowTyp))
        ShowTyp = CInt(readValue(Configuration.ConfigurationManager.AppSettings("ShowTyp"), "0"))
        pubConn = New OleDbConnection(Configuration.ConfigurationManager.AppSettings("ConnStr"))
        pubConn.Open()
        If New ufrmLogin().ShowDialog() <> DialogResult.OK Then Exit Sub
        Application.Run(New ufrmMain)
    End Sub

End Module
