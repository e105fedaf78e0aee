Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' Digitação e impressão de resultados pela tela de resultados: o valor de um campo de tamanho com casas decimais e a
''' impressão com a pasta de exportação dos parâmetros. Os registros têm nomes únicos e são apagados ao fim.
''' </summary>
<Collection("Banco")>
Public Class DigitacaoEImpressaoTests
    Inherits ComLimpeza

    Private ReadOnly vSufixo As String = " LI" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper
    Private ReadOnly vPosto, vCliente, vTabela, vConvenio, vMaterial As Integer

    Public Sub New(banco As BancoDeTeste)
        EntraComoAdmin()
        ' Como no login: a estação entra (checagem de licenças da digitação) e os parâmetros são lidos.
        chechaestacao(True)
        carregaparametros()
        vPosto = Insere("tbpostosdecoleta", "idpostodecoleta", "descricao, ativo", "'POSTO" & vSufixo & "', -1")
        vTabela = Insere("tbtabeladeprecos", "idtabeladeprecos", "descricao", "'TABELA" & vSufixo & "'")
        vConvenio = Insere("tbconvenios", "idconvenio", "nome, idtabeladeprecos, tipovalor", "'CONVENIO" & vSufixo & "', " & vTabela & ", 0")
        vCliente = Insere("tbclientes", "idcliente", "nome, sexo, vet, idconvenio", "'PACIENTE" & vSufixo & "', 1, 0, " & vConvenio)
        vMaterial = Insere("tbmateriais", "idmaterial", "descricao", "'SANGUE" & vSufixo & "'")
    End Sub

    ''' <summary>Pedido com um exame coletado hoje, de leiaute com um campo numérico do tamanho dado; devolve o pedido.</summary>
    Private Function Pedido(ByVal pTamanho As Decimal, ByRef pLaudo As Integer) As Integer
        Dim vExame As Integer = Insere("tbexames", "idexame", "descricao, ativo, vet, idmaterial, permiteliberacaoeletronica, cultura, qtdparciais", "'EXAME" & vSufixo & "', -1, 0, " & vMaterial & ", 0, 0, 0")
        Insere("tbexamepreco", "idexamepreco", "idexame, idtabeladeprecos, valorreal, qtdch", vExame & ", " & vTabela & ", 40, 100")
        Dim vLeiaute As Integer = Insere("tbexameslaudos", "idexamelaudo", "descricao, idexame, idmaterial, ativo, tipoleiaute, modelo", "'LEIAUTE" & vSufixo & "', " & vExame & ", " & vMaterial & ", -1, 0, 0")
        ' Campo numérico, gravado como o editor de leiautes o grava.
        Dim vCampo As New clnExameslaudospropriedades With {.idexamelaudo = vLeiaute, .descricao = "GLICOSE" & vSufixo, .tipo = TipoProprieadeLaudo.Campo, .coluna = 1, .linha = 3, .colunavlreferencia = 3,
            .tamanho = pTamanho, .imprimir = 1, .editar = 1, .fontedescricao = "Arial", .fontedado = "Arial", .fonteformula = "Arial", .fontereferencia = "Arial"}
        vCampo.Gravar()
        Apaga("delete from tbexameslaudospropriedades where idexamelaudo = " & vLeiaute)
        Dim vPedido As Integer = Insere("tbpedidos", "idpedido", "idpostodecoleta, idcliente, data, idconvenio, idusuario, qtdexames", vPosto & ", " & vCliente & ", curdate(), " & vConvenio & ", 1, 1")
        Dim vItem As Integer = Insere("tbpedidosexames", "idpedidoexame", "idpedido, idexame, idmaterial, idpostodecoleta, datacoleta, horariocoleta, materialpendente, valoracobrar, valorreal, qtdch, percentualpagoconvenio, enviaremail",
                                      vPedido & ", " & vExame & ", " & vMaterial & ", " & vPosto & ", curdate(), '07:30', 0, 40, 40, 100, 0, 0")
        pLaudo = Insere("tbpedidosexameslaudos", "idpedidoexamelaudo", "idpedidoexame, idexamelaudo, selecionado", vItem & ", " & vLeiaute & ", 0")
        Apaga("delete from tbpedidosexameslaudosresultados where idpedidoexamelaudo = " & pLaudo)
        Return vPedido
    End Function

    ''' <summary>Tela de resultados com o pedido carregado, como ao digitar o código e sair do campo.</summary>
    Private Shared Function Resultados(ByVal pPedido As Integer, Optional ByVal pTag As String = "DIGITACAO") As frmResultados
        Dim f As New frmResultados With {.Tag = pTag}
        f.Show()
        f.txtCodigo.Text = CStr(pPedido)
        Evento(f, "txtCodigo_LostFocus")
        Return f
    End Function

    ''' <summary>Resultado digitado num campo de tamanho 8.2: reaberta a digitação, a célula mostra o valor com duas casas.</summary>
    <Fact>
    Public Sub ResultadoDeTamanhoComCasasDecimaisMostraOValor()
        Dim vLaudo As Integer
        Dim vPedido As Integer = Pedido(8.2D, vLaudo)
        Dim vMostrado As Object = Nothing
        Try
            Using msg As New Mensagens, f As frmResultados = Resultados(vPedido)
                Evento(f, "Dgv2_CellClick", New DataGridViewCellEventArgs(0, 0))
                NoDialogo(Of frmPedidoExamesLaudoResulados)(Sub() f.btDigitar.PerformClick(),
                    Sub(d)
                        d.Dgv2.Rows(0).Cells("resultado").Value = FormatNumber(95.5, 1)   ' 95,5 como digitado na língua da máquina
                        d.btnGravar.PerformClick()
                    End Sub)
                Evento(f, "Dgv2_CellClick", New DataGridViewCellEventArgs(0, 0))
                NoDialogo(Of frmPedidoExamesLaudoResulados)(Sub() f.btDigitar.PerformClick(), Sub(d) vMostrado = d.Dgv2.Rows(0).Cells("resultado").FormattedValue)
                Assert.False(msg.Contem("Erro"), String.Join(" | ", msg.Textos))
            End Using
        Finally
            Descarta("frmPedidoExamesLaudoResulados")
        End Try
        Assert.Equal(FormatCurrency(95.5, 2), vMostrado)
    End Sub

    ''' <summary>
    ''' Pedido com o exame liberado impresso pela tela de resultados sem clicar numa linha (a primeira é a mostrada): a pasta
    ''' de exportação dos parâmetros é criada sem aviso e o laudo mostrado. Com os parâmetros do banco novo (db/setup), a página
    ''' tem o cabeçalho acima da régua dos resultados, e a régua do rodapé na metade de baixo; os dois campos que o editor de
    ''' leiautes fez (Novo, com as linhas que oferece), em vermelho, ficam abaixo da régua dos resultados.
    ''' </summary>
    <Fact>
    Public Sub ResultadoImpressoSemAvisoDaPastaDeExportacao()
        Dim vLaudo As Integer
        Dim vPedido As Integer = Pedido(10, vLaudo)
        Dim vLeiaute As Integer = CInt(Valor("select idexamelaudo from tbpedidosexameslaudos where idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo)))
        cDados.ExecutarComando("delete from tbexameslaudospropriedades where idexamelaudo = @e", New MySqlParameter("@e", vLeiaute))
        Using msg As New Mensagens, e As New frmExameslaudos
            e.lblIdexamelaudo.Text = vLeiaute
            e.Show()
            For Each vDescricao As String In {"GLICOSE", "UREIA"}
                Evento(e, "cmdAdd_Click")
                e.txtdescricaoProp.Text = vDescricao
                e.btnfontedadocor.BackColor = Drawing.Color.Red
                Evento(e, "btnGravar_Click")
            Next
        End Using
        cDados.ExecutarComando("insert into tbpedidosexameslaudosresultados (idpedidoexamelaudo, idexamelaudopropriedade, resultadonumerico) select @l, idexamelaudopropriedade, 95.5 from tbexameslaudospropriedades where idexamelaudo = @e",
                               New MySqlParameter("@l", vLaudo), New MySqlParameter("@e", vLeiaute))
        Libera(vLaudo)
        Dim vPagina As Drawing.Bitmap = Nothing
        Dim vTextos As String() = Nothing
        Assert.Equal(1, Impresso(vPedido, pPrimeira:=vPagina, pTextos:=vTextos))
        Assert.False(vTextos.Any(Function(t) t.Contains("Erro durante a tentativa de criação da pasta")), String.Join(" | ", vTextos))
        ' Linhas da página com tinta e as réguas (de margem a margem) do cabeçalho e do rodapé.
        Dim vTinta As Integer() = TintaPorLinha(vPagina)
        Dim vReguas = Enumerable.Range(0, vTinta.Length).Where(Function(y) vTinta(y) > vPagina.Width \ 2).ToArray
        Assert.Equal(2, vReguas.Length)
        Assert.True(vTinta.Take(vReguas(0)).Sum > 0, "cabeçalho")
        Assert.True(vReguas(1) > vPagina.Height \ 2, "rodapé")
        Dim vVermelhas = Enumerable.Range(0, vPagina.Height).Where(Function(y) Enumerable.Range(0, vPagina.Width).Select(Function(x) vPagina.GetPixel(x, y)).Any(Function(c) c.R > 200 AndAlso c.G < 100)).ToArray
        Assert.True(vVermelhas.Length > 0 AndAlso vVermelhas.Min > vReguas(0), "campos abaixo da régua")
        Assert.Equal(Date.Today, CDate(Valor("select dataimpressao from tbpedidosexameslaudos where idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo))))
        ' Na tela de impressão com "Confirmar impressora" marcado, cancelar a escolha da impressora não marca o resultado como
        ' impresso, no leiaute (tipo 0), na folha (tipo 1) e no genérico (tipo 2). O PrintDialog abre um formulário interno
        ' (DialogForm), cancelado pelo seu botão Cancelar.
        For Each vTipo As Integer In {0, 1, 2}
            cDados.ExecutarComando("update tbexameslaudos set tipoleiaute = @t where idexamelaudo = @e", New MySqlParameter("@t", vTipo), New MySqlParameter("@e", vLeiaute))
            cDados.ExecutarComando("update tbpedidosexameslaudos set dataimpressao = null where idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo))
            Dim vCancelou As Boolean = False
            Try
                Using f As frmResultados = Resultados(vPedido, "IMPRESSAO"), vRelogio As New Timer With {.Interval = 100}
                    f.chkTodos.Checked = True
                    f.chkSolicitaImpressora.Checked = True
                    AddHandler vRelogio.Tick, Sub()
                                                  For Each d As Form In Application.OpenForms.OfType(Of Form).Where(Function(x) x.Visible AndAlso x.GetType.Name = "DialogForm").ToList
                                                      vCancelou = True
                                                      d.CancelButton.PerformClick()
                                                  Next
                                              End Sub
                    vRelogio.Start()
                    f.btnImprimir.PerformClick()
                End Using
            Finally
                Descarta("frmImpLaudos")
            End Try
            Assert.True(vCancelou, "diálogo da impressora, tipo " & vTipo)
            Assert.True(IsDBNull(Valor("select dataimpressao from tbpedidosexameslaudos where idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo))), "marcado como impresso, tipo " & vTipo)
        Next
    End Sub

    ''' <summary>Laudos digitados e liberados hoje pelo administrador.</summary>
    Private Sub Libera(ByVal ParamArray pLaudos() As Integer)
        cDados.ExecutarComando("update tbpedidosexameslaudos set datadigitacao = curdate(), dataliberacao = curdate(), horarioliberacao = '08:00', usuarioliberacao = 1 where idpedidoexamelaudo in (" & String.Join(", ", pLaudos) & ")")
    End Sub

    ''' <summary>O exame do laudo passa ao pedido dado (o pedido que Pedido criou para ele fica vazio).</summary>
    Private Sub NoPedido(ByVal pPedido As Integer, ByVal pLaudo As Integer)
        cDados.ExecutarComando("update tbpedidosexames e join tbpedidosexameslaudos l on l.idpedidoexame = e.idpedidoexame set e.idpedido = @p where l.idpedidoexamelaudo = @l", New MySqlParameter("@p", pPedido), New MySqlParameter("@l", pLaudo))
    End Sub

    ''' <summary>O leiaute do laudo passa a folha (tipo 1); com pTexto, o resultado dele (texto e RTF, uma linha por vbLf) vai no primeiro campo.</summary>
    Private Sub Folha(ByVal pLaudo As Integer, Optional ByVal pTexto As String = Nothing)
        cDados.ExecutarComando("update tbexameslaudos e join tbpedidosexameslaudos l on l.idexamelaudo = e.idexamelaudo set e.tipoleiaute = 1 where l.idpedidoexamelaudo = @l", New MySqlParameter("@l", pLaudo))
        If pTexto Is Nothing Then Return
        cDados.ExecutarComando("insert into tbpedidosexameslaudosresultados (idpedidoexamelaudo, idexamelaudopropriedade, resultadotextogrande, resultadotextograndertf) " &
                               "select @l, min(p.idexamelaudopropriedade), @t, @r from tbexameslaudospropriedades p join tbpedidosexameslaudos l on l.idexamelaudo = p.idexamelaudo where l.idpedidoexamelaudo = @l",
                               New MySqlParameter("@l", pLaudo), New MySqlParameter("@t", pTexto), New MySqlParameter("@r", "{\rtf1\ansi " & pTexto.Replace(vbLf, "\par ") & "}"))
    End Sub

    ''' <summary>
    ''' Páginas da impressão do pedido pela tela de resultados (pLaudo: a linha clicada antes, se dado); pPrimeira recebe a
    ''' imagem da primeira e pTextos as mensagens mostradas.
    ''' </summary>
    Private Shared Function Impresso(ByVal pPedido As Integer, Optional ByVal pLaudo As Integer = 0, Optional ByRef pPrimeira As Drawing.Bitmap = Nothing, Optional ByRef pTextos As String() = Nothing) As Integer
        Dim vPaginas As Integer = 0
        Dim vPagina As Drawing.Bitmap = Nothing
        Try
            Using msg As New Mensagens, f As frmResultados = Resultados(pPedido)
                If pLaudo <> 0 Then Evento(f, "Dgv2_CellClick", New DataGridViewCellEventArgs(0, f.Dgv2.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("idpedidoexamelaudo").Value) = pLaudo).Index))
                ' A prévia do próprio diálogo é gerada antes da contagem, e não dentro dela (na caixa de mensagem de uma página).
                NoDialogo(Of PrintPreviewDialog)(Sub() f.btnImprimir.PerformClick(), Sub(d)
                                                                                      d.PrintPreviewControl.Refresh()
                                                                                      vPaginas = Paginas(d.Document, vPagina)
                                                                                  End Sub)
                pTextos = msg.Textos.ToArray
            End Using
        Finally
            Descarta("frmImpLaudos")
        End Try
        pPrimeira = vPagina
        Return vPaginas
    End Function

    ''' <summary>Quantos pontos com tinta (não brancos) cada linha da imagem tem, da coluna pDe em diante.</summary>
    Private Shared Function TintaPorLinha(ByVal pPagina As Drawing.Bitmap, Optional ByVal pDe As Integer = 0) As Integer()
        Return Enumerable.Range(0, pPagina.Height).Select(Function(y) Enumerable.Range(pDe, pPagina.Width - pDe).Select(Function(x) pPagina.GetPixel(x, y)).Count(Function(c) c.A > 0 AndAlso c.R < 250)).ToArray
    End Function

    ''' <summary>Onde começa cada faixa de linhas seguidas, de pDe até antes de pAte, em que pTem vale.</summary>
    Private Shared Function Faixas(ByVal pDe As Integer, ByVal pAte As Integer, ByVal pTem As Func(Of Integer, Boolean)) As Integer()
        Return Enumerable.Range(pDe, Math.Max(0, pAte - pDe)).Where(Function(y) pTem(y) AndAlso (y = pDe OrElse Not pTem(y - 1))).ToArray
    End Function

    ''' <summary>
    ''' Leiaute com mais campos, um por linha (3 a 82), do que cabem numa página: os que sobram saem na página seguinte,
    ''' contados do topo dos resultados, e o laudo ocupa duas páginas.
    ''' </summary>
    <Fact>
    Public Sub LeiauteMaiorQueAPaginaContinuaNaSeguinte()
        Dim vLaudo As Integer
        Dim vPedido As Integer = Pedido(10, vLaudo)
        Dim vLeiaute As Integer = CInt(Valor("select idexamelaudo from tbpedidosexameslaudos where idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo)))
        For vLinha As Integer = 4 To 82
            Dim vCampo As New clnExameslaudospropriedades With {.idexamelaudo = vLeiaute, .descricao = "CAMPO " & vLinha & vSufixo, .tipo = TipoProprieadeLaudo.Campo, .coluna = 1, .linha = vLinha, .colunavlreferencia = 3,
                .tamanho = 10, .imprimir = 1, .editar = 1, .fontedescricao = "Arial", .fontedado = "Arial", .fonteformula = "Arial", .fontereferencia = "Arial"}
            vCampo.Gravar()
        Next
        cDados.ExecutarComando("insert into tbpedidosexameslaudosresultados (idpedidoexamelaudo, idexamelaudopropriedade, resultadonumerico) select @l, idexamelaudopropriedade, 95.5 from tbexameslaudospropriedades where idexamelaudo = @e",
                               New MySqlParameter("@l", vLaudo), New MySqlParameter("@e", vLeiaute))
        Libera(vLaudo)
        Assert.Equal(2, Impresso(vPedido))
    End Sub

    ''' <summary>Resultado de folha mais longo que uma página (300 linhas): o resto do texto sai nas páginas seguintes.</summary>
    <Fact>
    Public Sub FolhaMaiorQueAPaginaContinuaNaSeguinte()
        Dim vLaudo As Integer
        Dim vPedido As Integer = Pedido(10, vLaudo)
        Folha(vLaudo, String.Join(vbLf, Enumerable.Range(1, 300).Select(Function(i) "Linha " & i)))
        Libera(vLaudo)
        Dim vPaginas As Integer = Impresso(vPedido)
        Assert.True(vPaginas > 1, vPaginas & " página(s)")
    End Sub

    ''' <summary>
    ''' Exame de leiaute genérico (tipo 2) só com a nota de rodapé (campo tipo 7), de doze linhas marcadas com # e |, seguido
    ''' de outro exame no pedido: as doze linhas ficam acima da régua cinza que separa o exame seguinte.
    ''' </summary>
    <Fact>
    Public Sub NotaDeRodapeEmVariasLinhasFicaAcimaDoExameSeguinte()
        Dim vLaudo, vLaudo2 As Integer
        Dim vPedido As Integer = Pedido(10, vLaudo)
        Pedido(10, vLaudo2)
        NoPedido(vPedido, vLaudo2)
        cDados.ExecutarComando("update tbexameslaudos e join tbpedidosexameslaudos l on l.idexamelaudo = e.idexamelaudo set e.tipoleiaute = 2, e.naoincrementarlinharef = 0, e.notaderodape = @n where l.idpedidoexamelaudo = @l",
                               New MySqlParameter("@n", "L1#L2|L3#L4|L5#L6|L7#L8|L9#L10|L11#L12"), New MySqlParameter("@l", vLaudo))
        cDados.ExecutarComando("update tbexameslaudos e join tbpedidosexameslaudos l on l.idexamelaudo = e.idexamelaudo set e.tipoleiaute = 2 where l.idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo2))
        ' O campo do primeiro exame passa a nota de rodapé; o do segundo, a título.
        cDados.ExecutarComando("update tbexameslaudospropriedades p join tbpedidosexameslaudos l on l.idexamelaudo = p.idexamelaudo set p.tipo = 7 where l.idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo))
        cDados.ExecutarComando("update tbexameslaudospropriedades p join tbpedidosexameslaudos l on l.idexamelaudo = p.idexamelaudo set p.tipo = 0 where l.idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo2))
        Libera(vLaudo, vLaudo2)
        Dim vPagina As Drawing.Bitmap = Nothing
        Assert.Equal(1, Impresso(vPedido, pPrimeira:=vPagina))
        ' Réguas: a do cabeçalho, a cinza entre os exames e a do rodapé.
        Dim vTinta As Integer() = TintaPorLinha(vPagina)
        Dim vRegua As Func(Of Integer, Boolean) = Function(y) vTinta(y) > vPagina.Width \ 2
        Dim vReguas As Integer() = Faixas(0, vPagina.Height, vRegua)
        Assert.True(vReguas.Length >= 3, vReguas.Length & " réguas")
        Dim vDe As Integer = vReguas(0)
        Do While vRegua(vDe)
            vDe += 1
        Loop
        Assert.Equal(12, Faixas(vDe, vReguas(1), Function(y) vTinta(y) > 0).Length)
    End Sub

    ''' <summary>Dois laudos do mesmo exame (dois leiautes dele, como a entrada múltipla os põe no exame do pedido), de campos (0) ou de folha (1): cada um sai na sua página.</summary>
    <Theory>
    <InlineData(0)>
    <InlineData(1)>
    Public Sub LaudosDoMesmoExameSaemTodos(ByVal pTipo As Integer)
        Dim vLaudo As Integer
        Dim vPedido As Integer = Pedido(10, vLaudo)
        Dim l As DataRow = cDados.RetornarDataSet("select l.idpedidoexame, e.idexame from tbpedidosexameslaudos l join tbexameslaudos e on e.idexamelaudo = l.idexamelaudo where l.idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo)).Tables(0).Rows(0)
        Dim vLeiaute As Integer = Insere("tbexameslaudos", "idexamelaudo", "descricao, idexame, idmaterial, ativo, tipoleiaute, modelo", "'LEIAUTE B" & vSufixo & "', " & l("idexame") & ", " & vMaterial & ", -1, " & pTipo & ", 0")
        Dim vCampo As New clnExameslaudospropriedades With {.idexamelaudo = vLeiaute, .descricao = "LAUDO" & vSufixo, .tipo = TipoProprieadeLaudo.Campo, .coluna = 1, .linha = 3, .colunavlreferencia = 3,
            .tamanho = 10, .imprimir = 1, .editar = 1, .fontedescricao = "Arial", .fontedado = "Arial", .fonteformula = "Arial", .fontereferencia = "Arial"}
        vCampo.Gravar()
        Apaga("delete from tbexameslaudospropriedades where idexamelaudo = " & vLeiaute)
        Dim vLaudo2 As Integer = Insere("tbpedidosexameslaudos", "idpedidoexamelaudo", "idpedidoexame, idexamelaudo, selecionado", l("idpedidoexame") & ", " & vLeiaute & ", 0")
        Apaga("delete from tbpedidosexameslaudosresultados where idpedidoexamelaudo = " & vLaudo2)
        If pTipo = 1 Then
            Folha(vLaudo, "PRIMEIRO LAUDO")
            Folha(vLaudo2, "SEGUNDO LAUDO")
        End If
        Libera(vLaudo, vLaudo2)
        Assert.Equal(2, Impresso(vPedido))
    End Sub

    ''' <summary>
    ''' Dois exames de folha, o primeiro liberado sem resultado gravado (como a digitação o deixa quando o leiaute de folha
    ''' não tem texto): o aviso sai e o segundo laudo ainda é impresso, na página seguinte.
    ''' </summary>
    <Fact>
    Public Sub FolhaSemResultadoNaoInterrompeAImpressao()
        Dim vLaudo, vLaudo2 As Integer
        Dim vPedido As Integer = Pedido(10, vLaudo)
        Pedido(10, vLaudo2)
        NoPedido(vPedido, vLaudo2)
        Folha(vLaudo)
        Folha(vLaudo2, "SEGUNDO LAUDO")
        Libera(vLaudo, vLaudo2)
        Dim vTextos As String() = Nothing
        Dim vPaginas As Integer = Impresso(vPedido, pTextos:=vTextos)
        Assert.Contains(vTextos, Function(t) t.Contains("Nada para imprimir"))
        Assert.Equal(2, vPaginas)
    End Sub

    ''' <summary>
    ''' Dois exames de folha, só o primeiro com registro de assinatura, impressos com o segundo escolhido na tela: a página do
    ''' primeiro leva, acima da régua do rodapé e à direita, o nome de quem o liberou.
    ''' </summary>
    <Fact>
    Public Sub FolhaAssinadaPeloRegistroDoProprioLaudo()
        Dim vLaudo, vLaudo2 As Integer
        Dim vPedido As Integer = Pedido(10, vLaudo)
        Pedido(10, vLaudo2)
        NoPedido(vPedido, vLaudo2)
        Folha(vLaudo, "PRIMEIRO LAUDO")
        Folha(vLaudo2, "SEGUNDO LAUDO")
        Libera(vLaudo, vLaudo2)
        Insere("tbpedidoexameslaudosass", "idpedidosexameslaudosass", "idpedidosexameslaudo", CStr(vLaudo))
        Dim vPagina As Drawing.Bitmap = Nothing
        Assert.Equal(2, Impresso(vPedido, vLaudo2, vPagina))
        Dim vTinta As Integer() = TintaPorLinha(vPagina)
        Dim vRodape As Integer = Enumerable.Range(0, vPagina.Height).Last(Function(y) vTinta(y) > vPagina.Width \ 2)
        Dim vDireita As Integer() = TintaPorLinha(vPagina, vPagina.Width \ 2)
        Assert.True(Enumerable.Range(vRodape - 50, 40).Any(Function(y) vDireita(y) > 0), "nome de quem liberou")
    End Sub

End Class
