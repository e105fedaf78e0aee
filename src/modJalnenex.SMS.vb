' Envio de SMS e consulta de saldo pelos serviços escolhidos em parâmetros. Cada função passa aos clientes
' HTTP de modJalnenex.ServicosSMS.vb (enviarSMSBarato, enviarSMSLegal, enviarLocaSMS) com o endereço montado a partir do
' seu modelo em My.Settings.
Partial Module modJalnenex

    ''' <summary>Usuário e senha gravados em parâmetros para o serviço de SMS pIndice (1 SMSBarato, 2 SMSLegal, 3 LocaSMS).</summary>
    Private Sub UsuarioSenhaSMS(ByVal pIndice As Integer, ByRef pUsuario As String, ByRef pSenha As String)
        Dim p As New clnParametros
        p.Buscar("idparametro", 1)
        Select Case pIndice
            Case 1
                pUsuario = p.usuariosms1 : pSenha = UnEncryptStr(p.senhausuariosms1, "CAT")
            Case 2
                pUsuario = p.usuariosms2 : pSenha = UnEncryptStr(p.senhausuariosms2, "CAT")
            Case Else
                pUsuario = p.usuariosms3 : pSenha = UnEncryptStr(p.senhausuariosms3, "CAT")
        End Select
        If pUsuario Is Nothing Then pUsuario = ""
        If pSenha Is Nothing Then pSenha = ""
    End Sub

    ''' <summary>O modelo de endereço pModelo (My.Settings) com os valores, codificados para URL, nos lugares {0}, {1}...</summary>
    Private Function EnderecoSMS(ByVal pModelo As String, ByVal ParamArray pValores() As String) As String
        Return String.Format(pModelo, pValores.Select(Function(v) CObj(Uri.EscapeDataString(If(v, "")))).ToArray)
    End Function

    ''' <summary>Envia pMensagem a pTelefone pelo SMSBarato com a chave pChave; devolve a resposta do serviço.</summary>
    Public Function enviarSMSVia_SMSbarato(ByVal pTelefone As String, ByVal pMensagem As String, ByVal pChave As String) As String
        Dim vUsuario As String = "", vSenha As String = ""
        UsuarioSenhaSMS(1, vUsuario, vSenha)
        Return enviarSMSBarato("GET", vUsuario, vSenha, EnderecoSMS(My.Settings.EnderecoEnvioSMSBarato, pChave, pTelefone, pMensagem))
    End Function

    ''' <summary>Saldo de mensagens do SMSBarato na chave pChave; vazio quando o serviço não responde.</summary>
    Public Function consultarSaldoSMSVia_SMSbarato(ByVal pChave As String) As String
        Dim vUsuario As String = "", vSenha As String = ""
        UsuarioSenhaSMS(1, vUsuario, vSenha)
        Return enviarSMSBarato("GET", vUsuario, vSenha, EnderecoSMS(My.Settings.EnderecoSaldoSMSBarato, pChave))
    End Function

    ''' <summary>Envia pMensagem a pTelefone pelo SMSLegal com o usuário e a senha de parâmetros; devolve a resposta.</summary>
    Public Function enviarSMSVia_SMSLegal(ByVal pTelefone As String, ByVal pMensagem As String) As String
        Dim vUsuario As String = "", vSenha As String = ""
        UsuarioSenhaSMS(2, vUsuario, vSenha)
        Return enviarSMSLegal(pTelefone, vUsuario, vSenha, pMensagem, "pv")
    End Function

    ''' <summary>Pedido ao LocaSMS no modelo pModelo ({0} usuário, {1} senha de parâmetros, depois pValores); a resposta JSON num locasms.</summary>
    Private Function PedidoLocaSMS(ByVal pModelo As String, ByVal ParamArray pValores() As String) As locasms
        Dim vUsuario As String = "", vSenha As String = ""
        UsuarioSenhaSMS(3, vUsuario, vSenha)
        Dim vJson As String = enviarLocaSMS("GET", vUsuario, vSenha, EnderecoSMS(pModelo, {vUsuario, vSenha}.Concat(pValores).ToArray))
        If vJson = "" Then Return New locasms
        Return New Web.Script.Serialization.JavaScriptSerializer().Deserialize(Of locasms)(vJson)
    End Function

    ''' <summary>Envia pMensagem a pTelefone pelo LocaSMS; devolve o campo pRetorno da resposta ("msg": "SUCESSO" quando enviou; "data"; "status").</summary>
    Public Function enviarSMSVia_LocaSMS(ByVal pTelefone As String, ByVal pMensagem As String, ByVal pRetorno As String) As String
        Dim vResposta As locasms = PedidoLocaSMS(My.Settings.EnderecoEnvioLocaSMS, pTelefone, pMensagem)
        Select Case pRetorno.ToLower
            Case "data"
                Return vResposta.data
            Case "status"
                Return vResposta.status.ToString
            Case Else
                Return vResposta.msg
        End Select
    End Function

    ''' <summary>Saldo de mensagens do LocaSMS; vazio quando o serviço não responde.</summary>
    Public Function consultarSaldoSMSVia_LocaSMS() As String
        Return PedidoLocaSMS(My.Settings.EnderecoSaldoLocaSMS).data
    End Function

End Module
