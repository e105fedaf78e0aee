Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' Contas a receber (lançar, receber, consultar), envio de SMS aos clientes
''' com resultados liberados, tabela de preços (cadastro com itens e impressão), impressão das tabelas, estatísticas
''' pela tela e registro do sistema. Cada teste cria os seus dados, de nomes únicos, e os apaga ao fim.
''' </summary>
<Collection("Banco")>
Public Class ContasAReceberSmsETabelasTests
    Inherits ComNomesUnicos
    Implements IDisposable

    ''' <summary>
    ''' Ids of the rows the constructor creates for this test instance; Dispose deletes the
    ''' dependent rows through vCliente, vExame and vLaudo, and the rest by name suffix.
    ''' </summary>
    Private ReadOnly vCliente, vExame, vLaudo, vPropriedade, vEspecie, vReceita As Integer

    Public Sub New(banco As BancoDeTeste)
        MyBase.New("OJ")
        EntraComoAdmin()
        ' The mobile number '11987654321' is the one EnvioDeSMSChegaAoClienteLiberado later looks
        ' for among the gateway request values.
        vCliente = Insere("insert into tbclientes (nome, telefonecelular) values (@d, '11987654321')", "CLIENTE")
        vExame = Insere("insert into tbexames (descricao) values (@d)", "EXAME")
        ' Insert and last_insert_id run in one command, so Valor returns the new layout id; the
        ' chain exam → layout → property is what EstatisticaGravadaPelaTelaComUmExame expects the
        ' form to derive.
        vLaudo = CInt(Valor("insert into tbexameslaudos (idexame, descricao, tipoleiaute) values (@e, @d, 0); select last_insert_id()", New MySqlParameter("@e", vExame), New MySqlParameter("@d", Nome("LEIAUTE"))))
        vPropriedade = CInt(Valor("insert into tbexameslaudospropriedades (idexamelaudo, descricao, ordemimpressao) values (@l, 'GLICOSE', 1); select last_insert_id()", New MySqlParameter("@l", vLaudo)))
        vEspecie = Insere("insert into tbespecies (descricao, tipo) values (@d, 0)", "DINHEIRO")
        vReceita = Insere("insert into tbcodcontabil (descricao, tipo, contacontabil) values (@d, 1, '')", "RECEITA")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Cash movements go first because they are found through the receivable rows' idcc; once
        ' tbcontacorrente is emptied the subquery would match nothing.
        cDados.ExecutarComando("delete from tbcaixamovimento where idcc in (select idcc from tbcontacorrente where idpessoa = @c and tipo = 'R')", New MySqlParameter("@c", vCliente))
        cDados.ExecutarComando("delete from tbcontacorrente where idpessoa = @c and tipo = 'R'", New MySqlParameter("@c", vCliente))
        ' Children are removed before parents: released layouts of the order, then order exams,
        ' then the orders of the test client.
        cDados.ExecutarComando("delete from tbpedidosexameslaudos where idexamelaudo = @l; delete from tbpedidosexames where idexame = @x; delete from tbpedidos where idcliente = @c",
                               New MySqlParameter("@l", vLaudo), New MySqlParameter("@x", vExame), New MySqlParameter("@c", vCliente))
        ' Price rows and statistic links on the exam go before the layout's properties, then the
        ' layouts themselves.
        cDados.ExecutarComando("delete from tbconveioexamepreco where idexame = @x; delete from tbexamepreco where idexame = @x; delete from tbestatisticaexames where idexame = @x; " &
                               "delete from tbexameslaudospropriedades where idexamelaudo = @l; delete from tbexameslaudos where idexame = @x", New MySqlParameter("@x", vExame), New MySqlParameter("@l", vLaudo))
        ' Each entry is "table.column"; for example "tbconvenios.nome" becomes "delete from
        ' tbconvenios where nome like @s". This removes rows made through forms, whose ids the
        ' test never holds, by names ending in vSufixo.
        For Each t As String In {"tbclientes.nome", "tbexames.descricao", "tbespecies.descricao", "tbcodcontabil.descricao", "tbtabeladeprecos.descricao", "tbrestatisticas.descricao", "tbconvenioplanos.descricao", "tbconvenios.nome"}
            cDados.ExecutarComando("delete from " & t.Split("."c)(0) & " where " & t.Split("."c)(1) & " like @s", New MySqlParameter("@s", "%" & vSufixo))
        Next
    End Sub

    ''' <summary>Clica pBotao e devolve o documento da pré-visualização que ele abre (fechando-a).</summary>
    Private Shared Function Previa(ByVal pBotao As Button) As PrintDocument
        Dim doc As PrintDocument = Nothing
        ' The timer must run before the click: if the preview is shown modally, PerformClick only
        ' returns after it closes, so only a Tick raised meanwhile can grab its Document and close
        ' it.
        Using relogio As New Timer With {.Interval = 50}
            AddHandler relogio.Tick, Sub()
                                         For Each f As PrintPreviewDialog In Application.OpenForms.OfType(Of PrintPreviewDialog).ToList
                                             doc = f.Document
                                             f.Close()
                                         Next
                                     End Sub
            relogio.Start()
            pBotao.PerformClick()
        End Using
        ' Stays Nothing if no PrintPreviewDialog was open at any tick.
        Return doc
    End Function

    ''' <summary>O texto das linhas que as páginas do documento desenham (a tabela da lista que o imprime).</summary>
    Private Shared Function Texto(ByVal doc As PrintDocument) As String
        Dim tudo = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' Among PrintDocument's non-public instance fields, the one typed PrintPageEventHandler
        ' holds the attached PrintPage handler; the first non-null one is taken.
        Dim manipulador As [Delegate] = GetType(PrintDocument).GetFields(tudo).Where(Function(c) c.FieldType Is GetType(PrintPageEventHandler)).Select(Function(c) CType(c.GetValue(doc), [Delegate])).First(Function(d) d IsNot Nothing)
        ' The handler's Target must be a clsImpressaoLista, whose private mTabela holds the rows
        ' it prints; any other target type makes this lookup fail.
        Dim tabela As DataTable = GetType(clsImpressaoLista).GetField("mTabela", tudo).GetValue(manipulador.Target)
        ' Fields join with ";" and rows with " | ", so rows (1, "A") and (2, "B") give "1;A |
        ' 2;B".
        Return String.Join(" | ", tabela.Rows.Cast(Of DataRow).Select(Function(r) String.Join(";", r.ItemArray)))
    End Function

    ' ---------------------------------------------------------------- contas a receber

    <Fact>
    Public Sub ContaAReceberLancadaERecebidaVaiAoCaixa()
        Using msg As New Mensagens
            ' The first form instance is used only to include the account and is disposed before
            ' the database is checked.
            Using f As New frmContasAReceber With {.Tag = "999999"}
                f.Show()
                f.txtcodcliente.Text = CStr(vCliente)
                Escolhe(f.cboCodContabil, Nome("RECEITA"))
                f.mskvencimento.Value = Date.Today.AddDays(5)
                f.mskvalor.Text = FormatNumber(80, 2)
                f.txthistorico.Text = Nome("EXAMES")
                f.cmdIncluir.PerformClick()
            End Using
            Assert.True(msg.Contem("Conta cadastrada com sucesso"), String.Join(" | ", msg.Textos))
            ' Exactly one 'R' row exists for this client because the constructor created the
            ' client for this test instance alone.
            Dim vIdcc As Integer = CInt(Valor("select idcc from tbcontacorrente where idpessoa = @c and tipo = 'R'", New MySqlParameter("@c", vCliente)))

            ' Opening with Tag set to the new idcc loads the saved account; the asserts show name,
            ' value and history came back as entered.
            Using f As New frmContasAReceber With {.Tag = CStr(vIdcc)}
                f.Show()
                Assert.Equal(Nome("CLIENTE"), f.lblNomeRazao.Text)
                Assert.Equal(80D, CDec(f.mskvalor.Text))
                Assert.Equal(Nome("EXAMES"), f.txthistorico.Text)
                ' Pgto fills the paid value with the full amount, 80, before the species is chosen
                ' and Alterar confirms the payment.
                f.cmdPgto.PerformClick()
                Assert.Equal(80D, CDec(f.mskvalorpago.Text))
                Escolhe(f.cboespecie, Nome("DINHEIRO"))
                f.cmdAlterar.PerformClick()
                ' O código só guarda dígitos, também de uma letra minúscula.
                f.txtCodigo.Text = "12a"
                ' The KeyUp handler is called directly with key A, standing for the lowercase
                ' letter just typed.
                Evento(f, "txtCodigo_KeyUp", New KeyEventArgs(Keys.A))
                Assert.Equal("12", f.txtCodigo.Text)
            End Using
            Assert.True(msg.Contem("Conta alterada com sucesso"), String.Join(" | ", msg.Textos))
            Dim c As DataRow = cDados.RetornarDataSet("select * from tbcontacorrente where idcc = @id", New MySqlParameter("@id", vIdcc)).Tables(0).Rows(0)
            Assert.Equal(80D, CDec(c("valorpago")))
            Assert.Equal(Date.Today, CDate(c("datapgamento")))
            ' Single requires exactly one cash movement for the payment, carrying the species and
            ' revenue account chosen on the form.
            Dim m As DataRow = cDados.RetornarDataSet("select * from tbcaixamovimento where idcc = @id", New MySqlParameter("@id", vIdcc)).Tables(0).Rows.Cast(Of DataRow).Single
            Assert.Equal(80D, CDec(m("valor")))
            Assert.Equal("1", m("operacao").ToString)
            Assert.Equal(vEspecie, CInt(m("idespecie")))
            Assert.Equal(vReceita, CInt(m("codcontabil")))
            ' Baixa confirmada com o valor pago apagado: nada vai ao caixa, e o usuário é avisado.
            Using f As New frmContasAReceber With {.Tag = CStr(vIdcc)}
                f.Show()
                f.cmdPgto.PerformClick()
                f.mskvalorpago.Text = ""
                f.cmdAlterar.PerformClick()
            End Using
            Assert.True(msg.Contem("não foi lançada no caixa"), String.Join(" | ", msg.Textos))
        End Using
    End Sub

    <Fact>
    Public Sub ConsultaDeContasAReceberListaEFiltraPeloCliente()
        ' The account is saved through clnContacorrente rather than a form; text fields left
        ' unused are set to empty strings.
        Dim c As New clnContacorrente With {.tipo = "R", .operacao = "1", .idpessoa = vCliente, .valor = 45, .vencimento = Date.Today.AddDays(3),
            .datadoc = Date.Today, .parcela = 1, .historico = Nome("CONTA"), .referencia = "", .numerodoc = "", .nossonumero = "",
            .banco = "", .numcheque = "", .especie = "", .datalancamento = Date.Today, .horalancamento = "08:00"}
        c.Gravar()
        ' max(idcc) is the row just saved, since only this test instance uses the client.
        Dim vIdcc As Integer = CInt(Valor("select max(idcc) from tbcontacorrente where idpessoa = @c", New MySqlParameter("@c", vCliente)))
        Using msg As New Mensagens, f As New frmConsultaContasAReceber
            f.Show()
            ' Kept as a lambda so the rows can be read again after filtering; the first check is
            ' that the unfiltered list shows the account once.
            Dim linhas = Function() f.Dgv1.Rows.Cast(Of DataGridViewRow).Where(Function(r) CInt(r.Cells("idcc").Value) = vIdcc).ToList
            Assert.Single(linhas())
            f.cmbCampo.Text = "nome"
            f.cmbParam.Text = "Contenha"
            ' Filtering "nome" that contains the suffix leaves only this client's accounts,
            ' because the client name ends with vSufixo.
            f.TxtBusca.Text = vSufixo.Trim
            f.cmdFiltrar.PerformClick()
            Assert.Equal(1, f.Dgv1.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Assert.Equal(Nome("CLIENTE"), f.Dgv1.Rows(0).Cells("cliente").Value)
            Assert.Equal(vIdcc, CInt(f.Dgv1.Rows(0).Cells("idcc").Value))
        End Using
    End Sub

    ' ---------------------------------------------------------------- SMS aos clientes com resultados liberados

    <Fact>
    Public Sub EnvioDeSMSChegaAoClienteLiberado()
        ' An order with the exam and a layout released today makes the client one of those with
        ' released results.
        Dim vPedido As Integer = CInt(Valor("insert into tbpedidos (idcliente, data, idrequisitante) values (@c, curdate(), 0); select last_insert_id()", New MySqlParameter("@c", vCliente)))
        Dim vPedidoExame As Integer = CInt(Valor("insert into tbpedidosexames (idpedido, idexame) values (@p, @x); select last_insert_id()", New MySqlParameter("@p", vPedido), New MySqlParameter("@x", vExame)))
        cDados.ExecutarComando("insert into tbpedidosexameslaudos (idpedidoexame, idexamelaudo, dataliberacao) values (@pe, @l, curdate())", New MySqlParameter("@pe", vPedidoExame), New MySqlParameter("@l", vLaudo))
        ' The current method is kept so Finally can put it back even when an assertion fails.
        Dim vMetodo As Object = Valor("select metodoenviosms from tbparametros where idparametro = 1")
        cDados.ExecutarComando("update tbparametros set metodoenviosms = 2 where idparametro = 1")   ' SMSLegal: sem chave
        Dim endereco As New Uri(Global.Jalnenex.My.MySettings.Default.EnderecoSMSLegal)
        Try
            Using servico As New SmsGateway(endereco.GetLeftPart(UriPartial.Authority) & "/"), msg As New Mensagens, f As New frmEnvioSMS
                f.Show()
                f.cmdPesquisar.PerformClick()
                ' Every other client's row is unticked, so only the test client can receive a
                ' message.
                For Each r As DataGridViewRow In f.Dgv1.Rows   ' só o cliente do teste fica marcado
                    r.Cells("enviar").Value = CInt(r.Cells("idcliente").Value) = vCliente
                Next
                f.cmdEnviar.PerformClick()
                Assert.Equal("1 SMS enviado(s)", f.lblstatus.Text)
                ' Single requires exactly one request to reach the gateway.
                Dim pedido As Specialized.NameValueCollection = servico.Pedidos.Single
                ' All values of every key are flattened, so the asserts hold whatever the
                ' parameter names are.
                Dim valores = pedido.AllKeys.SelectMany(Function(k) pedido.GetValues(k))
                Assert.Contains(valores, Function(v) v.Contains("11987654321"))
                Assert.Contains(valores, Function(v) v.Contains("Seus resultados de exames estao prontos"))
            End Using
        Finally
            cDados.ExecutarComando("update tbparametros set metodoenviosms = @m where idparametro = 1", New MySqlParameter("@m", vMetodo))
        End Try
    End Sub

    ' ---------------------------------------------------------------- tabela de preços e impressões

    <Fact>
    Public Sub TabelaDePrecosGravadaComPrecoDeExame()
        Using msg As New Mensagens, f As New frmTabeladeprecos
            f.Show()
            ' Controls.Find searches nested containers too; Single fails unless exactly one
            ' control has that name.
            f.Controls.Find("txtdescricao", True).Single.Text = Nome("TABELA")
            f.cmdGravar.PerformClick()
            Assert.True(msg.Contem("Registro gravado com sucesso"), String.Join(" | ", msg.Textos))
            ' After Gravar the code box holds the new table id, used below to look up the saved
            ' row.
            Dim vId As Integer = CInt(f.txtCodigo.Text)
            Assert.Equal(Nome("TABELA"), Valor("select descricao from tbtabeladeprecos where idtabeladeprecos = @id", New MySqlParameter("@id", vId)))

            ' The combo takes the exam id as its value, so the item points at the constructor's
            ' exam.
            CType(f.Controls.Find("cboidexame", True).Single, ComboBox).SelectedValue = vExame
            f.Controls.Find("txtqtdch", True).Single.Text = "10"
            f.Controls.Find("txtvalorreal", True).Single.Text = FormatNumber(25.5, 2)
            f.cmdAdicionarItem.PerformClick()
            Assert.Equal(1, f.grdDetalhe.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            Dim item As DataRow = cDados.RetornarDataSet("select * from tbexamepreco where idtabeladeprecos = @id", New MySqlParameter("@id", vId)).Tables(0).Rows.Cast(Of DataRow).Single
            Assert.Equal(vExame, CInt(item("idexame")))
            Assert.Equal(25.5D, CDec(item("valorreal")))
            Assert.Equal(10D, CDec(item("qtdch")))
            ' O exame incluído de novo com outro valor muda o preço dele na tabela, que vale sem datas de vigência.
            CType(f.Controls.Find("cboidexame", True).Single, ComboBox).SelectedValue = vExame
            f.Controls.Find("txtvalorreal", True).Single.Text = FormatNumber(30, 2)
            f.cmdAdicionarItem.PerformClick()
            ' BuscarPreco by table and exam finding one row shows the second inclusion replaced
            ' the price instead of adding a row.
            Dim p As New clnExamepreco
            p.BuscarPreco("idtabeladeprecos", vId, vExame)
            Assert.Equal(1, p.NumRegistros)
            Assert.Equal(30D, CDec(p.valorreal))
            Assert.True(CBool(p.emvigencia))
        End Using
    End Sub

    <Fact>
    Public Sub ImpressaoDaTabelaDePrecosEDasTabelasListaAsLinhas()
        Dim vTabela As Integer = Insere("insert into tbtabeladeprecos (descricao) values (@d)", "TABELA")
        Dim vConvenio As Integer = Insere("insert into tbconvenios (nome) values (@d)", "CONVENIO")
        ' The plan pays 80%, so the 50 price inserted next should give a covenant total of 40 (50
        ' × 0.8) in the report.
        cDados.ExecutarComando("insert into tbconvenioplanos (descricao, idconvenio, percentualpagoconvenio) values (@d, @c, 80)", New MySqlParameter("@d", Nome("PLANO")), New MySqlParameter("@c", vConvenio))
        Dim vPreco As Integer = CInt(Valor("insert into tbexamepreco (idexame, idtabeladeprecos, qtdch, valorreal) values (@x, @t, 10, 50); select last_insert_id()", New MySqlParameter("@x", vExame), New MySqlParameter("@t", vTabela)))
        ' naocobre = 0 marks the exam as covered by the covenant.
        cDados.ExecutarComando("insert into tbconveioexamepreco (idconvenio, idexamepreco, idexame, naocobre) values (@c, @p, @x, 0)", New MySqlParameter("@c", vConvenio), New MySqlParameter("@p", vPreco), New MySqlParameter("@x", vExame))

        ' A tabela escolhida, e depois TODOS, no relatório rel_tabprecos de frmImp, com a parte do convênio (80%) do exame.
        Using msg As New Mensagens, f As New frmImpTabelaDePrecos
            f.Show()
            For Each vEscolha As String In {Nome("TABELA"), "TODOS"}
                Escolhe(f.cboidtabeladeprecos, vEscolha)
                ' The first lambda clicks Imprimir; the second receives the opened frmImp and
                ' checks its report.
                NoDialogo(Of frmImp)(Sub() f.cmdImprimir.PerformClick(),
                    Sub(imp)
                        ' The report viewer's first Label starts with the report file name
                        ' followed by a space.
                        Assert.StartsWith("rel_tabprecos.rdlc ", imp.ReportViewer1.Controls.OfType(Of Label).First.Text)
                        Dim vLinhas = imp.ReportViewer1.Controls.OfType(Of DataGridView).First.Rows.Cast(Of DataGridViewRow)
                        Assert.Equal(40D, CDec(vLinhas.Single(Function(r) CStr(r.Cells("exame").Value) = Nome("EXAME")).Cells("totalconvenio").Value))
                        Assert.True(vEscolha = "TODOS" OrElse vLinhas.All(Function(r) CStr(r.Cells("descpreco").Value) = vEscolha))
                    End Sub)
            Next
        End Using
        Descarta("frmImp")
        Using msg As New Mensagens, f As New frmImpTabelas
            f.Show()
            Escolhe(f.cboTabela, "Tabelas de preços")
            ' Previa clicks Imprimir and hands back the previewed document after closing the
            ' preview.
            Dim doc As PrintDocument = Previa(f.cmdImprimir)
            Assert.True(Paginas(doc) >= 1)
            Assert.Contains(Nome("TABELA"), Texto(doc))
        End Using
    End Sub

    ' ---------------------------------------------------------------- estatísticas e registro

    <Fact>
    Public Sub EstatisticaGravadaPelaTelaComUmExame()
        Using msg As New Mensagens, f As New frmRestatisticas
            f.Show()
            ' Add saves the header, after which the code box holds the new statistic id.
            f.cmdIncluir.PerformClick()
            f.txtdescricao.Text = Nome("ESTATISTICA")
            f.cmdAdd.PerformClick()
            Assert.True(msg.Contem("Estatística gravada"), String.Join(" | ", msg.Textos))
            Dim vId As Integer = CInt(f.txtCodigo.Text)
            ' Only the exam and a label are entered; the asserts below show the form took the
            ' exam's one layout and its one property on its own.
            f.cboidexame.SelectedValue = vExame
            f.txtrotulo.Text = "GLI"
            f.btnAddExame.PerformClick()
            Dim e As DataRow = cDados.RetornarDataSet("select * from tbestatisticaexames where idestatistica = @id", New MySqlParameter("@id", vId)).Tables(0).Rows.Cast(Of DataRow).Single
            Assert.Equal(vLaudo, CInt(e("idexamelaudo")))
            Assert.Equal(vPropriedade, CInt(e("idexamelaudopropriedade_imprimir")))
            Assert.Equal("GLI", e("rotulo"))
            Assert.Equal(Nome("ESTATISTICA"), Valor("select descricao from tbrestatisticas where idestatistica = @id", New MySqlParameter("@id", vId)))
            Assert.Equal(1, f.dgvExames.Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
        End Using
    End Sub

    <Fact>
    Public Sub ChaveDigitadaNoRegistroEGravadaMasALicencaNaoConfere()
        ' The parameter row and the global name, key and validity are saved before the Try, so
        ' Finally can restore both the database and memory.
        Dim p As DataRow = cDados.RetornarDataSet("select nomerazao, chaveproduto from tbparametros where idparametro = 1").Tables(0).Rows(0)
        Dim vNome As String = vNomeRazao, vChave As String = vLicenca, vValidade As String = vValidadeCopia
        Try
            Using msg As New Mensagens, f As New frmRegistro
                f.Show()
                f.txtnomerazao.Text = "LABORATORIO TESTE"
                f.txtchaveproduto.Text = "ABCD-1234-EFGH-5678"
                f.cmdRegistrar.PerformClick()
                Assert.True(msg.Contem("Registro gravado"), String.Join(" | ", msg.Textos))
            End Using
            Assert.Equal("ABCD-1234-EFGH-5678", Valor("select chaveproduto from tbparametros where idparametro = 1"))
            Dim vRazao As String = "", vVal As String = ""
            ' checaLicenca fails on the made-up key but still fills vRazao with the stored name.
            Assert.False(checaLicenca(vRazao, vVal))
            Assert.Equal("LABORATORIO TESTE", vRazao)
        Finally
            cDados.ExecutarComando("update tbparametros set nomerazao = @n, chaveproduto = @c where idparametro = 1", New MySqlParameter("@n", p("nomerazao")), New MySqlParameter("@c", p("chaveproduto")))
            ' The globals go back too, so later tests see the license state they had before.
            vNomeRazao = vNome : vLicenca = vChave : vValidadeCopia = vValidade
        End Try
    End Sub

End Class
