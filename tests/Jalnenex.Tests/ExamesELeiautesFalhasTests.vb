Imports MySql.Data.MySqlClient

''' <summary>Falhas achadas nos cadastros de exames e leiautes, cada uma pelo código do programa.</summary>
<Collection("Banco")>
Public Class ExamesELeiautesFalhasTests

    ''' <summary>
    ''' A private data access object of its own, used by the tests and by Novo for every direct
    ''' statement and helper insert.
    ''' </summary>
    Private ReadOnly cDados As New clsDados

    ''' <summary>
    ''' The BancoDeTeste fixture arrives through the shared "Banco" collection, and xUnit runs the
    ''' collection's tests one at a time; the tests rely on that when they take max(id) as the id of
    ''' the row just inserted.
    ''' </summary>
    Public Sub New(banco As BancoDeTeste)
        ' The globals vAdmin and varCodUsuario are set on each construction, so every test starts
        ' with the same values whatever an earlier test left there.
        vAdmin = "3"
        varCodUsuario = 1
    End Sub

    ''' <summary>
    ''' Leiaute montado pelos laboratórios de apoio (tabelas do Álvaro e do DB): o parâmetro novo leva a unidade criada
    ''' para ele e o valor de referência fica no próprio parâmetro (não no anterior); montado de novo, o valor de referência
    ''' é trocado pelo do catálogo, sem somar outro.
    ''' </summary>
    <Theory>
    <InlineData("alvaro")>
    <InlineData("db")>
    Public Sub LeiauteDoApoioLigaUnidadeEValorDeReferenciaAoParametroNovo(ByVal pApoio As String)
        ' The layout is inserted directly with only a description; the catalog routines below fill
        ' it with parameters.
        cDados.ExecutarComando("insert into tbexameslaudos (descricao) values ('LEIAUTE FALHA P3')")
        Dim vLaudo As Integer = CInt(Valor("select max(idexamelaudo) from tbexameslaudos"))
        ' Leftover FB3 rows from a run that stopped early are removed first, so each catalog table
        ' holds exactly one FB3 row for this test.
        cDados.ExecutarComando("delete from tbexamesapoioalvaro where codigoexame = 'FB3'")
        cDados.ExecutarComando("delete from tbexamesapoiodb where codigoexamedb = 'FB3'")
        ' Alvaro catalog row: one numeric ('N') item with 2 decimals, unit 'fb3/dL' and a
        ' reference text starting with 'VR FB3', which later queries match with like.
        cDados.ExecutarComando("insert into tbexamesapoioalvaro (codigoexame, codigotipo, nomeexame, nometipo, linha, numericoalfa, decimais, unidade, valorreferencia) " &
                               "values ('FB3', 'GLI', 'GLICOSE FB3', 'Glicemia FB3', 1, 'N', 2, 'fb3/dL', 'VR FB3 70 a 99')")
        ' The DB catalog row carries the same description, unit, decimals and reference text, so
        ' both theory cases can share every assertion below.
        cDados.ExecutarComando("insert into tbexamesapoiodb (codigoexamedb, codigoparametrodb, descricaoparametrodb, unidademedida, valorreferencia, decimais, ds_exame, possui_vr, sequencia, tipo) " &
                               "values ('FB3', 'GLI', 'Glicemia FB3', 'fb3/dL', 'VR FB3 70 a 99', 2, 'GLICOSE FB3', 'S', 1, 'Numerico')")
        Try
            Using msg As New Mensagens
                ' The theory parameter picks the routine to test; both get the same exam code,
                ' layout id and last argument 0.
                If pApoio = "alvaro" Then CriarParametrosJalnenexAlvarof("FB3", vLaudo, 0) Else CriarParametrosJalnenexDBf("FB3", vLaudo, 0)
                ' Mensagens collects the messages the program shows; any message at all fails the
                ' build of the layout.
                Assert.True(msg.Textos.Count = 0, String.Join(" | ", msg.Textos))
            End Using
            ' The new parameter is found by its description 'Glicemia FB3'; CInt throws if the
            ' routine created no such parameter.
            Dim vParametro As Integer = CInt(Valor("select idexamelaudopropriedade from tbexameslaudospropriedades where idexamelaudo = @l and descricao = 'Glicemia FB3'", New MySqlParameter("@l", vLaudo)))
            ' The unit 'fb3/dL' is deleted in the Finally, so it is absent on each run; the
            ' routine must create it and link the new parameter to it.
            Assert.Equal(CInt(Valor("select idunidade from tbunidades where sigla = 'fb3/dL'")),
                         CInt(Valor("select idunidade from tbexameslaudospropriedades where idexamelaudopropriedade = @p", New MySqlParameter("@p", vParametro))))
            ' Exactly one reference row with the FB3 text must exist, and it must point at the new
            ' parameter rather than at an earlier item of the layout.
            Assert.Equal(vParametro, CInt(Valor("select idexamelaudopropriedade from tbexameslaudospropriedadesvlref where textocomplementar like 'VR FB3%'")))
            ' No leiaute do DB, a linha "Valores de Referência" fica na mesma linha do parâmetro, não na do item anterior.
            If pApoio = "db" Then Assert.Equal(CInt(Valor("select linha from tbexameslaudospropriedades where idexamelaudopropriedade = @p", New MySqlParameter("@p", vParametro))),
                         CInt(Valor("select linha from tbexameslaudospropriedades where idexamelaudo = @l and descricao = 'Valores de Referência'", New MySqlParameter("@l", vLaudo))))
            ' The catalog's reference text is changed in both tables with one two-statement
            ' command, so either routine sees the new value on the rebuild.
            cDados.ExecutarComando("update tbexamesapoioalvaro set valorreferencia = 'VR FB3 60 a 99' where codigoexame = 'FB3'; update tbexamesapoiodb set valorreferencia = 'VR FB3 60 a 99' where codigoexamedb = 'FB3'")
            ' The same layout is built again to check that the rebuild replaces the existing
            ' reference value instead of adding to it.
            If pApoio = "alvaro" Then CriarParametrosJalnenexAlvarof("FB3", vLaudo, 0) Else CriarParametrosJalnenexDBf("FB3", vLaudo, 0)
            ' group_concat joins every reference row of the parameter with commas; getting back
            ' only the new text proves the old row was replaced and no second row was added.
            Assert.Equal("VR FB3 60 a 99", CStr(Valor("select group_concat(textocomplementar) from tbexameslaudospropriedadesvlref where idexamelaudopropriedade = @p", New MySqlParameter("@p", vParametro))))
        Finally
            ' Cleanup runs children before parents: reference rows, then parameters, then the
            ' layout, then the catalog rows and the created unit.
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
        ' The table and the convenio are created directly, and their ids are taken with max().
        cDados.ExecutarComando("insert into tbtabeladeprecos (descricao) values ('TABELA FALHA P3')")
        Dim vTabela As Integer = CInt(Valor("select max(idtabeladeprecos) from tbtabeladeprecos"))
        ' The convenio points at the new price table; saving the exam is expected to link the
        ' exam's price for that table to this convenio.
        cDados.ExecutarComando("insert into tbconvenios (nome, idtabeladeprecos) values ('CONVENIO FALHA P3', @t)", New MySqlParameter("@t", vTabela))
        Dim vConvenio As Integer = CInt(Valor("select max(idconvenio) from tbconvenios"))
        Dim vExame As Integer = 0
        Try
            ' The exam is saved through its class, as the exam screen does, so any price creation
            ' done while saving runs here.
            Dim ex As New clnExames
            ex.descricao = "EXAME FALHA P3"
            ex.Gravar()
            ' BuscarCod returns the id of the saved exam; vExame stays 0 if saving throws, and the
            ' deletes in the Finally then match nothing.
            vExame = ex.BuscarCod()
            ' CInt throws if saving created no price of the new exam in this table.
            Dim vPreco As Integer = CInt(Valor("select idexamepreco from tbexamepreco where idexame = @e and idtabeladeprecos = @t",
                                                New MySqlParameter("@e", vExame), New MySqlParameter("@t", vTabela)))
            ' The convenio's link (tbconveioexamepreco, named as it stands) must point at the new
            ' exam's price and not at an older price row.
            Assert.Equal(vPreco, CInt(Valor("select idexamepreco from tbconveioexamepreco where idconvenio = @c", New MySqlParameter("@c", vConvenio))))
        Finally
            ' The link is deleted before the price, and the price before the exam and table it
            ' references.
            cDados.ExecutarComando("delete from tbconveioexamepreco where idconvenio = @c", New MySqlParameter("@c", vConvenio))
            cDados.ExecutarComando("delete from tbexamepreco where idexame = @e", New MySqlParameter("@e", vExame))
            cDados.ExecutarComando("delete from tbexames where idexame = @e", New MySqlParameter("@e", vExame))
            cDados.ExecutarComando("delete from tbconvenios where idconvenio = @c", New MySqlParameter("@c", vConvenio))
            cDados.ExecutarComando("delete from tbtabeladeprecos where idtabeladeprecos = @t", New MySqlParameter("@t", vTabela))
        End Try
    End Sub

    ''' <summary>
    ''' Grupo de exames lançado no pedido aberto (frmConsultaGrupoExames): o leiaute fica ligado ao exame que o grupo
    ''' acabou de incluir no pedido, não ao exame gravado antes dele.
    ''' </summary>
    <Fact>
    Public Sub GrupoDeExamesNoPedidoLigaOLeiauteAoExameIncluido()
        ' Each fixture row is created through Novo, which returns the max id right after the
        ' insert.
        Dim vTabela As Integer = Novo("insert into tbtabeladeprecos (descricao) values ('TABELA GRUPO P3')", "tbtabeladeprecos", "idtabeladeprecos")
        Dim vConvenio As Integer = Novo("insert into tbconvenios (nome, idtabeladeprecos) values ('CONVENIO GRUPO P3', " & vTabela & ")", "tbconvenios", "idconvenio")
        Novo("insert into tbconvenioplanos (descricao, idconvenio, percentualpagoconvenio) values ('PLANO GRUPO P3', " & vConvenio & ", 100)", "tbconvenioplanos", "idconvenioplano")
        Dim vMaterial As Integer = Novo("insert into tbmateriais (descricao) values ('MATERIAL GRUPO P3')", "tbmateriais", "idmaterial")
        Dim vExame As Integer = Novo("insert into tbexames (descricao, idmaterial, sexoaqueseaplica, tipoprazoentrega, ativo) values ('EXAME GRUPO P3', " & vMaterial & ", 2, 1, 1)", "tbexames", "idexame")
        Dim vLaudo As Integer = Novo("insert into tbexameslaudos (descricao, idexame, idmaterial, ativo) values ('LEIAUTE GRUPO P3', " & vExame & ", " & vMaterial & ", 1)", "tbexameslaudos", "idexamelaudo")
        ' The price has been in force since 2020-01-01 with no end date, so it is in force today
        ' until the test moves it.
        Dim vPreco As Integer = Novo("insert into tbexamepreco (idexame, idtabeladeprecos, iniciovigencia, qtdch, valorreal) values (" & vExame & ", " & vTabela & ", '2020-01-01', 1, 10)", "tbexamepreco", "idexamepreco")
        Novo("insert into tbconveioexamepreco (idconvenio, idexamepreco, naocobre) values (" & vConvenio & ", " & vPreco & ", 0)", "tbconveioexamepreco", "idconveioexamepreco")
        Dim vGrupo As Integer = Novo("insert into tbgrupoexames (descricao) values ('GRUPO P3')", "tbgrupoexames", "idgrupoexame")
        Novo("insert into tbgrupoexamesexames (idexame, idgrupoexame) values (" & vExame & ", " & vGrupo & ")", "tbgrupoexamesexames", "idgrupoexameexame")
        ' The pedido is created without exams; the group screen adds them.
        Dim vPedido As Integer = Novo("insert into tbpedidos (idconvenio, idpostodecoleta) values (" & vConvenio & ", 1)", "tbpedidos", "idpedido")
        ' The default instance of frmPedidos is used and filled like an open pedido, with code,
        ' convenio, plan and posto. The group screen is shown owned by it, and the Finally resets
        ' the instance.
        Dim frmPedidos As frmPedidos = Padrao("frmPedidos")
        Dim vSemPreco As Integer = 0
        Try
            frmPedidos.txtCodigo.Text = vPedido
            frmPedidos.lblidconvenio.Text = vConvenio
            frmPedidos.cboidconvenioplano.Text = "PLANO GRUPO P3"
            frmPedidos.lblidpostodecoleta.Text = "1"
            frmPedidos.dtpdataprevistaentreda.Handle.ToString() ' a date picker without a window gives "" as its text under Mono
            Using msg As New Mensagens, f As New frmConsultaGrupoExames
                f.Show(frmPedidos)
                f.cboidgrupoexame.Text = "GRUPO P3"
                ' The combo selection loads the group's exams into the grid; this group has one
                ' exam.
                Assert.Equal(1, f.dgvtbgrupoexamesexames.Rows.Count)
                ' Confirming should add the exam to the pedido without any message.
                f.cmdConfirmar.PerformClick()
                Assert.True(msg.Textos.Count = 0, String.Join(" | ", msg.Textos))
            End Using
            ' The layout's item must be the exam item that the group just added to this pedido.
            Assert.Equal(Valor("select idpedidoexame from tbpedidosexames where idpedido = " & vPedido),
                         Valor("select idpedidoexame from tbpedidosexameslaudos where idexamelaudo = " & vLaudo))
            ' Um preço que só começa amanhã ainda não está em vigência, mesmo terminando depois de hoje.
            cDados.ExecutarComando("update tbexamepreco set iniciovigencia = curdate() + interval 1 day, finalvigencia = curdate() + interval 1 year where idexamepreco = " & vPreco)
            ' With the price starting tomorrow, confirming the group again must be refused with
            ' the validity message.
            Using msg As New Mensagens, f As New frmConsultaGrupoExames
                f.Show(frmPedidos)
                f.cboidgrupoexame.Text = "GRUPO P3"
                f.cmdConfirmar.PerformClick()
                Assert.True(msg.Contem("fora do prazo de vigência"), String.Join(" | ", msg.Textos))
            End Using
            ' Um exame sem preço antes dele no grupo não impede que ele seja incluído.
            cDados.ExecutarComando("update tbexamepreco set iniciovigencia = '2020-01-01', finalvigencia = null where idexamepreco = " & vPreco)
            ' An exam with no price row at all is added to the group.
            vSemPreco = Novo("insert into tbexames (descricao, idmaterial, sexoaqueseaplica, tipoprazoentrega, ativo) values ('EXAME SEM PRECO P3', " & vMaterial & ", 2, 1, 1)", "tbexames", "idexame")
            ' The pedido's items are cleared and the group is rebuilt with the priceless exam
            ' inserted before the priced one. This checks that the priceless exam does not stop
            ' the ones after it.
            cDados.ExecutarComando("delete from tbpedidosexameslaudos where idexamelaudo = " & vLaudo)
            cDados.ExecutarComando("delete from tbpedidosexames where idpedido = " & vPedido)
            cDados.ExecutarComando("delete from tbgrupoexamesexames where idgrupoexame = " & vGrupo)
            cDados.ExecutarComando("insert into tbgrupoexamesexames (idexame, idgrupoexame) values (" & vSemPreco & ", " & vGrupo & "), (" & vExame & ", " & vGrupo & ")")
            Using msg As New Mensagens, f As New frmConsultaGrupoExames
                f.Show(frmPedidos)
                f.cboidgrupoexame.Text = "GRUPO P3"
                f.cmdConfirmar.PerformClick()
                ' The priceless exam yields its message, and the assertion below shows the priced
                ' exam was still added as the pedido's only item.
                Assert.True(msg.Contem("Exame sem preço definido"), String.Join(" | ", msg.Textos))
            End Using
            Assert.Equal(vExame, CInt(Valor("select idexame from tbpedidosexames where idpedido = " & vPedido)))
        Finally
            ' Cleanup deletes dependent rows first; vSemPreco is 0 if the test stopped before
            ' creating it, which matches no exam.
            cDados.ExecutarComando("delete from tbpedidosexameslaudos where idexamelaudo = " & vLaudo)
            cDados.ExecutarComando("delete from tbpedidosexames where idpedido = " & vPedido)
            cDados.ExecutarComando("delete from tbpedidos where idpedido = " & vPedido)
            cDados.ExecutarComando("delete from tbgrupoexamesexames where idgrupoexame = " & vGrupo)
            cDados.ExecutarComando("delete from tbgrupoexames where idgrupoexame = " & vGrupo)
            cDados.ExecutarComando("delete from tbconveioexamepreco where idexamepreco = " & vPreco)
            cDados.ExecutarComando("delete from tbexamepreco where idexamepreco = " & vPreco)
            cDados.ExecutarComando("delete from tbexameslaudos where idexamelaudo = " & vLaudo)
            cDados.ExecutarComando("delete from tbexames where idexame in (" & vExame & ", " & vSemPreco & ")")
            cDados.ExecutarComando("delete from tbmateriais where idmaterial = " & vMaterial)
            cDados.ExecutarComando("delete from tbconvenioplanos where idconvenio = " & vConvenio)
            cDados.ExecutarComando("delete from tbconvenios where idconvenio = " & vConvenio)
            cDados.ExecutarComando("delete from tbtabeladeprecos where idtabeladeprecos = " & vTabela)
            ' The default instance is cleared so a later test gets a fresh frmPedidos.
            Padrao("frmPedidos") = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Runs the insert and returns max(pCampoId) as its id; this holds only because the collection
    ''' runs its tests one at a time.
    ''' </summary>
    Private Function Novo(ByVal pInsert As String, ByVal pTabela As String, ByVal pCampoId As String) As Integer
        cDados.ExecutarComando(pInsert)
        Return CInt(Valor("select max(" & pCampoId & ") from " & pTabela))
    End Function

End Class
