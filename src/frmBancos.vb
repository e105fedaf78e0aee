''' <summary>Cadastro de Bancos: tbbancos, sobre clnBancos (padrão em frmCadastroBase).</summary>
Public Class frmBancos
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmBancos"
        Text = "Bancos"
        ' idbanco is both the key property of clnBancos and the grid column read on click.
        ' TabelaLog turns on the access log for this screen.
        Chave = "idbanco"
        TabelaLog = "tbbancos"
        AdicionaCampo("numbanco", "Número do banco", "T", 60)
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnBancos
    End Function
End Class
