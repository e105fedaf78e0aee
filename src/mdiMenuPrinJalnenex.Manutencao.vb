' Handles the maintenance, help and auxiliary menu items of the main MDI window. Most handlers
' follow one path: a permission gate (PodeAcessar, the vAdmin = "3" test, or the support-lab
' subscription check), an optional internet reachability test, then a default form instance
' attached as an MDI child and shown. The irreversible administrative tasks first offer a backup
' through CópiaDeSegurançaToolStripMenuItem_Click and then ask for a separate confirmation.
' carregaFundo and buscaFotoFundo share PictureBox2 as a staging control: the chosen image is
' loaded there and then copied to the form's background. Closing the window is routed to
' btnSairMenu_Click.
Partial Public Class mdiMenuPrinJalnenex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only a user whose vAdmin equals "3" gets past the first branch. The backup question comes
    ''' before the confirmation, so a backup is taken even if the user then declines the task.
    ''' </summary>
    Private Sub rmvAlinhamentoCentro_Click(sender As Object, e As EventArgs) Handles rmvAlinhamentoCentro.Click
        If vAdmin <> "3" Then 'Administrador
            MsgBox("Acesso permitido apenas ao Administrador do sistema", 48, "Atualizar Leiautes")
        Else
            If MsgBox("Deseja executar uma cópia de segurança antes? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' Calls the backup menu's own click handler, so the user gets the same backup flow
                ' as from that menu item.
                CópiaDeSegurançaToolStripMenuItem_Click(sender, e)
            End If
            If MsgBox("Confirma a execução dessa tarefa? Ela é irreversível", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                RemoveAlinhamentoCentralizado()
                ' The completion message appears only after RemoveAlinhamentoCentralizado has
                ' returned.
                MsgBox("Procedimento concluído", 64, "Atualizar Leiautes")
            End If
        End If
    End Sub

    Private Sub ApagarDadosDeAuditorialogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApagarDadosDeAuditorialogToolStripMenuItem.Click
        If vAdmin <> "3" Then 'Administrador
            MsgBox("Opção disponível apenas para administradores do sistema", 48, "Apagar log")
        Else
            ' One Yes/No question gates the deletion, and vbCr splits the text into separate
            ' lines. Answering No leaves the log untouched.
            If MsgBox("Atenção - Esse procedimento poderá fazer o sistema responder um pouco mais rápido, mas excluirá todas as informações de Auditoria interna do sistema, como quem incluiu, alterou ou excluiu um registro." + vbCr + "-- Não afeta no uso do sistema --" + vbCr + "Confirma ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Apagar Log") = MsgBoxResult.Yes Then
                ' The wait cursor is set before the deletion and restored after it, so it stays
                ' visible for as long as ExcluirTudo runs.
                Me.Cursor = Cursors.WaitCursor
                Dim x As New clnLog
                x.ExcluirTudo()
                Me.Cursor = Cursors.Default
                MsgBox("Procedimento concluído", 64, "Apagar log")
            End If
        End If
    End Sub

    Private Sub RegistrarOSistemaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegistrarOSistemaToolStripMenuItem.Click
        If vAdmin = "3" Then 'Administrador
            Dim dp As New clnParametros
            ' Loads the parameters record with idparametro 1. Its license key, validity,
            ' workstation count, version and company name are copied into frmRegistro's controls
            ' before Show, so the form opens already filled.
            dp.Buscar("idparametro", 1)
            frmRegistro.MdiParent = Me
            frmRegistro.lbllicenca.Text = dp.chaveproduto
            ' With ShortDate the time part is dropped and the machine's regional date format is
            ' used.
            frmRegistro.lblvalidade.Text = FormatDateTime(dp.validade, DateFormat.ShortDate)
            frmRegistro.lblqtdsw.Text = dp.qtdws
            frmRegistro.txtversaosistema.Text = dp.versaosistema
            frmRegistro.txtnomerazao.Text = dp.nomerazao
            frmRegistro.Show()
        Else
            ' Text is this window's caption, used here as the dialog title.
            MsgBox("Somente usuários com perfil de Administrador podem acessar essa funcionalidade", 48, Text)
        End If
    End Sub

    Private Sub VídeosTutoriaisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VídeosTutoriaisToolStripMenuItem.Click
        ' Opened with no permission or connection check.
        frmvideotutoriais.MdiParent = Me
        frmvideotutoriais.Show()
    End Sub

    Private Sub RestaurarCópiaDeSegurançaCuidadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RestaurarCópiaDeSegurançaCuidadoToolStripMenuItem.Click
        If vAdmin <> "3" Then 'Administrador
            MsgBox("Essa opção só pode ser executada por usuários com perfil de Administrador", 48, Text)
        Else
            ' This confirmation only opens frmRestore. The replacement of data is left to that
            ' form.
            If MsgBox("ATENÇÃO !!! " & vbCr & "A restauração de um arquivo de Backup fará com que os dados atualmente salvos sejam SUBSTITUÍDOS pelos dados que existem no arquivo de backup" & vbCr & vbCr & "TEM CERTEZA QUE DESEJA CONTINUAR??", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Restaurar cópia de segurança") = MsgBoxResult.Yes Then
                frmRestore.MdiParent = Me
                frmRestore.Show()
            End If
        End If
    End Sub

    Private Sub ClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClientesToolStripMenuItem.Click
    End Sub

    Private Sub BtnSMS_Click(sender As Object, e As EventArgs) Handles btnSMS.Click
        ' When PodeAcessar returns False the handler does nothing further.
        If PodeAcessar("frmFornecedores") Then
            frmEnvioSMS.MdiParent = Me
            frmEnvioSMS.Show()
        End If
    End Sub

    Private Sub carregaFundo()
        ' vnum is drawn with bounds 1 and 8. Only 1 to 4 have their own photo, and every other
        ' value reaches Case Else. For example, vnum = 6 loads dp.foto01.
        Dim vnum As Integer = geraNumeroAleatorio(1, 8)
        Dim dp As New clnParametros
        ' Photo ids are read from parameter record 1 on every call, so a changed photo shows up on
        ' the next reload.
        dp.Buscar("idparametro", 1)
        'chama cada foto cadastrada em ordens bizarras para parecer um sorteio
        Select Case vnum
            Case 1
                buscaFotoFundo(dp.foto01)
            Case 2
                buscaFotoFundo(dp.foto02)
            Case 3
                buscaFotoFundo(dp.foto03)
            Case 4
                buscaFotoFundo(dp.foto04)
            Case Else
                buscaFotoFundo(dp.foto01)
        End Select
        ' PictureBox2 is filled by buscaFotoFundo. When the selected photo id is 0, nothing is
        ' loaded and the background becomes whatever image PictureBox2 already held.
        Me.BackgroundImage = Me.PictureBox2.Image
    End Sub

    Private Function buscaFotoFundo(ByVal pIdFoto As Integer) As Boolean
        ' An id of 0 returns True without touching PictureBox2.
        If pIdFoto = 0 Then Return True
        Dim cDados As New clsDados
        ' Reads column imagem of the tbimagens row whose idimagem equals pIdFoto, with PictureBox2
        ' as the target control. The Boolean result is passed straight through from
        ' retornaBlobDeArquivoMy.
        Return cDados.retornaBlobDeArquivoMy("tbimagens", "idimagem", pIdFoto, "imagem", "", Me.PictureBox2)
    End Function

    Private Sub mdiMenuPrinJalnenex_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' KeyValue 116 is Keys.F5, so pressing F5 while the form receives keys draws a new
        ' background.
        If e.KeyValue = 116 Then carregaFundo()
    End Sub

    Private Sub OrçamentosDeExamesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrçamentosDeExamesToolStripMenuItem.Click
        If PodeAcessar("frmOrcamento") Then
            frmOrcamento.MdiParent = Me
            frmOrcamento.Show()
        End If
    End Sub

    Private Sub GeraArquivosXMLToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GeraArquivosXMLToolStripMenuItem.Click
        If PodeAcessar("frmGeraXML") Then
            frmGeraXML.MdiParent = Me
            frmGeraXML.Show()
        End If
    End Sub

    Private Sub NotasDeVersãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotasDeVersãoToolStripMenuItem.Click
        ' Probes a fixed public site before opening the release notes. If the probe fails, a
        ' critical message is shown and nothing opens.
        If Not ExisteConexaoInternet("https://www.google.com") Then
            MsgBox("Sem conexão com a internet", MsgBoxStyle.Critical, Text)
            Exit Sub
        End If
        frmNotasVersao.MdiParent = Me
        frmNotasVersao.Show()
    End Sub

    Private Sub mdiMenuPrinJalnenex_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Application.Exit raises FormClosing again; .NET ignores that nested call, Mono does not.
        If e.CloseReason = CloseReason.ApplicationExitCall Then Exit Sub
        ' Every other close reason runs the exit button's handler, with the FormClosingEventArgs
        ' passed along as e.
        btnSairMenu_Click(sender, e)
    End Sub

    Private Sub GruposDeExamesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GruposDeExamesToolStripMenuItem.Click
        If PodeAcessar("frmGrupoexames") Then
            frmGrupoexames.MdiParent = Me
            frmGrupoexames.Show()
        End If
    End Sub

    Private Sub EspéciesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EspéciesToolStripMenuItem.Click
        If PodeAcessar("frmEspecie") Then
            frmEspecie.MdiParent = Me
            frmEspecie.Show()
        End If
    End Sub

    Private Sub RaçasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RaçasToolStripMenuItem.Click
        If PodeAcessar("frmRacas") Then
            frmRacas.MdiParent = Me
            frmRacas.Show()
        End If
    End Sub

    Private Sub TabelaDeIntegraçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TabelaDeIntegraçãoToolStripMenuItem.Click
        If PodeAcessar("frmIntegracaoresultados") Then
            frmIntegracaoresultados.MdiParent = Me
            frmIntegracaoresultados.Show()
        End If
    End Sub

    Private Sub tsbImportacao_Click(sender As Object, e As EventArgs) Handles tsbImportacao.Click
        If PodeAcessar("frmImportarResultados") Then
            frmImportarResultados.MdiParent = Me
            frmImportarResultados.Show()
        End If
    End Sub

    Private Sub AtualizarTabelasNaInternetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtualizarTabelasNaInternetToolStripMenuItem.Click
        ' The permission check runs before the connection test, so a user without permission never
        ' triggers the network probe.
        If Not PodeAcessar("frmAtualizaTabelasWeb") Then Exit Sub
        If Not ExisteConexaoInternet("https://www.google.com") Then
            MsgBox("Sem conexão com o destino" & vbCr & "Verifique se seu computador está conectado à internet" & vbCr & "Caso haja conexão, o destino pode estar com problemas. Tente mais tarde", 48, Text)
            Exit Sub
        End If
        ' ShowDialog opens the form modally and without an MDI parent, so the main window stays
        ' blocked until it closes.
        frmAtualizaTabelasWeb.ShowDialog()
    End Sub

    Private Sub ImportaçãoDePedidosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaçãoDePedidosToolStripMenuItem.Click
        If Not PodeAcessar("frmImportarPedidosPosto") Then Exit Sub
        If Not ExisteConexaoInternet("https://www.google.com") Then
            MsgBox("Sem conexão com o destino" & vbCr & "Verifique se seu computador está conectado à internet" & vbCr & "Caso haja conexão, o destino pode estar com problemas. Tente mais tarde", 48, Text)
            Exit Sub
        End If
        ' Follows the same sequence as the web table update: permission, then connectivity, then a
        ' modal dialog.
        frmImportarPedidosPosto.ShowDialog()
    End Sub

    Private Sub CadastroDeRelatóriosEstatísticosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CadastroDeRelatóriosEstatísticosToolStripMenuItem.Click
        ' Unlike the handlers above, this one exits early on a failed check instead of nesting the
        ' show inside an If.
        If Not PodeAcessar("frmRestatisticas") Then Exit Sub
        frmRestatisticas.MdiParent = Me
        frmRestatisticas.Show()
    End Sub

    Private Sub CoeficientesDeHonoráriosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CoeficientesDeHonoráriosToolStripMenuItem.Click
    End Sub

    Private Sub ManualDoSistemaPDFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ManualDoSistemaPDFToolStripMenuItem.Click
        If Not ExisteConexaoInternet("https://www.google.com") Then
            MsgBox("Sem conexão com o destino" & vbCr & "Verifique se seu computador está conectado à internet" & vbCr & "Caso haja conexão, o destino pode estar com problemas. Tente mais tarde", 48, Text)
            Exit Sub
        End If
        Dim link As String = "https:\\www.solvera.com\downloads\manual_jalnenex.pdf"
        Try
            ' Process.Start with a URL string hands it to the shell's default handler. Any
            ' exception is caught and its message shown, so it does not escape the click handler.
            Process.Start(link)
        Catch ex As Exception
            MsgBox("Não foi possível acessar o manual!" & vbCr & ex.Message, MsgBoxStyle.Critical, "Manual Sistema")
        End Try
    End Sub

    Private Sub DisponibilizarNaInternetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisponibilizarNaInternetToolStripMenuItem.Click
        ' Uses ExisteConexaoInternetNew, which takes no address, unlike the address-based check in
        ' the other handlers.
        If Not ExisteConexaoInternetNew() Then
            MsgBox("Sem conexão com o destino" & vbCr & "Verifique se seu computador está conectado à internet" & vbCr & "Caso haja conexão, o destino pode estar com problemas. Tente mais tarde", 48, Text)
            Exit Sub
        End If
        frmResultadosInternet.MdiParent = Me
        frmResultadosInternet.Show()
    End Sub

    Private Sub ReciboAvulsoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReciboAvulsoToolStripMenuItem.Click
        If Not PodeAcessar("RECIBOAVULSO") Then Exit Sub
        ' frmImpRecibo is a shared default instance. Its owner is cleared and its fields reset to
        ' a zero amount ("0,00" with a comma decimal) and empty texts on every open, so no values
        ' carry over from its previous use.
        frmImpRecibo.Owner = Nothing
        frmImpRecibo.MdiParent = Me
        frmImpRecibo.mskValor.Text = "0,00"
        frmImpRecibo.txtEndereco.Text = ""
        frmImpRecibo.txtNome.Text = ""
        frmImpRecibo.txtHistorico.Text = ""
        frmImpRecibo.Show()
    End Sub

    Private Sub LaboratóriosDeApoioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LaboratóriosDeApoioToolStripMenuItem.Click
        ' Two gates apply in order: the support-lab subscription check first, then PodeAcessar.
        ' Failing the first shows two information messages one after the other and never reaches
        ' the second.
        If Not PossuiAcessoLaboratoriosApoio() Then
            MsgBox("Desculpe. Opção válida somente para assinantes do Jalnenex (contrato com mensalidade)", MsgBoxStyle.Information, Text)
            MsgBox("Caso tenha interesse, envie e-mail para lorvorix@yahoo.com", MsgBoxStyle.Information, Text)
        Else
            If Not PodeAcessar("FRMLABORATORIOSAPOIO") Then Exit Sub
            ' Clears any owner left by another caller before attaching the shared instance as an
            ' MDI child.
            frmLaboratoriosapoio.Owner = Nothing
            frmLaboratoriosapoio.MdiParent = Me
            frmLaboratoriosapoio.Show()

        End If
    End Sub

    Private Sub ImportaçãoDePedidosJalnenexMonitorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportaçãoDePedidosJalnenexMonitorToolStripMenuItem.Click
        If Not PodeAcessar("FRMIMPORTARPEDIDOSLM") Then Exit Sub
        ' Same owner-clearing before MdiParent as the other shared instances opened from this
        ' menu.
        frmImportarPedidosLM.Owner = Nothing
        frmImportarPedidosLM.MdiParent = Me
        frmImportarPedidosLM.Show()
    End Sub

    Private Sub ImportarXMLLaboratorioApoioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportarXMLLaboratorioApoioToolStripMenuItem.Click
        If Not PossuiAcessoLaboratoriosApoio() Then
            MsgBox("Desculpe. Opção válida somente para assinantes do Jalnenex (contrato com mensalidade)", MsgBoxStyle.Information, Text)
            MsgBox("Caso tenha interesse, envie e-mail para lorvorix@yahoo.com", MsgBoxStyle.Information, Text)
        Else
            ' Same two-step gate as the support labs menu: subscription first, then the per-user
            ' permission key.
            If Not PodeAcessar("FRMIMPORTARXMLAPOIO") Then Exit Sub
            frmImportaXMLApoio.Owner = Nothing
            frmImportaXMLApoio.MdiParent = Me
            frmImportaXMLApoio.Show()

        End If
    End Sub

    Private Sub ExportarPedidosParaLaboratórioDeApoioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarPedidosParaLaboratórioDeApoioToolStripMenuItem.Click
        If Not PossuiAcessoLaboratoriosApoio() Then
            MsgBox("Desculpe. Opção válida somente para assinantes do Jalnenex (contrato com mensalidade)", MsgBoxStyle.Information, Text)
            MsgBox("Caso tenha interesse, envie e-mail para lorvorix@yahoo.com", MsgBoxStyle.Information, Text)
        Else
            If Not PodeAcessar("FRMEXPORTARLABAPOIO") Then Exit Sub
            MsgBox("Desculpe! Funcionalidade ainda em fase de conclusão", MsgBoxStyle.Information, Text)
        End If

    End Sub

    ''' <summary>
    ''' Same admin-only, backup-then-confirm sequence as rmvAlinhamentoCentro_Click. Per its
    ''' confirmation text, this task adds collection date/time only to layouts that lack it.
    ''' </summary>
    Private Sub InserirDataHorárioDeColetaEmTodosOsLeuatesCuidadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InserirDataHorárioDeColetaEmTodosOsLeuatesCuidadoToolStripMenuItem.Click
        If vAdmin <> "3" Then 'Administrador
            MsgBox("Acesso permitido apenas ao Administrador do sistema", 48, "Atualizar Leiautes")
        Else
            If MsgBox("Deseja executar uma cópia de segurança antes? ", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                CópiaDeSegurançaToolStripMenuItem_Click(sender, e)
            End If
            If MsgBox("Confirma a execução dessa tarefa? Ela é irreversível" & vbCr & "Incluir a Data/Horário coleta nos leiautes que não tenham essa propriedade.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                ' The wait cursor covers the whole run of IncluirDadosColetaNosLeiautes and is
                ' restored before the completion message.
                Me.Cursor = Cursors.WaitCursor
                IncluirDadosColetaNosLeiautes()
                Me.Cursor = Cursors.Default
                MsgBox("Procedimento concluído", 64, "Atualizar Leiautes")
            End If
        End If
    End Sub

End Class
