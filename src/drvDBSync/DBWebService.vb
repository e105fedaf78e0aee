' Defines the XML data shapes that a synchronization web service exchanges about patients, sample
' lots and result reports. Each class keeps private backing fields behind public properties, and
' every setter stores the value and then raises PropertyChanged, so any bound listener sees each
' assignment. XmlSerializer turns the classes into elements in a fixed order given by each
' property's Order value, inside one shared XML namespace. Two list wrappers hold arrays of
' per-item body records. The remaining classes hold one response each, with byte arrays sent as
' base64 text and status fields carried as typed or integer values.
Imports System.ServiceModel
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Runtime.CompilerServices

Namespace drvDBSync

#Region " Versão 1 do WebService (V1) "

#Region " Funções e Estruturas para a interface com o serviço de sincronização da DB "

''' <summary>
''' Patient record sent to the service: Serializable allows runtime serialization,
''' DebuggerStepThrough makes the debugger step over these members, DesignerCategory("code") opens
''' the file as code rather than in a designer, and XmlType places the element in the service's XML
''' namespace, which must match the service contract or the elements are not recognized.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")> _
Public Class ct_Paciente_v2
    Implements System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Each backing field is read and written only through its property here; a direct assignment
    ''' to a field inside the class would skip RaisePropertyChanged and leave listeners unaware.
    ''' </summary>
    Private rGPacienteApoiadoField As String

    Private nomePacienteField As String

    Private sexoPacienteField As String

    ''' <summary>
    ''' Nullable so the patient date and time can be absent; an unset value stays Nothing rather
    ''' than becoming the minimum Date.
    ''' </summary>
    Private dataHoraPacienteField As System.Nullable(Of Date)

    Private numeroCPFField As String

    Private numeroCartaoNacionalSaudeField As String

    ''' <summary>
    ''' Once any member uses Order, XmlSerializer requires every serialized member of the class to
    ''' have one, and the numbers 0 to 5 fix the element sequence written and expected on the wire.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property RGPacienteApoiado() As String
        Get
            Return Me.rGPacienteApoiadoField
        End Get
        Set
            Me.rGPacienteApoiadoField = Value
            ' The event is raised on every assignment, even when the new value equals the old one,
            ' so listeners may get repeated notifications.
            Me.RaisePropertyChanged("RGPacienteApoiado")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
    Public Property NomePaciente() As String
        Get
            Return Me.nomePacienteField
        End Get
        Set
            Me.nomePacienteField = Value
            Me.RaisePropertyChanged("NomePaciente")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property SexoPaciente() As String
        Get
            Return Me.sexoPacienteField
        End Get
        Set
            Me.sexoPacienteField = Value
            Me.RaisePropertyChanged("SexoPaciente")
        End Set
    End Property

    ''' <summary>
    ''' IsNullable makes a Nothing value serialize as an empty element marked xsi:nil instead of
    ''' being left out, while the string properties with Nothing are simply omitted.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true, Order:=3)> _
    Public Property DataHoraPaciente() As System.Nullable(Of Date)
        Get
            Return Me.dataHoraPacienteField
        End Get
        Set
            Me.dataHoraPacienteField = Value
            Me.RaisePropertyChanged("DataHoraPaciente")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=4)> _
    Public Property NumeroCPF() As String
        Get
            Return Me.numeroCPFField
        End Get
        Set
            Me.numeroCPFField = Value
            Me.RaisePropertyChanged("NumeroCPF")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=5)> _
    Public Property NumeroCartaoNacionalSaude() As String
        Get
            Return Me.numeroCartaoNacionalSaudeField
        End Get
        Set
            Me.numeroCartaoNacionalSaudeField = Value
            Me.RaisePropertyChanged("NumeroCartaoNacionalSaude")
        End Set
    End Property

    ''' <summary>
    ''' Declared to satisfy INotifyPropertyChanged; with no handler attached, RaiseEvent does
    ''' nothing, so setters work the same whether or not anyone listens.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Protected so a derived class can raise notifications for its own members; the name passed
    ''' must match the property name exactly, since listeners compare it as a string.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

End Class

''' <summary>
''' One item of a lot dispatch response, pairing a lot code with its processing status and a
''' message; instances arrive inside the array of ct_ExpedicaoLoteResponse_v1.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")> _
Public Class ct_ExpedicaoLoteResponseBody_v1
    Implements System.ComponentModel.INotifyPropertyChanged

    Private codigoLoteField As String

    ''' <summary>
    ''' Typed status for this lot, written as the second element after CodigoLote.
    ''' </summary>
    Private statusField As StatusProcessamentoAmostra

    Private mensagemField As String

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property CodigoLote() As String
        Get
            Return Me.codigoLoteField
        End Get
        Set
            Me.codigoLoteField = Value
            Me.RaisePropertyChanged("CodigoLote")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
    Public Property Status() As StatusProcessamentoAmostra
        Get
            Return Me.statusField
        End Get
        Set
            Me.statusField = Value
            Me.RaisePropertyChanged("Status")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property Mensagem() As String
        Get
            Return Me.mensagemField
        End Get
        Set
            Me.mensagemField = Value
            Me.RaisePropertyChanged("Mensagem")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

End Class

''' <summary>
''' Wrapper whose only content is the array of per-lot dispatch results, so a single call can report
''' on several lots.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")> _
Public Class ct_ExpedicaoLoteResponse_v1
    Implements System.ComponentModel.INotifyPropertyChanged

    Private listResponseField() As ct_ExpedicaoLoteResponseBody_v1

    ''' <summary>
    ''' XmlArray writes a ListResponse wrapper element with one child per item, each named after its
    ''' item type by default; a Nothing array is left out, while an empty array yields an empty
    ''' wrapper.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayAttribute(Order:=0)> _
    Public Property ListResponse() As ct_ExpedicaoLoteResponseBody_v1()
        Get
            Return Me.listResponseField
        End Get
        Set
            Me.listResponseField = Value
            Me.RaisePropertyChanged("ListResponse")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

