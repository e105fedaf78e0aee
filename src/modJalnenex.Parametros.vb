Partial Module modJalnenex

    ''' <summary>Lê os parâmetros do sistema (tbparametros, idparametro 1) e as cores de My.Settings para as variáveis globais.</summary>
    Public Sub carregaparametros()
        ' Parameter row 1 is loaded with Buscar; NumRegistros tells whether it was found.
        Dim p As New clnParametros
        p.Buscar("idparametro", 1)
        ' Without that row the sub returns early, leaving every global as it was and
        ' vParametrosAtivos unchanged.
        If p.NumRegistros = 0 Then Exit Sub
        ' Each field is copied to its global as returned. Calling the sub again after the row
        ' changes refreshes all of them.
        vUsarProtocolo = p.usarprotocolo
        vatualizarcaixa = p.atualizarcaixa
        vperfil = p.perfil
        vNomeRazao = p.nomerazao
        vNomeFantasia = p.nomefantasia
        vObrigarCPF = p.obrigarcpf
        vObrigarEndereco = p.obrigarendereco
        vConfirmacaoftp = p.confirmacaoftp
        vimportarprepedidos = p.importarprepedidos
        vAberturaCaixa = p.aberturacaixa
        vJurosPadrao = p.jurospadrao
        vMultaPadrao = p.multapadrao
        vidpostocoletapadrao = p.idpostocoletapadrao
        vidconveniopadrao = p.idconveniopadrao
        vprazovalidadeorcamento = p.prazovalidadeorcamento
        vfichamestreporsecao = p.fichamestreporsecao
        vfichamestreresumo = p.fichamestreresumo
        veassinatura = p.eassinatura
        vusarcabelcalho = p.usarcabecalho
        vHorarioEntrega = p.horarioentrega
        vTrabSabados = p.trabsabados
        vTrabDomingos = p.trabdomingos
        vTrabFeriados = p.trabferiados
        vPastaUtilBackup = p.pastautilbackup
        vAgruparAssinaturas = p.agruparassinaturas
        vModoSimplificado = p.modosimplificado
        vDriverPdf = p.driverpdf
        vEtiquetaPadrao = p.etiquetapadrao
        vidSUS = p.idsus
        vMostraFotoCabecalho = p.mostrafotocabecalho
        vNascimento = p.nascimento
        vDigitarPrimeiroExame = p.digitarprimeiroexame
        vImprimirLiberacao = p.imprimirliberacao
        vImprimirCNS = p.imprimircns
        vMargemDireita = p.margemdireita
        vMargemEsquerda = p.margemesquerda
        vMargemTopo = p.margemtopo
        vMargemInferior = p.margeminferior
        vLinhaLogo = p.linhalogo
        vColunaLogo = p.colunalogo
        vLinhaFantasia = p.linhafantasia
        vColunaFantasia = p.colunafantasia
        vLinhaEndereco = p.linhaendereco
        vColunaEndereco = p.colunaendereco
        vLinhaTelefone = p.linhatelefone
        vColunaTelefone = p.colunatelefone
        vLinhaRt = p.linhart
        vColunaRt = p.colunart
        vLinhaRegistro = p.linharegistro
        vColunaRegistro = p.colunaregistro
        vLinhalogradouro = p.linhalogradouro
        vColunalogradouro = p.colunalogradouro
        vLinhabairrocidadeuf = p.linhabairrocidadeuf
        vColunabairrocidadeuf = p.colunabairrocidadeuf
        vLinhacep = p.linhacep
        vColunacep = p.colunacep
        vLinhapontoref = p.linhapontoref
        vColunapontoref = p.colunapontoref
        vLinhasite = p.linhasite
        vColunasite = p.colunasite
        vLinhaemail = p.linhaemail
        vColunaemail = p.colunaemail
        vLinhacnpj = p.linhacnpj
        vColunacnpj = p.colunacnpj
        vLinhaPaciente = p.linhapaciente
        vColunaPaciente = p.colunapaciente
        vRotuloPaciente = p.rotulopaciente
        vImpFantasia = p.impfantasia
        vLinhaIdade = p.linhaidade
        vColunaIdade = p.colunaidade
        vRotuloIdade = p.rotuloidade
        vLinhaRG = p.linharg
        vLinhaCPF = p.linhacpf
        vLinhaCelular = p.linhacelular
        vColunaRG = p.colunarg
        vLinhaMatricula = p.linhamatricula
        vColunaMatricula = p.colunamatricula
        vColunaCelular = p.colunacelular
        vColunaCPF = p.colunacpf
        vRotuloRG = p.rotulorg
        vRotuloCPF = p.rotulocpf
        vRotuloCelular = p.rotulocelular
        vRotuloMatricula = p.rotulomatricula
        vLinhaCodigo = p.linhacodigo
        vColunaCodigo = p.colunacodigo
        vRotuloCodigo = p.rotulocodigo
        vLinhaMedico = p.linhamedico
        vColunaMedico = p.colunamedico
        vRotuloMedico = p.rotulomedico
        vLinhaSexo = p.linhasexo
        vColunaSexo = p.colunasexo
        vRotuloSexo = p.rotulosexo
        vLinhaData = p.linhadata
        vColunaData = p.colunadata
        vRotuloData = p.rotulodata
        vLinhaProtocolo = p.linhaprotocolo
        vColunaProtocolo = p.colunaprotocolo
        vRotuloProtocolo = p.rotuloprotocolo
        vLinhaConvenio = p.linhaconvenio
        vColunaConvenio = p.colunaconvenio
        vRotuloConvenio = p.rotuloconvenio
        vLinhaPlano = p.linhaplano
        vColunaPlano = p.colunaplano
        vRotuloPlano = p.rotuloplano
        vRotuloLocalizacaopaciente = p.rotulolocalizacaopaciente
        vLinhaLocalizacaopaciente = p.linhalocalizacaopaciente
        vColunaLocalizacaopaciente = p.colunalocalizacaopaciente
        vRotulonumeroquarto = p.rotulonumeroquarto
        vLinhanumeroquarto = p.linhanumeroquarto
        vColunanumeroquarto = p.colunanumeroquarto
        ' If replaces a Nothing from the row with "" for the FTP server and user names only. Later
        ' string operations on these two need no null check; the other fields are copied
        ' unchanged.
        vftpserver = If(p.ftpserver, "")
        vusuarioftp = If(p.usuarioftp, "")
        vsenhaftp = p.senhaftp
        vMetodoArmazenamento = p.metodoarmazenamento
        vqtdhistorico = p.qtdhistorico
        vNumeroSMSC = p.numerosmsc
        vIdadePacienteEmAnos = p.idadepacienteemanos
        vNomeWebSiteResultados = p.nomewebsiteresultados
        vPastaArquivosServidor = p.pastaarquivosservidor
        vCaminhoRaizFTP = p.caminhoraizftp
        vpaginarconsultapedidos = p.paginarconsultapedidos
        vUsarfontepadraonomexame = p.usarfontepadraonomexame
        vIdempresa = p.idempresa
        vPrazoVenctoAposEntrega = p.prazovenctoaposentrega
        vidcontabil = p.idcontabil
        vLogarAcesso = p.logaracesso
        vPastaexportacao = p.pastaexportacao
        vLicenca = p.chaveproduto
        ' The expiry is kept as text in the current culture's short date format rather than as a
        ' Date.
        vValidadeCopia = FormatDateTime(p.validade, DateFormat.ShortDate)
        vQtdWsSistema = p.qtdws
        vVersao = p.versaosistema
        vufPadrao = p.uf
        vCidadePadrao = p.municipio
        vSMS = p.enviarsms
        vPortaModemSMS = p.portasms
        ' Colors come from per-user My.Settings rather than the database row, so they can differ
        ' between users and workstations sharing the same parameters.
        vCorFundoFormulario = My.Settings.vcorfundoform
        vCorPadraoCampo = My.Settings.vcorpadrao
        vcorFundoFormPesq = My.Settings.vcorfundoformpesq
        vCorDestaqueCampo = My.Settings.vcordestaque
        vCorFontes = My.Settings.vcorfontes
        ' Set last, so it becomes True only after every assignment above has completed without an
        ' exception.
        vParametrosAtivos = True
    End Sub

    ''' <summary>Mostra o texto de ajuda com o título na janela de ajuda contextual, dona pForm.</summary>
    Public Sub ajudaContextual(ByVal pForm As Form, ByVal pTitulo As String, ByVal pTexto As String)
        Dim f As New frmAjudaContextual
        f.lblTitulo.Text = pTitulo
        f.txtAjuda.Text = pTexto
        ' ShowDialog with pForm as owner blocks until the help window closes and keeps it above
        ' that form.
        f.ShowDialog(pForm)
        ' A form shown with ShowDialog is only hidden when closed, not disposed, so it is released
        ' here explicitly.
        f.Dispose()
    End Sub

    ''' <summary>Envia ao suporte (contato@example.com) uma mensagem pelo servidor SMTP dos parâmetros.</summary>
    Public Function enviaEmailSuporte(ByVal pAssunto As String, ByVal pCorpo As String, ByVal pResponderPara As String) As Boolean
        ' SMTP settings are read fresh from parameter row 1, because carregaparametros does not
        ' copy them to globals.
        Dim p As New clnParametros
        p.Buscar("idparametro", 1)
        ' VB Trim returns "" for Nothing, so a missing or blank server or main address both stop
        ' here with a warning and False.
        If Trim(p.smtpserver) = "" Or Trim(p.emailprincipal) = "" Then
            MsgBox("Servidor SMTP e e-mail principal não cadastrados em parâmetros", MsgBoxStyle.Exclamation, pAssunto)
            Return False
        End If
        ' The Using blocks dispose the client and message even when Send throws. Any exception is
        ' shown and returns False.
        Try
            Using vMsg As New System.Net.Mail.MailMessage(p.emailprincipal, "contato@example.com", pAssunto, pCorpo)
                ' A reply-to address is added only when one is supplied; otherwise replies go to
                ' the configured main sender address.
                If Trim(pResponderPara) <> "" Then vMsg.ReplyToList.Add(pResponderPara)
                ' Val turns the stored port text into a number, so "587" becomes 587, and empty or
                ' non-numeric text gives 0.
                Using vSmtp As New System.Net.Mail.SmtpClient(p.smtpserver, Val(p.portasmtp))
                    vSmtp.EnableSsl = p.usarssl
                    ' Credentials are set only when a user name is configured; otherwise the
                    ' message is sent without authentication.
                    If Trim(p.usuarioemail) <> "" Then vSmtp.Credentials = New System.Net.NetworkCredential(p.usuarioemail, p.senhaemail)
                    vSmtp.Send(vMsg)
                End Using
            End Using
        Catch ex As Exception
            MsgBox("Não foi possível enviar o e-mail" & vbCr & ex.Message, MsgBoxStyle.Critical, pAssunto)
            Return False
        End Try
        ' True means only that Send returned without an exception.
        Return True
    End Function

End Module
