' Declares XML-serializable message classes forming two trees: ct_BuscaPendenciasMPPResponse_v2
' holds two arrays of ct_PedidoMPPIncluidoRetirado_v2, each with an array of
' ct_ProcMPPIncluidoRetirado_v2, and ct_LoteResultados_v2 holds ct_Resultado_v2 records, each with
' ct_ResultadoProcedimentos_v2 entries that carry text and image arrays. Every class keeps each
' value in a private field behind a public property whose setter stores the value and then raises
' PropertyChanged with that property's name. XmlSerializer works through the public properties,
' taking element sequence from the Order values and placing every type in one shared XML
' namespace.
Namespace drvDBSync

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ProcMPPIncluidoRetirado_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Backing fields are the only state and are read and written with no validation, trimming
        ''' or copying. XmlSerializer ignores private fields and goes through the public properties
        ''' instead. A null string stays null and its element is left out of the XML, while an empty
        ''' string writes an empty element.
        ''' </summary>
        Private codigoExameDBField As String

        ''' <summary>
        ''' Integer value type: it holds 0 until set, and XmlSerializer always writes it, so an
        ''' unset sequence and a real 0 look the same in the output.
        ''' </summary>
        Private sequenciaExameDBField As Integer

        Private statusField As String

        Private codigoMPPField As String

        Private descricaoMPPField As String

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CodigoExameDB() As String
            Get
                Return Me.codigoExameDBField
            End Get
            Set
                ' The field is updated before the event fires, so a handler that reads
                ' CodigoExameDB back sees the new value.
                Me.codigoExameDBField = value
                ' The string must match the property name exactly, or listeners that filter by
                ' name will not react. No equality check is made, so assigning the same value
                ' again still raises the event.
                Me.RaisePropertyChanged("CodigoExameDB")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property SequenciaExameDB() As Integer
            Get
                Return Me.sequenciaExameDBField
            End Get
            Set
                Me.sequenciaExameDBField = value
                Me.RaisePropertyChanged("SequenciaExameDB")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Status() As String
            Get
                ' Order 2 places Status third, after CodigoExameDB (0) and SequenciaExameDB (1).
                ' Once one member of a class has an Order, XmlSerializer requires every serialized
                ' member to have one, so a new property here needs its own Order value.
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
                Me.RaisePropertyChanged("Status")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property DescricaoMPP() As String
            Get
                Return Me.descricaoMPPField
            End Get
            Set
                Me.descricaoMPPField = value
                Me.RaisePropertyChanged("DescricaoMPP")
            End Set
        End Property

        ''' <summary>
        ''' Each instance has its own subscriber list. RaiseEvent with no subscribers does nothing,
        ''' so with no listeners a setter only stores the value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected, so subclasses can reuse it for their own properties. The sender passed is
        ''' always the instance whose property changed.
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
    Public Class ct_PedidoMPPIncluidoRetirado_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' This same type fills both lists of ct_BuscaPendenciasMPPResponse_v2, and none of its
        ''' fields records which list an entry belongs to, so that comes only from where it sits.
        ''' </summary>
        Private nomePacienteField As String

        Private numeroAtendimentoApoiadoField As String

        Private numeroAtendimentoDBField As String

        ''' <summary>
        ''' Until set, this holds Date.MinValue, which is still written, since value-type elements
        ''' are never omitted here. The value's Kind decides whether XmlSerializer appends a
        ''' time-zone offset: Utc gives a Z suffix, Local gives the machine offset, Unspecified
        ''' gives none.
        ''' </summary>
        Private dataHoraPedidoField As Date

        Private listaProcedimentoMPPField() As ct_ProcMPPIncluidoRetirado_v2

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
                ' The new Date is stored as given, with no conversion of its Kind before the event
                ' fires.
                Me.RaisePropertyChanged("DataHoraPedido")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
        Public Property ListaProcedimentoMPP() As ct_ProcMPPIncluidoRetirado_v2()
            Get
                ' The getter returns the stored array itself. Replacing an element in place, as in
                ' ListaProcedimentoMPP(0) = x, changes this object without passing through the
                ' setter and raises no PropertyChanged.
                Return Me.listaProcedimentoMPPField
            End Get
            Set
                ' XmlArray writes a ListaProcedimentoMPP wrapper with one child per item, each
                ' named after its type. For example, three procedures serialize as a wrapper
                ' holding three ct_ProcMPPIncluidoRetirado_v2 elements. A null array leaves the
                ' wrapper out, and a zero-length array writes an empty wrapper.
                Me.listaProcedimentoMPPField = value
                Me.RaisePropertyChanged("ListaProcedimentoMPP")
            End Set
        End Property

        ''' <summary>
        ''' Each class declares its own event and helper rather than sharing a base type, because
        ''' every class here inherits straight from Object.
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
    Public Class ct_BuscaPendenciasMPPResponse_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The two arrays are independent, and either may be null or empty on its own. Example: two
        ''' included orders plus a zero-length removed array serialize as a ListaPedidosMPPIncluidos
        ''' wrapper with 2 children, followed by an empty ListaPedidosMPPRetirados wrapper. If the
        ''' removed array is left null, that second element is absent.
        ''' </summary>
        Private listaPedidosMPPIncluidosField() As ct_PedidoMPPIncluidoRetirado_v2

        Private listaPedidosMPPRetiradosField() As ct_PedidoMPPIncluidoRetirado_v2

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property ListaPedidosMPPIncluidos() As ct_PedidoMPPIncluidoRetirado_v2()
            Get
                Return Me.listaPedidosMPPIncluidosField
            End Get
            Set
                Me.listaPedidosMPPIncluidosField = value
                ' Only assigning a whole array notifies. VB arrays have a fixed length, so adding
                ' an order means building a new array and assigning it through this property for
                ' listeners to hear of it.
                Me.RaisePropertyChanged("ListaPedidosMPPIncluidos")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property ListaPedidosMPPRetirados() As ct_PedidoMPPIncluidoRetirado_v2()
            Get
                Return Me.listaPedidosMPPRetiradosField
            End Get
            Set
                Me.listaPedidosMPPRetiradosField = value
                ' Same pattern as the included list: the event carries only the property name, not
                ' the old or new array.
                Me.RaisePropertyChanged("ListaPedidosMPPRetirados")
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
    Public Class ct_LoteResultados_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' This is the root of the results tree. Its strings follow the same null-omitted,
        ''' empty-written rule, and ListaResultados nests the records below.
        ''' </summary>
        Private numeroLoteField As String

        Private codigoApoiadoField As String

        Private listaResultadosField() As ct_Resultado_v2

        Private observacoesField As String

        ''' <summary>
        ''' Boolean value type: it defaults to False and is always written, so a batch built without
        ''' setting it reports False.
        ''' </summary>
        Private aindaExistemResultadosField As Boolean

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
        <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
        Public Property ListaResultados() As ct_Resultado_v2()
            Get
                Return Me.listaResultadosField
            End Get
            Set
                ' Example of nesting: 2 ct_Resultado_v2 records with 3 procedures each produce 2
                ' children under the ListaResultados wrapper and 6 ct_ResultadoProcedimentos_v2
                ' elements in total, 3 inside each record's own wrapper.
                Me.listaResultadosField = value
                Me.RaisePropertyChanged("ListaResultados")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Observacoes() As String
            Get
                ' Order 3 puts Observacoes after the ListaResultados wrapper in the output, not
                ' beside the other header strings.
                Return Me.observacoesField
            End Get
            Set
                Me.observacoesField = value
                Me.RaisePropertyChanged("Observacoes")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property AindaExistemResultados() As Boolean
            Get
                Return Me.aindaExistemResultadosField
            End Get
            Set
                ' Setting it to the value it already holds still raises the event, as with every
                ' setter here.
                Me.aindaExistemResultadosField = value
                Me.RaisePropertyChanged("AindaExistemResultados")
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
    Public Class ct_Resultado_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' NumeroAtendimento and RGPaciente each come as an Apoiado and a DB pair in separate
        ''' fields. No link between the two is enforced, so either can be set without the other.
        ''' </summary>
        Private numeroAtendimentoApoiadoField As String

        Private numeroAtendimentoDBField As String

        Private rGPacienteApoiadoField As String

        Private rGPacienteDBField As String

        Private nomePacienteField As String

        Private sexoField As String

        ''' <summary>
        ''' Peso and Altura are Doubles that default to 0 and are always written. XmlSerializer
        ''' formats them with invariant culture, so 72.5 appears as 72.5 whatever the machine's
        ''' culture.
        ''' </summary>
        Private pesoField As Double

        Private alturaField As Double

        Private numeroCPFField As String

        ''' <summary>
        ''' Follows the same Date rules as DataHoraPedido: Date.MinValue until set, and the Kind
        ''' decides the offset.
        ''' </summary>
        Private dataNascimentoField As Date

        ''' <summary>
        ''' Each record owns its own procedure array, and nothing prevents two records from being
        ''' given the same array instance.
        ''' </summary>
        Private listaResultadoProcedimentosField() As ct_ResultadoProcedimentos_v2

        ''' <summary>
        ''' UsoApoiado is last in Order (11), so it is written after the ListaResultadoProcedimentos
        ''' wrapper, not with the other identifying strings.
        ''' </summary>
        Private usoApoiadoField As String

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
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property RGPacienteApoiado() As String
            Get
                Return Me.rGPacienteApoiadoField
            End Get
            Set
                Me.rGPacienteApoiadoField = value
                Me.RaisePropertyChanged("RGPacienteApoiado")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property RGPacienteDB() As String
            Get
                Return Me.rGPacienteDBField
            End Get
            Set
                Me.rGPacienteDBField = value
                Me.RaisePropertyChanged("RGPacienteDB")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Sexo() As String
            Get
                Return Me.sexoField
            End Get
            Set
                Me.sexoField = value
                Me.RaisePropertyChanged("Sexo")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Peso() As Double
            Get
                Return Me.pesoField
            End Get
            Set
                Me.pesoField = value
                ' A Double setter raises the event even for NaN or a negative value, since nothing
                ' is checked.
                Me.RaisePropertyChanged("Peso")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Altura() As Double
            Get
                Return Me.alturaField
            End Get
            Set
                Me.alturaField = value
                Me.RaisePropertyChanged("Altura")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property NumeroCPF() As String
            Get
                Return Me.numeroCPFField
            End Get
            Set
                Me.numeroCPFField = value
                Me.RaisePropertyChanged("NumeroCPF")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property DataNascimento() As Date
            Get
                Return Me.dataNascimentoField
            End Get
            Set
                Me.dataNascimentoField = value
                Me.RaisePropertyChanged("DataNascimento")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=10)>  _
        Public Property ListaResultadoProcedimentos() As ct_ResultadoProcedimentos_v2()
            Get
                Return Me.listaResultadoProcedimentosField
            End Get
            Set
                Me.listaResultadoProcedimentosField = value
                ' As with other arrays, only replacing the whole array reaches listeners.
                Me.RaisePropertyChanged("ListaResultadoProcedimentos")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property UsoApoiado() As String
            Get
                Return Me.usoApoiadoField
            End Get
            Set
                Me.usoApoiadoField = value
                Me.RaisePropertyChanged("UsoApoiado")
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
    Public Class ct_ResultadoProcedimentos_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' This is the largest class: 18 properties with Order 0 through 17. Two of them are arrays
        ''' (ListaResultadoTexto at 4, ListaResultadoImagem at 5) and one is a Date.
        ''' </summary>
        Private codigoExameDBField As String

        Private versaoLaudoField As String

        Private descricaoMetodologiaField As String

        Private descricaoRegiaoColetaField As String

        ''' <summary>
        ''' Text and image results live in separate arrays, so an entry may carry either, both or
        ''' neither. Items are written inside their wrappers as elements named after their types.
        ''' </summary>
        Private listaResultadoTextoField() As ct_ResultadoTexto_v2

        Private listaResultadoImagemField() As ct_ResultadoImagem_v2

        ''' <summary>
        ''' Follows the same Date rules as DataHoraPedido: an unset clinical-release time is written
        ''' as Date.MinValue.
        ''' </summary>
        Private dataHoraLiberacaoClinicaField As Date

        Private nomeLiberadorClinicoField As String

        ''' <summary>
        ''' Observacao1 to Observacao5 are five separate string fields, not an array. Each is
        ''' written only when non-null, in the sequence given by Orders 8 to 12, so a reader
        ''' receives exactly the slots that were set.
        ''' </summary>
        Private observacao1Field As String

        Private observacao2Field As String

        Private observacao3Field As String

        Private observacao4Field As String

        Private observacao5Field As String

        Private materialField As String

        Private identificacaoExameApoiadoField As String

        Private materialApoiadoField As String

        Private descricaoMaterialApoiadoField As String

        Private descricaoExameApoiadoField As String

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
        Public Property VersaoLaudo() As String
            Get
                Return Me.versaoLaudoField
            End Get
            Set
                Me.versaoLaudoField = value
                Me.RaisePropertyChanged("VersaoLaudo")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property DescricaoMetodologia() As String
            Get
                Return Me.descricaoMetodologiaField
            End Get
            Set
                Me.descricaoMetodologiaField = value
                Me.RaisePropertyChanged("DescricaoMetodologia")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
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
        <System.Xml.Serialization.XmlArrayAttribute(Order:=4)>  _
        Public Property ListaResultadoTexto() As ct_ResultadoTexto_v2()
            Get
                Return Me.listaResultadoTextoField
            End Get
            Set
                ' Text results come before image results in the output because of Orders 4 and 5,
                ' whatever order the arrays were assigned in.
                Me.listaResultadoTextoField = value
                Me.RaisePropertyChanged("ListaResultadoTexto")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=5)>  _
        Public Property ListaResultadoImagem() As ct_ResultadoImagem_v2()
            Get
                Return Me.listaResultadoImagemField
            End Get
            Set
                Me.listaResultadoImagemField = value
                Me.RaisePropertyChanged("ListaResultadoImagem")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property DataHoraLiberacaoClinica() As Date
            Get
                Return Me.dataHoraLiberacaoClinicaField
            End Get
            Set
                Me.dataHoraLiberacaoClinicaField = value
                Me.RaisePropertyChanged("DataHoraLiberacaoClinica")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property NomeLiberadorClinico() As String
            Get
                Return Me.nomeLiberadorClinicoField
            End Get
            Set
                Me.nomeLiberadorClinicoField = value
                Me.RaisePropertyChanged("NomeLiberadorClinico")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Observacao1() As String
            Get
                Return Me.observacao1Field
            End Get
            Set
                Me.observacao1Field = value
                Me.RaisePropertyChanged("Observacao1")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Observacao2() As String
            Get
                Return Me.observacao2Field
            End Get
            Set
                Me.observacao2Field = value
                Me.RaisePropertyChanged("Observacao2")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property Observacao3() As String
            Get
                Return Me.observacao3Field
            End Get
            Set
                Me.observacao3Field = value
                Me.RaisePropertyChanged("Observacao3")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property Observacao4() As String
            Get
                Return Me.observacao4Field
            End Get
            Set
                Me.observacao4Field = value
                Me.RaisePropertyChanged("Observacao4")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Observacao5() As String
            Get
                Return Me.observacao5Field
            End Get
            Set
                Me.observacao5Field = value
                Me.RaisePropertyChanged("Observacao5")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property Material() As String
            Get
                ' Material and MaterialApoiado are independent fields. The class keeps no rule
                ' tying one to the other, and the same holds for the other Apoiado fields that
                ' follow.
                Return Me.materialField
            End Get
            Set
                Me.materialField = value
                Me.RaisePropertyChanged("Material")
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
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
        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property DescricaoExameApoiado() As String
            Get
                Return Me.descricaoExameApoiadoField
            End Get
            Set
                Me.descricaoExameApoiadoField = value
                ' DescricaoExameApoiado closes the sequence at Order 17. A property added after it
                ' would need Order 18 to be written last.
                Me.RaisePropertyChanged("DescricaoExameApoiado")
            End Set
        End Property

        ''' <summary>
        ''' The event is raised on the thread that runs the setter, so handlers that update a user
        ''' interface run wherever the assignment happened.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A new PropertyChangedEventArgs is built for every call, and its PropertyName is the
            ' literal passed by the setter.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
