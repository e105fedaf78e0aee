Imports System.Reflection
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' Falhas consertadas nos resultados: cada teste passa pelo código do programa no ponto em que ele dava o resultado errado.
''' Os registros do teste levam um sufixo único e são apagados ao fim.
''' </summary>
<Collection("Banco")>
Public Class ResultadosFalhasTests
    Inherits ComNomesUnicos
    Implements IDisposable

    Private ReadOnly vLaudos As New List(Of Integer)
    Private ReadOnly vPedidos As New List(Of Integer)
    Private ReadOnly vPrecos As New List(Of Integer)
    Private ReadOnly vClientes As New List(Of Integer)

    Public Sub New(banco As BancoDeTeste)
        MyBase.New("F4")
        EntraComoAdmin()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each l As Integer In vLaudos
            cDados.ExecutarComando("delete from tbpedidosexameslaudosresultados where idpedidoexamelaudo = @l", New MySqlParameter("@l", l))
            cDados.ExecutarComando("delete from tbpedidosexameslaudos where idpedidoexamelaudo = @l", New MySqlParameter("@l", l))
        Next
        For Each i As Integer In vPedidos
            cDados.ExecutarComando("delete from tbpedidosexames where idpedido = @p", New MySqlParameter("@p", i))
            cDados.ExecutarComando("delete from tbpedidos where idpedido = @p", New MySqlParameter("@p", i))
        Next
        For Each i As Integer In vPrecos
            cDados.ExecutarComando("delete from tbexamepreco where idexamepreco = @x", New MySqlParameter("@x", i))
        Next
        For Each i As Integer In vClientes
            cDados.ExecutarComando("delete from tbclientes where idcliente = @c", New MySqlParameter("@c", i))
        Next
        For Each t As String In {"tbexames", "tbmateriais", "tbtabeladeprecos", "tbconvenios"}
            cDados.ExecutarComando("delete from " & t & " where " & If(t = "tbconvenios", "nome", "descricao") & " like @s", New MySqlParameter("@s", "%" & vSufixo))
        Next
        cDados.ExecutarComando("delete p from tbexameslaudospropriedades p join tbexameslaudos l on l.idexamelaudo = p.idexamelaudo where l.descricao like @s", New MySqlParameter("@s", "%" & vSufixo))
        cDados.ExecutarComando("delete from tbexameslaudos where descricao like @s", New MySqlParameter("@s", "%" & vSufixo))
    End Sub

    Private Function NovoLaudo(ByVal pIdExameLaudo As Integer) As Integer
        Dim vId As Integer = CInt(Valor("insert into tbpedidosexameslaudos (idpedidoexame, idexamelaudo, selecionado) values (0, @l, 0); select last_insert_id()", New MySqlParameter("@l", pIdExameLaudo)))
        vLaudos.Add(vId)
        Return vId
    End Function

    ''' <summary>
    ''' Pedido de um paciente com um exame coletado e digitado (material, leiaute, convênio com tabela de preços), como os
    ''' cadastros e a tela de pedidos o deixam; apagado no fim do teste.
    ''' </summary>
    Private Sub PedidoComExame(ByRef vPedido As Integer, ByRef vLaudo As Integer)
        Dim p As Func(Of String, Object, MySqlParameter) = Function(n, v) New MySqlParameter(n, v)
        Dim vMaterial As Integer = CInt(Valor("insert into tbmateriais (descricao) values (@d); select last_insert_id()", p("@d", Nome("SANGUE"))))
        Dim vExame As Integer = CInt(Valor("insert into tbexames (descricao, ativo, idmaterial, permiteliberacaoeletronica) values (@d, -1, @m, 0); select last_insert_id()", p("@d", Nome("EXAME")), p("@m", vMaterial)))
        Dim vLeiaute As Integer = CInt(Valor("insert into tbexameslaudos (descricao, idexame, idmaterial, ativo) values (@d, @e, @m, -1); select last_insert_id()", p("@d", Nome("LEIAUTE")), p("@e", vExame), p("@m", vMaterial)))
        Dim vTabela As Integer = CInt(Valor("insert into tbtabeladeprecos (descricao) values (@d); select last_insert_id()", p("@d", Nome("TABELA"))))
        Dim vConvenio As Integer = CInt(Valor("insert into tbconvenios (nome, idtabeladeprecos, tipovalor) values (@d, @t, 0); select last_insert_id()", p("@d", Nome("CONVENIO")), p("@t", vTabela)))
        Dim vPreco As Integer = CInt(Valor("insert into tbexamepreco (idexame, idtabeladeprecos, valorreal, qtdch) values (@e, @t, 40, 100); select last_insert_id()", p("@e", vExame), p("@t", vTabela)))
        Dim vCliente As Integer = CInt(Valor("insert into tbclientes (nome, sexo, vet, senhaweb) values (@d, 1, 0, 'x'); select last_insert_id()", p("@d", Nome("PACIENTE"))))
        vPedido = CInt(Valor("insert into tbpedidos (idcliente, idconvenio, data, idusuario, qtdexames) values (@c, @cv, curdate(), 1, 1); select last_insert_id()", p("@c", vCliente), p("@cv", vConvenio)))
        Dim vItem As Integer = CInt(Valor("insert into tbpedidosexames (idpedido, idexame, idmaterial, datacoleta, materialpendente, valoracobrar, valorreal, qtdch, percentualpagoconvenio, enviaremail, senhaautorizacaoconvenio) values (@p, @e, @m, curdate(), 0, 40, 40, 100, 0, -1, ''); select last_insert_id()", p("@p", vPedido), p("@e", vExame), p("@m", vMaterial)))
        vLaudo = CInt(Valor("insert into tbpedidosexameslaudos (idpedidoexame, idexamelaudo, datadigitacao, selecionado) values (@i, @l, curdate(), 1); select last_insert_id()", p("@i", vItem), p("@l", vLeiaute)))
        vLaudos.Add(vLaudo)
        vPedidos.Add(vPedido)
        vPrecos.Add(vPreco)
        vClientes.Add(vCliente)
        ' Como os parâmetros lidos no login.
        If vNumMaxExamesExibir = 0 Then vNumMaxExamesExibir = 100
        vftpserver = If(vftpserver, "")
        vusuarioftp = If(vusuarioftp, "")
    End Sub

    ''' <summary>Como o usuário: digita o código do pedido na tela de resultados e sai do campo.</summary>
    Private Shared Sub CarregaPedido(ByVal f As frmResultados, ByVal pPedido As Integer)
        Application.DoEvents()
        f.ActiveControl = f.Dgv2
        f.txtCodigo.Text = CStr(pPedido)
        Evento(f, "txtCodigo_LostFocus")
    End Sub

    ''' <summary>
    ''' Leiaute tipo folha: ao abrir a digitação, a tela cria o resultado a partir do modelo e guarda o id dele; o texto
    ''' digitado e gravado vai para esse resultado, e não para o resultado anterior da tabela (de outro pedido).
    ''' </summary>
    <Fact>
    Public Sub FolhaDigitadaGravaNoResultadoCriadoParaOLaudo()
        Dim vLeiaute As Integer = CInt(Valor("insert into tbexameslaudos (descricao, ativo) values (@d, -1); select last_insert_id()", New MySqlParameter("@d", Nome("FOLHA"))))
        Dim vPropriedade As Integer = CInt(Valor("insert into tbexameslaudospropriedades (idexamelaudo, descricao, tipo, tipodado, imprimir, editar, obrigatorio, usaformula, resultadofolha, resultadofolhartf) values (@l, @d, 1, 1, 1, 1, 0, 0, 'MODELO', '{£rtf1 MODELO}'); select last_insert_id()",
            New MySqlParameter("@l", vLeiaute), New MySqlParameter("@d", Nome("TEXTO"))))
        ' O resultado anterior na tabela, de outro laudo.
        Dim vOutroLaudo As Integer = NovoLaudo(vLeiaute)
        Dim vAnterior As Integer = CInt(Valor("insert into tbpedidosexameslaudosresultados (idpedidoexamelaudo, idexamelaudopropriedade, resultadotextogrande) values (@l, @p, 'OUTRO PEDIDO'); select last_insert_id()",
            New MySqlParameter("@l", vOutroLaudo), New MySqlParameter("@p", vPropriedade)))
        Dim vLaudo As Integer = NovoLaudo(vLeiaute)

        Using msg As New Mensagens, f As New frmPedidoExamesLaudoResulados
            f.lblidpedidoexamelaudo.Text = CStr(vLaudo)
            f.lblidexamelaudo.Text = CStr(vLeiaute)
            f.Show()
            Dim vCriado As Integer = CInt(Valor("select idpedidoexamelaudoresultado from tbpedidosexameslaudosresultados where idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo)))
            Assert.True(vCriado > vAnterior)
            Assert.Equal(CStr(vCriado), f.lblidpedidoexamelaudoresultado.Text)

            f.txtresultadofolha.Text = "LAUDO DIGITADO"
            Evento(f, "btnGravar_Click")
            Assert.Equal("LAUDO DIGITADO", Valor("select resultadotextogrande from tbpedidosexameslaudosresultados where idpedidoexamelaudoresultado = @id", New MySqlParameter("@id", vCriado)).ToString.Trim)
            Assert.Equal("OUTRO PEDIDO", Valor("select resultadotextogrande from tbpedidosexameslaudosresultados where idpedidoexamelaudoresultado = @id", New MySqlParameter("@id", vAnterior)).ToString)
            Assert.False(msg.Contem("Erro"), String.Join(" | ", msg.Textos))
        End Using
    End Sub

    ''' <summary>
    ''' Envio para a internet pela tela de resultados: o botão Parciais passa "somente parciais" à tela que gera e envia
    ''' os laudos; o botão Internet envia os laudos inteiros mesmo com a linha atual marcada como tendo parcial. A marca da
    ''' tela volta ao que era depois do envio; a impressão e o e-mail seguintes não ficam só nas parciais.
    ''' </summary>
    <Fact>
    Public Sub InternetParciaisPassaSomenteParciaisEInternetNao()
        Dim vImp As Form = Padrao("frmImpLaudos")
        Dim vCliente As Integer = CInt(Valor("insert into tbclientes (nome, sexo, vet, senhaweb) values (@d, 1, 0, 'x'); select last_insert_id()", New MySqlParameter("@d", Nome("PACIENTE"))))
        Dim vPedido As Integer = CInt(Valor("insert into tbpedidos (idcliente, data, idusuario, qtdexames) values (@c, curdate(), 1, 0); select last_insert_id()", New MySqlParameter("@c", vCliente)))
        vDriverPdf = "Microsoft Print to PDF"
        vftpserver = If(vftpserver, "")
        vusuarioftp = If(vusuarioftp, "")
        Dim vPassado As New List(Of Boolean)
        AddHandler vImp.HandleCreated, Sub() vPassado.Add(CType(vImp.Controls.Find("chkSomenteParciais", True)(0), CheckBox).Checked)
        Try
            Using msg As New Mensagens, f As New frmResultados With {.Tag = "CONFERENCIA"}
                f.Show()
                CarregaPedido(f, vPedido)
                f.lblidpedidoexame.Text = "0"
                Assert.Equal(CStr(vCliente), f.lblidcliente.Text)
                ' O botão aparece na linha que tem parcial (mostraItem).
                f.btnInternetParciais.Visible = True
                f.btnInternetParciais.PerformClick()
                ' Depois do envio de parciais, a impressão e o e-mail levam os laudos marcados, não só as parciais.
                Evento(f, "btnImprimir_Click")
                f.btnInternetParciais.PerformClick()
                f.btmEmail.PerformClick()
                ' A linha clicada tem parcial (mostraItem marca a caixa); o envio comum não é só de parciais.
                f.chkSomenteParciais.Checked = True
                Evento(f, "btnInternet_Click")
                Assert.True(f.chkSomenteParciais.Checked)
                Assert.Equal({True, False, True, False, False}, vPassado.ToArray)
            End Using
        Finally
            Padrao("frmImpLaudos") = Nothing
            cDados.ExecutarComando("delete from tbpedidos where idpedido = @p", New MySqlParameter("@p", vPedido))
            cDados.ExecutarComando("delete from tbclientes where idcliente = @c", New MySqlParameter("@c", vCliente))
            cDados.ExecutarComando("delete from jalnenexweb.tbclientes where idcliente = @c", New MySqlParameter("@c", vCliente))
        End Try
    End Sub

    ''' <summary>
    ''' Envio por e-mail pela tela de resultados: um exame marcado e ainda não liberado passa pela crítica do e-mail, que
    ''' pergunta se envia mesmo assim; respondido Não, o exame sai da seleção.
    ''' </summary>
    <Fact>
    Public Sub EmailDeExameNaoLiberadoPedeConfirmacao()
        Dim vPedido, vLaudo As Integer
        PedidoComExame(vPedido, vLaudo)
        Try
            Using msg As New Mensagens With {.Resposta = DialogResult.No}, f As New frmResultados With {.Tag = "CONFERENCIA"}
                f.Show()
                CarregaPedido(f, vPedido)
                Assert.True(f.Dgv2.RowCount = 1, String.Join(" | ", msg.Textos))
                f.Dgv2.Rows(0).Cells("selecao").Value = True
                Evento(f, "btmEmail_Click")
                Assert.True(msg.Contem("não foi liberado"), String.Join(" | ", msg.Textos))
                Assert.Equal(0, CInt(Valor("select selecionado from tbpedidosexameslaudos where idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo))))
            End Using
        Finally
            Padrao("frmImpLaudos") = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Entrega depois de outra ação na tela de resultados: a crítica da ação anterior deixa o exame marcado (1) e a tela o
    ''' mostra marcado; a entrega de um exame já entregue pergunta se entrega de novo, e respondido Não, ele sai da seleção.
    ''' </summary>
    <Fact>
    Public Sub EntregaDeExameJaEntregueDepoisDeOutraAcaoPedeConfirmacao()
        Dim vPedido, vLaudo As Integer
        PedidoComExame(vPedido, vLaudo)
        cDados.ExecutarComando("update tbpedidosexameslaudos set dataliberacao = curdate(), dataimpressao = curdate(), dataentrega = curdate() where idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo))
        Try
            Using msg As New Mensagens, f As New frmResultados With {.Tag = "CONFERENCIA"}, vFecha As New Timer With {.Interval = 100}
                ' A tela de entrega que abre no fim é fechada sem gravar.
                AddHandler vFecha.Tick, Sub()
                                            For Each d As Form In Application.OpenForms.OfType(Of frmEntregar).Where(Function(x) x.Visible).ToList
                                                d.Close()
                                            Next
                                        End Sub
                vFecha.Start()
                f.Show()
                CarregaPedido(f, vPedido)
                ' Reimpressão: o usuário marca o exame; a crítica da impressão o deixa marcado e a tela recarrega.
                f.Dgv2.Rows(0).Cells("selecao").Value = True
                f.GetType.GetMethod("criticaSelecao", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {"Impressão"})
                f.GetType.GetMethod("carregaGridExames", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, Nothing)
                Assert.Equal(1, CInt(Valor("select selecionado from tbpedidosexameslaudos where idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo))))
                msg.Resposta = DialogResult.No
                Evento(f, "btnEntregar_Click")
                Assert.True(msg.Contem("já foi entregue anteriormente"), String.Join(" | ", msg.Textos))
                Assert.Equal(0, CInt(Valor("select selecionado from tbpedidosexameslaudos where idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo))))
            End Using
        Finally
            Padrao("frmEntregar") = Nothing
        End Try
    End Sub

End Class
