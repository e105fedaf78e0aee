Imports System.Collections.Generic

''' <summary>
''' Carries one order's patient, physician and date data; Amostras starts as an empty list, so
''' samples can be added without creating it first.
''' </summary>
Public Class PedidoSolicitacaoLote
    Public Property IdPedido As Integer
    Public Property PacienteCodigo As String
    Public Property PacienteNome As String
    Public Property PacienteNascimento As Date
    Public Property PacienteSexo As String
    Public Property CRM As String
    Public Property MedicoNome As String
    Public Property DataPedido As Date
    Public Property Amostras As New List(Of AmostraSolicitacao)
End Class
