''' <summary>
''' Holds one sample's material code and description with its requested exams; the constructor
''' starts Exames as an empty list.
''' </summary>
Public Class AmostraSolicitacao

#Region " CONSTRUTORES "

    Public Sub New()
        Exames = New List(Of Jalnenex.ExameSolicitacao)
    End Sub

#End Region


#Region "PROPRIEDADES PÚBLICAS"

    Public Property Material As String

    Public Property MaterialDescricao As String

    Public Property Exames As List(Of ExameSolicitacao)


#End Region

End Class
