Public Class ExameSolicitacaoAlvaro
    Public Property CodigoExame As String
    Public Property IdLis As String

    Public Property Material As String
    Public Property Descricao As String

End Class
