''' <summary>Cadastro de Espécies de Recebíveis: tbespecies, sobre clnEspecies (padrão em frmCadastroBase).</summary>
Public Class frmEspecies
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmEspecies"
        Text = "Espécies de Recebíveis"
        Chave = "idespecie"
        TabelaLog = "tbespecies"
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
        ' The Tipo choices come from an inline query of two constant rows, 0 and 1, so no table
        ' backs this list.
        AdicionaCampo("tipo", "Tipo", "L", 180, False, "select 0 as tipo, '0 - Sem banco' as descricao union select 1, '1 - Com banco e cheque'")
        AdicionaCampo("bandeira", "Bandeira", "T", 150)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnEspecies
    End Function
End Class
