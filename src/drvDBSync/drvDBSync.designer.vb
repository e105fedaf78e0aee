Namespace drvDBSync

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_Atendimento
        Inherits RequestMessage
        
        Private pedidoField As ct_Pedido_v2
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
        Public Property Pedido() As ct_Pedido_v2
            Get
                Return Me.pedidoField
            End Get
            Set
                Me.pedidoField = value
                Me.RaisePropertyChanged("Pedido")
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")>  _
    Public Class ct_Pedido_v2
        Inherits Object
        Implements System.ComponentModel.INotifyPropertyChanged
        
        Private numeroAtendimentoApoiadoField As String
        
        Private listaPacienteApoiadoField As ct_Paciente_v2
        
        Private numeroAtendimentoDBReservaField As String
        
        Private codigoPrioridadeField As String
        
        Private descricaoDadosClinicosField As String
        
        Private descricaoMedicamentosField As String
        
        Private dataHoraDUMField As String
        
        Private alturaField As String
        
        Private pesoField As String
        
        Private usoApoiadoField As String
        
        Private postoColetaField As String
        
        Private listaQuestionariosField() As ct_Questionario_v2
        
        Private listaSolicitanteField() As ct_Solicitante_v2
        
        Private listaProcedimentoField() As ct_Procedimento_v2
        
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
        Public Property ListaPacienteApoiado() As ct_Paciente_v2
            Get
                Return Me.listaPacienteApoiadoField
            End Get
            Set
                Me.listaPacienteApoiadoField = value
                Me.RaisePropertyChanged("ListaPacienteApoiado")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
        Public Property NumeroAtendimentoDBReserva() As String
            Get
                Return Me.numeroAtendimentoDBReservaField
            End Get
            Set
                Me.numeroAtendimentoDBReservaField = value
                Me.RaisePropertyChanged("NumeroAtendimentoDBReserva")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
        Public Property CodigoPrioridade() As String
            Get
                Return Me.codigoPrioridadeField
            End Get
            Set
                Me.codigoPrioridadeField = value
                Me.RaisePropertyChanged("CodigoPrioridade")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
        Public Property DescricaoDadosClinicos() As String
            Get
                Return Me.descricaoDadosClinicosField
            End Get
            Set
                Me.descricaoDadosClinicosField = value
                Me.RaisePropertyChanged("DescricaoDadosClinicos")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
        Public Property DescricaoMedicamentos() As String
            Get
                Return Me.descricaoMedicamentosField
            End Get
            Set
                Me.descricaoMedicamentosField = value
                Me.RaisePropertyChanged("DescricaoMedicamentos")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
        Public Property DataHoraDUM() As String
            Get
                Return Me.dataHoraDUMField
            End Get
            Set
                Me.dataHoraDUMField = value
                Me.RaisePropertyChanged("DataHoraDUM")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
        Public Property Altura() As String
            Get
                Return Me.alturaField
            End Get
            Set
                Me.alturaField = value
                Me.RaisePropertyChanged("Altura")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
        Public Property Peso() As String
            Get
                Return Me.pesoField
            End Get
            Set
                Me.pesoField = value
                Me.RaisePropertyChanged("Peso")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
        Public Property UsoApoiado() As String
            Get
                Return Me.usoApoiadoField
            End Get
            Set
                Me.usoApoiadoField = value
                Me.RaisePropertyChanged("UsoApoiado")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
        Public Property PostoColeta() As String
            Get
                Return Me.postoColetaField
            End Get
            Set
                Me.postoColetaField = value
                Me.RaisePropertyChanged("PostoColeta")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=11)>  _
        Public Property ListaQuestionarios() As ct_Questionario_v2()
            Get
                Return Me.listaQuestionariosField
            End Get
            Set
                Me.listaQuestionariosField = value
                Me.RaisePropertyChanged("ListaQuestionarios")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=12)>  _
        Public Property ListaSolicitante() As ct_Solicitante_v2()
            Get
                Return Me.listaSolicitanteField
            End Get
            Set
                Me.listaSolicitanteField = value
                Me.RaisePropertyChanged("ListaSolicitante")
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayAttribute(Order:=13)>  _
        Public Property ListaProcedimento() As ct_Procedimento_v2()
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
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
