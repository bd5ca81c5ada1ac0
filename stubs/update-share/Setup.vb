' Stand-in for the setup on the update share: it installs nothing, it prints that it was started
' and with which version and arguments.
Module Setup
    Sub Main(args As String())
        Console.WriteLine("JIM-Setup " & Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & " started: " & String.Join(" ", args))
    End Sub
End Module
