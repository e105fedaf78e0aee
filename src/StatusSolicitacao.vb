Imports System.Collections.Generic

''' <summary>
''' Records the result of sending one order: XML sent, status and critique text, patient, material,
''' labels and dates.
''' </summary>
Public Class StatusSolicitacao
    Public Property IdPedido As Integer
    Public Property XmlEnviado As String
    Public Property StatusDescricao As String
    Public Property Critica As String
    Public Property PacienteNome As String
    Public Property Material As String
    ''' <summary>
    ''' Starts as Nothing until a caller assigns a list.
    ''' </summary>
    Public Property Etiquetas As List(Of String)
    Public Property DataEnvio As Date
    Public Property DataColeta As Date
End Class
