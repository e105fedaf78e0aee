Public Class ExameSolicitacao
    Public Property CodigoExame As String
    Public Property IdLis As String
    Public Property Identificacao As String
    Public Property DataColeta As DateTime?
End Class
