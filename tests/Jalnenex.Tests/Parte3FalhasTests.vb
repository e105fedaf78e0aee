Imports MySql.Data.MySqlClient

''' <summary>Parte 3: falhas achadas nos cadastros de exames e leiautes, cada uma pelo código do programa.</summary>
<Collection("Banco")>
Public Class Parte3FalhasTests

    Private ReadOnly cDados As New clsDados

    Public Sub New(banco As BancoDeTeste)
        vAdmin = "3"
        varCodUsuario = 1
    End Sub

    Private Function Valor(ByVal pSql As String, ByVal ParamArray p() As MySqlParameter) As Object
        Dim ds As DataSet = cDados.RetornarDataSet(pSql, p)
        If ds.Tables(0).Rows.Count = 0 Then Return Nothing
        Return ds.Tables(0).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Leiaute montado pelos laboratórios de apoio (tabelas do Álvaro e do DB): o parâmetro novo leva a unidade criada
    ''' para ele e o valor de referência fica no próprio parâmetro (não no anterior).
    ''' </summary>
    <Theory>
    <InlineData("alvaro")>
    <InlineData("db")>
    Public Sub LeiauteDoApoioLigaUnidadeEValorDeReferenciaAoParametroNovo(ByVal pApoio As String)
        cDados.ExecutarComando("insert into tbexameslaudos (descricao) values ('LEIAUTE FALHA P3')")
        Dim vLaudo As Integer = CInt(Valor("select max(idexamelaudo) from tbexameslaudos"))
        cDados.ExecutarComando("delete from tbexamesapoioalvaro where codigoexame = 'FB3'")
        cDados.ExecutarComando("delete from tbexamesapoiodb where codigoexamedb = 'FB3'")
        cDados.ExecutarComando("insert into tbexamesapoioalvaro (codigoexame, codigotipo, nomeexame, nometipo, linha, numericoalfa, decimais, unidade, valorreferencia) " &
                               "values ('FB3', 'GLI', 'GLICOSE FB3', 'Glicemia FB3', 1, 'N', 2, 'fb3/dL', 'VR FB3 70 a 99')")
        cDados.ExecutarComando("insert into tbexamesapoiodb (codigoexamedb, codigoparametrodb, descricaoparametrodb, unidademedida, valorreferencia, decimais, ds_exame, possui_vr, sequencia, tipo) " &
                               "values ('FB3', 'GLI', 'Glicemia FB3', 'fb3/dL', 'VR FB3 70 a 99', 2, 'GLICOSE FB3', 'S', 1, 'Numerico')")
        Try
            Using msg As New Mensagens
                If pApoio = "alvaro" Then CriarParametrosJalnenexAlvarof("FB3", vLaudo, 0) Else CriarParametrosJalnenexDBf("FB3", vLaudo, 0)
                Assert.Empty(msg.Textos)
            End Using
            Dim pLaudo As New MySqlParameter("@l", vLaudo)
            Dim vParametro As Integer = CInt(Valor("select idexamelaudopropriedade from tbexameslaudospropriedades where idexamelaudo = @l and descricao = 'Glicemia FB3'", pLaudo))
            Assert.Equal(CInt(Valor("select idunidade from tbunidades where sigla = 'fb3/dL'")),
                         CInt(Valor("select idunidade from tbexameslaudospropriedades where idexamelaudopropriedade = @p", New MySqlParameter("@p", vParametro))))
            Assert.Equal(vParametro, CInt(Valor("select idexamelaudopropriedade from tbexameslaudospropriedadesvlref where textocomplementar like 'VR FB3%'")))
        Finally
            cDados.ExecutarComando("delete from tbexameslaudospropriedadesvlref where textocomplementar like 'VR FB3%'")
            cDados.ExecutarComando("delete from tbexameslaudospropriedades where idexamelaudo = @l", New MySqlParameter("@l", vLaudo))
            cDados.ExecutarComando("delete from tbexameslaudos where idexamelaudo = @l", New MySqlParameter("@l", vLaudo))
            cDados.ExecutarComando("delete from tbexamesapoioalvaro where codigoexame = 'FB3'")
            cDados.ExecutarComando("delete from tbexamesapoiodb where codigoexamedb = 'FB3'")
            cDados.ExecutarComando("delete from tbunidades where sigla = 'fb3/dL'")
        End Try
    End Sub

    ''' <summary>
    ''' Exame novo: o preço que ganha na tabela de um convênio fica ligado ao convênio (tbconveioexamepreco), não o preço
    ''' gravado antes dele.
    ''' </summary>
    <Fact>
    Public Sub ExameNovoLigaSeuPrecoAoConvenioDaTabela()
        cDados.ExecutarComando("insert into tbtabeladeprecos (descricao) values ('TABELA FALHA P3')")
        Dim vTabela As Integer = CInt(Valor("select max(idtabeladeprecos) from tbtabeladeprecos"))
        cDados.ExecutarComando("insert into tbconvenios (nome, idtabeladeprecos) values ('CONVENIO FALHA P3', @t)", New MySqlParameter("@t", vTabela))
        Dim vConvenio As Integer = CInt(Valor("select max(idconvenio) from tbconvenios"))
        Dim vExame As Integer = 0
        Try
            Dim ex As New clnExames
            ex.descricao = "EXAME FALHA P3"
            ex.Gravar()
            vExame = ex.BuscarCod()
            Dim vPreco As Integer = CInt(Valor("select idexamepreco from tbexamepreco where idexame = @e and idtabeladeprecos = @t",
                                                New MySqlParameter("@e", vExame), New MySqlParameter("@t", vTabela)))
            Assert.Equal(vPreco, CInt(Valor("select idexamepreco from tbconveioexamepreco where idconvenio = @c", New MySqlParameter("@c", vConvenio))))
        Finally
            cDados.ExecutarComando("delete from tbconveioexamepreco where idconvenio = @c", New MySqlParameter("@c", vConvenio))
            cDados.ExecutarComando("delete from tbexamepreco where idexame = @e", New MySqlParameter("@e", vExame))
            cDados.ExecutarComando("delete from tbexames where idexame = @e", New MySqlParameter("@e", vExame))
            cDados.ExecutarComando("delete from tbconvenios where idconvenio = @c", New MySqlParameter("@c", vConvenio))
            cDados.ExecutarComando("delete from tbtabeladeprecos where idtabeladeprecos = @t", New MySqlParameter("@t", vTabela))
        End Try
    End Sub

End Class
