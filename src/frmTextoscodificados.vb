''' <summary>Cadastro de Textos Codificados: tbtextoscodificados, sobre clnTextoscodificados (padrão em frmCadastroBase).</summary>
Public Class frmTextoscodificados
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmTextoscodificados"
        Text = "Cadastro de Textos Codificados"
        Chave = "idtextocodificado"
        ' Searches go by the texto column. atalho and texto are added with True, and cultura with
        ' type letter C.
        CampoPesquisa = "texto"
        AdicionaCampo("atalho", "Atalho", "T", 120, True)
        AdicionaCampo("cultura", "Texto de cultura", "C", 150)
        AdicionaCampo("texto", "Texto", "M", 600, True)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnTextoscodificados
    End Function
End Class
