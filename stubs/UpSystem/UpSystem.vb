''' <summary>
''' Stand-in for the product's updater (UpSystem.exe), which the start screen starts before it exits.
''' It updates nothing: it says what it is, appends one line to $RALBETRA_OPENED (default
''' /tmp/ralbetra-opened.log, the stand-in opener's log) and exits.
''' </summary>
Module UpSystem
    Sub Main(ByVal args() As String)
        Dim strLine As String = ("UpSystem.exe stand-in started " & String.Join(" ", args)).Trim
        Console.WriteLine(strLine & " - the product's updater is not part of this build; nothing to update.")
        Dim strLog As String = Environment.GetEnvironmentVariable("RALBETRA_OPENED")
        IO.File.AppendAllText(If(String.IsNullOrEmpty(strLog), "/tmp/ralbetra-opened.log", strLog), strLine & vbLf)
    End Sub
End Module
