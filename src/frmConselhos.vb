''' <summary>Cadastro de Conselhos de Classe: tbconselhos, sobre clnConselhos (padrão em frmCadastroBase).</summary>
Public Class frmConselhos
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmConselhos"
        Text = "Cadastro de Conselhos de Classe"
        Chave = "idconselho"
        AdicionaCampo("descricao", "Descrição", "T", 350, True)
        AdicionaCampo("sigla", "Sigla", "T", 90, True)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnConselhos
    End Function
End Class
