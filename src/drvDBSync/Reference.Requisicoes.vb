' Defines the XML request messages of an integration, plus one standalone question/answer type.
' RequestMessage is an abstract base that holds CodigoApoiado and CodigoSenhaIntegracao, and each
' derived class adds the fields of one operation. XmlSerializer writes the base elements first and
' then the derived ones, and each class numbers its own elements from Order 0. XmlInclude on the
' base lets a member typed as RequestMessage carry any listed subtype, written with an xsi:type
' marker. Every setter stores its value and then raises PropertyChanged through a protected
' helper, so a bound view is notified of each assignment.
Option Strict On
Option Explicit On


Namespace drvDBSync
    
    ''' <summary>
    ''' Holds a question code and its answer as two elements in a fixed order. It does not derive
    ''' from RequestMessage, so it has no CodigoApoiado or CodigoSenhaIntegracao elements and
    ''' declares its own PropertyChanged event and raising helper. DebuggerStepThrough makes the
    ''' debugger step over its trivial accessors, and DesignerCategory("code") opens the file in the
    ''' code view rather than a designer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_Questionario_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing field for CodigoPerguntaQuestionario; it stays Nothing until set, and
        ''' XmlSerializer leaves a Nothing string out of the XML rather than writing an empty
        ''' element.
        ''' </summary>
        Private codigoPerguntaQuestionarioField As String
        
        Private respostaQuestionarioField As String
        
        ''' <summary>
        ''' Once any member of a class uses Order, XmlSerializer requires every serialized member of
        ''' that class to have one. A property added here therefore needs its own distinct Order
        ''' value, for example 2, or serialization fails when the serializer is built.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CodigoPerguntaQuestionario() As String
            Get
                Return Me.codigoPerguntaQuestionarioField
            End Get
            Set
                Me.codigoPerguntaQuestionarioField = value
                ' The setter does not compare the old and new values, so listeners get an event on
                ' every assignment, repeats included. Deserialization assigns through this setter
                ' too, so it also raises the event.
                Me.RaisePropertyChanged("CodigoPerguntaQuestionario")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property RespostaQuestionario() As String
            Get
                Return Me.respostaQuestionarioField
            End Get
            Set
                Me.respostaQuestionarioField = value
                ' Raised after the field is updated, so a handler that reads RespostaQuestionario
                ' already sees the new answer.
                Me.RaisePropertyChanged("RespostaQuestionario")
            End Set
        End Property
        
        ''' <summary>
        ''' Satisfies INotifyPropertyChanged so that binding code can watch this object for changes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' In Visual Basic, RaiseEvent does nothing when no handler is attached, so setters may
            ' call this even on objects that nobody is watching yet, such as ones being filled by
            ' the deserializer.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Each XmlInclude registers a subclass that the serializer must recognise when it meets a
    ''' value declared as RequestMessage. The serializer writes that value with an xsi:type naming
    ''' the subclass and reads it back into the same subclass. A new request subclass that is not
    ''' listed here fails to serialize through such a member with an unexpected-type error.
    ''' MustInherit means only the derived messages are ever created.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_ExpedicaoLoteRequest_v1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_CriaFechaLoteRequest_v1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_ConsultaAgrupamentoAmostraRequest_v1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_AmostrasDespachadasParaDBRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_EnviaResultadoBase64Request)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_BuscaPendenciasMPPRequest_v2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_EnviaLoteResultadosRequest_v2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_EnviaAmostrasProcedimentosPendentesRequest_v2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_ListaProcedimentosPendentesRequest_v2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_EnviaAmostrasAtendimentoRequest)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_RelatorioRequisicoesRequest_v2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_BuscaProcedimentoRequest_v2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_BuscaSolicitanteRequest_v2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_ConsultaAmostraStatusRequest_v1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_DadosStatusAtendimento)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_ConsultaAtendimentoStatusRequest_v1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_EnviaLaudoAtendimentoListaRequest_v2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_ConsultaPeriodoRequest_v2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_EnviaLaudoAtendimentoRequest_v2)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_Atendimento))>  _
    Public MustInherit Class RequestMessage
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Shared by every request subclass. Because XmlSerializer writes base members before
        ''' derived ones, this value always becomes the first element of any request message.
        ''' </summary>
        Private codigoApoiadoField As String
        
        ''' <summary>
        ''' Second element of every request message, stored and sent as a plain string with no
        ''' transformation in this class.
        ''' </summary>
        Private codigoSenhaIntegracaoField As String
        
        ''' <summary>
        ''' Order 0 and 1 here count only within RequestMessage. A subclass that also starts at
        ''' Order 0 does not clash: in ct_ExpedicaoLoteRequest_v1, for example, the output is
        ''' CodigoApoiado, then CodigoSenhaIntegracao, then ListLotes.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CodigoApoiado() As String
            Get
                Return Me.codigoApoiadoField
            End Get
            Set
                Me.codigoApoiadoField = value
                Me.RaisePropertyChanged("CodigoApoiado")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CodigoSenhaIntegracao() As String
            Get
                Return Me.codigoSenhaIntegracaoField
            End Get
            Set
                Me.codigoSenhaIntegracaoField = value
                ' Goes through the protected helper, which raises the base class's event, so a
                ' subscriber to any request subclass hears about changes to these two fields as
                ' well.
                Me.RaisePropertyChanged("CodigoSenhaIntegracao")
            End Set
        End Property
        
        ''' <summary>
        ''' A single event declared on the base class serves all the request subclasses, which is
        ''' why none of them declares its own.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that the subclasses' setters can raise the base event. Visual Basic lets
        ''' only the declaring class use RaiseEvent on an event, so the subclasses could not raise
        ''' it directly.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries a batch of ct_ExpedicaoLoteRequestBody_v1 entries after the two base elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ExpedicaoLoteRequest_v1
        Inherits RequestMessage
        
        ''' <summary>
        ''' Nothing by default. With XmlArray and no nullable setting, a Nothing array is omitted
        ''' from the output entirely, while an empty array is written as an empty ListLotes element.
        ''' </summary>
        Private listLotesField() As ct_ExpedicaoLoteRequestBody_v1
        
        ''' <summary>
        ''' XmlArray wraps the entries in one ListLotes element. Each entry becomes a child element
        ''' named after its XML type, since no XmlArrayItem name is given.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property ListLotes() As ct_ExpedicaoLoteRequestBody_v1()
            Get
                Return Me.listLotesField
            End Get
            Set
                Me.listLotesField = value
                ' The setter fires only when the whole array reference is replaced. Changing an
                ' element inside the existing array, as in ListLotes(0) = x, raises no
                ' PropertyChanged.
                Me.RaisePropertyChanged("ListLotes")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same shape as ct_ExpedicaoLoteRequest_v1, but its ListLotes holds
    ''' ct_CriaFechaLoteRequestBody_v1 entries. The element name is the same, and only the XML type
    ''' of the message tells the two apart.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_CriaFechaLoteRequest_v1
        Inherits RequestMessage
        
        Private listLotesField() As ct_CriaFechaLoteRequestBody_v1
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property ListLotes() As ct_CriaFechaLoteRequestBody_v1()
            Get
                Return Me.listLotesField
            End Get
            Set
                Me.listLotesField = value
                Me.RaisePropertyChanged("ListLotes")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ConsultaAgrupamentoAmostraRequest_v1
        Inherits RequestMessage
        
        ''' <summary>
        ''' A single sample identifier, written as the one Amostra element after the base fields, or
        ''' left out when Nothing.
        ''' </summary>
        Private amostraField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Amostra() As String
            Get
                Return Me.amostraField
            End Get
            Set
                Me.amostraField = value
                Me.RaisePropertyChanged("Amostra")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Mixes value-type and reference-type fields. The Date and Decimal fields are always written,
    ''' even if never set, because they cannot be Nothing and have no Specified companion.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_AmostrasDespachadasParaDBRequest
        Inherits RequestMessage
        
        ''' <summary>
        ''' Defaults to Date.MinValue, so an unset value goes out as 0001-01-01T00:00:00 rather than
        ''' being omitted. The Kind of the Date decides whether a time-zone offset or Z is appended.
        ''' </summary>
        Private dataHoraEnvioField As Date
        
        ''' <summary>
        ''' A list of plain strings. Each item is written as a child element named string inside an
        ''' Amostras wrapper, for example two samples become two string elements.
        ''' </summary>
        Private amostrasField() As String
        
        Private pontoInspecaoField As String
        
        ''' <summary>
        ''' Written by XmlSerializer in the invariant format, so 4.5 is sent as 4.5 even on a
        ''' machine whose culture uses a comma as the decimal separator. An unset value is sent as
        ''' 0.
        ''' </summary>
        Private temperaturaField As Decimal
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DataHoraEnvio() As Date
            Get
                Return Me.dataHoraEnvioField
            End Get
            Set
                Me.dataHoraEnvioField = value
                Me.RaisePropertyChanged("DataHoraEnvio")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property Amostras() As String()
            Get
                Return Me.amostrasField
            End Get
            Set
                Me.amostrasField = value
                Me.RaisePropertyChanged("Amostras")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property PontoInspecao() As String
            Get
                Return Me.pontoInspecaoField
            End Get
            Set
                Me.pontoInspecaoField = value
                Me.RaisePropertyChanged("PontoInspecao")
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 makes Temperatura the last element, after DataHoraEnvio, Amostras and
        ''' PontoInspecao in that sequence.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Temperatura() As Decimal
            Get
                Return Me.temperaturaField
            End Get
            Set
                Me.temperaturaField = value
                Me.RaisePropertyChanged("Temperatura")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pairs one NumeroAtendimentoApoiado string and a TipoCabecalho string with a list of
    ''' CodigoExameDB codes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_EnviaResultadoBase64Request
        Inherits RequestMessage
        
        Private tipoCabecalhoField As String
        
        Private numeroAtendimentoApoiadoField As String
        
        ''' <summary>
        ''' A Nothing array omits the CodigoExameDB wrapper; an empty array writes an empty wrapper.
        ''' The receiving side can therefore tell "no list sent" from "empty list".
        ''' </summary>
        Private codigoExameDBField() As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property TipoCabecalho() As String
            Get
                Return Me.tipoCabecalhoField
            End Get
            Set
                Me.tipoCabecalhoField = value
                Me.RaisePropertyChanged("TipoCabecalho")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property NumeroAtendimentoApoiado() As String
            Get
                Return Me.numeroAtendimentoApoiadoField
            End Get
            Set
                Me.numeroAtendimentoApoiadoField = value
                Me.RaisePropertyChanged("NumeroAtendimentoApoiado")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property CodigoExameDB() As String()
            Get
                Return Me.codigoExameDBField
            End Get
            Set
                Me.codigoExameDBField = value
                Me.RaisePropertyChanged("CodigoExameDB")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Sends two integer limits. Integer fields are always serialized, so leaving them unset sends
    ''' 0 for each rather than omitting them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_BuscaPendenciasMPPRequest_v2
        Inherits RequestMessage
        
        Private iMaxPedMPPIncluidosField As Integer
        
        Private iMaxPedMPPRetiradosField As Integer
        
        ''' <summary>
        ''' The property keeps the lower-case i prefix exactly as written, and XmlSerializer uses
        ''' the property name as the element name, so renaming it changes the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property iMaxPedMPPIncluidos() As Integer
            Get
                Return Me.iMaxPedMPPIncluidosField
            End Get
            Set
                Me.iMaxPedMPPIncluidosField = value
                Me.RaisePropertyChanged("iMaxPedMPPIncluidos")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property iMaxPedMPPRetirados() As Integer
            Get
                Return Me.iMaxPedMPPRetiradosField
            End Get
            Set
                Me.iMaxPedMPPRetiradosField = value
                Me.RaisePropertyChanged("iMaxPedMPPRetirados")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries LoteResultado as one string element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_EnviaLoteResultadosRequest_v2
        Inherits RequestMessage
        
        ''' <summary>
        ''' Any markup characters in this string are escaped when serialized, so a value containing
        ''' &lt;a&gt; goes out as &amp;lt;a&amp;gt; text and is not embedded as child XML.
        ''' </summary>
        Private loteResultadoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property LoteResultado() As String
            Get
                Return Me.loteResultadoField
            End Get
            Set
                Me.loteResultadoField = value
                Me.RaisePropertyChanged("LoteResultado")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_EnviaAmostrasProcedimentosPendentesRequest_v2
        Inherits RequestMessage
        
        ''' <summary>
        ''' Holds a single ct_PedidoMPP_v2 object, not an array, despite the plural name. Its
        ''' members are nested directly inside one Amostras element.
        ''' </summary>
        Private amostrasField As ct_PedidoMPP_v2
        
        ''' <summary>
        ''' XmlElement here, not XmlArray, so no extra wrapper level is added around the nested
        ''' object's own elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Amostras() As ct_PedidoMPP_v2
            Get
                Return Me.amostrasField
            End Get
            Set
                Me.amostrasField = value
                Me.RaisePropertyChanged("Amostras")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Sends a date range as dtInicial then dtFinal. Nothing in this class checks that dtInicial is
    ''' not after dtFinal.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ListaProcedimentosPendentesRequest_v2
        Inherits RequestMessage
        
        ''' <summary>
        ''' Value-type Date, so an unset start date is sent as Date.MinValue rather than left out.
        ''' </summary>
        Private dtInicialField As Date
        
        Private dtFinalField As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property dtInicial() As Date
            Get
                Return Me.dtInicialField
            End Get
            Set
                Me.dtInicialField = value
                Me.RaisePropertyChanged("dtInicial")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property dtFinal() As Date
            Get
                Return Me.dtFinalField
            End Get
            Set
                Me.dtFinalField = value
                Me.RaisePropertyChanged("dtFinal")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Only one field beyond the base pair: the NumeroAtendimentoApoiado string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_EnviaAmostrasAtendimentoRequest
        Inherits RequestMessage
        
        Private numeroAtendimentoApoiadoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property NumeroAtendimentoApoiado() As String
            Get
                Return Me.numeroAtendimentoApoiadoField
            End Get
            Set
                Me.numeroAtendimentoApoiadoField = value
                Me.RaisePropertyChanged("NumeroAtendimentoApoiado")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same two-date pattern as ct_ListaProcedimentosPendentesRequest_v2, but with the element
    ''' names DataInicial and DataFinal.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_RelatorioRequisicoesRequest_v2
        Inherits RequestMessage
        
        Private dataInicialField As Date
        
        Private dataFinalField As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property DataInicial() As Date
            Get
                Return Me.dataInicialField
            End Get
            Set
                Me.dataInicialField = value
                Me.RaisePropertyChanged("DataInicial")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property DataFinal() As Date
            Get
                Return Me.dataFinalField
            End Get
            Set
                Me.dataFinalField = value
                Me.RaisePropertyChanged("DataFinal")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Sends a procedure code and a procedure name in that order. Either may be Nothing and is then
    ''' omitted, since the class enforces no requirement that one of them be set.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_BuscaProcedimentoRequest_v2
        Inherits RequestMessage
        
        Private codigoProcedimentoField As String
        
        Private nomeProcedimentoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CodigoProcedimento() As String
            Get
                Return Me.codigoProcedimentoField
            End Get
            Set
                Me.codigoProcedimentoField = value
                Me.RaisePropertyChanged("CodigoProcedimento")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property NomeProcedimento() As String
            Get
                Return Me.nomeProcedimentoField
            End Get
            Set
                Me.nomeProcedimentoField = value
                Me.RaisePropertyChanged("NomeProcedimento")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Three string elements in the fixed order CodigoConselho, CodigoUFConselhoSolicitante and
    ''' CodigoConselhoSolicitante.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_BuscaSolicitanteRequest_v2
        Inherits RequestMessage
        
        Private codigoConselhoField As String
        
        Private codigoUFConselhoSolicitanteField As String
        
        Private codigoConselhoSolicitanteField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CodigoConselho() As String
            Get
                Return Me.codigoConselhoField
            End Get
            Set
                Me.codigoConselhoField = value
                Me.RaisePropertyChanged("CodigoConselho")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CodigoUFConselhoSolicitante() As String
            Get
                Return Me.codigoUFConselhoSolicitanteField
            End Get
            Set
                Me.codigoUFConselhoSolicitanteField = value
                Me.RaisePropertyChanged("CodigoUFConselhoSolicitante")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property CodigoConselhoSolicitante() As String
            Get
                Return Me.codigoConselhoSolicitanteField
            End Get
            Set
                Me.codigoConselhoSolicitanteField = value
                Me.RaisePropertyChanged("CodigoConselhoSolicitante")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same two fields and element order as ct_ConsultaAtendimentoStatusRequest_v1 and
    ''' ct_EnviaLaudoAtendimentoRequest_v2. When sent through a RequestMessage-typed member, only
    ''' the xsi:type distinguishes these three messages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ConsultaAmostraStatusRequest_v1
        Inherits RequestMessage
        
        Private numeroAtendimentoApoiadoField As String
        
        Private procedimentoField As String
        
        ''' <summary>
        ''' Order 0 places NumeroAtendimentoApoiado before Procedimento, directly after the two
        ''' inherited elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property NumeroAtendimentoApoiado() As String
            Get
                Return Me.numeroAtendimentoApoiadoField
            End Get
            Set
                Me.numeroAtendimentoApoiadoField = value
                Me.RaisePropertyChanged("NumeroAtendimentoApoiado")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Procedimento() As String
            Get
                Return Me.procedimentoField
            End Get
            Set
                Me.procedimentoField = value
                Me.RaisePropertyChanged("Procedimento")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Derives from RequestMessage, so besides Pedido and ListaProcedimento it also serializes the
    ''' CodigoApoiado and CodigoSenhaIntegracao elements ahead of them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_DadosStatusAtendimento
        Inherits RequestMessage
        
        Private pedidoField As ct_DadosStatusPedido_v1
        
        ''' <summary>
        ''' An array serialized through XmlArray. The ListaProcedimento wrapper is omitted when
        ''' Nothing and written empty for a zero-length array.
        ''' </summary>
        Private listaProcedimentoField() As ct_DadosStatusProcedimento_v1
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Pedido() As ct_DadosStatusPedido_v1
            Get
                Return Me.pedidoField
            End Get
            Set
                Me.pedidoField = value
                Me.RaisePropertyChanged("Pedido")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property ListaProcedimento() As ct_DadosStatusProcedimento_v1()
            Get
                Return Me.listaProcedimentoField
            End Get
            Set
                Me.listaProcedimentoField = value
                Me.RaisePropertyChanged("ListaProcedimento")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same field layout as ct_ConsultaAmostraStatusRequest_v1: one NumeroAtendimentoApoiado and
    ''' one Procedimento string.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ConsultaAtendimentoStatusRequest_v1
        Inherits RequestMessage
        
        Private numeroAtendimentoApoiadoField As String
        
        Private procedimentoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property NumeroAtendimentoApoiado() As String
            Get
                Return Me.numeroAtendimentoApoiadoField
            End Get
            Set
                Me.numeroAtendimentoApoiadoField = value
                Me.RaisePropertyChanged("NumeroAtendimentoApoiado")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Procedimento() As String
            Get
                Return Me.procedimentoField
            End Get
            Set
                Me.procedimentoField = value
                Me.RaisePropertyChanged("Procedimento")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Here NumeroAtendimentoApoiado is a string array, whereas the same name is a single string in
    ''' the other request classes. Code copying values between these types must convert between the
    ''' two forms.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_EnviaLaudoAtendimentoListaRequest_v2
        Inherits RequestMessage
        
        Private numeroAtendimentoApoiadoField() As String
        
        ''' <summary>
        ''' Written as a NumeroAtendimentoApoiado wrapper holding one string child per entry, for
        ''' example three entries give three string elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property NumeroAtendimentoApoiado() As String()
            Get
                Return Me.numeroAtendimentoApoiadoField
            End Get
            Set
                Me.numeroAtendimentoApoiadoField = value
                Me.RaisePropertyChanged("NumeroAtendimentoApoiado")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Identical field layout to ct_ListaProcedimentosPendentesRequest_v2, using the same element
    ''' names dtInicial and dtFinal but a different XML type name.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ConsultaPeriodoRequest_v2
        Inherits RequestMessage
        
        ''' <summary>
        ''' Unset start and end dates are both sent as Date.MinValue, because value-type Date fields
        ''' are always serialized.
        ''' </summary>
        Private dtInicialField As Date
        
        Private dtFinalField As Date
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property dtInicial() As Date
            Get
                Return Me.dtInicialField
            End Get
            Set
                Me.dtInicialField = value
                Me.RaisePropertyChanged("dtInicial")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property dtFinal() As Date
            Get
                Return Me.dtFinalField
            End Get
            Set
                Me.dtFinalField = value
                Me.RaisePropertyChanged("dtFinal")
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries one NumeroAtendimentoApoiado and one Procedimento string, the single-value
    ''' counterpart of ct_EnviaLaudoAtendimentoListaRequest_v2.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_EnviaLaudoAtendimentoRequest_v2
        Inherits RequestMessage
        
        Private numeroAtendimentoApoiadoField As String
        
        Private procedimentoField As String
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property NumeroAtendimentoApoiado() As String
            Get
                Return Me.numeroAtendimentoApoiadoField
            End Get
            Set
                Me.numeroAtendimentoApoiadoField = value
                Me.RaisePropertyChanged("NumeroAtendimentoApoiado")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Procedimento() As String
            Get
                Return Me.procedimentoField
            End Get
            Set
                Me.procedimentoField = value
                ' As with every setter in these classes, the event is raised after the store, so a
                ' handler reading Procedimento sees the new value.
                Me.RaisePropertyChanged("Procedimento")
            End Set
        End Property
    End Class
    
End Namespace
