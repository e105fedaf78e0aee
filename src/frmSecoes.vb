''' <summary>Cadastro de Seções: tbsecoes, sobre clnSecoes (padrão em frmCadastroBase).</summary>
Public Class frmSecoes
    Inherits frmCadastroBase

    ''' <summary>
    ''' Declares the key column and the two tbsecoes fields that frmCadastroBase works with.
    ''' </summary>
    Public Sub New()
        Name = "frmSecoes"
        Text = "Cadastro de Seções"
        Chave = "idsecao"
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
        AdicionaCampo("codamb", "Código AMB", "T", 100)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnSecoes
    End Function
End Class
