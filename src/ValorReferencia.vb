''' <summary>
''' Settable record of Decimal bounds plus string and integer age fields, unchecked.
''' </summary>
Public Class ValorReferencia
    Public Property Sexo As String
    Public Property IdadeMinima As String
    Public Property UnidadeIdadeMinima As String
    Public Property IdadeMaxima As String
    Public Property UnidadeIdadeMaxima As String
    Public Property TextoComplementar As String
    Public Property ValorMinimo As Decimal
    Public Property ValorMaximo As Decimal
    ''' <summary>
    ''' Set separately from IdadeMinima and IdadeMaxima; nothing here converts between them.
    ''' </summary>
    Public Property IdadeMinimaDias As Integer
    Public Property IdadeMaximaDias As Integer
End Class
