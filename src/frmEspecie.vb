''' <summary>Cadastro de Espécies: tbespecie (espécies animais), sobre clnEspecie (padrão em frmCadastroBase).</summary>
Public Class frmEspecie
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmEspecie"
        Text = "Cadastro de Espécies"
        Chave = "idespecie"
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnEspecie
    End Function
End Class
