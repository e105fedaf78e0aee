''' <summary>Cadastro de Grupos de CBO: tbcbogrupo, sobre clnCbogrupo (padrão em frmCadastroBase).</summary>
Public Class frmCbogrupo
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmCbogrupo"
        Text = "Cadastro de Grupos de CBO"
        Chave = "idcbogrupo"
        CodigoInformado = True
        AdicionaCampo("descricao", "Descrição", "T", 400, True)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnCbogrupo
    End Function
End Class
