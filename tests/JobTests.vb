Imports Microsoft.Win32

''' <summary>
''' One test a job, through the forms as the tray menu and the tray icon reach them.
''' </summary>
Public Class JobTests

    <Fact>
    Sub FirstStartInstallsTheDriverOnceAndEnablesLogin()
        ' Without the driver's registry key GetModuleStatus reports nothing installed, so the next
        ' start has to install; False lets an absent key pass.
        Registry.LocalMachine.DeleteSubKeyTree(DriverKey, False)
        ' Without its package the install fails, and Login stays off.
        Dim cab As String = Application.StartupPath & "/cbfs.cab"
        IO.File.Move(cab, cab & ".away")
        Try
            OnUIThread(Sub() Assert.False(ShowMain().StartToolStripMenuItem.Enabled))
        Finally
            ' Put back even when the assert fails, as the starts below need the package.
            IO.File.Move(cab & ".away", cab)
        End Try
        ' Counted first, since the log file keeps lines from earlier runs.
        Dim installs As Integer = LogLines("CBFS driver installed.")

        ' The first start installs and the second must find the module in the registry and install
        ' nothing, so only one new "installed" line appears; the default settings give the
        ' Portuguese texts and the logged-out icon.
        For Each start As Integer In {1, 2}
            OnUIThread(Sub()
                           Dim main As frmMain = ShowMain()
                           Assert.True(main.StartToolStripMenuItem.Enabled)
                           Assert.Same(main.m_icoDisabled, main.NotifyIcon.Icon)
                           Assert.Equal("Configurações", main.ConfiguracoesToolStripMenuItem.Text)
                       End Sub)
        Next
        Assert.Equal(installs + 1, LogLines("CBFS driver installed."))
    End Sub

    <Fact>
    Sub LoginFormFillsTheSavedUserAndRefusesAnEmptyOne()
        OnUIThread(Sub()
                       ' The password is saved encrypted, so the form showing demo123 means it
                       ' decrypted the saved value.
                       SaveLogin("demo", "demo123")
                       Dim logon As frmLogon = SylaVo.My.Forms.frmLogon
                       logon.Show()
                       Dim logo As frmSylaVoLogo = Application.OpenForms.OfType(Of frmSylaVoLogo).Single()
                       Assert.Equal("demo", logon.txtUser.Text)
                       Assert.Equal("demo123", logon.txtPassword.Text)
                       ' The logo form opens with frmLogon and must match its width and sit 0 to
                       ' 10 pixels above its top.
                       Assert.Equal(logon.Width, logo.Width)
                       Assert.InRange(logon.Top - logo.Bottom, 0, 10)
                       ' Moving focus between the boxes must leave the filled texts as they were.
                       logon.txtPassword.Focus()
                       logon.txtUser.Focus()
                       Assert.Equal("demo", logon.txtUser.Text)
                       Assert.Equal("demo123", logon.txtPassword.Text)

                       logon.txtUser.Text = ""
                       ' MessageBoxText closes the box that the click brings up and returns its
                       ' text.
                       Assert.Equal(SearchTxt("frmlogon@Msgbox1"), MessageBoxText(AddressOf logon.btnLogin.PerformClick))
                       logon.Close()
                       Assert.True(logo.IsDisposed)
                   End Sub)
    End Sub

    <Fact>
    Sub LoginMountsTheDriveAndLogoutUnmountsIt()
        Dim server As Process = StartAuthServer()
        Try
            OnUIThread(Sub()
                           ' AuthServer cuts the login value at the next "&" and turns "+" into a
                           ' space, so a password holding &, # and + must still give a request
                           ' that starts with the login and a bar.
                           Assert.StartsWith("ana|", ParseLoginRequest("ana", "um & dois #3+4"))
                           SaveLogin("demo", "demo123")
                           Dim main As frmMain = ShowMain()
                           ' Login on the menu opens frmLogon filled with the saved account, and
                           ' its button starts the sign-in.
                           main.StartToolStripMenuItem.PerformClick()
                           SylaVo.My.Forms.frmLogon.btnLogin.PerformClick()

                           ' WaitFor pumps messages, since the mount runs on a BackgroundWorker
                           ' and its completion comes back on the UI thread.
                           Assert.True(WaitFor(Function() main.StartToolStripMenuItem.Text = "Logout"))
                           Assert.Same(main.m_icoEnabled, main.NotifyIcon.Icon)
                           Assert.Equal(1, SearchProcess("FatControl"))
                           Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal) & "\SylaVo", SylaVo.My.Settings.ExNodePath)

                           ' The second click logs out: UnMount sends "stop" with the drive, and
                           ' FatControl leaves only once it sees its flag file, hence the wait.
                           main.StartToolStripMenuItem.PerformClick()
                           Assert.True(WaitFor(Function() main.StartToolStripMenuItem.Text = "Login"))
                           Assert.Same(main.m_icoDisabled, main.NotifyIcon.Icon)
                           Assert.True(WaitFor(Function() SearchProcess("FatControl") = 0))
                       End Sub)
        Finally
            ' Killed here so that a failed assert does not leave it running.
            server.Kill()
        End Try
    End Sub

    <Fact>
    Sub TrayIconTellsTheStateAndOpensTheDriveWhenLoggedIn()
        ' A shell script named explorer.exe, put first on PATH, writes the arguments it gets to
        ' "opened"; the old file is deleted first so that an earlier run cannot pass the check.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "sylavo-explorer")
        IO.Directory.CreateDirectory(folder)
        IO.File.Delete(folder & "/opened")
        IO.File.WriteAllText(folder & "/explorer.exe", "#!/bin/sh" & vbLf & "echo ""$@"" > " & folder & "/opened" & vbLf)
        Process.Start("chmod", "+x " & folder & "/explorer.exe").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", folder & ":" & Environment.GetEnvironmentVariable("PATH"))

        OnUIThread(Sub()
                       Dim main As frmMain = ShowMain()
                       ' One event serves both handlers: a left double click at 0,0.
                       Dim click As New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)
                       Raise(main, "NotifyIcon_MouseMove", click)
                       Assert.Equal(strPN & vbCrLf & SearchTxt("frmMain@Msgbox5"), main.NotifyIcon.Text)

                       ' The form reads Logout on its menu as logged in, so the tooltip turns to
                       ' Msgbox6 and a double click opens the drive, Z: by default.
                       main.StartToolStripMenuItem.Text = "Logout"
                       Raise(main, "NotifyIcon_MouseMove", click)
                       Assert.Equal(strPN & vbCrLf & SearchTxt("frmMain@Msgbox6"), main.NotifyIcon.Text)
                       Raise(main, "NotifyIcon_MouseDoubleClick", click)
                       Assert.True(WaitFor(Function() IO.File.Exists(folder & "/opened") AndAlso IO.File.ReadAllText(folder & "/opened").Trim() = "Z:"))
                   End Sub)
    End Sub

    <Fact>
    Sub SettingsListFreeDrivesAndSaveTheLanguage()
        OnUIThread(Sub()
                       Dim main As frmMain = ShowMain()
                       main.ConfiguracoesToolStripMenuItem.PerformClick()
                       Dim settings As frmSettings = SylaVo.My.Forms.frmSettings
                       Assert.Equal(23, settings.cboDriver.Items.Count)
                       Assert.Equal("C:", settings.cboDriver.Items(0))
                       Assert.Equal("Z:", settings.cboDriver.SelectedItem)

                       ' Choosing English relabels the form at once; saving while logged in shows
                       ' txtMessage1, relabels frmMain and stores both settings, which Reload
                       ' reads back.
                       settings.cboLanguage.SelectedItem = "English"
                       Assert.Equal("Language:", settings.lblLanguage.Text)
                       main.StartToolStripMenuItem.Text = "Logout"
                       Assert.Equal(SearchTxt("frmSettings@txtMessage1"), MessageBoxText(AddressOf settings.btnSave.PerformClick))
                       Assert.Equal("Settings", main.ConfiguracoesToolStripMenuItem.Text)
                       SylaVo.My.Settings.Reload()
                       Assert.Equal("English", SylaVo.My.Settings.Language)
                       Assert.Equal("Z:", SylaVo.My.Settings.DriverLetter)
                   End Sub)
    End Sub

    <Fact>
    Sub AboutShowsTheVersionAndCloses()
        OnUIThread(Sub()
                       ShowMain().SobreToolStripMenuItem.PerformClick()
                       Dim about As frmAbout = Application.OpenForms.OfType(Of frmAbout).Single()
                       Assert.Equal(strPN, about.lblProduct.Text)
                       ' btnOk closes the form, which leaves it hidden.
                       about.btnOk.PerformClick()
                       Assert.False(about.Visible)
                   End Sub)
    End Sub

End Class
