''' <summary>
''' Mounts and unmounts the SylaVo drive through FatControl, which stands beside the exe.
''' Status: 1 mounted, 2 unmounted, -1 FatControl could not start or ended at once.
''' </summary>
Public Class clsCBFS

    Public Status As Integer
    Public Debug As Boolean
    Public strPath As String
    Public strParameters As String

    ''' <summary>
    ''' Runs on the BackgroundWorker's thread, so it touches no control.
    ''' </summary>
    Public Sub MountUnmount()
        If Status = 1 Then
            UnMount()
        Else
            Mount()
        End If
    End Sub

    Private Sub Mount()
        Try
            Dim fatControl As Process = Process.Start(FatControlStartInfo(strParameters))
            If fatControl.WaitForExit(1000) Then
                WriteLog("ERROR", "clsCBFS", "Mount", "FatControl ended at once with code " & fatControl.ExitCode)
                Status = -1
            Else
                Status = 1
            End If
        Catch ex As Exception
            WriteLog("ERROR", "clsCBFS", "Mount", "FatControl could not start: " & ex.Message)
            Status = -1
        End Try
    End Sub

    ''' <summary>
    ''' Asks FatControl to stop the drive it mounted, the second word of strParameters.
    ''' </summary>
    Public Sub UnMount()
        Try
            Process.Start(FatControlStartInfo("stop " & strParameters.Split(" "c)(1))).WaitForExit()
        Catch ex As Exception
            WriteLog("ERROR", "clsCBFS", "UnMount", "FatControl could not stop: " & ex.Message)
        End Try
        Status = 2
    End Sub

    ' FatControl's window stays hidden unless Debug.
    Private Function FatControlStartInfo(ByVal arguments As String) As ProcessStartInfo
        FatControlStartInfo = New ProcessStartInfo(strPath & "FatControl.exe", arguments)
        FatControlStartInfo.UseShellExecute = False
        FatControlStartInfo.CreateNoWindow = Not Debug
    End Function

End Class
