''' <summary>
''' Holds layout, font, alignment, formula, message and reference-range settings as settable
''' properties, with no methods or checks. Three properties hold Unidade objects and one holds a
''' list of ValorReferencia, linking this type to the other data classes. There is no constructor,
''' so reference-type properties start as Nothing and numeric and Boolean ones start at zero or
''' False until a caller sets them.
''' </summary>
Public Class Propriedade
    Public Property OrdemImpressao As Integer
    Public Property Coluna As Decimal
    Public Property Imprimir As Boolean
    Public Property Editar As Boolean
    Public Property Obrigatorio As Boolean
    Public Property Descricao As String
    Public Property FonteDescricao As String
    Public Property FonteDescricaoNegrito As Boolean
    Public Property FonteDescricaoItalico As Boolean
    Public Property FonteDescricaoSublinhado As Boolean
    Public Property AlinhamentoDescricao As String
    Public Property Tipo As String
    Public Property TipoDado As String
    Public Property Tamanho As Decimal
    Public Property DadoPadrao As String
    ''' <summary>
    ''' UnidadePadrao, UnidadeResultado and UnidadeFormula are independent references, and nothing
    ''' here keeps them equal or non-Nothing.
    ''' </summary>
    Public Property UnidadePadrao As Unidade
    Public Property ResultadoFolha As String
    Public Property UnidadeResultado As Unidade
    Public Property FonteDado As String
    Public Property FonteDadoNegrito As Boolean
    Public Property FonteDadoSublinhado As Boolean
    Public Property AlinhamentoDado As String
    Public Property UsaFormula As Boolean
    Public Property Formula As String
    Public Property UnidadeFormula As Unidade
    Public Property FonteFormula As String
    Public Property FonteFormulaNegrito As Boolean
    Public Property FonteFormulaItalico As Boolean
    Public Property FonteFormulaSublinhado As Boolean
    Public Property AlinhamentoFormula As String
    Public Property MsgErroDadoEmBranco As String
    Public Property MsgErroFormatoErrado As String
    Public Property Opcoesedicao As String
    Public Property PermiteTextoCodificado As String
    Public Property Linha As Integer
    Public Property ColunaValorReferencia As Integer
    Public Property RotuloEdicao As String
    Public Property MostraRedicao As Boolean
    Public Property TamanhoFonteDado As Integer
    Public Property FonteReferencia As String
    Public Property TamanhoFonteDescricao As Integer
    Public Property TamanhoFonteReferencia As Integer
    Public Property ResultadoFolhaRTF As String
    ''' <summary>
    ''' Stays Nothing until assigned, so a caller must create the list before adding entries; an
    ''' empty list and Nothing are distinct states.
    ''' </summary>
    Public Property ValoresReferencia As List(Of ValorReferencia)
    Public Property AlinhamentoValorRef As String
End Class
