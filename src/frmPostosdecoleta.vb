''' <summary>Cadastro de Postos de Coleta: tbpostosdecoleta, sobre clnPostosdecoleta (padrão em frmCadastroBase).</summary>
Public Class frmPostosdecoleta
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmPostosdecoleta"
        Text = "Cadastro de Postos de Coleta"
        Chave = "idpostodecoleta"
        AdicionaCampo("descricao", "Descrição", "T", 350, True)
        AdicionaCampo("ativo", "Ativo", "C", 100)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnPostosdecoleta
    End Function
End Class
