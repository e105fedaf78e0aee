' Defines the client side of a SOAP service contract in which each interface method stands for one
' remote operation, taking one request wrapper object and returning one response wrapper, both
' from this namespace. A WCF channel or ClientBase typed to this interface serializes every call
' with XmlSerializer and sends it with an empty action. Faults the contract declares come back as
' FaultException(Of T), and any others come back as plain FaultException. The enumerations below
' are XML types in the service's namespace, written on the wire by their member names because none
' carries an XmlEnum override. Option Strict On means any value taken from a response must be
' converted explicitly.
Option Strict On
Option Explicit On


Namespace WSCorreios
    
    ''' <summary>
    ''' ConfigurationName is the key that a client endpoint's contract setting must match, so
    ''' renaming the interface leaves configuration working while changing this string breaks it.
    ''' Namespace sets the contract's XML namespace. The fully qualified Jalnenex.WSCorreios names
    ''' below show that this namespace sits under the project's root namespace, which is how other
    ''' code reaches these types.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/", ConfigurationName:="WSCorreios.AtendeCliente")>  _
    Public Interface AtendeCliente
        
        ''' <summary>
        ''' Returns one response wrapper, whose content MessageParameter names return. Two detail
        ''' types are declared: SQLException, and a String named SigepClienteException. Catch
        ''' FaultException(Of SQLException) and FaultException(Of String) before plain
        ''' FaultException, because both generic forms derive from it and a base handler placed
        ''' first would take them all.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(SQLException), Action:="", Name:="SQLException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buscaServicosAdicionaisAtivos(ByVal request As Jalnenex.WSCorreios.buscaServicosAdicionaisAtivos) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.buscaServicosAdicionaisAtivosResponse
        
        ''' <summary>
        ''' Action is empty on this and every other operation in the contract, so the action value
        ''' never tells one call from another, and ReplyAction * accepts a reply whatever its
        ''' action. Both faults here have detail type String, so the caught exception type cannot
        ''' tell AutenticacaoException from SigepClienteException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function fechaPlp(ByVal request As Jalnenex.WSCorreios.fechaPlp) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.fechaPlpResponse
        
        ''' <summary>
        ''' Inside this namespace, Jalnenex.WSCorreios.Exception hides System.Exception, which is
        ''' why it is written fully qualified. An unqualified Exception here would bind to the proxy
        ''' type. The authentication and client faults both carry a String, so one catch of
        ''' FaultException(Of String) receives either.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(Jalnenex.WSCorreios.Exception), Action:="", Name:="Exception"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function calculaTarifaServico(ByVal request As Jalnenex.WSCorreios.calculaTarifaServico) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.calculaTarifaServicoResponse
        
        ''' <summary>
        ''' SupportFaults true makes fault details go through XmlSerializer as well, matching the
        ''' message bodies; with it off, the String details of these two faults would be read by
        ''' DataContractSerializer instead.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function validaPlp(ByVal request As Jalnenex.WSCorreios.validaPlp) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.validaPlpResponse
        
        ''' <summary>
        ''' Only the SigepClienteException fault is declared, so an authentication fault sent here
        ''' arrives untyped, as plain FaultException. Like every operation in this contract it is
        ''' not one-way, so the call blocks for the reply, and once the binding's send timeout
        ''' passes it throws TimeoutException rather than a fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function VerificaSeTodosObjetosCancelados(ByVal request As Jalnenex.WSCorreios.VerificaSeTodosObjetosCancelados) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.VerificaSeTodosObjetosCanceladosResponse
        
        ''' <summary>
        ''' Besides the two String faults, this operation can raise the
        ''' Jalnenex.WSCorreios.Exception fault. Catch FaultException(Of
        ''' Jalnenex.WSCorreios.Exception) for it, written fully qualified because the unqualified
        ''' name hides System.Exception here.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(Jalnenex.WSCorreios.Exception), Action:="", Name:="Exception"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function cancelarObjeto(ByVal request As Jalnenex.WSCorreios.cancelarObjeto) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.cancelarObjetoResponse
        
        ''' <summary>
        ''' No fault contract is declared, so any SOAP fault from this operation surfaces as
        ''' non-generic FaultException. Its detail is not deserialized, but CreateMessageFault gives
        ''' access to the raw fault for inspection.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function pesquisarParametrosPorDescricao(ByVal request As Jalnenex.WSCorreios.pesquisarParametrosPorDescricao) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.pesquisarParametrosPorDescricaoResponse
        
        ''' <summary>
        ''' Same SQLException and String pair as buscaServicosAdicionaisAtivos. SQLException is
        ''' written unqualified, and VB resolves names without regard to case, so it binds to the
        ''' nearest visible type of that name, with members of the enclosing namespaces taking
        ''' precedence over imported ones.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(SQLException), Action:="", Name:="SQLException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function atualizaPagamentoNaEntrega(ByVal request As Jalnenex.WSCorreios.atualizaPagamentoNaEntrega) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.atualizaPagamentoNaEntregaResponse
        
        ''' <summary>
        ''' Since the two String faults share a detail type, code that must react differently to
        ''' each has to look at the fault itself, for example its Code or Reason, or the raw detail
        ''' read through CreateMessageFault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function obterClienteAtualizacao(ByVal request As Jalnenex.WSCorreios.obterClienteAtualizacao) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.obterClienteAtualizacaoResponse
        
        ''' <summary>
        ''' WCF forbids adding other parameters beside a message-contract parameter. If the wrapper
        ''' here is one, any new input belongs inside the request wrapper type rather than as a
        ''' second argument. Faults are the authentication and client String pair.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function verificaDisponibilidadeServico(ByVal request As Jalnenex.WSCorreios.verificaDisponibilidadeServico) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.verificaDisponibilidadeServicoResponse
        
        ''' <summary>
        ''' Declares the same two String faults as fechaPlp, so a FaultException(Of String) handler
        ''' written for fechaPlp handles this call without change.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function fechaPlpVariosServicos(ByVal request As Jalnenex.WSCorreios.fechaPlpVariosServicos) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.fechaPlpVariosServicosResponse
        
        ''' <summary>
        ''' FaultException derives from CommunicationException, so when both are caught the
        ''' FaultException handlers must come first. Otherwise the two String faults declared here
        ''' would land in the general communication handler.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function geraDigitoVerificadorEtiquetas(ByVal request As Jalnenex.WSCorreios.geraDigitoVerificadorEtiquetas) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.geraDigitoVerificadorEtiquetasResponse
        
        ''' <summary>
        ''' Declares SigepClienteException alone. Its detail is a String, so FaultException(Of
        ''' String).Detail holds the service's text directly, while the exception's Message carries
        ''' the fault reason.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function obterEmbalagemLRS(ByVal request As Jalnenex.WSCorreios.obterEmbalagemLRS) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.obterEmbalagemLRSResponse
        
        ''' <summary>
        ''' OperationContract sets no Name, so the method name is the operation name in the contract
        ''' description, and renaming this method renames the operation. Faults are the
        ''' authentication and client String pair.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function validaEtiquetaPLP(ByVal request As Jalnenex.WSCorreios.validaEtiquetaPLP) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.validaEtiquetaPLPResponse
        
        ''' <summary>
        ''' XmlSerializer builds the SQLException detail. That requires the type to be public with a
        ''' parameterless constructor, and only its public writable members are filled. Elements the
        ''' serializer does not recognise are skipped without error.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(SQLException), Action:="", Name:="SQLException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buscaServicosValorDeclarado(ByVal request As Jalnenex.WSCorreios.buscaServicosValorDeclarado) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.buscaServicosValorDeclaradoResponse
        
        ''' <summary>
        ''' Unlike most operations in this contract, this one does not declare
        ''' AutenticacaoException, only the SQLException and SigepClienteException pair. For this
        ''' call, handling written for the String faults therefore covers only the client fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(SQLException), Action:="", Name:="SQLException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function consultaCEP(ByVal request As Jalnenex.WSCorreios.consultaCEP) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.consultaCEPResponse
        
        ''' <summary>
        ''' MessageParameter with Name return fixes the name of the result part, so renaming the
        ''' response wrapper type or this method leaves that name untouched. Faults are the String
        ''' pair.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function integrarUsuarioScol(ByVal request As Jalnenex.WSCorreios.integrarUsuarioScol) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.integrarUsuarioScolResponse
        
        ''' <summary>
        ''' No fault contract is declared. A FaultException(Of String) handler shared with
        ''' neighbouring operations will not catch faults from this one, because they come as plain
        ''' FaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function pesquisarDimensoesServico(ByVal request As Jalnenex.WSCorreios.pesquisarDimensoesServico) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.pesquisarDimensoesServicoResponse
        
        ''' <summary>
        ''' XmlSerializer reads enumerations by member name. If this response, or any other, carries
        ''' a field typed by one of the enums below, and the service sends a name the enum lacks,
        ''' reading the reply fails and the call throws instead of returning.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function pesquisarEmbalagensPorServico(ByVal request As Jalnenex.WSCorreios.pesquisarEmbalagensPorServico) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.pesquisarEmbalagensPorServicoResponse
        
        ''' <summary>
        ''' Same fault pair as buscaServicosAdicionaisAtivos. The two generic handlers may go in
        ''' either order, because FaultException(Of SQLException) and FaultException(Of String) are
        ''' unrelated types, but both must precede FaultException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(SQLException), Action:="", Name:="SQLException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function atualizaRemessaAgrupada(ByVal request As Jalnenex.WSCorreios.atualizaRemessaAgrupada) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.atualizaRemessaAgrupadaResponse
        
        ''' <summary>
        ''' Calls run through a proxy from ChannelFactory(Of AtendeCliente) or a ClientBase over
        ''' this interface. After a communication failure the proxy is faulted: call Abort rather
        ''' than Close, which throws on a faulted channel, and then create a new proxy.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function solicitaPLP(ByVal request As Jalnenex.WSCorreios.solicitaPLP) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.solicitaPLPResponse
        
        ''' <summary>
        ''' An enum field with no value set holds its first member, value 0. For statusCartao that
        ''' is Desconhecido, so an unset card status in any wrapper reads as Desconhecido. Faults
        ''' are the String pair.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getStatusCartaoPostagem(ByVal request As Jalnenex.WSCorreios.getStatusCartaoPostagem) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.getStatusCartaoPostagemResponse
        
        ''' <summary>
        ''' XmlSerializerFormat is applied per operation, not on the interface. A new operation
        ''' added without it would fall back to DataContractSerializer and serialize differently
        ''' from the rest of this contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function verificaModalTransporte(ByVal request As Jalnenex.WSCorreios.verificaModalTransporte) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.verificaModalTransporteResponse
        
        ''' <summary>
        ''' No fault contract is declared, so a service error arrives as plain FaultException. A
        ''' CommunicationException handler also catches it, because FaultException derives from that
        ''' class.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buscaDataAtual(ByVal request As Jalnenex.WSCorreios.buscaDataAtual) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.buscaDataAtualResponse
        
        ''' <summary>
        ''' Same three faults as calculaTarifaServico and cancelarObjeto. A workable handler order
        ''' is FaultException(Of String), then the handler for the Exception type from this
        ''' namespace, then plain FaultException. The first two are unrelated types, and the last
        ''' must follow both.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(Jalnenex.WSCorreios.Exception), Action:="", Name:="Exception"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buscaTarifaVale(ByVal request As Jalnenex.WSCorreios.buscaTarifaVale) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.buscaTarifaValeResponse
        
        ''' <summary>
        ''' IsOneWay stays at its default of false, so the caller waits for a reply even when it
        ''' only needs to know that no fault came back. Faults are the String pair.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function validarPostagemSimultanea(ByVal request As Jalnenex.WSCorreios.validarPostagemSimultanea) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.validarPostagemSimultaneaResponse
        
        ''' <summary>
        ''' Enum members take values in declaration order, so in statusPlp Aberta is 0, Fechada 1
        ''' and Postada 2. The wire carries the names, so reordering the members would change stored
        ''' integers but not messages. Only SigepClienteException is declared.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function getStatusPLP(ByVal request As Jalnenex.WSCorreios.getStatusPLP) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.getStatusPLPResponse
        
        ''' <summary>
        ''' No faults are declared. The response wrapper is returned whole, and under Option Strict
        ''' On each value taken from it into a narrower type needs an explicit conversion.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function pesquisarServicosAdicionais(ByVal request As Jalnenex.WSCorreios.pesquisarServicosAdicionais) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.pesquisarServicosAdicionaisResponse
        
        ''' <summary>
        ''' This is the last operation declaring SQLException. Removing a FaultContract would turn
        ''' its typed faults into plain FaultException and leave catch blocks for FaultException(Of
        ''' SQLException) unused for this call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(SQLException), Action:="", Name:="SQLException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buscaServicosXServicosAdicionais(ByVal request As Jalnenex.WSCorreios.buscaServicosXServicosAdicionais) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.buscaServicosXServicosAdicionaisResponse
        
        ''' <summary>
        ''' Declares the String pair. The caught FaultException(Of String) exposes Detail already
        ''' typed as String, so no conversion is needed under Option Strict.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function cancelarPedidoScol(ByVal request As Jalnenex.WSCorreios.cancelarPedidoScol) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.cancelarPedidoScolResponse
        
        ''' <summary>
        ''' In simNao, S is member 0 and N is member 1, so a simNao field that is never assigned
        ''' holds S. Code wanting N must set it explicitly in any wrapper that uses this enum.
        ''' Faults are the String pair.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function bloquearObjeto(ByVal request As Jalnenex.WSCorreios.bloquearObjeto) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.bloquearObjetoResponse
        
        ''' <summary>
        ''' The declared faults are the two String ones. Adding a fault type means adding a
        ''' FaultContract naming it here, because only declared detail types are deserialized into
        ''' FaultException(Of T).
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buscaContrato(ByVal request As Jalnenex.WSCorreios.buscaContrato) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.buscaContratoResponse
        
        ''' <summary>
        ''' Each call sends the whole request wrapper. XmlSerializer writes public fields and
        ''' read-write properties and leaves out read-only properties, so a value exposed only
        ''' through a getter never reaches the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function solicitaEtiquetas(ByVal request As Jalnenex.WSCorreios.solicitaEtiquetas) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.solicitaEtiquetasResponse
        
        ''' <summary>
        ''' Declares the String pair. In tipoEmbalagem the member names are the wire values, so
        ''' tipoEmbalagem.RL is written as RL and its integer value 2 never appears in a message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function solicitaXmlPlp(ByVal request As Jalnenex.WSCorreios.solicitaXmlPlp) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.solicitaXmlPlpResponse
        
        ''' <summary>
        ''' Declares the String pair. A proxy over this interface can be cast to IClientChannel to
        ''' set OperationTimeout per proxy, which bounds how long this blocking call waits for its
        ''' reply.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function validarPostagemReversa(ByVal request As Jalnenex.WSCorreios.validarPostagemReversa) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.validarPostagemReversaResponse
        
        ''' <summary>
        ''' Declares the String pair. No attribute here validates the request wrapper's contents, so
        ''' the proxy builds the message from whatever object it is given.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buscaCliente(ByVal request As Jalnenex.WSCorreios.buscaCliente) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.buscaClienteResponse
        
        ''' <summary>
        ''' This is the only operation declaring ErroMontagemRelatorio, a detail type of its own.
        ''' Catch FaultException(Of ErroMontagemRelatorio) separately from FaultException(Of
        ''' String), which covers the other two faults. The unqualified type name resolves the same
        ''' way as SQLException above.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(ErroMontagemRelatorio), Action:="", Name:="ErroMontagemRelatorio"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buscaPagamentoEntrega(ByVal request As Jalnenex.WSCorreios.buscaPagamentoEntrega) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.buscaPagamentoEntregaResponse
        
        ''' <summary>
        ''' Declares the String pair. XmlSerializer builds serializers for the wrapper types when
        ''' they are first used, so the first call through a new proxy can be noticeably slower than
        ''' later ones.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function solicitarPostagemScol(ByVal request As Jalnenex.WSCorreios.solicitarPostagemScol) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.solicitarPostagemScolResponse
        
        ''' <summary>
        ''' Declares the String pair. Because Action is empty, message traces cannot tell this call
        ''' from the others by action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="AutenticacaoException"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buscaServicos(ByVal request As Jalnenex.WSCorreios.buscaServicos) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.buscaServicosResponse
        
        ''' <summary>
        ''' No fault contract is declared. This is one of six operations without one, along with
        ''' pesquisarParametrosPorDescricao, pesquisarDimensoesServico,
        ''' pesquisarEmbalagensPorServico, buscaDataAtual and pesquisarServicosAdicionais.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function obterMensagemParametrizada(ByVal request As Jalnenex.WSCorreios.obterMensagemParametrizada) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.obterMensagemParametrizadaResponse
        
        ''' <summary>
        ''' One of four operations whose only declared fault is SigepClienteException, with
        ''' VerificaSeTodosObjetosCancelados, obterEmbalagemLRS and getStatusPLP. The enumerations
        ''' after it are serializable XML types in the same namespace, written on the wire by name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="", ReplyAction:="*"),  _
         System.ServiceModel.FaultContractAttribute(GetType(String), Action:="", Name:="SigepClienteException"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function buscaOpcoes(ByVal request As Jalnenex.WSCorreios.buscaOpcoes) As <System.ServiceModel.MessageParameterAttribute(Name:="return")> Jalnenex.WSCorreios.buscaOpcoesResponse
        
    End Interface
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum acao
        
        '''<remarks/>
        DEVOLVIDO_AO_REMETENTE
        
        '''<remarks/>
        ENCAMINHADO_PARA_REFUGO
        
        '''<remarks/>
        REINTEGRADO_E_DEVOLVIDO_AO_REMETENTE
        
        '''<remarks/>
        DESBLOQUEADO
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum categoriaServico
        
        '''<remarks/>
        SEM_CATEGORIA
        
        '''<remarks/>
        PAC
        
        '''<remarks/>
        SEDEX
        
        '''<remarks/>
        CARTA
        
        '''<remarks/>
        GRANDES_FORMATOS
        
        '''<remarks/>
        REVERSO
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum simNao
        
        '''<remarks/>
        S
        
        '''<remarks/>
        N
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum statusCartao
        
        '''<remarks/>
        Desconhecido
        
        '''<remarks/>
        Normal
        
        '''<remarks/>
        Suspenso
        
        '''<remarks/>
        Cancelado
        
        '''<remarks/>
        Irregular
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum statusGerente
        
        '''<remarks/>
        Ativo
        
        '''<remarks/>
        Inativo
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum statusObjetoPostal
        
        '''<remarks/>
        EmBranco
        
        '''<remarks/>
        Postado
        
        '''<remarks/>
        Cancelado
        
        '''<remarks/>
        Estorno
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum statusPlp
        
        '''<remarks/>
        Aberta
        
        '''<remarks/>
        Fechada
        
        '''<remarks/>
        Postada
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum statusUsuario
        
        '''<remarks/>
        Ativo
        
        '''<remarks/>
        Inativo
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum tipoBloqueio
        
        '''<remarks/>
        FRAUDE_BLOQUEIO
        
        '''<remarks/>
        EXTRAVIO_VAREJO_PRE_INDENIZADO
        
        '''<remarks/>
        EXTRAVIO_VAREJO_POS_INDENIZADO
        
        '''<remarks/>
        EXTRAVIO_CORPORATIVO
        
        '''<remarks/>
        INTERNACIONAL_LDI
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum tipoEmbalagem
        
        '''<remarks/>
        DE
        
        '''<remarks/>
        PD
        
        '''<remarks/>
        RL
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum tipoGerente
        
        '''<remarks/>
        GerenteConta
        
        '''<remarks/>
        GerenteContaMaster
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://cliente.bean.master.sigep.bsb.correios.com.br/")>  _
    Public Enum tipoMensagem
        
        '''<remarks/>
        A
        
        '''<remarks/>
        E
        
        '''<remarks/>
        S
    End Enum
    
End Namespace
