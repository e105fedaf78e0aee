Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

''' <summary>
''' Início e sistema: parâmetros gravados e mostrados de novo, a estação contada
''' nas licenças, o aviso de novo usuário, os e-mails ao suporte (solicitação e pagamento da licença, recebidos por um
''' servidor SMTP nesta máquina), as notas da versão e a ajuda contextual de uma tela.
''' </summary>
<Collection("Banco")>
Public Class ParametrosESuporteTests

    ''' <summary>
    ''' A single clsDados serves the helper methods and every test of the instance.
    ''' </summary>
    Private ReadOnly cDados As New clsDados

    Public Sub New(banco As BancoDeTeste)
        EntraComoAdmin()
    End Sub

    ''' <summary>A linha 1 de tbparametros como está agora, para Restaura a pôr de volta (outros testes a leem).</summary>
    Private Function Parametros() As DataRow
        ' Only row idparametro 1 is read. Rows(0) throws if that row is absent.
        Return cDados.RetornarDataSet("select * from tbparametros where idparametro = 1").Tables(0).Rows(0)
    End Function

    Private Sub Restaura(ByVal pLinha As DataRow)
        ' Every column except the key is written back, so a column added to tbparametros is
        ' restored without changing this code.
        Dim vCampos = pLinha.Table.Columns.Cast(Of DataColumn).Where(Function(c) c.ColumnName <> "idparametro").ToList
        ' Column names are quoted with backticks and each value goes through its own named
        ' parameter. This lets DBNull and other stored values go back exactly as they were read.
        cDados.ExecutarComando("update tbparametros set " & String.Join(", ", vCampos.Select(Function(c) "`" & c.ColumnName & "` = @" & c.ColumnName)) & " where idparametro = 1",
            vCampos.Select(Function(c) New MySqlParameter("@" & c.ColumnName, pLinha(c))).ToArray)
        ' carregaparametros reloads the in-memory parameters after the table is restored, so later
        ' tests see the original values rather than the ones this test wrote.
        carregaparametros()
    End Sub

    <Fact>
    Public Sub ParametrosGravadosVoltamAoReabrirATela()
        ' The snapshot is taken before any change, and Finally restores it whichever assert fails.
        Dim vOriginal As DataRow = Parametros()
        Try
            Using msg As New Mensagens
                Using f As New frmParametros
                    f.Show()
                    Assert.Equal(CStr(vOriginal("nomerazao")), f.txtnomerazao.Text)
                    f.txtnomerazao.Text = ""
                    f.cmdAlterar.PerformClick()
                    Assert.True(msg.Contem("Informe o nome/razão social da empresa"))
                    f.txtnomerazao.Text = "LABORATORIO P1J"
                    ' Inverting the stored obrigarcpf value guarantees a real change whatever the
                    ' table held.
                    f.chkobrigarcpf.Checked = Not CBool(vOriginal("obrigarcpf"))
                    f.cmdAlterar.PerformClick()
                    Assert.True(msg.Contem("Parâmetros gravados"), String.Join(" | ", msg.Textos))
                End Using
                ' vNomeRazao is checked right after the save, before any reopening, so the global
                ' must be updated by the save itself.
                Assert.Equal("LABORATORIO P1J", vNomeRazao)
                ' A second instance shows the values come back from storage, not from the first
                ' form's controls.
                Using f As New frmParametros
                    f.Show()
                    Assert.Equal("LABORATORIO P1J", f.txtnomerazao.Text)
                    Assert.Equal(Not CBool(vOriginal("obrigarcpf")), f.chkobrigarcpf.Checked)
                End Using
            End Using
            ' Reading the row directly confirms the save independently of any form.
            Dim vGravado As DataRow = Parametros()
            Assert.Equal("LABORATORIO P1J", vGravado("nomerazao"))
            Assert.Equal(Not CBool(vOriginal("obrigarcpf")), CBool(vGravado("obrigarcpf")))
        Finally
            Restaura(vOriginal)
        End Try
    End Sub

    <Fact>
    Public Sub EstacaoCadastradaEContadaNasLicencas()
        Dim vNome As String = ObtemIP.ObtemHostName()
        ' The licensed station count is kept so Finally can put it back.
        Dim vQtd = vQtdWsSistema
        Try
            ' Deleting this host's row makes the check start from an unregistered station.
            cDados.ExecutarComando("delete from tbworkstations where descricao = @n", New MySqlParameter("@n", vNome))
            ' Sem cadastrar, uma estação desconhecida não entra.
            Assert.False(chechaestacao(False))
            ' After the False call no row exists, so that call only checks and does not register.
            Assert.Equal(0, cDados.RetornarDataSet("select * from tbworkstations where descricao = @n", New MySqlParameter("@n", vNome)).Tables(0).Rows.Count)
            ' With one licence and no other station in use, the True call registers this host. It
            ' writes today's date and the current IP.
            vQtdWsSistema = 1
            Assert.True(chechaestacao(True))
            Dim vLinha As DataRow = cDados.RetornarDataSet("select * from tbworkstations where descricao = @n", New MySqlParameter("@n", vNome)).Tables(0).Rows(0)
            Assert.Equal(Date.Today, CDate(vLinha("dataultimoacesso")))
            Assert.Equal(ObtemIP.ObtemEnderecoIP(), vLinha("ipatual"))

            ' Outra estação em uso agora: com uma licença não cabem as duas; com duas, cabem.
            cDados.ExecutarComando("insert into tbworkstations (descricao, ipatual, datacadastro, dataultimoacesso, horarioultimoacesso, horarioultimomovimento) values ('ESTACAO P1J', '127.0.0.9', curdate(), curdate(), @h, @h)",
                New MySqlParameter("@h", Date.Now.ToString("HH:mm:ss")))
            ' The inserted row has today's date and the current time as its last access and
            ' movement, so it counts as in use. With a licence count of 1, this host and that row
            ' make 2, which exceeds 1.
            Assert.False(chechaestacao(False))
            vQtdWsSistema = 2
            Assert.True(chechaestacao(False))
        Finally
            ' The fake station is removed and the count restored first. Only then does
            ' chechaestacao(True) leave this host registered again, as it is after login.
            cDados.ExecutarComando("delete from tbworkstations where descricao = 'ESTACAO P1J'")
            vQtdWsSistema = vQtd
            chechaestacao(True)
        End Try
    End Sub

    <Fact>
    Public Sub AvisoDeNovoUsuarioLidoFicaRegistrado()
        ' A fixed id outside the real users' range is used, so deleting by idusuario touches only
        ' this test's log rows. Rows left by an earlier run are deleted first.
        Dim vId As Integer = 987001
        cDados.ExecutarComando("delete from tblog where idusuario = " & vId)
        ' varCodUsuario is the current-user global that the notice is recorded under. Finally puts
        ' it back to 1, the id the other tests run as.
        varCodUsuario = vId
        Try
            Using msg As New Mensagens, f As New frmAvisoNovoUsuario
                f.Show()
                Assert.Contains("Olá, ADMINISTRADOR.", f.rtbAviso.Text)
                f.cmdOk.PerformClick()
                Assert.True(msg.Contem("Marque que leu as orientações"))
                ' The form is still visible after the refusal, so an OK without chkLido does not
                ' close it.
                Assert.True(f.Visible)
                f.chkLido.Checked = True
                f.cmdOk.PerformClick()
                Assert.False(f.Visible)
            End Using
            ' O menu principal só mostra o aviso a quem não tem registros na auditoria.
            Dim vLog As New clnLog
            ' Exactly one log row for the id shows that reading the notice was recorded once.
            vLog.Buscar1("idusuario", vId)
            Assert.Equal(1, vLog.NumRegistros)
        Finally
            varCodUsuario = 1
            cDados.ExecutarComando("delete from tblog where idusuario = " & vId)
        End Try
    End Sub

    <Fact>
    Public Sub SolicitacaoDeSuporteEPagamentoChegamAoServidorSmtp()
        Dim servidor As New ServidorSmtp("jalnenex-smtp-p1j")
        Dim vOriginal As DataRow = Parametros()
        ' vOperador is the operator name that both forms prefill and sign with. Finally resets it.
        vOperador = "OPERADOR P1J"
        Try
            ' All mail is pointed at the local server with no SSL and an empty user. The port
            ' comes from ServidorSmtp.Porta as text. Finally restores the row through Restaura.
            cDados.ExecutarComando("update tbparametros set smtpserver = '127.0.0.1', portasmtp = @porta, usarssl = 0, usuarioemail = '', emailprincipal = 'lab.p1j@example.org', nomerazao = 'LAB P1J' where idparametro = 1",
                New MySqlParameter("@porta", CStr(servidor.Porta)))
            servidor.Espera()
            Using msg As New Mensagens
                Using f As New frmSuporte
                    f.Show()
                    Assert.Equal("OPERADOR P1J", f.txtnome.Text)
                    f.txtemail.Text = "cliente.p1j@example.org"
                    f.cmdEnviar.PerformClick()
                    ' The first send has an e-mail address but no subject, so it is refused before
                    ' anything is sent.
                    Assert.True(msg.Contem("Informe o assunto"))
                    f.txtassunto.Text = "Impressora parada"
                    f.txtmensagem.Text = "Nao imprime o laudo"
                    f.cmdEnviar.PerformClick()
                    Assert.True(msg.Contem("Solicitação enviada"), String.Join(" | ", msg.Textos))
                End Using
                Using f As New frmInformaPgto
                    f.Show()
                    ' No carregaparametros call follows the update, yet the form shows the name
                    ' written into tbparametros above.
                    Assert.Equal("LAB P1J", f.txtnomerazao.Text)
                    f.cmdEnviar.PerformClick()
                    Assert.True(msg.Contem("Informe a forma de pagamento"))
                    ' Entry 0 of the payment combo is the one whose text the payment body must
                    ' show as "Boleto".
                    f.cboformapagamento.SelectedIndex = 0
                    f.mskvalor.Text = "150"
                    f.cmdEnviar.PerformClick()
                    Assert.True(msg.Contem("Pagamento informado"), String.Join(" | ", msg.Textos))
                End Using
            End Using
        Finally
            vOperador = "ADMINISTRADOR"
            Restaura(vOriginal)
            ' The server is disposed in Finally, and Recebidas is read only afterwards.
            servidor.Dispose()
        End Try
        ' Cada mensagem recebida do laboratório: cabeçalho e corpo (em base64). (Outros testes, no mesmo banco, podem mandar
        ' ao servidor as suas.)
        Dim recebidas = servidor.Recebidas().Select(Function(a) a.Replace(vbCrLf, vbLf).Split({vbLf & vbLf}, 2, StringSplitOptions.None)) _
            .Where(Function(m) m(0).Contains("From: lab.p1j@example.org")) _
            .Select(Function(m) New With {.Cabecalho = m(0), .Corpo = Text.Encoding.UTF8.GetString(Convert.FromBase64String(m(1).Replace(vbLf, "")))}).ToList
        ' Each raw message is split once at the first blank line into header and body. The body's
        ' line breaks are removed before it is decoded from base64 as UTF-8. Filtering by sender
        ' leaves this test's two messages.
        Assert.Equal(2, recebidas.Count)
        Assert.All(recebidas, Sub(m) Assert.Contains("To: contato@example.com", m.Cabecalho))
        ' Single throws if no support message matches or if more than one does.
        Dim suporte = recebidas.Single(Function(m) m.Cabecalho.Contains("Subject: Suporte: Impressora parada"))
        Assert.Contains("Reply-To: cliente.p1j@example.org", suporte.Cabecalho)
        ' Inside the decoded body, lines are still separated by CRLF. Only the raw text was
        ' normalised to LF before splitting.
        Assert.Contains("Nome: OPERADOR P1J" & vbCrLf & "E-mail: cliente.p1j@example.org", suporte.Corpo)
        Assert.EndsWith("Nao imprime o laudo", suporte.Corpo)
        ' The payment message is the other element, found by reference.
        Dim pagamento = recebidas.Single(Function(m) m IsNot suporte)
        Assert.Contains("Laboratório: LAB P1J", pagamento.Corpo)
        Assert.Contains("Forma de pagamento: Boleto", pagamento.Corpo)
        Assert.Contains("Informado por: OPERADOR P1J", pagamento.Corpo)
    End Sub

    <Fact>
    Public Sub NotasDaVersaoMostramAsVersoesGravadas()
        Dim vOriginal As DataRow = Parametros()
        Try
            ' The table is changed without reloading the in-memory parameters, so the form must
            ' read the versions from tbparametros itself.
            cDados.ExecutarComando("update tbparametros set versaosistema = '9.8.7', versaobanco = '6.5.4' where idparametro = 1")
            Using f As New frmNotasVersao
                f.Show()
                Assert.Contains("Versão do sistema: 9.8.7", f.rtbNotas.Text)
                Assert.Contains("Versão do banco de dados: 6.5.4", f.rtbNotas.Text)
            End Using
        Finally
            Restaura(vOriginal)
        End Try
    End Sub

    <Fact>
    Public Sub AjudaContextualMostraOTextoDaTela()
        Dim vTitulo As String = Nothing, vTexto As String = Nothing
        ' A WinForms Timer ticks on the UI thread. So while the help button's click is still
        ' running, the tick handler can find the help form, copy its texts and close it.
        Using msg As New Mensagens, f As New frmParametros, vRelogio As New Timer With {.Interval = 100}
            f.Show()
            AddHandler vRelogio.Tick, Sub()
                                          Dim d As frmAjudaContextual = Application.OpenForms.OfType(Of frmAjudaContextual).FirstOrDefault(Function(x) x.Visible)
                                          ' If no visible help form exists yet, the handler waits
                                          ' for the next tick, 100 ms later.
                                          If d Is Nothing Then Return
                                          ' The timer is stopped before anything is read, so a
                                          ' later tick cannot act on the dialog a second time.
                                          vRelogio.Stop()
                                          vTitulo = d.lblTitulo.Text
                                          vTexto = d.txtAjuda.Text
                                          d.btnFechar.PerformClick()
                                      End Sub
            ' Como o usuário chega ao botão: aba do SMS, envio pelo modem local.
            f.TabControl1.SelectedTab = f.TabPage2
            f.TabControl2.SelectedTab = f.TabPage5
            f.cbometodoenviosms.SelectedIndex = 0
            vRelogio.Start()
            f.btn_help_sms.PerformClick()
        End Using
        ' The texts are checked only after the Using block, once the help form is closed and the
        ' parameters form disposed.
        Assert.Equal("Entendendo o SMSC", vTitulo)
        Assert.Contains("SMSC Número da Central de Mensagem das Operadoras", vTexto)
    End Sub

End Class
