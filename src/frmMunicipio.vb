''' <summary>Cadastro de Municípios: tbmunicipio, sobre clnMunicipio (padrão em frmCadastroBase).</summary>
Public Class frmMunicipio
    Inherits frmCadastroBase

    ''' <summary>
    ''' Five columns under key idmunicipio; descricao, codmunibge and siglauf get True as fifth
    ''' argument, and the IBGE code alone uses "N".
    ''' </summary>
    Public Sub New()
        Name = "frmMunicipio"
        Text = "Cadastro de Municípios"
        Chave = "idmunicipio"
        AdicionaCampo("descricao", "Nome", "T", 300, True)
        AdicionaCampo("codmunibge", "Código IBGE", "N", 90, True)
        AdicionaCampo("siglauf", "UF", "T", 40, True)
        AdicionaCampo("coduf", "Código UF", "T", 60)
        AdicionaCampo("nomeuf", "Estado", "T", 200)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnMunicipio
    End Function
End Class
