' Stand-in for Windows' Shutdown.exe, the operating system's power off. It powers nothing off:
' it prints one line naming the arguments it was given, and adds that line to Shutdown.txt beside it.
Module Shutdown
    Sub Main(ByVal args As String())
        Dim line As String = "Shutdown.exe (stand-in, nothing is powered off): " & String.Join(" ", args)
        Console.WriteLine(line)
        System.IO.File.AppendAllText(System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Shutdown.txt"), line & Environment.NewLine)
    End Sub
End Module
