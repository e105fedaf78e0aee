' Main MDI window that configures the menus, the status bar, licence checks and the daily cash
' register when it loads, then opens child forms from menu and toolbar clicks. Load runs in a
' fixed order: title and status bar, menu permissions, date-format check, licence validation,
' station check, cash-register state, then a periodic purchase check. Child forms are shared
' default instances, so most handlers only set MdiParent and call Show. The results form is closed
' first and reopened with a Tag that selects its mode. Every toolbar click checks the station
' licence count again.
Imports System.Deployment.Application
Partial Public Class mdiMenuPrinJalnenex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets vaTCheck when the licence is invalid, missing a date or expired, and warns when expiry
    ''' is near. If vaTCheck is set, it shows the registration dialog and ends the process unless
    ''' the licence then passes.
    ''' </summary>
    Private Sub registroSoftware()
        Dim vaTCheck As Boolean = False

        'Verifica cópia licenciada:
        If checaLicenca(vNomeRazao, vValidadeCopia) = False Then
            'Cópia não licenciada
            vaTCheck = True
        End If


        ' The ElseIf order matters: the seven-day warning is reached only for a valid date that
        ' has not yet passed.
        If Not IsDate(vValidadeCopia) Then
            'Cópia não licenciada
            vaTCheck = True
        ElseIf CDate(vValidadeCopia) < Date.Today Then
            'Validade vencida 
            vaTCheck = True
            MsgBox("A validade da cópia venceu em " & vValidadeCopia & vbCr & "Faça um novo registro agora" & vbCr & "Informações: contato@example.com", vbExclamation, "Verifica validade da licença")
        ElseIf DateDiff("D", Date.Today, CDate(vValidadeCopia)) <= 7 Then
            'Validade para vencer
            MsgBox("A validade da cópia vence em " & FormatDateTime(CDate(vValidadeCopia), DateFormat.ShortDate) & vbCr & "Faça logo a solicitação de um novo registro e garanta a continuidade de utilização do sistema" _
            & vbCr & "Informações: contato@example.com", vbExclamation, "Verifica validade da licença")
        End If

        Dim vlog As New clnLog
        ' The last date recorded in the log acts as a floor against a clock moved backwards.
        Dim vaTData As Date = vlog.BuscarUltimaData
        ' Today earlier than the logged date means the PC clock is behind. Expiry is then judged
        ' against the logged date: logged 10th, clock showing 1st and expiry on the 5th gives 5th
        ' <= 10th, so it is flagged.
        If Date.Today < vaTData Then
            If CDate(vValidadeCopia) <= vaTData Then
                'Validade vencida
                vaTCheck = True
                MsgBox("A validade da cópia venceu em " & FormatDateTime(CDate(vValidadeCopia), DateFormat.ShortDate) & vbCr & "Faça um novo registro agora" _
                    & vbCr & "Informações: contato@example.com" & vbCr & "Sugerimos não alterar a data do PC para data inferior a data real para evitar perda de dados." _
                    , vbExclamation, "Verifica validade da licença")
            End If
        Else
            ' With a normal clock, today becomes the reference date, so the re-check after the
            ' dialog compares against today.
            vaTData = Date.Today
        End If
        vlog = Nothing

        'Frame de licença
        If vaTCheck Then
            ' The labels are filled from the current globals before the modal dialog so the user
            ' sees the stored licence data.
            frmRegistro.Owner = Me
            frmRegistro.lbllicenca.Text = vLicenca
            frmRegistro.lblvalidade.Text = vValidadeCopia
            frmRegistro.lblqtdsw.Text = vQtdWsSistema
            frmRegistro.txtversaosistema.Text = vVersao
            frmRegistro.txtnomerazao.Text = vNomeRazao
            frmRegistro.ShowDialog()
            ' Re-reads the licence after the dialog, using the same reference date. End stops the
            ' whole process at once, without running FormClosing handlers.
            If checaLicenca(vNomeRazao, vValidadeCopia) = False OrElse CDate(vValidadeCopia) <= vaTData Then
                MsgBox("Cópia não licenciada ou com licença vencida" & vbCr _
                        & "Para adquirir uma cópia licenciada, entre em contato com: " & vbCr _
                        & "contato@example.com", MsgBoxStyle.Critical, Me.Text)
                End
            End If
        End If

    End Sub
    ''' <summary>
    ''' Each step below relies on the globals set at login: profile, company name, server address
    ''' and operator.
    ''' </summary>
    Private Sub mdiMenuPrinJalnenex_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Profile 0 is labelled Single, and any other value Pro. The same profile later hides
        ' Financeiro and skips cash-register handling when it is below 1.
        If Jalnenex.vperfil = 0 Then
            Me.Text = Me.Text & " - Single"
        Else
            Me.Text = Me.Text & " - Pro"
        End If

        Me.Text = Me.Text & "  [" & vNomeRazao & "]"

        btnInstituicoes.Visible = True
        btnFornecedores.Visible = True
        btnCaixa.Visible = True

        ' The empty Then branch leaves these controls as they are in simplified mode. Only normal
        ' mode forces the separators and the print button visible.
        If Jalnenex.vModoSimplificado Then
        Else
            ToolStripSeparator1.Visible = True
            btnImpressaoExamesMenu.Visible = True
            ToolStripSeparator3.Visible = True
        End If

        'Data Windows
        Dim vaTEstacao As String = ObtemIP.ObtemHostName()
        tsStLUsuario.Text = "Usuários Sistema: " & Trim(vOperador)
        tsStLWin.Text = " - Windows: " & NomeUsuarioWin() & " | Estação: " & vaTEstacao & "     "
        If vRunAtServer Then vStatusServ = "On"
        tsStLServers.Text = " | Servidor Jalnenex: " & vIPServer & " "
        tsStLData.Text = " | " & Date.Today
        tsStLVersao.Text = " | v." & vVersao.ToString
        'Configura o menu de acordo com as permissões dos usuários
        configuraMenu()

        ' Backup is hidden only when the server is neither a loopback name nor this station's own
        ' host name. Names are compared in upper case, so a case difference in the host name does
        ' not hide it.
        If vIPServer.ToUpper <> "LOCALHOST" And vIPServer <> "127.0.0.1" Then
            If vIPServer.ToUpper <> vaTEstacao.ToUpper Then
                'se estação não é o servidor, resguardar acesso ao backup:
                CópiaDeSegurançaToolStripMenuItem.Visible = False
            End If
        End If

        '-----------------------------------------------------------------------------------------------
        'Verifica formato de data do sistema operacional Windows
        '-----------------------------------------------------------------------------------------------
        Dim varDataSO As String
        ' Formats a known date with the current regional settings. A dd/MM/yyyy setting gives
        ' 01/01/2019: ten characters, with slashes at positions 3 and 6, so the check passes.
        ' M/d/yyyy gives 1/1/2019, which is 8 characters and fails.
        varDataSO = CDate("1/1/19")
        If varDataSO.ToString.Length < 10 Or Mid(varDataSO.ToString, 3, 1) <> "/" Or Mid(varDataSO.ToString, 6, 1) <> "/" Then
            MsgBox("O formato de data utilizado é incompatível com o sistema" _
                 & Chr(13) & "Utilize o Painel de Controle - Configurações Regionais," _
                 & Chr(13) & "e altere o Estilo de data abreviada para dd/MM/aaaa ", MsgBoxStyle.Critical, "Declaração Mensal de Serviços")
            ' Opens the regional settings panel for the user, then quits. The rest of the program
            ' parses and prints dates assuming this layout.
            Shell("rundll32.exe shell32.dll, Control_RunDLL intl.clp,,0", vbMaximizedFocus)
            System.Windows.Forms.Application.Exit()
            End
        End If
        '-----------------------------------------------------------------------------------------------

        ConfigForm(Me)

        ' The licence check runs after the date-format check, because it parses vValidadeCopia
        ' with CDate.
        registroSoftware()

        'Checa se a estação está cadastrada no servidor
        chechaestacao(True)

        'Determina a cor de fundo da janela principal
        carregaFundo()

        'Caixa foi aberto?
        If Not Jalnenex.vCaixaAberto Then
            Dim vAberturaCaixa As New clnCaixaAbertura
            ' Asks the data layer whether today's register is open for the default collection
            ' post. Today's date is passed as a string in the format the earlier check enforced.
            Jalnenex.vCaixaAberto = vAberturaCaixa.CaixaAberto(Date.Today.ToString, Jalnenex.vidpostocoletapadrao)
        End If
        FinanceiroToolStripMenuItem.Enabled = (Jalnenex.vperfil > 0)
        FinanceiroToolStripMenuItem.Visible = (Jalnenex.vperfil > 0)

        ' This menu item is shown only on one specific workstation host name.
        TabelaDeIntegraçãoToolStripMenuItem.Visible = (vaTEstacao = "devpc.example")

        ImportaçãoDePedidosToolStripMenuItem.Enabled = vimportarprepedidos
        ' Uploading tables and the monitor import are available when pre-order import is on or
        ' when storage uses Versao2, while plain order import needs the flag itself.
        AtualizarTabelasNaInternetToolStripMenuItem.Enabled = (vimportarprepedidos Or vMetodoArmazenamento = EnmMetodosArmazenamento.Versao2)
        ImportaçãoDePedidosJalnenexMonitorToolStripMenuItem.Enabled = (vimportarprepedidos Or vMetodoArmazenamento = EnmMetodosArmazenamento.Versao2)

        ' Automatic opening of the register is turned off when the default agreement is the SUS
        ' one, and for Single profiles just below.
        If vidSUS = vidconveniopadrao Then
            vatualizarcaixa = False
        End If

        If vperfil < 1 Then
            vatualizarcaixa = False
        Else

            ' While closed, the register is either opened automatically for every post, or the
            ' user is asked to open it manually.
            If Not vCaixaAberto Then
                tstCaixa.Text = " | Caixa: Fechado"
                If vatualizarcaixa Then
                    Dim varetPostos As New clnPostosdecoleta
                    Dim vadtsPostos As DataSet
                    ' Loads every collection post with id above 0. With no rows the loop does
                    ' nothing and only the default post is re-checked.
                    vadtsPostos = varetPostos.Pesquisar("idpostodecoleta", ">", "0", "System.Integer")
                    Dim varetCxAbertos As New clnCaixaAbertura
                    For varCont = 0 To vadtsPostos.Tables(0).Rows.Count - 1
                        If Not varetCxAbertos.CaixaAberto(Date.Today.ToString, vadtsPostos.Tables(0).Rows(varCont).Item("idpostodecoleta")) Then
                            'Abre caixa automaticamente
                            abreCaixaAutomaticamente(Date.Today.ToString, vadtsPostos.Tables(0).Rows(varCont).Item("idpostodecoleta"))
                        End If
                    Next

                    ' Refreshes the global from the database after the automatic openings, for the
                    ' default post only.
                    vCaixaAberto = varetCxAbertos.CaixaAberto(Date.Today.ToString, vidpostocoletapadrao)

                Else
                    'Caixa disparado apenas para modo normal:
                    If Not vModoSimplificado And vidSUS <> vidconveniopadrao Then
                        ' Answering Yes reuses the Abertura menu handler, so the same permission
                        ' check applies.
                        If MsgBox("Atenção, o caixa diário ainda não foi aberto" & vbCr & "Deseja abrir agora?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Caixa Diário") = MsgBoxResult.Yes Then
                            AberturaToolStripMenuItem_Click(sender, e)
                        End If
                    End If
                End If
            Else
                tstCaixa.Text = " | Caixa: Aberto"
            End If
        End If
        Me.BackgroundImage = Me.PictureBox2.Image

        Dim varBkpAutomatico As Date
        varBkpAutomatico = Date.Today
        ' If the stored setting is missing or not a date, the value stays today and the block
        ' below is skipped.
        Try
            varBkpAutomatico = CDate(My.Settings.Datachk)
        Catch ex As Exception
        End Try
        If varBkpAutomatico < Date.Today Then

            Dim vaTStrConexaobkp As String
            ' strConexao is saved here and restored after the check, so the check cannot leave a
            ' different connection string in place.
            vaTStrConexaobkp = strConexao


            ' The online purchase check runs only on Wednesdays and Saturdays, and only when an
            ' internet connection is detected.
            If Date.Today.DayOfWeek = DayOfWeek.Wednesday Or Date.Today.DayOfWeek = DayOfWeek.Saturday Then

                'Checa Internet:
                If ExisteConexaoInternet("https://www.google.com") Then
                    Dim vaTCkSNPrecos As String = "YOUR_PURCHASE_CHECK_KEY"
                    ' A True result ends the process immediately.
                    If cancelouCompra(vaTCkSNPrecos) Then
                        End
                        Me.Close()
                    End If
                End If
            End If

            strConexao = vaTStrConexaobkp
        End If

        vFazerbkpDireto = False
        btnSMS.Visible = vHabilitarSMS


    End Sub

    ''' <summary>
    ''' A user with no log entries is treated as new and shown the notice once, as a modal dialog.
    ''' </summary>
    Private Sub checaSeJaLeuAviso()
        Dim varTMsg As New clnLog
        varTMsg.Buscar1("idusuario", Jalnenex.varCodUsuario)
        If varTMsg.NumRegistros = 0 Then
            frmAvisoNovoUsuario.Owner = Me
            frmAvisoNovoUsuario.ShowDialog()
        End If
        varTMsg = Nothing
    End Sub

    Private Sub btnStatusMenu_Click(sender As Object, e As EventArgs) Handles btnStatusMenu.Click
        statusMenu_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Results in conference mode; closing any open instance first makes the new Tag take effect on
    ''' a fresh form.
    ''' </summary>
    Private Sub statusMenu_Click(sender As Object, e As EventArgs) Handles statusMenu.Click
        fecharJanela(frmResultados)
        frmResultados.MdiParent = Me
        frmResultados.Tag = "CONFERENCIA"
        frmResultados.Show()
    End Sub

    Private Sub btnImpressaoExamesMenu_Click(sender As Object, e As EventArgs) Handles btnImpressaoExamesMenu.Click
        impressaoExameMenu_Click(sender, e)
    End Sub

    Private Sub DigitaçãoDeResultadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DigitaçãoDeResultadosToolStripMenuItem.Click
        ' The window is closed before the permission check, so a denied user also loses an open
        ' results window.
        fecharJanela(frmResultados)
        If PodeAcessar("DIGITACAO") Then
            frmResultados.MdiParent = Me
            frmResultados.Tag = "DIGITACAO"
            frmResultados.Show()
        End If
    End Sub

    ''' <summary>
    ''' Matches MDI children by Name and closes the shared instance passed in. For the results form
    ''' it first keeps a numeric order code in vidpedidoatual, so it can be used after closing; a
    ''' blank or non-numeric code leaves the previous value.
    ''' </summary>
    Private Sub fecharJanela(pForm As Form)
        For Each f As Form In Me.MdiChildren
            If f.Name = pForm.Name Then
                If pForm.Name = "frmResultados" Then
                    If IsNumeric(frmResultados.txtCodigo.Text) Then
                        vidpedidoatual = frmResultados.txtCodigo.Text
                    End If
                End If
                pForm.Close()
            End If
        Next
    End Sub

    Private Sub TabelasDoSistemaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TabelasDoSistemaToolStripMenuItem.Click
        frmImpTabelas.MdiParent = Me
        frmImpTabelas.Show()
    End Sub

    Private Sub TabelaDePreçosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TabelaDePreçosToolStripMenuItem1.Click
        frmImpTabelaDePrecos.MdiParent = Me
        frmImpTabelaDePrecos.Show()
    End Sub

    ''' <summary>
    ''' Also handles the change-user menu item. LoginSis is cleared before the login dialog, the
    ''' status bar shows the new operator, and the new-user notice is checked.
    ''' </summary>
    Private Sub btnLogOffMenu_Click(sender As Object, e As EventArgs) Handles btnLogOffMenu.Click, MudarDeUsuárioToolStripMenuItem.Click
        LoginSis = False
        frmLogin.Owner = Me
        frmLogin.ShowDialog()
        tsStLUsuario.Text = "Usuários Sistema: " & Trim(vOperador)
        checaSeJaLeuAviso()
    End Sub

    Private Sub fornecedoresMenu_Click(sender As Object, e As EventArgs) Handles fornecedoresMenu.Click
        If PodeAcessar("frmFornecedores") Then
            frmFornecedores.MdiParent = Me
            frmFornecedores.Show()
        End If
    End Sub

    Private Sub RamosDeAtuaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RamosDeAtuaçãoToolStripMenuItem.Click
        If PodeAcessar("frmRamoatuacao") Then
            frmRamoatuacao.MdiParent = Me
            frmRamoatuacao.Show()
        End If
    End Sub

    Private Sub btnFornecedores_Click(sender As Object, e As EventArgs) Handles btnFornecedores.Click
        fornecedoresMenu_Click(sender, e)
    End Sub

    Private Sub BancosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BancosToolStripMenuItem.Click
        If PodeAcessar("frmBancos") Then
            frmBancos.MdiParent = Me
            frmBancos.Show()
        End If
    End Sub

    Private Sub PlanoDeContasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PlanoDeContasToolStripMenuItem.Click
        If PodeAcessar("frmCodcontabil") Then
            frmCodcontabil.MdiParent = Me
            frmCodcontabil.Show()
        End If
    End Sub

    Private Sub AberturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AberturaToolStripMenuItem.Click
        If PodeAcessar("frmcaixaabertura") Then
            frmcaixaabertura.MdiParent = Me
            frmcaixaabertura.Show()
        End If
    End Sub

    ''' <summary>
    ''' Closing and movement are gated by the same permission key as opening the register.
    ''' </summary>
    Private Sub FechamentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FechamentoToolStripMenuItem.Click
        If PodeAcessar("frmcaixaabertura") Then
            frmcaixafechamento.MdiParent = Me
            frmcaixafechamento.Show()
        End If
    End Sub

    Private Sub MovimentaçãoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MovimentaçãoToolStripMenuItem.Click
        If PodeAcessar("frmcaixaabertura") Then
            frmcaixamovimento.MdiParent = Me
            frmcaixamovimento.Show()
        End If
    End Sub

    Private Sub btnCaixa_Click(sender As Object, e As EventArgs) Handles btnCaixa.Click
        MovimentaçãoToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub EspécieDeRecebíveisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EspécieDeRecebíveisToolStripMenuItem.Click
        If PodeAcessar("frmEspecies") Then
            frmEspecies.MdiParent = Me
            frmEspecies.Show()
        End If
    End Sub

    Private Sub ContasAPagarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContasAPagarToolStripMenuItem.Click
        If PodeAcessar("frmConsultaContasAPagar") Then
            frmConsultaContasAPagar.MdiParent = Me
            frmConsultaContasAPagar.Show()
        End If
    End Sub

    Private Sub ContasAReceberToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ContasAReceberToolStripMenuItem.Click
        If PodeAcessar("frmConsultaContasAReceber") Then
            frmConsultaContasAReceber.MdiParent = Me
            frmConsultaContasAReceber.Show()
        End If
    End Sub

    Private Sub MonitoramentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MonitoramentoToolStripMenuItem.Click
        If PodeAcessar("frmMonitoramento") Then
            frmMonitoramento.MdiParent = Me
            frmMonitoramento.Show()
        End If
    End Sub

    ''' <summary>
    ''' Each toolbar click clears the current order and blocks until the station check passes. Yes
    ''' retries and No ends the program.
    ''' </summary>
    Private Sub ToolStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles toolStripMnu.ItemClicked
        vidpedidoatual = 0
        While Not chechaestacao(False)
            If MsgBox("Quantidade de licenças atingida" & vbCr & "Libere uma estação/terminal para continuar utilizando o sistema" & vbCr _
                      & "Tentar Novamente?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
            Else
                End
                Exit Sub
            End If
        End While
    End Sub

    ''' <summary>
    ''' Menu clicks only warn when the licence count is exceeded. Unlike the toolbar, they do not
    ''' block.
    ''' </summary>
    Private Sub MenuStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip.ItemClicked
        If Not chechaestacao(False) Then MsgBox("Quantidade de licenças atingida" & vbCr & "Libere uma estação/terminal para continuar utilizando o sistema", vbInformation, Me.Text)
    End Sub

    Private Sub CópiaDeSegurançaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CópiaDeSegurançaToolStripMenuItem.Click
        frmBackup.Owner = Me
        frmBackup.ShowDialog()
    End Sub

    Private Sub PedidosDeExamesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PedidosDeExamesToolStripMenuItem.Click
        frmImpPedidosR.MdiParent = Me
        frmImpPedidosR.Show()
    End Sub

    Private Sub FaturasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FaturasToolStripMenuItem.Click

    End Sub

    Private Sub SolicitaçãoDeSuporteAjudaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SolicitaçãoDeSuporteAjudaToolStripMenuItem.Click
        frmSuporte.MdiParent = Me
        frmSuporte.Show()
    End Sub

    Private Sub SolicitarChaveLicençaDeUsoDoSistemaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SolicitarChaveLicençaDeUsoDoSistemaToolStripMenuItem.Click
        frmInformaPgto.MdiParent = Me
        frmInformaPgto.Show()
    End Sub

    Private Sub ChecarAtualizaçõesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChecarAtualizaçõesToolStripMenuItem.Click
        If MsgBox("Confirma a verificação de atualizações do sistema?" & vbCr & "É necessário uma conexão boa com a internet", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.Yes Then
            InstallUpdateSyncWithInfo()
        End If
    End Sub

    ''' <summary>
    ''' Checks for a ClickOnce update and installs it. Required updates skip the confirmation, and a
    ''' successful install restarts the application.
    ''' </summary>
    Private Sub InstallUpdateSyncWithInfo()
        Dim info As UpdateCheckInfo = Nothing

        ' Outside a ClickOnce network deployment info stays Nothing, so only the final message
        ' runs.
        If ApplicationDeployment.IsNetworkDeployed Then
            Dim ad As ApplicationDeployment = ApplicationDeployment.CurrentDeployment

            Try
                info = ad.CheckForDetailedUpdate()

            Catch dde As DeploymentDownloadException
                MessageBox.Show(
                    "A nova versão do aplicativo não pode ser baixada neste momento. " & vbLf & vbLf &
                    "Por favor, verifique sua conexão de rede, ou tente novamente mais tarde. Erro: " & dde.Message)
                ' Both catch blocks return before info is used, so info is set whenever the code
                ' reaches the check below.
                Return

            Catch ioe As InvalidOperationException
                MessageBox.Show(
                    "Esta aplicação não pode ser atualizada. Ela provavelmente não é um aplicativo ClickOnce. Erro: " & ioe.Message)
                Return
            End Try

            If info.UpdateAvailable Then

                Dim fazopopoup As Boolean = True

                If Not info.IsUpdateRequired Then

                    Dim dr As DialogResult = MessageBox.Show(
                        "Uma atualização está disponível. Gostaria de atualizar o aplicativo agora?", "Atualização disponível", MessageBoxButtons.OKCancel)

                    If Not (DialogResult.OK = dr) Then
                        fazopopoup = False
                    End If

                Else

                    MessageBox.Show(
                        "Este aplicativo detectou uma atualização obrigatória a partir de sua versão atual para a versão  " & info.MinimumRequiredVersion.ToString() & ". A aplicação irá instalar uma atualização agora e reiniciará.", "Atualização disponível", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

                End If

                ' Only a Cancel on an optional update clears this flag.
                If fazopopoup Then
                    Try
                        ad.Update()

                        MessageBox.Show("O aplicativo foi atualizado, e agora irá reiniciar.")
                        ' Restart closes this instance and starts the new version, so nothing
                        ' after Update runs on success.
                        Application.Restart()

                    Catch dde As DeploymentDownloadException
                        MessageBox.Show(
                            "Não é possível instalar a versão mais recente da aplicação. " & vbLf & vbLf &
                            "Por favor, verifique sua conexão de rede, ou tente novamente mais tarde.")
                    End Try
                End If


            End If

        Else
            MessageBox.Show(
                "Esta aplicação não pode ser atualizada. Ela provavelmente não é um aplicativo ClickOnce.", Me.Text)
        End If

    End Sub

    Private Sub CadastroDeEtiquetasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CadastroDeEtiquetasToolStripMenuItem.Click
        If PodeAcessar(frmEtiquetas.Name) Then
            frmEtiquetas.MdiParent = Me
            frmEtiquetas.Show()
        End If
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click

    End Sub

    Private Sub AlterarDadosDeAcessoAoServidorDeDadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlterarDadosDeAcessoAoServidorDeDadosToolStripMenuItem.Click
        ' Only the administrator level "3" may edit the connection settings, and only after a
        ' second confirmation.
        If vAdmin <> "3" Then
            MsgBox("Opção disponível apenas para administradores do sistema", vbExclamation, "Alterar dados de acesso ao servidor")
        Else
            If MsgBox("Atenção - Altere esses dados somente se tiver certeza do que está fazendo!" & vbCr _
                      & "A configuração incorreta irá desconectá-lo do servidor" & vbCr _
                      & "Confirma ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Alterar dados de acesso ao servidor") = MsgBoxResult.Yes Then
                frmDadosSGBD.MdiParent = Me
                frmDadosSGBD.Show()
            End If
        End If
    End Sub

    Private Sub btnOrcamentosMenu_Click(sender As Object, e As EventArgs) Handles btnOrcamentosMenu.Click
        OrçamentosDeExamesToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub btnEntregaMenu_Click(sender As Object, e As EventArgs) Handles btnEntregaMenu.Click

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Toolbar shortcut for results entry, with the same permission and closing rules as the
        ' menu item.
        DigitaçãoDeResultadosToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox.MdiParent = Me
        AboutBox.Show()
    End Sub

    Private Sub SuporteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SuporteToolStripMenuItem.Click
        SolicitaçãoDeSuporteAjudaToolStripMenuItem_Click(sender, e)
    End Sub

End Class
