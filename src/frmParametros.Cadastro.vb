Imports MySql.Data.MySqlClient

Partial Public Class frmParametros
    Inherits System.Windows.Forms.Form

    ''' <summary>Mostra nos campos os parâmetros gravados (tbparametros, idparametro 1) e as imagens.</summary>
    Private Sub carregadados()
        Dim p As New clnParametros
        p.Buscar("idparametro", 1)
        ' When no record exists, the method returns before touching any control. The fields keep
        ' whatever they held, the image-change flags are not reset, and vdadosoriginais keeps its
        ' previous snapshot.
        If p.NumRegistros = 0 Then Exit Sub
        ' Some flags are assigned directly as Boolean properties, while others go through CBool
        ' because they are stored as numbers. cmdAlterar writes the numeric ones back as 1 or 0
        ' with IIf, so a stored 2 shows as checked here and is saved back as 1.
        chkaberturacaixa.Checked = p.aberturacaixa
        chkagruparassinaturas.Checked = CBool(p.agruparassinaturas)
        chkagruparendereco.Checked = CBool(p.agruparendereco)
        chkAtualizarCaixa.Checked = p.atualizarcaixa
        ' Concatenating with an empty string turns a Nothing property into empty text, so the text
        ' boxes never receive Nothing. The same idiom is used for every text field below.
        txtbairro.Text = p.bairro & ""
        txtcaminhoraizftp.Text = p.caminhoraizftp & ""
        txtcelular.Text = p.celular & ""
        mskcelularempresasms.Text = p.celularempresasms & ""
        mskcep.Text = p.cep & ""
        txtchaveproduto.Text = p.chaveproduto & ""
        txtcnae.Text = p.cnae & ""
        txtcnes.Text = p.cnes & ""
        mskcnpj.Text = p.cnpj & ""
        ' Layout positions are shown with two decimals through FormatNumber, which follows the
        ' current culture. cmdAlterar reads them back with IsNumeric and CDec under the same
        ' culture, so a stored 12.5 shows as 12.50 or 12,50 and returns as 12.5.
        mskcolunabairrocidadeuf.Text = FormatNumber(p.colunabairrocidadeuf, 2)
        mskcolunacelular.Text = FormatNumber(p.colunacelular, 2)
        mskcolunacep.Text = FormatNumber(p.colunacep, 2)
        mskcolunacnpj.Text = FormatNumber(p.colunacnpj, 2)
        mskcolunacodigo.Text = FormatNumber(p.colunacodigo, 2)
        mskcolunaconvenio.Text = FormatNumber(p.colunaconvenio, 2)
        mskcolunacpf.Text = FormatNumber(p.colunacpf, 2)
        mskcolunadata.Text = FormatNumber(p.colunadata, 2)
        mskcolunaemail.Text = FormatNumber(p.colunaemail, 2)
        mskcolunaendereco.Text = FormatNumber(p.colunaendereco, 2)
        mskcolunafantasia.Text = FormatNumber(p.colunafantasia, 2)
        mskcolunaidade.Text = FormatNumber(p.colunaidade, 2)
        mskcolunalocalizacaopaciente.Text = FormatNumber(p.colunalocalizacaopaciente, 2)
        mskcolunalogo.Text = FormatNumber(p.colunalogo, 2)
        mskcolunalogradouro.Text = FormatNumber(p.colunalogradouro, 2)
        mskcolunamatricula.Text = FormatNumber(p.colunamatricula, 2)
        mskcolunamedico.Text = FormatNumber(p.colunamedico, 2)
        mskcolunanumeroquarto.Text = FormatNumber(p.colunanumeroquarto, 2)
        mskcolunapaciente.Text = FormatNumber(p.colunapaciente, 2)
        mskcolunaplano.Text = FormatNumber(p.colunaplano, 2)
        mskcolunapontoref.Text = FormatNumber(p.colunapontoref, 2)
        mskcolunaprotocolo.Text = FormatNumber(p.colunaprotocolo, 2)
        mskcolunaregistro.Text = FormatNumber(p.colunaregistro, 2)
        mskcolunarg.Text = FormatNumber(p.colunarg, 2)
        mskcolunart.Text = FormatNumber(p.colunart, 2)
        mskcolunasexo.Text = FormatNumber(p.colunasexo, 2)
        mskcolunasite.Text = FormatNumber(p.colunasite, 2)
        mskcolunatelefone.Text = FormatNumber(p.colunatelefone, 2)
        txtcomplemento.Text = p.complemento & ""
        chkconfirmacaoftp.Checked = p.confirmacaoftp
        chkCopiaSMS.Checked = p.copiasms
        txtdatabasenameweb.Text = p.databasenameweb & ""
        chkdigitarprimeiroexame.Checked = CBool(p.digitarprimeiroexame)
        chkeassinatura.Checked = p.eassinatura
        txtemail.Text = p.email & ""
        txtemailprincipal.Text = p.emailprincipal & ""
        chkenviarsms.Checked = p.enviarsms
        ' Unlike the column and line positions, spacing, deadlines and font sizes are shown as raw
        ' text without FormatNumber. cmdAlterar reads them back with Val rather than CDec.
        mskespacoaposcab.Text = p.espacoaposcab & ""
        txtfax.Text = p.fax & ""
        chkfichamestreporsecao.Checked = p.fichamestreporsecao
        chkfichamestreresumo.Checked = p.fichamestreresumo
        txtftpserver.Text = p.ftpserver & ""
        mskhorarioentrega.Text = p.horarioentrega & ""
        chkidadepacienteemanos.Checked = p.idadepacienteemanos
        ' Each lookup label is cleared first and receives the stored id only when BuscaDescricao
        ' reports success. cmdAlterar later saves Val of the label, so an id whose description is
        ' not found is saved as 0, because Val of empty text is 0.
        lblidconselho.Text = ""
        If BuscaDescricao(cboidconselho, "tbconselhos", "idconselho", p.idconselho, "sigla") Then lblidconselho.Text = p.idconselho
        lblidcontabil.Text = ""
        If BuscaDescricao(cboidcontabil, "tbcodcontabil", "idcontabil", p.idcontabil, "descricao") Then lblidcontabil.Text = p.idcontabil
        lblidconveniopadrao.Text = ""
        If BuscaDescricao(cboidconveniopadrao, "tbconvenios", "idconvenio", p.idconveniopadrao, "nome") Then lblidconveniopadrao.Text = p.idconveniopadrao
        lblidetiqueta.Text = ""
        If BuscaDescricao(cboidetiqueta, "tbetiquetas2", "idetiqueta", p.idetiqueta, "descricao") Then lblidetiqueta.Text = p.idetiqueta
        lblidfuncionariort.Text = ""
        If BuscaDescricao(cboidfuncionariort, "tbfuncionarios", "idfuncionario", p.idfuncionariort, "nome") Then lblidfuncionariort.Text = p.idfuncionariort
        lblidpostocoletapadrao.Text = ""
        If BuscaDescricao(cboidpostocoletapadrao, "tbpostosdecoleta", "idpostodecoleta", p.idpostocoletapadrao, "descricao") Then lblidpostocoletapadrao.Text = p.idpostocoletapadrao
        lblIdSus.Text = ""
        ' The default insurer and the SUS entry are both looked up in tbconvenios by idconvenio,
        ' each into its own combo and label, so they can point at different rows of the same
        ' table.
        If BuscaDescricao(cboIdSus, "tbconvenios", "idconvenio", p.idsus, "nome") Then lblIdSus.Text = p.idsus
        cboImpCupom.Text = p.impcupom & ""
        chkImpFantasia.Checked = CBool(p.impfantasia)
        chkimpnomeabaixologo.Checked = CBool(p.impnomeabaixologo)
        chkimportarprepedidos.Checked = p.importarprepedidos
        chkimprimircns.Checked = CBool(p.imprimircns)
        chkImprimirLiberacao.Checked = CBool(p.imprimirliberacao)
        txtinscestadual.Text = p.inscestadual & ""
        txtinscmunicipal.Text = p.inscmunicipal & ""
        mskintervalosms.Text = FormatNumber(p.intervalosms, 2)
        txtipserverweb.Text = p.ipserverweb & ""
        mskjurospadrao.Text = FormatNumber(p.jurospadrao, 2)
        ' Index-based settings are applied only when the stored number is a valid position in the
        ' combo. A value of 5 in a combo with 3 items fails the check, and the combo keeps its
        ' current selection instead of raising an out-of-range error.
        If p.larguracupom >= 0 And p.larguracupom < cboLarguraCupom.Items.Count Then cboLarguraCupom.SelectedIndex = p.larguracupom
        msklinhabairrocidadeuf.Text = FormatNumber(p.linhabairrocidadeuf, 2)
        msklinhacelular.Text = FormatNumber(p.linhacelular, 2)
        msklinhacep.Text = FormatNumber(p.linhacep, 2)
        msklinhacnpj.Text = FormatNumber(p.linhacnpj, 2)
        msklinhacodigo.Text = FormatNumber(p.linhacodigo, 2)
        msklinhaconvenio.Text = FormatNumber(p.linhaconvenio, 2)
        msklinhacpf.Text = FormatNumber(p.linhacpf, 2)
        msklinhadata.Text = FormatNumber(p.linhadata, 2)
        msklinhaemail.Text = FormatNumber(p.linhaemail, 2)
        msklinhaendereco.Text = FormatNumber(p.linhaendereco, 2)
        msklinhafantasia.Text = FormatNumber(p.linhafantasia, 2)
        msklinhaidade.Text = FormatNumber(p.linhaidade, 2)
        msklinhalocalizacaopaciente.Text = FormatNumber(p.linhalocalizacaopaciente, 2)
        msklinhalogo.Text = FormatNumber(p.linhalogo, 2)
        msklinhalogradouro.Text = FormatNumber(p.linhalogradouro, 2)
        msklinhamatricula.Text = FormatNumber(p.linhamatricula, 2)
        msklinhamedico.Text = FormatNumber(p.linhamedico, 2)
        msklinhanumeroquarto.Text = FormatNumber(p.linhanumeroquarto, 2)
        msklinhapaciente.Text = FormatNumber(p.linhapaciente, 2)
        msklinhaplano.Text = FormatNumber(p.linhaplano, 2)
        msklinhapontoref.Text = FormatNumber(p.linhapontoref, 2)
        msklinhaprotocolo.Text = FormatNumber(p.linhaprotocolo, 2)
        msklinharegistro.Text = FormatNumber(p.linharegistro, 2)
        msklinharg.Text = FormatNumber(p.linharg, 2)
        msklinhart.Text = FormatNumber(p.linhart, 2)
        msklinhasexo.Text = FormatNumber(p.linhasexo, 2)
        msklinhasite.Text = FormatNumber(p.linhasite, 2)
        msklinhatelefone.Text = FormatNumber(p.linhatelefone, 2)
        txtlinkpaginaresultados.Text = p.linkpaginaresultados & ""
        chkLogarAcesso.Checked = p.logaracesso
        txtlogradouro.Text = p.logradouro & ""
        If p.metodoarmazenamento >= 0 And p.metodoarmazenamento < cboMetodoarmazenamento.Items.Count Then cboMetodoarmazenamento.SelectedIndex = p.metodoarmazenamento
        If p.metodoenviosms >= 0 And p.metodoenviosms < cbometodoenviosms.Items.Count Then cbometodoenviosms.SelectedIndex = p.metodoenviosms
        chkModoSimplificado.Checked = CBool(p.modosimplificado)
        chkmostrafotocabecalho.Checked = p.mostrafotocabecalho
        If p.mostrarcod >= 0 And p.mostrarcod < cboMostrarCod.Items.Count Then cboMostrarCod.SelectedIndex = p.mostrarcod
        txtmsgrodapelaudos.Text = p.msgrodapelaudos & ""
        txtmsgrodaperecibopedido.Text = p.msgrodaperecibopedido & ""
        mskmultapadrao.Text = FormatNumber(p.multapadrao, 2)
        ' The city is set here, before the state is set further down; see the note on cbouf for
        ' why that order matters.
        cbomunicipio.Text = p.municipio & ""
        chkNascimento.Checked = CBool(p.nascimento)
        txtnomefantasia.Text = p.nomefantasia & ""
        txtnomerazao.Text = p.nomerazao & ""
        txtnomewebsiteresultados.Text = p.nomewebsiteresultados & ""
        txtnumero.Text = p.numero & ""
        txtnumeroconselho.Text = p.numeroconselho & ""
        txtnumerosmsc.Text = p.numerosmsc & ""
        chkobrigarcpf.Checked = p.obrigarcpf
        chkobrigarendereco.Checked = p.obrigarendereco
        If p.ordemimpressaoexames >= 0 And p.ordemimpressaoexames < cboOrdemImpressaoExames.Items.Count Then cboOrdemImpressaoExames.SelectedIndex = p.ordemimpressaoexames
        chkpaginarconsultapedidos.Checked = p.paginarconsultapedidos
        txtpastaarquivosservidor.Text = p.pastaarquivosservidor & ""
        txtpastaexportacao.Text = p.pastaexportacao & ""
        txtpastautilbackup.Text = p.pastautilbackup & ""
        txtpontoreferencia.Text = p.pontoreferencia & ""
        txtportabaseweb.Text = p.portabaseweb & ""
        cboportasms.Text = p.portasms & ""
        txtPortaSmtp.Text = p.portasmtp & ""
        mskprazovalidadeorcamento.Text = p.prazovalidadeorcamento & ""
        mskPrazoVenctoAposEntrega.Text = p.prazovenctoaposentrega & ""
        txtpswbancoweb.Text = p.pswbancoweb & ""
        mskqtdhistorico.Text = p.qtdhistorico & ""
        chkrotulocelular.Checked = CBool(p.rotulocelular)
        chkrotulocodigo.Checked = CBool(p.rotulocodigo)
        chkrotuloconvenio.Checked = CBool(p.rotuloconvenio)
        chkrotulocpf.Checked = CBool(p.rotulocpf)
        chkrotulodata.Checked = CBool(p.rotulodata)
        chkrotuloidade.Checked = CBool(p.rotuloidade)
        chkrotulolocalizacaopaciente.Checked = CBool(p.rotulolocalizacaopaciente)
        chkrotulomatricula.Checked = CBool(p.rotulomatricula)
        chkrotulomedico.Checked = CBool(p.rotulomedico)
        chkrotulonumeroquarto.Checked = CBool(p.rotulonumeroquarto)
        chkrotulopaciente.Checked = CBool(p.rotulopaciente)
        chkrotuloplano.Checked = CBool(p.rotuloplano)
        chkrotuloprotocolo.Checked = CBool(p.rotuloprotocolo)
        chkrotulorg.Checked = CBool(p.rotulorg)
        chkrotulosexo.Checked = CBool(p.rotulosexo)
        chkrtrodape.Checked = p.rtrodape
        If p.saidapadrao >= 0 And p.saidapadrao < cboSaidaPadrao.Items.Count Then cboSaidaPadrao.SelectedIndex = p.saidapadrao
        txtsenhaemail.Text = p.senhaemail & ""
        txtsenhaftp.Text = p.senhaftp & ""
        txtsiteweb.Text = p.siteweb & ""
        txtSmsCobranca.Text = p.smscobranca & ""
        txtSmsColeta.Text = p.smscoleta & ""
        txtSmsEntrega.Text = p.smsentrega & ""
        txtSmsOrcamento.Text = p.smsorcamento & ""
        txtsmtpserver.Text = p.smtpserver & ""
        msktamfontassinatura.Text = p.tamfontassinatura & ""
        msktamfontbairrocidadeuf.Text = p.tamfontbairrocidadeuf & ""
        msktamfontcep.Text = p.tamfontcep & ""
        msktamfontecnpj.Text = p.tamfontecnpj & ""
        msktamfontemail.Text = p.tamfontemail & ""
        msktamfontendereco.Text = p.tamfontendereco & ""
        msktamfontfantasia.Text = p.tamfontfantasia & ""
        msktamfontidentificacao.Text = p.tamfontidentificacao & ""
        msktamfontlogradouro.Text = p.tamfontlogradouro & ""
        msktamfontnumreg.Text = p.tamfontnumreg & ""
        msktamfontpontoref.Text = p.tamfontpontoref & ""
        msktamfontrt.Text = p.tamfontrt & ""
        msktamfontsite.Text = p.tamfontsite & ""
        msktamfonttelefone.Text = p.tamfonttelefone & ""
        txttelefone.Text = p.telefone & ""
        chktrabdomingos.Checked = p.trabdomingos
        chktrabferiados.Checked = p.trabferiados
        chktrabsabados.Checked = p.trabsabados
        ' The state is set after the city. If this changes the combo's selection,
        ' cbouf_SelectedIndexChanged refills the city list and puts back the city text it saved
        ' just before, so the loaded city survives the refill.
        cbouf.Text = p.uf & ""
        cboufconselho.Text = p.ufconselho & ""
        chkusarcabecalho.Checked = p.usarcabecalho
        chkUsarcabinstituicoes.Checked = p.usarcabinstituicoes
        chkusarfontepadraonomexame.Checked = p.usarfontepadraonomexame
        chkusarprotocolo.Checked = p.usarprotocolo
        chkusarssl.Checked = p.usarssl
        txtuserbancoweb.Text = p.userbancoweb & ""
        txtusuarioemail.Text = p.usuarioemail & ""
        txtusuarioftp.Text = p.usuarioftp & ""
        chkvalidarcpfcnpj.Checked = p.validarcpfcnpj
        txtversaobanco.Text = p.versaobanco & ""
        txtversaosistema.Text = p.versaosistema & ""
        ' Margins use the same two-decimal display as the layout positions and go back through
        ' IsNumeric and CDec in cmdAlterar.
        mskTopo.Text = FormatNumber(p.margemtopo, 2)
        mskDireita.Text = FormatNumber(p.margemdireita, 2)
        mskEsquerda.Text = FormatNumber(p.margemesquerda, 2)
        mskInferior.Text = FormatNumber(p.margeminferior, 2)
        cboPdf.Text = p.driverpdf & ""
        lblIdEtiquetaPadrao.Text = ""
        ' The default label is looked up in tbetiquetas, while idetiqueta above uses tbetiquetas2.
        ' Both tables use the id column idetiqueta, and each combo keeps to its own table in its
        ' SelectedIndexChanged handler.
        If BuscaDescricao(cboIdetiquetapadrao, "tbetiquetas", "idetiqueta", p.etiquetapadrao, "descricao") Then lblIdEtiquetaPadrao.Text = p.etiquetapadrao
        ' Validity and station count are display-only labels here. Button3 copies them into
        ' frmRegistro, and cmdAlterar does not write them back.
        lblvalidade.Text = FormatDateTime(p.validade, DateFormat.ShortDate)
        lblqtdsw.Text = p.qtdws & ""
        ' Any profile greater than zero selects the second item, and zero or a negative value
        ' selects the first. A stored 2 and a stored 1 both show as index 1.
        cbosysperf.SelectedIndex = IIf(p.perfil > 0, 1, 0)
        txtIdempresa.Text = p.idempresa & ""
        ' These five preferences come from My.Settings, the per-user application settings, not
        ' from tbparametros. The save handler in this file does not write them.
        chkMostrarBarraFerramentas.Checked = My.Settings.mostrarBarraFerramentas
        chkmostrartextomenuprin.Checked = My.Settings.mostrartextomenuprin
        rbTopo.Checked = My.Settings.BarraFerramentasTopo
        rbEsquerda.Checked = My.Settings.BarraFerramentasEsquerda
        rbDireita.Checked = My.Settings.BarraFerramentasDireita
        ' Remembers the postal code as loaded, so mskcep_LostFocus runs the address lookup only
        ' when the text differs from it.
        vCepAtual = mskcep.Text

        Dim vDados As New clsDados
        ' MAX over an empty table still returns one row whose value is DBNull. The IsDBNull test,
        ' not only the row count, is what keeps the field empty when there are no orders yet.
        Dim dsPed As DataSet = vDados.RetornarDataSet("select max(idpedido) as ultimo from tbpedidos")
        txtUltimoCodigo.Text = ""
        If dsPed.Tables(0).Rows.Count > 0 AndAlso Not IsDBNull(dsPed.Tables(0).Rows(0)("ultimo")) Then txtUltimoCodigo.Text = dsPed.Tables(0).Rows(0)("ultimo")

        ' Image controls are cleared before each read, so a reload after saving or removing an
        ' image does not leave the previous picture on screen.
        picFoto01.Image = Nothing
        txtFoto01.Text = ""
        ' The logo lives in the logo column of the parameters row itself. When it is found, the
        ' text box gets a placeholder caption instead of a path, and cmdAlterar later treats that
        ' caption as not being a file.
        If vDados.retornaBlobDeArquivoMy("tbparametros", "idparametro", 1, "logo", "", picFoto01) Then txtFoto01.Text = "(logomarca gravada)"
        ' The three arrays are parallel: position i pairs a picture box, its caption box and the
        ' image id stored in foto01 to foto04. This lets one loop handle the four images.
        Dim vFotos() As PictureBox = {picfoto1, picfoto2, picfoto3, picfoto4}
        Dim vTxtFotos() As TextBox = {txtFoto1, txtFoto2, txtFoto3, txtFoto4}
        Dim vIds() As Integer = {p.foto01, p.foto02, p.foto03, p.foto04}
        For i As Integer = 0 To 3
            vFotos(i).Image = Nothing
            vTxtFotos(i).Text = ""
            ' An id of 0 or less skips the query entirely. Otherwise the blob is read from
            ' tbimagens and the caption is numbered from 1, so i = 1 shows "(imagem 2 gravada)".
            If vIds(i) > 0 AndAlso vDados.retornaBlobDeArquivoMy("tbimagens", "idimagem", vIds(i), "imagem", "", vFotos(i)) Then vTxtFotos(i).Text = "(imagem " & (i + 1) & " gravada)"
        Next
        ' The change flags are reset only after the pictures are loaded, so filling the boxes here
        ' never counts as a user change. A save then writes only images chosen after this point.
        vHouveAlteracaoLogo = False
        vHouveAlteracaoFoto1 = False
        vHouveAlteracaoFoto2 = False
        vHouveAlteracaoFoto3 = False
        vHouveAlteracaoFoto4 = False
        ' The snapshot is taken last, after every control holds its loaded value. It becomes the
        ' before state that cmdAlterar passes to gravaLog.
        vdadosoriginais = dadosatuais(Me)
    End Sub

    ''' <summary>Grava os parâmetros da tela, as imagens alteradas e recarrega as variáveis do sistema.</summary>
    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        ' Permission is checked against this form's Name before any validation or database read,
        ' so a user without rights sees no other message.
        If PodeAlterar(Me.Name) = False Then
            MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
            Exit Sub
        End If
        ' Company name is the only required field checked. The handler switches to the first tab
        ' and focuses the box, so the user lands on the missing field even when another tab was
        ' open.
        If txtnomerazao.Text.Trim = "" Then
            MsgBox("Informe o nome/razão social da empresa", MsgBoxStyle.Critical, "Erro")
            TabControl1.SelectedTab = TabPage1
            txtnomerazao.Focus()
            Exit Sub
        End If
        ' The record is read again instead of reusing what carregadados loaded. Properties this
        ' handler does not assign, such as the credentials of SMS providers other than the
        ' selected one, keep the values currently stored.
        Dim p As New clnParametros
        p.Buscar("idparametro", 1)
        If p.NumRegistros = 0 Then
            MsgBox("Parâmetros do sistema não encontrados", MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End If
        ' From here, every control is copied back with the inverse of the conversion used in
        ' carregadados. Checked goes over directly or as 1 or 0 through IIf, text is trimmed,
        ' positions go through IsNumeric and CDec, sizes and ids through Val, and combo positions
        ' as SelectedIndex.
        p.aberturacaixa = chkaberturacaixa.Checked
        p.agruparassinaturas = IIf(chkagruparassinaturas.Checked, 1, 0)
        p.agruparendereco = IIf(chkagruparendereco.Checked, 1, 0)
        p.atualizarcaixa = chkAtualizarCaixa.Checked
        p.bairro = txtbairro.Text.Trim
        p.caminhoraizftp = txtcaminhoraizftp.Text.Trim
        p.celular = txtcelular.Text.Trim
        p.celularempresasms = mskcelularempresasms.Text.Trim
        p.cep = mskcep.Text.Trim
        p.chaveproduto = txtchaveproduto.Text.Trim
        p.cnae = txtcnae.Text.Trim
        p.cnes = txtcnes.Text.Trim
        p.cnpj = mskcnpj.Text.Trim
        ' IsNumeric guards CDec, so text that does not parse, such as an empty mask or letters, is
        ' saved as 0 instead of raising a conversion error. In a comma-decimal culture, "3,50" is
        ' saved as 3.5.
        p.colunabairrocidadeuf = If(IsNumeric(mskcolunabairrocidadeuf.Text), CDec(mskcolunabairrocidadeuf.Text), 0D)
        p.colunacelular = If(IsNumeric(mskcolunacelular.Text), CDec(mskcolunacelular.Text), 0D)
        p.colunacep = If(IsNumeric(mskcolunacep.Text), CDec(mskcolunacep.Text), 0D)
        p.colunacnpj = If(IsNumeric(mskcolunacnpj.Text), CDec(mskcolunacnpj.Text), 0D)
        p.colunacodigo = If(IsNumeric(mskcolunacodigo.Text), CDec(mskcolunacodigo.Text), 0D)
        p.colunaconvenio = If(IsNumeric(mskcolunaconvenio.Text), CDec(mskcolunaconvenio.Text), 0D)
        p.colunacpf = If(IsNumeric(mskcolunacpf.Text), CDec(mskcolunacpf.Text), 0D)
        p.colunadata = If(IsNumeric(mskcolunadata.Text), CDec(mskcolunadata.Text), 0D)
        p.colunaemail = If(IsNumeric(mskcolunaemail.Text), CDec(mskcolunaemail.Text), 0D)
        p.colunaendereco = If(IsNumeric(mskcolunaendereco.Text), CDec(mskcolunaendereco.Text), 0D)
        p.colunafantasia = If(IsNumeric(mskcolunafantasia.Text), CDec(mskcolunafantasia.Text), 0D)
        p.colunaidade = If(IsNumeric(mskcolunaidade.Text), CDec(mskcolunaidade.Text), 0D)
        p.colunalocalizacaopaciente = If(IsNumeric(mskcolunalocalizacaopaciente.Text), CDec(mskcolunalocalizacaopaciente.Text), 0D)
        p.colunalogo = If(IsNumeric(mskcolunalogo.Text), CDec(mskcolunalogo.Text), 0D)
        p.colunalogradouro = If(IsNumeric(mskcolunalogradouro.Text), CDec(mskcolunalogradouro.Text), 0D)
        p.colunamatricula = If(IsNumeric(mskcolunamatricula.Text), CDec(mskcolunamatricula.Text), 0D)
        p.colunamedico = If(IsNumeric(mskcolunamedico.Text), CDec(mskcolunamedico.Text), 0D)
        p.colunanumeroquarto = If(IsNumeric(mskcolunanumeroquarto.Text), CDec(mskcolunanumeroquarto.Text), 0D)
        p.colunapaciente = If(IsNumeric(mskcolunapaciente.Text), CDec(mskcolunapaciente.Text), 0D)
        p.colunaplano = If(IsNumeric(mskcolunaplano.Text), CDec(mskcolunaplano.Text), 0D)
        p.colunapontoref = If(IsNumeric(mskcolunapontoref.Text), CDec(mskcolunapontoref.Text), 0D)
        p.colunaprotocolo = If(IsNumeric(mskcolunaprotocolo.Text), CDec(mskcolunaprotocolo.Text), 0D)
        p.colunaregistro = If(IsNumeric(mskcolunaregistro.Text), CDec(mskcolunaregistro.Text), 0D)
        p.colunarg = If(IsNumeric(mskcolunarg.Text), CDec(mskcolunarg.Text), 0D)
        p.colunart = If(IsNumeric(mskcolunart.Text), CDec(mskcolunart.Text), 0D)
        p.colunasexo = If(IsNumeric(mskcolunasexo.Text), CDec(mskcolunasexo.Text), 0D)
        p.colunasite = If(IsNumeric(mskcolunasite.Text), CDec(mskcolunasite.Text), 0D)
        p.colunatelefone = If(IsNumeric(mskcolunatelefone.Text), CDec(mskcolunatelefone.Text), 0D)
        p.complemento = txtcomplemento.Text.Trim
        p.confirmacaoftp = chkconfirmacaoftp.Checked
        p.copiasms = chkCopiaSMS.Checked
        p.databasenameweb = txtdatabasenameweb.Text.Trim
        p.digitarprimeiroexame = IIf(chkdigitarprimeiroexame.Checked, 1, 0)
        p.eassinatura = chkeassinatura.Checked
        p.email = txtemail.Text.Trim
        p.emailprincipal = txtemailprincipal.Text.Trim
        p.enviarsms = chkenviarsms.Checked
        ' Val reads leading digits and stops at the first character it does not accept, always
        ' using a period as decimal mark. For example, "12" gives 12, empty text gives 0, and
        ' "10,5" gives 10.
        p.espacoaposcab = Val(mskespacoaposcab.Text)
        p.fax = txtfax.Text.Trim
        p.fichamestreporsecao = chkfichamestreporsecao.Checked
        p.fichamestreresumo = chkfichamestreresumo.Checked
        p.ftpserver = txtftpserver.Text.Trim
        p.horarioentrega = mskhorarioentrega.Text.Trim
        p.idadepacienteemanos = chkidadepacienteemanos.Checked
        ' The ids come from the labels filled by carregadados and by the SelectedIndexChanged
        ' handlers, not from the combo text. A combo whose text matches nothing therefore leaves
        ' the last id found in place.
        p.idconselho = Val(lblidconselho.Text)
        p.idcontabil = Val(lblidcontabil.Text)
        p.idconveniopadrao = Val(lblidconveniopadrao.Text)
        p.idetiqueta = Val(lblidetiqueta.Text)
        p.idfuncionariort = Val(lblidfuncionariort.Text)
        p.idpostocoletapadrao = Val(lblidpostocoletapadrao.Text)
        p.idsus = Val(lblIdSus.Text)
        p.impcupom = cboImpCupom.Text.Trim
        p.impfantasia = IIf(chkImpFantasia.Checked, 1, 0)
        p.impnomeabaixologo = IIf(chkimpnomeabaixologo.Checked, 1, 0)
        p.importarprepedidos = chkimportarprepedidos.Checked
        p.imprimircns = IIf(chkimprimircns.Checked, 1, 0)
        p.imprimirliberacao = IIf(chkImprimirLiberacao.Checked, 1, 0)
        p.inscestadual = txtinscestadual.Text.Trim
        p.inscmunicipal = txtinscmunicipal.Text.Trim
        p.intervalosms = If(IsNumeric(mskintervalosms.Text), CDec(mskintervalosms.Text), 0D)
        p.ipserverweb = txtipserverweb.Text.Trim
        p.jurospadrao = If(IsNumeric(mskjurospadrao.Text), CDec(mskjurospadrao.Text), 0D)
        ' SelectedIndex is saved as it is, so a combo with nothing selected stores -1. On reload,
        ' carregadados skips that value because of its range check.
        p.larguracupom = cboLarguraCupom.SelectedIndex
        p.linhabairrocidadeuf = If(IsNumeric(msklinhabairrocidadeuf.Text), CDec(msklinhabairrocidadeuf.Text), 0D)
        p.linhacelular = If(IsNumeric(msklinhacelular.Text), CDec(msklinhacelular.Text), 0D)
        p.linhacep = If(IsNumeric(msklinhacep.Text), CDec(msklinhacep.Text), 0D)
        p.linhacnpj = If(IsNumeric(msklinhacnpj.Text), CDec(msklinhacnpj.Text), 0D)
        p.linhacodigo = If(IsNumeric(msklinhacodigo.Text), CDec(msklinhacodigo.Text), 0D)
        p.linhaconvenio = If(IsNumeric(msklinhaconvenio.Text), CDec(msklinhaconvenio.Text), 0D)
        p.linhacpf = If(IsNumeric(msklinhacpf.Text), CDec(msklinhacpf.Text), 0D)
        p.linhadata = If(IsNumeric(msklinhadata.Text), CDec(msklinhadata.Text), 0D)
        p.linhaemail = If(IsNumeric(msklinhaemail.Text), CDec(msklinhaemail.Text), 0D)
        p.linhaendereco = If(IsNumeric(msklinhaendereco.Text), CDec(msklinhaendereco.Text), 0D)
        p.linhafantasia = If(IsNumeric(msklinhafantasia.Text), CDec(msklinhafantasia.Text), 0D)
        p.linhaidade = If(IsNumeric(msklinhaidade.Text), CDec(msklinhaidade.Text), 0D)
        p.linhalocalizacaopaciente = If(IsNumeric(msklinhalocalizacaopaciente.Text), CDec(msklinhalocalizacaopaciente.Text), 0D)
        p.linhalogo = If(IsNumeric(msklinhalogo.Text), CDec(msklinhalogo.Text), 0D)
        p.linhalogradouro = If(IsNumeric(msklinhalogradouro.Text), CDec(msklinhalogradouro.Text), 0D)
        p.linhamatricula = If(IsNumeric(msklinhamatricula.Text), CDec(msklinhamatricula.Text), 0D)
        p.linhamedico = If(IsNumeric(msklinhamedico.Text), CDec(msklinhamedico.Text), 0D)
        p.linhanumeroquarto = If(IsNumeric(msklinhanumeroquarto.Text), CDec(msklinhanumeroquarto.Text), 0D)
        p.linhapaciente = If(IsNumeric(msklinhapaciente.Text), CDec(msklinhapaciente.Text), 0D)
        p.linhaplano = If(IsNumeric(msklinhaplano.Text), CDec(msklinhaplano.Text), 0D)
        p.linhapontoref = If(IsNumeric(msklinhapontoref.Text), CDec(msklinhapontoref.Text), 0D)
        p.linhaprotocolo = If(IsNumeric(msklinhaprotocolo.Text), CDec(msklinhaprotocolo.Text), 0D)
        p.linharegistro = If(IsNumeric(msklinharegistro.Text), CDec(msklinharegistro.Text), 0D)
        p.linharg = If(IsNumeric(msklinharg.Text), CDec(msklinharg.Text), 0D)
        p.linhart = If(IsNumeric(msklinhart.Text), CDec(msklinhart.Text), 0D)
        p.linhasexo = If(IsNumeric(msklinhasexo.Text), CDec(msklinhasexo.Text), 0D)
        p.linhasite = If(IsNumeric(msklinhasite.Text), CDec(msklinhasite.Text), 0D)
        p.linhatelefone = If(IsNumeric(msklinhatelefone.Text), CDec(msklinhatelefone.Text), 0D)
        p.linkpaginaresultados = txtlinkpaginaresultados.Text.Trim
        p.logaracesso = chkLogarAcesso.Checked
        p.logradouro = txtlogradouro.Text.Trim
        p.metodoarmazenamento = cboMetodoarmazenamento.SelectedIndex
        p.metodoenviosms = cbometodoenviosms.SelectedIndex
        p.modosimplificado = IIf(chkModoSimplificado.Checked, 1, 0)
        p.mostrafotocabecalho = chkmostrafotocabecalho.Checked
        p.mostrarcod = cboMostrarCod.SelectedIndex
        p.msgrodapelaudos = txtmsgrodapelaudos.Text.Trim
        p.msgrodaperecibopedido = txtmsgrodaperecibopedido.Text.Trim
        p.multapadrao = If(IsNumeric(mskmultapadrao.Text), CDec(mskmultapadrao.Text), 0D)
        p.municipio = cbomunicipio.Text.Trim
        p.nascimento = IIf(chkNascimento.Checked, 1, 0)
        p.nomefantasia = txtnomefantasia.Text.Trim
        p.nomerazao = txtnomerazao.Text.Trim
        p.nomewebsiteresultados = txtnomewebsiteresultados.Text.Trim
        p.numero = txtnumero.Text.Trim
        p.numeroconselho = txtnumeroconselho.Text.Trim
        p.numerosmsc = txtnumerosmsc.Text.Trim
        p.obrigarcpf = chkobrigarcpf.Checked
        p.obrigarendereco = chkobrigarendereco.Checked
        p.ordemimpressaoexames = cboOrdemImpressaoExames.SelectedIndex
        p.paginarconsultapedidos = chkpaginarconsultapedidos.Checked
        p.pastaarquivosservidor = txtpastaarquivosservidor.Text.Trim
        p.pastaexportacao = txtpastaexportacao.Text.Trim
        p.pastautilbackup = txtpastautilbackup.Text.Trim
        p.pontoreferencia = txtpontoreferencia.Text.Trim
        p.portabaseweb = txtportabaseweb.Text.Trim
        p.portasms = cboportasms.Text.Trim
        p.portasmtp = txtPortaSmtp.Text.Trim
        p.prazovalidadeorcamento = Val(mskprazovalidadeorcamento.Text)
        p.prazovenctoaposentrega = Val(mskPrazoVenctoAposEntrega.Text)
        p.pswbancoweb = txtpswbancoweb.Text.Trim
        p.qtdhistorico = Val(mskqtdhistorico.Text)
        p.rotulocelular = IIf(chkrotulocelular.Checked, 1, 0)
        p.rotulocodigo = IIf(chkrotulocodigo.Checked, 1, 0)
        p.rotuloconvenio = IIf(chkrotuloconvenio.Checked, 1, 0)
        p.rotulocpf = IIf(chkrotulocpf.Checked, 1, 0)
        p.rotulodata = IIf(chkrotulodata.Checked, 1, 0)
        p.rotuloidade = IIf(chkrotuloidade.Checked, 1, 0)
        p.rotulolocalizacaopaciente = IIf(chkrotulolocalizacaopaciente.Checked, 1, 0)
        p.rotulomatricula = IIf(chkrotulomatricula.Checked, 1, 0)
        p.rotulomedico = IIf(chkrotulomedico.Checked, 1, 0)
        p.rotulonumeroquarto = IIf(chkrotulonumeroquarto.Checked, 1, 0)
        p.rotulopaciente = IIf(chkrotulopaciente.Checked, 1, 0)
        p.rotuloplano = IIf(chkrotuloplano.Checked, 1, 0)
        p.rotuloprotocolo = IIf(chkrotuloprotocolo.Checked, 1, 0)
        p.rotulorg = IIf(chkrotulorg.Checked, 1, 0)
        p.rotulosexo = IIf(chkrotulosexo.Checked, 1, 0)
        p.rtrodape = chkrtrodape.Checked
        p.saidapadrao = cboSaidaPadrao.SelectedIndex
        p.senhaemail = txtsenhaemail.Text.Trim
        p.senhaftp = txtsenhaftp.Text.Trim
        p.siteweb = txtsiteweb.Text.Trim
        p.smscobranca = txtSmsCobranca.Text.Trim
        p.smscoleta = txtSmsColeta.Text.Trim
        p.smsentrega = txtSmsEntrega.Text.Trim
        p.smsorcamento = txtSmsOrcamento.Text.Trim
        p.smtpserver = txtsmtpserver.Text.Trim
        p.tamfontassinatura = Val(msktamfontassinatura.Text)
        p.tamfontbairrocidadeuf = Val(msktamfontbairrocidadeuf.Text)
        p.tamfontcep = Val(msktamfontcep.Text)
        p.tamfontecnpj = Val(msktamfontecnpj.Text)
        p.tamfontemail = Val(msktamfontemail.Text)
        p.tamfontendereco = Val(msktamfontendereco.Text)
        p.tamfontfantasia = Val(msktamfontfantasia.Text)
        p.tamfontidentificacao = Val(msktamfontidentificacao.Text)
        p.tamfontlogradouro = Val(msktamfontlogradouro.Text)
        p.tamfontnumreg = Val(msktamfontnumreg.Text)
        p.tamfontpontoref = Val(msktamfontpontoref.Text)
        p.tamfontrt = Val(msktamfontrt.Text)
        p.tamfontsite = Val(msktamfontsite.Text)
        p.tamfonttelefone = Val(msktamfonttelefone.Text)
        p.telefone = txttelefone.Text.Trim
        p.trabdomingos = chktrabdomingos.Checked
        p.trabferiados = chktrabferiados.Checked
        p.trabsabados = chktrabsabados.Checked
        p.uf = cbouf.Text.Trim
        p.ufconselho = cboufconselho.Text.Trim
        p.usarcabecalho = chkusarcabecalho.Checked
        p.usarcabinstituicoes = chkUsarcabinstituicoes.Checked
        p.usarfontepadraonomexame = chkusarfontepadraonomexame.Checked
        p.usarprotocolo = chkusarprotocolo.Checked
        p.usarssl = chkusarssl.Checked
        p.userbancoweb = txtuserbancoweb.Text.Trim
        p.usuarioemail = txtusuarioemail.Text.Trim
        p.usuarioftp = txtusuarioftp.Text.Trim
        p.validarcpfcnpj = chkvalidarcpfcnpj.Checked
        p.versaobanco = txtversaobanco.Text.Trim
        p.versaosistema = txtversaosistema.Text.Trim
        p.margemtopo = If(IsNumeric(mskTopo.Text), CDec(mskTopo.Text), 0D)
        p.margemdireita = If(IsNumeric(mskDireita.Text), CDec(mskDireita.Text), 0D)
        p.margemesquerda = If(IsNumeric(mskEsquerda.Text), CDec(mskEsquerda.Text), 0D)
        p.margeminferior = If(IsNumeric(mskInferior.Text), CDec(mskInferior.Text), 0D)
        p.driverpdf = cboPdf.Text.Trim
        p.etiquetapadrao = Val(lblIdEtiquetaPadrao.Text)
        ' Only the credential set for the selected provider index is overwritten, from the shared
        ' API boxes. Index 0 or -1 writes none, and the other sets keep the values read by Buscar.
        Select Case cbometodoenviosms.SelectedIndex
            Case 1
                p.chavesms1 = txtchaveapisms.Text.Trim
                p.usuariosms1 = txtusuariosms.Text.Trim
                ' The password is stored exactly as typed, without Trim, while the key and user
                ' name are trimmed.
                p.senhausuariosms1 = txtsenhausuariosms.Text
            Case 2
                p.chavesms2 = txtchaveapisms.Text.Trim
                p.usuariosms2 = txtusuariosms.Text.Trim
                p.senhausuariosms2 = txtsenhausuariosms.Text
            Case 3
                p.chavesms3 = txtchaveapisms.Text.Trim
                p.usuariosms3 = txtusuariosms.Text.Trim
                p.senhausuariosms3 = txtsenhausuariosms.Text
        End Select
        ' Editar grava também as imagens de fundo cujos arquivos foram escolhidos nesta edição.
        Dim vTxtFotos() As TextBox = {txtFoto1, txtFoto2, txtFoto3, txtFoto4}
        ' The flag values are copied into the array at this moment; the loop then works on these
        ' copies.
        Dim vAlterou() As Boolean = {vHouveAlteracaoFoto1, vHouveAlteracaoFoto2, vHouveAlteracaoFoto3, vHouveAlteracaoFoto4}
        Dim vArquivos(3) As String
        For i As Integer = 0 To 3
            ' A file path is sent only when the image was changed in this edit and the caption
            ' names an existing file. The placeholder caption written by carregadados, such as
            ' "(imagem 1 gravada)", is not a file, so that image gets an empty string.
            vArquivos(i) = If(vAlterou(i) AndAlso IO.File.Exists(vTxtFotos(i).Text.Trim), vTxtFotos(i).Text.Trim, "")
        Next
        p.arquivofoto1 = vArquivos(0)
        p.arquivofoto2 = vArquivos(1)
        p.arquivofoto3 = vArquivos(2)
        p.arquivofoto4 = vArquivos(3)
        ' Editar runs before the logo update. The logo is not among the properties copied above
        ' and is written by its own parameterized command below.
        p.Editar()

        ' The logo is touched only when it was added or removed in this edit. An existing file
        ' path uploads its bytes through the @logo parameter, and an empty caption sets the column
        ' to null. Any other text, such as the "(logomarca gravada)" placeholder or a path to a
        ' file that no longer exists, leaves the stored logo unchanged.
        If vHouveAlteracaoLogo Then
            Dim vDadosLogo As New clsDados
            If txtFoto01.Text.Trim <> "" AndAlso IO.File.Exists(txtFoto01.Text.Trim) Then
                vDadosLogo.ExecutarComando("update tbparametros set logo = @logo where idparametro = 1", New MySqlParameter("@logo", IO.File.ReadAllBytes(txtFoto01.Text.Trim)))
            ElseIf txtFoto01.Text.Trim = "" Then
                vDadosLogo.ExecutarComando("update tbparametros set logo = null where idparametro = 1")
            End If
        End If

        ' The after snapshot is taken from the controls, which still hold what was typed, and is
        ' logged against the before snapshot of the last load. Me.Tag must be set, since ToString
        ' is called on it.
        vdadosatuais = dadosatuais(Me)
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "", 1, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        ' The global parameters are reloaded before the form reloads itself. carregadados then
        ' resets the change flags and takes a new before snapshot, so a second save in the same
        ' session logs only differences from this one.
        carregaparametros()
        MsgBox("Parâmetros gravados", MsgBoxStyle.Information, Me.Text)
        carregadados()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        ' Closing does not save; edits not passed through cmdAlterar are lost.
        Me.Close()
    End Sub

    Private Sub btnlog_Click(sender As Object, e As EventArgs) Handles btnlog.Click
        ' The log viewer is used through its default form instance. This form's Name goes into its
        ' Tag, the same name passed to gravaLog, and the modal call blocks until the viewer
        ' closes.
        frmConsultaLog.Owner = Me
        frmConsultaLog.Tag = Me.Name
        frmConsultaLog.ShowDialog()
    End Sub

    Private Sub Campos_GotFocus(sender As Object, e As EventArgs) Handles cboidconselho.GotFocus, cboidconveniopadrao.GotFocus, cboidfuncionariort.GotFocus, cboidpostocoletapadrao.GotFocus, cbomunicipio.GotFocus, cbosysperf.GotFocus, cbouf.GotFocus, cboufconselho.GotFocus, mskcep.GotFocus, mskcnpj.GotFocus, mskprazovalidadeorcamento.GotFocus, txtPortaSmtp.GotFocus, txtbairro.GotFocus, txtcaminhoraizftp.GotFocus, txtcelular.GotFocus, txtchaveproduto.GotFocus, txtcnae.GotFocus, txtcnes.GotFocus, txtcomplemento.GotFocus, txtdatabasenameweb.GotFocus, txtemail.GotFocus, txtemailprincipal.GotFocus, txtfax.GotFocus, txtftpserver.GotFocus, txtinscestadual.GotFocus, txtinscmunicipal.GotFocus, txtlinkpaginaresultados.GotFocus, txtlogradouro.GotFocus, txtmsgrodapelaudos.GotFocus, txtmsgrodaperecibopedido.GotFocus, txtnomefantasia.GotFocus, txtnomerazao.GotFocus, txtnomewebsiteresultados.GotFocus, txtnumero.GotFocus, txtnumeroconselho.GotFocus, txtpastaarquivosservidor.GotFocus, txtportabaseweb.GotFocus, txtpswbancoweb.GotFocus, txtsenhaemail.GotFocus, txtsenhaftp.GotFocus, txtsiteweb.GotFocus, txtsmtpserver.GotFocus, txttelefone.GotFocus, txtuserbancoweb.GotFocus, txtusuarioemail.GotFocus, txtusuarioftp.GotFocus, txtversaobanco.GotFocus, txtversaosistema.GotFocus
        ' This is a shared highlight handler: the focused field takes the highlight color, and
        ' Campos_LostFocus restores the default. mskcep is listed here but not in
        ' Campos_LostFocus, because mskcep_LostFocus restores its color itself.
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campos_LostFocus(sender As Object, e As EventArgs) Handles cboidconselho.LostFocus, cboidconveniopadrao.LostFocus, cboidfuncionariort.LostFocus, cboidpostocoletapadrao.LostFocus, cbomunicipio.LostFocus, cbosysperf.LostFocus, cbouf.LostFocus, cboufconselho.LostFocus, mskcnpj.LostFocus, mskprazovalidadeorcamento.LostFocus, txtPortaSmtp.LostFocus, txtbairro.LostFocus, txtcaminhoraizftp.LostFocus, txtcelular.LostFocus, txtchaveproduto.LostFocus, txtcnae.LostFocus, txtcnes.LostFocus, txtcomplemento.LostFocus, txtdatabasenameweb.LostFocus, txtemail.LostFocus, txtemailprincipal.LostFocus, txtfax.LostFocus, txtftpserver.LostFocus, txtinscestadual.LostFocus, txtinscmunicipal.LostFocus, txtlinkpaginaresultados.LostFocus, txtlogradouro.LostFocus, txtmsgrodapelaudos.LostFocus, txtmsgrodaperecibopedido.LostFocus, txtnomefantasia.LostFocus, txtnomerazao.LostFocus, txtnomewebsiteresultados.LostFocus, txtnumero.LostFocus, txtnumeroconselho.LostFocus, txtpastaarquivosservidor.LostFocus, txtportabaseweb.LostFocus, txtpswbancoweb.LostFocus, txtsenhaemail.LostFocus, txtsenhaftp.LostFocus, txtsiteweb.LostFocus, txtsmtpserver.LostFocus, txttelefone.LostFocus, txtuserbancoweb.LostFocus, txtusuarioemail.LostFocus, txtusuarioftp.LostFocus, txtversaobanco.LostFocus, txtversaosistema.LostFocus
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

    Private Sub CamposNumericos_GotFocus(sender As Object, e As EventArgs) Handles mskDireita.GotFocus, mskEsquerda.GotFocus, mskInferior.GotFocus, mskTopo.GotFocus, mskcolunabairrocidadeuf.GotFocus, mskcolunacelular.GotFocus, mskcolunacep.GotFocus, mskcolunacnpj.GotFocus, mskcolunacodigo.GotFocus, mskcolunaconvenio.GotFocus, mskcolunacpf.GotFocus, mskcolunadata.GotFocus, mskcolunaemail.GotFocus, mskcolunaendereco.GotFocus, mskcolunafantasia.GotFocus, mskcolunaidade.GotFocus, mskcolunalocalizacaopaciente.GotFocus, mskcolunalogo.GotFocus, mskcolunalogradouro.GotFocus, mskcolunamatricula.GotFocus, mskcolunamedico.GotFocus, mskcolunapaciente.GotFocus, mskcolunaplano.GotFocus, mskcolunapontoref.GotFocus, mskcolunaprotocolo.GotFocus, mskcolunaregistro.GotFocus, mskcolunarg.GotFocus, mskcolunart.GotFocus, mskcolunasexo.GotFocus, mskcolunasite.GotFocus, mskcolunatelefone.GotFocus, mskintervalosms.GotFocus, mskjurospadrao.GotFocus, msklinhabairrocidadeuf.GotFocus, msklinhacelular.GotFocus, msklinhacep.GotFocus, msklinhacnpj.GotFocus, msklinhacodigo.GotFocus, msklinhaconvenio.GotFocus, msklinhacpf.GotFocus, msklinhadata.GotFocus, msklinhaemail.GotFocus, msklinhaendereco.GotFocus, msklinhafantasia.GotFocus, msklinhaidade.GotFocus, msklinhalocalizacaopaciente.GotFocus, msklinhalogo.GotFocus, msklinhalogradouro.GotFocus, msklinhamatricula.GotFocus, msklinhamedico.GotFocus, msklinhapaciente.GotFocus, msklinhaplano.GotFocus, msklinhapontoref.GotFocus, msklinhaprotocolo.GotFocus, msklinharegistro.GotFocus, msklinharg.GotFocus, msklinhart.GotFocus, msklinhasexo.GotFocus, msklinhasite.GotFocus, msklinhatelefone.GotFocus, mskmultapadrao.GotFocus
        ' For the formatted numeric boxes, apagaValorZero runs before SelectAll, so the selection
        ' covers whatever text remains after it.
        Call apagaValorZero(sender)
        CType(sender, MaskedTextBox).SelectAll()
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    Private Sub CamposNumericos_LostFocus(sender As Object, e As EventArgs) Handles mskDireita.LostFocus, mskEsquerda.LostFocus, mskInferior.LostFocus, mskTopo.LostFocus, mskcolunabairrocidadeuf.LostFocus, mskcolunacelular.LostFocus, mskcolunacep.LostFocus, mskcolunacnpj.LostFocus, mskcolunacodigo.LostFocus, mskcolunaconvenio.LostFocus, mskcolunacpf.LostFocus, mskcolunadata.LostFocus, mskcolunaemail.LostFocus, mskcolunaendereco.LostFocus, mskcolunafantasia.LostFocus, mskcolunaidade.LostFocus, mskcolunalocalizacaopaciente.LostFocus, mskcolunalogo.LostFocus, mskcolunalogradouro.LostFocus, mskcolunamatricula.LostFocus, mskcolunamedico.LostFocus, mskcolunapaciente.LostFocus, mskcolunaplano.LostFocus, mskcolunapontoref.LostFocus, mskcolunaprotocolo.LostFocus, mskcolunaregistro.LostFocus, mskcolunarg.LostFocus, mskcolunart.LostFocus, mskcolunasexo.LostFocus, mskcolunasite.LostFocus, mskcolunatelefone.LostFocus, mskintervalosms.LostFocus, mskjurospadrao.LostFocus, msklinhabairrocidadeuf.LostFocus, msklinhacelular.LostFocus, msklinhacep.LostFocus, msklinhacnpj.LostFocus, msklinhacodigo.LostFocus, msklinhaconvenio.LostFocus, msklinhacpf.LostFocus, msklinhadata.LostFocus, msklinhaemail.LostFocus, msklinhaendereco.LostFocus, msklinhafantasia.LostFocus, msklinhaidade.LostFocus, msklinhalocalizacaopaciente.LostFocus, msklinhalogo.LostFocus, msklinhalogradouro.LostFocus, msklinhamatricula.LostFocus, msklinhamedico.LostFocus, msklinhapaciente.LostFocus, msklinhaplano.LostFocus, msklinhapontoref.LostFocus, msklinhaprotocolo.LostFocus, msklinharegistro.LostFocus, msklinharg.LostFocus, msklinhart.LostFocus, msklinhasexo.LostFocus, msklinhasite.LostFocus, msklinhatelefone.LostFocus, mskmultapadrao.LostFocus
        Call geraValorZero(sender)
        ' FormatNumber converts the text to a number and raises a conversion error if the text is
        ' still empty or not numeric, so it runs after geraValorZero. The field then shows two
        ' decimals, matching what carregadados displays.
        CType(sender, Control).Text = FormatNumber(CType(sender, Control).Text, 2)
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

    Private Sub CamposNumericos_KeyUp(sender As Object, e As KeyEventArgs) Handles mskDireita.KeyUp, mskEsquerda.KeyUp, mskInferior.KeyUp, mskTopo.KeyUp, mskcolunabairrocidadeuf.KeyUp, mskcolunacelular.KeyUp, mskcolunacep.KeyUp, mskcolunacnpj.KeyUp, mskcolunacodigo.KeyUp, mskcolunaconvenio.KeyUp, mskcolunacpf.KeyUp, mskcolunadata.KeyUp, mskcolunaemail.KeyUp, mskcolunaendereco.KeyUp, mskcolunafantasia.KeyUp, mskcolunaidade.KeyUp, mskcolunalocalizacaopaciente.KeyUp, mskcolunalogo.KeyUp, mskcolunalogradouro.KeyUp, mskcolunamatricula.KeyUp, mskcolunamedico.KeyUp, mskcolunapaciente.KeyUp, mskcolunaplano.KeyUp, mskcolunapontoref.KeyUp, mskcolunaprotocolo.KeyUp, mskcolunaregistro.KeyUp, mskcolunarg.KeyUp, mskcolunart.KeyUp, mskcolunasexo.KeyUp, mskcolunasite.KeyUp, mskcolunatelefone.KeyUp, mskintervalosms.KeyUp, mskjurospadrao.KeyUp, msklinhabairrocidadeuf.KeyUp, msklinhacelular.KeyUp, msklinhacep.KeyUp, msklinhacnpj.KeyUp, msklinhacodigo.KeyUp, msklinhaconvenio.KeyUp, msklinhacpf.KeyUp, msklinhadata.KeyUp, msklinhaemail.KeyUp, msklinhaendereco.KeyUp, msklinhafantasia.KeyUp, msklinhaidade.KeyUp, msklinhalocalizacaopaciente.KeyUp, msklinhalogo.KeyUp, msklinhalogradouro.KeyUp, msklinhamatricula.KeyUp, msklinhamedico.KeyUp, msklinhapaciente.KeyUp, msklinhaplano.KeyUp, msklinhapontoref.KeyUp, msklinhaprotocolo.KeyUp, msklinharegistro.KeyUp, msklinharg.KeyUp, msklinhart.KeyUp, msklinhasexo.KeyUp, msklinhasite.KeyUp, msklinhatelefone.KeyUp, mskmultapadrao.KeyUp
        ' A Tab key-up arrives in the field that has just received focus. Returning here keeps the
        ' SelectAll made in GotFocus instead of reformatting the text.
        If e.KeyCode = Keys.Tab Then Return
        Dim vCampo As MaskedTextBox = CType(sender, MaskedTextBox)
        ' FormataNum rebuilds the text from the control and the key event with two decimals,
        ' matching the FormatNumber calls. The caret is then moved to the end, so the next key is
        ' appended.
        vCampo.Text = FormataNum(vCampo, 12, e, 2).ToString
        vCampo.SelectionStart = Len(vCampo.Text)
    End Sub

    Private Sub mskcep_LostFocus(sender As Object, e As EventArgs) Handles mskcep.LostFocus
        mskcep.BackColor = vCorPadraoCampo
        ' The address lookup runs only when the code differs from the one remembered at load, so
        ' tabbing through the field unchanged does not overwrite the address fields.
        If mskcep.Text <> vCepAtual Then ceprepublica()
    End Sub

    Private Sub txtPastas_LostFocus(sender As Object, e As EventArgs) Handles txtpastaexportacao.LostFocus, txtpastautilbackup.LostFocus
        ' This only warns: a missing folder is not cleared and does not block the save. Empty text
        ' is accepted without a message.
        Dim vPasta As String = CType(sender, Control).Text.Trim
        CType(sender, Control).BackColor = vCorPadraoCampo
        If vPasta <> "" AndAlso Not IO.Directory.Exists(vPasta) Then MsgBox("Pasta não encontrada: " & vPasta, MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    ''' <summary>As mensagens SMS vão com no máximo 160 caracteres (geraMensagem corta o excedente).</summary>
    Private Sub txtSms_TextChanged(sender As Object, e As EventArgs) Handles txtSmsCobranca.TextChanged, txtSmsOrcamento.TextChanged
        ' MaxLength limits only what the user types. Text loaded by carregadados is assigned in
        ' code and can be longer, which is why the LostFocus handler still checks the length. Only
        ' the billing and budget messages have this limit.
        CType(sender, TextBox).MaxLength = 160
    End Sub

    Private Sub txtSms_LostFocus(sender As Object, e As EventArgs) Handles txtSmsCobranca.LostFocus, txtSmsOrcamento.LostFocus
        ' The check runs on leaving the field and only warns; the text is kept and saved at its
        ' full length.
        If CType(sender, TextBox).Text.Length > 160 Then MsgBox("A mensagem SMS será cortada em 160 caracteres", MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    Private Sub cboidconveniopadrao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidconveniopadrao.SelectedIndexChanged
        ' Empty text returns without touching the label, so the previously found id stays and is
        ' what cmdAlterar saves. Otherwise BuscaCodigoLabel puts into the label the id whose name
        ' matches the text. The same pattern repeats in the handlers below for each lookup table.
        If Trim(cboidconveniopadrao.Text) = "" Then Exit Sub
        BuscaCodigoLabel(lblidconveniopadrao, "tbconvenios", "nome", cboidconveniopadrao.Text, "idconvenio", 0)
    End Sub

    Private Sub cboIdSus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboIdSus.SelectedIndexChanged
        If Trim(cboIdSus.Text) = "" Then Exit Sub
        ' SUS uses the same tbconvenios lookup as the default insurer but fills its own label, so
        ' the two ids are saved independently.
        BuscaCodigoLabel(lblIdSus, "tbconvenios", "nome", cboIdSus.Text, "idconvenio", 0)
    End Sub

    Private Sub cboidpostocoletapadrao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidpostocoletapadrao.SelectedIndexChanged
        If Trim(cboidpostocoletapadrao.Text) = "" Then Exit Sub
        BuscaCodigoLabel(lblidpostocoletapadrao, "tbpostosdecoleta", "descricao", cboidpostocoletapadrao.Text, "idpostodecoleta", 0)
    End Sub

    Private Sub cboidconselho_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidconselho.SelectedIndexChanged
        If Trim(cboidconselho.Text) = "" Then Exit Sub
        BuscaCodigoLabel(lblidconselho, "tbconselhos", "sigla", cboidconselho.Text, "idconselho", 0)
    End Sub

    Private Sub cboidcontabil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidcontabil.SelectedIndexChanged
        If Trim(cboidcontabil.Text) = "" Then Exit Sub
        BuscaCodigoLabel(lblidcontabil, "tbcodcontabil", "descricao", cboidcontabil.Text, "idcontabil", 0)
    End Sub

    Private Sub cboidetiqueta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidetiqueta.SelectedIndexChanged
        If Trim(cboidetiqueta.Text) = "" Then Exit Sub
        ' This handler uses tbetiquetas2, and cboIdetiquetapadrao_SelectedIndexChanged uses
        ' tbetiquetas, matching the tables carregadados uses for each label.
        BuscaCodigoLabel(lblidetiqueta, "tbetiquetas2", "descricao", cboidetiqueta.Text, "idetiqueta", 0)
    End Sub

    Private Sub cboIdetiquetapadrao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboIdetiquetapadrao.SelectedIndexChanged
        If Trim(cboIdetiquetapadrao.Text) = "" Then Exit Sub
        BuscaCodigoLabel(lblIdEtiquetaPadrao, "tbetiquetas", "descricao", cboIdetiquetapadrao.Text, "idetiqueta", 0)
    End Sub

    Private Sub cboidfuncionariort_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidfuncionariort.SelectedIndexChanged
        If Trim(cboidfuncionariort.Text) = "" Then Exit Sub
        BuscaCodigoLabel(lblidfuncionariort, "tbfuncionarios", "nome", cboidfuncionariort.Text, "idfuncionario", 0)
    End Sub

    Private Sub cbouf_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbouf.SelectedIndexChanged
        ' The handler acts only on a two-letter state code, so an incomplete entry does not refill
        ' the city list.
        If Len(Trim(cbouf.Text)) <> 2 Then Exit Sub
        MontaUfLbl(cbouf.Text, lblEstado)
        ' The typed city is saved before EncheComboCondicao refills the list with the cities of
        ' the state, and it is put back afterwards, so changing the state does not wipe the city.
        ' A name not found in the new list stays as plain text.
        Dim vCidade As String = cbomunicipio.Text
        EncheComboCondicao(cbomunicipio, "tbmunicipio", "descricao", 0, 1, "siglauf", "=", cbouf.Text)
        cbomunicipio.Text = vCidade
    End Sub

    Private Sub cboufconselho_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboufconselho.SelectedIndexChanged
        ' The council state gets the same two-letter check but only updates its label; no city
        ' list depends on it.
        If Len(Trim(cboufconselho.Text)) <> 2 Then Exit Sub
        MontaUfLbl(cboufconselho.Text, lblufconselho)
    End Sub

    Private Sub cbomunicipio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbomunicipio.SelectedIndexChanged
        ' Unlike the id lookups, this label is cleared before the empty-text check, so emptying
        ' the city also clears the IBGE code shown.
        lblcodmunibge.Text = ""
        If Trim(cbomunicipio.Text) = "" Then Exit Sub
        BuscaCodigoLabel(lblcodmunibge, "tbmunicipio", "descricao", cbomunicipio.Text, "codmunibge", 0)
    End Sub

    Private Sub btn_help_sms_api_Click(sender As Object, e As EventArgs) Handles btn_help_sms_api.Click
        ' The help text is assembled line by line and shown through ajudaContextual with this form
        ' as owner.
        Dim vTexto As New System.Text.StringBuilder
        vTexto.Append("Envio de SMS por provedor na internet:").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("1. Contrate o serviço com o provedor escolhido na lista.").Append(Environment.NewLine)
        vTexto.Append("2. Informe a chave da API, o usuário e a senha que o provedor forneceu.").Append(Environment.NewLine)
        vTexto.Append("3. Grave os parâmetros e use Saldo para conferir o acesso.").Append(Environment.NewLine)
        vTexto.Append(" ").Append(Environment.NewLine)
        vTexto.Append("Cada provedor guarda a sua própria chave, usuário e senha.").Append(Environment.NewLine)
        ajudaContextual(Me, "SMS por provedor (API)", vTexto.ToString)
    End Sub

    Private Sub CoresBotao_Click(sender As Object, e As EventArgs) Handles btnCorFundo.Click, btnCorPesquisa.Click, btnCampoAtual.Click, btnCampoPadrao.Click
        ' A cor escolhida fica no botão; btnOkCor aplica e guarda as cores.
        ColorDialog1.Color = CType(sender, Button).BackColor
        ' Cancelling the dialog leaves the button color as it was.
        If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then CType(sender, Button).BackColor = ColorDialog1.Color
    End Sub

    Private Sub cmdAdicionaFoto01_Click(sender As Object, e As EventArgs) Handles cmdAdicionaFoto01.Click
        ' The flag is set whatever the selection returns. cmdAlterar still writes the logo only
        ' when txtFoto01 then holds an existing file path.
        btnSelecionar(picFoto01, txtFoto01)
        vHouveAlteracaoLogo = True
    End Sub

    Private Sub cmdRemoveFoto01_Click(sender As Object, e As EventArgs) Handles cmdRemoveFoto01.Click
        ' Clearing the caption is what makes cmdAlterar set the logo column to null. Until the
        ' save, the picture is only cleared on screen.
        picFoto01.Image = Nothing
        txtFoto01.Text = ""
        vHouveAlteracaoLogo = True
    End Sub

    Private Sub btnShowPsw_Click(sender As Object, e As EventArgs) Handles btnShowPsw.Click
        ' Só o administrador vê os dados de acesso ao servidor.
        If vAdmin <> "3" Then
            MsgBox("Opção disponível apenas para administradores do sistema", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' Each click toggles the group's visibility; nothing here reads or changes the values
        ' inside it.
        gbPsw.Visible = Not gbPsw.Visible
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Informar nova chave: a tela de registro grava a chave; a licença é conferida no menu principal.
        If vAdmin <> "3" Then
            MsgBox("Somente usuários com perfil de Administrador podem acessar essa funcionalidade", 48, Me.Text)
            Exit Sub
        End If
        ' Fields are copied into the default instance of frmRegistro before it opens modally with
        ' this form as owner.
        frmRegistro.lbllicenca.Text = txtchaveproduto.Text
        frmRegistro.lblvalidade.Text = lblvalidade.Text
        frmRegistro.lblqtdsw.Text = lblqtdsw.Text
        frmRegistro.txtversaosistema.Text = txtversaosistema.Text
        frmRegistro.txtnomerazao.Text = txtnomerazao.Text
        frmRegistro.ShowDialog(Me)
        ' After the registration window closes, the screen is reloaded from the database. This
        ' also discards any unsaved edits made on this form.
        carregadados()
    End Sub

    Private Sub chkenviarsms_CheckedChanged(sender As Object, e As EventArgs) Handles chkenviarsms.CheckedChanged
        ' Setting Checked in carregadados raises this event only when the value actually changes.
        ' The SMS method, local and API groups all follow the same flag.
        cbometodoenviosms.Enabled = chkenviarsms.Checked
        gbLocal.Enabled = chkenviarsms.Checked
        gbAPI_SMS.Enabled = chkenviarsms.Checked
    End Sub

    Private Sub cboSaidaPadrao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSaidaPadrao.SelectedIndexChanged
        ' Impressora e largura do cupom só valem quando a saída padrão é a impressora de cupons (item 0).
        cboImpCupom.Enabled = (cboSaidaPadrao.SelectedIndex = 0)
        ' With no selection, SelectedIndex is -1, so both cupom controls are disabled as well.
        cboLarguraCupom.Enabled = (cboSaidaPadrao.SelectedIndex = 0)
    End Sub

    Private Sub chkeassinatura_CheckedChanged(sender As Object, e As EventArgs) Handles chkeassinatura.CheckedChanged
        ' The signature font size can be edited only while electronic signature is on. cmdAlterar
        ' reads the box either way, so the stored size is kept and saved even when the box is
        ' disabled.
        msktamfontassinatura.Enabled = chkeassinatura.Checked
    End Sub

End Class
