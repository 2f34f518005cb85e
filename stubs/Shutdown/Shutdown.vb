' Stand-in for Windows' Shutdown.exe, the operating system's power off. It powers nothing off:
' it prints one line naming the arguments it was given.
Module Shutdown
    Sub Main(ByVal args As String())
        Console.WriteLine("Shutdown.exe (stand-in, nothing is powered off): " & String.Join(" ", args))
    End Sub
End Module
