Partial Class frmParametros
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnAcesso = New System.Windows.Forms.Button()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtpontoreferencia = New System.Windows.Forms.TextBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.txtcelular = New System.Windows.Forms.MaskedTextBox()
        Me.lblcodmunibge = New System.Windows.Forms.Label()
        Me.btnlog = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtcnae = New System.Windows.Forms.TextBox()
        Me.txtnumeroconselho = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblufconselho = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboufconselho = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblidconselho = New System.Windows.Forms.Label()
        Me.cboidconselho = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtcnes = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmdRemoveFoto01 = New System.Windows.Forms.Button()
        Me.cmdAdicionaFoto01 = New System.Windows.Forms.Button()
        Me.txtFoto01 = New System.Windows.Forms.TextBox()
        Me.picFoto01 = New System.Windows.Forms.PictureBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbouf = New System.Windows.Forms.ComboBox()
        Me.cbomunicipio = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcomplemento = New System.Windows.Forms.TextBox()
        Me.txtnumero = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtbairro = New System.Windows.Forms.TextBox()
        Me.txtlogradouro = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.mskcep = New System.Windows.Forms.MaskedTextBox()
        Me.txtfax = New System.Windows.Forms.MaskedTextBox()
        Me.txttelefone = New System.Windows.Forms.MaskedTextBox()
        Me.txtinscmunicipal = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtinscestadual = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtnomefantasia = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.mskcnpj = New System.Windows.Forms.MaskedTextBox()
        Me.txtsiteweb = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtemailprincipal = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtnomerazao = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkvet = New System.Windows.Forms.CheckBox()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.mskqtdhistorico = New System.Windows.Forms.MaskedTextBox()
        Me.lblIdSus = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.cboIdSus = New System.Windows.Forms.ComboBox()
        Me.txtUltimoCodigo = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.lblIdEtiquetaPadrao = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.chkusarprotocolo = New System.Windows.Forms.CheckBox()
        Me.chkobrigarendereco = New System.Windows.Forms.CheckBox()
        Me.chkobrigarcpf = New System.Windows.Forms.CheckBox()
        Me.chkpaginarconsultapedidos = New System.Windows.Forms.CheckBox()
        Me.chkidadepacienteemanos = New System.Windows.Forms.CheckBox()
        Me.chkdigitarprimeiroexame = New System.Windows.Forms.CheckBox()
        Me.chkNascimento = New System.Windows.Forms.CheckBox()
        Me.chkAtualizarCaixa = New System.Windows.Forms.CheckBox()
        Me.chkaberturacaixa = New System.Windows.Forms.CheckBox()
        Me.chkeassinatura = New System.Windows.Forms.CheckBox()
        Me.chkModoSimplificado = New System.Windows.Forms.CheckBox()
        Me.chkagruparassinaturas = New System.Windows.Forms.CheckBox()
        Me.chkfichamestreporsecao = New System.Windows.Forms.CheckBox()
        Me.chkfichamestreresumo = New System.Windows.Forms.CheckBox()
        Me.chkvalidarcpfcnpj = New System.Windows.Forms.CheckBox()
        Me.chktrabferiados = New System.Windows.Forms.CheckBox()
        Me.chkLogarAcesso = New System.Windows.Forms.CheckBox()
        Me.chktrabdomingos = New System.Windows.Forms.CheckBox()
        Me.chktrabsabados = New System.Windows.Forms.CheckBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.labelSMS = New System.Windows.Forms.Label()
        Me.gbLocal = New System.Windows.Forms.GroupBox()
        Me.cboportasms = New System.Windows.Forms.ComboBox()
        Me.Label190 = New System.Windows.Forms.Label()
        Me.mskintervalosms = New System.Windows.Forms.MaskedTextBox()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.btn_help_sms = New System.Windows.Forms.Button()
        Me.Label131 = New System.Windows.Forms.Label()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.chkCopiaSMS = New System.Windows.Forms.CheckBox()
        Me.txtnumerosmsc = New System.Windows.Forms.TextBox()
        Me.mskcelularempresasms = New System.Windows.Forms.MaskedTextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.gbAPI_SMS = New System.Windows.Forms.GroupBox()
        Me.btn_help_sms_api = New System.Windows.Forms.Button()
        Me.lblsaldoSMS = New System.Windows.Forms.Label()
        Me.btnSaldoSMS = New System.Windows.Forms.Button()
        Me.Label192 = New System.Windows.Forms.Label()
        Me.Label193 = New System.Windows.Forms.Label()
        Me.txtusuariosms = New System.Windows.Forms.TextBox()
        Me.txtsenhausuariosms = New System.Windows.Forms.TextBox()
        Me.Label191 = New System.Windows.Forms.Label()
        Me.txtchaveapisms = New System.Windows.Forms.TextBox()
        Me.cbometodoenviosms = New System.Windows.Forms.ComboBox()
        Me.chkenviarsms = New System.Windows.Forms.CheckBox()
        Me.chkusarssl = New System.Windows.Forms.CheckBox()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.txtsenhaemail = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtsmtpserver = New System.Windows.Forms.TextBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.txtPortaSmtp = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtusuarioemail = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.Label180 = New System.Windows.Forms.Label()
        Me.txtIdempresa = New System.Windows.Forms.TextBox()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.cboMetodoarmazenamento = New System.Windows.Forms.ComboBox()
        Me.chkconfirmacaoftp = New System.Windows.Forms.CheckBox()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.chkimportarprepedidos = New System.Windows.Forms.CheckBox()
        Me.labelWebOpcional = New System.Windows.Forms.Label()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.txtdatabasenameweb = New System.Windows.Forms.TextBox()
        Me.Label157 = New System.Windows.Forms.Label()
        Me.txtpswbancoweb = New System.Windows.Forms.TextBox()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.txtuserbancoweb = New System.Windows.Forms.TextBox()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.txtipserverweb = New System.Windows.Forms.TextBox()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.txtportabaseweb = New System.Windows.Forms.TextBox()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label151 = New System.Windows.Forms.Label()
        Me.txtcaminhoraizftp = New System.Windows.Forms.TextBox()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.Label144 = New System.Windows.Forms.Label()
        Me.txtnomewebsiteresultados = New System.Windows.Forms.TextBox()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.txtpastaarquivosservidor = New System.Windows.Forms.TextBox()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.txtlinkpaginaresultados = New System.Windows.Forms.TextBox()
        Me.Label142 = New System.Windows.Forms.Label()
        Me.txtftpserver = New System.Windows.Forms.TextBox()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.txtsenhaftp = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.txtusuarioftp = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.mskhorarioentrega = New System.Windows.Forms.MaskedTextBox()
        Me.lblidcontabil = New System.Windows.Forms.Label()
        Me.cboidcontabil = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.mskPrazoVenctoAposEntrega = New System.Windows.Forms.MaskedTextBox()
        Me.lblidfuncionariort = New System.Windows.Forms.Label()
        Me.cboidfuncionariort = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.mskprazovalidadeorcamento = New System.Windows.Forms.MaskedTextBox()
        Me.lblidconveniopadrao = New System.Windows.Forms.Label()
        Me.cboidconveniopadrao = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblidpostocoletapadrao = New System.Windows.Forms.Label()
        Me.cboidpostocoletapadrao = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.mskmultapadrao = New System.Windows.Forms.MaskedTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.mskjurospadrao = New System.Windows.Forms.MaskedTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.txtpastaexportacao = New System.Windows.Forms.TextBox()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.lblHabilitarSMS = New System.Windows.Forms.Label()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.lblHabilitarVet = New System.Windows.Forms.Label()
        Me.Label146 = New System.Windows.Forms.Label()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.Label143 = New System.Windows.Forms.Label()
        Me.gbPsw = New System.Windows.Forms.GroupBox()
        Me.Label135 = New System.Windows.Forms.Label()
        Me.labelServidor = New System.Windows.Forms.Label()
        Me.labelSenha = New System.Windows.Forms.Label()
        Me.Label138 = New System.Windows.Forms.Label()
        Me.lblpsw = New System.Windows.Forms.Label()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.labelusuario = New System.Windows.Forms.Label()
        Me.labelporta = New System.Windows.Forms.Label()
        Me.btnShowPsw = New System.Windows.Forms.Button()
        Me.txtversaobanco = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtchaveproduto = New System.Windows.Forms.TextBox()
        Me.txtpastautilbackup = New System.Windows.Forms.TextBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.lblqtdsw = New System.Windows.Forms.Label()
        Me.cbosysperf = New System.Windows.Forms.ComboBox()
        Me.lblvalidade = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.txtversaosistema = New System.Windows.Forms.TextBox()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.chkusarfontepadraonomexame = New System.Windows.Forms.CheckBox()
        Me.chkImprimirLiberacao = New System.Windows.Forms.CheckBox()
        Me.cboOrdemImpressaoExames = New System.Windows.Forms.ComboBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.cboIdetiquetapadrao = New System.Windows.Forms.ComboBox()
        Me.Label105 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.mskInferior = New System.Windows.Forms.MaskedTextBox()
        Me.mskDireita = New System.Windows.Forms.MaskedTextBox()
        Me.mskEsquerda = New System.Windows.Forms.MaskedTextBox()
        Me.mskTopo = New System.Windows.Forms.MaskedTextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.msktamfontassinatura = New System.Windows.Forms.MaskedTextBox()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.chkUsarcabinstituicoes = New System.Windows.Forms.CheckBox()
        Me.chkrtrodape = New System.Windows.Forms.CheckBox()
        Me.msktamfontecnpj = New System.Windows.Forms.MaskedTextBox()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.msklinhacnpj = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunacnpj = New System.Windows.Forms.MaskedTextBox()
        Me.msktamfontemail = New System.Windows.Forms.MaskedTextBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.msklinhaemail = New System.Windows.Forms.MaskedTextBox()
        Me.chkusarcabecalho = New System.Windows.Forms.CheckBox()
        Me.mskcolunaemail = New System.Windows.Forms.MaskedTextBox()
        Me.msktamfontsite = New System.Windows.Forms.MaskedTextBox()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.msklinhasite = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunasite = New System.Windows.Forms.MaskedTextBox()
        Me.msktamfontpontoref = New System.Windows.Forms.MaskedTextBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.msklinhapontoref = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunapontoref = New System.Windows.Forms.MaskedTextBox()
        Me.msktamfontcep = New System.Windows.Forms.MaskedTextBox()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.msklinhacep = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunacep = New System.Windows.Forms.MaskedTextBox()
        Me.msktamfontbairrocidadeuf = New System.Windows.Forms.MaskedTextBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.msklinhabairrocidadeuf = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunabairrocidadeuf = New System.Windows.Forms.MaskedTextBox()
        Me.msktamfontlogradouro = New System.Windows.Forms.MaskedTextBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.msklinhalogradouro = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunalogradouro = New System.Windows.Forms.MaskedTextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.mskcolunaregistro = New System.Windows.Forms.MaskedTextBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.msklinharegistro = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunart = New System.Windows.Forms.MaskedTextBox()
        Me.chkagruparendereco = New System.Windows.Forms.CheckBox()
        Me.msklinhart = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunatelefone = New System.Windows.Forms.MaskedTextBox()
        Me.msklinhatelefone = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunaendereco = New System.Windows.Forms.MaskedTextBox()
        Me.msklinhaendereco = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunalogo = New System.Windows.Forms.MaskedTextBox()
        Me.msktamfontfantasia = New System.Windows.Forms.MaskedTextBox()
        Me.msklinhalogo = New System.Windows.Forms.MaskedTextBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.msktamfontendereco = New System.Windows.Forms.MaskedTextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.msktamfonttelefone = New System.Windows.Forms.MaskedTextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.msktamfontrt = New System.Windows.Forms.MaskedTextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.msktamfontnumreg = New System.Windows.Forms.MaskedTextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.chkImpFantasia = New System.Windows.Forms.CheckBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.msklinhafantasia = New System.Windows.Forms.MaskedTextBox()
        Me.chkmostrafotocabecalho = New System.Windows.Forms.CheckBox()
        Me.mskcolunafantasia = New System.Windows.Forms.MaskedTextBox()
        Me.chkimpnomeabaixologo = New System.Windows.Forms.CheckBox()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.msklinhaprotocolo = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunaprotocolo = New System.Windows.Forms.MaskedTextBox()
        Me.chkrotuloprotocolo = New System.Windows.Forms.CheckBox()
        Me.msklinhacpf = New System.Windows.Forms.MaskedTextBox()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.Label177 = New System.Windows.Forms.Label()
        Me.mskcolunacpf = New System.Windows.Forms.MaskedTextBox()
        Me.msklinhacelular = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunacelular = New System.Windows.Forms.MaskedTextBox()
        Me.chkrotulocelular = New System.Windows.Forms.CheckBox()
        Me.chkrotulocpf = New System.Windows.Forms.CheckBox()
        Me.msklinhalocalizacaopaciente = New System.Windows.Forms.MaskedTextBox()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.mskcolunalocalizacaopaciente = New System.Windows.Forms.MaskedTextBox()
        Me.msklinhanumeroquarto = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunanumeroquarto = New System.Windows.Forms.MaskedTextBox()
        Me.chkrotulonumeroquarto = New System.Windows.Forms.CheckBox()
        Me.chkrotulolocalizacaopaciente = New System.Windows.Forms.CheckBox()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.chkrotulomatricula = New System.Windows.Forms.CheckBox()
        Me.mskcolunamatricula = New System.Windows.Forms.MaskedTextBox()
        Me.msklinhamatricula = New System.Windows.Forms.MaskedTextBox()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.mskespacoaposcab = New System.Windows.Forms.MaskedTextBox()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.chkrotulorg = New System.Windows.Forms.CheckBox()
        Me.mskcolunarg = New System.Windows.Forms.MaskedTextBox()
        Me.msklinharg = New System.Windows.Forms.MaskedTextBox()
        Me.Label141 = New System.Windows.Forms.Label()
        Me.msklinhapaciente = New System.Windows.Forms.MaskedTextBox()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.msktamfontidentificacao = New System.Windows.Forms.MaskedTextBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.mskcolunapaciente = New System.Windows.Forms.MaskedTextBox()
        Me.msklinhaidade = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunaidade = New System.Windows.Forms.MaskedTextBox()
        Me.msklinhacodigo = New System.Windows.Forms.MaskedTextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.mskcolunacodigo = New System.Windows.Forms.MaskedTextBox()
        Me.msklinhamedico = New System.Windows.Forms.MaskedTextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.mskcolunamedico = New System.Windows.Forms.MaskedTextBox()
        Me.msklinhasexo = New System.Windows.Forms.MaskedTextBox()
        Me.mskcolunasexo = New System.Windows.Forms.MaskedTextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.msklinhadata = New System.Windows.Forms.MaskedTextBox()
        Me.chkrotuloplano = New System.Windows.Forms.CheckBox()
        Me.mskcolunadata = New System.Windows.Forms.MaskedTextBox()
        Me.chkrotuloconvenio = New System.Windows.Forms.CheckBox()
        Me.mskcolunaplano = New System.Windows.Forms.MaskedTextBox()
        Me.chkrotulodata = New System.Windows.Forms.CheckBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.chkrotulosexo = New System.Windows.Forms.CheckBox()
        Me.msklinhaplano = New System.Windows.Forms.MaskedTextBox()
        Me.chkrotulomedico = New System.Windows.Forms.CheckBox()
        Me.msklinhaconvenio = New System.Windows.Forms.MaskedTextBox()
        Me.chkrotulocodigo = New System.Windows.Forms.CheckBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.chkrotuloidade = New System.Windows.Forms.CheckBox()
        Me.mskcolunaconvenio = New System.Windows.Forms.MaskedTextBox()
        Me.chkrotulopaciente = New System.Windows.Forms.CheckBox()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.cboimpressoraetiqueta = New System.Windows.Forms.ComboBox()
        Me.lblidetiqueta = New System.Windows.Forms.Label()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.cboidetiqueta = New System.Windows.Forms.ComboBox()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.cboSaidaPadrao = New System.Windows.Forms.ComboBox()
        Me.cboMostrarCod = New System.Windows.Forms.ComboBox()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.cboLarguraCupom = New System.Windows.Forms.ComboBox()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.cboPdf = New System.Windows.Forms.ComboBox()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.cboImpCupom = New System.Windows.Forms.ComboBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabControl5 = New System.Windows.Forms.TabControl()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.txtmsgrodapelaudos = New System.Windows.Forms.TextBox()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.txtmsgrodaperecibopedido = New System.Windows.Forms.TextBox()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.Label127 = New System.Windows.Forms.Label()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.txtSmsEntrega = New System.Windows.Forms.TextBox()
        Me.txtSmsColeta = New System.Windows.Forms.TextBox()
        Me.txtSmsCobranca = New System.Windows.Forms.TextBox()
        Me.txtSmsOrcamento = New System.Windows.Forms.TextBox()
        Me.Label125 = New System.Windows.Forms.Label()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label126 = New System.Windows.Forms.Label()
        Me.Label129 = New System.Windows.Forms.Label()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.Label120 = New System.Windows.Forms.Label()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.Label118 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdRemoveF1 = New System.Windows.Forms.Button()
        Me.cmdAdicionaF1 = New System.Windows.Forms.Button()
        Me.txtFoto4 = New System.Windows.Forms.TextBox()
        Me.txtFoto3 = New System.Windows.Forms.TextBox()
        Me.txtFoto2 = New System.Windows.Forms.TextBox()
        Me.txtFoto1 = New System.Windows.Forms.TextBox()
        Me.cmdRemoveF4 = New System.Windows.Forms.Button()
        Me.cmdAdicionaF4 = New System.Windows.Forms.Button()
        Me.cmdRemoveF3 = New System.Windows.Forms.Button()
        Me.cmdAdicionaF3 = New System.Windows.Forms.Button()
        Me.cmdRemoveF2 = New System.Windows.Forms.Button()
        Me.cmdAdicionaF2 = New System.Windows.Forms.Button()
        Me.picfoto4 = New System.Windows.Forms.PictureBox()
        Me.picfoto3 = New System.Windows.Forms.PictureBox()
        Me.picfoto2 = New System.Windows.Forms.PictureBox()
        Me.picfoto1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbDireita = New System.Windows.Forms.RadioButton()
        Me.chkmostrartextomenuprin = New System.Windows.Forms.CheckBox()
        Me.rbEsquerda = New System.Windows.Forms.RadioButton()
        Me.rbTopo = New System.Windows.Forms.RadioButton()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.chkMostrarBarraFerramentas = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnCampoPadrao = New System.Windows.Forms.Button()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.btnOkCor = New System.Windows.Forms.Button()
        Me.btnCampoAtual = New System.Windows.Forms.Button()
        Me.btnCorFundo = New System.Windows.Forms.Button()
        Me.btnCorPesquisa = New System.Windows.Forms.Button()
        Me.Label132 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.btnCorFontes = New System.Windows.Forms.Button()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.lblcorfontes = New System.Windows.Forms.Label()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Label139 = New System.Windows.Forms.Label()
        Me.Label140 = New System.Windows.Forms.Label()
        Me.lblcorfundoformularios = New System.Windows.Forms.Label()
        Me.lblcorfundoformulariopesquisa = New System.Windows.Forms.Label()
        Me.lblcordestaquecampo = New System.Windows.Forms.Label()
        Me.lblcorpadraocampo = New System.Windows.Forms.Label()
        Me.cboAcesso = New System.Windows.Forms.ComboBox()
        Me.sfdImage = New System.Windows.Forms.SaveFileDialog()
        Me.cboidconvenio = New System.Windows.Forms.ComboBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSair = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.chkimprimircns = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.picFoto01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.gbLocal.SuspendLayout()
        Me.gbAPI_SMS.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.gbPsw.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabControl5.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage15.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.picfoto4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picfoto3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picfoto2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picfoto1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnAcesso)
        Me.GroupBox1.Controls.Add(Me.Label162)
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.cboAcesso)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(981, 524)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'btnAcesso
        '
        Me.btnAcesso.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAcesso.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAcesso.FlatAppearance.BorderSize = 0
        Me.btnAcesso.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAcesso.Image = Global.Jalnenex.My.Resources.Resources.direita_24x241
        Me.btnAcesso.Location = New System.Drawing.Point(675, 443)
        Me.btnAcesso.Name = "btnAcesso"
        Me.btnAcesso.Size = New System.Drawing.Size(22, 26)
        Me.btnAcesso.TabIndex = 141
        Me.btnAcesso.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnAcesso, "Clique para ir para a opção selecionada")
        Me.btnAcesso.UseVisualStyleBackColor = True
        '
        'Label162
        '
        Me.Label162.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label162.AutoSize = True
        Me.Label162.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.Location = New System.Drawing.Point(238, 431)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(122, 13)
        Me.Label162.TabIndex = 139
        Me.Label162.Text = "Acesso rápido. Ir para...."
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage15)
        Me.TabControl1.Location = New System.Drawing.Point(11, 19)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(960, 405)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtpontoreferencia)
        Me.TabPage1.Controls.Add(Me.Label116)
        Me.TabPage1.Controls.Add(Me.Label106)
        Me.TabPage1.Controls.Add(Me.txtcelular)
        Me.TabPage1.Controls.Add(Me.lblcodmunibge)
        Me.TabPage1.Controls.Add(Me.btnlog)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.txtcnae)
        Me.TabPage1.Controls.Add(Me.txtnumeroconselho)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.lblufconselho)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.cboufconselho)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.lblidconselho)
        Me.TabPage1.Controls.Add(Me.cboidconselho)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txtcnes)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.cmdRemoveFoto01)
        Me.TabPage1.Controls.Add(Me.cmdAdicionaFoto01)
        Me.TabPage1.Controls.Add(Me.txtFoto01)
        Me.TabPage1.Controls.Add(Me.picFoto01)
        Me.TabPage1.Controls.Add(Me.Label98)
        Me.TabPage1.Controls.Add(Me.lblEstado)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.cbouf)
        Me.TabPage1.Controls.Add(Me.cbomunicipio)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtcomplemento)
        Me.TabPage1.Controls.Add(Me.txtnumero)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.txtbairro)
        Me.TabPage1.Controls.Add(Me.txtlogradouro)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.mskcep)
        Me.TabPage1.Controls.Add(Me.txtfax)
        Me.TabPage1.Controls.Add(Me.txttelefone)
        Me.TabPage1.Controls.Add(Me.txtinscmunicipal)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtinscestadual)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.txtnomefantasia)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.mskcnpj)
        Me.TabPage1.Controls.Add(Me.txtsiteweb)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.txtemailprincipal)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.Label64)
        Me.TabPage1.Controls.Add(Me.Label66)
        Me.TabPage1.Controls.Add(Me.txtnomerazao)
        Me.TabPage1.Controls.Add(Me.Label67)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(952, 379)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados da Empresa"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txtpontoreferencia
        '
        Me.txtpontoreferencia.Location = New System.Drawing.Point(322, 292)
        Me.txtpontoreferencia.MaxLength = 70
        Me.txtpontoreferencia.Name = "txtpontoreferencia"
        Me.txtpontoreferencia.Size = New System.Drawing.Size(226, 20)
        Me.txtpontoreferencia.TabIndex = 138
        Me.txtpontoreferencia.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtpontoreferencia, "Informe um ponto de referência do endereço (opcional)")
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.Location = New System.Drawing.Point(319, 277)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(103, 13)
        Me.Label116.TabIndex = 137
        Me.Label116.Text = "Ponto de referência:"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.Location = New System.Drawing.Point(119, 98)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(87, 13)
        Me.Label106.TabIndex = 10
        Me.Label106.Text = "Telefone Celular:"
        '
        'txtcelular
        '
        Me.txtcelular.Location = New System.Drawing.Point(122, 115)
        Me.txtcelular.Mask = "(99) 00000-0000"
        Me.txtcelular.Name = "txtcelular"
        Me.txtcelular.Size = New System.Drawing.Size(87, 20)
        Me.txtcelular.TabIndex = 11
        '
        'lblcodmunibge
        '
        Me.lblcodmunibge.BackColor = System.Drawing.Color.Transparent
        Me.lblcodmunibge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodmunibge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodmunibge.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblcodmunibge.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblcodmunibge.ImageKey = "(none)"
        Me.lblcodmunibge.Location = New System.Drawing.Point(872, 236)
        Me.lblcodmunibge.Name = "lblcodmunibge"
        Me.lblcodmunibge.Size = New System.Drawing.Size(59, 13)
        Me.lblcodmunibge.TabIndex = 52
        Me.lblcodmunibge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcodmunibge.Visible = False
        '
        'btnlog
        '
        Me.btnlog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnlog.FlatAppearance.BorderSize = 0
        Me.btnlog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnlog.Image = Global.Jalnenex.My.Resources.Resources.log_24x24
        Me.btnlog.Location = New System.Drawing.Point(924, 338)
        Me.btnlog.Name = "btnlog"
        Me.btnlog.Size = New System.Drawing.Size(22, 22)
        Me.btnlog.TabIndex = 53
        Me.btnlog.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnlog, "Auditoria")
        Me.btnlog.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(563, 323)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(39, 13)
        Me.Label15.TabIndex = 46
        Me.Label15.Text = "CNAE:"
        '
        'txtcnae
        '
        Me.txtcnae.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtcnae.Location = New System.Drawing.Point(565, 340)
        Me.txtcnae.MaxLength = 7
        Me.txtcnae.Name = "txtcnae"
        Me.txtcnae.Size = New System.Drawing.Size(64, 20)
        Me.txtcnae.TabIndex = 47
        '
        'txtnumeroconselho
        '
        Me.txtnumeroconselho.Location = New System.Drawing.Point(392, 340)
        Me.txtnumeroconselho.MaxLength = 15
        Me.txtnumeroconselho.Name = "txtnumeroconselho"
        Me.txtnumeroconselho.Size = New System.Drawing.Size(157, 20)
        Me.txtnumeroconselho.TabIndex = 45
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(389, 323)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(138, 13)
        Me.Label25.TabIndex = 44
        Me.Label25.Text = "Num. Registro no conselho:"
        '
        'lblufconselho
        '
        Me.lblufconselho.BackColor = System.Drawing.Color.Transparent
        Me.lblufconselho.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblufconselho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblufconselho.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblufconselho.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblufconselho.ImageKey = "(none)"
        Me.lblufconselho.Location = New System.Drawing.Point(200, 340)
        Me.lblufconselho.Name = "lblufconselho"
        Me.lblufconselho.Size = New System.Drawing.Size(186, 20)
        Me.lblufconselho.TabIndex = 43
        Me.lblufconselho.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(136, 323)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 13)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "UF conselho:"
        '
        'cboufconselho
        '
        Me.cboufconselho.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboufconselho.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboufconselho.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboufconselho.FormattingEnabled = True
        Me.cboufconselho.Location = New System.Drawing.Point(139, 340)
        Me.cboufconselho.MaxLength = 2
        Me.cboufconselho.Name = "cboufconselho"
        Me.cboufconselho.Size = New System.Drawing.Size(55, 21)
        Me.cboufconselho.Sorted = True
        Me.cboufconselho.TabIndex = 42
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(13, 323)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 13)
        Me.Label14.TabIndex = 38
        Me.Label14.Text = "Conselho de classe:"
        '
        'lblidconselho
        '
        Me.lblidconselho.BackColor = System.Drawing.Color.Transparent
        Me.lblidconselho.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidconselho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidconselho.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidconselho.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidconselho.ImageKey = "(none)"
        Me.lblidconselho.Location = New System.Drawing.Point(108, 328)
        Me.lblidconselho.Name = "lblidconselho"
        Me.lblidconselho.Size = New System.Drawing.Size(25, 11)
        Me.lblidconselho.TabIndex = 40
        Me.lblidconselho.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidconselho.Visible = False
        '
        'cboidconselho
        '
        Me.cboidconselho.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidconselho.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidconselho.FormattingEnabled = True
        Me.cboidconselho.Location = New System.Drawing.Point(13, 340)
        Me.cboidconselho.Name = "cboidconselho"
        Me.cboidconselho.Size = New System.Drawing.Size(108, 21)
        Me.cboidconselho.Sorted = True
        Me.cboidconselho.TabIndex = 39
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(436, 55)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(39, 13)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "CNES:"
        '
        'txtcnes
        '
        Me.txtcnes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtcnes.Location = New System.Drawing.Point(438, 71)
        Me.txtcnes.MaxLength = 7
        Me.txtcnes.Name = "txtcnes"
        Me.txtcnes.Size = New System.Drawing.Size(110, 20)
        Me.txtcnes.TabIndex = 7
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(739, 13)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(109, 13)
        Me.Label9.TabIndex = 48
        Me.Label9.Text = "Logotipo/Logomarca:"
        '
        'cmdRemoveFoto01
        '
        Me.cmdRemoveFoto01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdRemoveFoto01.FlatAppearance.BorderSize = 0
        Me.cmdRemoveFoto01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRemoveFoto01.Image = Global.Jalnenex.My.Resources.Resources.remove_24x24
        Me.cmdRemoveFoto01.Location = New System.Drawing.Point(555, 52)
        Me.cmdRemoveFoto01.Name = "cmdRemoveFoto01"
        Me.cmdRemoveFoto01.Size = New System.Drawing.Size(22, 26)
        Me.cmdRemoveFoto01.TabIndex = 50
        Me.cmdRemoveFoto01.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdRemoveFoto01, "Clique para remover a imagem atual")
        Me.cmdRemoveFoto01.UseVisualStyleBackColor = True
        '
        'cmdAdicionaFoto01
        '
        Me.cmdAdicionaFoto01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdicionaFoto01.FlatAppearance.BorderSize = 0
        Me.cmdAdicionaFoto01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdicionaFoto01.Image = Global.Jalnenex.My.Resources.Resources.adiciona_24x24
        Me.cmdAdicionaFoto01.Location = New System.Drawing.Point(555, 27)
        Me.cmdAdicionaFoto01.Name = "cmdAdicionaFoto01"
        Me.cmdAdicionaFoto01.Size = New System.Drawing.Size(22, 26)
        Me.cmdAdicionaFoto01.TabIndex = 49
        Me.cmdAdicionaFoto01.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdAdicionaFoto01, "Clique para selecionar imagem. Preferência JPEG com 194 x 98px")
        Me.cmdAdicionaFoto01.UseVisualStyleBackColor = True
        '
        'txtFoto01
        '
        Me.txtFoto01.Location = New System.Drawing.Point(790, 33)
        Me.txtFoto01.Name = "txtFoto01"
        Me.txtFoto01.Size = New System.Drawing.Size(66, 20)
        Me.txtFoto01.TabIndex = 51
        Me.txtFoto01.Visible = False
        '
        'picFoto01
        '
        Me.picFoto01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picFoto01.Location = New System.Drawing.Point(583, 29)
        Me.picFoto01.Name = "picFoto01"
        Me.picFoto01.Size = New System.Drawing.Size(348, 204)
        Me.picFoto01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFoto01.TabIndex = 136
        Me.picFoto01.TabStop = False
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(10, 276)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(43, 13)
        Me.Label98.TabIndex = 36
        Me.Label98.Text = "Cidade:"
        '
        'lblEstado
        '
        Me.lblEstado.BackColor = System.Drawing.Color.Transparent
        Me.lblEstado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstado.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblEstado.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblEstado.ImageKey = "(none)"
        Me.lblEstado.Location = New System.Drawing.Point(322, 250)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(227, 20)
        Me.lblEstado.TabIndex = 35
        Me.lblEstado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(257, 234)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "UF"
        '
        'cbouf
        '
        Me.cbouf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbouf.FormattingEnabled = True
        Me.cbouf.Location = New System.Drawing.Point(257, 249)
        Me.cbouf.MaxLength = 2
        Me.cbouf.Name = "cbouf"
        Me.cbouf.Size = New System.Drawing.Size(55, 21)
        Me.cbouf.Sorted = True
        Me.cbouf.TabIndex = 34
        '
        'cbomunicipio
        '
        Me.cbomunicipio.FormattingEnabled = True
        Me.cbomunicipio.Location = New System.Drawing.Point(13, 291)
        Me.cbomunicipio.Name = "cbomunicipio"
        Me.cbomunicipio.Size = New System.Drawing.Size(299, 21)
        Me.cbomunicipio.Sorted = True
        Me.cbomunicipio.TabIndex = 37
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 182)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Endereço:"
        '
        'txtcomplemento
        '
        Me.txtcomplemento.Location = New System.Drawing.Point(88, 250)
        Me.txtcomplemento.MaxLength = 40
        Me.txtcomplemento.Name = "txtcomplemento"
        Me.txtcomplemento.Size = New System.Drawing.Size(158, 20)
        Me.txtcomplemento.TabIndex = 32
        '
        'txtnumero
        '
        Me.txtnumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnumero.Location = New System.Drawing.Point(13, 250)
        Me.txtnumero.Name = "txtnumero"
        Me.txtnumero.Size = New System.Drawing.Size(66, 20)
        Me.txtnumero.TabIndex = 30
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(85, 235)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(154, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Complemento (Apto, sala, etc.):"
        '
        'txtbairro
        '
        Me.txtbairro.Location = New System.Drawing.Point(322, 213)
        Me.txtbairro.MaxLength = 50
        Me.txtbairro.Name = "txtbairro"
        Me.txtbairro.Size = New System.Drawing.Size(227, 20)
        Me.txtbairro.TabIndex = 28
        '
        'txtlogradouro
        '
        Me.txtlogradouro.Location = New System.Drawing.Point(88, 213)
        Me.txtlogradouro.MaxLength = 60
        Me.txtlogradouro.Name = "txtlogradouro"
        Me.txtlogradouro.Size = New System.Drawing.Size(226, 20)
        Me.txtlogradouro.TabIndex = 26
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 235)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Nº:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(85, 198)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Logradouro:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(317, 198)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Bairro:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(13, 198)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(28, 13)
        Me.Label49.TabIndex = 23
        Me.Label49.Text = "CEP"
        '
        'mskcep
        '
        Me.mskcep.Location = New System.Drawing.Point(13, 213)
        Me.mskcep.Mask = "99,999-999"
        Me.mskcep.Name = "mskcep"
        Me.mskcep.Size = New System.Drawing.Size(68, 20)
        Me.mskcep.TabIndex = 24
        Me.mskcep.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtfax
        '
        Me.txtfax.Location = New System.Drawing.Point(229, 114)
        Me.txtfax.Mask = "(99) 0000-0000"
        Me.txtfax.Name = "txtfax"
        Me.txtfax.Size = New System.Drawing.Size(103, 20)
        Me.txtfax.TabIndex = 13
        '
        'txttelefone
        '
        Me.txttelefone.Location = New System.Drawing.Point(13, 114)
        Me.txttelefone.Mask = "(99) 0000-0000"
        Me.txttelefone.Name = "txttelefone"
        Me.txttelefone.Size = New System.Drawing.Size(100, 20)
        Me.txttelefone.TabIndex = 9
        '
        'txtinscmunicipal
        '
        Me.txtinscmunicipal.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtinscmunicipal.Location = New System.Drawing.Point(443, 114)
        Me.txtinscmunicipal.MaxLength = 15
        Me.txtinscmunicipal.Name = "txtinscmunicipal"
        Me.txtinscmunicipal.Size = New System.Drawing.Size(106, 20)
        Me.txtinscmunicipal.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(441, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Inscrição Municipal:"
        '
        'txtinscestadual
        '
        Me.txtinscestadual.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtinscestadual.Location = New System.Drawing.Point(338, 114)
        Me.txtinscestadual.MaxLength = 14
        Me.txtinscestadual.Name = "txtinscestadual"
        Me.txtinscestadual.Size = New System.Drawing.Size(101, 20)
        Me.txtinscestadual.TabIndex = 15
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(334, 98)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(97, 13)
        Me.Label47.TabIndex = 14
        Me.Label47.Text = "Inscrição Estadual:"
        '
        'txtnomefantasia
        '
        Me.txtnomefantasia.Location = New System.Drawing.Point(13, 71)
        Me.txtnomefantasia.MaxLength = 60
        Me.txtnomefantasia.Name = "txtnomefantasia"
        Me.txtnomefantasia.Size = New System.Drawing.Size(418, 20)
        Me.txtnomefantasia.TabIndex = 5
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(13, 52)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(93, 13)
        Me.Label46.TabIndex = 4
        Me.Label46.Text = "Nome de fantasia:"
        '
        'mskcnpj
        '
        Me.mskcnpj.Location = New System.Drawing.Point(438, 29)
        Me.mskcnpj.Mask = "99,999,999/9999-99"
        Me.mskcnpj.Name = "mskcnpj"
        Me.mskcnpj.Size = New System.Drawing.Size(111, 20)
        Me.mskcnpj.TabIndex = 3
        Me.mskcnpj.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtsiteweb
        '
        Me.txtsiteweb.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtsiteweb.Location = New System.Drawing.Point(253, 153)
        Me.txtsiteweb.MaxLength = 40
        Me.txtsiteweb.Name = "txtsiteweb"
        Me.txtsiteweb.Size = New System.Drawing.Size(296, 20)
        Me.txtsiteweb.TabIndex = 21
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(248, 137)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(28, 13)
        Me.Label44.TabIndex = 20
        Me.Label44.Text = "Site:"
        '
        'txtemailprincipal
        '
        Me.txtemailprincipal.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtemailprincipal.Location = New System.Drawing.Point(13, 153)
        Me.txtemailprincipal.MaxLength = 40
        Me.txtemailprincipal.Name = "txtemailprincipal"
        Me.txtemailprincipal.Size = New System.Drawing.Size(236, 20)
        Me.txtemailprincipal.TabIndex = 19
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(13, 137)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(38, 13)
        Me.Label43.TabIndex = 18
        Me.Label43.Text = "E-mail:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(226, 98)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(27, 13)
        Me.Label41.TabIndex = 12
        Me.Label41.Text = "Fax:"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(13, 98)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(71, 13)
        Me.Label64.TabIndex = 8
        Me.Label64.Text = "Telefone fixo:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(435, 10)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(37, 13)
        Me.Label66.TabIndex = 2
        Me.Label66.Text = "CNPJ:"
        '
        'txtnomerazao
        '
        Me.txtnomerazao.Location = New System.Drawing.Point(13, 29)
        Me.txtnomerazao.MaxLength = 70
        Me.txtnomerazao.Name = "txtnomerazao"
        Me.txtnomerazao.Size = New System.Drawing.Size(418, 20)
        Me.txtnomerazao.TabIndex = 1
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(13, 10)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(71, 13)
        Me.Label67.TabIndex = 0
        Me.Label67.Text = "Razão social:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkvet)
        Me.TabPage2.Controls.Add(Me.Label164)
        Me.TabPage2.Controls.Add(Me.mskqtdhistorico)
        Me.TabPage2.Controls.Add(Me.lblIdSus)
        Me.TabPage2.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.cboIdSus)
        Me.TabPage2.Controls.Add(Me.txtUltimoCodigo)
        Me.TabPage2.Controls.Add(Me.Label91)
        Me.TabPage2.Controls.Add(Me.lblIdEtiquetaPadrao)
        Me.TabPage2.Controls.Add(Me.Label89)
        Me.TabPage2.Controls.Add(Me.Label78)
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Controls.Add(Me.mskhorarioentrega)
        Me.TabPage2.Controls.Add(Me.lblidcontabil)
        Me.TabPage2.Controls.Add(Me.cboidcontabil)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.mskPrazoVenctoAposEntrega)
        Me.TabPage2.Controls.Add(Me.lblidfuncionariort)
        Me.TabPage2.Controls.Add(Me.cboidfuncionariort)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label8)
        Call Me.InitializeComponentPart2()
        Call Me.InitializeComponentPart3()
        Call Me.InitializeComponentPart4()
        Call Me.InitializeComponentPart5()
    End Sub

End Class
