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
        cDados.ExecutarComando("update tbpedidosexameslaudos set datadigitacao = curdate(), dataliberacao = curdate(), horarioliberacao = '08:00', usuarioliberacao = 1 where idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo))
        Dim vPaginas As Integer = 0
        Dim vPagina As Drawing.Bitmap = Nothing
        Try
            Using msg As New Mensagens, f As frmResultados = Resultados(vPedido)
                NoDialogo(Of PrintPreviewDialog)(Sub() f.btnImprimir.PerformClick(), Sub(d) vPaginas = Paginas(d.Document, vPagina))
                Assert.False(msg.Contem("Erro durante a tentativa de criação da pasta"), String.Join(" | ", msg.Textos))
            End Using
        Finally
            Descarta("frmImpLaudos")
        End Try
        Assert.Equal(1, vPaginas)
        ' Linhas da página com tinta e as réguas (de margem a margem) do cabeçalho e do rodapé.
        Dim vTinta = Enumerable.Range(0, vPagina.Height).Select(Function(y) Enumerable.Range(0, vPagina.Width).Select(Function(x) vPagina.GetPixel(x, y)).Count(Function(c) c.A > 0 AndAlso c.R < 250)).ToArray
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

End Class
