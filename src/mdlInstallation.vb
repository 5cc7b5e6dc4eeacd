Imports System.IO
Imports Microsoft.Win32
Imports CallbackFS

Module mdlInstallation

    ' The product name under which the CBFS driver is installed, and its driver package beside the exe.
    Private Const CBFSProduct As String = "SylaVo"
    Private Const CBFSPackage As String = "cbfs.cab"

    Public Function UpdateDriverStatus(ByVal driverModule As Integer) As String
        If CallbackFileSystem.GetModuleStatus(CBFSProduct, driverModule) Then
            Return "Driver instalado"
        End If
        Return "Driver não instalado"
    End Function

    ''' <summary>
    ''' Installs the CBFS driver from its package. True when Windows must restart; False when it
    ''' need not or when the install failed (logged).
    ''' </summary>
    Public Function Install_CBFS(ByVal strPath As String) As Boolean
        Dim rebootNeeded As Boolean

        Try
            CallbackFileSystem.Install(strPath & CBFSPackage, CBFSProduct, 1, rebootNeeded)
            WriteLog("INFO", "mdlInstallation", "Install_CBFS", "CBFS driver installed.")
        Catch ex As Exception
            WriteLog("ERROR", "mdlInstallation", "Install_CBFS", "CBFS driver install failed: " & ex.Message)
        End Try
        Return rebootNeeded
    End Function

    Public Function CheckJavaInstallation() As Boolean
        Dim info As New ProcessStartInfo("java", "-version")
        info.UseShellExecute = False
        info.CreateNoWindow = True
        info.RedirectStandardError = True

        Try
            Using java As Process = Process.Start(info)
                java.StandardError.ReadToEnd()
                java.WaitForExit()
                If java.ExitCode = 0 Then
                    Return True
                End If
            End Using
        Catch ex As Exception
        End Try
        WriteLog("ERROR", "mdlInstallation", "CheckJavaInstallation", "No Java runtime answers ""java -version"".")
        Return False
    End Function

    ' FatControl must stand beside SylaVo.exe, where clsCBFS starts it.
    Public Function Install_FatControl() As Boolean
        Return File.Exists(Application.StartupPath & "\FatControl.exe")
    End Function

    ' The value that the Visual C++ runtime's installer writes.
    Public Function CheckVCRedistInstallation() As Boolean
        Return Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\VisualStudio\14.0\VC\Runtimes\x86", "Installed", 0) = 1
    End Function

End Module
