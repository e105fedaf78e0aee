Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

<Collection("Banco")>
Public Class IntegracaoTests

    ''' <summary>
    ''' A new clsDados for each test instance, used by Inserir and by the queries below.
    ''' </summary>
    Private ReadOnly c As New clsDados

    Public Sub New(banco As BancoDeTeste)
    End Sub

    ''' <summary>
    ''' last_insert_id() belongs to the MySQL session, so the returned id is that of this insert
    ''' only when both calls use the same connection; an insert of no row leaves it unchanged.
    ''' </summary>
    Private Function Inserir(sql As String) As Integer
        c.ExecutarComando(sql)
        Return c.RetornarIdNumerico("select last_insert_id()")
    End Function

    <Fact>
    Public Sub AtualizaTabelasWebPublicaMateriaisNaBaseWeb()
        ' A row left by an earlier run is removed so the description maps to one id.
        c.ExecutarComando("delete from jalnenex.tbmateriais where descricao = 'Material web P7'")
        Dim id As Integer = Inserir("insert into jalnenex.tbmateriais (descricao) values ('Material web P7')")
        ' As telas de cadastro gravam estes campos sempre preenchidos; linhas deixadas por outros testes, não.
        c.ExecutarComando("update jalnenex.tbtabeladeprecos set codigotiss = '' where codigotiss is null")
        c.ExecutarComando("update jalnenex.tbexamepreco set qtdch = 0 where qtdch is null")
        c.ExecutarComando("update jalnenex.tbexamepreco set valorreal = 0 where valorreal is null")
        ' BaseWeb is selected globally before the form is created, so the click below runs under
        ' that mode.
        vMetodoArmazenamento = EnmMetodosArmazenamento.BaseWeb
        Using f As New frmAtualizaTabelasWeb, msg As New Mensagens
            f.Show()
            f.btnInternet.PerformClick()
            ' Exactly one message, "Concluído", is allowed; any other message fails the test with
            ' the joined texts.
            Assert.True(msg.Textos.Count = 1 AndAlso msg.Textos(0) = "Concluído", String.Join(" | ", msg.Textos))
        End Using
        ' The material must appear in jalnenexweb with the same idmaterial it has in the
        ' laboratory base.
        Assert.Equal("Material web P7", Valor("select descricao from jalnenexweb.tbmateriais where idmaterial = @id", New MySqlParameter("@id", id)))
        c.ExecutarComando("delete from jalnenex.tbmateriais where idmaterial = " & id)
    End Sub

    ''' <summary>Fonte ODBC lab_dos (arquivo SQLite pelo driver SQLite3 do unixODBC) com dois clientes do sistema DOS.</summary>
    Private Shared Sub FonteLabDos(nome1 As String, nome2 As String)
        ' The folder under the temp path is fixed; an old database file is deleted so that create
        ' table below does not meet an existing table.
        Dim pasta As String = IO.Path.Combine(IO.Path.GetTempPath, "lab_dos_p7")
        IO.Directory.CreateDirectory(pasta)
        Dim banco As String = IO.Path.Combine(pasta, "lab_dos.db")
        If IO.File.Exists(banco) Then IO.File.Delete(banco)
        ' The ini defines the DSN lab_dos with the SQLite3 driver and the database path, e.g.
        ' Database=/tmp/lab_dos_p7/lab_dos.db, and ODBCINI points unixODBC at it.
        IO.File.WriteAllText(IO.Path.Combine(pasta, "odbc.ini"), "[lab_dos]" & vbLf & "Driver=SQLite3" & vbLf & "Database=" & banco & vbLf)
        Environment.SetEnvironmentVariable("ODBCINI", IO.Path.Combine(pasta, "odbc.ini"))
        Using cn As New Data.Odbc.OdbcConnection("Dsn=lab_dos")
            cn.Open()
            ' Only nome2 has its quotes doubled, so "JOAO D'AVILA 123" goes into the SQL as "JOAO
            ' D''AVILA 123" while nome1 goes in as given; the second client has a null bairro and
            ' nascimento and the CEP "000".
            For Each sql As String In {"create table lab_clie (nome varchar(70), endereco varchar(70), bairro varchar(40), cidade varchar(40), cep varchar(8), nascimento date, sexo char(1))",
                                       "insert into lab_clie values ('" & nome1 & "', 'Rua A, 10', 'Centro', 'SAO FELIX DO XINGU', '68380000', '1980-05-02', 'F')",
                                       "insert into lab_clie values ('" & nome2.Replace("'", "''") & "', 'Rua B, 20', null, 'BELEM', '000', null, 'M')"}
                Using cmd As New Data.Odbc.OdbcCommand(sql, cn)
                    cmd.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ImportaClientesDoSistemaDOSPelaFonteOdbc()
        ' Ticks make the names unique for each run, so each lookup by name below expects one row.
        Dim sufixo As String = Date.Now.Ticks.ToString
        FonteLabDos("MARIA DOS " & sufixo, "JOAO D'AVILA " & sufixo)
        ' Um terceiro cliente sem CEP e sem nascimento, depois dos que os têm.
        Using cn As New Data.Odbc.OdbcConnection("Dsn=lab_dos"), cmd As New Data.Odbc.OdbcCommand("insert into lab_clie values ('ANA SEM CEP " & sufixo & "', 'Rua C, 30', 'Centro', 'BELEM', null, null, 'F')", cn)
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
        Using f As New frmImporta, msg As New Mensagens
            f.Show()
            f.cmdOK.PerformClick()
            ' Confirming with no destination chosen must only warn; index 1 of cbotipo is then
            ' chosen for the import.
            Assert.Contains("Selecione um destino antes de confirmar", msg.Textos)
            f.cbotipo.SelectedIndex = 1
            f.cmdOK.PerformClick()
            Assert.Contains("Fim da operação", msg.Textos)
        End Using
        Dim ds As DataSet = c.RetornarDataSet("select sexo, codmunibge, uf, cep from jalnenex.tbclientes where nome = @n", New MySqlParameter("@n", "MARIA DOS " & sufixo))
        Assert.Equal(1, ds.Tables(0).Rows.Count)
        ' The F client is expected with sexo 1, and the M client below with 0.
        Assert.Equal(1, CInt(ds.Tables(0).Rows(0)("sexo")))
        ' The city and CEP of the first client must yield the municipality code and state asserted
        ' here.
        Assert.Equal(7300, CInt(ds.Tables(0).Rows(0)("codmunibge")))
        Assert.Equal("PA", ds.Tables(0).Rows(0)("uf"))
        ' The apostrophe is dropped on import, so the client is looked up as "JOAO DAVILA".
        ds = c.RetornarDataSet("select sexo, cep from jalnenex.tbclientes where nome = @n", New MySqlParameter("@n", "JOAO DAVILA " & sufixo))
        Assert.Equal(1, ds.Tables(0).Rows.Count)
        Assert.Equal(0, CInt(ds.Tables(0).Rows(0)("sexo")))
        ' The CEP "000" is stored empty and the null birth date stays DBNull; a null CEP is also
        ' stored empty.
        Assert.Equal("", ds.Tables(0).Rows(0)("cep"))
        Assert.Equal(DBNull.Value, Valor("select datanascimento from jalnenex.tbclientes where nome = @n", New MySqlParameter("@n", "JOAO DAVILA " & sufixo)))
        Assert.Equal("", Valor("select cep from jalnenex.tbclientes where nome = @n", New MySqlParameter("@n", "ANA SEM CEP " & sufixo)))
    End Sub

    <Fact>
    Public Sub ImportaPedidosDoJalnenexMonitorDaInstituicao()
        ' p holds idpedido, idprop, idpel, idexame, idmaterial and idlaudo at indexes 0 to 5.
        Dim p() As Integer = PedidoComExame("TSH monitor P7")
        ' A razão social escrita com barra invertida (S\A) é achada no laboratório e no Monitor como foi escrita.
        Dim inst As String = "Hospital Monitor P7 S\A " & p(0)
        ' Replace doubles the backslash for the SQL literal: "S\A" is written as "S\\A", and MySQL
        ' stores "S\A" again.
        Dim idinst As Integer = Inserir("insert into jalnenex.tbinstituicoes (razaosocial) values ('" & Replace(inst, "\", "\\") & "')")
        ' O Monitor tem os seus cadastros (jalnenexmonitor); o exame dele aponta o do laboratório pelo código de origem.
        Dim idinstm As Integer = Inserir("insert into jalnenexmonitor.tbinstituicoes (razaosocial, idempresa) values ('" & Replace(inst, "\", "\\") & "', 0)")
        ' codsistemaorigem holds the laboratory exam id p(3), which links the Monitor exam to it.
        Dim idexm As Integer = Inserir("insert into jalnenexmonitor.tbexames (descricao, codsistemaorigem, idempresa) values ('TSH monitor P7', '" & p(3) & "', 0)")
        ' The web material takes the laboratory material id p(4), the same id the web exam row
        ' below uses.
        c.ExecutarComando("insert into jalnenexweb.tbmateriais (idmaterial, descricao, idempresa) values (" & p(4) & ", 'Soro P7', 0)")
        Dim idcli As Integer = Inserir("insert into jalnenexmonitor.tbclientes (nome, datanascimento, sexo, cpf, idempresa) values ('Paciente monitor P7 " & p(0) & "', '1985-06-07', 1, '', 0)")
        Dim idreq As Integer = Inserir("insert into jalnenexmonitor.tbrequisitantes (nome, numeronoconselho, idempresa) values ('Dra Monitor P7', '555', 0)")
        ' idpedidosistemaorigem starts as "Aguardando"; after the import it is expected to hold
        ' the number of the laboratory order created.
        Dim idweb As Integer = Inserir("insert into jalnenexmonitor.tbpedidosweb (idusuario, data, horario, idcliente, idrequisitante, qtdexames, idinstituicao, idpedidosistemaorigem, idempresa) values (1, curdate(), '10:00', " & idcli & ", " & idreq & ", 1, " & idinstm & ", 'Aguardando', 0)")
        Inserir("insert into jalnenexmonitor.tbpedidoswebexames (idpedidoweb, idexame, idmaterial, datacoleta, horariocoleta, materialpendente, idempresa, dataprevistaentreda) values (" & idweb & ", " & idexm & ", " & p(4) & ", curdate(), '09:30', 0, 0, curdate())")

        Using f As New frmImportarPedidosLM, msg As New Mensagens
            f.Show()
            ' First throws if no grid row shows the institution name with its single backslash,
            ' which fails the test at this point.
            Dim linha As DataGridViewRow = f.dgv1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("instituicao").Value) = inst)
            linha.Cells("selecionar").Value = True
            f.btnOk.PerformClick()
        End Using
        Dim idlab As String = CStr(Valor("select idpedidosistemaorigem from jalnenexmonitor.tbpedidosweb where idpedidoweb = @id", New MySqlParameter("@id", idweb)))
        ' IsNumeric shows that the "Aguardando" marker was replaced by an order number.
        Assert.True(IsNumeric(idlab), idlab)
        ' The new order must belong to a client named as in the Monitor and point to the
        ' laboratory institution found by razaosocial.
        Dim ds As DataSet = c.RetornarDataSet("select c.nome, p.idinstituicao from jalnenex.tbpedidos p inner join jalnenex.tbclientes c on c.idcliente = p.idcliente where p.idpedido = @id", New MySqlParameter("@id", CInt(idlab)))
        Assert.Equal("Paciente monitor P7 " & p(0), ds.Tables(0).Rows(0)("nome"))
        Assert.Equal(idinst, CInt(ds.Tables(0).Rows(0)("idinstituicao")))
        ' Exactly one exam line with a laudo must exist for the lab exam p(3) in that order.
        Assert.Equal(1L, CLng(Valor("select count(*) from jalnenex.tbpedidosexames pe inner join jalnenex.tbpedidosexameslaudos pel on pel.idpedidoexame = pe.idpedidoexame where pe.idpedido = @id and pe.idexame = @ex", New MySqlParameter("@id", CInt(idlab)), New MySqlParameter("@ex", p(3)))))
    End Sub

    ''' <summary>Pedido com um exame cujo leiaute tem a propriedade 'Glicose P7'; devolve (idpedido, idpropriedade, idpedidoexamelaudo).</summary>
    Private Function PedidoComExame(descricaoExame As String) As Integer()
        ' Every insert goes through Inserir, so each id is read right after its own insert; the
        ' order uses idcliente 1.
        Dim idexame As Integer = Inserir("insert into jalnenex.tbexames (descricao, ativo) values ('" & descricaoExame & "', 1)")
        Dim idmaterial As Integer = Inserir("insert into jalnenex.tbmateriais (descricao) values ('Soro P7')")
        Dim idlaudo As Integer = Inserir("insert into jalnenex.tbexameslaudos (idexame, idmaterial, descricao, ativo) values (" & idexame & ", " & idmaterial & ", '" & descricaoExame & "', 1)")
        Dim idprop As Integer = Inserir("insert into jalnenex.tbexameslaudospropriedades (idexamelaudo, descricao, tipo, coluna) values (" & idlaudo & ", 'Glicose P7', 1, 1)")
        Dim idpedido As Integer = Inserir("insert into jalnenex.tbpedidos (idcliente, data, horario) values (1, curdate(), '08:00')")
        Dim idpe As Integer = Inserir("insert into jalnenex.tbpedidosexames (idpedido, idexame, idmaterial) values (" & idpedido & ", " & idexame & ", " & idmaterial & ")")
        Dim idpel As Integer = Inserir("insert into jalnenex.tbpedidosexameslaudos (idpedidoexame, idexamelaudo) values (" & idpe & ", " & idlaudo & ")")
        ' Six ids are returned, in this order: order, property, order laudo, exam, material and
        ' layout.
        Return {idpedido, idprop, idpel, idexame, idmaterial, idlaudo}
    End Function

    <Fact>
    Public Sub ImportarResultadosGravaOValorDoArquivoNoPedido()
        Dim p() As Integer = PedidoComExame("Glicemia P7")
        ' The file below carries the order number as the second field of its first line, matching
        ' linha 1 and coluna 2 with ";" as the delimiter.
        Dim idint As Integer = Inserir("insert into jalnenex.tbintegracaoresultados (descricao, delimitador, linha, coluna) values ('Equipamento P7 " & p(0) & "', ';', 1, 2)")
        ' The name "GLI" is mapped to property p(1); with these settings the test expects
        ' "GLI;98,5" to give 98.5.
        Inserir("insert into jalnenex.tbintegracaoresultadospropriedades (idintegracaoresultado, idexamelaudopropriedade, nomeorigem, orientacaodado, incremcolunaposnome_resultado, fatormultiplicacao) values (" & idint & ", " & p(1) & ", 'GLI', 0, 1, 1)")
        Dim arquivo As String = IO.Path.Combine(IO.Path.GetTempPath, "resultados_p7_" & p(0) & ".txt")
        ' "OUTRO;1" has no mapping, and ImportarArquivo is expected to return 1 for this file.
        IO.File.WriteAllText(arquivo, "PEDIDO;" & p(0) & vbLf & "GLI;98,5" & vbLf & "OUTRO;1" & vbLf)

        Using f As New frmImportarResultados
            ' ImportarArquivo is called directly, without showing the form.
            Assert.Equal(1, f.ImportarArquivo(arquivo, idint))
        End Using
        Dim ds As DataSet = c.RetornarDataSet("select resultadonumerico, resultadotextopequeno from jalnenex.tbpedidosexameslaudosresultados where idpedidoexamelaudo = @id", New MySqlParameter("@id", p(2)))
        Assert.Equal(1, ds.Tables(0).Rows.Count)
        ' The comma decimal "98,5" is stored as 98.5 in resultadonumerico and kept as typed in
        ' resultadotextopequeno.
        Assert.Equal(98.5D, CDec(ds.Tables(0).Rows(0)(0)))
        Assert.Equal("98,5", ds.Tables(0).Rows(0)(1))

        ' Importar de novo altera a mesma linha
        IO.File.WriteAllText(arquivo, "PEDIDO;" & p(0) & vbLf & "GLI;101" & vbLf)
        Using f As New frmImportarResultados
            f.ImportarArquivo(arquivo, idint)
        End Using
        Assert.Equal(101D, CDec(Valor("select resultadonumerico from jalnenex.tbpedidosexameslaudosresultados where idpedidoexamelaudo = @id", New MySqlParameter("@id", p(2)))))
        ' There is still one result row for the laudo, since the second import updated it to 101.
        Assert.Equal(1L, CLng(Valor("select count(*) from jalnenex.tbpedidosexameslaudosresultados where idpedidoexamelaudo = @id", New MySqlParameter("@id", p(2)))))
    End Sub

    <Fact>
    Public Sub ImportarResultadosSemTabelaDeIntegracaoAvisa()
        Using f As New frmImportarResultados, msg As New Mensagens
            f.Show()
            ' With no integration table chosen, a file name must only bring a warning, and calling
            ' ImportarArquivo with id -1 must throw exactly System.Exception.
            f.txtNomeArquivo.Text = "/tmp/nao_existe.txt"
            f.btnImportar.PerformClick()
            Assert.Contains("Selecione a tabela de integração", msg.Textos)
            Assert.Throws(Of Exception)(Function() f.ImportarArquivo("/tmp/nao_existe.txt", -1))
        End Using
    End Sub

    <Fact>
    Public Sub ImportaPedidoDoPostoDeColetaDaBaseWeb()
        Dim p() As Integer = PedidoComExame("Ureia posto P7")
        Dim idcli As Integer = Inserir("insert into jalnenexweb.tbclientes_p (nome, datanascimento, sexo) values ('Paciente posto P7 " & p(0) & "', '1990-01-02', 1)")
        Dim idreq As Integer = Inserir("insert into jalnenexweb.tbrequisitantes_p (nome, numeronoconselho) values ('Dr Posto P7', '1234')")
        ' A pre-order with fechado 1, posto 1 and idpedido_lab 0; after the import, idpedido_lab
        ' must hold the laboratory order id.
        Dim idped As Integer = Inserir("insert into jalnenexweb.tbpedidos_p (idpedido_lab, idcliente_p, idrequisitante_p, fechado, idpostodecoleta, data, horario, qtdexames, horaautorizacao, indicacaoacidente, tipodesaida) values (0, " & idcli & ", " & idreq & ", 1, 1, curdate(), '09:00', 1, '', 0, 0)")
        Inserir("insert into jalnenexweb.tbpedidosexames_p (idpedido_p, idexame, idmaterial, idpostodecoleta, materialpendente, dataprevistaentreda, horariocoleta, valoracobrar, valoracobrarcliente, valoradicionalacobrar, enviaremail, qtdch, valorreal, percentualpagoconvenio) values (" & idped & ", " & p(3) & ", " & p(4) & ", 1, 0, curdate(), '09:10', 10, 0, 0, 0, 1, 10, 100)")
        Inserir("insert into jalnenexweb.tbpedidosmedicamento_p (idpedido_p, medicamento) values (" & idped & ", 'Dipirona')")
        ' Segundo pré-pedido do mesmo paciente (outro cadastro no posto): no laboratório fica um só cliente.
        Dim idcli2 As Integer = Inserir("insert into jalnenexweb.tbclientes_p (nome, datanascimento, sexo) values ('Paciente posto P7 " & p(0) & "', '1990-01-02', 1)")
        ' This second pre-order has qtdexames 0 and its own client row with the same name and
        ' birth date.
        Dim idped2 As Integer = Inserir("insert into jalnenexweb.tbpedidos_p (idpedido_lab, idcliente_p, idrequisitante_p, fechado, idpostodecoleta, data, horario, qtdexames, horaautorizacao, indicacaoacidente, tipodesaida) values (0, " & idcli2 & ", " & idreq & ", 1, 1, curdate(), '09:05', 0, '', 0, 0)")

        Using f As New frmImportarPedidosPosto, msg As New Mensagens
            f.Show()
            ' Choosing "POSTO PRINCIPAL" must set the label to id 1, the posto of both pre-orders.
            f.cboidpostodecoleta.SelectedItem = "POSTO PRINCIPAL"
            Assert.Equal("1", f.lblidpostodecoleta.Text)
            f.btnPesquisar.PerformClick()
            Dim linha As DataGridViewRow = f.dgv1.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("idpedido_p").Value) = idped)
            ' After the search, the pre-order must already be marked for import.
            Assert.True(CBool(linha.Cells("selecionar").Value))
            f.cmdAlterar.PerformClick()
            Assert.Contains("Procedimento concluído!", msg.Textos)
        End Using
        Dim idlab As Integer = CInt(Valor("select idpedido_lab from jalnenexweb.tbpedidos_p where idpedido_p = @id", New MySqlParameter("@id", idped)))
        Assert.True(idlab > 0)
        Assert.Equal("Paciente posto P7 " & p(0), Valor("select c.nome from jalnenex.tbpedidos p inner join jalnenex.tbclientes c on c.idcliente = p.idcliente where p.idpedido = @id", New MySqlParameter("@id", idlab)))
        Assert.Equal(1L, CLng(Valor("select count(*) from jalnenex.tbpedidosexames pe inner join jalnenex.tbpedidosexameslaudos pel on pel.idpedidoexame = pe.idpedidoexame where pe.idpedido = @id", New MySqlParameter("@id", idlab))))
        ' The medication follows the order into tbpedidosmedicamento.
        Assert.Equal("Dipirona", Valor("select medicamento from jalnenex.tbpedidosmedicamento where idpedido = @id", New MySqlParameter("@id", idlab)))
        Dim idlab2 As Integer = CInt(Valor("select idpedido_lab from jalnenexweb.tbpedidos_p where idpedido_p = @id", New MySqlParameter("@id", idped2)))
        ' Both imported orders must point to the same laboratory client.
        Assert.Equal(CInt(Valor("select idcliente from jalnenex.tbpedidos where idpedido = @id", New MySqlParameter("@id", idlab))),
                     CInt(Valor("select idcliente from jalnenex.tbpedidos where idpedido = @id", New MySqlParameter("@id", idlab2))))
    End Sub

    <Fact>
    Public Sub ImportaResultadosDoApoioDBDoArquivoXML()
        Dim p() As Integer = PedidoComExame("Glicose apoio P7")
        ' The support exam uses the code in vCodApoioDB and the code GLIP7, which the XML names in
        ' CodigoExameDB; the param row maps GLICOSE to p(1) with numeric conversion.
        Dim idapoio As Integer = Inserir("insert into jalnenex.tbexamesapoio (idexame, idlaboratorioapoio, idexamelaudo, codigoapoio) values (" & p(3) & ", " & vCodApoioDB & ", " & p(5) & ", 'GLIP7')")
        Inserir("insert into jalnenex.tbexamesapoioparam (idexamesapoio, idexame, idexamelaudopropriedade, converterparanumerico, descricao) values (" & idapoio & ", " & p(3) & ", " & p(1) & ", 1, 'GLICOSE')")
        ' Example: order 123 gives lot "7123"; the second run below uses "8123", so the two lots
        ' differ.
        Dim lote As String = "7" & p(0).ToString
        Dim arquivo As String = IO.Path.Combine(IO.Path.GetTempPath, "lote_db_p7_" & p(0) & ".xml")
        ' The result ties NumeroAtendimentoApoiado to the order, CodigoExameDB to GLIP7 and
        ' CodigoParametroDB to GLICOSE, with the value "87,3".
        IO.File.WriteAllText(arquivo, "<ct_LoteResultados_v1><NumeroLote>" & lote & "</NumeroLote><CodigoApoiado>1</CodigoApoiado><ListaResultados><ct_Resultado_v1>" &
            "<NumeroAtendimentoApoiado>" & p(0) & "</NumeroAtendimentoApoiado><ListaResultadoProcedimentos><ct_ResultadoProcedimentos_v1><CodigoExameDB>GLIP7</CodigoExameDB>" &
            "<ListaResultadoTexto><ct_ResultadoTexto_v1><CodigoParametroDB>GLICOSE</CodigoParametroDB><ValorResultado>87,3</ValorResultado><UnidadeMedida>mg/dL</UnidadeMedida></ct_ResultadoTexto_v1></ListaResultadoTexto>" &
            "</ct_ResultadoProcedimentos_v1></ListaResultadoProcedimentos></ct_Resultado_v1></ListaResultados></ct_LoteResultados_v1>")

        Using f As New frmImportaXMLApoio, msg As New Mensagens
            f.Show()
            Try
                f.ImportarResultadosDB(arquivo, strConexao, 1)
            Catch ex As System.ComponentModel.Win32Exception
                ' Depois de gravar, o resumo .txt é aberto pelo programa associado; o Mono desta máquina não abre arquivos assim.
            End Try
            ' Only the start of the completion message is checked.
            Assert.True(msg.Textos.Exists(Function(t) t.StartsWith("Importação DB Diagnósticos concluída")), String.Join(" | ", msg.Textos))
        End Using
        Assert.Equal(87.3D, CDec(Valor("select resultadonumerico from jalnenex.tbpedidosexameslaudosresultados where idpedidoexamelaudo = @id", New MySqlParameter("@id", p(2)))))
        ' The lot number must be recorded once in tblotesdb.
        Assert.Equal(1L, CLng(Valor("select count(*) from jalnenex.tblotesdb where numerolote = @l", New MySqlParameter("@l", lote))))

        ' Outro lote cujo primeiro nó não traz o número do pedido: o nó seguinte ainda é importado.
        IO.File.WriteAllText(arquivo, IO.File.ReadAllText(arquivo).Replace("<NumeroLote>" & lote, "<NumeroLote>8" & p(0)).Replace("87,3", "91,2").Replace("<ListaResultados>", "<ListaResultados><ct_Resultado_v1><ListaResultadoProcedimentos/></ct_Resultado_v1>"))
        Using f As New frmImportaXMLApoio, msg As New Mensagens
            f.Show()
            Try
                f.ImportarResultadosDB(arquivo, strConexao, 1)
            Catch ex As System.ComponentModel.Win32Exception
            End Try
            Assert.True(msg.Textos.Exists(Function(t) t.StartsWith("Importação DB Diagnósticos concluída")), String.Join(" | ", msg.Textos))
        End Using
        ' The order's result must be updated to 91.2 even though the first result node had no
        ' order number.
        Assert.Equal(91.2D, CDec(Valor("select resultadonumerico from jalnenex.tbpedidosexameslaudosresultados where idpedidoexamelaudo = @id", New MySqlParameter("@id", p(2)))))
    End Sub

    <Fact>
    Public Sub ImportaResultadosDoApoioAlvaroDoArquivoXML()
        Dim p() As Integer = PedidoComExame("Glicose Alvaro P7")
        Dim idapoio As Integer = Inserir("insert into jalnenex.tbexamesapoio (idexame, idlaboratorioapoio, idexamelaudo, codigoapoio) values (" & p(3) & ", " & vCodApoioAlvaro & ", " & p(5) & ", 'GLIA7')")
        Inserir("insert into jalnenex.tbexamesapoioparam (idexamesapoio, idexame, idexamelaudopropriedade, converterparanumerico, descricao) values (" & idapoio & ", " & p(3) & ", " & p(1) & ", 1, 'GLICOSE')")
        Dim arquivo As String = IO.Path.Combine(IO.Path.GetTempPath, "alvaro_p7_" & p(0) & ".xml")
        ' The file declares exam GLIA7 with result line GLICOSE in mg/dL, then a solicitacao whose
        ' codigo_lis is the order id and whose codigo_aol is "A" plus that id, with the result
        ' "92,4".
        IO.File.WriteAllText(arquivo, "<lote><cadastros><exame codigo=""GLIA7"" descricao=""Glicose"" dataalteracao=""2024-01-02""><linhasresultado><linha codigo=""GLICOSE"" descricao=""Glicose"" unidade=""mg/dL""/></linhasresultado><valorreferencia>70 a 99</valorreferencia></exame></cadastros>" &
            "<solicitacao codigo_lis=""" & p(0) & """ codigo_aol=""A" & p(0) & """><exame codigo=""GLIA7""><resultado linharesultado=""GLICOSE"" resultado=""92,4""/></exame></solicitacao></lote>")

        Using f As New frmImportaXMLApoio, msg As New Mensagens
            f.Show()
            f.cboidlaboratorioapoio.SelectedIndex = vCodApoioAlvaro
            Try
                f.ImportarResultadosAlvaro(arquivo, strConexao, 1)
            Catch ex As System.ComponentModel.Win32Exception
                ' Depois de gravar, o resumo .txt é aberto pelo programa associado; o Mono desta máquina não abre arquivos assim.
            End Try
            Assert.True(msg.Textos.Exists(Function(t) t.StartsWith("Importação Álvaro concluída")), String.Join(" | ", msg.Textos))
        End Using
        Assert.Equal(92.4D, CDec(Valor("select resultadonumerico from jalnenex.tbpedidosexameslaudosresultados where idpedidoexamelaudo = @id", New MySqlParameter("@id", p(2)))))
        ' The unit from the cadastro is stored per exam and line, and codigo_aol becomes the
        ' numeroapoio of the laudo.
        Assert.Equal("mg/dL", Valor("select unidademedida from jalnenex.tbexamesapoioalvaro where codigoexame = 'GLIA7' and codigotipo = 'GLICOSE'"))
        Assert.Equal("A" & p(0), Valor("select numeroapoio from jalnenex.tbpedidosexameslaudos where idpedidoexamelaudo = @id", New MySqlParameter("@id", p(2))))
    End Sub

    <Fact>
    Public Sub GeraXMLDosPedidosDoPeriodo()
        Dim p() As Integer = PedidoComExame("Colesterol XML P7")
        Dim idconv As Integer = Inserir("insert into jalnenex.tbconvenios (nome) values ('Convenio XML P7 " & p(0) & "')")
        Dim idplano As Integer = Inserir("insert into jalnenex.tbconvenioplanos (idconvenio, descricao) values (" & idconv & ", 'Plano XML P7')")
        Dim idcons As Integer = Inserir("insert into jalnenex.tbconselhos (descricao, sigla) values ('Conselho XML P7', 'CRM')")
        Dim idreq As Integer = Inserir("insert into jalnenex.tbrequisitantes (nome, idconselho, numeronoconselho) values ('Dr XML P7', " & idcons & ", '77')")
        Dim idcli As Integer = Inserir("insert into jalnenex.tbclientes (nome, datanascimento, sexo, cpf) values ('Paciente XML P7', '1970-03-04', 0, '')")
        c.ExecutarComando("update jalnenex.tbpedidos set idcliente = " & idcli & ", idconvenio = " & idconv & ", idconvenioplano = " & idplano & ", idrequisitante = " & idreq & ", idpostodecoleta = 1 where idpedido = " & p(0))
        ' Um segundo exame no pedido, os dois coletados e com os laudos liberados e selecionados.
        Dim q() As Integer = PedidoComExame("Triglicerides XML P7")
        ' q's exam is moved into p's order, leaving q's order empty, so p(0) has two exams
        ' collected today.
        c.ExecutarComando("update jalnenex.tbpedidosexames set idpedido = " & p(0) & ", datacoleta = curdate() where idpedido in (" & p(0) & ", " & q(0) & ")")
        c.ExecutarComando("update jalnenex.tbpedidosexameslaudos set dataliberacao = curdate(), selecionado = 1 where idpedidoexamelaudo in (" & p(2) & ", " & q(2) & ")")
        ' Both properties are marked with imprimir 1, tipodado 0, tamanho 3 and idunidade 0.
        c.ExecutarComando("update jalnenex.tbexameslaudospropriedades set imprimir = 1, tipodado = 0, tamanho = 3, idunidade = 0 where idexamelaudopropriedade in (" & p(1) & ", " & q(1) & ")")
        ' A tela grava sempre em c:\temp\resultado_.xml (a pasta deve existir); no Mono o caminho fica relativo à pasta atual.
        Dim arquivo As String = IO.Path.GetFullPath("c:\temp\resultado_.xml")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(arquivo))
        ' An old file is deleted so that the file loaded below is the one this run wrote.
        If IO.File.Exists(arquivo) Then IO.File.Delete(arquivo)
        Using f As New frmGeraXML, msg As New Mensagens
            f.Show()
            f.mskdata1.Text = Date.Today.ToShortDateString
            f.mskdata2.Text = Date.Today.ToShortDateString
            ' Typing the name must set lblidconvenio to the convenio's id.
            f.cboidconvenio.Text = "Convenio XML P7 " & p(0)
            Assert.Equal(idconv.ToString, f.lblidconvenio.Text)
            f.cmdGerar.PerformClick()
            Assert.True(msg.Textos.Count = 1 AndAlso msg.Textos(0) = "Processo concluído!", String.Join(" | ", msg.Textos))
        End Using
        Dim xml As New Xml.XmlDocument
        xml.Load(arquivo)
        Assert.Equal("pedidos", xml.DocumentElement.Name)
        Assert.Contains("<Nome_paciente>Paciente XML P7</Nome_paciente>", xml.OuterXml)
        ' Numero_pedido is zero-padded to six digits, so order 42 is matched as "000042".
        Dim pedido As String = "/pedidos/pedido[Dados_Pedido/Numero_pedido='" & p(0).ToString("000000") & "']"
        Assert.Equal(1, xml.SelectNodes(pedido & "/Exames").Count)
        ' The order has one Exames node, which holds both exams.
        Assert.Equal(2, xml.SelectNodes(pedido & "/Exames/Exame").Count)
    End Sub

    <Fact>
    Public Sub FtpEnviaArquivoAoServidorDosParametros()
        Dim servidor As String = Environment.GetEnvironmentVariable("JALNENEX_FTP")
        ' Only the host uses IsNullOrEmpty; an empty user or password variable stays empty, since
        ' If() replaces only Nothing.
        If String.IsNullOrEmpty(servidor) Then servidor = "127.0.0.1:2121"
        Dim usuario As String = If(Environment.GetEnvironmentVariable("JALNENEX_FTP_USUARIO"), "jalftp")
        Dim senha As String = If(Environment.GetEnvironmentVariable("JALNENEX_FTP_SENHA"), "jalftp123")
        ' The global vftpserver is set to the same host:port that the download below uses.
        vftpserver = servidor
        Dim local As String = IO.Path.Combine(IO.Path.GetTempPath, "ftp_p7.txt")
        ' The Guid in the content means an old file on the server cannot match.
        Dim conteudo As String = "laudo " & Guid.NewGuid.ToString
        IO.File.WriteAllText(local, conteudo)
        Using f As New frmFtp
            f.EnviarArquivoFTP("/ftp_p7.txt", local, usuario, senha)
        End Using
        ' The file is fetched back with FtpWebRequest under the same credentials and compared with
        ' what was written.
        Dim req = CType(Net.WebRequest.Create("ftp://" & servidor & "/ftp_p7.txt"), Net.FtpWebRequest)
        req.Credentials = New Net.NetworkCredential(usuario, senha)
        req.Method = Net.WebRequestMethods.Ftp.DownloadFile
        Using r As New IO.StreamReader(req.GetResponse.GetResponseStream)
            Assert.Equal(conteudo, r.ReadToEnd)
        End Using
    End Sub

    <Fact>
    Public Sub ImportarExcelDevolveAsDescricoesDoCodigoDoApoio()
        Dim arquivo As String = IO.Path.Combine(IO.Path.GetTempPath, "apoio_p7.xlsx")
        Using wb As New ClosedXML.Excel.XLWorkbook
            Dim ws = wb.Worksheets.Add("Plan1")
            ' A header row, then three data rows: code GLI twice and URE once.
            ws.Cell(1, 1).Value = "Codigo" : ws.Cell(1, 2).Value = "Descricao"
            ws.Cell(2, 1).Value = "GLI" : ws.Cell(2, 2).Value = "Glicose"
            ws.Cell(3, 1).Value = "URE" : ws.Cell(3, 2).Value = "Ureia"
            ws.Cell(4, 1).Value = "GLI" : ws.Cell(4, 2).Value = "Glicose pos prandial"
            wb.SaveAs(arquivo)
        End Using
        Using dono As New frmExameslaudos, f As New frmImportarExcel, msg As New Mensagens
            ' The owner's txtcodigoapoio, "GLI", is the code the descriptions are filtered by.
            dono.txtcodigoapoio.Text = "GLI"
            f.Owner = dono
            f.Show()
            f.btnImportar.PerformClick()
            ' Importing with no file or columns chosen must only bring a warning.
            Assert.Contains("Selecione o arquivo e as colunas corretamente.", msg.Textos)
            f.CaminhoArquivo = arquivo
            ' CarregarColunasExcel is private; once CaminhoArquivo is set, it fills the column
            ' combos with the two header names.
            f.GetType.GetMethod("CarregarColunasExcel", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
            Assert.Equal(2, f.cboColunaCodigo.Items.Count)
            f.cboColunaCodigo.SelectedItem = "Codigo"
            f.cboColunaDescricao.SelectedItem = "Descricao"
            f.btnImportar.PerformClick()
            Assert.Equal(DialogResult.OK, f.DialogResult)
            ' Only the GLI rows are kept, in sheet order, and URE is left out.
            Assert.Equal({"Glicose", "Glicose pos prandial"}, f.ListaDescricoesFiltradas.ToArray)
        End Using
    End Sub

End Class
