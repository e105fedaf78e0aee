' Declares, for the platform's service-model client, the shape of a remote SOAP service and two
' enums that travel inside its messages. Each remote operation is declared twice: a blocking
' method and a method returning a Task. Both members of a pair carry the same Action and
' ReplyAction, so the runtime treats them as one operation, and callers may use either form.
' Request and response bodies are read and written by XmlSerializer. The service matches incoming
' messages by the Action strings and the XML namespaces declared here, not by the .NET method or
' type names, so those strings must stay exactly in step with the service.
Imports System.Xml.Serialization

Namespace drvDBSync
    
    ''' <summary>
    ''' Both enums here are written by XmlSerializer as the member name in text, so renaming a
    ''' member changes the value sent or expected on the wire and breaks matching with the service,
    ''' while reordering only changes the underlying numbers. An unassigned field of either enum
    ''' holds zero, which is the first member: NaoProcessado for the lot status, Falha for the
    ''' sample status. Such a field is therefore serialized as that first member unless code sets it
    ''' explicitly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Enum StatusLoteAmostras
        
        '''<remarks/>
        NaoProcessado
        
        '''<remarks/>
        Processado
        
        '''<remarks/>
        ProcessadoComFalhas
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Enum StatusProcessamentoAmostra
        
        '''<remarks/>
        Falha
        
        '''<remarks/>
        Sucesso
    End Enum
    
    ''' <summary>
    ''' ConfigurationName is the key an endpoint entry in the application configuration must name to
    ''' be bound to this contract; renaming the interface without changing that string keeps
    ''' configuration working, and changing the string alone breaks it. The namespace given here
    ''' qualifies every operation's elements, so it must equal the service's target namespace
    ''' exactly, or requests will not be recognized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://diagnosticosdobrasil.com.br", ConfigurationName:="drvDBSync.wsrvProtocoloDBSync")>  _
    Public Interface wsrvProtocoloDBSync
        
        ''' <summary>
        ''' The SOAP Action string decides which server operation runs, and the response is matched
        ''' against ReplyAction. XmlSerializerFormat with SupportFaults set to true makes
        ''' XmlSerializer handle both normal bodies and fault details. The two ServiceKnownType
        ''' entries add ct_Amostra_v2 and RequestMessage to the types the serializer is prepared to
        ''' read and write for this operation. The same attribute set is repeated on every blocking
        ''' method below.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/RecebeAtendimento", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/RecebeAtendimentoResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function RecebeAtendimento(ByVal atendimento As Jalnenex.drvDBSync.ct_Atendimento) As Jalnenex.drvDBSync.ct_RecebeAtendimentoEtiquetaResponse
        
        ''' <summary>
        ''' This is the Task form of RecebeAtendimento; because it shares the same Action, it is the
        ''' same remote call. Awaiting it yields the same response object, and a service fault is
        ''' raised as an exception when the task is awaited rather than at the call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/RecebeAtendimento", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/RecebeAtendimentoResponse")>  _
        Function RecebeAtendimentoAsync(ByVal atendimento As Jalnenex.drvDBSync.ct_Atendimento) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_RecebeAtendimentoEtiquetaResponse)
        
        ''' <summary>
        ''' The blocking call sends a single request object and returns an array of ct_Resultado_v2.
        ''' A caller should be ready for an array of any length, including an empty one, since
        ''' nothing here fixes its size.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/EnviaLaudoAtendimento", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaLaudoAtendimentoResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function EnviaLaudoAtendimento(ByVal request As Jalnenex.drvDBSync.ct_EnviaLaudoAtendimentoRequest_v2) As Jalnenex.drvDBSync.ct_Resultado_v2()
        
        ''' <summary>
        ''' This is the asynchronous twin of EnviaLaudoAtendimento. Because the Actions are
        ''' identical, switching a caller between the two forms changes only how the result is
        ''' awaited, not what the service receives.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/EnviaLaudoAtendimento", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaLaudoAtendimentoResponse")>  _
        Function EnviaLaudoAtendimentoAsync(ByVal request As Jalnenex.drvDBSync.ct_EnviaLaudoAtendimentoRequest_v2) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_Resultado_v2())
        
        ''' <summary>
        ''' The .NET name, EnviaLaudoAtendimentoPorPeriodo, differs from the Action, which ends in
        ''' BuscaResultadosPorPeriodo. Only the Action reaches the service, so renaming the method
        ''' is harmless. Editing the Action string, however, would target a different server
        ''' operation. The ReplyAction keeps the method's own name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/BuscaResultadosPorPeriodo", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaLaudoAtendimentoPorPeriodoResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function EnviaLaudoAtendimentoPorPeriodo(ByVal request As Jalnenex.drvDBSync.ct_ConsultaPeriodoRequest_v2) As Jalnenex.drvDBSync.ct_Resultado_v2()
        
        ''' <summary>
        ''' This Task form repeats both the Action and the ReplyAction of the blocking version
        ''' above, so it resolves to the same period-based operation and yields the same array of
        ''' ct_Resultado_v2.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/BuscaResultadosPorPeriodo", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaLaudoAtendimentoPorPeriodoResponse")>  _
        Function EnviaLaudoAtendimentoPorPeriodoAsync(ByVal request As Jalnenex.drvDBSync.ct_ConsultaPeriodoRequest_v2) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_Resultado_v2())
        
        ''' <summary>
        ''' This is the list variant of the results request. It shares its return type, an array of
        ''' ct_Resultado_v2, with the single and period-based calls above, so code consuming the
        ''' results can handle all three replies the same way.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/EnviaLaudoAtendimentoLista", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaLaudoAtendimentoListaResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function EnviaLaudoAtendimentoLista(ByVal request As Jalnenex.drvDBSync.ct_EnviaLaudoAtendimentoListaRequest_v2) As Jalnenex.drvDBSync.ct_Resultado_v2()
        
        ''' <summary>
        ''' This Task form of EnviaLaudoAtendimentoLista must keep the same Action and ReplyAction
        ''' strings as the blocking form, or the runtime would see two distinct operations.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/EnviaLaudoAtendimentoLista", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaLaudoAtendimentoListaResponse")>  _
        Function EnviaLaudoAtendimentoListaAsync(ByVal request As Jalnenex.drvDBSync.ct_EnviaLaudoAtendimentoListaRequest_v2) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_Resultado_v2())
        
        ''' <summary>
        ''' The request type carries a _v1 suffix while most others here use _v2. Types are chosen
        ''' per operation, and each must match what the service expects for this Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/ConsultaStatusAtendimento", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/ConsultaStatusAtendimentoResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function ConsultaStatusAtendimento(ByVal request As Jalnenex.drvDBSync.ct_ConsultaAtendimentoStatusRequest_v1) As Jalnenex.drvDBSync.ct_DadosStatusAtendimento
        
        ''' <summary>
        ''' This is the asynchronous form of ConsultaStatusAtendimento, returning the same
        ''' ct_DadosStatusAtendimento through a Task.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/ConsultaStatusAtendimento", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/ConsultaStatusAtendimentoResponse")>  _
        Function ConsultaStatusAtendimentoAsync(ByVal request As Jalnenex.drvDBSync.ct_ConsultaAtendimentoStatusRequest_v1) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_DadosStatusAtendimento)
        
        ''' <summary>
        ''' This is the sample-level counterpart of the status query above. It takes its own _v1
        ''' request type and returns ct_DadosStatusAmostra, so the two status calls cannot share
        ''' request objects.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/ConsultaStatusAmostra", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/ConsultaStatusAmostraResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function ConsultaStatusAmostra(ByVal request As Jalnenex.drvDBSync.ct_ConsultaAmostraStatusRequest_v1) As Jalnenex.drvDBSync.ct_DadosStatusAmostra
        
        ''' <summary>
        ''' This is the asynchronous twin of ConsultaStatusAmostra. It shares that method's Action,
        ''' so either form reaches the same server operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/ConsultaStatusAmostra", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/ConsultaStatusAmostraResponse")>  _
        Function ConsultaStatusAmostraAsync(ByVal request As Jalnenex.drvDBSync.ct_ConsultaAmostraStatusRequest_v1) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_DadosStatusAmostra)
        
        ''' <summary>
        ''' This is a lookup keyed by the ct_BuscaSolicitanteRequest_v2 object. The response has its
        ''' own dedicated type rather than a shared result array.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/BuscaSolicitante", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/BuscaSolicitanteResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function BuscaSolicitante(ByVal request As Jalnenex.drvDBSync.ct_BuscaSolicitanteRequest_v2) As Jalnenex.drvDBSync.ct_BuscaSolicitanteResponse_v2
        
        ''' <summary>
        ''' This is the Task form of BuscaSolicitante, with identical Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/BuscaSolicitante", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/BuscaSolicitanteResponse")>  _
        Function BuscaSolicitanteAsync(ByVal request As Jalnenex.drvDBSync.ct_BuscaSolicitanteRequest_v2) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_BuscaSolicitanteResponse_v2)
        
        ''' <summary>
        ''' The method name is plural, BuscaProcedimentos, but the request and response types are
        ''' named in the singular. Those type names are what the code must use when building the
        ''' call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/BuscaProcedimentos", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/BuscaProcedimentosResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function BuscaProcedimentos(ByVal request As Jalnenex.drvDBSync.ct_BuscaProcedimentoRequest_v2) As Jalnenex.drvDBSync.ct_BuscaProcedimentoResponse_v2
        
        ''' <summary>
        ''' This is the asynchronous twin of BuscaProcedimentos, yielding
        ''' ct_BuscaProcedimentoResponse_v2.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/BuscaProcedimentos", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/BuscaProcedimentosResponse")>  _
        Function BuscaProcedimentosAsync(ByVal request As Jalnenex.drvDBSync.ct_BuscaProcedimentoRequest_v2) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_BuscaProcedimentoResponse_v2)
        
        ''' <summary>
        ''' This is a report query that returns a single ct_RelatorioRequisicoesResponse_v2 object,
        ''' not an array.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/RelatorioRequisicoesEnviadas", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/RelatorioRequisicoesEnviadasResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function RelatorioRequisicoesEnviadas(ByVal request As Jalnenex.drvDBSync.ct_RelatorioRequisicoesRequest_v2) As Jalnenex.drvDBSync.ct_RelatorioRequisicoesResponse_v2
        
        ''' <summary>
        ''' This is the Task form of RelatorioRequisicoesEnviadas, with the same Action and
        ''' ReplyAction strings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/RelatorioRequisicoesEnviadas", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/RelatorioRequisicoesEnviadasResponse")>  _
        Function RelatorioRequisicoesEnviadasAsync(ByVal request As Jalnenex.drvDBSync.ct_RelatorioRequisicoesRequest_v2) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_RelatorioRequisicoesResponse_v2)
        
        ''' <summary>
        ''' This call returns the same ct_RecebeAtendimentoEtiquetaResponse type as
        ''' RecebeAtendimento, so code reading that reply can serve both. The request, however, is
        ''' ct_EnviaAmostrasAtendimentoRequest, not ct_Atendimento.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/EnviaAmostras", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaAmostrasResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function EnviaAmostras(ByVal request As Jalnenex.drvDBSync.ct_EnviaAmostrasAtendimentoRequest) As Jalnenex.drvDBSync.ct_RecebeAtendimentoEtiquetaResponse
        
        ''' <summary>
        ''' This is the asynchronous twin of EnviaAmostras. Its ReplyAction must match
        ''' EnviaAmostrasResponse for the reply to be accepted.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/EnviaAmostras", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaAmostrasResponse")>  _
        Function EnviaAmostrasAsync(ByVal request As Jalnenex.drvDBSync.ct_EnviaAmostrasAtendimentoRequest) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_RecebeAtendimentoEtiquetaResponse)
        
        ''' <summary>
        ''' This query returns ct_ListaProcedimentosPendentesResponse_v2. That type's name pairs it
        ''' with the EnviaAmostrasProcedimentosPendentes call below, but nothing in this contract
        ''' enforces any order between the two calls.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/ListaProcedimentosPendentes", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/ListaProcedimentosPendentesResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function ListaProcedimentosPendentes(ByVal request As Jalnenex.drvDBSync.ct_ListaProcedimentosPendentesRequest_v2) As Jalnenex.drvDBSync.ct_ListaProcedimentosPendentesResponse_v2
        
        ''' <summary>
        ''' This is the Task form of ListaProcedimentosPendentes, with the same Action and
        ''' ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/ListaProcedimentosPendentes", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/ListaProcedimentosPendentesResponse")>  _
        Function ListaProcedimentosPendentesAsync(ByVal request As Jalnenex.drvDBSync.ct_ListaProcedimentosPendentesRequest_v2) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_ListaProcedimentosPendentesResponse_v2)
        
        ''' <summary>
        ''' The request type is named ...ProcedimentosPendentesRequest_v2, while the response type
        ''' adds Etiquetas to its name. Both names must be written exactly as declared when building
        ''' or reading the call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/EnviaAmostrasProcedimentosPendentes", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaAmostrasProcedimentosPendentesResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function EnviaAmostrasProcedimentosPendentes(ByVal request As Jalnenex.drvDBSync.ct_EnviaAmostrasProcedimentosPendentesRequest_v2) As Jalnenex.drvDBSync.ct_EnviaAmostrasEtiquetasProcedimentosPendentesResponse_v2
        
        ''' <summary>
        ''' This is the asynchronous twin of EnviaAmostrasProcedimentosPendentes, returning the same
        ''' response type through a Task.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/EnviaAmostrasProcedimentosPendentes", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaAmostrasProcedimentosPendentesResponse")>  _
        Function EnviaAmostrasProcedimentosPendentesAsync(ByVal request As Jalnenex.drvDBSync.ct_EnviaAmostrasProcedimentosPendentesRequest_v2) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_EnviaAmostrasEtiquetasProcedimentosPendentesResponse_v2)
        
        ''' <summary>
        ''' This call returns ct_LoteResultados. Its companion enum, StatusLoteAmostras, is declared
        ''' in this file with the values NaoProcessado, Processado and ProcessadoComFalhas.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/EnviaLoteResultados", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaLoteResultadosResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function EnviaLoteResultados(ByVal request As Jalnenex.drvDBSync.ct_EnviaLoteResultadosRequest_v2) As Jalnenex.drvDBSync.ct_LoteResultados
        
        ''' <summary>
        ''' This is the Task form of EnviaLoteResultados, with identical Action and ReplyAction
        ''' strings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/EnviaLoteResultados", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaLoteResultadosResponse")>  _
        Function EnviaLoteResultadosAsync(ByVal request As Jalnenex.drvDBSync.ct_EnviaLoteResultadosRequest_v2) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_LoteResultados)
        
        ''' <summary>
        ''' The MPP part of the name is used as it stands in the method name, the Action string and
        ''' both type names. All four must keep the same spelling to match the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/BuscaPendenciasMPP", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/BuscaPendenciasMPPResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function BuscaPendenciasMPP(ByVal request As Jalnenex.drvDBSync.ct_BuscaPendenciasMPPRequest_v2) As Jalnenex.drvDBSync.ct_BuscaPendenciasMPPResponse_v2
        
        ''' <summary>
        ''' This is the asynchronous twin of BuscaPendenciasMPP, yielding
        ''' ct_BuscaPendenciasMPPResponse_v2.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/BuscaPendenciasMPP", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/BuscaPendenciasMPPResponse")>  _
        Function BuscaPendenciasMPPAsync(ByVal request As Jalnenex.drvDBSync.ct_BuscaPendenciasMPPRequest_v2) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_BuscaPendenciasMPPResponse_v2)
        
        ''' <summary>
        ''' This request and response pair carries no version suffix in its type names, unlike most
        ''' operations here.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/EnviaResultadoBase64", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaResultadoBase64Response"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function EnviaResultadoBase64(ByVal request As Jalnenex.drvDBSync.ct_EnviaResultadoBase64Request) As Jalnenex.drvDBSync.ct_EnviaResultadoBase64Response
        
        ''' <summary>
        ''' This is the Task form of EnviaResultadoBase64, with the same Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/EnviaResultadoBase64", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/EnviaResultadoBase64Response")>  _
        Function EnviaResultadoBase64Async(ByVal request As Jalnenex.drvDBSync.ct_EnviaResultadoBase64Request) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_EnviaResultadoBase64Response)
        
        ''' <summary>
        ''' The Action string and the method name both end in ParaDB, so the method name mirrors the
        ''' server operation exactly.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/AmostrasDespachadasParaDB", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/AmostrasDespachadasParaDBResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function AmostrasDespachadasParaDB(ByVal request As Jalnenex.drvDBSync.ct_AmostrasDespachadasParaDBRequest) As Jalnenex.drvDBSync.ct_AmostrasDespachadasParaDBResponse
        
        ''' <summary>
        ''' This is the asynchronous twin of AmostrasDespachadasParaDB, returning
        ''' ct_AmostrasDespachadasParaDBResponse through a Task.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/AmostrasDespachadasParaDB", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/AmostrasDespachadasParaDBResponse")>  _
        Function AmostrasDespachadasParaDBAsync(ByVal request As Jalnenex.drvDBSync.ct_AmostrasDespachadasParaDBRequest) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_AmostrasDespachadasParaDBResponse)
        
        ''' <summary>
        ''' This query uses _v1 types for both its request and its response, so the suffix alone
        ''' does not tell which side of a call a type belongs to.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/ConsultaAgrupamentoAmostra", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/ConsultaAgrupamentoAmostraResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function ConsultaAgrupamentoAmostra(ByVal request As Jalnenex.drvDBSync.ct_ConsultaAgrupamentoAmostraRequest_v1) As Jalnenex.drvDBSync.ct_ConsultaAgrupamentoAmostraResponse_v1
        
        ''' <summary>
        ''' This is the Task form of ConsultaAgrupamentoAmostra, with the same Action and
        ''' ReplyAction strings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/ConsultaAgrupamentoAmostra", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/ConsultaAgrupamentoAmostraResponse")>  _
        Function ConsultaAgrupamentoAmostraAsync(ByVal request As Jalnenex.drvDBSync.ct_ConsultaAgrupamentoAmostraRequest_v1) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_ConsultaAgrupamentoAmostraResponse_v1)
        
        ''' <summary>
        ''' The request and response types are paired as ct_CriaFechaLoteRequest_v1 and
        ''' ct_CriaFechaLoteResponse_v1. Each operation here uses its own request type, so these
        ''' objects cannot be reused for other calls.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/CriaFechaLote", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/CriaFechaLoteResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function CriaFechaLote(ByVal request As Jalnenex.drvDBSync.ct_CriaFechaLoteRequest_v1) As Jalnenex.drvDBSync.ct_CriaFechaLoteResponse_v1
        
        ''' <summary>
        ''' This is the asynchronous twin of CriaFechaLote, with identical Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/CriaFechaLote", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/CriaFechaLoteResponse")>  _
        Function CriaFechaLoteAsync(ByVal request As Jalnenex.drvDBSync.ct_CriaFechaLoteRequest_v1) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_CriaFechaLoteResponse_v1)
        
        ''' <summary>
        ''' This is the last blocking operation. Like every blocking method in this contract, it
        ''' carries the XmlSerializerFormat and ServiceKnownType attributes, which its Task twin
        ''' below does not repeat.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/ExpedicaoLote", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/ExpedicaoLoteResponse"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.ct_Amostra_v2)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(Jalnenex.drvDBSync.RequestMessage))>  _
        Function ExpedicaoLote(ByVal request As Jalnenex.drvDBSync.ct_ExpedicaoLoteRequest_v1) As Jalnenex.drvDBSync.ct_ExpedicaoLoteResponse_v1
        
        ''' <summary>
        ''' This is the Task form of ExpedicaoLote. Because its Action matches the blocking method,
        ''' it is the same remote operation, and awaiting it yields ct_ExpedicaoLoteResponse_v1.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://diagnosticosdobrasil.com.br/ExpedicaoLote", ReplyAction:="http://diagnosticosdobrasil.com.br/wsrvProtocoloDBSync/ExpedicaoLoteResponse")>  _
        Function ExpedicaoLoteAsync(ByVal request As Jalnenex.drvDBSync.ct_ExpedicaoLoteRequest_v1) As System.Threading.Tasks.Task(Of Jalnenex.drvDBSync.ct_ExpedicaoLoteResponse_v1)
    End Interface
    
End Namespace
