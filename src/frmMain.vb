''' <summary>
''' Runs the app as a tray icon that logs a user in and mounts or unmounts a drive through oCBFS,
''' doing the slow work on a BackgroundWorker. Load refuses a second instance and an unwritable log
''' path, installs drivers on first run, checks prerequisites and then hides the form. Clicks go to
''' ExecMountUnmount, which validates the login reply, builds oCBFS.strParameters and starts the
''' worker; DoWork calls oCBFS.MountUnmount, and RunWorkerCompleted reads oCBFS.Status to set the
''' icon and menu text. That menu text, "Login" or "Logout", is the state every click handler
''' checks. Closing while Status is 1 runs the worker again and waits before ending the process.
''' </summary>
Public Class frmMain

    Dim threadMount As Threading.Thread
    Dim threadUnmount As Threading.Thread
    ''' <summary>
    ''' Windows sends this message when the session is ending. WndProc answers it with
    ''' Application.Exit, which raises FormClosing and so runs the shutdown path below.
    ''' </summary>
    Private Const WM_QUERYENDSESSION As Integer = &H11
    ''' <summary>
    ''' Both icons are loaded in Load and swapped in RunWorkerCompleted according to oCBFS.Status.
    ''' </summary>
    Public m_icoEnabled As Icon
    Public m_icoDisabled As Icon
    Public WithEvents oCBFS As New clsCBFS

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Default handling runs first, so the message is still processed normally before the app
        ' exits.
        MyBase.WndProc(m)

        If m.Msg = WM_QUERYENDSESSION Then
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' When Status is 1 and the worker is idle, oCBFS.MountUnmount runs again in the background.
    ''' The 20-second sleep then blocks this thread while it works, and End stops the process.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Da um tempo pra FatControl detectar que está desconectando

        If oCBFS.Status = 1 And Not BackgroundWorker.IsBusy Then
            BackgroundWorker.RunWorkerAsync()
        End If

        ' Disposing the tray icon here removes it from the tray before the long wait.
        NotifyIcon.Dispose()

        ' SearchProcess returns a count (see Load), so any non-zero count counts as True in this
        ' Or.
        If SearchProcess("FatControl") Or oCBFS.Status = 1 Then
            System.Threading.Thread.Sleep(20000)
        End If

        End


    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim needRestart As Boolean
        Dim needRebootJava As Boolean
        Dim UpdateStatus As String


        ' The string result is compared with the literal "Driver não instalado" to detect that
        ' drivers are missing.
        UpdateStatus = UpdateDriverStatus(1)

        Dim strPath As String = Application.StartupPath & "\"

        ' Monitora vários processos no Windows Xp
        If SearchProcess(System.Diagnostics.Process.GetCurrentProcess.ProcessName) > 1 Then
            ' A count above 1 means another copy of this executable is already running.
            MessageBox.Show(SearchTxt("frmMain@Msgbox1"), strPN, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If

        If Not CheckAccessRights(strPath & "logs\error.log", "") Then
            MessageBox.Show(SearchTxt("frmMain@Msgbox2"), strPN, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End If

        ' Carrega o ícone
        m_icoEnabled = New Icon(strPath & "\images\sylavo-on.ico")
        m_icoDisabled = New Icon(strPath & "\images\sylavo-off.ico")

        NotifyIcon.Text = strPN
        ' The icon starts as disabled and becomes enabled only after a worker run ends with Status
        ' 1.
        NotifyIcon.Icon = m_icoDisabled

        needRestart = False

        If UpdateStatus = "Driver não instalado" Then

            WriteLog("INFO", "frmMain", "Load", "============ Initializing SylaVo ============")
            WriteLog("INFO", "frmMain", "Load", "First time execution - installing CBFS drivers.")

            ' Install_CBFS returns True when a reboot is needed. Only without one is the status
            ' queried again, and the Start item enabled if drivers now report installed.
            needRestart = Install_CBFS(strPath)

            If needRestart = False Then
                If UpdateDriverStatus(1) <> "Driver não instalado" Then
                    StartToolStripMenuItem.Enabled = True
                End If
            End If
        Else
            StartToolStripMenuItem.Enabled = True

        End If

        ' A failed Java check is treated as needing a reboot, handled together with the driver
        ' install below.
        needRebootJava = Not CheckJavaInstallation()

        If Not Install_FatControl() Then
            WriteLog("ERROR", "frmMain", "Load", SearchTxt("frmMain@Msgbox3"))
            MsgBox(SearchTxt("frmMain@Msgbox3"), MsgBoxStyle.Critical, strPN)
            Me.Close()
        End If

        If Not CheckVCRedistInstallation() Then
            WriteLog("ERROR", "frmMain", "Load", SearchTxt("frmMain@Msgbox4"))
            MsgBox(SearchTxt("frmMain@Msgbox4"), MsgBoxStyle.Critical, strPN)
            Me.Close()
        End If


        Me.ShowInTaskbar = False
        Me.WindowState = FormWindowState.Minimized

        Me.Hide()

        ' Either flag shows the reboot prompt and ends the process, so the menu language is never
        ' applied.
        If needRestart Or needRebootJava Then
            NotifyIcon.Dispose()
            AskForReboot()
            WriteLog("INFO", "frmMain", "Load", "Need a reboot to continue.")
            End
        End If


        ' Only these items are localized. The Start item keeps the literal "Login" or "Logout",
        ' because the handlers compare against that text.
        Call ChangeFrmMainUILanguage()

    End Sub

    Public Sub ChangeFrmMainUILanguage()
        ConfiguracoesToolStripMenuItem.Text = SearchTxt("frmMain@Configuracoes")
        SobreToolStripMenuItem.Text = SearchTxt("frmMain@Sobre")
        AjudaToolStripMenuItem.Text = SearchTxt("frmMain@Ajuda")
        ConsigaMaisToolStripMenuItem.Text = SearchTxt("frmMain@ConsigaMais")
        EndToolStripMenuItem.Text = SearchTxt("frmMain@Sair")
    End Sub

    Private Sub EndToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EndToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub SobreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SobreToolStripMenuItem.Click
        frmAbout.Show()
    End Sub

    Private Sub NotifyIcon_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon.MouseMove
        If StartToolStripMenuItem.Text = "Login" Then
            ' The tooltip line depends on whether the Start item currently says "Login".
            NotifyIcon.Text = strPN & vbCrLf & SearchTxt("frmMain@Msgbox5")
        Else
            NotifyIcon.Text = strPN & vbCrLf & SearchTxt("frmMain@Msgbox6")
        End If
    End Sub

    Private Sub NotifyIcon_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon.MouseDoubleClick
        If StartToolStripMenuItem.Text = "Login" Then
            frmLogon.Show()
        Else
            ' When already logged in, a double click opens Explorer at the configured drive
            ' letter.
            System.Diagnostics.Process.Start("explorer.exe", My.Settings.DriverLetter)
        End If

    End Sub

    Private Sub StartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StartToolStripMenuItem.Click

        If StartToolStripMenuItem.Text = "Login" Then
            frmLogon.Show()
        Else
            ExecMountUnmount()
        End If

    End Sub


    ''' <summary>
    ''' Returns True when the worker is busy or a mount was started, and False on any error, missing
    ''' user, or when the other process was found.
    ''' </summary>
    Function ExecMountUnmount() As Boolean

        Dim resposta As String
        Dim parameters() As String

        ExecMountUnmount = False

        ' Não responde a pedidos de montagem ou desmontagem
        If BackgroundWorker.IsBusy Then
            ExecMountUnmount = True
            Exit Function
        End If

        ' If the process SearchProcess looks for is running, login is skipped and the worker runs
        ' immediately.
        If SearchProcess("FatControl") Then
            BackgroundWorker.RunWorkerAsync()
            Exit Function
        End If

        If My.Settings.User = "" Then
            MessageBox.Show(SearchTxt("frmMain@Msgbox7"), strPN, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Function
        End If

        Me.Cursor = Cursors.WaitCursor
        ' The password is kept encrypted in settings and decrypted only to build the login
        ' request.
        resposta = ParseLoginRequest(My.Settings.User, Decrypt(My.Settings.Password, "ENCRYPTION_KEY_PLACEHOLDER"))

        ' A reply of exactly two characters is an error code. For example, "-2" shows Msgbox9, and
        ' an unlisted code such as "-9" is appended to Msgbox12.
        If resposta.Length = 2 Then
            If resposta = "-1" Or resposta = "-3" Then
                MessageBox.Show(SearchTxt("frmMain@Msgbox8"), strPN, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf resposta = "-2" Then
                MessageBox.Show(SearchTxt("frmMain@Msgbox9"), strPN, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf resposta = "-4" Then
                MessageBox.Show(SearchTxt("frmMain@Msgbox10"), strPN, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ElseIf resposta = "-5" Then
                MessageBox.Show(SearchTxt("frmMain@Msgbox11"), strPN, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                MessageBox.Show(SearchTxt("frmMain@Msgbox12") & resposta, strPN, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        Else

            ' A success reply is pipe-delimited and must have at least six fields. Fields 1 to 4
            ' go into the start command, and field 5, when not empty, is shown as a balloon.
            parameters = resposta.Split("|"c)

            If parameters(5) <> "" Then
                NotifyIcon.BalloonTipIcon = ToolTipIcon.Info
                NotifyIcon.BalloonTipTitle = SearchTxt("frmMain@Msgbox13")
                NotifyIcon.BalloonTipText = parameters(5)
                NotifyIcon.Visible = True
                NotifyIcon.ShowBalloonTip(1000)
            End If

            ' DebugWindow is a string setting, so only the exact text "True" turns debugging on.
            oCBFS.Debug = (My.Settings.DebugWindow = "True")

            oCBFS.strPath = Application.StartupPath & "\"

            ' When no folder is set, it defaults to Documents\SylaVo and is written back into
            ' the settings.
            If My.Settings.ExNodePath = "" Then
                My.Settings.ExNodePath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) & "\SylaVo"
            End If

            ' For example, drive "S:", folder C:\Docs\SylaVo and fields a b c d give: start S:
            ' "C:\Docs\SylaVo" a b c d. The folder is quoted because it may contain spaces.
            oCBFS.strParameters = "start " & My.Settings.DriverLetter & " """ & My.Settings.ExNodePath & """ " & parameters(1) & " " & parameters(2) & " " & parameters(3) & " " & parameters(4)

            BackgroundWorker.RunWorkerAsync()

            ExecMountUnmount = True

            Exit Function
        End If
        Me.Cursor = Cursors.Default

    End Function


    ''' <summary>
    ''' This runs on a worker thread, so it calls only oCBFS and leaves the controls alone.
    ''' </summary>
    Private Sub BackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker.DoWork

        oCBFS.MountUnmount()

    End Sub

    Private Sub BackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker.RunWorkerCompleted

        ' Status 1 switches to Logout with the enabled icon, and 2 switches back to Login. For -1
        ' the UI resets and UnMount is called. Any other value leaves the menu and icon unchanged.
        If oCBFS.Status = 1 Then
            StartToolStripMenuItem.Text = "Logout"
            NotifyIcon.Icon = m_icoEnabled
        ElseIf oCBFS.Status = 2 Then
            StartToolStripMenuItem.Text = "Login"
            NotifyIcon.Icon = m_icoDisabled
        ElseIf oCBFS.Status = -1 Then
            StartToolStripMenuItem.Text = "Login"
            NotifyIcon.Icon = m_icoDisabled
            oCBFS.UnMount()
        End If

        ' Restores the cursor that ExecMountUnmount set to wait before starting the worker.
        Me.Cursor = Cursors.Default
        Application.DoEvents()

    End Sub

    Private Sub NotifyIcon_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' A right click opens the tray icon's context menu explicitly.
            NotifyIcon.ContextMenuStrip.Show()
        End If
    End Sub

    Private Sub ConfiguracoesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConfiguracoesToolStripMenuItem.Click
        frmSettings.Show()
    End Sub

    Private Sub AjudaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AjudaToolStripMenuItem.Click
        ' Opens the help forum in the default browser.
        System.Diagnostics.Process.Start("http://www.cloudvault.example/forum")
    End Sub

    Private Sub ConsigaMaisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConsigaMaisToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.cloudvault.example/mais.php")
    End Sub

End Class
