' Stand-in for FatControl, the storage client that serves the SylaVo drive through Windows'
' file-system driver and so cannot run here. "start <drive> "<exnode folder>" f1 f2 f3 f4" creates
' the ExNode folder, prints what it serves and runs until "stop <drive>" for the same drive asks
' it to end, which it notices by itself through a flag file in the temporary folder.
Module Program

    Function Main(ByVal args() As String) As Integer
        If args.Length = 2 AndAlso args(0) = "stop" Then
            IO.File.WriteAllText(StopFile(args(1)), "")
            Return 0
        End If
        If args.Length < 3 OrElse args(0) <> "start" Then
            Console.Error.WriteLine("usage: FatControl start <drive> ""<exnode folder>"" f1 f2 f3 f4 | FatControl stop <drive>")
            Return 1
        End If

        IO.File.Delete(StopFile(args(1)))
        IO.Directory.CreateDirectory(args(2))
        Console.WriteLine("FatControl: serving {0} from {1} with {2}", args(1), args(2), String.Join(" ", args, 3, args.Length - 3))
        Do Until IO.File.Exists(StopFile(args(1)))
            Threading.Thread.Sleep(200)
        Loop
        IO.File.Delete(StopFile(args(1)))
        Console.WriteLine("FatControl: {0} stopped", args(1))
        Return 0
    End Function

    Private Function StopFile(ByVal drive As String) As String
        Return IO.Path.Combine(IO.Path.GetTempPath(), "FatControl-" & drive.TrimEnd(":"c) & ".stop")
    End Function

End Module