End Class

''' <summary>
''' One item of a create-and-close lot response, carrying an ID, an external lot code, document
''' content, a typed status and a message, in that element order.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")> _
Public Class ct_CriaFechaLoteResponseBody_v1
    Implements System.ComponentModel.INotifyPropertyChanged

    Private iDField As String

    Private codigoLoteExternoField As String

    ''' <summary>
    ''' Document content is held as a plain string, not as base64Binary bytes, so the serializer
    ''' does no decoding and any content format is left to the code that reads it.
    ''' </summary>
    Private documentosPDFField As String

    Private statusField As StatusProcessamentoAmostra

    Private mensagemField As String

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property ID() As String
        Get
            Return Me.iDField
        End Get
        Set
            Me.iDField = Value
            Me.RaisePropertyChanged("ID")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
    Public Property CodigoLoteExterno() As String
        Get
            Return Me.codigoLoteExternoField
        End Get
        Set
            Me.codigoLoteExternoField = Value
            Me.RaisePropertyChanged("CodigoLoteExterno")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property DocumentosPDF() As String
        Get
            Return Me.documentosPDFField
        End Get
        Set
            Me.documentosPDFField = Value
            Me.RaisePropertyChanged("DocumentosPDF")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
    Public Property Status() As StatusProcessamentoAmostra
        Get
            Return Me.statusField
        End Get
        Set
            Me.statusField = Value
            Me.RaisePropertyChanged("Status")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=4)> _
    Public Property Mensagem() As String
        Get
            Return Me.mensagemField
        End Get
        Set
            Me.mensagemField = Value
            Me.RaisePropertyChanged("Mensagem")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

End Class

''' <summary>
''' Wrapper holding the array of create-and-close results, serialized the same way as the dispatch
''' list: one wrapper element with one child per body item.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")> _
Public Class ct_CriaFechaLoteResponse_v1
    Implements System.ComponentModel.INotifyPropertyChanged

    Private listResponseField() As ct_CriaFechaLoteResponseBody_v1

    <System.Xml.Serialization.XmlArrayAttribute(Order:=0)> _
    Public Property ListResponse() As ct_CriaFechaLoteResponseBody_v1()
        Get
            Return Me.listResponseField
        End Get
        Set
            Me.listResponseField = Value
            Me.RaisePropertyChanged("ListResponse")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

End Class

