''' <summary>
''' Plain record of four settable strings and one date, with no logic or validation.
''' </summary>
Public Class AssinaturaLaudo
    Public Property NumeroControle As String
    Public Property DataHora As Date
    Public Property UsuarioLogin As String
    Public Property HashConteudo As String
    Public Property AssinaturaDigital As String
End Class
