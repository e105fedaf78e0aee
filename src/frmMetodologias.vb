''' <summary>Cadastro de Metodologias: tbmetodologias, sobre clnMetodologias (padrão em frmCadastroBase).</summary>
Public Class frmMetodologias
    Inherits frmCadastroBase

    ''' <summary>
    ''' Two columns under key idmetodologia; only descricao gets True as fifth argument.
    ''' </summary>
    Public Sub New()
        Name = "frmMetodologias"
        Text = "Cadastro de Metodologias"
        Chave = "idmetodologia"
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
        AdicionaCampo("equipamento", "Equipamento", "T", 250)
    End Sub

    ''' <summary>
    ''' Returns a new clnMetodologias per call.
    ''' </summary>
    Protected Overrides Function NovoObjeto() As Object
        Return New clnMetodologias
    End Function
End Class
