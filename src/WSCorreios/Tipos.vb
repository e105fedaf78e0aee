' Message and fault types named by the AtendeCliente contract in Reference.vb that no file held.
' No code of the program reads or writes their contents, so they carry no members: each request and
' response is the wrapped body element of its operation, and each fault is a detail type for
' XmlSerializer.
Namespace WSCorreios

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class SQLException
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class Exception
    End Class

    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Partial Public Class ErroMontagemRelatorio
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaServicosAdicionaisAtivos", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaServicosAdicionaisAtivos
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaServicosAdicionaisAtivosResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaServicosAdicionaisAtivosResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="fechaPlp", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class fechaPlp
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="fechaPlpResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class fechaPlpResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="calculaTarifaServico", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class calculaTarifaServico
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="calculaTarifaServicoResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class calculaTarifaServicoResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="validaPlp", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class validaPlp
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="validaPlpResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class validaPlpResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="VerificaSeTodosObjetosCancelados", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class VerificaSeTodosObjetosCancelados
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="VerificaSeTodosObjetosCanceladosResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class VerificaSeTodosObjetosCanceladosResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="cancelarObjeto", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class cancelarObjeto
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="cancelarObjetoResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class cancelarObjetoResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="pesquisarParametrosPorDescricao", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class pesquisarParametrosPorDescricao
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="pesquisarParametrosPorDescricaoResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class pesquisarParametrosPorDescricaoResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="atualizaPagamentoNaEntrega", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class atualizaPagamentoNaEntrega
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="atualizaPagamentoNaEntregaResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class atualizaPagamentoNaEntregaResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="obterClienteAtualizacao", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class obterClienteAtualizacao
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="obterClienteAtualizacaoResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class obterClienteAtualizacaoResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="verificaDisponibilidadeServico", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class verificaDisponibilidadeServico
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="verificaDisponibilidadeServicoResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class verificaDisponibilidadeServicoResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="fechaPlpVariosServicos", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class fechaPlpVariosServicos
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="fechaPlpVariosServicosResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class fechaPlpVariosServicosResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="geraDigitoVerificadorEtiquetas", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class geraDigitoVerificadorEtiquetas
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="geraDigitoVerificadorEtiquetasResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class geraDigitoVerificadorEtiquetasResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="obterEmbalagemLRS", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class obterEmbalagemLRS
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="obterEmbalagemLRSResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class obterEmbalagemLRSResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="validaEtiquetaPLP", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class validaEtiquetaPLP
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="validaEtiquetaPLPResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class validaEtiquetaPLPResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaServicosValorDeclarado", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaServicosValorDeclarado
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaServicosValorDeclaradoResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaServicosValorDeclaradoResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="consultaCEP", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class consultaCEP
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="consultaCEPResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class consultaCEPResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="integrarUsuarioScol", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class integrarUsuarioScol
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="integrarUsuarioScolResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class integrarUsuarioScolResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="pesquisarDimensoesServico", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class pesquisarDimensoesServico
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="pesquisarDimensoesServicoResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class pesquisarDimensoesServicoResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="pesquisarEmbalagensPorServico", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class pesquisarEmbalagensPorServico
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="pesquisarEmbalagensPorServicoResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class pesquisarEmbalagensPorServicoResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="atualizaRemessaAgrupada", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class atualizaRemessaAgrupada
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="atualizaRemessaAgrupadaResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class atualizaRemessaAgrupadaResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="solicitaPLP", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class solicitaPLP
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="solicitaPLPResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class solicitaPLPResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="getStatusCartaoPostagem", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class getStatusCartaoPostagem
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="getStatusCartaoPostagemResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class getStatusCartaoPostagemResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="verificaModalTransporte", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class verificaModalTransporte
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="verificaModalTransporteResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class verificaModalTransporteResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaDataAtual", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaDataAtual
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaDataAtualResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaDataAtualResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaTarifaVale", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaTarifaVale
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaTarifaValeResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaTarifaValeResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="validarPostagemSimultanea", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class validarPostagemSimultanea
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="validarPostagemSimultaneaResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class validarPostagemSimultaneaResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="getStatusPLP", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class getStatusPLP
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="getStatusPLPResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class getStatusPLPResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="pesquisarServicosAdicionais", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class pesquisarServicosAdicionais
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="pesquisarServicosAdicionaisResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class pesquisarServicosAdicionaisResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaServicosXServicosAdicionais", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaServicosXServicosAdicionais
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaServicosXServicosAdicionaisResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaServicosXServicosAdicionaisResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="cancelarPedidoScol", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class cancelarPedidoScol
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="cancelarPedidoScolResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class cancelarPedidoScolResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="bloquearObjeto", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class bloquearObjeto
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="bloquearObjetoResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class bloquearObjetoResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaContrato", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaContrato
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaContratoResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaContratoResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="solicitaEtiquetas", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class solicitaEtiquetas
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="solicitaEtiquetasResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class solicitaEtiquetasResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="solicitaXmlPlp", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class solicitaXmlPlp
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="solicitaXmlPlpResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class solicitaXmlPlpResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="validarPostagemReversa", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class validarPostagemReversa
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="validarPostagemReversaResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class validarPostagemReversaResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaCliente", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaCliente
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaClienteResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaClienteResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaPagamentoEntrega", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaPagamentoEntrega
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaPagamentoEntregaResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaPagamentoEntregaResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="solicitarPostagemScol", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class solicitarPostagemScol
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="solicitarPostagemScolResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class solicitarPostagemScolResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaServicos", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaServicos
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaServicosResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaServicosResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="obterMensagemParametrizada", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class obterMensagemParametrizada
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="obterMensagemParametrizadaResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class obterMensagemParametrizadaResponse
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaOpcoes", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaOpcoes
    End Class

    <System.ServiceModel.MessageContractAttribute(WrapperName:="buscaOpcoesResponse", WrapperNamespace:="http://cliente.bean.master.sigep.bsb.correios.com.br/", IsWrapped:=true)>  _
    Partial Public Class buscaOpcoesResponse
    End Class

End Namespace
