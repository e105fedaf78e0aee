' Holds the data classes that System.Xml.Serialization turns into XML for order status, procedure
' status, label-order confirmations and batch procedure details, all under one XML namespace. Each
' class keeps its values in private fields behind properties, and every setter stores the value
' and then raises PropertyChanged with the property's name. The Order values on the XmlElement and
' XmlArray attributes fix the element sequence, and ct_DadosStatusProcedimento_v2 writes its one
' extra element after all of its base's elements. Confirmation data nests:
' ct_ConfirmacaoPedidoEtiqueta holds ct_ConfirmacaoPedidoEtiqueta_v2 items, and each item carries
' errors, samples and ct_ConfirmacaoProcedimento_v2 entries that hold their own errors.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace drvDBSync
    
    ''' <summary>
    ''' XmlInclude lets a serializer built for this type accept ct_DadosStatusPedido_v2 objects in
    ''' v1-typed places and write them with an xsi:type marker. Without it, serializing a v2
    ''' instance through a v1-typed reference throws InvalidOperationException because the type was
    ''' not expected. On reading, the xsi:type value decides which of the two classes is created.
    ''' </summary>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_DadosStatusPedido_v2)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_DadosStatusPedido_v1
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The five string fields start as Nothing. Because none of the matching properties sets
        ''' IsNullable, a Nothing value is left out of the XML entirely, and a missing element
        ''' leaves the field as Nothing when read back.
        ''' </summary>
        Private numeroAtendimentoField As String
        
        Private observacaoField As String
        
        Private numeroPedidoField As String
        
        Private registroExternoField As String
        
        Private registroField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property NumeroAtendimento() As String
            Get
                ' Returns the stored reference as is, with no default substituted, so callers must
                ' handle Nothing for any element the XML lacked.
                Return Me.numeroAtendimentoField
            End Get
            Set
                ' Every setter in this file follows this pattern: store first, then notify. A
                ' handler that reads the property back therefore sees the new value. There is no
                ' comparison with the old value, so assigning the same string again still raises
                ' PropertyChanged.
                Me.numeroAtendimentoField = value
                ' The name is passed as a literal. If the property is renamed and this string is
                ' not changed, listeners that filter on PropertyName will stop matching.
                Me.RaisePropertyChanged("NumeroAtendimento")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Observacao() As String
            Get
                Return Me.observacaoField
            End Get
            Set
                Me.observacaoField = value
                Me.RaisePropertyChanged("Observacao")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property NumeroPedido() As String
            Get
                Return Me.numeroPedidoField
            End Get
            Set
                Me.numeroPedidoField = value
                Me.RaisePropertyChanged("NumeroPedido")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property RegistroExterno() As String
            Get
                Return Me.registroExternoField
            End Get
            Set
                Me.registroExternoField = value
                Me.RaisePropertyChanged("RegistroExterno")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Registro() As String
            Get
                Return Me.registroField
            End Get
            Set
                Me.registroField = value
                Me.RaisePropertyChanged("Registro")
            End Set
        End Property
        
        '''<remarks/>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        '''<remarks/>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' In Visual Basic, RaiseEvent does nothing when no handler is attached, so setters
            ' work on objects nobody listens to, including those the deserializer fills. Handlers
            ' run synchronously on the caller's thread. An exception thrown by a handler leaves
            ' the setter after the field has already changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_DadosStatusPedido_v2
        Inherits ct_DadosStatusPedido_v1
        
    End Class
    
    '''<remarks/>
    <System.Xml.Serialization.XmlIncludeAttribute(GetType(ct_DadosStatusProcedimento_v2)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_DadosStatusProcedimento_v1
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Two identifying strings come first, followed by seven nullable timestamps and two
        ''' trailing strings. The Order values 0 to 10 on the properties decide the element
        ''' sequence, not the order of these field declarations.
        ''' </summary>
        Private codigoExameDBField As String
        
        Private identificacaoExameApoiadoField As String
        
        ''' <summary>
        ''' Nullable(Of Date) lets each timestamp be absent. Together with IsNullable:=True on the
        ''' property, a Nothing value is written as an empty element with xsi:nil="true" instead of
        ''' being left out, and reading that element back yields Nothing.
        ''' </summary>
        Private dataHoraRecepcaoOrigemField As System.Nullable(Of Date)
        
        Private dataHoraCheckoutField As System.Nullable(Of Date)
        
        Private dataHoraRecepcaoUPField As System.Nullable(Of Date)
        
        Private dataHoraLiberacaoTecnicaField As System.Nullable(Of Date)
        
        Private dataHoraLiberacaoClinicaField As System.Nullable(Of Date)
        
        Private dataHoraDivulgacaoField As System.Nullable(Of Date)
        
        Private dataHoraImpressaoField As System.Nullable(Of Date)
        
        ''' <summary>
        ''' Unlike the timestamps, these strings have no IsNullable flag, so a Nothing value
        ''' produces no element at all.
        ''' </summary>
        Private statusProducaoField As String
        
        Private tipoMPPField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CodigoExameDB() As String
            Get
                ' Holds the identifier assigned to the exam code. ct_ConfirmacaoProcedimento_v2
                ' and ct_StatusLoteProcedimento_v2 expose a property with the same name and type,
                ' placed at Order 0 in each.
                Return Me.codigoExameDBField
            End Get
            Set
                Me.codigoExameDBField = value
                Me.RaisePropertyChanged("CodigoExameDB")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=2)>  _
        Public Property DataHoraRecepcaoOrigem() As System.Nullable(Of Date)
            Get
                ' A value of Nothing means the XML had this element marked nil, or had no element
                ' at all; both cases look the same after reading.
                Return Me.dataHoraRecepcaoOrigemField
            End Get
            Set
                ' Assigning Nothing raises PropertyChanged just like assigning a date does, so
                ' listeners see the timestamp being cleared as well.
                Me.dataHoraRecepcaoOrigemField = value
                Me.RaisePropertyChanged("DataHoraRecepcaoOrigem")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=3)>  _
        Public Property DataHoraCheckout() As System.Nullable(Of Date)
            Get
                ' Returns the nullable as is. Read .Value only after checking HasValue, or the
                ' access throws InvalidOperationException.
                Return Me.dataHoraCheckoutField
            End Get
            Set
                Me.dataHoraCheckoutField = value
                Me.RaisePropertyChanged("DataHoraCheckout")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=4)>  _
        Public Property DataHoraRecepcaoUP() As System.Nullable(Of Date)
            Get
                ' The Date kind (Local, Utc or Unspecified) of a stored value affects how the
                ' serializer writes the time-zone part of xs:dateTime. Two values with equal clock
                ' readings but different kinds can therefore produce different XML.
                Return Me.dataHoraRecepcaoUPField
            End Get
            Set
                Me.dataHoraRecepcaoUPField = value
                Me.RaisePropertyChanged("DataHoraRecepcaoUP")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=5)>  _
        Public Property DataHoraLiberacaoTecnica() As System.Nullable(Of Date)
            Get
                ' Same nil handling as the other timestamps: IsNullable:=True with Order 5 places
                ' this element after DataHoraRecepcaoUP and before DataHoraLiberacaoClinica.
                Return Me.dataHoraLiberacaoTecnicaField
            End Get
            Set
                Me.dataHoraLiberacaoTecnicaField = value
                Me.RaisePropertyChanged("DataHoraLiberacaoTecnica")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=6)>  _
        Public Property DataHoraLiberacaoClinica() As System.Nullable(Of Date)
            Get
                ' Order 6. Changing any Order value in this class changes the element sequence
                ' that existing XML is expected to have.
                Return Me.dataHoraLiberacaoClinicaField
            End Get
            Set
                Me.dataHoraLiberacaoClinicaField = value
                Me.RaisePropertyChanged("DataHoraLiberacaoClinica")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=7)>  _
        Public Property DataHoraDivulgacao() As System.Nullable(Of Date)
            Get
                ' Order 7, written after the clinical-release timestamp and before
                ' DataHoraImpressao.
                Return Me.dataHoraDivulgacaoField
            End Get
            Set
                Me.dataHoraDivulgacaoField = value
                Me.RaisePropertyChanged("DataHoraDivulgacao")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=8)>  _
        Public Property DataHoraImpressao() As System.Nullable(Of Date)
            Get
                ' This is the last nullable timestamp, Order 8. After it the class returns to
                ' plain strings, whose Nothing values are left out of the XML.
                Return Me.dataHoraImpressaoField
            End Get
            Set
                Me.dataHoraImpressaoField = value
                Me.RaisePropertyChanged("DataHoraImpressao")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property StatusProducao() As String
            Get
                ' A free-form string. The class applies no checks and no fixed set of allowed
                ' values, so any text, including empty, is stored and written as given.
                Return Me.statusProducaoField
            End Get
            Set
                Me.statusProducaoField = value
                Me.RaisePropertyChanged("StatusProducao")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property TipoMPP() As String
            Get
                ' Order 10 is the highest in the base class. In a ct_DadosStatusProcedimento_v2
                ' instance, the derived class's element is written after this one.
                Return Me.tipoMPPField
            End Get
            Set
                Me.tipoMPPField = value
                Me.RaisePropertyChanged("TipoMPP")
            End Set
        End Property
        
        '''<remarks/>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        '''<remarks/>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same event helper as the other classes. It is Protected, so
            ' ct_DadosStatusProcedimento_v2 calls this shared implementation instead of declaring
            ' its own event.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_DadosStatusProcedimento_v2
        Inherits ct_DadosStatusProcedimento_v1
        
        ''' <summary>
        ''' The only member added by the subclass. It reuses the base event through the inherited
        ''' RaisePropertyChanged.
        ''' </summary>
        Private dataHoraSaidaApoiadoField As System.Nullable(Of Date)
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=0)>  _
        Public Property DataHoraSaidaApoiado() As System.Nullable(Of Date)
            Get
                ' Order:=0 counts within this subclass only. The serializer writes all base-class
                ' members first, so this element follows TipoMPP in the output.
                Return Me.dataHoraSaidaApoiadoField
            End Get
            Set
                ' Shares the base class's PropertyChanged event, so a handler attached through a
                ' ct_DadosStatusProcedimento_v1 reference also receives this notification.
                Me.dataHoraSaidaApoiadoField = value
                Me.RaisePropertyChanged("DataHoraSaidaApoiado")
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ConfirmacaoPedidoEtiqueta_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Two identifiers sit at Order 0 and Order 3, separated by the status and the error list.
        ''' The element order is therefore not grouped by meaning and has to be kept as written.
        ''' </summary>
        Private numeroAtendimentoApoiadoField As String
        
        ''' <summary>
        ''' An enum is a value type, so this field can never be Nothing. A new object holds the
        ''' enum's zero value, and because there is no companion Specified flag, the Status element
        ''' is always written.
        ''' </summary>
        Private statusField As StatusConfirmacaoEnum_v2
        
        ''' <summary>
        ''' The three array fields start as Nothing. A Nothing array produces no wrapper element,
        ''' while an empty array produces an empty wrapper element, so readers can tell the two
        ''' cases apart.
        ''' </summary>
        Private erroIntegracaoField() As ct_ErroIntegracao_v2
        
        Private numeroAtendimentoDBField As String
        
        Private amostrasField() As ct_AmostraEtiqueta_v2
        
        Private procedimentosField() As ct_ConfirmacaoProcedimento_v2
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property NumeroAtendimentoApoiado() As String
            Get
                ' Order 0, written before Status. Like the other strings here, Nothing means the
                ' element is left out.
                Return Me.numeroAtendimentoApoiadoField
            End Get
            Set
                Me.numeroAtendimentoApoiadoField = value
                Me.RaisePropertyChanged("NumeroAtendimentoApoiado")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Status() As StatusConfirmacaoEnum_v2
            Get
                ' Holds whatever was last assigned or read from XML. No check ties this value to
                ' the contents of ErroIntegracao.
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
                Me.RaisePropertyChanged("Status")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property ErroIntegracao() As ct_ErroIntegracao_v2()
            Get
                ' Returns the stored array itself, not a copy. Changing its elements in place
                ' updates this object without raising PropertyChanged; only assigning a new array
                ' through the setter notifies listeners.
                Return Me.erroIntegracaoField
            End Get
            Set
                ' XmlArray writes a wrapper element named after the property, with one child per
                ' item. The child elements take their default name from the item type.
                Me.erroIntegracaoField = value
                Me.RaisePropertyChanged("ErroIntegracao")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property NumeroAtendimentoDB() As String
            Get
                ' Order 3. It is written after the error list and before Amostras, even though it
                ' is another identifier like NumeroAtendimentoApoiado.
                Return Me.numeroAtendimentoDBField
            End Get
            Set
                Me.numeroAtendimentoDBField = value
                Me.RaisePropertyChanged("NumeroAtendimentoDB")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
        Public Property Amostras() As ct_AmostraEtiqueta_v2()
            Get
                ' Returns the sample array by reference, like ErroIntegracao. A caller that keeps
                ' the array sees later in-place edits made by others.
                Return Me.amostrasField
            End Get
            Set
                ' Replacing the array raises PropertyChanged("Amostras"). Changes inside the old
                ' or new array are not tracked.
                Me.amostrasField = value
                Me.RaisePropertyChanged("Amostras")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=5)>  _
        Public Property Procedimentos() As ct_ConfirmacaoProcedimento_v2()
            Get
                ' Each entry holds its own Status and ErroIntegracao, so results can be reported
                ' per procedure as well as for the whole order.
                Return Me.procedimentosField
            End Get
            Set
                ' Set as a whole array. An order with no procedures can be written as Nothing (no
                ' element) or as an empty array (an empty wrapper element).
                Me.procedimentosField = value
                Me.RaisePropertyChanged("Procedimentos")
            End Set
        End Property
        
        '''<remarks/>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        '''<remarks/>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Raises the event only for whole-property assignments made through this class's
            ' setters.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ErroIntegracao_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Code and description strings pair up in each error entry. Both can be Nothing
        ''' independently, and each is left out of the XML on its own.
        ''' </summary>
        Private codigoField As String
        
        Private descricaoField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Codigo() As String
            Get
                ' Order 0, so in XML the code always comes before the description within each
                ' error item.
                Return Me.codigoField
            End Get
            Set
                Me.codigoField = value
                Me.RaisePropertyChanged("Codigo")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Descricao() As String
            Get
                Return Me.descricaoField
            End Get
            Set
                ' Raising PropertyChanged here lets a bound error list refresh a single entry's
                ' text without the enclosing array being reassigned.
                Me.descricaoField = value
                Me.RaisePropertyChanged("Descricao")
            End Set
        End Property
        
        '''<remarks/>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        '''<remarks/>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same synchronous raise as the other classes. With no subscribers it does nothing.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ConfirmacaoProcedimento_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The per-procedure shape repeats the order-level status and error pair, keyed by the exam
        ''' code in Order 0.
        ''' </summary>
        Private codigoExameDBField As String
        
        Private statusField As StatusConfirmacaoEnum_v2
        
        Private erroIntegracaoField() As ct_ErroIntegracao_v2
        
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
        Public Property Status() As StatusConfirmacaoEnum_v2
            Get
                ' Always present in XML, like the order-level Status. A new instance holds the
                ' enum's zero value until a value is assigned.
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
                Me.RaisePropertyChanged("Status")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property ErroIntegracao() As ct_ErroIntegracao_v2()
            Get
                ' Returns the array by reference. This list is separate from the errors of the
                ' enclosing confirmation; neither class copies entries between the two.
                Return Me.erroIntegracaoField
            End Get
            Set
                Me.erroIntegracaoField = value
                Me.RaisePropertyChanged("ErroIntegracao")
            End Set
        End Property
        
        '''<remarks/>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        '''<remarks/>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Raises on the procedure object only. Nothing here propagates the change to the
            ' enclosing confirmation's listeners.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ConfirmacaoPedidoEtiqueta
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' The only member of this class: an array of v2 confirmations wrapped under the
        ''' ConfirmacaoPedidov2 element. Nothing is left out of the XML, and an empty array gives an
        ''' empty wrapper element.
        ''' </summary>
        Private confirmacaoPedidov2Field() As ct_ConfirmacaoPedidoEtiqueta_v2
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property ConfirmacaoPedidov2() As ct_ConfirmacaoPedidoEtiqueta_v2()
            Get
                ' Returns the stored array, so adding or removing entries means assigning a new
                ' array through the setter if listeners must be told.
                Return Me.confirmacaoPedidov2Field
            End Get
            Set
                Me.confirmacaoPedidov2Field = value
                Me.RaisePropertyChanged("ConfirmacaoPedidov2")
            End Set
        End Property
        
        '''<remarks/>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        '''<remarks/>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Fires only when the whole array is replaced.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_StatusLoteProcedimento_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Four strings in fixed order: exam code, external identifier, material, and description.
        ''' Each one that is Nothing is left out of the XML.
        ''' </summary>
        Private codigoExameDBField As String
        
        Private identificacaoExameApoiadoField As String
        
        Private materialField As String
        
        Private descricaoExameField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CodigoExameDB() As String
            Get
                ' Order 0, shared in name with the procedure status and confirmation classes,
                ' though the three types are unrelated by inheritance.
                Return Me.codigoExameDBField
            End Get
            Set
                Me.codigoExameDBField = value
                Me.RaisePropertyChanged("CodigoExameDB")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Material() As String
            Get
                ' The value is stored as given, with no lookup or normalisation.
                Return Me.materialField
            End Get
            Set
                Me.materialField = value
                Me.RaisePropertyChanged("Material")
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property DescricaoExame() As String
            Get
                ' Order 3, the last element written for each batch procedure.
                Return Me.descricaoExameField
            End Get
            Set
                Me.descricaoExameField = value
                Me.RaisePropertyChanged("DescricaoExame")
            End Set
        End Property
        
        '''<remarks/>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        '''<remarks/>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Notifies per property name exactly as the other classes do, with no check that the
            ' value changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
