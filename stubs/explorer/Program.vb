' Stand-in for Windows Explorer: "explorer.exe <path>" prints the path it was asked to open.
Module Program

    Sub Main(ByVal args() As String)
        Console.WriteLine("explorer: opening " & String.Join(" ", args))
    End Sub

End Module
