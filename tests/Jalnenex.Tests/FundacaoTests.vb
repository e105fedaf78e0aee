Imports Jalnenex.EvalExpression

<Collection("Banco")>
Public Class FundacaoTests

    ''' <summary>
    ''' The BancoDeTeste of the "Banco" collection is received only so xUnit sets it up before these
    ''' tests; the constructor keeps nothing.
    ''' </summary>
    Public Sub New(banco As BancoDeTeste)
    End Sub

    <Fact>
    Public Sub ClsDadosGravaELeLinhas()
        Dim cDados As New clsDados
        ' Rows left by earlier runs are removed first so this description stays unique, which
        ' makes Rows(0) below the row just inserted and its idsecao the highest.
        cDados.ExecutarComando("delete from jalnenex.tbsecoes where descricao = 'Teste clsDados'")
        Assert.Equal(1, cDados.ExecutarComando("insert into jalnenex.tbsecoes (descricao, codamb) values ('Teste clsDados', 'X1')"))
        Dim ds As DataSet = cDados.RetornarDataSet("select * from jalnenex.tbsecoes where descricao = 'Teste clsDados'")
        Assert.Equal("X1", ds.Tables(0).Rows(0)("codamb"))
        Assert.Equal(CInt(ds.Tables(0).Rows(0)("idsecao")), cDados.RetornarIdNumerico("select idsecao from jalnenex.tbsecoes order by idsecao desc limit 1"))
        ' No idsecao is below zero, so the query returns no row and RetornarIdNumerico is expected
        ' to give 0.
        Assert.Equal(0, cDados.RetornarIdNumerico("select idsecao from jalnenex.tbsecoes where idsecao < 0"))
    End Sub

    <Fact>
    Public Sub SecaoGravadaEditadaPesquisadaEExcluida()
        Dim secao As New clnSecoes With {.descricao = "Hematologia teste", .codamb = "H1"}
        secao.Gravar()
        Dim lida As New clnSecoes
        lida.Buscar("descricao", "Hematologia teste")
        ' NumRegistros is compared as a Double, hence 1.0 rather than 1.
        Assert.Equal(1.0, lida.NumRegistros)
        Assert.Equal("H1", lida.codamb)

        lida.codamb = "H2"
        lida.Editar()
        Dim ds As DataSet = New clnSecoes().Pesquisar("idsecao", "=", lida.idsecao.ToString, "System.Int32")
        Assert.Equal("H2", ds.Tables(0).Rows(0)("codamb"))

        lida.Excluir()
        Dim apagada As New clnSecoes
        ' Here the id is passed as a number, while Pesquisar above took it as text together with a
        ' type name.
        apagada.Buscar("idsecao", lida.idsecao)
        Assert.Equal(0.0, apagada.NumRegistros)
    End Sub

    <Fact>
    Public Sub AvaliadorCalculaComPrecedenciaERecusaVazia()
        Assert.Equal(14.0, Avaliador.avalia("2+3*4"))
        ' A potência vem antes do produto, salvo entre parênteses.
        Assert.Equal(18.0, Avaliador.avalia("2*3^2"))
        Assert.Equal(36.0, Avaliador.avalia("(2*3)^2"))
        ' Assert.Throws(Of Exception) passes only for exactly System.Exception, not for a subclass
        ' of it.
        Dim ex As Exception = Assert.Throws(Of Exception)(Function() Avaliador.avalia(""))
        Assert.StartsWith("Expressão vazia", ex.Message)
    End Sub

End Class
