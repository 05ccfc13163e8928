' Stand-in for the Windows file manager, explorer.exe, which the main program starts to show a
' folder. It prints the arguments it is given and writes them as one line to explorer.<process
' id>.txt in its own folder (a file of its own, as several copies may run at once).
Module Explorer
    Sub Main(ByVal aArgs() As String)
        Dim sLine As String = String.Join(" ", aArgs)
        Console.WriteLine(sLine)
        File.WriteAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "explorer." & Diagnostics.Process.GetCurrentProcess().Id & ".txt"), sLine)
    End Sub
End Module