''' <summary>
''' Single response for a sample grouping query, with status first, then the grouping text, then the
''' message.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")> _
Public Class ct_ConsultaAgrupamentoAmostraResponse_v1
    Implements System.ComponentModel.INotifyPropertyChanged

    Private statusField As StatusProcessamentoAmostra

    Private agrupamentoField As String

    Private mensagemField As String

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property Status() As StatusProcessamentoAmostra
        Get
            Return Me.statusField
        End Get
        Set
            Me.statusField = Value
            Me.RaisePropertyChanged("Status")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
    Public Property Agrupamento() As String
        Get
            Return Me.agrupamentoField
        End Get
        Set
            Me.agrupamentoField = Value
            Me.RaisePropertyChanged("Agrupamento")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property Mensagem() As String
        Get
            Return Me.mensagemField
        End Get
        Set
            Me.mensagemField = Value
            Me.RaisePropertyChanged("Mensagem")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

End Class

''' <summary>
''' Response for samples dispatched to the service, giving a lot status, lot number, sample count, a
''' binary report and a message.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")> _
Public Class ct_AmostrasDespachadasParaDBResponse
    Implements System.ComponentModel.INotifyPropertyChanged

    Private statusField As StatusLoteAmostras

    Private numeroLoteField As String

    ''' <summary>
    ''' A plain Integer is always written, so an unset count goes out as 0 and cannot be told apart
    ''' from a real count of zero.
    ''' </summary>
    Private quantidadeAmostrasField As Integer

    Private relatorioField() As Byte

    Private mensagemField As String

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property Status() As StatusLoteAmostras
        Get
            Return Me.statusField
        End Get
        Set
            Me.statusField = Value
            Me.RaisePropertyChanged("Status")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
    Public Property NumeroLote() As String
        Get
            Return Me.numeroLoteField
        End Get
        Set
            Me.numeroLoteField = Value
            Me.RaisePropertyChanged("NumeroLote")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property QuantidadeAmostras() As Integer
        Get
            Return Me.quantidadeAmostrasField
        End Get
        Set
            Me.quantidadeAmostrasField = Value
            Me.RaisePropertyChanged("QuantidadeAmostras")
        End Set
    End Property

    ''' <summary>
    ''' base64Binary makes the report bytes travel as base64 text inside the element and come back
    ''' decoded into a byte array; a Nothing array is omitted.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", Order:=3)> _
    Public Property Relatorio() As Byte()
        Get
            Return Me.relatorioField
        End Get
        Set
            Me.relatorioField = Value
            Me.RaisePropertyChanged("Relatorio")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=4)> _
    Public Property Mensagem() As String
        Get
            Return Me.mensagemField
        End Get
        Set
            Me.mensagemField = Value
            Me.RaisePropertyChanged("Mensagem")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

End Class

''' <summary>
''' Response to a base64 result upload, returning the report as bytes, a link to it, a message and a
''' status.
''' </summary>
<System.SerializableAttribute(), _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9032.0"), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://diagnosticosdobrasil.com.br")> _
Public Class ct_EnviaResultadoBase64Response
    Implements System.ComponentModel.INotifyPropertyChanged

    Private laudoPDFField() As Byte

    Private linkLaudoField As String

    Private mensagemField As String

    ''' <summary>
    ''' Unlike the other responses, status here is a plain Integer, so any numeric code round-trips
    ''' unchanged with no mapping to named values, and an unset status serializes as 0.
    ''' </summary>
    Private statusField As Integer

    ''' <summary>
    ''' The report bytes are encoded as base64 text and are the first element, ahead of the link,
    ''' message and status.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary", Order:=0)> _
    Public Property LaudoPDF() As Byte()
        Get
            Return Me.laudoPDFField
        End Get
        Set
            Me.laudoPDFField = Value
            Me.RaisePropertyChanged("LaudoPDF")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=1)> _
    Public Property LinkLaudo() As String
        Get
            Return Me.linkLaudoField
        End Get
        Set
            Me.linkLaudoField = Value
            Me.RaisePropertyChanged("LinkLaudo")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=2)> _
    Public Property Mensagem() As String
        Get
            Return Me.mensagemField
        End Get
        Set
            Me.mensagemField = Value
            Me.RaisePropertyChanged("Mensagem")
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Order:=3)> _
    Public Property Status() As Integer
        Get
            Return Me.statusField
        End Get
        Set
            Me.statusField = Value
            Me.RaisePropertyChanged("Status")
        End Set
    End Property

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Same notification helper as in the other classes; each class declares its own because none
    ''' of them share a base class.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub

End Class

#End Region

#End Region

End Namespace
