' Defines the data classes that XmlSerializer maps to and from elements in one fixed XML
' namespace: result batches, pending-procedure lists per order, and labelled samples per order.
' Each class keeps its data in private fields behind properties. Each setter stores the value and
' then calls RaisePropertyChanged, which fires the INotifyPropertyChanged event with the
' property's name. Outer types hold inner ones by reference, so a response holds an array of
' orders and each order holds an array of items. The Order values fix the sequence of child
' elements on write, and the serializer expects the same sequence on read.
Option Strict Off
Option Explicit On

Namespace drvDBSync
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_LoteResultados_v1
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Backing field for NumeroLote, Nothing until assigned. Because the property sets
        ''' IsNullable, a Nothing value is written as an element marked nil rather than left out,
        ''' unlike the other members of this class.
        ''' </summary>
        Private numeroLoteField As String
        
        Private codigoApoiadoField As String
        
        ''' <summary>
        ''' Holds whatever array reference was assigned. Changing an element inside the array alters
        ''' the batch without raising PropertyChanged, since only the property setter raises it.
        ''' </summary>
        Private listaResultadosField() As ct_Resultado_v1
        
        Private observacoesField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, IsNullable:=true, Order:=0)>  _
        Public Property NumeroLote() As String
            Get
                Return Me.numeroLoteField
            End Get
            Set
                Me.numeroLoteField = value
                ' Raised on every assignment, even when the new value equals the old one. It also
                ' fires while XmlSerializer fills a new instance during reading, so listeners
                ' attached before deserialization see each field arrive.
                Me.RaisePropertyChanged("NumeroLote")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=1)>  _
        Public Property CodigoApoiado() As String
            Get
                Return Me.codigoApoiadoField
            End Get
            Set
                Me.codigoApoiadoField = value
                Me.RaisePropertyChanged("CodigoApoiado")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=2),  _
         System.Xml.Serialization.XmlArrayItemAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>  _
        Public Property ListaResultados() As ct_Resultado_v1()
            Get
                Return Me.listaResultadosField
            End Get
            Set
                ' A Nothing array makes the serializer leave out the ListaResultados wrapper
                ' entirely. An empty array writes an empty wrapper element, so readers can tell
                ' the two cases apart.
                Me.listaResultadosField = value
                Me.RaisePropertyChanged("ListaResultados")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, Order:=3)>  _
        Public Property Observacoes() As String
            Get
                Return Me.observacoesField
            End Get
            Set
                Me.observacoesField = value
                Me.RaisePropertyChanged("Observacoes")
            End Set
        End Property
        
        ''' <summary>
        ''' Declared to satisfy INotifyPropertyChanged. Handlers receive this instance as sender and
        ''' the property name passed by the setter that ran.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setters work before anyone
            ' subscribes. The name string must match the property name exactly for binding code to
            ' react to it.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_LoteResultados
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Version 1 batch, written first because of Order 0 and omitted when Nothing. Nothing in
        ''' this class stops both this field and the v2 field from holding a value at once.
        ''' </summary>
        Private loteResultadosv1Field As ct_LoteResultados_v1
        
        ''' <summary>
        ''' Version 2 batch, written after the v1 element. Readers that handle only one version
        ''' should check which of the two fields is not Nothing.
        ''' </summary>
        Private loteResultadosv2Field As ct_LoteResultados_v2
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property LoteResultadosv1() As ct_LoteResultados_v1
            Get
                Return Me.loteResultadosv1Field
            End Get
            Set
                Me.loteResultadosv1Field = value
                Me.RaisePropertyChanged("LoteResultadosv1")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property LoteResultadosv2() As ct_LoteResultados_v2
            Get
                Return Me.loteResultadosv2Field
            End Get
            Set
                Me.loteResultadosv2Field = value
                Me.RaisePropertyChanged("LoteResultadosv2")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ListaAmostrasEtiquetasPedido_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Stored independently of NumeroAtendimentoDB. Nothing here checks that either identifier
        ''' is set or that the two agree.
        ''' </summary>
        Private numeroAtendimentoApoiadoField As String
        
        Private numeroAtendimentoDBField As String
        
        ''' <summary>
        ''' Written inside an Amostras wrapper element. The item elements take the item type's name
        ''' because no XmlArrayItem name is given.
        ''' </summary>
        Private amostrasField() As ct_AmostraEtiqueta_v2
        
        '''<remarks/>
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
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property Amostras() As ct_AmostraEtiqueta_v2()
            Get
                Return Me.amostrasField
            End Get
            Set
                ' Stores the reference only, as with the other array properties, so later edits to
                ' the array's contents raise no notification.
                Me.amostrasField = value
                Me.RaisePropertyChanged("Amostras")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_AmostraEtiqueta_v2
        Inherits ct_Amostra_v2
        
        ''' <summary>
        ''' The only member this class adds. Its other data and behaviour come from ct_Amostra_v2,
        ''' and it declares no event of its own.
        ''' </summary>
        Private etiquetaAmostraField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property EtiquetaAmostra() As String
            Get
                Return Me.etiquetaAmostraField
            End Get
            Set
                Me.etiquetaAmostraField = value
                ' Calls the inherited RaisePropertyChanged, so notification for EtiquetaAmostra
                ' reaches whatever event the inherited method raises.
                Me.RaisePropertyChanged("EtiquetaAmostra")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_EnviaAmostrasEtiquetasProcedimentosPendentesResponse_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' One entry per order. Each entry pairs the two order identifiers with that order's
        ''' labelled samples.
        ''' </summary>
        Private pedidosAmostrasField() As ct_ListaAmostrasEtiquetasPedido_v2
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property PedidosAmostras() As ct_ListaAmostrasEtiquetasPedido_v2()
            Get
                Return Me.pedidosAmostrasField
            End Get
            Set
                ' Replacing the whole array is the only change to the response that raises
                ' PropertyChanged.
                Me.pedidosAmostrasField = value
                Me.RaisePropertyChanged("PedidosAmostras")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ListaProcedimentosPendentesResponse_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each element carries one order with its patient name, identifiers, request time and
        ''' procedure list.
        ''' </summary>
        Private listaPedidosField() As ct_PedidoMPP_v2
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property ListaPedidos() As ct_PedidoMPP_v2()
            Get
                Return Me.listaPedidosField
            End Get
            Set
                ' Nothing omits the ListaPedidos wrapper on write. After reading a response, a
                ' missing wrapper leaves this field Nothing, so callers must check for it before
                ' looping.
                Me.listaPedidosField = value
                Me.RaisePropertyChanged("ListaPedidos")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_PedidoMPP_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Plain string with no length or format rule applied here. Nothing is allowed and then
        ''' left out on write.
        ''' </summary>
        Private nomePacienteField As String
        
        Private numeroAtendimentoApoiadoField As String
        
        Private numeroAtendimentoDBField As String
        
        ''' <summary>
        ''' Date is a value type, so an order time that was never set holds Date.MinValue. It is
        ''' still written out, because no companion Specified member exists to suppress it.
        ''' </summary>
        Private dataHoraPedidoField As Date
        
        ''' <summary>
        ''' Procedures for this order, written last because of Order 4. XmlSerializer reads elements
        ''' in that fixed sequence, so reordering the Order values changes the expected XML layout.
        ''' </summary>
        Private listaProcedimentoMPPField() As ct_ProcedimentoMPP_v2
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property NomePaciente() As String
            Get
                Return Me.nomePacienteField
            End Get
            Set
                Me.nomePacienteField = value
                Me.RaisePropertyChanged("NomePaciente")
            End Set
        End Property
        
        '''<remarks/>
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property DataHoraPedido() As Date
            Get
                Return Me.dataHoraPedidoField
            End Get
            Set
                Me.dataHoraPedidoField = value
                ' Fires even when the same Date is assigned again. Listeners that compare values
                ' must do so themselves.
                Me.RaisePropertyChanged("DataHoraPedido")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
        Public Property ListaProcedimentoMPP() As ct_ProcedimentoMPP_v2()
            Get
                Return Me.listaProcedimentoMPPField
            End Get
            Set
                Me.listaProcedimentoMPPField = value
                Me.RaisePropertyChanged("ListaProcedimentoMPP")
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Creates a new PropertyChangedEventArgs on each call. This instance is the sender, so
            ' a handler attached to several orders can tell them apart.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
