''' <summary>Cadastro de Instituições: tbinstituicoes, sobre clnInstituicoes (padrão em frmCadastroBase).</summary>
Public Class frmInstituicoes
    Inherits frmCadastroBase

    Public Sub New()
        Name = "frmInstituicoes"
        Text = "Cadastro de Instituições"
        ' Chave names the key column of tbinstituicoes, and CampoPesquisa the column used to
        ' search.
        Chave = "idinstituicao"
        CampoPesquisa = "razaosocial"
        ' Fields are registered in this order. The two lookup fields carry their own query, which
        ' returns an id and a shown text from tbconselhos and tbconvenios. The last field holds
        ' the path of the logo file.
        AdicionaCampo("razaosocial", "Razão social", "T", 350, True)
        AdicionaCampo("cnpj", "CNPJ", "T", 140)
        AdicionaCampo("cnes", "CNES", "T", 100)
        AdicionaCampo("codigonaoperadora", "Código na operadora", "T", 120)
        AdicionaCampo("idconselho", "Conselho", "L", 100, False, "select idconselho, sigla from jalnenex.tbconselhos order by sigla")
        AdicionaCampo("numeroconselho", "Número no conselho", "T", 120)
        AdicionaCampo("ufconselho", "UF conselho", "T", 50)
        AdicionaCampo("idconvenio", "Convênio", "L", 250, False, "select idconvenio, nome from jalnenex.tbconvenios order by nome")
        AdicionaCampo("nomecontato", "Contato", "T", 250)
        AdicionaCampo("telefonefixo", "Telefone", "T", 120)
        AdicionaCampo("telefonecelular", "Celular", "T", 120)
        AdicionaCampo("email", "E-mail", "T", 250)
        AdicionaCampo("cep", "CEP", "T", 90)
        AdicionaCampo("tipologra", "Tipo logradouro", "T", 90)
        AdicionaCampo("logradouro", "Logradouro", "T", 300)
        AdicionaCampo("numero", "Número", "T", 70)
        AdicionaCampo("complemento", "Complemento", "T", 150)
        AdicionaCampo("bairro", "Bairro", "T", 200)
        AdicionaCampo("uf", "UF", "T", 40)
        AdicionaCampo("codmunibge", "Município (IBGE)", "N", 90)
        AdicionaCampo("arquivofoto", "Logo (duplo clique escolhe)", "I", 300)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnInstituicoes
    End Function

    ' Gravar e Editar não levam o logo: vai pelo arquivo escolhido.
    Protected Overrides Sub GravarRegistro(ByVal pObjeto As Object, ByVal pNovo As Boolean)
        ' On a new record, the id is read back with BuscarCod after the base save, because
        ' GravaImagem needs it. The logo then goes into the logo column from the file path in
        ' arquivofoto, for both new and edited records.
        MyBase.GravarRegistro(pObjeto, pNovo)
        If pNovo Then pObjeto.idinstituicao = pObjeto.BuscarCod()
        GravaImagem("jalnenex.tbinstituicoes", "logo", pObjeto.idinstituicao, pObjeto.arquivofoto)
    End Sub
End Class
