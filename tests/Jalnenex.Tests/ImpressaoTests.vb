Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient

<Collection("Banco")>
Public Class ImpressaoTests

    ''' <summary>
    ''' As in the other test classes, the BancoDeTeste parameter only ties this class to the "Banco"
    ''' collection.
    ''' </summary>
    Public Sub New(banco As BancoDeTeste)
    End Sub

    <Fact>
    Public Sub ListaQuebraPaginasETotaliza()
        Dim tabela As New DataTable
        tabela.Columns.Add("codigo", GetType(Integer))
        tabela.Columns.Add("descricao", GetType(String))
        ' 150 rows, with a narrow code column and a wide description column (90 and 560), are
        ' meant to run past one page.
        For i As Integer = 1 To 150
            tabela.Rows.Add(i, "Linha " & i)
        Next
        Dim lista As New clsImpressaoLista("TESTE", "", tabela, New String() {"codigo", "descricao"}, New String() {"Código", "Descrição"}, New Integer() {90, 560})
        Dim vPaginas As Integer = Paginas(lista.Documento)
        ' The range 2 to 5 leaves room for how many rows fit on each page.
        Assert.InRange(vPaginas, 2, 5)
        ' The same clsImpressaoLista is printed again after its table changes and is expected to
        ' reflect the current rows, so a single row must fit on one page.
        tabela.Rows.Clear()
        tabela.Rows.Add(1, "Uma linha")
        Assert.Equal(1, Paginas(lista.Documento))
    End Sub

    <Fact>
    Public Sub EstatisticaGravadaAlteradaEExcluidaComSeusExames()
        Dim estatistica As New clnRestatisticas With {.descricao = "ESTATISTICA TESTE P5"}
        ' The id returned by Gravar becomes the idestatistica of the exam row below.
        Dim vId As Integer = estatistica.Gravar()
        Assert.True(vId > 0)
        Dim exame As New clnEstatisticaexames With {.idestatistica = vId, .idexame = 1, .Idexamelaudo = 1, .idexamelaudopropriedade_imprimir = 1, .rotulo = "R", .operador = "=", .condicao = ""}
        exame.Gravar()

        Dim lida As New clnRestatisticas
        lida.Buscar("idestatistica", vId)
        Assert.Equal("ESTATISTICA TESTE P5", lida.descricao)
        lida.descricao = "ESTATISTICA TESTE P5 B"
        lida.Editar()
        ' Pesquisar takes a text fragment of the description and must find only the renamed row.
        Assert.Equal(1, lida.Pesquisar("TESTE P5 B").Tables(0).Rows.Count)

        lida.Excluir()
        Dim cDados As New clsDados
        ' count(*) is read through RetornarIdNumerico; after Excluir, both the statistic and its
        ' exam rows must be gone.
        Assert.Equal(0, cDados.RetornarIdNumerico("select count(*) from jalnenex.tbrestatisticas where idestatistica = " & vId))
        Assert.Equal(0, cDados.RetornarIdNumerico("select count(*) from jalnenex.tbestatisticaexames where idestatistica = " & vId))
    End Sub

    <Fact>
    Public Sub ResultadoGravadoNaBaseWeb()
        Dim vArquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), "resultado_teste_p5.pdf")
        ' Six bytes are written; their length is checked against length(arquivo) below.
        IO.File.WriteAllBytes(vArquivo, New Byte() {37, 80, 68, 70, 45, 49})
        Dim cDados As New clsDados
        ' Passing 0 as the first argument stores a new row and returns its id; passing that id
        ' back returns the same id, and once the file is gone the call yields 0.
        Dim vId As Integer = cDados.gravaBlobResultado(0, 9901, 0, vArquivo)
        Assert.True(vId > 0)
        Dim ds As DataSet = cDados.RetornarDataSet("select idpedidoexamelaudo, nomearquivo, length(arquivo) as tamanho from jalnenexweb.tbpedidosexameslaudospdf where idpedidoexamelaudopdf = @id", New MySqlParameter("@id", vId))
        Assert.Equal(9901, CInt(ds.Tables(0).Rows(0)("idpedidoexamelaudo")))
        Assert.Equal("resultado_teste_p5.pdf", ds.Tables(0).Rows(0)("nomearquivo"))
        Assert.Equal(6, CInt(ds.Tables(0).Rows(0)("tamanho")))
        Assert.Equal(vId, cDados.gravaBlobResultado(vId, 9901, 0, vArquivo))
        cDados.ExecutarComando("delete from jalnenexweb.tbpedidosexameslaudospdf where idpedidoexamelaudopdf = @id", New MySqlParameter("@id", vId))
        IO.File.Delete(vArquivo)
        Assert.Equal(0, cDados.gravaBlobResultado(0, 9901, 0, vArquivo))
    End Sub

    <Fact>
    Public Sub ReciboImprimeUmaPagina()
        Dim recibo As New frmImpRecibo
        recibo.txtNome.Text = "MARIA"
        recibo.mskValor.Text = "150,50"
        recibo.txtHistorico.Text = "exames"
        ' pdoc is non-public, so its PrintDocument is read by reflection.
        Dim campo = GetType(frmImpRecibo).GetProperty("pdoc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Dim doc As PrintDocument = campo.GetValue(recibo)
        Assert.Equal(1, Paginas(doc))
        recibo.Dispose()
    End Sub

    <Fact>
    Public Sub MonitoramentoEInternetListamOsLiberadosAteOEnvio()
        Dim cDados As New clsDados
        ' The fixed id 9901 is used in every table; the same deletes run before the inserts and
        ' again in Finally.
        Dim vLimpa As String = "delete from jalnenex.tbpedidosexameslaudos where idpedidoexamelaudo = 9901; delete from jalnenex.tbpedidosexames where idpedidoexame = 9901; " &
            "delete from jalnenex.tbpedidos where idpedido = 9901; delete from jalnenex.tbclientes where idcliente = 9901; " &
            "delete from jalnenex.tbexameslaudos where idexamelaudo = 9901; delete from jalnenex.tbexames where idexame = 9901"
        cDados.ExecutarComando(vLimpa)
        ' The laudo is released today with statusenviointernet 0, the state both screens are
        ' expected to list.
        cDados.ExecutarComando("insert into jalnenex.tbexames (idexame, descricao) values (9901, 'EXAME TESTE P5'); " &
            "insert into jalnenex.tbexameslaudos (idexamelaudo, idexame, descricao, tipoleiaute) values (9901, 9901, 'LEIAUTE TESTE P5', 0); " &
            "insert into jalnenex.tbclientes (idcliente, nome, email) values (9901, 'CLIENTE TESTE P5', 'cliente@example.org'); " &
            "insert into jalnenex.tbpedidos (idpedido, idcliente, data, idrequisitante) values (9901, 9901, curdate(), 0); " &
            "insert into jalnenex.tbpedidosexames (idpedidoexame, idpedido, idexame) values (9901, 9901, 9901); " &
            "insert into jalnenex.tbpedidosexameslaudos (idpedidoexamelaudo, idpedidoexame, idexamelaudo, dataliberacao, statusenviointernet) values (9901, 9901, 9901, curdate(), 0)")
        Try
            Using monitor As New frmMonitoramento
                monitor.Show()
                ' Where is lazy, so the grid is filtered again by Single and by First.
                Dim linhas = monitor.dgvLaudos.Rows.Cast(Of Windows.Forms.DataGridViewRow).Where(Function(r) CInt(r.Cells("idpedido").Value) = 9901)
                Assert.Single(linhas)
                ' Moving CurrentCell onto the row should update the label with the row's
                ' idexamelaudo.
                monitor.dgvLaudos.CurrentCell = linhas.First().Cells("cliente")
                Assert.Equal("9901", monitor.lblidexamelaudo.Text)
            End Using
            Using internet As New frmResultadosInternet
                internet.Show()
                Assert.Single(internet.dgvLaudos.Rows.Cast(Of Windows.Forms.DataGridViewRow).Where(Function(r) CInt(r.Cells("idpedido").Value) = 9901))
                ' Once statusenviointernet is 1 and the search is rerun, the laudo must drop out
                ' of the internet list.
                cDados.ExecutarComando("update jalnenex.tbpedidosexameslaudos set statusenviointernet = 1 where idpedidoexamelaudo = 9901")
                internet.btnPesquisar.PerformClick()
                Assert.Empty(internet.dgvLaudos.Rows.Cast(Of Windows.Forms.DataGridViewRow).Where(Function(r) CInt(r.Cells("idpedido").Value) = 9901))
            End Using
        Finally
            cDados.ExecutarComando(vLimpa)
        End Try
    End Sub

End Class
