''' <summary>Cadastro de Ramos de Atuação: tbramoatuacao, sobre clnRamoatuacao (padrão em frmCadastroBase).</summary>
Public Class frmRamoatuacao
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmRamoatuacao"
        Text = "Cadastro de Ramos de Atuação"
        Chave = "idramoatuacao"
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnRamoatuacao
    End Function
End Class
