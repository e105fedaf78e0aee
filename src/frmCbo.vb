''' <summary>Cadastro de CBO: tbcbo, sobre clnCbo (padrão em frmCadastroBase).</summary>
Public Class frmCbo
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmCbo"
        Text = "Cadastro de CBO"
        Chave = "idcbo"
        AdicionaCampo("cbo", "Código CBO", "T", 90, True)
        AdicionaCampo("descricao", "Descrição", "T", 350, True)
        ' The group field takes its choices from this query, which returns each group's id and
        ' description sorted by description.
        AdicionaCampo("idcbogrupo", "Grupo", "L", 250, False, "select idcbogrupo, descricao from jalnenex.tbcbogrupo order by descricao")
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        ' Each call returns a new clnCbo instance.
        Return New clnCbo
    End Function
End Class
