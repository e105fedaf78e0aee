''' <summary>
''' Envio de SMS pelas funções que as telas chamam (enviarSMSVia_*), recebido pela substituta dos serviços
''' (stubs/SmsGateway.vb) no endereço das configurações. Essas funções entram no build com modJalnenex.ServicosSMS.vb;
''' enquanto ele está fora, o teste fica de fora (Skip) e as chama por reflexão.
''' </summary>
<Collection("Banco")>
Public Class SmsTests

    Friend Shared ReadOnly Modulo As Type = GetType(clsDados).Assembly.GetType("Jalnenex.modJalnenex")

    Public Sub New(banco As BancoDeTeste)
    End Sub

    <TeoriaSeExiste("enviarSMSVia_SMSbarato")>
    <InlineData("enviarSMSVia_SMSbarato", "CHAVE1", "/smsbarato/enviar", "OK")>
    <InlineData("enviarSMSVia_SMSLegal", Nothing, "/smslegal/", "OK")>
    <InlineData("enviarSMSVia_LocaSMS", "msg", "/locasms/enviar", "SUCESSO")>
    Public Sub SmsEnviadoChegaAoServico(funcao As String, terceiro As String, caminho As String, retorno As String)
        Dim endereco As New Uri(Global.Jalnenex.My.MySettings.Default.EnderecoEnvioSMSBarato)
        Using servico As New SmsGateway(endereco.GetLeftPart(UriPartial.Authority) & "/")
            Dim telefones As String() = {"11987654321", "11912345678", "11955554444"}  ' a tela envia um a cada cliente
            For Each telefone As String In telefones
                Dim argumentos As Object() = If(terceiro Is Nothing, {telefone, "Seus exames estao prontos"}, {telefone, "Seus exames estao prontos", terceiro})
                Assert.Equal(retorno, Modulo.GetMethod(funcao).Invoke(Nothing, argumentos))
            Next

            Assert.Equal(telefones.Length, servico.Pedidos.Count)
            For i As Integer = 0 To telefones.Length - 1
                Dim pedido As Specialized.NameValueCollection = servico.Pedidos(i)
                Assert.Equal(caminho, pedido("caminho"))
                Dim valores = pedido.AllKeys.SelectMany(Function(k) pedido.GetValues(k))
                Assert.Contains(telefones(i), valores)
                Assert.Contains("Seus exames estao prontos", valores)
            Next
        End Using
    End Sub

End Class

''' <summary>Teoria que fica de fora (Skip) enquanto a função pFuncao de modJalnenex não está no build.</summary>
Public Class TeoriaSeExisteAttribute
    Inherits TheoryAttribute

    Public Sub New(pFuncao As String)
        If SmsTests.Modulo.GetMethod(pFuncao) Is Nothing Then Skip = pFuncao & " entra no build com modJalnenex.ServicosSMS.vb"
    End Sub
End Class
