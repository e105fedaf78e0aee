Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' O segundo registro na mesma tela aberta guarda as suas escolhas, uma data não informada
''' fica vazia e cada pré-pedido importado guarda a sua entrega. Nomes únicos, apagados ao fim.
''' </summary>
<Collection("Banco")>
Public Class SegundoRegistroEDatasTests
    Inherits ComLimpeza

    Private ReadOnly vSufixo As String = " SR" & Guid.NewGuid.ToString("N").Substring(0, 6).ToUpper

    Public Sub New(banco As BancoDeTeste)
        EntraComoAdmin()
        ' Os pacientes do teste e os pedidos que as telas gravam para eles.
        Dim vClientes As String = "idcliente in (select idcliente from tbclientes where nome like '%" & vSufixo & "')"
        Dim vItens As String = " in (select idpedidoexame from tbpedidosexames where idpedido in (select idpedido from tbpedidos where " & vClientes & "))"
        Apaga("delete from tbclientes where " & vClientes)
        Apaga("delete from tbpedidos where " & vClientes)
        Apaga("delete from tbpedidosexames where idpedidoexame" & vItens)
        Apaga("delete from tbpedidosexameslaudos where idpedidoexame" & vItens)
    End Sub

    Private Function Texto(ByVal pTexto As String) As String
        Return "'" & pTexto & vSufixo & "'"
    End Function

    ''' <summary>Convênio (tabela, plano), posto, médico e exame (não pago pelo SUS, leiaute, preço); devolve convênio, médico e exame.</summary>
    Private Function Cadastros() As Integer()
        Dim vTabela As Integer = Insere("tbtabeladeprecos", "idtabeladeprecos", "descricao", Texto("TABELA"))
        Dim vConvenio As Integer = Insere("tbconvenios", "idconvenio", "nome, idtabeladeprecos", Texto("CONVENIO") & ", " & vTabela)
        Insere("tbconvenioplanos", "idconvenioplano", "descricao, idconvenio, percentualpagoconvenio", Texto("PLANO") & ", " & vConvenio & ", 80")
        Insere("tbpostosdecoleta", "idpostodecoleta", "descricao, ativo", Texto("POSTO") & ", -1")
        Dim vMedico As Integer = Insere("tbrequisitantes", "idrequisitante", "nome", Texto("MEDICO"))
        Dim vMaterial As Integer = Insere("tbmateriais", "idmaterial", "descricao", Texto("SANGUE"))
        Dim vExame As Integer = Insere("tbexames", "idexame", "descricao, ativo, sexoaqueseaplica, vet, pgpelosus, idmaterial", Texto("EXAME") & ", -1, 2, 0, 0, " & vMaterial)
        Insere("tbexameslaudos", "idexamelaudo", "descricao, idexame, idmaterial, ativo", Texto("LEIAUTE") & ", " & vExame & ", " & vMaterial & ", -1")
        Insere("tbexamepreco", "idexamepreco", "idexame, idtabeladeprecos, valorreal, qtdch", vExame & ", " & vTabela & ", 40, 100")
        Return {vConvenio, vMedico, vExame}
    End Function

    ''' <summary>Como o usuário: Novo, posto, paciente, médico, exame e adicionar (que grava o pedido).</summary>
    Private Sub NovoPedido(ByVal f As frmPedidos, ByVal pPaciente As String)
        f.cmdAdd.PerformClick()
        Escolhe(f.cboidpostodecoleta, "POSTO" & vSufixo)
        Escolhe(f.cboidcliente, pPaciente & vSufixo)
        Escolhe(f.cboidrequisitante, "MEDICO" & vSufixo)
        Escolhe(f.cboidexame, "EXAME" & vSufixo)
        Evento(f, "cboidexame_LostFocus")
        f.Button5.PerformClick()
    End Sub

    ''' <summary>
    ''' Dois pacientes cadastrados seguidos na mesma tela com o mesmo convênio (o estado só no primeiro), depois um pedido
    ''' para cada um na mesma tela, com o mesmo posto, médico e exame: cada um guarda o seu estado, convênio, médico e exame.
    ''' </summary>
    <Fact>
    Public Sub DoisPacientesEDoisPedidosSeguidosNaMesmaTelaGuardamSuasEscolhas()
        Dim c() As Integer = Cadastros()
        Using msg As New Mensagens, f As New frmClientes
            f.Show()
            For Each p As String In {"PACIENTE A", "PACIENTE B"}
                f.cmdAdd.PerformClick()
                f.txtnome.Text = p & vSufixo
                f.cboSexo.SelectedIndex = 1
                f.mskdatanascimento.Text = "10/05/1980"
                If p = "PACIENTE A" Then Escolhe(f.cbouf, "SP")
                Escolhe(f.cboidconvenio, "CONVENIO" & vSufixo)
                f.cmdIncluir.PerformClick()
            Next
            Assert.Equal({"Registro cadastrado com sucesso", "Registro cadastrado com sucesso"}, msg.Textos)
        End Using
        Using msg As New Mensagens, f As New frmPedidos
            f.Show()
            NovoPedido(f, "PACIENTE A")
            NovoPedido(f, "PACIENTE B")
            Assert.Empty(msg.Textos)
        End Using
        Dim ds As DataSet = cDados.RetornarDataSet("select concat_ws('|', c.uf, c.idconvenio, p.idconvenio, p.idrequisitante, e.idexame) from tbclientes c left join tbpedidos p on p.idcliente = c.idcliente left join tbpedidosexames e on e.idpedido = p.idpedido where c.nome like @s order by c.nome", New MySqlParameter("@s", "%" & vSufixo))
        Dim vEscolhas As String = String.Join("|", c(0), c(0), c(1), c(2))
        Assert.Equal({"SP|" & vEscolhas, "|" & vEscolhas}, ds.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))).ToArray)
    End Sub

    ''' <summary>Exame pedido sem autorização: a coluna fica null e nem a grade do pedido nem o histórico do paciente mostram data.</summary>
    <Fact>
    Public Sub ExameDoPedidoSemAutorizacaoNaoMostraData()
        Dim c() As Integer = Cadastros()
        ' Apagado depois do seu pedido, pelo nome.
        Dim vCliente As Integer = CInt(Valor("insert into tbclientes (nome, sexo, datanascimento, vet, idconvenio, cpf, telefonefixo, telefonecelular, cep) values (" & Texto("PACIENTE") & ", 1, '1980-05-10', 0, " & c(0) & ", '', '', '', ''); select last_insert_id()"))
        Using msg As New Mensagens, f As New frmPedidos
            f.Show()
            NovoPedido(f, "PACIENTE")
            Assert.Equal("", f.Dgv2.Rows(0).Cells("dataautorizacao").Value)
        End Using
        Assert.IsType(Of DBNull)(Valor("select e.dataautorizacao from tbpedidosexames e join tbpedidos p on p.idpedido = e.idpedido where p.idcliente = " & vCliente))
        Using msg As New Mensagens, f As New frmClientes
            f.Show()
            f.txtCodigo.Text = vCliente
            PerdeFoco(f.txtCodigo)
            Assert.Equal("", f.Dgv2.Rows(0).Cells("dataautorizacao").Value)
        End Using
    End Sub

    ''' <summary>Dois pré-pedidos do Monitor importados juntos, só o primeiro com entrega prevista: no Monitor e no pedido do laboratório cada um fica com a sua.</summary>
    <Fact>
    Public Sub PrePedidosImportadosGuardamCadaUmSuaEntrega()
        Dim vMaterial As Integer = Insere("tbmateriais", "idmaterial", "descricao", Texto("SORO"))
        Dim vExame As Integer = Insere("tbexames", "idexame", "descricao, ativo", Texto("EXAME") & ", 1")
        Insere("tbexameslaudos", "idexamelaudo", "descricao, idexame, idmaterial, ativo", Texto("LEIAUTE") & ", " & vExame & ", " & vMaterial & ", 1")
        Insere("tbinstituicoes", "idinstituicao", "razaosocial", Texto("HOSPITAL"))
        ' O Monitor: o material (a visão de jalnenexweb), os cadastros e os pré-pedidos.
        cDados.ExecutarComando("insert into jalnenexweb.tbmateriais (idmaterial, descricao, idempresa) values (" & vMaterial & ", " & Texto("SORO") & ", 0)")
        Apaga("delete from jalnenexweb.tbmateriais where idmaterial = " & vMaterial)
        Dim vInst As Integer = Insere("jalnenexmonitor.tbinstituicoes", "idinstituicao", "razaosocial, idempresa", Texto("HOSPITAL") & ", 0")
        Dim vExameM As Integer = Insere("jalnenexmonitor.tbexames", "idexame", "descricao, codsistemaorigem, idempresa", Texto("EXAME") & ", '" & vExame & "', 0")
        Dim vCliente As Integer = Insere("jalnenexmonitor.tbclientes", "idcliente", "nome, datanascimento, sexo, idempresa", Texto("PACIENTE") & ", '1985-06-07', 1, 0")
        Dim vPre As New List(Of Integer)
        For Each vEntrega As String In {"'2026-03-09', '17:00'", "null, null"}
            vPre.Add(Insere("jalnenexmonitor.tbpedidosweb", "idpedidoweb", "idcliente, idinstituicao, idpedidosistemaorigem, idempresa, previstaentrega, horarioentrega", vCliente & ", " & vInst & ", 'Aguardando', 0, " & vEntrega))
            Insere("jalnenexmonitor.tbpedidoswebexames", "idpedidowebexame", "idpedidoweb, idexame, idmaterial", vPre.Last & ", " & vExameM & ", " & vMaterial)
        Next
        Using msg As New Mensagens, f As New frmImportarPedidosLM
            f.Show()
            f.dgv1.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("instituicao").Value) = "HOSPITAL" & vSufixo).Cells("selecionar").Value = True
            f.btnOk.PerformClick()
        End Using
        ' Data e horário no Monitor | data no pedido do laboratório.
        Dim vSql As String = "select concat(ifnull(w.previstaentrega, ''), '|', ifnull(w.horarioentrega, ''), '|', ifnull(p.previstaentrega, '')) from jalnenexmonitor.tbpedidosweb w join tbpedidos p on p.idpedido = w.idpedidosistemaorigem where w.idpedidoweb = @id"
        Assert.Equal("2026-03-09|17:00|2026-03-09", Valor(vSql, New MySqlParameter("@id", vPre(0))))
        Assert.Equal("||", Valor(vSql, New MySqlParameter("@id", vPre(1))))
    End Sub

End Class
