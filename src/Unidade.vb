''' <summary>
''' Settable record of two strings and one Boolean flag, with no logic.
''' </summary>
Public Class Unidade
    Public Property Descricao As String
    Public Property Sigla As String
    Public Property Fracionado As Boolean
End Class
