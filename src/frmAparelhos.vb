''' <summary>Cadastro de Aparelhos: tbaparelhos, sobre clnAparelhos (padrão em frmCadastroBase).</summary>
Public Class frmAparelhos
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmAparelhos"
        Text = "Cadastro de Aparelhos"
        Chave = "idaparelho"
        AdicionaCampo("descricao", "Descrição", "T", 350, True)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnAparelhos
    End Function
End Class
