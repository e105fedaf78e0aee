''' <summary>Cadastro de Unidades: tbunidades, sobre clnUnidades (padrão em frmCadastroBase).</summary>
Public Class frmUnidades
    Inherits frmCadastroBase

    ''' <summary>
    ''' Declares key idunidade and the three tbunidades fields, with fracionado given type letter C,
    ''' for frmCadastroBase.
    ''' </summary>
    Public Sub New()
        Name = "frmUnidades"
        Text = "Cadastro de Unidades"
        Chave = "idunidade"
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
        AdicionaCampo("sigla", "Sigla", "T", 80)
        AdicionaCampo("fracionado", "Fracionado", "C", 120)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnUnidades
    End Function
End Class
