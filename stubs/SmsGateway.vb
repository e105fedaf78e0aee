' Replacement for the SMS gateways the program calls over HTTP (SMSBarato, SMSLegal, LocaSMS, COMTELE; see
' modJalnenex.ServicosSMS.vb and modJalnenex.SMS.vb): a small HttpListener server on this machine, at the address of the
' My.Settings Endereco*SMS* entries (http://127.0.0.1:8087/ by default). It keeps every request it gets
' (path, query and form values) in Pedidos and answers as the callers read it: "OK" to a message sent and
' a balance of 100 messages ("OK 100" for SMSLegal); LocaSMS gets the JSON of a locasms ("SUCESSO", 100).
Public Class SmsGateway
    Implements IDisposable

    Public ReadOnly Pedidos As New List(Of Specialized.NameValueCollection)
    Private ReadOnly ouvinte As New Net.HttpListener

    ''' <summary>Starts answering at pEndereco, e.g. "http://127.0.0.1:8087/".</summary>
    Public Sub New(ByVal pEndereco As String)
        ouvinte.Prefixes.Add(pEndereco)
        ouvinte.Start()
        ouvinte.BeginGetContext(AddressOf Atender, Nothing)
    End Sub

    Private Sub Atender(ByVal pResultado As IAsyncResult)
        Dim contexto As Net.HttpListenerContext
        Try
            contexto = ouvinte.EndGetContext(pResultado)
        Catch ex As Exception
            Exit Sub    ' closed
        End Try
        ouvinte.BeginGetContext(AddressOf Atender, Nothing)

        Dim valores As New Specialized.NameValueCollection(contexto.Request.QueryString)
        If contexto.Request.HasEntityBody Then
            Using leitor As New IO.StreamReader(contexto.Request.InputStream)
                valores.Add(Web.HttpUtility.ParseQueryString(leitor.ReadToEnd))
            End Using
        End If
        Dim caminho As String = contexto.Request.Url.AbsolutePath
        valores("caminho") = caminho
        SyncLock Pedidos
            Pedidos.Add(valores)
        End SyncLock

        Dim resposta As String = If(caminho.Contains("saldo") Or caminho.Contains("credits"), "100", "OK")
        If caminho.StartsWith("/smslegal") Then
            resposta = If(valores("ta") = "cr", "OK 100", "OK")
        ElseIf caminho.StartsWith("/locasms") Then
            resposta = "{""status"":1,""data"":""100"",""msg"":""SUCESSO""}"
        End If
        Dim bytes As Byte() = Text.Encoding.UTF8.GetBytes(resposta)
        contexto.Response.ContentLength64 = bytes.Length
        contexto.Response.OutputStream.Write(bytes, 0, bytes.Length)
        contexto.Response.Close()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ouvinte.Close()
    End Sub

End Class
