' Defines the data classes that XmlSerializer reads and writes in a single XML namespace, each
' mapped member in an element or array position fixed by its Order value.
' ct_RecebeAtendimentoEtiquetaResponse holds an array of ct_StatusLote_v2 and a Confirmacao value.
' Each ct_StatusLote_v2 holds ct_StatusLotePedido_v2 entries, and each of those holds three arrays
' of procedure and error records. ct_ExpedicaoLoteRequestBody_v1 and
' ct_CriaFechaLoteRequestBody_v1 are standalone bodies, and ct_Procedimento_v2 nests
' ct_AmostraColeta_v2 entries. Every class keeps values in private fields and, on each set, raises
' PropertyChanged through its own protected helper, with no validation.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace drvDBSync

    ''' <summary>
    ''' One entry of ct_StatusLote_v2.Pedidos, mapping four strings and then three wrapped arrays in
    ''' Order 0 to 6. Once any member of a class carries an Order value, XmlSerializer requires one
    ''' on every mapped member. A property added here therefore needs its own number, for example 7
    ''' to follow ErrosProcedimentos.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_StatusLotePedido_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' String fields start as Nothing. XmlSerializer leaves out a Nothing string element on
        ''' write, but writes an empty element for an empty string, so an unset NomePaciente and an
        ''' empty one look different in the XML.
        ''' </summary>
        Private nomePacienteField As String
        
        Private numeroAtendimentoDBField As String
        
        Private numeroAtendimentoApoiadoField As String
        
        Private postoColetaField As String
        
        ''' <summary>
        ''' Each XmlArray property is written as a wrapper element named after the property, holding
        ''' one child per item named after the item type. A Nothing array omits the wrapper
        ''' entirely, while a zero-length array writes an empty wrapper.
        ''' </summary>
        Private procedimentosField() As ct_StatusLoteProcedimento_v2
        
        Private erroPedidoField() As ct_ErroIntegracao_v2
        
        Private errosProcedimentosField() As ct_ConfirmacaoProcedimento_v2
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property NomePaciente() As String
            Get
                Return Me.nomePacienteField
            End Get
            Set
                Me.nomePacienteField = value
                ' The value is stored before the event is raised, so a handler that reads
                ' NomePaciente sees the new value. No comparison with the old value is made, so
                ' assigning the same string again still raises the event.
                Me.RaisePropertyChanged("NomePaciente")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property NumeroAtendimentoDB() As String
            Get
                Return Me.numeroAtendimentoDBField
            End Get
            Set
                Me.numeroAtendimentoDBField = value
                Me.RaisePropertyChanged("NumeroAtendimentoDB")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property NumeroAtendimentoApoiado() As String
            Get
                Return Me.numeroAtendimentoApoiadoField
            End Get
            Set
                Me.numeroAtendimentoApoiadoField = value
                Me.RaisePropertyChanged("NumeroAtendimentoApoiado")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property PostoColeta() As String
            Get
                Return Me.postoColetaField
            End Get
            Set
                Me.postoColetaField = value
                Me.RaisePropertyChanged("PostoColeta")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
        Public Property Procedimentos() As ct_StatusLoteProcedimento_v2()
            Get
                ' Returns the stored array itself, so replacing an element through it changes this
                ' object without raising PropertyChanged. Only assigning a whole new array through
                ' the setter notifies listeners.
                Return Me.procedimentosField
            End Get
            Set
                Me.procedimentosField = value
                Me.RaisePropertyChanged("Procedimentos")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=5)>  _
        Public Property ErroPedido() As ct_ErroIntegracao_v2()
            Get
                ' ErroPedido and ErrosProcedimentos use different item types, so each wrapper's
                ' children carry their own type's element name.
                Return Me.erroPedidoField
            End Get
            Set
                Me.erroPedidoField = value
                Me.RaisePropertyChanged("ErroPedido")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=6)>  _
        Public Property ErrosProcedimentos() As ct_ConfirmacaoProcedimento_v2()
            Get
                Return Me.errosProcedimentosField
            End Get
            Set
                Me.errosProcedimentosField = value
                Me.RaisePropertyChanged("ErrosProcedimentos")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared with Implements so this event satisfies INotifyPropertyChanged. Listeners
        ''' receive this instance as sender and the name string passed to RaisePropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Every setter in this class calls this helper with a literal name, so a renamed property
        ''' also needs its string updated, or listeners that match on the name will miss it. In VB,
        ''' RaiseEvent does nothing when no handler is attached, so setters run while the serializer
        ''' fills an unobserved object do not fail.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_StatusLote_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' One element of ct_RecebeAtendimentoEtiquetaResponse.StatusLote, writing NumeroLote,
        ''' ArquivoSolicitacaoPedidos, the Pedidos wrapper and DataHoraGravacao in that order.
        ''' </summary>
        Private numeroLoteField As String
        
        Private arquivoSolicitacaoPedidosField As String
        
        ''' <summary>
        ''' Each item is written as a ct_StatusLotePedido_v2 child inside the Pedidos wrapper.
        ''' Because of the Order values, the wrapper sits between ArquivoSolicitacaoPedidos and
        ''' DataHoraGravacao.
        ''' </summary>
        Private pedidosField() As ct_StatusLotePedido_v2
        
        ''' <summary>
        ''' Date is a value type, so this field is never Nothing. The element is always written, and
        ''' an unset value goes out as Date.MinValue, unlike the string and array members here,
        ''' which can be left out.
        ''' </summary>
        Private dataHoraGravacaoField As Date
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property NumeroLote() As String
            Get
                Return Me.numeroLoteField
            End Get
            Set
                Me.numeroLoteField = value
                Me.RaisePropertyChanged("NumeroLote")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property ArquivoSolicitacaoPedidos() As String
            Get
                Return Me.arquivoSolicitacaoPedidosField
            End Get
            Set
                Me.arquivoSolicitacaoPedidosField = value
                Me.RaisePropertyChanged("ArquivoSolicitacaoPedidos")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property Pedidos() As ct_StatusLotePedido_v2()
            Get
                Return Me.pedidosField
            End Get
            Set
                Me.pedidosField = value
                ' An order added to the returned array by index does not reach this line, so
                ' listeners only learn of a changed Pedidos when a new array is assigned.
                Me.RaisePropertyChanged("Pedidos")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property DataHoraGravacao() As Date
            Get
                Return Me.dataHoraGravacaoField
            End Get
            Set
                Me.dataHoraGravacaoField = value
                Me.RaisePropertyChanged("DataHoraGravacao")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_RecebeAtendimentoEtiquetaResponse
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Top-level reply, written as the StatusLote wrapper followed by the Confirmacao element.
        ''' Either property stays Nothing after reading XML that lacks it, so a caller walking
        ''' StatusLote, then Pedidos, then Procedimentos must check each level for Nothing.
        ''' </summary>
        Private statusLoteField() As ct_StatusLote_v2
        
        ''' <summary>
        ''' A single object rather than an array, so it is mapped with XmlElement. When Nothing, no
        ''' Confirmacao element is written.
        ''' </summary>
        Private confirmacaoField As ct_ConfirmacaoPedidoEtiqueta
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property StatusLote() As ct_StatusLote_v2()
            Get
                Return Me.statusLoteField
            End Get
            Set
                Me.statusLoteField = value
                ' Assigning a new StatusLote array does not fire events for the ct_StatusLote_v2
                ' objects inside it; each of those raises its own PropertyChanged.
                Me.RaisePropertyChanged("StatusLote")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Confirmacao() As ct_ConfirmacaoPedidoEtiqueta
            Get
                Return Me.confirmacaoField
            End Get
            Set
                Me.confirmacaoField = value
                Me.RaisePropertyChanged("Confirmacao")
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own event and helper rather than sharing a base class, so
        ''' handlers must be attached to every object they want to observe.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ExpedicaoLoteRequestBody_v1
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Request body with CodigoLote followed by an optional DataHoraExpedicao.
        ''' </summary>
        Private codigoLoteField As String
        
        ''' <summary>
        ''' Nullable, so the time can be left unset. With IsNullable:=True, an unset value is still
        ''' written, as an element marked xsi:nil="true", and such an element reads back as Nothing.
        ''' </summary>
        Private dataHoraExpedicaoField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CodigoLote() As String
            Get
                Return Me.codigoLoteField
            End Get
            Set
                Me.codigoLoteField = value
                Me.RaisePropertyChanged("CodigoLote")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=1)>  _
        Public Property DataHoraExpedicao() As System.Nullable(Of Date)
            Get
                Return Me.dataHoraExpedicaoField
            End Get
            Set
                ' Callers should test HasValue on the returned Nullable, because reading Value
                ' when it holds nothing throws InvalidOperationException.
                Me.dataHoraExpedicaoField = value
                Me.RaisePropertyChanged("DataHoraExpedicao")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_CriaFechaLoteRequestBody_v1
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Request body whose members are written in the order ID, GrupoAmostra, ListaAmostras,
        ''' TemperaturaLote and GerarRelatorios. Any ID or GrupoAmostra left Nothing is simply
        ''' omitted.
        ''' </summary>
        Private idField As String
        
        Private grupoAmostraField As String
        
        ''' <summary>
        ''' A string array under XmlArray with no item attribute, so each entry becomes a string
        ''' child inside the ListaAmostras wrapper. Duplicates and empty strings are kept exactly as
        ''' given.
        ''' </summary>
        Private listaAmostrasField() As String
        
        ''' <summary>
        ''' A nullable Double with IsNullable:=True, so a missing temperature is written as xsi:nil
        ''' rather than left out. A value such as 4.5 is written as 4.5 whatever the machine
        ''' culture, because XML numbers use a fixed format.
        ''' </summary>
        Private temperaturaLoteField As System.Nullable(Of Double)
        
        ''' <summary>
        ''' A Boolean cannot be Nothing, so GerarRelatorios is always written as lowercase true or
        ''' false. If the element is absent when reading, the value stays False.
        ''' </summary>
        Private gerarRelatoriosField As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property ID() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
                Me.RaisePropertyChanged("ID")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property GrupoAmostra() As String
            Get
                Return Me.grupoAmostraField
            End Get
            Set
                Me.grupoAmostraField = value
                Me.RaisePropertyChanged("GrupoAmostra")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property ListaAmostras() As String()
            Get
                Return Me.listaAmostrasField
            End Get
            Set
                Me.listaAmostrasField = value
                Me.RaisePropertyChanged("ListaAmostras")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=3)>  _
        Public Property TemperaturaLote() As System.Nullable(Of Double)
            Get
                Return Me.temperaturaLoteField
            End Get
            Set
                Me.temperaturaLoteField = value
                Me.RaisePropertyChanged("TemperaturaLote")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property GerarRelatorios() As Boolean
            Get
                Return Me.gerarRelatoriosField
            End Get
            Set
                Me.gerarRelatoriosField = value
                Me.RaisePropertyChanged("GerarRelatorios")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_AmostraColeta_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Item type of ct_Procedimento_v2.Amostras, written as NumeroAmostra then MeioColeta. Both
        ''' strings are omitted from the XML when Nothing.
        ''' </summary>
        Private numeroAmostraField As String
        
        Private meioColetaField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property NumeroAmostra() As String
            Get
                Return Me.numeroAmostraField
            End Get
            Set
                Me.numeroAmostraField = value
                Me.RaisePropertyChanged("NumeroAmostra")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property MeioColeta() As String
            Get
                Return Me.meioColetaField
            End Get
            Set
                Me.meioColetaField = value
                Me.RaisePropertyChanged("MeioColeta")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_Procedimento_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Eight string elements at Order 0 to 7, then the Amostras wrapper at 8. Every code and
        ''' description, VolumeUrinario included, is carried as text, so nothing here parses a
        ''' number or checks a range.
        ''' </summary>
        Private codigoExameDBField As String
        
        Private descricaoRegiaoColetaField As String
        
        Private volumeUrinarioField As String
        
        Private identificacaoExameApoiadoField As String
        
        Private materialApoiadoField As String
        
        Private descricaoMaterialApoiadoField As String
        
        Private descricaoExameApoiadoField As String
        
        Private codigoMPPField As String
        
        ''' <summary>
        ''' Each ct_AmostraColeta_v2 item is written as a child named after that type inside the
        ''' Amostras wrapper, in array order.
        ''' </summary>
        Private amostrasField() As ct_AmostraColeta_v2
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CodigoExameDB() As String
            Get
                Return Me.codigoExameDBField
            End Get
            Set
                Me.codigoExameDBField = value
                Me.RaisePropertyChanged("CodigoExameDB")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property DescricaoRegiaoColeta() As String
            Get
                Return Me.descricaoRegiaoColetaField
            End Get
            Set
                Me.descricaoRegiaoColetaField = value
                Me.RaisePropertyChanged("DescricaoRegiaoColeta")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property VolumeUrinario() As String
            Get
                Return Me.volumeUrinarioField
            End Get
            Set
                Me.volumeUrinarioField = value
                Me.RaisePropertyChanged("VolumeUrinario")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property IdentificacaoExameApoiado() As String
            Get
                Return Me.identificacaoExameApoiadoField
            End Get
            Set
                Me.identificacaoExameApoiadoField = value
                Me.RaisePropertyChanged("IdentificacaoExameApoiado")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property MaterialApoiado() As String
            Get
                Return Me.materialApoiadoField
            End Get
            Set
                Me.materialApoiadoField = value
                Me.RaisePropertyChanged("MaterialApoiado")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property DescricaoMaterialApoiado() As String
            Get
                Return Me.descricaoMaterialApoiadoField
            End Get
            Set
                Me.descricaoMaterialApoiadoField = value
                Me.RaisePropertyChanged("DescricaoMaterialApoiado")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property DescricaoExameApoiado() As String
            Get
                Return Me.descricaoExameApoiadoField
            End Get
            Set
                Me.descricaoExameApoiadoField = value
                Me.RaisePropertyChanged("DescricaoExameApoiado")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property CodigoMPP() As String
            Get
                Return Me.codigoMPPField
            End Get
            Set
                Me.codigoMPPField = value
                Me.RaisePropertyChanged("CodigoMPP")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=8)>  _
        Public Property Amostras() As ct_AmostraColeta_v2()
            Get
                Return Me.amostrasField
            End Get
            Set
                Me.amostrasField = value
                ' Changing NumeroAmostra on an item already in the array raises that item's event
                ' only, not this one.
                Me.RaisePropertyChanged("Amostras")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_Solicitante_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Four independent optional strings in Order 0 to 3. CodigoConselho and
        ''' CodigoConselhoSolicitante are separate elements, and setting one never changes the
        ''' other.
        ''' </summary>
        Private nomeSolicitanteField As String
        
        Private codigoConselhoField As String
        
        Private codigoUFConselhoSolicitanteField As String
        
        Private codigoConselhoSolicitanteField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property NomeSolicitante() As String
            Get
                Return Me.nomeSolicitanteField
            End Get
            Set
                Me.nomeSolicitanteField = value
                Me.RaisePropertyChanged("NomeSolicitante")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property CodigoConselho() As String
            Get
                Return Me.codigoConselhoField
            End Get
            Set
                Me.codigoConselhoField = value
                Me.RaisePropertyChanged("CodigoConselho")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property CodigoUFConselhoSolicitante() As String
            Get
                Return Me.codigoUFConselhoSolicitanteField
            End Get
            Set
                Me.codigoUFConselhoSolicitanteField = value
                Me.RaisePropertyChanged("CodigoUFConselhoSolicitante")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property CodigoConselhoSolicitante() As String
            Get
                Return Me.codigoConselhoSolicitanteField
            End Get
            Set
                Me.codigoConselhoSolicitanteField = value
                Me.RaisePropertyChanged("CodigoConselhoSolicitante")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same pattern as the other classes: the setter stores the value first, then this helper
        ''' raises the event with the literal property name, so handlers read the updated value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
