' Stand-in for Windows' explorer.exe, which the IMAGE buttons hand the current folder to: it prints
' the folder it is asked to open. stubs/explorer.exe, first on PATH in the start and test commands,
' runs it (Mono would run a managed explorer.exe found on PATH by its bare name, and fail).
Module Explorer
    Sub Main(args As String())
        Console.WriteLine("explorer.exe: open " & String.Join(" ", args))
    End Sub
End Module
