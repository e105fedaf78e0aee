''' <summary>Cadastro de Integração de Resultados: tbintegracaoresultados, com as propriedades (tbintegracaoresultadospropriedades, clnIntegracaoresultadospropriedades) como itens, sobre clnIntegracaoresultados (padrão em frmCadastroBase).</summary>
Public Class frmIntegracaoresultados
    Inherits frmCadastroBase

    ''' <summary>
    ''' The header fields drive frmImportarResultados. extensaoarquivo sets the file dialog filter.
    ''' A blank delimitador means ";" and TAB means a tab.
    ''' </summary>
    Public Sub New()
        Name = "frmIntegracaoresultados"
        Text = "Cadastro de Integração de Resultados"
        Chave = "idintegracaoresultado"
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
        AdicionaCampo("tipo", "Tipo", "N", 50)
        AdicionaCampo("extensaoarquivo", "Extensão do arquivo", "T", 80)
        AdicionaCampo("delimitador", "Delimitador", "T", 60)
        AdicionaCampo("campooriemidpedido", "Campo do pedido", "T", 150)
        ' In the import, a linha above zero fixes one 1-based cell holding the order number for
        ' the whole file. A linha of 0 makes every line an order, with its number in column
        ' coluna.
        AdicionaCampo("linha", "Linha", "N", 50)
        AdicionaCampo("coluna", "Coluna", "N", 50)
        AdicionaCampo("campodata", "Campo da data", "T", 150)
        AdicionaCampo("linhad", "Linha data", "N", 50)
        AdicionaCampo("colunad", "Coluna data", "N", 50)
        AdicionaCampo("campohorario", "Campo do horário", "T", 150)
        AdicionaCampo("linhah", "Linha hora", "N", 50)
        AdicionaCampo("colunah", "Coluna hora", "N", 50)
        AdicionaCampo("campoqtdregistrosporlinha", "Registros por linha", "N", 60)
        AdicionaCampo("posicaocolunaprimeironomeexaame", "Coluna do 1º exame", "N", 60)
        AdicionaCampo("incremcolunaposnomenovoexame", "Incremento por exame", "N", 60)
        ' DetalheFK ties each property row to its integration, and DetalheChave is the property
        ' row's own key.
        DetalheChave = "idintegracaoresultadopropriedade"
        DetalheFK = "idintegracaoresultado"
        AdicionaCampoDetalhe("idexamelaudopropriedade", "Propriedade do laudo", "N", 80, True)
        ' In the import, nomeorigem is the text searched in the file, and rows with a blank name
        ' are ignored. idexamelaudopropriedade says which layout property receives the value.
        AdicionaCampoDetalhe("nomeorigem", "Nome na origem", "T", 150, True)
        AdicionaCampoDetalhe("campoidentificacaoexame", "Identificação do exame", "T", 150)
        AdicionaCampoDetalhe("orientacaoorigem", "Orientação origem", "N", 60)
        ' orientacaodado 0 reads the value to the right of the name, and any other value reads
        ' below it. The distance is the result increment, or localdado when that is 0, or else 1.
        ' A non-zero fator multiplies values that parse as numbers.
        AdicionaCampoDetalhe("orientacaodado", "Orientação dado", "N", 60)
        AdicionaCampoDetalhe("localdado", "Local do dado", "N", 60)
        AdicionaCampoDetalhe("fatormultiplicacao", "Fator", "N", 60)
        AdicionaCampoDetalhe("incremcolunaposnome_resultado", "Incr. resultado", "N", 60)
        AdicionaCampoDetalhe("incremcolunaposnome_unidade", "Incr. unidade", "N", 60)
        AdicionaCampoDetalhe("incremcolunaposnome_referencia", "Incr. referência", "N", 60)
        AdicionaCampoDetalhe("incremcolunaposnome_metodo", "Incr. método", "N", 60)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnIntegracaoresultados
    End Function

    Protected Overrides Function NovoDetalhe() As Object
        Return New clnIntegracaoresultadospropriedades
    End Function
End Class
