''' <summary>Cadastro de Requisitantes: tbrequisitantes (médicos e outros que pedem exames), sobre clnRequisitantes (padrão em frmCadastroBase).</summary>
Public Class frmRequisitantes
    Inherits frmCadastroBase

    ''' <summary>
    ''' Registers, in order, each tbrequisitantes column with the base form: column name, caption, a
    ''' one-letter type code and a width. Only nome and idconselho pass True as the fifth argument.
    ''' Chave names the key column and CampoPesquisa the column searched.
    ''' </summary>
    Public Sub New()
        Name = "frmRequisitantes"
        Text = "Cadastro de Requisitantes"
        Chave = "idrequisitante"
        CampoPesquisa = "nome"
        AdicionaCampo("nome", "Nome", "T", 350, True)
        ' Each "L" field takes a query whose first column is the stored id and whose second is the
        ' text shown for it.
        AdicionaCampo("idconselho", "Conselho", "L", 100, True, "select idconselho, sigla from jalnenex.tbconselhos order by sigla")
        AdicionaCampo("numeronoconselho", "Número no conselho", "T", 120)
        AdicionaCampo("ufconselhodeclasse", "UF conselho", "T", 50)
        ' The shown text joins the code and the description with " - ". For example, cbo X with
        ' descricao Y appears as "X - Y".
        AdicionaCampo("idcbo", "CBO", "L", 300, False, "select idcbo, concat(cbo, ' - ', descricao) as descricao from jalnenex.tbcbo order by descricao")
        AdicionaCampo("cpf", "CPF", "T", 120)
        AdicionaCampo("rg", "RG", "T", 120)
        AdicionaCampo("datanascimento", "Nascimento", "D", 90)
        AdicionaCampo("telefonefixo", "Telefone", "T", 120)
        AdicionaCampo("telefonecelular", "Celular", "T", 120)
        AdicionaCampo("email", "E-mail", "T", 250)
        AdicionaCampo("cep", "CEP", "T", 90)
        AdicionaCampo("logradouro", "Logradouro", "T", 300)
        AdicionaCampo("numero", "Número", "T", 70)
        AdicionaCampo("complemento", "Complemento", "T", 150)
        AdicionaCampo("bairro", "Bairro", "T", 200)
        AdicionaCampo("uf", "UF", "T", 40)
        AdicionaCampo("codmunibge", "Município (IBGE)", "N", 90)
    End Sub

    Protected Overrides Function NovoObjeto() As Object
        Return New clnRequisitantes
    End Function

    ''' <summary>
    ''' Stamps today's date, with no time part, through late binding. pNovo is not checked, so both
    ''' inserts and edits set dataatualizacao.
    ''' </summary>
    Protected Overrides Sub AntesDeGravar(ByVal pObjeto As Object, ByVal pNovo As Boolean)
        pObjeto.dataatualizacao = Date.Today
    End Sub
End Class
