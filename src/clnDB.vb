Imports System.ComponentModel

''' <summary>
''' clnDB only groups the nested types below; together they mirror one XML shape, a batch holding
''' per-patient results, each holding per-procedure results, each holding parameter lines, so an
''' XmlSerializer built for ct_LoteResultados_v1 reads or writes the whole tree in one call.
''' </summary>
Public Class clnDB

    ''' <summary>
    ''' Root of the tree. With no ElementName the document element is named ct_LoteResultados_v1,
    ''' the empty namespace means it carries no namespace, and IsNullable False stops a Nothing root
    ''' being written as an xsi:nil element; AnonymousType keeps the type out of a generated schema
    ''' as a named type.
    ''' </summary>
    <SerializableAttribute(),
     DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True),
     System.Xml.Serialization.XmlRootAttribute(Namespace:="", IsNullable:=False)>
    Public Class ct_LoteResultados_v1
        Inherits Object

        ''' <summary>
        ''' Backs NumeroLote; as ULong it accepts only whole-number text from 0 to
        ''' 18446744073709551615, and any other text makes deserialization fail.
        ''' </summary>
        Private numeroLoteField As ULong

        ''' <summary>
        ''' Backs CodigoApoiado; UShort limits the value to 0 through 65535, so a larger code in the
        ''' XML fails to deserialize instead of being cut down.
        ''' </summary>
        Private codigoApoiadoField As UShort

        ''' <summary>
        ''' Stays Nothing when the document has no wrapper element for the list; an empty wrapper
        ''' gives an empty array instead.
        ''' </summary>
        Private listaResultadosField() As ct_LoteResultados_v1Ct_Resultado_v1

        Public Property NumeroLote() As ULong
            Get
                Return Me.numeroLoteField
            End Get
            Set(ByVal value As ULong)
                Me.numeroLoteField = value
            End Set
        End Property

        Public Property CodigoApoiado() As UShort
            Get
                Return Me.codigoApoiadoField
            End Get
            Set(ByVal value As UShort)
                Me.codigoApoiadoField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized as a ListaResultados wrapper whose children are each named ct_Resultado_v1;
        ''' with IsNullable False, Nothing entries in the array are left out rather than written as
        ''' nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("ct_Resultado_v1", IsNullable:=False)>
        Public Property ListaResultados() As ct_LoteResultados_v1Ct_Resultado_v1()
            Get
                Return Me.listaResultadosField
            End Get
            Set(ByVal value() As ct_LoteResultados_v1Ct_Resultado_v1)
                Me.listaResultadosField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One result entry of the batch; it has no XmlRoot, so it only ever appears as a
    ''' ct_Resultado_v1 item inside ListaResultados.
    ''' </summary>
    <SerializableAttribute(),
     DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class ct_LoteResultados_v1Ct_Resultado_v1
        Inherits Object

        ''' <summary>
        ''' Decimal, so this number may hold fractional or very long numeric text, unlike the
        ''' UInteger used for the number beside it.
        ''' </summary>
        Private numeroAtendimentoApoiadoField As Decimal

        ''' <summary>
        ''' UInteger: text outside 0 to 4294967295 or with a sign makes deserialization fail.
        ''' </summary>
        Private numeroAtendimentoDBField As UInteger

        ''' <summary>
        ''' Typed as Object, so no typed value is produced here: whatever XmlSerializer builds for
        ''' untyped element content is stored as is, and readers must check the runtime type before
        ''' using it.
        ''' </summary>
        Private rGPacienteApoiadoField As Object

        ''' <summary>
        ''' ULong, so only non-negative whole numbers fit.
        ''' </summary>
        Private rGPacienteDBField As ULong

        Private listaResultadoProcedimentosField() As ct_LoteResultados_v1Ct_Resultado_v1Ct_ResultadoProcedimentos_v1

        Public Property NumeroAtendimentoApoiado() As Decimal
            Get
                Return Me.numeroAtendimentoApoiadoField
            End Get
            Set(ByVal value As Decimal)
                Me.numeroAtendimentoApoiadoField = value
            End Set
        End Property

        Public Property NumeroAtendimentoDB() As UInteger
            Get
                Return Me.numeroAtendimentoDBField
            End Get
            Set(ByVal value As UInteger)
                Me.numeroAtendimentoDBField = value
            End Set
        End Property

        Public Property RGPacienteApoiado() As Object
            Get
                Return Me.rGPacienteApoiadoField
            End Get
            Set(ByVal value As Object)
                Me.rGPacienteApoiadoField = value
            End Set
        End Property

        Public Property RGPacienteDB() As ULong
            Get
                Return Me.rGPacienteDBField
            End Get
            Set(ByVal value As ULong)
                Me.rGPacienteDBField = value
            End Set
        End Property

        ''' <summary>
        ''' Wrapper element with one ct_ResultadoProcedimentos_v1 child per procedure; Nothing
        ''' entries are skipped on output.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("ct_ResultadoProcedimentos_v1", IsNullable:=False)>
        Public Property ListaResultadoProcedimentos() As ct_LoteResultados_v1Ct_Resultado_v1Ct_ResultadoProcedimentos_v1()
            Get
                Return Me.listaResultadoProcedimentosField
            End Get
            Set(ByVal value() As ct_LoteResultados_v1Ct_Resultado_v1Ct_ResultadoProcedimentos_v1)
                Me.listaResultadoProcedimentosField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One procedure result; most fields are plain strings taken without parsing or validation, so
    ''' formats such as the release date and time stay exactly as they appear in the XML.
    ''' </summary>
    <SerializableAttribute(),
     DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class ct_LoteResultados_v1Ct_Resultado_v1Ct_ResultadoProcedimentos_v1
        Inherits Object

        Private codigoExameDBField As String

        Private versaoLaudoField As String

        Private descricaoMetodologiaField As String

        ''' <summary>
        ''' Object-typed, like ListaResultadoImagem and Observacao2 to Observacao5 below; their
        ''' contents arrive in whatever form XmlSerializer uses for untyped data.
        ''' </summary>
        Private descricaoRegiaoColetaField As Object

        ''' <summary>
        ''' Backs ListaResultadoTexto, the parameter lines of this procedure.
        ''' </summary>
        Private listaResultadoTextoField() As ct_LoteResultados_v1Ct_Resultado_v1Ct_ResultadoProcedimentos_v1Ct_ResultadoTexto_v1

        Private listaResultadoImagemField As Object

        ''' <summary>
        ''' Kept as text; no date parsing happens in this class, so any conversion and its format
        ''' rules fall to the code that reads it.
        ''' </summary>
        Private dataHoraLiberacaoClinicaField As String

        Private nomeLiberadorClinicoField As String

        Private observacao1Field As String

        Private observacao2Field As Object

        Private observacao3Field As Object

        Private observacao4Field As Object

        Private observacao5Field As Object

        Private materialField As String

        Public Property CodigoExameDB() As String
            Get
                Return Me.codigoExameDBField
            End Get
            Set(ByVal value As String)
                Me.codigoExameDBField = value
            End Set
        End Property

        Public Property VersaoLaudo() As String
            Get
                Return Me.versaoLaudoField
            End Get
            Set(ByVal value As String)
                Me.versaoLaudoField = value
            End Set
        End Property

        Public Property DescricaoMetodologia() As String
            Get
                Return Me.descricaoMetodologiaField
            End Get
            Set(ByVal value As String)
                Me.descricaoMetodologiaField = value
            End Set
        End Property

        Public Property DescricaoRegiaoColeta() As Object
            Get
                Return Me.descricaoRegiaoColetaField
            End Get
            Set(ByVal value As Object)
                Me.descricaoRegiaoColetaField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized as a ListaResultadoTexto wrapper with one ct_ResultadoTexto_v1 child per
        ''' parameter line.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("ct_ResultadoTexto_v1", IsNullable:=False)>
        Public Property ListaResultadoTexto() As ct_LoteResultados_v1Ct_Resultado_v1Ct_ResultadoProcedimentos_v1Ct_ResultadoTexto_v1()
            Get
                Return Me.listaResultadoTextoField
            End Get
            Set(ByVal value() As ct_LoteResultados_v1Ct_Resultado_v1Ct_ResultadoProcedimentos_v1Ct_ResultadoTexto_v1)
                Me.listaResultadoTextoField = value
            End Set
        End Property

        Public Property ListaResultadoImagem() As Object
            Get
                Return Me.listaResultadoImagemField
            End Get
            Set(ByVal value As Object)
                Me.listaResultadoImagemField = value
            End Set
        End Property

        Public Property DataHoraLiberacaoClinica() As String
            Get
                Return Me.dataHoraLiberacaoClinicaField
            End Get
            Set(ByVal value As String)
                Me.dataHoraLiberacaoClinicaField = value
            End Set
        End Property

        Public Property NomeLiberadorClinico() As String
            Get
                Return Me.nomeLiberadorClinicoField
            End Get
            Set(ByVal value As String)
                Me.nomeLiberadorClinicoField = value
            End Set
        End Property

        Public Property Observacao1() As String
            Get
                Return Me.observacao1Field
            End Get
            Set(ByVal value As String)
                Me.observacao1Field = value
            End Set
        End Property

        Public Property Observacao2() As Object
            Get
                Return Me.observacao2Field
            End Get
            Set(ByVal value As Object)
                Me.observacao2Field = value
            End Set
        End Property

        Public Property Observacao3() As Object
            Get
                Return Me.observacao3Field
            End Get
            Set(ByVal value As Object)
                Me.observacao3Field = value
            End Set
        End Property

        Public Property Observacao4() As Object
            Get
                Return Me.observacao4Field
            End Get
            Set(ByVal value As Object)
                Me.observacao4Field = value
            End Set
        End Property

        Public Property Observacao5() As Object
            Get
                Return Me.observacao5Field
            End Get
            Set(ByVal value As Object)
                Me.observacao5Field = value
            End Set
        End Property

        Public Property Material() As String
            Get
                Return Me.materialField
            End Get
            Set(ByVal value As String)
                Me.materialField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One measured parameter of a procedure. All five values are strings, so results, units and
    ''' reference ranges are carried verbatim and no value is compared with its reference here.
    ''' </summary>
    <SerializableAttribute(),
     DesignerCategoryAttribute("code"),
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
    Public Class ct_LoteResultados_v1Ct_Resultado_v1Ct_ResultadoProcedimentos_v1Ct_ResultadoTexto_v1
        Inherits Object

        Private codigoParametroDBField As String

        Private descricaoParametrosDBField As String

        Private valorResultadoField As String

        Private unidadeMedidaField As String

        Private valorReferenciaField As String

        Public Property CodigoParametroDB() As String
            Get
                Return Me.codigoParametroDBField
            End Get
            Set(ByVal value As String)
                Me.codigoParametroDBField = value
            End Set
        End Property

        Public Property DescricaoParametrosDB() As String
            Get
                Return Me.descricaoParametrosDBField
            End Get
            Set(ByVal value As String)
                Me.descricaoParametrosDBField = value
            End Set
        End Property

        ''' <summary>
        ''' Stored as text, so a result such as 12,5 keeps its decimal comma and is never converted
        ''' by the serializer.
        ''' </summary>
        Public Property ValorResultado() As String
            Get
                Return Me.valorResultadoField
            End Get
            Set(ByVal value As String)
                Me.valorResultadoField = value
            End Set
        End Property

        Public Property UnidadeMedida() As String
            Get
                Return Me.unidadeMedidaField
            End Get
            Set(ByVal value As String)
                Me.unidadeMedidaField = value
            End Set
        End Property

        Public Property ValorReferencia() As String
            Get
                Return Me.valorReferenciaField
            End Get
            Set(ByVal value As String)
                Me.valorReferenciaField = value
            End Set
        End Property
    End Class

End Class
