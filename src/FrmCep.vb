''' <summary>Cadastro de CEP: tbcep, sobre clncep (padrão em frmCadastroBase).</summary>
Public Class FrmCep
    Inherits frmCadastroBase

    Public Sub New()
        Name = "FrmCep"
        Text = "Cadastro de CEP"
        Chave = "cep"
        CodigoInformado = True
        AdicionaCampo("descricao", "Logradouro", "T", 300, True)
        AdicionaCampo("tipologra", "Tipo logradouro", "T", 90)
        AdicionaCampo("bairrosetor", "Bairro", "T", 200)
        AdicionaCampo("municipio", "Município", "T", 200, True)
        AdicionaCampo("uf", "UF", "T", 40, True)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clncep
    End Function

    Protected Overrides Function BuscarRegistro(ByVal pObjeto As Object, ByVal pValor As Object) As Boolean
        pObjeto.cep = pValor
        pObjeto.buscar()
        Return pObjeto.municipio IsNot Nothing
    End Function

    ' A tabela de CEP é grande: a grade mostra só o que se pesquisa.
    Protected Overrides Function PesquisarRegistros(ByVal pTexto As String) As DataSet
        If Trim(pTexto) = "" Then Return New clncep().pesquisar("cep", "=", "''", "System.String")
        Return MyBase.PesquisarRegistros(pTexto)
    End Function
End Class
