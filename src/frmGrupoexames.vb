''' <summary>Cadastro de Grupos de Exames: tbgrupoexames, com os exames do grupo (tbgrupoexamesexames, clnGrupoexamesexames) como itens, sobre clnGrupoexames (padrão em frmCadastroBase).</summary>
Public Class frmGrupoexames
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmGrupoexames"
        Text = "Cadastro de Grupos de Exames"
        Chave = "idgrupoexame"
        AdicionaCampo("descricao", "Descrição", "T", 350, True)
        DetalheChave = "idgrupoexameexame"
        DetalheFK = "idgrupoexame"
        DetalheCampoPesquisa = "a.idgrupoexame"
        AdicionaCampoDetalhe("idexame", "Exame", "L", 350, True, "select idexame, descricao from jalnenex.tbexames order by descricao")
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnGrupoexames
    End Function

    Protected Overrides Function NovoDetalhe() As Object
        Return New clnGrupoexamesexames
    End Function

    Protected Overrides Sub AntesDeGravar(ByVal pObjeto As Object, ByVal pNovo As Boolean)
        If pNovo Then pObjeto.datacriacao = Now
    End Sub
End Class
