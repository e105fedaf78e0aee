''' <summary>Cadastro de Funcionários: tbfuncionarios, sobre clnFuncionarios (padrão em frmCadastroBase).</summary>
Public Class frmFuncionarios
    Inherits frmCadastroBase

    ''' <summary>
    ''' The constructor sets the key column and the search column, then registers each field with
    ''' AdicionaCampo in the order shown. Each call passes a column name, a caption, a one-letter
    ''' type and a width.
    ''' </summary>
    Public Sub New()
        Name = "frmFuncionarios"
        Text = "Cadastro de Funcionários"
        Chave = "idfuncionario"
        CampoPesquisa = "nome"
        ' Nome is the only field registered with True as the fifth argument.
        AdicionaCampo("nome", "Nome", "T", 350, True)
        AdicionaCampo("cargo", "Cargo", "T", 200)
        AdicionaCampo("status", "Ativo", "C", 80)
        AdicionaCampo("cpf", "CPF", "T", 120)
        AdicionaCampo("rg", "RG", "T", 120)
        AdicionaCampo("ctps", "CTPS", "T", 120)
        AdicionaCampo("cns", "CNS", "T", 150)
        AdicionaCampo("datanascimento", "Nascimento", "D", 90)
        AdicionaCampo("sexo", "Sexo (1 M, 2 F)", "N", 50)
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
        ' Each "L" field carries a query whose first column is the stored id and whose second is
        ' the text shown. For example, idcbos takes idcbo and displays "cbo - descricao".
        AdicionaCampo("idconselho", "Conselho", "L", 100, False, "select idconselho, sigla from jalnenex.tbconselhos order by sigla")
        AdicionaCampo("numregistro", "Número do registro", "T", 120)
        AdicionaCampo("rt", "Responsável técnico", "C", 160)
        AdicionaCampo("biomedicofarmaceutico", "Biomédico/farmacêutico", "C", 180)
        AdicionaCampo("idcbos", "CBO", "L", 300, False, "select idcbo, concat(cbo, ' - ', descricao) as descricao from jalnenex.tbcbo order by descricao")
        AdicionaCampo("idusuario", "Usuário", "L", 200, False, "select idusuario, nome from jalnenex.tbusuarios order by nome")
        AdicionaCampo("arquivoassinatura", "Imagem da assinatura (duplo clique escolhe)", "I", 300)
        AdicionaCampo("alturaass", "Altura assinatura", "N", 60)
        AdicionaCampo("larguraass", "Largura assinatura", "N", 60)
        AdicionaCampo("somalinhaass", "Soma linha assinatura", "N", 60)
        AdicionaCampo("somacolunaass", "Soma coluna assinatura", "N", 60)
    End Sub

    ''' <summary>
    ''' The base form works on the clnFuncionarios instance returned here.
    ''' </summary>
    Protected Overrides Function NovoObjeto() As Object
        Return New clnFuncionarios
    End Function

    ' Gravar e Editar não levam a assinatura: o leiaute vai por EditarConfigAssinatura e a imagem pelo arquivo escolhido.
    Protected Overrides Sub GravarRegistro(ByVal pObjeto As Object, ByVal pNovo As Boolean)
        ' The base save runs first, so the employee row exists before the signature layout and
        ' image are written against its id.
        MyBase.GravarRegistro(pObjeto, pNovo)
        ' A new row has no id yet, so BuscarCod supplies it. An existing record already carries
        ' idfuncionario.
        If pNovo Then pObjeto.idfuncionario = pObjeto.BuscarCod()
        pObjeto.EditarConfigAssinatura(pObjeto.idfuncionario)
        ' The image goes into the imagemassinatura column of the same row, read from the file path
        ' held in arquivoassinatura.
        GravaImagem("jalnenex.tbfuncionarios", "imagemassinatura", pObjeto.idfuncionario, pObjeto.arquivoassinatura)
    End Sub
End Class
