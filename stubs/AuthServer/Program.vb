' Stand-in for the SylaVo sign-in server (http://auth.example/login.php), which is not rebuilt here.
' "AuthServer <port>" listens on 127.0.0.1 and answers GET /login.php?login=<user>|<password>|<version>
' in ISO-8859-1: -1 for an unknown login, -3 for a wrong password, else
' "<login>|f1|f2|f3|f4|<message>". Accounts come from accounts.txt beside it, one a line:
' login|password|f1|f2|f3|f4|message. SylaVo reaches it as its HTTP proxy, so the request line
' carries the whole URL.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Program

    Sub Main(ByVal args() As String)
        Dim accounts() As String = IO.File.ReadAllLines(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "accounts.txt"), Encoding.UTF8)
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("AuthServer: listening on 127.0.0.1:" & args(0))

        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Dim reader As New IO.StreamReader(stream, Encoding.ASCII)
                Dim requestLine As String = reader.ReadLine()
                Do While reader.ReadLine() <> ""
                Loop
                Dim body() As Byte = Encoding.GetEncoding("ISO-8859-1").GetBytes(Answer(requestLine, accounts))
                Dim head() As Byte = Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Type: text/plain; charset=ISO-8859-1" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                stream.Write(head, 0, head.Length)
                stream.Write(body, 0, body.Length)
            End Using
        Loop
    End Sub

    Private Function Answer(ByVal requestLine As String, ByVal accounts() As String) As String
        ' The login parameter ends at the next "&"; its value is then decoded as a web server does.
        Dim query As String = requestLine.Split(" "c)(1)
        Dim value As String = query.Substring(query.IndexOf("login=") + 6).Split("&"c)(0)
        Dim login() As String = Uri.UnescapeDataString(value.Replace("+", " ")).Split("|"c)
        Console.WriteLine("AuthServer: login of " & login(0))

        For Each account As String In accounts
            Dim fields() As String = account.Split("|"c)
            If fields(0) = login(0) Then
                If fields(1) <> login(1) Then
                    Return "-3"
                End If
                Return String.Join("|", fields(0), fields(2), fields(3), fields(4), fields(5), fields(6))
            End If
        Next
        Return "-1"
    End Function

End Module
