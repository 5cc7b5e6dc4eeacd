Imports Microsoft.Win32

''' <summary>
''' The rules and error paths that the jobs rest on.
''' </summary>
Public Class RuleTests

    <Fact>
    Sub LoginErrorsShowTheirMessages()
        Dim server As Process = StartAuthServer()
        Try
            OnUIThread(Sub()
                           ' frmMain is never shown here; ExecMountUnmount is called directly and
                           ' each outcome read from its message box.
                           Dim main As frmMain = SylaVo.My.Forms.frmMain
                           Assert.Equal(SearchTxt("frmMain@Msgbox7"), MessageBoxText(Sub() main.ExecMountUnmount()))
                           SaveLogin("demo", "wrong")
                           ' AuthServer answers -3 for the wrong password, which must give
                           ' Msgbox8.
                           Assert.Equal(SearchTxt("frmMain@Msgbox8"), MessageBoxText(Sub() main.ExecMountUnmount()))
                           ' With the server gone nothing answers through the proxy, giving
                           ' Msgbox11; waiting for its exit closes the port first.
                           server.Kill()
                           server.WaitForExit()
                           Assert.Equal(SearchTxt("frmMain@Msgbox11"), MessageBoxText(Sub() main.ExecMountUnmount()))
                           Assert.Equal("Login", main.StartToolStripMenuItem.Text)
                       End Sub)
        Finally
            ' The test may have killed it already.
            If Not server.HasExited Then server.Kill()
        End Try
    End Sub

    <Fact>
    Sub MountFailsWhenFatControlCannotStartOrEndsAtOnce()
        ' Status starts at 0, so MountUnmount mounts; FatControl gets only "start", prints its
        ' usage and returns 1 well inside the one-second wait, which is logged as ending at once.
        Dim cbfs As New clsCBFS With {.strPath = Application.StartupPath & "\", .strParameters = "start"}
        Dim endings As Integer = LogLines("FatControl ended at once with code 1")
        cbfs.MountUnmount()
        Assert.Equal(-1, cbfs.Status)
        Assert.Equal(endings + 1, LogLines("FatControl ended at once with code 1"))

        ' No FatControl.exe there, so Process.Start throws; since -1 is not 1, this call mounts
        ' again rather than unmounting.
        cbfs.strPath = "/nonexistent/"
        cbfs.MountUnmount()
        Assert.Equal(-1, cbfs.Status)
    End Sub

    <Fact>
    Sub DriverInstallFailsWithoutItsPackage()
        Registry.LocalMachine.DeleteSubKeyTree(DriverKey, False)
        Dim failures As Integer = LogLines("CBFS driver install failed")
        ' The install throws before touching the registry, so rebootNeeded stays False, module 1
        ' stays unset and the failure is logged.
        Assert.False(Install_CBFS("/nonexistent/"))
        Assert.Equal("Driver não instalado", UpdateDriverStatus(1))
        Assert.Equal(failures + 1, LogLines("CBFS driver install failed"))
    End Sub

    <Fact>
    Sub StartChecksFailWithoutJavaOrTheVisualCRuntime()
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Try
            ' With PATH pointing nowhere "java" cannot start; once PATH is restored a Java runtime
            ' on the machine must answer.
            Environment.SetEnvironmentVariable("PATH", "/nonexistent")
            Assert.False(CheckJavaInstallation())
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Assert.True(CheckJavaInstallation())

        Registry.SetValue(VCRuntimeKey, "Installed", 0)
        Assert.False(CheckVCRedistInstallation())
        Registry.SetValue(VCRuntimeKey, "Installed", 1)
        Assert.True(CheckVCRedistInstallation())
    End Sub

    <Fact>
    Sub LanguagesHoldTheSameKeysAndShortTooltips()
        ' Keys are sorted first, so the files may list them in any order but must hold the same
        ' ones.
        Dim keys = Function(language As String) IO.File.ReadAllLines(Application.StartupPath & "/lang/" & language & ".txt").Select(Function(l) l.Split("="c)(0)).OrderBy(Function(k) k)
        Assert.Equal(keys("Português"), keys("English"))

        For Each language As String In {"Português", "English"}
            SylaVo.My.Settings.Language = language
            ' A NotifyIcon's text may hold at most 63 characters, so the product line, a line
            ' break and each state message must fit.
            Assert.InRange((strPN & vbCrLf & SearchTxt("frmMain@Msgbox5")).Length, 1, 63)
            Assert.InRange((strPN & vbCrLf & SearchTxt("frmMain@Msgbox6")).Length, 1, 63)
        Next
        SylaVo.My.Settings.Language = ""
        Assert.Equal("Sobre", SearchTxt("frmMain@Sobre"))
    End Sub

    <Fact>
    Sub LogCannotBeWrittenUnderAFile()
        WriteLog("INFO", "RuleTests", "LogCannotBeWrittenUnderAFile", "a line")
        ' WriteLog first makes the log file exist; a path below it must fail, as no folder can be
        ' made where a file stands.
        Assert.True(CheckAccessRights(LogFile, ""))
        Assert.False(CheckAccessRights(LogFile & "/error.log", ""))
    End Sub

End Class
