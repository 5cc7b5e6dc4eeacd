''' <summary>
''' Sair ends the process, so it is tried on the program itself: SylaVo.exe runs in trayer's tray
''' and xdotool works its menu and login form as a user would.
''' </summary>
Public Class ExitTests

    ''' <summary>
    ''' Reads the output to its end before WaitForExit so a full pipe cannot stall xdotool; the
    ''' half-second pause lets the program's windows react before the next step.
    ''' </summary>
    Private Function Xdo(ByVal arguments As String) As String
        Dim info As New ProcessStartInfo("xdotool", arguments)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using xdotool As Process = Process.Start(info)
            Xdo = xdotool.StandardOutput.ReadToEnd()
            xdotool.WaitForExit()
        End Using
        Threading.Thread.Sleep(500)
    End Function

    Private Function WaitForWindow(ByVal name As String) As String
        ' Each try lasts at least half a second through Xdo, so about thirty seconds in all; the
        ' first id wins when several windows match.
        For tries As Integer = 1 To 60
            Dim id As String = Xdo("search --name """ & name & """").Trim()
            If id <> "" Then
                Return id.Split(vbLf)(0)
            End If
        Next
        Throw New TimeoutException(name)
    End Function

    <Fact>
    Sub SairWhileLoggedInStopsFatControlAndEnds()
        Dim server As Process = StartAuthServer()
        Dim tray As Process = Process.Start("trayer", "--edge top --align right --widthtype request --height 24")
        Dim info As New ProcessStartInfo("mono", """" & Application.StartupPath & "/SylaVo.exe""")
        info.UseShellExecute = False
        ' SylaVo.exe runs as its own process, so the proxy that StartAuthServer set for this
        ' process reaches it as http_proxy.
        info.EnvironmentVariables("http_proxy") = CType(Net.WebRequest.DefaultWebProxy, Net.WebProxy).Address.ToString()
        Microsoft.Win32.Registry.SetValue(VCRuntimeKey, "Installed", 1)
        Dim sylavo As Process = Process.Start(info)
        Try
            ' The tray icon docks while frmMain loads.
            WaitForWindow("^SylaVo Beta$")
            Threading.Thread.Sleep(2000)
            ' With trayer docked top right at height 24, the icon is taken 14 pixels left of the
            ' display width and 11 down: "1010 11" on a 1024 wide display.
            Dim icon As String = (CInt(Xdo("getdisplaygeometry").Split(" "c)(0)) - 14) & " 11"
            Xdo("mousemove " & icon & " click 3")
            Xdo("key Down Return")

            ' Output such as "Window 123" then "Position: 340,260 (screen: 0)" splits into Window,
            ' 123, 340, 260 and so on, so x is 340 and y is 260.
            Dim logon() As String = Xdo("getwindowgeometry " & WaitForWindow("^SylaVo Login$")).Split({"Position: ", ","c, " "c}, StringSplitOptions.RemoveEmptyEntries)
            Dim x As Integer = CInt(logon(2)), y As Integer = CInt(logon(3))
            Xdo("mousemove " & x + 150 & " " & y + 24 & " click 1 type demo")
            Xdo("mousemove " & x + 150 & " " & y + 86 & " click 1 type demo123")
            Xdo("mousemove " & x + 160 & " " & y + 138 & " click 1")
            Assert.True(WaitFor(Function() SearchProcess("FatControl") = 1))
            ' clsCBFS reports the drive mounted once FatControl has run for a second.
            Threading.Thread.Sleep(3000)

            Xdo("mousemove " & icon & " click 3")
            ' Up wraps to the menu's last entry, which must end the program and leave no
            ' FatControl within 40 seconds.
            Xdo("key Up Return")
            Assert.True(sylavo.WaitForExit(40000))
            Assert.Equal(0, SearchProcess("FatControl"))
        Finally
            ' Each process still running is killed even when an assert fails.
            For Each started As Process In {sylavo, tray, server}
                If Not started.HasExited Then started.Kill()
            Next
        End Try
    End Sub

End Class
