Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Module mdlFunctions

    Public strPN As String = "SylaVo Beta " & Application.ProductVersion

    ''' <summary>
    ''' The text of a key such as "frmMain@Msgbox1" in the language of My.Settings.Language, read from
    ''' the "key=text" lines of lang\&lt;language&gt;.txt beside the exe. No language means Português.
    ''' </summary>
    Public Function SearchTxt(ByVal key As String) As String
        Dim language As String = IIf(My.Settings.Language = "", "Português", My.Settings.Language)

        For Each line As String In File.ReadAllLines(Application.StartupPath & "\lang\" & language & ".txt")
            If line.StartsWith(key & "=") Then
                Return line.Substring(key.Length + 1)
            End If
        Next
        Return key
    End Function

    ' Triple DES keyed by the MD5 hash of the key; the output is Base64 so it can be kept in My.Settings.
    Private Function Cipher(ByVal key As String) As SymmetricAlgorithm
        Cipher = New TripleDESCryptoServiceProvider
        Cipher.Key = New MD5CryptoServiceProvider().ComputeHash(Encoding.UTF8.GetBytes(key))
        Cipher.Mode = CipherMode.ECB
    End Function

    Public Function Encrypt(ByVal text As String, ByVal key As String) As String
        Dim data() As Byte = Encoding.UTF8.GetBytes(text)
        Return Convert.ToBase64String(Cipher(key).CreateEncryptor().TransformFinalBlock(data, 0, data.Length))
    End Function

    Public Function Decrypt(ByVal text As String, ByVal key As String) As String
        Dim data() As Byte = Convert.FromBase64String(text)
        Return Encoding.UTF8.GetString(Cipher(key).CreateDecryptor().TransformFinalBlock(data, 0, data.Length))
    End Function

    ''' <summary>
    ''' How many processes of that name run. Mono names every other managed process after its
    ''' runtime, so for those the program that the runtime runs counts.
    ''' </summary>
    Public Function SearchProcess(ByVal name As String) As Integer
        Dim count As Integer
        For Each p As Process In Process.GetProcesses()
            If Runs(p, name) Then
                count += 1
            End If
        Next
        Return count
    End Function

    Private Function Runs(ByVal p As Process, ByVal name As String) As Boolean
        Try
            If p.ProcessName = name Then
                Return True
            ElseIf p.ProcessName.StartsWith("mono") Then
                For Each arg As String In File.ReadAllText("/proc/" & p.Id & "/cmdline").Split(Chr(0)).Skip(1)
                    If Not arg.StartsWith("-") Then
                        Return Path.GetFileNameWithoutExtension(arg.Replace("\"c, "/"c)) = name
                    End If
                Next
            End If
        Catch ex As Exception
            ' The process ended meanwhile.
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Appends the text to the file, making its folder when missing. False when it cannot be written.
    ''' </summary>
    Public Function CheckAccessRights(ByVal file As String, ByVal text As String) As Boolean
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            IO.File.AppendAllText(file, text)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub WriteLog(ByVal level As String, ByVal form As String, ByVal method As String, ByVal message As String)
        CheckAccessRights(Application.StartupPath & "\logs\error.log", String.Format("{0:yyyy-MM-dd HH:mm:ss} [{1}] {2}.{3}: {4}", Now, level, form, method, message) & vbCrLf)
    End Sub

    ''' <summary>
    ''' Tells the user that Windows must be restarted before SylaVo can go on; it restarts nothing.
    ''' </summary>
    Public Sub AskForReboot()
        MessageBox.Show(SearchTxt("frmMain@Msgbox14"), strPN, MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

End Module
