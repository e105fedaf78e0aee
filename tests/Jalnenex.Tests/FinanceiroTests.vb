Imports System.Reflection
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' Financeiro: contas a pagar (lançar, pagar com juros e multa, repetir, consultar), caixa (abertura,
''' lançamento manual, fechamento) e um cadastro (bancos). Cada teste cria o seu fornecedor, espécie, código
''' contábil e posto de coleta, de nomes únicos, e os apaga ao fim.
''' </summary>
<Collection("Banco")>
Public Class FinanceiroTests
    Inherits ComNomesUnicos
    Implements IDisposable

    ''' <summary>
    ''' Ids of the fixture rows; vReceita is checked against the manual cash entry and vPosto scopes
    ''' all the caixa rows.
    ''' </summary>
    Private ReadOnly vFornecedor, vReceita, vPosto As Integer

    Public Sub New(banco As BancoDeTeste)
        ' The base class supplies vSufixo, Nome and Insere; the labels given to Insere are later
        ' passed to Nome to pick these rows in combo boxes.
        MyBase.New("P6")
        EntraComoAdmin()
        vFornecedor = Insere("insert into tbfornecedores (nomerazao) values (@d)", "FORNECEDOR")
        Insere("insert into tbespecies (descricao, tipo) values (@d, 0)", "DINHEIRO")
        vReceita = Insere("insert into tbcodcontabil (descricao, tipo, contacontabil) values (@d, 1, '')", "RECEITA")
        vPosto = Insere("insert into tbpostosdecoleta (descricao, ativo) values (@d, -1)", "POSTO")
    End Sub

    ''' <summary>
    ''' xUnit disposes each test instance, so this cleanup runs after every test. Movements go
    ''' first, matched by posto or by the fornecedor's accounts through idcc, then accounts, then
    ''' caixas.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        cDados.ExecutarComando("delete from tbcaixamovimento where idpostodecoleta = @p or idcc in (select idcc from tbcontacorrente where idpessoa = @f)", New MySqlParameter("@p", vPosto), New MySqlParameter("@f", vFornecedor))
        cDados.ExecutarComando("delete from tbcontacorrente where idpessoa = @f", New MySqlParameter("@f", vFornecedor))
        cDados.ExecutarComando("delete from tbcaixa where idpostodecoleta = @p", New MySqlParameter("@p", vPosto))
        ' Fixture names end with vSufixo, so like '%' & vSufixo removes only this instance's rows;
        ' tbfornecedores keeps its name in nomerazao, the others in descricao.
        For Each t As String In {"tbfornecedores", "tbespecies", "tbcodcontabil", "tbpostosdecoleta", "tbbancos"}
            cDados.ExecutarComando("delete from " & t & " where " & If(t = "tbfornecedores", "nomerazao", "descricao") & " like @s", New MySqlParameter("@s", "%" & vSufixo))
        Next
    End Sub

    ''' <summary>Como o usuário digitando pDigitos no campo (o KeyUp da tela formata e calcula).</summary>
    Private Shared Sub Digita(ByVal pCampo As Control, ByVal pDigitos As String)
        ' Setting Text raises no key event. The protected Control.OnKeyUp is called by reflection
        ' so the form's KeyUp handlers format and recompute as after real typing; the key itself
        ' is an arbitrary digit.
        pCampo.Text = pDigitos
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pCampo, {New KeyEventArgs(Keys.D0)})
    End Sub

    ''' <summary>Conta a pagar do fornecedor do teste, gravada pela classe da tela.</summary>
    Private Function NovaConta(ByVal pVencimento As Date, ByVal pValor As Decimal) As Integer
        ' The account is saved through clnContacorrente like the screen saves it; its text fields
        ' are given empty strings rather than left unset.
        Dim c As New clnContacorrente With {.tipo = "P", .operacao = "0", .idpessoa = vFornecedor, .valor = pValor, .vencimento = pVencimento,
            .datadoc = pVencimento, .parcela = 1, .historico = "CONTA" & vSufixo, .referencia = "", .numerodoc = "", .nossonumero = "",
            .banco = "", .numcheque = "", .especie = "", .datalancamento = Date.Today, .horalancamento = "08:00"}
        c.Gravar()
        ' Each test has its own fornecedor, so the highest idcc of that fornecedor is the account
        ' just saved.
        Return CInt(Valor("select max(idcc) from tbcontacorrente where idpessoa = @f", New MySqlParameter("@f", vFornecedor)))
    End Function

    ''' <summary>
    ''' Rows(0) throws if the account no longer exists.
    ''' </summary>
    Private Function Conta(ByVal pIdcc As Integer) As DataRow
        Return cDados.RetornarDataSet("select * from tbcontacorrente where idcc = @id", New MySqlParameter("@id", pIdcc)).Tables(0).Rows(0)
    End Function

    ' ---------------------------------------------------------------- contas a pagar

    <Fact>
    Public Sub ContaAPagarLancadaEPagaEmAtrasoComJurosEMultaVaiAoCaixa()
        ' One Mensagens collects the messages from both screens, so the second check also sees the
        ' first screen's texts.
        Using msg As New Mensagens
            ' Nova conta, como a consulta a abre (código 999999).
            Using f As New frmContasAPagar With {.Tag = "999999"}
                f.Show()
                Escolhe(f.cbocodfornecedor, Nome("FORNECEDOR"))
                ' The due date is 10 days back, so the payment below is late and the fees apply.
                f.mskvencimento.Value = Date.Today.AddDays(-10)
                ' FormatNumber writes the decimal separator of the machine's language, as the user
                ' would type it.
                f.mskvalor.Text = FormatNumber(100, 2)
                f.cmdIncluir.PerformClick()
            End Using
            Assert.True(msg.Contem("Conta cadastrada com sucesso"), String.Join(" | ", msg.Textos))
            ' CInt needs exactly the one payable account just added by the screen.
            Dim vIdcc As Integer = CInt(Valor("select idcc from tbcontacorrente where idpessoa = @f and tipo = 'P'", New MySqlParameter("@f", vFornecedor)))

            ' Pagamento hoje, 10 dias depois do vencimento: com o painel de pagamento aberto, as taxas digitadas dão juros de
            ' 3% ao mês por dia (1,00) e multa de 2% (2,00); o valor pago apagado, Soma o enche com o total.
            Using f As New frmContasAPagar With {.Tag = CStr(vIdcc)}
                f.Show()
                ' The payment panel must be open before the rates are typed. Worked example: "300"
                ' becomes 3,00%, so interest is 100 × 3% ÷ 30 × 10 days = 1,00; "200" gives a 2%
                ' fine = 2,00; total 103.
                f.cmdPgto.PerformClick()
                Digita(f.mskjurosperc, "300")
                Digita(f.mskmultaperc, "200")
                ' O total já inclui a multa assim que ela é digitada, como nos juros e no desconto.
                Assert.Equal(103D, CDec(f.lblMontante.Text))
                ' With valor pago cleared, Soma must fill it from the same total, leaving 103.
                f.mskvalorpago.Text = ""
                f.btnSoma.PerformClick()
                Assert.Equal(103D, CDec(f.lblMontante.Text))
                Escolhe(f.cboespecie, Nome("DINHEIRO"))
                ' Saving with the payment data records interest, fine, amount paid and today's
                ' date, and sends the payment to the caixa.
                f.cmdAlterar.PerformClick()
            End Using
            Assert.True(msg.Contem("Conta alterada com sucesso"), String.Join(" | ", msg.Textos))
            Dim c As DataRow = Conta(vIdcc)
            Assert.Equal(1D, CDec(c("juros")))
            Assert.Equal(2D, CDec(c("multa")))
            Assert.Equal(103D, CDec(c("valorpago")))
            Assert.Equal(Date.Today, CDate(c("datapgamento")))
            ' Single requires exactly one caixa movement for the account, carrying the full 103
            ' with operacao "0" and especie "DI".
            Dim m As DataRow = cDados.RetornarDataSet("select * from tbcaixamovimento where idcc = @id", New MySqlParameter("@id", vIdcc)).Tables(0).Rows.Cast(Of DataRow).Single
            Assert.Equal(103D, CDec(m("valor")))
            Assert.Equal("0", m("operacao"))
            Assert.Equal("DI", m("especie"))
        End Using
    End Sub

    ''' <summary>
    ''' A new account with neither fornecedor nor value gets both messages from one click; with only
    ''' the fornecedor chosen it is still refused, and no account is saved.
    ''' </summary>
    <Fact>
    Public Sub ContaAPagarSemFornecedorNemValorERecusada()
        Using msg As New Mensagens, f As New frmContasAPagar With {.Tag = "999999"}
            f.Show()
            f.cmdIncluir.PerformClick()
            Assert.True(msg.Contem("Informe o fornecedor") AndAlso msg.Contem("Informe o valor da conta"), String.Join(" | ", msg.Textos))
            Escolhe(f.cbocodfornecedor, Nome("FORNECEDOR"))
            f.cmdIncluir.PerformClick()
        End Using
        Assert.Null(Valor("select idcc from tbcontacorrente where idpessoa = @f", New MySqlParameter("@f", vFornecedor)))
    End Sub

    ''' <summary>
    ''' Paying on the due date: the rates are typed, but Soma warns that the debt is not yet due and
    ''' keeps interest and fine at 0, so the total stays 100.
    ''' </summary>
    <Fact>
    Public Sub PagamentoNoDiaDoVencimentoNaoCobraJurosNemMulta()
        Dim vIdcc As Integer = NovaConta(Date.Today, 100)
        Using msg As New Mensagens, f As New frmContasAPagar With {.Tag = CStr(vIdcc)}
            f.Show()
            f.cmdPgto.PerformClick()
            Digita(f.mskjurosperc, "300")
            Digita(f.mskmultaperc, "200")
            f.btnSoma.PerformClick()
            Assert.True(msg.Contem("Débito ainda não está vencido"), String.Join(" | ", msg.Textos))
            Assert.Equal(0D, CDec(f.mskjuros.Text))
            Assert.Equal(0D, CDec(f.mskmulta.Text))
            Assert.Equal(100D, CDec(f.lblMontante.Text))
        End Using
    End Sub

    ''' <summary>
    ''' A fixed date of 15 Jan 2030 makes the month steps predictable: two repetitions add
    ''' installments 2 and 3, due 15 Feb and 15 Mar, with references 02/2030 and 03/2030 and the
    ''' same value of 80.
    ''' </summary>
    <Fact>
    Public Sub ContaRepetidaGeraAsParcelasSeguintesMesAMes()
        Dim vIdcc As Integer = NovaConta(New Date(2030, 1, 15), 80)
        Using msg As New Mensagens, f As New frmRepetirConta
            ' Como o botão Clonar da tela de contas a pagar a abre.
            f.lbltipo.Text = "P"
            f.lblIdcc.Text = CStr(vIdcc)
            f.Show()
            ' An empty quantity must be refused before any account is generated.
            f.mskquantidade.Text = ""
            f.cmdGerar.PerformClick()
            Assert.True(msg.Contem("Informe quantas vezes"))
            f.mskquantidade.Text = "02"
            f.cmdGerar.PerformClick()
            Assert.True(msg.Contem("Conta repetida 2 vez(es)"), String.Join(" | ", msg.Textos))
        End Using
        Dim ds As DataSet = cDados.RetornarDataSet("select parcela, vencimento, referencia, valor from tbcontacorrente where idpessoa = @f and tipo = 'P' order by parcela", New MySqlParameter("@f", vFornecedor))
        Assert.Equal(3, ds.Tables(0).Rows.Count)
        Dim p2 As DataRow = ds.Tables(0).Rows(1), p3 As DataRow = ds.Tables(0).Rows(2)
        Assert.Equal({2, 3}, {CInt(p2("parcela")), CInt(p3("parcela"))})
        Assert.Equal({New Date(2030, 2, 15), New Date(2030, 3, 15)}, {CDate(p2("vencimento")), CDate(p3("vencimento"))})
        Assert.Equal({"02/2030", "03/2030"}, {p2("referencia").ToString, p3("referencia").ToString})
        Assert.Equal(80D, CDec(p3("valor")))
    End Sub

    ''' <summary>
    ''' Two accounts for the fornecedor: one due in 3 days and one 400 days overdue. Only the first
    ''' lies inside the one-year-each-way window of the search, so the grid shows one row.
    ''' </summary>
    <Fact>
    Public Sub ConsultaDeContasAPagarAchaAsContasDoFornecedor()
        Dim vIdcc As Integer = NovaConta(Date.Today.AddDays(3), 55)
        NovaConta(Date.Today.AddDays(-400), 1)
        Using msg As New Mensagens, f As New frmConsultaContasAPagar
            f.Show()
            f.TxtBusca.Text = Nome("FORNECEDOR")
            f.cmdFiltrar.PerformClick()
            ' Só a conta do fornecedor dentro do período de vencimento (um ano para trás e para a frente).
            Assert.Equal(1, f.Dgv1.Rows.Count)
            Assert.Equal(vIdcc, CInt(f.Dgv1.Rows(0).Cells("idcc").Value))
        End Using
    End Sub

    ' ---------------------------------------------------------------- caixa

    Private Sub AbreCaixa(ByVal pData As Date, ByVal pDinheiro As Decimal)
        ' Opens a caixa directly, with only cash in the initial balance and the total equal to it;
        ' no closing date means it is still open.
        cDados.ExecutarComando("insert into tbcaixa (numerocaixa, idpostodecoleta, dataabertura, saldoinicialdinheiro, saldoinicialcheque, saldoinicialoutros, saldoinicialtotal) values ('01', @p, @d, @v, 0, 0, @v)",
                               New MySqlParameter("@p", vPosto), New MySqlParameter("@d", pData), New MySqlParameter("@v", pDinheiro))
    End Sub

    ''' <summary>
    ''' The caixa of the day before is closed with a final balance of 150. The opening screen
    ''' proposes 150 in cash, and cheque "2000" becomes 20,00, so the total is 150 + 20 = 170, which
    ''' is what gets saved.
    ''' </summary>
    <Fact>
    Public Sub AberturaPropoeOSaldoFinalDoCaixaAnteriorEGravaOInicial()
        Dim vDia As New Date(2001, 3, 6)
        AbreCaixa(vDia.AddDays(-1), 10)
        cDados.ExecutarComando("update tbcaixa set datafechamento = @d, saldofinaldinheiro = 150, saldofinalcheque = 0, saldofinaloutros = 0, saldofinaltotal = 150 where idpostodecoleta = @p",
                               New MySqlParameter("@d", vDia.AddDays(-1)), New MySqlParameter("@p", vPosto))
        Using msg As New Mensagens, f As New frmcaixaabertura
            f.Show()
            Escolhe(f.cboidpostodecoleta, Nome("POSTO"))
            f.dtpdataabertura.Value = vDia
            Assert.Equal("Caixa ainda não aberto", f.lblsituacao.Text)
            Assert.Equal(150D, CDec(f.msksaldoinicialdinheiro.Text))
            Digita(f.msksaldoinicialcheque, "2000")
            Assert.Equal(170D, CDec(f.lblsaldoinicialtotal.Text))
            f.cmdAbrir.PerformClick()
            Assert.True(msg.Contem("Caixa aberto"), String.Join(" | ", msg.Textos))
            ' After opening, the Abrir button is disabled, so the same caixa cannot be opened
            ' twice from this screen.
            Assert.False(f.cmdAbrir.Enabled)
        End Using
        Dim c As DataRow = cDados.RetornarDataSet("select * from tbcaixa where idpostodecoleta = @p and dataabertura = @d", New MySqlParameter("@p", vPosto), New MySqlParameter("@d", vDia)).Tables(0).Rows.Cast(Of DataRow).Single
        Assert.Equal(150D, CDec(c("saldoinicialdinheiro")))
        Assert.Equal(20D, CDec(c("saldoinicialcheque")))
        Assert.Equal(170D, CDec(c("saldoinicialtotal")))
        ' The new caixa is still open, so its closing date is null.
        Assert.True(IsDBNull(c("datafechamento")))
    End Sub

    <Fact>
    Public Sub LancamentoManualSoEntraComOCaixaAbertoEComOsCampos()
        Dim vDia As New Date(2001, 4, 10)
        ' count(*) comes back as an integer object, so CLng is used before comparing with 0L.
        Dim vContar As Func(Of Object) = Function() Valor("select count(*) from tbcaixamovimento where idpostodecoleta = @p", New MySqlParameter("@p", vPosto))
        Using msg As New Mensagens, f As New frmcaixamovimento
            f.Show()
            Escolhe(f.cboidpostodecoleta, Nome("POSTO"))
            f.dtpdatamovimento.Value = vDia
            ' All fields are filled before any caixa exists for the day, so the first attempt
            ' fails only for the closed caixa.
            f.cmdAdd.PerformClick()
            Escolhe(f.cbooperacao, "1 - Entrada")
            Escolhe(f.cbocodcontabil, Nome("RECEITA"))
            Escolhe(f.cboespecie, Nome("DINHEIRO"))
            f.mskvalor.Text = FormatNumber(50, 2)
            f.txthistorico.Text = "ENTRADA MANUAL"
            f.cmdIncluir.PerformClick()
            Assert.True(msg.Contem("O caixa deste dia não está aberto"), String.Join(" | ", msg.Textos))
            Assert.Equal(0L, CLng(vContar()))

            ' Once the caixa is opened with 100, an empty value is the only remaining reason to
            ' refuse.
            AbreCaixa(vDia, 100)
            f.mskvalor.Text = ""
            f.cmdIncluir.PerformClick()
            Assert.True(msg.Contem("Informe o valor"), String.Join(" | ", msg.Textos))
            Assert.Equal(0L, CLng(vContar()))

            f.mskvalor.Text = FormatNumber(50, 2)
            f.cmdIncluir.PerformClick()
            ' The accepted entry updates the totals: entries 50, and cash 100 + 50 = 150.
            Assert.Equal(50D, CDec(f.lblentradas.Text))
            Assert.Equal(150D, CDec(f.lblSaldoFinalDinheiro.Text))
        End Using
        Dim m As DataRow = cDados.RetornarDataSet("select * from tbcaixamovimento where idpostodecoleta = @p", New MySqlParameter("@p", vPosto)).Tables(0).Rows.Cast(Of DataRow).Single
        Assert.Equal(vDia, CDate(m("datamovimento")))
        Assert.Equal("1", m("operacao"))
        Assert.Equal(vReceita, CInt(m("codcontabil")))
        Assert.Equal("DI", m("especie"))
        Assert.Equal(50D, CDec(m("valor")))
    End Sub

    ''' <summary>
    ''' Four movements: cash in 50, cash out 20, cheque in 30, and a reversed cash entry of 999.
    ''' Without the reversal, entries are 50 + 30 = 80, exits 20, cash 100 + 50 − 20 = 130, cheque
    ''' 30, total 160.
    ''' </summary>
    <Fact>
    Public Sub FechamentoSomaEntradasESaidasPorEspecieSemOsEstornos()
        Dim vDia As New Date(2001, 5, 20)
        AbreCaixa(vDia, 100)
        For Each mv In {({"1", "DI", "50", "0"}), ({"0", "DI", "20", "0"}), ({"1", "CH", "30", "0"}), ({"1", "DI", "999", "1"})}
            cDados.ExecutarComando("insert into tbcaixamovimento (datamovimento, operacao, especie, valor, estornado, idpostodecoleta) values (@d, @o, @e, @v, @x, @p)",
                                   New MySqlParameter("@d", vDia), New MySqlParameter("@o", mv(0)), New MySqlParameter("@e", mv(1)),
                                   New MySqlParameter("@v", CDec(mv(2))), New MySqlParameter("@x", CInt(mv(3))), New MySqlParameter("@p", vPosto))
        Next
        Using msg As New Mensagens, f As New frmcaixafechamento
            f.Show()
            Escolhe(f.cboidpostodecoleta, Nome("POSTO"))
            f.dtpdataabertura.Value = vDia
            Assert.Equal(80D, CDec(f.lbltotalentradas.Text))
            Assert.Equal(20D, CDec(f.lbltotalsaidas.Text))
            Assert.Equal(130D, CDec(f.msksaldofinaldinheiro.Text))
            Assert.Equal(30D, CDec(f.msksaldofinalcheque.Text))
            f.cmdFechar.PerformClick()
            Assert.True(msg.Contem("Caixa fechado"), String.Join(" | ", msg.Textos))
            Assert.False(f.cmdFechar.Enabled)
        End Using
        Dim c As DataRow = cDados.RetornarDataSet("select * from tbcaixa where idpostodecoleta = @p", New MySqlParameter("@p", vPosto)).Tables(0).Rows(0)
        ' The closing date saved is today's date, not the caixa's day.
        Assert.Equal(Date.Today, CDate(c("datafechamento")))
        Assert.Equal(130D, CDec(c("saldofinaldinheiro")))
        Assert.Equal(160D, CDec(c("saldofinaltotal")))
    End Sub

    ' ---------------------------------------------------------------- cadastros

    <Fact>
    Public Sub BancoGravadoPelaTelaESemDescricaoRecusado()
        Using msg As New Mensagens, f As New frmBancos
            f.Show()
            f.cmdIncluir.PerformClick()
            ' The fields live in pnlCampos and are found by name; only the number is filled, so
            ' the first save must be refused.
            f.pnlCampos.Controls("txtnumbanco").Text = "999"
            f.cmdGravar.PerformClick()
            Assert.True(msg.Contem("Informe Descrição"))
            ' The refused save left no bank row with this number and the test suffix.
            Assert.Null(Valor("select idbanco from tbbancos where numbanco = '999' and descricao like @s", New MySqlParameter("@s", "%" & vSufixo)))
            f.pnlCampos.Controls("txtdescricao").Text = Nome("BANCO")
            f.cmdGravar.PerformClick()
        End Using
        Dim b As New clnBancos
        b.Buscar("descricao", Nome("BANCO"))
        ' NumRegistros is compared as a Double.
        Assert.Equal(1.0, b.NumRegistros)
        Assert.Equal("999", b.numbanco)
    End Sub

    <Fact>
    Public Sub FornecedorNovoGravadoPelaTelaComCnpjValido()
        ' A new supplier shows "<AUT>" as its code. The test expects CNPJ 11222333000180 to be
        ' refused with nothing saved, and 11222333000181 to be accepted and stored exactly as
        ' typed.
        Using msg As New Mensagens, f As New frmFornecedores
            f.Show()
            f.cmdAdd.PerformClick()
            Assert.Equal("<AUT>", f.txtcodigo.Text)
            f.txtNomeRazao.Text = Nome("FORNECEDOR NOVO")
            f.mskCNPJ.Text = "11222333000180"
            f.txtTelefoneGeral.Text = "1133334444"
            f.cmdIncluir.PerformClick()
            Assert.Null(Valor("select idfornecedor from tbfornecedores where nomerazao = @n", New MySqlParameter("@n", Nome("FORNECEDOR NOVO"))))
            f.mskCNPJ.Text = "11222333000181"
            f.cmdIncluir.PerformClick()
        End Using
        Assert.Equal("11222333000181", Valor("select cnpj from tbfornecedores where nomerazao = @n", New MySqlParameter("@n", Nome("FORNECEDOR NOVO"))))
    End Sub

End Class
