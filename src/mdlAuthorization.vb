Imports System.Net
Imports System.IO
Imports System.Text

Module mdlAuthorization

    Function ParseLoginRequest(ByRef strLogin As String, ByVal strSenha As String) As String

        Try

            Dim Stream As Stream
            Dim StreamReader As StreamReader
            Dim RequestString As String
            Dim RequestObj As WebRequest
            Dim ResponseObj As WebResponse
            Dim DefaultEncoding As Encoding

            RequestString = "http://auth.example/login.php?login=" _
            & Uri.EscapeDataString(strLogin) & "|" & Uri.EscapeDataString(strSenha) & "|" & Application.ProductVersion.Replace(".", "")

            ' Configura a requisição do objeto com a string passada
            RequestObj = WebRequest.Create(RequestString)

            ' Passa a requisição para o webserver e obtém a resposta
            ResponseObj = RequestObj.GetResponse

            ' Instancia o objeto stream com o response stream 
            ' para podermos lê-los na próxima linha
            Stream = ResponseObj.GetResponseStream

            ' Cria um StreamReader para ler o conteudo do stream
            DefaultEncoding = Encoding.GetEncoding("ISO-8859-1")
            StreamReader = New StreamReader(Stream, DefaultEncoding)

            ' retorna a string
            ParseLoginRequest = StreamReader.ReadToEnd

            ' FECHAMENTO DO STREAM
            StreamReader.Close()
            Stream.Close()

        Catch ex As Exception

            Return "-5"

        End Try

    End Function

End Module
