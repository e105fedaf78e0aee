Imports System.Reflection
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' Falhas corrigidas na impressão de laudos, no financeiro e na integração: cada teste faz o trabalho pela
''' tela ou classe do programa e confere o id gravado ou enviado. Os registros de cada teste têm nomes únicos e são apagados.
''' </summary>
<Collection("Banco")>
Public Class ImpressaoFinanceiroEIntegracaoFalhasTests
    Inherits ComLimpeza

    ''' <summary>
    ''' The suffix is " F5" plus six uppercase hex characters from a new Guid. It is appended to
    ''' every name this class creates, so rows can be found by name and runs never collide.
    ''' </summary>
    Private ReadOnly vSufixo As String = " F5" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper

    Public Sub New(banco As BancoDeTeste)
        ' xUnit builds a new instance for each test, so every test starts logged in as admin.
        EntraComoAdmin()
    End Sub

    ''' <summary>Id registrado no último log de descrição pDescricao (o do lançamento de caixa feito por uma conta).</summary>
    Private Function IdNoLog(ByVal pDescricao As String) As Integer
        ' Takes idregistro from the newest tblog row whose descoutraacao matches. Ordering by
        ' idlog descending with limit 1 picks the latest entry when older runs left the same text.
        Return CInt(Valor("select idregistro from jalnenex.tblog where descoutraacao = @d order by idlog desc limit 1", New MySqlParameter("@d", pDescricao)))
    End Function

    Private Function MovimentoDaConta(ByVal pIdcc As Integer) As Integer
        ' The caixa movement is found by the conta's idcc. The payment tests compare it with the
        ' id written to the log.
        Return CInt(Valor("select idcaixamovimento from jalnenex.tbcaixamovimento where idcc = @id", New MySqlParameter("@id", pIdcc)))
    End Function

    Private Function NovaConta(ByVal pTipo As String, ByVal pPessoa As Integer, Optional ByVal pContabil As Integer = 0) As Integer
        ' The conta is for 50 and due today. operacao is "0" for a payable ("P") and "1" for
        ' anything else; the text fields are filled with empty strings rather than left Nothing.
        Dim c As New clnContacorrente With {.tipo = pTipo, .idcontabil = pContabil, .operacao = If(pTipo = "P", "0", "1"), .idpessoa = pPessoa, .valor = 50D, .vencimento = Date.Today,
            .datadoc = Date.Today, .parcela = 1, .historico = "CONTA" & vSufixo, .referencia = "", .numerodoc = "", .nossonumero = "",
            .banco = "", .numcheque = "", .especie = "", .datalancamento = Date.Today, .horalancamento = "08:00"}
        c.Gravar()
        ' The new idcc is not taken from Gravar. It is read back as the highest idcc carrying this
        ' run's historico.
        Dim vIdcc As Integer = CInt(Valor("select max(idcc) from jalnenex.tbcontacorrente where historico = @h", New MySqlParameter("@h", "CONTA" & vSufixo)))
        Apaga("delete from jalnenex.tbcontacorrente where idcc = " & vIdcc)
        ' Both the conta and any caixa movement created by paying it are queued for cleanup by
        ' idcc.
        Apaga("delete from jalnenex.tbcaixamovimento where idcc = " & vIdcc)
        Return vIdcc
    End Function

    ' ---------------------------------------------------------------- o log do pagamento aponta o movimento de caixa criado

    <Fact>
    Public Sub PagamentoDeContaRegistraNoLogOMovimentoDeCaixaCriado()
        ' An especie with tipo 0 gives the payables form a payment kind to choose by this run's
        ' name.
        Insere("jalnenex.tbespecies", "idespecie", "descricao, tipo", "'DINHEIRO" & vSufixo & "', 0")
        Dim vFornecedor As Integer = Insere("jalnenex.tbfornecedores", "idfornecedor", "nomerazao", "'FORNECEDOR" & vSufixo & "'")
        Dim vPagar As Integer = NovaConta("P", vFornecedor)
        ' The conta id goes in Tag, so the form opens on that conta.
        Using msg As New Mensagens, f As New frmContasAPagar With {.Tag = CStr(vPagar)}
            f.Show()
            f.cmdPgto.PerformClick()
            ' FormatNumber follows the machine's culture, so 50 is typed the way a user there
            ' would type it.
            f.mskvalorpago.Text = FormatNumber(50, 2)
            Escolhe(f.cboespecie, "DINHEIRO" & vSufixo)
            f.cmdAlterar.PerformClick()
            Assert.True(msg.Contem("Conta alterada com sucesso"), String.Join(" | ", msg.Textos))
        End Using
        ' The log entry of the payment must carry the id of the caixa movement it created, not the
        ' conta id.
        Assert.Equal(MovimentoDaConta(vPagar), IdNoLog("VIA CONTAS A PAGAR CÓDIGO " & vPagar))

        Dim vCliente As Integer = Insere("jalnenex.tbclientes", "idcliente", "nome", "'CLIENTE" & vSufixo & "'")
        ' The receivable gets a contabil account of tipo 1. Its form is paid without choosing an
        ' especie.
        Dim vReceita As Integer = Insere("jalnenex.tbcodcontabil", "idcontabil", "descricao, tipo, contacontabil", "'RECEITA" & vSufixo & "', 1, ''")
        Dim vReceber As Integer = NovaConta("R", vCliente, vReceita)
        Using msg As New Mensagens, f As New frmContasAReceber With {.Tag = CStr(vReceber)}
            f.Show()
            f.cmdPgto.PerformClick()
            f.mskvalorpago.Text = FormatNumber(50, 2)
            f.cmdAlterar.PerformClick()
            Assert.True(msg.Contem("Conta alterada com sucesso"), String.Join(" | ", msg.Textos))
        End Using
        ' Same check for receivables: the log's idregistro equals the movement tied to the
        ' receivable's idcc.
        Assert.Equal(MovimentoDaConta(vReceber), IdNoLog("VIA CONTAS A RECEBER CÓDIGO " & vReceber))
    End Sub

    <Fact>
    Public Sub AberturaDeCaixaRegistraNoLogOProprioCaixa()
        Dim vPosto As Integer = Insere("jalnenex.tbpostosdecoleta", "idpostodecoleta", "descricao, ativo", "'POSTO" & vSufixo & "', -1")
        ' Every caixa of the new posto is queued for cleanup. Because the posto is new, the caixa
        ' opened below is its only one.
        Apaga("delete from jalnenex.tbcaixa where idpostodecoleta = " & vPosto)
        ' A fixed opening day. The log text embeds it in the current culture's short date format,
        ' built the same way at the assertion.
        Dim vDia As New Date(2001, 5, 7)
        Using msg As New Mensagens, f As New frmcaixaabertura
            f.Show()
            Escolhe(f.cboidpostodecoleta, "POSTO" & vSufixo)
            f.dtpdataabertura.Value = vDia
            f.cmdAbrir.PerformClick()
        End Using
        Dim vIdcaixa As Integer = CInt(Valor("select idcaixa from jalnenex.tbcaixa where idpostodecoleta = @p", New MySqlParameter("@p", vPosto)))
        ' The opening's log entry must point at the caixa that was just opened for the posto.
        Assert.Equal(vIdcaixa, CInt(Valor("select idregistro from jalnenex.tblog where descoutraacao = @d order by idlog desc limit 1", New MySqlParameter("@d", "ABERTURA DO CAIXA " & vDia.ToShortDateString))))
    End Sub

    ' ---------------------------------------------------------------- ramo de atuação incluído no cadastro de fornecedores

    <Fact>
    Public Sub RamoIncluidoNoFornecedorMostraOProprioCodigo()
        Dim vRamo As String = "RAMO" & vSufixo
        ' The description is queued for deletion, so the ramo the form creates is removed at
        ' cleanup.
        Apaga("delete from jalnenex.tbramoatuacao where descricao = '" & vRamo & "'")
        Using msg As New Mensagens, f As New frmFornecedores
            f.Show()
            f.cboCodRamoAtuacao.Text = vRamo
            ' Leaving the combo with text that matches no ramo makes the form ask whether to
            ' include it.
            PerdeFoco(f.cboCodRamoAtuacao)
            Assert.True(msg.Contem("Deseja incluir?"), String.Join(" | ", msg.Textos))
            Dim vId As Object = Valor("select idramoatuacao from jalnenex.tbramoatuacao where descricao = @d", New MySqlParameter("@d", vRamo))
            ' The code label must show the id of the row inserted for this description, not some
            ' other ramo's code.
            Assert.Equal(CStr(vId), f.lblCodRamoAtuacao.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FornecedorIncluidoRegistraNoLogOProprioCodigo()
        Dim vNome As String = "FORNECEDOR" & vSufixo
        ' The supplier the form inserts is found by its unique name and queued for cleanup.
        Apaga("delete from jalnenex.tbfornecedores where nomerazao = '" & vNome & "'")
        Using msg As New Mensagens, f As New frmFornecedores
            f.Show()
            ' Um código que não existe abre um registro novo ("<AUT>").
            f.txtcodigo.Text = "0"
            ' Leaving txtcodigo loads code 0, which starts a new record.
            PerdeFoco(f.txtcodigo)
            f.txtNomeRazao.Text = vNome
            ' Index 1 of the legal-nature combo, the document number, phone, update date and
            ' status fill the fields the include step needs.
            f.cboNaturezaJuridica.SelectedIndex = 1
            f.mskCPF.Text = "52998224725"
            f.txtTelefoneGeral.Text = "1133334444"
            f.mskDataAtuCadastral.Text = "01012020"
            f.cboStatus.SelectedIndex = 0
            f.cmdIncluir.PerformClick()
            Assert.True(msg.Contem("Fornecedor Cadastrado com sucesso"), String.Join(" | ", msg.Textos))
        End Using
        Dim vId As Object = Valor("select idfornecedor from jalnenex.tbfornecedores where nomerazao = @n", New MySqlParameter("@n", vNome))
        ' The newest frmFornecedores log entry with acao 2 must hold the new supplier's id.
        Assert.Equal(CInt(vId), CInt(Valor("select idregistro from jalnenex.tblog where formulario = 'frmFornecedores' and acao = 2 order by idlog desc limit 1")))
    End Sub

    ' ---------------------------------------------------------------- preço de exame e exame de apoio gravados

    <Fact>
    Public Sub PrecoNovoDeExameLigaOsConveniosDaTabelaAoProprioPreco()
        Dim vTabela As Integer = Insere("jalnenex.tbtabeladeprecos", "idtabeladeprecos", "descricao", "'TABELA" & vSufixo & "'")
        Dim vConvenio As Integer = Insere("jalnenex.tbconvenios", "idconvenio", "nome, idtabeladeprecos", "'CONVENIO" & vSufixo & "', " & vTabela)
        Dim vConvenio2 As Integer = Insere("jalnenex.tbconvenios", "idconvenio", "nome, idtabeladeprecos", "'CONVENIO2" & vSufixo & "', " & vTabela)
        ' Links and prices for the new table are queued for cleanup, so the links Gravar creates
        ' are removed.
        Apaga("delete from jalnenex.tbconveioexamepreco where idconvenio = " & vConvenio)
        Apaga("delete from jalnenex.tbconveioexamepreco where idconvenio = " & vConvenio2)
        Apaga("delete from jalnenex.tbexamepreco where idtabeladeprecos = " & vTabela)
        For Each vExame As Integer In {1, 2}
            ' Two prices, for exame ids 1 and 2, each valid for one year from today in the new
            ' table.
            Dim preco As New clnExamepreco With {.idexame = vExame, .idtabeladeprecos = vTabela, .iniciovigencia = Date.Today, .finalvigencia = Date.Today.AddYears(1), .qtdch = 1D, .valorreal = 10D}
            preco.Gravar(False)
        Next
        ' Cada preço fica ligado a cada um dos dois convênios da tabela, não só ao primeiro.
        Dim ds As DataSet = cDados.RetornarDataSet("select p.idexamepreco, (select count(*) from jalnenex.tbconveioexamepreco c where c.idexamepreco = p.idexamepreco and c.idconvenio in (@c, @c2)) as ligacoes " &
            "from jalnenex.tbexamepreco p where p.idtabeladeprecos = @t", New MySqlParameter("@c", vConvenio), New MySqlParameter("@c2", vConvenio2), New MySqlParameter("@t", vTabela))
        ' There must be one row per price, each counting its links to both convênios.
        Assert.Equal(2, ds.Tables(0).Rows.Count)
        For Each r As DataRow In ds.Tables(0).Rows
            ' MySQL returns count(*) as a 64-bit integer, hence CLng and 2L.
            Assert.Equal(2L, CLng(r("ligacoes")))
        Next
    End Sub

    <Fact>
    Public Sub ExameDeApoioGravadoDevolveOProprioId()
        Dim apoio As New clnExamesapoio With {.idexame = 1, .idlaboratorioapoio = 1, .idexamelaudo = 1, .codigoapoio = "AP" & vSufixo, .materialapoio = ""}
        ' The id Gravar returns must match the row found by this run's unique codigoapoio.
        Dim vId As Integer = apoio.Gravar()
        Apaga("delete from jalnenex.tbexamesapoio where codigoapoio = 'AP" & vSufixo & "'")
        Assert.Equal(CInt(Valor("select idexamesapoio from jalnenex.tbexamesapoio where codigoapoio = @c", New MySqlParameter("@c", "AP" & vSufixo))), vId)
    End Sub

    ' ---------------------------------------------------------------- relatório de pedidos

    <Fact>
    Public Sub RelatorioDePedidosLevaOTituloDoRelatorioEscolhido()
        ' vTitulo stays Nothing unless a print window actually opened.
        Dim vTitulo As String = Nothing
        ' A Windows Forms Timer ticks on the UI thread. It keeps firing while the modal print
        ' window runs its own message loop, so the handler can close that window.
        Using msg As New Mensagens, relogio As New Timer With {.Interval = 50}, f As New frmImpPedidosR
            ' Fecha a janela de impressão (modal) guardando o título que ela recebeu.
            AddHandler relogio.Tick, Sub()
                                         ' ToList copies OpenForms first, because closing a form
                                         ' changes the collection during the loop.
                                         For Each j As Form In Application.OpenForms.Cast(Of Form).ToList
                                             If TypeOf j Is frmImp AndAlso j.Visible Then
                                                 vTitulo = CType(j, frmImp).lbltitulo.Text
                                                 j.Close()
                                             End If
                                         Next
                                     End Sub
            relogio.Start()
            f.Show()
            ' Index 3 of the report combo is the report whose title is asserted next.
            f.cboRelatorio.SelectedIndex = 3
            f.cmdImprimir.PerformClick()
            Assert.Equal("Relação de Exames por Período", vTitulo)
            ' Um convênio não cadastrado, digitado depois de "TODOS OS CONVÊNIOS": o relatório não sai com o convênio de antes.
            vTitulo = Nothing
            f.cboidconvenio.Text = "CONVENIO" & vSufixo
            ' Leaving the combo with a convênio name that does not exist must clear the previous
            ' choice, so printing is refused instead.
            PerdeFoco(f.cboidconvenio)
            f.cmdImprimir.PerformClick()
            Assert.True(msg.Contem("Selecione um convênio"), String.Join(" | ", msg.Textos))
            ' No print window opened, so no title was captured.
            Assert.Null(vTitulo)
        End Using
    End Sub

    <Fact>
    Public Sub FaturaComDadosDoClienteDescontaODescontoDoPedidoUmaVez()
        Dim vConselho As Integer = Insere("jalnenex.tbconselhos", "idconselho", "descricao, sigla", "'CONSELHO" & vSufixo & "', 'CRM'")
        Dim vRequisitante As Integer = Insere("jalnenex.tbrequisitantes", "idrequisitante", "nome, idconselho", "'DR" & vSufixo & "', " & vConselho)
        Dim vConvenio As Integer = Insere("jalnenex.tbconvenios", "idconvenio", "nome", "'CONVENIO" & vSufixo & "'")
        Dim vPlano As Integer = Insere("jalnenex.tbconvenioplanos", "idconvenioplano", "idconvenio, descricao, percentualpagoconvenio", vConvenio & ", 'PLANO" & vSufixo & "', 80")
        Dim vSecao As Integer = Insere("jalnenex.tbsecoes", "idsecao", "descricao", "'SECAO" & vSufixo & "'")
        Dim vMaterial As Integer = Insere("jalnenex.tbmateriais", "idmaterial", "descricao", "'SORO" & vSufixo & "'")
        Dim vCliente As Integer = Insere("jalnenex.tbclientes", "idcliente", "nome", "'PACIENTE" & vSufixo & "'")
        ' Desconto de 4 ao paciente e de 10 ao convênio; um exame de 100 a 80% e um de 50 a 50%, que dão duas linhas.
        Dim vPedido As Integer = Insere("jalnenex.tbpedidos", "idpedido", "idcliente, data, horario, idconvenio, idconvenioplano, idrequisitante, totaldescontoclie, totaladicionalclie, totaldescontoconv, totaladicionalconv",
                                        vCliente & ", curdate(), '08:00', " & vConvenio & ", " & vPlano & ", " & vRequisitante & ", 4, 0, 10, 0")
        For Each vValorEPercentual As String In {"100, 80", "50, 50"}
            ' Each pass creates its own exame, giving one invoice line per item.
            Dim vExame As Integer = Insere("jalnenex.tbexames", "idexame", "descricao, idsecao, idmaterial", "'EXAME" & vSufixo & "', " & vSecao & ", " & vMaterial)
            Insere("jalnenex.tbpedidosexames", "idpedidoexame", "idpedido, idexame, idmaterial, valoracobrar, percentualpagoconvenio", vPedido & ", " & vExame & ", " & vMaterial & ", " & vValorEPercentual)
        Next
        ' Only rows of this pedido are kept. Other rows of today's date and convênio could come
        ' back from the same query.
        Dim vLinhas = New clnPedidos().PesquisarPedidoFaturaDadosClie(Date.Today.ToShortDateString, Date.Today.ToShortDateString, CStr(vConvenio), "", True, "0", "0", "", "").Tables(0).Rows.Cast(Of DataRow).Where(Function(r) CInt(r("idpedido")) = vPedido).ToList
        ' Ao convênio 80 + 25 - 10, ao paciente 20 + 25 - 4: o desconto do pedido sai uma vez, não uma por linha.
        Assert.Equal(2, vLinhas.Count)
        ' If the 10 were taken off each of the two lines, the convênio total would be 105 - 20 =
        ' 85 instead of 95.
        Assert.Equal(95D, vLinhas.Sum(Function(r) CDec(r("totalconvenio"))))
        ' Likewise, subtracting 4 per line would give 45 - 8 = 37 instead of 41.
        Assert.Equal(41D, vLinhas.Sum(Function(r) CDec(r("totalcliente"))))
    End Sub

    ''' <summary>
    ''' Mapa de exames (relatório 07) de um pedido com um exame de 400 campos, cuja grade de abreviaturas não cabe numa
    ''' página: a página seguinte continua a grade do primeiro campo não impresso, e o mapa tem poucas páginas, não uma
    ''' a mais por campo (contadas até 20).
    ''' </summary>
    <Fact>
    Public Sub MapaDeExamesContinuaAGradeNaPaginaSeguinte()
        Dim tabela As New DataTable
        ' These are the columns the map report reads from the query result, all typed as String.
        For Each vColuna As String In {"secao", "codamb", "idpedido", "nomecliente", "idadestr", "previstaentrega", "diabetico", "sexostr", "fumante", "internado", "descmaterial", "datacoleta", "horariocoleta", "descricaoexame", "abrev"}
            tabela.Columns.Add(vColuna, GetType(String))
        Next
        ' 400 rows of one pedido and one exame. Only the abbreviation differs, C1 to C400, which
        ' makes the grid longer than one page.
        For k As Integer = 1 To 400
            tabela.Rows.Add("SECAO", "", "1", "PACIENTE" & vSufixo, "40 anos", Date.Today.ToShortDateString, "Diabético: Não", "Masculino", "Fumante: Não", "Internado: Não", "SANGUE", Date.Today.ToShortDateString, "07:30", "EXAME" & vSufixo, "C" & k)
        Next
        Dim vDados As New DataSet
        vDados.Tables.Add(tabela)
        Dim vPaginas As Integer = 0
        ' These flags reach the form's private instance fields and methods.
        Dim tudo As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Using f As New frmImpPedidos, doc As New Drawing.Printing.PrintDocument
            ' Os campos que imprimePedidosMapa prepara antes do documento: as linhas da consulta, o relatório e o título.
            GetType(frmImpPedidos).GetField("dsPrint", tudo).SetValue(f, vDados)
            GetType(frmImpPedidos).GetField("vRelatorio", tudo).SetValue(f, "07")
            GetType(frmImpPedidos).GetField("vTitulo", tudo).SetValue(f, "MAPA" & vSufixo)
            ' The form's private rptPedidosMapa becomes the PrintPage handler of a plain
            ' PrintDocument, so the map is paged without a preview window.
            AddHandler doc.PrintPage, CType([Delegate].CreateDelegate(GetType(Drawing.Printing.PrintPageEventHandler), f, GetType(frmImpPedidos).GetMethod("rptPedidosMapa", tudo)), Drawing.Printing.PrintPageEventHandler)
            ' Counting stops at 20, so a report that never ends still returns.
            vPaginas = Paginas(doc, pLimite:=20)
        End Using
        ' Between 2 and 5 pages means the grid continued past the first page without one extra
        ' page per field.
        Assert.InRange(vPaginas, 2, 5)
    End Sub

    ''' <summary>
    ''' Ficha de controle interno de um pedido com um exame e 80 medicamentos, mais do que cabem abaixo do exame: a lista
    ''' continua numa segunda página (contadas até 20), em vez de parar no limite da primeira.
    ''' </summary>
    <Fact>
    Public Sub ControleInternoContinuaOsMedicamentosNaPaginaSeguinte()
        Dim vSecao As Integer = Insere("jalnenex.tbsecoes", "idsecao", "descricao", "'SECAO" & vSufixo & "'")
        Dim vMaterial As Integer = Insere("jalnenex.tbmateriais", "idmaterial", "descricao", "'MATERIAL" & vSufixo & "'")
        Dim vExame As Integer = Insere("jalnenex.tbexames", "idexame", "descricao, ativo, idsecao, idmaterial", "'EXAME" & vSufixo & "', 1, " & vSecao & ", " & vMaterial)
        ' tipoleiaute 0 and ativo 1 make a plain layout for the exame.
        Dim vLaudo As Integer = Insere("jalnenex.tbexameslaudos", "idexamelaudo", "idexame, idmaterial, descricao, tipoleiaute, ativo", vExame & ", " & vMaterial & ", 'LEIAUTE" & vSufixo & "', 0, 1")
        Dim vConvenio As Integer = Insere("jalnenex.tbconvenios", "idconvenio", "nome", "'CONVENIO" & vSufixo & "'")
        Dim vPlano As Integer = Insere("jalnenex.tbconvenioplanos", "idconvenioplano", "descricao, idconvenio", "'PLANO" & vSufixo & "', " & vConvenio)
        Dim vMedico As Integer = Insere("jalnenex.tbrequisitantes", "idrequisitante", "nome", "'MEDICO" & vSufixo & "'")
        Dim vCliente As Integer = Insere("jalnenex.tbclientes", "idcliente", "nome, sexo", "'PACIENTE" & vSufixo & "', 0")
        Dim vPedido As Integer = Insere("jalnenex.tbpedidos", "idpedido", "idcliente, data, idconvenio, idconvenioplano, idrequisitante", vCliente & ", curdate(), " & vConvenio & ", " & vPlano & ", " & vMedico)
        Dim vItem As Integer = Insere("jalnenex.tbpedidosexames", "idpedidoexame", "idpedido, idexame, idmaterial, datacoleta, horariocoleta, materialpendente", vPedido & ", " & vExame & ", " & vMaterial & ", curdate(), '07:30', 0")
        Insere("jalnenex.tbpedidosexameslaudos", "idpedidoexamelaudo", "idpedidoexame, idexamelaudo", vItem & ", " & vLaudo)
        Apaga("delete from jalnenex.tbpedidosmedicamento where idpedido = " & vPedido)
        ' 80 medicamentos named with two-digit numbers. That is more than fit below the exame on
        ' one page.
        For k As Integer = 1 To 80
            cDados.ExecutarComando("insert into jalnenex.tbpedidosmedicamento (idpedido, medicamento) values (" & vPedido & ", 'REMEDIO " & k.ToString("00") & vSufixo & "')")
        Next
        Dim vPaginas As Integer = 0
        Using msg As New Mensagens, f As New frmImpPedido
            ' Como o botão Imprimir com a ficha de controle interno marcada, sem "Direto para impressora".
            NoDialogo(Of PrintPreviewDialog)(Sub() GetType(frmImpPedido).GetMethod("imprimeControleInterno", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {vPedido}),
                Sub(d) vPaginas = Paginas(d.Document, pLimite:=20))
        End Using
        ' Exactly two pages: the list continued once, and no empty pages followed.
        Assert.Equal(2, vPaginas)
    End Sub

    ' ---------------------------------------------------------------- parciais de cultura enviadas ao Jalnenex Monitor

    <Fact>
    Public Sub ParciaisDeCulturaVaoAoMonitorNoProtocoloDoPedido()
        Dim vMaterial As Integer = Insere("jalnenex.tbmateriais", "idmaterial", "descricao", "'MATERIAL" & vSufixo & "'")
        ' cultura 1 and qtdparciais 1 mark the exame as a culture with one partial result.
        Dim vExame As Integer = Insere("jalnenex.tbexames", "idexame", "descricao, ativo, cultura, qtdparciais, idmaterial", "'CULTURA" & vSufixo & "', 1, 1, 1, " & vMaterial)
        Dim vLaudo As Integer = Insere("jalnenex.tbexameslaudos", "idexamelaudo", "idexame, idmaterial, descricao, tipoleiaute, ativo", vExame & ", " & vMaterial & ", 'CULTURA" & vSufixo & "', 0, 1")
        ' The partial-result property of the layout. Its text result below becomes parc24 in the
        ' Monitor.
        Dim vProp As Integer = Insere("jalnenex.tbexameslaudospropriedades", "idexamelaudopropriedade", "idexamelaudo, descricao, tipo, coluna", vLaudo & ", 'Parcial 24h', 1, 1")
        Dim vCliente As Integer = Insere("jalnenex.tbclientes", "idcliente", "nome", "'PACIENTE" & vSufixo & "'")
        ' Uma razão social escrita com barra invertida (S\A) é achada no Monitor como foi escrita.
        Dim vInstituicao As String = "'LABORATORIO" & vSufixo & " S\\A'"
        ' The same name goes into the Monitor database. The protocolo must point at this
        ' instituicao.
        Dim vInstituicaoMonitor As Integer = Insere("jalnenexmonitor.tbinstituicoes", "idinstituicao", "razaosocial, idempresa", vInstituicao & ", 0")
        ' The inner Insere creates the lab's own instituicao with the same name and passes its id
        ' to the pedido.
        Dim vPedido As Integer = Insere("jalnenex.tbpedidos", "idpedido", "idcliente, data, horario, idinstituicao", vCliente & ", curdate(), '08:00', " & Insere("jalnenex.tbinstituicoes", "idinstituicao", "razaosocial", vInstituicao))
        ' O id do exame do pedido fica longe dos ids de pedido, como num banco em uso.
        Dim vPedidoExame As Integer = CInt(Valor("select greatest(ifnull(max(idpedidoexame), 0), ifnull((select max(idpedido) from jalnenex.tbpedidos), 0)) + 1000 from jalnenex.tbpedidosexames"))
        cDados.ExecutarComando("insert into jalnenex.tbpedidosexames (idpedidoexame, idpedido, idexame, idmaterial, datacoleta, horariocoleta) values (" & vPedidoExame & ", " & vPedido & ", " & vExame & ", " & vMaterial & ", curdate(), '07:30')")
        Apaga("delete from jalnenex.tbpedidosexames where idpedidoexame = " & vPedidoExame)
        Dim vPel As Integer = Insere("jalnenex.tbpedidosexameslaudos", "idpedidoexamelaudo", "idpedidoexame, idexamelaudo, datadigitacao", vPedidoExame & ", " & vLaudo & ", curdate()")
        Insere("jalnenex.tbpedidosexameslaudosresultados", "idpedidoexamelaudoresultado", "idpedidoexamelaudo, idexamelaudopropriedade, resultadotextopequeno", vPel & ", " & vProp & ", 'SEM CRESCIMENTO" & vSufixo & "'")
        ' The Monitor rows for this run are keyed by the exame id, the cliente id and the pedido
        ' id as os. All of them are queued for cleanup.
        Apaga("delete from jalnenexmonitor.tbexames where codsistemaorigem = '" & vExame & "'")
        Apaga("delete from jalnenexmonitor.tbclientes where codsistemaorigem = '" & vCliente & "'")
        Apaga("delete from jalnenexmonitor.tbprotocolo where os = '" & vPedido & "'")
        Apaga("delete from jalnenexmonitor.tbprotocoloexames where idprotocolo in (select idprotocolo from jalnenexmonitor.tbprotocolo where os = '" & vPedido & "')")

        ' A pasta temporária que o programa lê do ambiente (TEMP), como no Windows.
        If Environ("TEMP") = "" Then Environment.SetEnvironmentVariable("TEMP", IO.Path.GetTempPath)
        ' A bare form named frmResultados acts as owner, standing in for the results screen the
        ' code checks for.
        Using msg As New Mensagens, dono As New Form With {.Name = "frmResultados"}, f As New frmImpLaudos
            ' O passo de impressão do leiaute, como o Load da tela o chama, com a tela de resultados por dona.
            f.Owner = dono
            f.lblidpedido.Text = CStr(vPedido)
            f.chkSomenteParciais.Checked = True
            ' The private ImprimeLeiaute is called with True, with only partial results selected.
            GetType(frmImpLaudos).GetMethod("ImprimeLeiaute", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {True})
        End Using
        Dim vProtocolo As Object = Valor("select idprotocolo from jalnenexmonitor.tbprotocolo where os = @os", New MySqlParameter("@os", CStr(vPedido)))
        ' A protocolo with the pedido id as os must exist in the Monitor.
        Assert.NotNull(vProtocolo)
        Assert.Equal(vInstituicaoMonitor, CInt(Valor("select idinstituicao from jalnenexmonitor.tbprotocolo where idprotocolo = @p", New MySqlParameter("@p", vProtocolo))))
        ' The partial typed for the exame arrives in parc24 of the protocolo's exame row.
        Assert.Equal("SEM CRESCIMENTO" & vSufixo, CStr(Valor("select parc24 from jalnenexmonitor.tbprotocoloexames where idprotocolo = @p", New MySqlParameter("@p", vProtocolo))))
        ' The laudo is marked as sent to the internet today.
        Assert.Equal(Date.Today, CDate(Valor("select dataenviointernet from jalnenex.tbpedidosexameslaudos where idpedidoexamelaudo = @id", New MySqlParameter("@id", vPel))))
    End Sub

End Class
