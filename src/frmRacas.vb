''' <summary>Cadastro de Raças: tbracas, sobre clnRacas (padrão em frmCadastroBase).</summary>
Public Class frmRacas
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmRacas"
        Text = "Cadastro de Raças"
        Chave = "idraca"
        AdicionaCampo("descricao", "Descrição", "T", 300, True)
        ' The species field also passes a query returning idespecie and descricao, sorted by
        ' descricao.
        AdicionaCampo("idespecie", "Espécie", "L", 200, True, "select idespecie, descricao from jalnenex.tbespecie order by descricao")
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        ' Returns a new clnRacas on each call.
        Return New clnRacas
    End Function
End Class
