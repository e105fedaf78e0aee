' Defines plain data classes that XmlSerializer maps to and from XML elements, all qualified with
' one shared XML namespace. Each class keeps private backing fields behind public properties whose
' Order values fix the element sequence, and every setter stores the value and then raises
' PropertyChanged with the property's name. The classes nest rather than share state:
' ct_BuscaProcedimentoResponse_v2 holds an array of ct_DadosExamesDB_v2, which in turn holds an
' array of RegiaoColetaRefProc, and ct_DadosStatusAmostra pairs one Pedido object with an array of
' procedure status objects. No setter validates or converts input, so whatever text, number or
' array the caller assigns is exactly what gets written out. No call order is required: the
' serializer reads the properties in Order sequence, and deserialization creates the object and
' assigns each element it finds.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Xml.Serialization

Namespace drvDBSync

    ''' <summary>
    ''' Serializable also allows binary and remoting serialization of the fields.
    ''' DebuggerStepThrough makes the debugger step over these accessors, so breakpoints inside them
    ''' will not be hit while stepping. The XmlType namespace qualifies every element this class
    ''' writes, and the peer expects exactly that namespace, so changing it stops deserialization
    ''' from matching incoming elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_ProcedimentoMPP_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Backing field for CodigoExameDB; it stays Nothing until assigned, and a Nothing string
        ''' element is left out of the XML entirely.
        ''' </summary>
        Private codigoExameDBField As String

        ''' <summary>
        ''' Integer defaults to 0, so if the SequenciaExameDB element is absent on input the value
        ''' reads as 0. Callers therefore cannot tell a missing sequence from an explicit zero.
        ''' </summary>
        Private sequenciaExameDBField As Integer

        Private statusField As String

        ''' <summary>
        ''' XmlSerializer writes elements in ascending Order and expects them in that order when
        ''' reading. Once any member of a class uses Order, every serialized member must use it, or
        ''' building the serializer throws InvalidOperationException. Keep the values unique when
        ''' adding a property.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CodigoExameDB() As String
            Get
                Return Me.codigoExameDBField
            End Get
            Set
                Me.codigoExameDBField = value
                ' The event fires after the assignment, so a handler that reads the property sees
                ' the new value. It also fires when the value is unchanged, for example when the
                ' same code is assigned twice.
                Me.RaisePropertyChanged("CodigoExameDB")
            End Set
        End Property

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

        ''' <summary>
        ''' Status is free text; no set of allowed values is enforced here.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property Status() As String
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
                Me.RaisePropertyChanged("Status")
            End Set
        End Property

        ''' <summary>
        ''' VB's RaiseEvent does nothing when no handler is attached, so objects built by
        ''' deserialization, which have no listeners yet, raise no visible notifications.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' The name passed in must match the property name exactly, because listeners compare this
        ''' string. A typo still compiles but silently breaks data binding for that property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_RelatorioRequisicoesResponse_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Holds the raw bytes of the report; Nothing means no report element is written.
        ''' </summary>
        Private relatorioPDFField() As Byte

        ''' <summary>
        ''' The base64Binary data type makes the serializer write the bytes as base64 text and
        ''' decode them on read. For example, 3 bytes become 4 characters and 10 bytes become 16,
        ''' padding included.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", Order:=0)>  _
        Public Property RelatorioPDF() As Byte()
            Get
                Return Me.relatorioPDFField
            End Get
            Set
                ' Only the array reference is stored. If the caller later changes elements of the
                ' same array, the content changes without any PropertyChanged being raised.
                Me.relatorioPDFField = value
                Me.RaisePropertyChanged("RelatorioPDF")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' A code and name pair. It is used as the item type of ct_DadosExamesDB_v2.RegioesColeta,
    ''' where each instance is written as a RegiaoColeta element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class RegiaoColetaRefProc
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private codigoRegiaoField As String

        Private nomeRegiaoField As String

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property CodigoRegiao() As String
            Get
                ' Both members are strings, so a code keeps its exact text; a leading zero such as
                ' "007" would be lost if this were parsed as a number.
                Return Me.codigoRegiaoField
            End Get
            Set
                Me.codigoRegiaoField = value
                Me.RaisePropertyChanged("CodigoRegiao")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property NomeRegiao() As String
            Get
                Return Me.nomeRegiaoField
            End Get
            Set
                Me.nomeRegiaoField = value
                Me.RaisePropertyChanged("NomeRegiao")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Carries twenty-four serialized members with Order 0 through 23. Scalars, flags, a nullable
    ''' date and three arrays all travel inside one element of this type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_DadosExamesDB_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        Private codigoField As String

        Private nomeField As String

        Private codigoIntegracaoField As String

        ''' <summary>
        ''' Prazo, Volume and Dias are kept as strings, so the text from the XML is stored unparsed
        ''' and any numeric meaning must be extracted by the caller.
        ''' </summary>
        Private prazoField As String

        Private materialField As String

        ''' <summary>
        ''' Boolean flags default to False, so a flag element missing from the input is read as
        ''' False rather than causing an error.
        ''' </summary>
        Private ativoField As Boolean

        Private metodoField As String

        Private dUM_ObrigatorioField As Boolean

        Private sexoField As String

        ''' <summary>
        ''' Nothing here means the date is unknown. This differs from the other scalars, which
        ''' cannot express absence.
        ''' </summary>
        Private dataAlteracaoField As System.Nullable(Of Date)

        Private volumeField As String

        Private diasField As String

        Private armazenamentoField As String

        ''' <summary>
        ''' Sinonimos has no XmlArrayItem name, so each string is written as a default string
        ''' element inside a Sinonimos wrapper.
        ''' </summary>
        Private sinonimosField() As String

        Private regiaoColeta_ObrigatorioField As Boolean

        Private peso_ObrigatorioField As Boolean

        Private altura_ObrigatorioField As Boolean

        Private volume_ObrigatorioField As Boolean

        Private observacoesField As String

        Private regiaoColetaTextoLivreField As Boolean

        Private regioesColetaField() As RegiaoColetaRefProc

        Private unidadesProdutivasField() As String

        ''' <summary>
        ''' TemRegiaoColeta is stored independently and is not computed from RegioesColeta.
        ''' Assigning a non-empty region array leaves this flag unchanged, so callers must set both
        ''' to keep them consistent.
        ''' </summary>
        Private temRegiaoColetaField As Boolean

        Private possuiInstrucaoPreparoField As Boolean

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Codigo() As String
            Get
                Return Me.codigoField
            End Get
            Set
                Me.codigoField = value
                Me.RaisePropertyChanged("Codigo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
        Public Property Nome() As String
            Get
                Return Me.nomeField
            End Get
            Set
                Me.nomeField = value
                Me.RaisePropertyChanged("Nome")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property CodigoIntegracao() As String
            Get
                Return Me.codigoIntegracaoField
            End Get
            Set
                Me.codigoIntegracaoField = value
                Me.RaisePropertyChanged("CodigoIntegracao")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property Prazo() As String
            Get
                Return Me.prazoField
            End Get
            Set
                Me.prazoField = value
                Me.RaisePropertyChanged("Prazo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Material() As String
            Get
                Return Me.materialField
            End Get
            Set
                Me.materialField = value
                Me.RaisePropertyChanged("Material")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Ativo() As Boolean
            Get
                Return Me.ativoField
            End Get
            Set
                Me.ativoField = value
                Me.RaisePropertyChanged("Ativo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Metodo() As String
            Get
                Return Me.metodoField
            End Get
            Set
                Me.metodoField = value
                Me.RaisePropertyChanged("Metodo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property DUM_Obrigatorio() As Boolean
            Get
                Return Me.dUM_ObrigatorioField
            End Get
            Set
                Me.dUM_ObrigatorioField = value
                Me.RaisePropertyChanged("DUM_Obrigatorio")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Sexo() As String
            Get
                Return Me.sexoField
            End Get
            Set
                Me.sexoField = value
                Me.RaisePropertyChanged("Sexo")
            End Set
        End Property

        ''' <summary>
        ''' With IsNullable set to True, a Nothing value is written as an empty element marked
        ''' xsi:nil="true" instead of being omitted. A nil element read back gives Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True, Order:=9)>  _
        Public Property DataAlteracao() As System.Nullable(Of Date)
            Get
                Return Me.dataAlteracaoField
            End Get
            Set
                Me.dataAlteracaoField = value
                Me.RaisePropertyChanged("DataAlteracao")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property Volume() As String
            Get
                Return Me.volumeField
            End Get
            Set
                Me.volumeField = value
                Me.RaisePropertyChanged("Volume")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property Dias() As String
            Get
                Return Me.diasField
            End Get
            Set
                Me.diasField = value
                Me.RaisePropertyChanged("Dias")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property Armazenamento() As String
            Get
                Return Me.armazenamentoField
            End Get
            Set
                Me.armazenamentoField = value
                Me.RaisePropertyChanged("Armazenamento")
            End Set
        End Property

        ''' <summary>
        ''' XmlArray writes a wrapper element named after the property, with one child per entry. A
        ''' Nothing array omits the wrapper, while a zero-length array writes an empty wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=13)>  _
        Public Property Sinonimos() As String()
            Get
                Return Me.sinonimosField
            End Get
            Set
                Me.sinonimosField = value
                Me.RaisePropertyChanged("Sinonimos")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
        Public Property RegiaoColeta_Obrigatorio() As Boolean
            Get
                Return Me.regiaoColeta_ObrigatorioField
            End Get
            Set
                Me.regiaoColeta_ObrigatorioField = value
                Me.RaisePropertyChanged("RegiaoColeta_Obrigatorio")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
        Public Property Peso_Obrigatorio() As Boolean
            Get
                Return Me.peso_ObrigatorioField
            End Get
            Set
                Me.peso_ObrigatorioField = value
                Me.RaisePropertyChanged("Peso_Obrigatorio")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
        Public Property Altura_Obrigatorio() As Boolean
            Get
                Return Me.altura_ObrigatorioField
            End Get
            Set
                Me.altura_ObrigatorioField = value
                Me.RaisePropertyChanged("Altura_Obrigatorio")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
        Public Property Volume_Obrigatorio() As Boolean
            Get
                Return Me.volume_ObrigatorioField
            End Get
            Set
                Me.volume_ObrigatorioField = value
                Me.RaisePropertyChanged("Volume_Obrigatorio")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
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
        ''' Stored independently of RegioesColeta; nothing here checks that the two agree.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
        Public Property RegiaoColetaTextoLivre() As Boolean
            Get
                Return Me.regiaoColetaTextoLivreField
            End Get
            Set
                Me.regiaoColetaTextoLivreField = value
                Me.RaisePropertyChanged("RegiaoColetaTextoLivre")
            End Set
        End Property

        ''' <summary>
        ''' Items inside the RegioesColeta wrapper are named RegiaoColeta, not after the class.
        ''' Renaming either the property or the item name changes the XML and breaks compatibility
        ''' with the other side.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=20),  _
         System.Xml.Serialization.XmlArrayItemAttribute("RegiaoColeta")>  _
        Public Property RegioesColeta() As RegiaoColetaRefProc()
            Get
                Return Me.regioesColetaField
            End Get
            Set
                Me.regioesColetaField = value
                Me.RaisePropertyChanged("RegioesColeta")
            End Set
        End Property

        ''' <summary>
        ''' Each production-unit string is written as a UnidadeProdutiva element inside the
        ''' UnidadesProdutivas wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=21),  _
         System.Xml.Serialization.XmlArrayItemAttribute("UnidadeProdutiva")>  _
        Public Property UnidadesProdutivas() As String()
            Get
                Return Me.unidadesProdutivasField
            End Get
            Set
                Me.unidadesProdutivasField = value
                Me.RaisePropertyChanged("UnidadesProdutivas")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=22)>  _
        Public Property TemRegiaoColeta() As Boolean
            Get
                Return Me.temRegiaoColetaField
            End Get
            Set
                Me.temRegiaoColetaField = value
                Me.RaisePropertyChanged("TemRegiaoColeta")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=23)>  _
        Public Property PossuiInstrucaoPreparo() As Boolean
            Get
                Return Me.possuiInstrucaoPreparoField
            End Get
            Set
                Me.possuiInstrucaoPreparoField = value
                Me.RaisePropertyChanged("PossuiInstrucaoPreparo")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_BuscaProcedimentoResponse_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' The only payload of this response. Since no XmlArrayItem name is given, each entry
        ''' appears under the ListaProcedimentos wrapper as an element named after the
        ''' ct_DadosExamesDB_v2 type.
        ''' </summary>
        Private listaProcedimentosField() As ct_DadosExamesDB_v2

        <System.Xml.Serialization.XmlArrayAttribute(Order:=0)>  _
        Public Property ListaProcedimentos() As ct_DadosExamesDB_v2()
            Get
                Return Me.listaProcedimentosField
            End Get
            Set
                ' Replacing the whole array raises one notification. Editing an entry in place
                ' raises only that entry's own PropertyChanged, not ListaProcedimentos.
                Me.listaProcedimentosField = value
                Me.RaisePropertyChanged("ListaProcedimentos")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' All fourteen members are strings, kept exactly as received with no format checks on email,
    ''' phone, postal or document numbers, so any leading zeros or punctuation in them survive.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_BuscaSolicitanteResponse_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' CodigoConselho and CodigoConselhoSolicitante are separate elements at Order 0 and 2.
        ''' Setting one does not fill the other.
        ''' </summary>
        Private codigoConselhoField As String

        Private codigoUFConselhoSolicitanteField As String

        Private codigoConselhoSolicitanteField As String

        Private nomeSolicitanteField As String

        Private emailField As String

        Private especialidadeField As String

        Private estadoField As String

        Private ruaField As String

        Private sexoField As String

        Private telefoneField As String

        Private telefoneComercialField As String

        Private bairroField As String

        ''' <summary>
        ''' Backing fields whose names begin with a lowercase letter followed by capitals (cEPField,
        ''' cPFCNPJField) back the CEP and CPFCNPJ properties; only the property names appear in the
        ''' XML.
        ''' </summary>
        Private cEPField As String

        Private cPFCNPJField As String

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

        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property NomeSolicitante() As String
            Get
                Return Me.nomeSolicitanteField
            End Get
            Set
                Me.nomeSolicitanteField = value
                Me.RaisePropertyChanged("NomeSolicitante")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property Email() As String
            Get
                Return Me.emailField
            End Get
            Set
                Me.emailField = value
                Me.RaisePropertyChanged("Email")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property Especialidade() As String
            Get
                Return Me.especialidadeField
            End Get
            Set
                Me.especialidadeField = value
                Me.RaisePropertyChanged("Especialidade")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property Estado() As String
            Get
                Return Me.estadoField
            End Get
            Set
                Me.estadoField = value
                Me.RaisePropertyChanged("Estado")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Rua() As String
            Get
                Return Me.ruaField
            End Get
            Set
                Me.ruaField = value
                Me.RaisePropertyChanged("Rua")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Sexo() As String
            Get
                Return Me.sexoField
            End Get
            Set
                Me.sexoField = value
                Me.RaisePropertyChanged("Sexo")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property Telefone() As String
            Get
                Return Me.telefoneField
            End Get
            Set
                Me.telefoneField = value
                Me.RaisePropertyChanged("Telefone")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property TelefoneComercial() As String
            Get
                Return Me.telefoneComercialField
            End Get
            Set
                Me.telefoneComercialField = value
                Me.RaisePropertyChanged("TelefoneComercial")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
        Public Property Bairro() As String
            Get
                Return Me.bairroField
            End Get
            Set
                Me.bairroField = value
                Me.RaisePropertyChanged("Bairro")
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
        Public Property CEP() As String
            Get
                Return Me.cEPField
            End Get
            Set
                Me.cEPField = value
                Me.RaisePropertyChanged("CEP")
            End Set
        End Property

        ''' <summary>
        ''' Last element, at Order 13. A new member appended after it needs Order 14 to keep the
        ''' sequence consistent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
        Public Property CPFCNPJ() As String
            Get
                Return Me.cPFCNPJField
            End Get
            Set
                Me.cPFCNPJField = value
                Me.RaisePropertyChanged("CPFCNPJ")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Pairs a single Pedido element, written first, with a ListaProcedimento array, written
    ''' second.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_DadosStatusAmostra
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' A Nothing Pedido is left out of the XML. On read, an absent Pedido element also leaves
        ''' this field Nothing, so consumers must check for it before use.
        ''' </summary>
        Private pedidoField As ct_DadosStatusPedido_v2

        Private listaProcedimentoField() As ct_DadosStatusProcedimento_v2

        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Pedido() As ct_DadosStatusPedido_v2
            Get
                Return Me.pedidoField
            End Get
            Set
                Me.pedidoField = value
                Me.RaisePropertyChanged("Pedido")
            End Set
        End Property

        ''' <summary>
        ''' Entries appear inside the ListaProcedimento wrapper as elements named after their item
        ''' type, because no XmlArrayItem name is given.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayAttribute(Order:=1)>  _
        Public Property ListaProcedimento() As ct_DadosStatusProcedimento_v2()
            Get
                Return Me.listaProcedimentoField
            End Get
            Set
                Me.listaProcedimentoField = value
                Me.RaisePropertyChanged("ListaProcedimento")
            End Set
        End Property

        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Uses the same notification pattern as the other classes. Each instance raises only
            ' its own events, so a listener on this object is not told about changes made inside
            ' Pedido or the array entries.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
