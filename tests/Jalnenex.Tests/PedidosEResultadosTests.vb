Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' Pedidos, orçamentos e resultados: pedido com exame, preço pela tabela do convênio, consultas de pessoas e
''' pedidos, coleta, digitação, liberação, entrega, orçamento; e o cadastro do paciente com foto da câmera. Cada teste parte de um posto, paciente, médico, convênio
''' (tabela de preços e plano de 80%) e exame com leiaute de um campo, de nomes únicos, apagados ao fim.
''' </summary>
<Collection("Banco")>
Public Class PedidosEResultadosTests
    Inherits ComNomesUnicos
    Implements IDisposable

    ''' <summary>
    ''' These fields hold the ids of the rows the constructor inserts and are set only there. Each
    ''' row's name comes from Insere with a label, and tests find it again with Nome using the same
    ''' label.
    ''' </summary>
    Private ReadOnly vPosto, vCliente, vMedico, vTabela, vConvenio, vPlano, vMaterial, vExame, vLeiaute, vPropriedade, vFuncionario As Integer

    Public Sub New(banco As BancoDeTeste)
        MyBase.New("P4")
        EntraComoAdmin()
        ' Como no login: a estação entra (checagem de licenças da digitação e da liberação) e os parâmetros são lidos.
        chechaestacao(True)
        ' The other setup rows are inserted only after login, the station check and parameter
        ' loading.
        carregaparametros()
        vPosto = Insere("insert into tbpostosdecoleta (descricao, ativo) values (@d, -1)", "POSTO")
        vMedico = Insere("insert into tbrequisitantes (nome) values (@d)", "MEDICO")
        vFuncionario = Insere("insert into tbfuncionarios (nome) values (@d)", "COLETOR")
        vTabela = Insere("insert into tbtabeladeprecos (descricao) values (@d)", "TABELA")
        ' The convenio uses the price table created just above, with tipovalor 0 and a CH value of
        ' 0.5. The price test switches tipovalor to 1, giving 100 CH × 0.5 = 50.
        vConvenio = Insere("insert into tbconvenios (nome, idtabeladeprecos, tipovalor, valordoch, solicitarautorizacao, solicitarnumcartao, schematiss) values (@d, " & vTabela & ", 0, 0.5, 0, 0, 0)", "CONVENIO")
        ' The plan pays 80%. On the 40.00 price that is 32.00 for the convenio and 8.00 for the
        ' patient, the figures the pedido and orçamento tests expect.
        vPlano = Insere("insert into tbconvenioplanos (descricao, idconvenio, percentualpagoconvenio) values (@d, " & vConvenio & ", 80)", "PLANO")
        ' The patient is linked to the convenio, so choosing the patient is enough for frmPedidos
        ' to fill it in.
        vCliente = Insere("insert into tbclientes (nome, sexo, datanascimento, vet, idconvenio) values (@d, 1, '1980-03-15', 0, " & vConvenio & ")", "PACIENTE")
        vMaterial = Insere("insert into tbmateriais (descricao) values (@d)", "SANGUE")
        vExame = Insere("insert into tbexames (descricao, ativo, sexoaqueseaplica, vet, pgpelosus) values (@d, -1, 2, 0, -1)", "EXAME")
        ' The layout ties the exam to the SANGUE material. The order and budget forms fill the
        ' material from this link when the exam is chosen.
        vLeiaute = Insere("insert into tbexameslaudos (descricao, idexame, idmaterial, ativo) values (@d, " & vExame & ", " & vMaterial & ", -1)", "LEIAUTE")
        ' The layout has one property, GLICOSE, marked obrigatorio and editable. It is the single
        ' cell the entry test types into.
        vPropriedade = Insere("insert into tbexameslaudospropriedades (idexamelaudo, descricao, tipo, coluna, linha, tipodado, imprimir, editar, obrigatorio, usaformula, tamanho) values (" & vLeiaute & ", @d, 1, 1, 1, 0, 1, 1, 1, 0, 10)", "GLICOSE")
        ' The exam's price in the convenio's table is valorreal 40 and qtdch 100. The label is
        ' empty because only the returned id is used.
        Dim vPreco As Integer = Insere("insert into tbexamepreco (idexame, idtabeladeprecos, valorreal, qtdch) values (" & vExame & ", " & vTabela & ", 40, 100)", "")
        ' naocobre 0 marks the exam as covered by the convenio, joining it to the price row above.
        Insere("insert into tbconveioexamepreco (idconvenio, idexamepreco, idexame, naocobre, necessitaautorizacao) values (" & vConvenio & ", " & vPreco & ", " & vExame & ", 0, 0)", "")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Deletion runs from children to parents along the joins, so no parent is removed while
        ' rows still point to it. Every pedido is reached through the test patient's id.
        cDados.ExecutarComando("delete r from tbpedidosexameslaudosresultados r join tbpedidosexameslaudos l on l.idpedidoexamelaudo = r.idpedidoexamelaudo join tbpedidosexames e on e.idpedidoexame = l.idpedidoexame join tbpedidos p on p.idpedido = e.idpedido where p.idcliente = @c", New MySqlParameter("@c", vCliente))
        cDados.ExecutarComando("delete s from tbpedidoexameslaudosass s join tbpedidosexameslaudos l on l.idpedidoexamelaudo = s.idpedidosexameslaudo join tbpedidosexames e on e.idpedidoexame = l.idpedidoexame join tbpedidos p on p.idpedido = e.idpedido where p.idcliente = @c", New MySqlParameter("@c", vCliente))
        cDados.ExecutarComando("delete l from tbpedidosexameslaudos l join tbpedidosexames e on e.idpedidoexame = l.idpedidoexame join tbpedidos p on p.idpedido = e.idpedido where p.idcliente = @c", New MySqlParameter("@c", vCliente))
        cDados.ExecutarComando("delete e from tbpedidosexames e join tbpedidos p on p.idpedido = e.idpedido where p.idcliente = @c", New MySqlParameter("@c", vCliente))
        cDados.ExecutarComando("delete from tbpedidos where idcliente = @c", New MySqlParameter("@c", vCliente))
        ' Budget items go before their budgets, both found through the patient.
        cDados.ExecutarComando("delete e from tborcamentosexames e join tborcamentos o on o.idorcamento = e.idorcamento where o.idcliente = @c", New MySqlParameter("@c", vCliente))
        cDados.ExecutarComando("delete from tborcamentos where idcliente = @c", New MySqlParameter("@c", vCliente))
        ' Price rows and the layout property are found by the exam and layout ids, before the
        ' suffix loop removes the exams and layouts.
        cDados.ExecutarComando("delete from tbconveioexamepreco where idexame = @e", New MySqlParameter("@e", vExame))
        cDados.ExecutarComando("delete from tbexamepreco where idexame = @e", New MySqlParameter("@e", vExame))
        cDados.ExecutarComando("delete from tbexameslaudospropriedades where idexamelaudo = @l", New MySqlParameter("@l", vLeiaute))
        ' The remaining rows are deleted by name suffix, so names created inside tests with Nome,
        ' such as the new patient, are caught too. Layouts go before exams and materials, and
        ' plans before convenios.
        For Each t As String In {"tbexameslaudos", "tbexames", "tbmateriais", "tbconvenioplanos", "tbconvenios", "tbtabeladeprecos", "tbpostosdecoleta", "tbclientes", "tbrequisitantes", "tbfuncionarios"}
            ' These four tables keep the name in nome; the others use descricao.
            Dim vCampo As String = If(t = "tbclientes" Or t = "tbrequisitantes" Or t = "tbconvenios" Or t = "tbfuncionarios", "nome", "descricao")
            cDados.ExecutarComando("delete from " & t & " where " & vCampo & " like @s", New MySqlParameter("@s", "%" & vSufixo))
        Next
    End Sub

    ''' <summary>
    ''' Rows(0) throws if the laudo row does not exist.
    ''' </summary>
    Private Function Laudo(ByVal pIdPedidoExameLaudo As Integer) As DataRow
        Return cDados.RetornarDataSet("select * from tbpedidosexameslaudos where idpedidoexamelaudo = @id", New MySqlParameter("@id", pIdPedidoExameLaudo)).Tables(0).Rows(0)
    End Function

    ''' <summary>Pedido do paciente com um exame (coletado hoje, ou não); devolve o id do leiaute do item (tbpedidosexameslaudos).</summary>
    Private Function NovoItem(ByVal pPedido As Integer, ByVal pColetado As Boolean) As Integer
        ' The item copies the constructor's figures: 40, 100 CH and 80%. datacoleta is today or
        ' NULL, and a NULL date keeps typing disabled. The last_insert_id() in the same command
        ' returns the new id.
        Dim vItem As Integer = CInt(Valor("insert into tbpedidosexames (idpedido, idexame, idmaterial, idpostodecoleta, datacoleta, materialpendente, valoracobrar, valorreal, qtdch, percentualpagoconvenio, enviaremail) values (@p, @e, @m, @po, @d, 0, 40, 40, 100, 80, 0); select last_insert_id()",
            New MySqlParameter("@p", pPedido), New MySqlParameter("@e", vExame), New MySqlParameter("@m", vMaterial), New MySqlParameter("@po", vPosto), New MySqlParameter("@d", If(pColetado, CObj(Date.Today), DBNull.Value))))
        ' The returned value is the tbpedidosexameslaudos id, the one the tests read back through
        ' Laudo.
        Return CInt(Valor("insert into tbpedidosexameslaudos (idpedidoexame, idexamelaudo, selecionado) values (@i, @l, 0); select last_insert_id()", New MySqlParameter("@i", vItem), New MySqlParameter("@l", vLeiaute)))
    End Function

    Private Function NovoPedido() As Integer
        ' The pedido is dated today and recorded under user 1.
        Return CInt(Valor("insert into tbpedidos (idpostodecoleta, idcliente, data, idrequisitante, idconvenio, idconvenioplano, idusuario, qtdexames) values (@p, @c, curdate(), @m, @cv, @pl, 1, 1); select last_insert_id()",
            New MySqlParameter("@p", vPosto), New MySqlParameter("@c", vCliente), New MySqlParameter("@m", vMedico), New MySqlParameter("@cv", vConvenio), New MySqlParameter("@pl", vPlano)))
    End Function

    ''' <summary>Tela de resultados com o pedido carregado (como ao digitar o código e sair do campo) e a primeira linha clicada.</summary>
    Private Shared Function Resultados(ByVal pTag As String, ByVal pPedido As Integer) As frmResultados
        ' Tag is set before Show, so it is already there when the form loads. The tests pass
        ' DIGITACAO or CONFERENCIA.
        Dim f As New frmResultados With {.Tag = pTag}
        f.Show()
        f.txtCodigo.Text = CStr(pPedido)
        ' The handler is raised by name with the code already typed, doing what leaving the field
        ' would do.
        Evento(f, "txtCodigo_LostFocus")
        ' A click on cell (0, 0) selects the first item, so the buttons reflect that item's state.
        Evento(f, "Dgv2_CellClick", New DataGridViewCellEventArgs(0, 0))
        Return f
    End Function

    ' ---------------------------------------------------------------- pedidos

    <Fact>
    Public Sub PedidoComExameGravadoComPrecoDaTabelaDoConvenioESemPacienteRecusado()
        Dim vPedido As Integer
        Using msg As New Mensagens, f As New frmPedidos
            f.Show()
            f.cmdAdd.PerformClick()
            Escolhe(f.cboidpostodecoleta, Nome("POSTO"))
            f.cmdIncluir.PerformClick()
            Assert.True(msg.Contem("Necessário informar um cliente"), String.Join(" | ", msg.Textos))
            ' The refusal leaves no pedido code in txtCodigo.
            Assert.False(IsNumeric(f.txtCodigo.Text))

            Escolhe(f.cboidcliente, Nome("PACIENTE"))
            Escolhe(f.cboidrequisitante, Nome("MEDICO"))
            ' O convênio vem do cadastro do paciente; o plano, o único do convênio.
            Assert.Equal(Nome("CONVENIO"), f.cboidconvenio.Text)
            ' Com o convênio apagado, a crítica o pede (a busca pelo nome vazio não quebra a consulta).
            f.cboidconvenio.SelectedIndex = -1
            ' Both the index and the text are cleared, so neither a selection nor typed text can
            ' supply a convenio.
            f.cboidconvenio.Text = ""
            f.cmdIncluir.PerformClick()
            Assert.True(msg.Contem("Convenio é obrigatório"), String.Join(" | ", msg.Textos))
            Escolhe(f.cboidconvenio, Nome("CONVENIO"))
            ' lblidconvenioplano holds the plan id. vPlano is the convenio's only plan.
            Assert.Equal(CStr(vPlano), f.lblidconvenioplano.Text)
            Escolhe(f.cboidexame, Nome("EXAME"))
            ' Leaving the exam field is what fills the material from the exam's layout.
            Evento(f, "cboidexame_LostFocus")
            Assert.Equal(Nome("SANGUE"), f.cboidmaterial.Text)
            ' Button5 adds the item, and the pedido then has a numeric code.
            f.Button5.PerformClick()
            Assert.True(IsNumeric(f.txtCodigo.Text), String.Join(" | ", msg.Textos))
            vPedido = CInt(f.txtCodigo.Text)
            Assert.Equal(1, f.Dgv2.Rows.Count)
            ' 40,00 da tabela; o plano paga 80%, o paciente 8,00.
            Assert.Equal(8D, CDec(f.msktotalcliente.Text))
            ' Gravado de novo sem hora de entrega: a hora fica vazia, não o texto "null".
            f.cmdIncluir.PerformClick()
        End Using
        Dim p As DataRow = cDados.RetornarDataSet("select * from tbpedidos where idpedido = @id", New MySqlParameter("@id", vPedido)).Tables(0).Rows(0)
        Assert.Equal(vCliente, CInt(p("idcliente")))
        Assert.Equal(vMedico, CInt(p("idrequisitante")))
        Assert.Equal(vPosto, CInt(p("idpostodecoleta")))
        Assert.Equal(8D, CDec(p("totalcliente")))
        ' The message shows the stored value if it is not null.
        Assert.True(IsDBNull(p("horarioentrega")), p("horarioentrega").ToString)
        ' Single also checks that exactly one item was saved.
        Dim i As DataRow = cDados.RetornarDataSet("select * from tbpedidosexames where idpedido = @id", New MySqlParameter("@id", vPedido)).Tables(0).Rows.Cast(Of DataRow).Single
        Assert.Equal(vExame, CInt(i("idexame")))
        Assert.Equal(40D, CDec(i("valoracobrar")))
        ' The patient pays 40 × (100 − 80)% = 8.
        Assert.Equal(8D, CDec(i("valoracobrarcliente")))
        ' The item's laudo row points to the constructor's layout.
        Assert.Equal(vLeiaute, CInt(Valor("select idexamelaudo from tbpedidosexameslaudos where idpedidoexame = @i", New MySqlParameter("@i", i("idpedidoexame")))))
    End Sub

    <Fact>
    Public Sub PrecoDoExameSegueOTipoDeValorDoConvenioEFaltaNaTabelaAvisa()
        Using msg As New Mensagens
            Dim c As New clnPedidosexames
            ' Valor monetário: o valor real da tabela.
            Assert.Equal(40.0, c.PrecoDoExame(vExame, vConvenio, vPlano, 1))
            ' Por CH: quantidade de CH vezes o valor do CH do convênio.
            cDados.ExecutarComando("update tbconvenios set tipovalor = 1 where idconvenio = @c", New MySqlParameter("@c", vConvenio))
            ' With tipovalor 1 the price is the 100 CH times the 0.5 CH value, which is 50.
            Assert.Equal(50.0, c.PrecoDoExame(vExame, vConvenio, vPlano, 1))
            ' The last argument changes the result: 3 gives 100 where 1 gives 50.
            Assert.Equal(100.0, c.PrecoDoExame(vExame, vConvenio, vPlano, 3))
            cDados.ExecutarComando("delete from tbexamepreco where idexame = @e", New MySqlParameter("@e", vExame))
            ' With the table price gone, the price is 0 and a warning is shown instead of an
            ' error.
            Assert.Equal(0.0, c.PrecoDoExame(vExame, vConvenio, vPlano, 1))
            Assert.True(msg.Contem("Certifique-se que o exame solicitado esteja nessa tabela"), String.Join(" | ", msg.Textos))
        End Using
    End Sub

    <Fact>
    Public Sub ConsultaDePessoasDevolveOCodigoDoPacienteAoPedido()
        Using msg As New Mensagens, f As New frmPedidos
            f.Show()
            f.cmdAdd.PerformClick()
            ' The first action opens frmConsultaPessoas, and the second works on it.
            NoDialogo(Of frmConsultaPessoas)(Sub() f.Button1.PerformClick(),
                Sub(d)
                    d.TxtBusca.Text = Nome("PACIENTE")
                    ' The unique name matches exactly one person.
                    Assert.Equal(1, d.Dgv1C.Rows.Count)
                    d.cmdOk.PerformClick()
                End Sub)
            ' After OK, the id lands in lblidcliente and the name in lblNomeCliente.
            Assert.Equal(CStr(vCliente), f.lblidcliente.Text)
            Assert.Equal(Nome("PACIENTE"), f.lblNomeCliente.Text)
        End Using
        Descarta("frmConsultaPessoas")
    End Sub

    <Fact>
    Public Sub ConsultaDePedidosListaOsDoPaciente()
        Dim vPedido As Integer = NovoPedido()
        ' One collected item gives the pedido content to be listed.
        NovoItem(vPedido, True)
        Dim vCodigo As String = ""
        ' A devolução do código (cmdOk) não se testa aqui: sob o Mono a tela dona fica desabilitada durante o diálogo e
        ' txtCodigo.Enabled, que cmdOk consulta, lê False.
        Try
            Using msg As New Mensagens, f As New frmPedidos
                f.Show()
                NoDialogo(Of frmConsultaPedidos)(Sub() f.cmdPesquisar.PerformClick(),
                    Sub(d)
                        d.cmbCampo.Text = "nome"
                        d.cmbParam.Text = "Contenha"
                        d.TxtBusca.Text = Nome("PACIENTE")
                        d.cmdFiltrar.PerformClick()
                        Assert.Equal(1, d.Dgv1C.Rows.Count)
                        ' Clicking the row puts its code in lblCodigo, which is read in place of
                        ' cmdOk.
                        Evento(d, "Dgv1_CellClick", New DataGridViewCellEventArgs(0, 0))
                        vCodigo = d.lblCodigo.Text
                    End Sub)
            End Using
        Finally
            Descarta("frmConsultaPedidos")
        End Try
        ' The check runs after Finally, so the dialog is discarded even when it fails.
        Assert.Equal(CStr(vPedido), vCodigo)
    End Sub

    ' ---------------------------------------------------------------- coleta, resultados, liberação, entrega

    <Fact>
    Public Sub ColetaGravaDataEColetorDoExame()
        Dim vPedido As Integer = NovoPedido()
        ' The item has no collection date.
        Dim vLaudo As Integer = NovoItem(vPedido, False)
        Try
            Using msg As New Mensagens, f As frmResultados = Resultados("DIGITACAO", vPedido)
                ' Sem coleta, a digitação fica fechada.
                Assert.False(f.btDigitar.Enabled)
                NoDialogo(Of frmColeta)(Sub() f.btnColeta.PerformClick(),
                    Sub(d)
                        Escolhe(d.cboidfuncionariocoleta, Nome("COLETOR"))
                        d.cmdGravar.PerformClick()
                    End Sub)
                ' The row is clicked again because btDigitar reflects the state read at the last
                ' click.
                Evento(f, "Dgv2_CellClick", New DataGridViewCellEventArgs(0, 0))
                Assert.True(f.btDigitar.Enabled)
            End Using
        Finally
            Descarta("frmColeta")
        End Try
        Dim i As DataRow = cDados.RetornarDataSet("select e.* from tbpedidosexames e join tbpedidosexameslaudos l on l.idpedidoexame = e.idpedidoexame where l.idpedidoexamelaudo = @l", New MySqlParameter("@l", vLaudo)).Tables(0).Rows(0)
        Assert.Equal(Date.Today, CDate(i("datacoleta")))
        ' The collector chosen in the dialog is stored with the item.
        Assert.Equal(vFuncionario, CInt(i("idfuncionariocoleta")))
    End Sub

    <Fact>
    Public Sub ResultadoDigitadoGravadoEmBrancoOuNaoNumericoRecusado()
        Dim vPedido As Integer = NovoPedido()
        Dim vLaudo As Integer = NovoItem(vPedido, True)
        Dim vRecusas As New List(Of String)
        Try
            Using msg As New Mensagens, f As frmResultados = Resultados("DIGITACAO", vPedido)
                NoDialogo(Of frmPedidoExamesLaudoResulados)(Sub() f.btDigitar.PerformClick(),
                    Sub(d)
                        ' The resultado cell of the first row holds the GLICOSE property.
                        Dim c As DataGridViewCell = d.Dgv2.Rows(0).Cells("resultado")
                        c.Value = ""
                        ' An empty value gives the required message, and "alto" gives the numeric
                        ' one. Only 112 is stored.
                        d.btnGravar.PerformClick()
                        c.Value = "alto"
                        d.btnGravar.PerformClick()
                        vRecusas.AddRange(msg.Textos)
                        c.Value = "112"
                        d.btnGravar.PerformClick()
                    End Sub)
                Assert.True(msg.Contem("Informe o resultado de " & Nome("GLICOSE")), String.Join(" | ", msg.Textos))
                Assert.True(msg.Contem("deve ser numérico"), String.Join(" | ", msg.Textos))
                ' Digitado, o exame pode ser liberado.
                Evento(f, "Dgv2_CellClick", New DataGridViewCellEventArgs(0, 0))
                Assert.True(f.btnLiberar.Enabled)
            End Using
        Finally
            Descarta("frmPedidoExamesLaudoResulados")
        End Try
        ' The typed text is stored as resultadonumerico for that laudo and property.
        Assert.Equal(112D, CDec(Valor("select resultadonumerico from tbpedidosexameslaudosresultados where idpedidoexamelaudo = @l and idexamelaudopropriedade = @p", New MySqlParameter("@l", vLaudo), New MySqlParameter("@p", vPropriedade))))
        Dim l As DataRow = Laudo(vLaudo)
        Assert.Equal(Date.Today, CDate(l("datadigitacao")).Date)
        ' User 1 is the id the tests run as.
        Assert.Equal(1, CInt(l("usuariodigitacao")))
    End Sub

    <Fact>
    Public Sub LiberacaoEmLoteLiberaODigitadoENaoODigitacaoPendente()
        Dim vPedido As Integer = NovoPedido()
        Dim vDigitado As Integer = NovoItem(vPedido, True)
        Dim vPendente As Integer = NovoItem(vPedido, True)
        ' Only vDigitado is marked as typed. vPendente keeps a NULL datadigitacao.
        cDados.ExecutarComando("update tbpedidosexameslaudos set datadigitacao = curdate(), usuariodigitacao = 1 where idpedidoexamelaudo = @l", New MySqlParameter("@l", vDigitado))
        ' O funcionário do usuário que libera assina o laudo com a imagem dele.
        Dim vImagem As Byte() = {1, 2, 3}
        ' The collector becomes the employee of user 1 and gets a small byte array as signature.
        ' The byte array is compared back exactly.
        cDados.ExecutarComando("update tbfuncionarios set idusuario = 1, imagemassinatura = @i where idfuncionario = @f", New MySqlParameter("@i", vImagem), New MySqlParameter("@f", vFuncionario))
        Using msg As New Mensagens, f As frmResultados = Resultados("DIGITACAO", vPedido)
            For Each r As DataGridViewRow In f.Dgv2.Rows
                ' Both rows are selected, so the batch also holds the pending item.
                r.Cells("selecao").Value = True
            Next
            f.chkLiberarTodos.Checked = True
            f.btnLiberar.PerformClick()
            ' The pending item is reported, yet the typed item is still released.
            Assert.True(msg.Contem("ainda não foi digitado"), String.Join(" | ", msg.Textos))
        End Using
        Dim l As DataRow = Laudo(vDigitado)
        Assert.Equal(Date.Today, CDate(l("dataliberacao")).Date)
        Assert.Equal(1, CInt(l("usuarioliberacao")))
        Assert.True(IsDBNull(Laudo(vPendente)("dataliberacao")))
        ' The released laudo gets a copy of the employee's signature bytes.
        Assert.Equal(vImagem, CType(Valor("select assinatura from tbpedidoexameslaudosass where idpedidosexameslaudo = @l", New MySqlParameter("@l", vDigitado)), Byte()))
    End Sub

    <Fact>
    Public Sub LiberacaoImpressaoEEnvioRecusadosAoUsuarioSemPermissaoDoPostoDoPedido()
        Dim vPedido As Integer = NovoPedido()
        Dim vLiberado As Integer = NovoItem(vPedido, True)
        Dim vLaudo As Integer = NovoItem(vPedido, True)
        ' vLiberado is already typed and released, while vLaudo is typed only. vLaudo is therefore
        ' the one release would change.
        cDados.ExecutarComando("update tbpedidosexameslaudos set datadigitacao = curdate(), usuariodigitacao = 1 where idpedidoexamelaudo in (@a, @l); update tbpedidosexameslaudos set dataliberacao = curdate() where idpedidoexamelaudo = @a",
            New MySqlParameter("@a", vLiberado), New MySqlParameter("@l", vLaudo))
        ' O usuário pode liberar, imprimir e enviar, mas o posto do pedido está bloqueado ("outro") nas alçadas dele.
        Dim vUsuario As Integer = Insere("insert into tbusuarios (usuario, nome) values (@d, @d)", "LIBERADOR")
        Try
            ' Each name gets a tbformularios row and an alçada with every right. Only the posto's
            ' row has outro 1.
            For Each vForm As String In {"LIBERACAO", "IMPRESSAO", Nome("POSTO")}
                cDados.ExecutarComando("insert into tbformularios (nomeform) values (@n); insert into tbalcadas (idusuario, idformulario, acessar, incluir, alterar, excluir, imprimir, outro, nomeform) values (@u, last_insert_id(), 1, 1, 1, 1, 1, @o, @n)",
                    New MySqlParameter("@n", vForm), New MySqlParameter("@u", vUsuario), New MySqlParameter("@o", If(vForm = Nome("POSTO"), 1, 0)))
            Next
            Using msg As New Mensagens, f As frmResultados = Resultados("DIGITACAO", vPedido)
                ' The form was opened as administrator. The restricted user takes over only
                ' afterwards, for the actions.
                vAdmin = "0"
                varCodUsuario = vUsuario
                f.chkTodos.Checked = True
                f.chkLiberarTodos.Checked = True
                f.btnLiberar.PerformClick()
                Assert.True(msg.Contem("Você não tem permissão para atualizar registros desse Posto"), String.Join(" | ", msg.Textos))
                f.btnImprimir.PerformClick()
                ' No message is checked here. The proof is the absence of print and send rows in
                ' tblog.
                f.btmEmail.PerformClick()
            End Using
        Finally
            ' Administrator state is restored before cleanup, even when an assert fails.
            EntraComoAdmin()
            Descarta("frmImpLaudos")
            ' A single multi-table delete removes the user's alçadas together with their
            ' tbformularios rows.
            cDados.ExecutarComando("delete a, f from tbalcadas a join tbformularios f on f.idformulario = a.idformulario where a.idusuario = @u", New MySqlParameter("@u", vUsuario))
            cDados.ExecutarComando("delete from tbusuarios where idusuario = @u", New MySqlParameter("@u", vUsuario))
        End Try
        Assert.True(IsDBNull(Laudo(vLaudo)("dataliberacao")))
        ' The count is 0 for log rows on this pedido whose action starts with Imprimiu or Enviou.
        Assert.Equal(0, CInt(Valor("select count(*) from tblog where idregistro = @p and (descoutraacao like 'Imprimiu%' or descoutraacao like 'Enviou%')", New MySqlParameter("@p", vPedido))))
    End Sub

    <Fact>
    Public Sub EntregaRegistraQuemRecebeuSoDoExameImpressoESemNomeERecusada()
        Dim vPedido As Integer = NovoPedido()
        Dim vImpresso As Integer = NovoItem(vPedido, True)
        Dim vNaoImpresso As Integer = NovoItem(vPedido, True)
        cDados.ExecutarComando("update tbpedidosexameslaudos set datadigitacao = curdate(), dataliberacao = curdate() where idpedidoexamelaudo in (@a, @b)", New MySqlParameter("@a", vImpresso), New MySqlParameter("@b", vNaoImpresso))
        ' Both items are released, but only vImpresso has a print date.
        cDados.ExecutarComando("update tbpedidosexameslaudos set dataimpressao = curdate() where idpedidoexamelaudo = @a", New MySqlParameter("@a", vImpresso))
        Try
            ' Delivery is done in CONFERENCIA mode.
            Using msg As New Mensagens, f As frmResultados = Resultados("CONFERENCIA", vPedido)
                For Each r As DataGridViewRow In f.Dgv2.Rows
                    r.Cells("selecao").Value = True
                Next
                NoDialogo(Of frmEntregar)(Sub() f.btnEntregar.PerformClick(),
                    Sub(d)
                        d.txtentreguepara.Text = ""
                        ' The empty name is refused. The second save, with a name, stores the
                        ' delivery only for the printed item and warns about the other.
                        d.cmdGravar.PerformClick()
                        d.txtentreguepara.Text = "MAE DO PACIENTE"
                        d.cmdGravar.PerformClick()
                    End Sub)
                Assert.True(msg.Contem("não foi impresso"), String.Join(" | ", msg.Textos))
                Assert.True(msg.Contem("Informe para quem o resultado foi entregue"), String.Join(" | ", msg.Textos))
            End Using
        Finally
            Descarta("frmEntregar")
        End Try
        Dim l As DataRow = Laudo(vImpresso)
        Assert.Equal(Date.Today, CDate(l("dataentrega")).Date)
        Assert.Equal("MAE DO PACIENTE", l("entreguepara"))
        ' The item that was not printed gets no dataentrega.
        Assert.True(IsDBNull(Laudo(vNaoImpresso)("dataentrega")))
    End Sub

    ' ---------------------------------------------------------------- orçamento

    <Fact>
    Public Sub OrcamentoComExameGravadoComPrecoDoConvenioESemPacienteRecusado()
        Dim vOrcamento As Integer
        Using msg As New Mensagens, f As New frmOrcamento
            f.Show()
            f.cmdAdd.PerformClick()
            Escolhe(f.cboidpostodecoleta, Nome("POSTO"))
            f.cmdIncluir.PerformClick()
            Assert.True(msg.Contem("Necessário informar um cliente"), String.Join(" | ", msg.Textos))
            Assert.False(IsNumeric(f.txtCodigo.Text))

            Escolhe(f.cboidcliente, Nome("PACIENTE"))
            Escolhe(f.cboidconvenio, Nome("CONVENIO"))
            ' O exame é digitado e o campo deixado.
            f.cboidexame.Text = Nome("EXAME")
            ' Typing alone sets only Text, so the change event is raised by hand to fill the
            ' material.
            Evento(f, "cboidexame_SelectedIndexChanged")
            Assert.Equal(Nome("SANGUE"), f.cboidmaterial.Text)
            ' Adding the item saves the budget and gives it a numeric code.
            f.btnAddtborcamentosexames.PerformClick()
            Assert.True(IsNumeric(f.txtCodigo.Text), String.Join(" | ", msg.Textos))
            vOrcamento = CInt(f.txtCodigo.Text)
            Assert.Equal(1, f.dgvtborcamentosexames.Rows.Count)
        End Using
        Dim o As DataRow = cDados.RetornarDataSet("select * from tborcamentos where idorcamento = @id", New MySqlParameter("@id", vOrcamento)).Tables(0).Rows(0)
        Assert.Equal(vCliente, CInt(o("idcliente")))
        ' The plan is filled in although only the convenio was chosen, since it is the convenio's
        ' only plan.
        Assert.Equal(vPlano, CInt(o("idconvenioplano")))
        Assert.Equal(8D, CDec(o("totalcliente")))
        ' The 40 are split by the 80% plan: 8 for the patient and 32 for the convenio.
        Assert.Equal(32D, CDec(o("totalconvenio")))
        Dim i As DataRow = cDados.RetornarDataSet("select * from tborcamentosexames where idorcamento = @id", New MySqlParameter("@id", vOrcamento)).Tables(0).Rows.Cast(Of DataRow).Single
        Assert.Equal(vExame, CInt(i("idexame")))
        Assert.Equal(40D, CDec(i("valoracobrar")))
    End Sub

    ' ---------------------------------------------------------------- paciente

    <Fact>
    Public Sub PacienteGravadoComFotoDaCameraESemNomeRecusado()
        ' A tela da câmera devolve a foto à instância padrão de frmClientes, a que o programa abre.
        Dim f As frmClientes = Padrao("frmClientes")
        Try
            Using msg As New Mensagens
                f.Show()
                f.cmdAdd.PerformClick()
                ' Saving an empty new record is refused for the missing name.
                f.cmdIncluir.PerformClick()
                Assert.True(msg.Contem("O Nome é obrigatório"), String.Join(" | ", msg.Textos))

                f.txtnome.Text = Nome("NOVO PACIENTE")
                f.cboSexo.SelectedIndex = 1
                f.mskdatanascimento.Text = "01/01/1980"
                f.cbogruposanguineo.Text = "O"
                NoDialogo(Of frmFoto)(Sub() f.btnCapturar.PerformClick(),
                    Sub(d)
                        Dim vInicio As Date = Now
                        ' The loop waits up to 5 s for a frame, pumping messages every 20 ms so
                        ' the capture can fill picCaptura. If no frame arrives, it saves anyway
                        ' and the assert on picFoto01 fails.
                        Do While d.picCaptura.Image Is Nothing AndAlso (Now - vInicio).TotalSeconds < 5
                            Application.DoEvents()
                            Threading.Thread.Sleep(20)
                        Loop
                        d.btnSalvar.PerformClick()
                    End Sub)
                Assert.NotNull(f.picFoto01.Image)
                f.cmdIncluir.PerformClick()
                Assert.True(msg.Contem("Registro cadastrado com sucesso"), String.Join(" | ", msg.Textos))
            End Using
        Finally
            ' Both default forms are discarded, so later tests do not reuse their state.
            Descarta("frmClientes", "frmFoto")
        End Try
        ' Single checks that exactly one client with the unique name was saved.
        Dim c As DataRow = cDados.RetornarDataSet("select * from tbclientes where nome = @n", New MySqlParameter("@n", Nome("NOVO PACIENTE"))).Tables(0).Rows.Cast(Of DataRow).Single
        Assert.Equal(1, CInt(c("sexo")))
        Assert.Equal(New Date(1980, 1, 1), CDate(c("datanascimento")))
        Assert.Equal("O", c("gruposanguineo"))
        ' The photo is stored as a non-empty byte array.
        Assert.True(CType(c("foto"), Byte()).Length > 0)
    End Sub

End Class
