''' <summary>Cadastro de Materiais Especiais: tbmateriaisespeciais, sobre clnMateriaisespeciais (padrão em frmCadastroBase).</summary>
Public Class frmMateriaisespeciais
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmMateriaisespeciais"
        Text = "Cadastro de Materiais Especiais"
        Chave = "idmaterialespecial"
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
        ' Only field here with a sixth argument, paired with the "L" code: a query on
        ' jalnenex.tbunidades returning idunidade and descricao, sorted by descricao.
        AdicionaCampo("idunidade", "Unidade", "L", 200, False, "select idunidade, descricao from jalnenex.tbunidades order by descricao")
        AdicionaCampo("valoratual", "Valor atual", "N", 90)
    End Sub

    ''' <summary>
    ''' Returns a new clnMateriaisespeciais on every call.
    ''' </summary>
    Protected Overrides Function NovoObjeto() As Object
        Return New clnMateriaisespeciais
    End Function
End Class
