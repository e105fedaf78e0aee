''' <summary>Cadastro de Tipos de Logradouro: tbtipologradouro, sobre clnTipologradouro (padrão em frmCadastroBase).</summary>
Public Class frmTipologradouro
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmTipologradouro"
        Text = "Cadastro de Tipos de Logradouro"
        Chave = "idtipologradouro"
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
        AdicionaCampo("codigotiss", "Código TISS", "T", 100)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnTipologradouro
    End Function
End Class
