Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(CollectionBehavior.CollectionPerAssembly)>

Module Helpers

    Public Const PasswordKey As String = "ENCRYPTION_KEY_PLACEHOLDER"
    Public Const VCRuntimeKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\VisualStudio\14.0\VC\Runtimes\x86"
    Public Const DriverKey As String = "SYSTEM\CurrentControlSet\Services\cbfs"
    Public ReadOnly LogFile As String = Application.StartupPath & "/logs/error.log"

    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private ui As Thread

    ''' <summary>
    ''' Runs the steps on one thread kept for the forms, as the program's UI thread (My.Forms and
    ''' Mono's Windows Forms bind to it), from the default settings. The forms are disposed
    ''' afterwards, not closed, since closing frmMain ends the process.
    ''' </summary>
    Sub OnUIThread(ByVal steps As Action)
        If ui Is Nothing Then
            ui = New Thread(Sub()
                                For Each item As Action In work.GetConsumingEnumerable()
                                    item()
                                Next
                            End Sub)
            ui.IsBackground = True
            ui.SetApartmentState(ApartmentState.STA)
            ui.Start()
        End If

        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        work.Add(Sub()
                     Try
                         SylaVo.My.Settings.Reset()
                         steps()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                             f.Dispose()
                         Next
                         SylaVo.My.Forms.frmMain = Nothing
                         SylaVo.My.Forms.frmLogon = Nothing
                         SylaVo.My.Forms.frmSettings = Nothing
                         SylaVo.My.Forms.frmAbout = Nothing
                         ' Mono still holds messages for the disposed forms: let them fail here.
                         For flush As Integer = 1 To 10
                             Try
                                 Application.DoEvents()
                             Catch ex As ObjectDisposedException
                             End Try
                         Next
                         done.Set()
                     End Try
                 End Sub)
        done.Wait()
        If failure IsNot Nothing Then
            Throw New Exception(failure.ToString())
        End If
    End Sub

    ' Pumps the UI thread's messages until the condition holds, for 15 seconds at most.
    Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddSeconds(15)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    ' Runs the steps, closes the message box that they show and returns its text.
    Function MessageBoxText(ByVal steps As Action) As String
        Dim text As String = Nothing
        Dim timer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                       text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                                       box.Close()
                                   Next
                               End Sub
        timer.Start()
        steps()
        timer.Dispose()
        Return text
    End Function

    ' Calls one of the form's private event handlers as the event would.
    Sub Raise(ByVal form As Form, ByVal handler As String, ByVal e As EventArgs)
        form.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, {form, e})
    End Sub

    Function LogLines(ByVal part As String) As Integer
        Return If(IO.File.Exists(LogFile), IO.File.ReadAllLines(LogFile).Count(Function(l) l.Contains(part)), 0)
    End Function

    ' Starts the sign-in stand-in on a free port and makes it the program's HTTP proxy.
    Function StartAuthServer() As Process
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        Dim info As New ProcessStartInfo("mono", """" & Application.StartupPath & "/AuthServer.exe"" " & port)
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        StartAuthServer = Process.Start(info)
        StartAuthServer.StandardOutput.ReadLine()
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & port)
    End Function

    ' Starts the program's main form where the Visual C++ runtime is installed.
    Function ShowMain() As frmMain
        Microsoft.Win32.Registry.SetValue(VCRuntimeKey, "Installed", 1)
        ShowMain = SylaVo.My.Forms.frmMain
        ShowMain.Show()
    End Function

    Sub SaveLogin(ByVal user As String, ByVal password As String)
        SylaVo.My.Settings.User = user
        SylaVo.My.Settings.Password = SylaVo.Encrypt(password, PasswordKey)
    End Sub

End Module
