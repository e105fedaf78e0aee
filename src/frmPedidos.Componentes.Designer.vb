Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    'Layout of the controls the other designer pieces declare.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.txtobservacoes = New System.Windows.Forms.TextBox()
        Me.btnMacro = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtnumeroquarto = New System.Windows.Forms.TextBox()
        Me.cbolocalizacaopaciente = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lblidpedido_p = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtprotocolo = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.cbonivelprioridade = New System.Windows.Forms.ComboBox()
        Me.btnPedidosweb = New System.Windows.Forms.Button()
        Me.idpedidoexame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idpedido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idexame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.exame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.material = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coleta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.acobrar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.senhaautorizacaoconvenio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataautorizacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataprevistaentrega = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.enviaremail = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.necessitaautorizacao = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dataentrega = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idfuncionariocoleta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.leiaute = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdIncluir = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.cmdExcluir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdPesquisar = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblidpostodecoleta = New System.Windows.Forms.Label()
        Me.cboidpostodecoleta = New System.Windows.Forms.ComboBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblidusuario = New System.Windows.Forms.Label()
        Me.lblidconvenio = New System.Windows.Forms.Label()
        Me.cboidconvenio = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblidrequisitante = New System.Windows.Forms.Label()
        Me.cboidrequisitante = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskhorario = New System.Windows.Forms.MaskedTextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.lblidconvenioplano = New System.Windows.Forms.Label()
        Me.cboidconvenioplano = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnumeroguiaprincipal = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtnumeroguiaautorizacao = New System.Windows.Forms.TextBox()
        Me.chkpacienteinternado = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.mskdataemissaoguia = New System.Windows.Forms.MaskedTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.mskvalidadesenha = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtsenhautorizacao = New System.Windows.Forms.TextBox()
        Me.mskhoraautorizacao = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.mskdataautorizacao = New System.Windows.Forms.MaskedTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.dtpdata = New System.Windows.Forms.DateTimePicker()
        Me.mskdatacoleta = New System.Windows.Forms.DateTimePicker()
        Me.lbltabela = New System.Windows.Forms.Label()
        Me.lblvalorch = New System.Windows.Forms.Label()
        Me.lblreferencia = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblidpedidoexame = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblSexo = New System.Windows.Forms.Label()
        Me.lblIdade = New System.Windows.Forms.Label()
        Me.lblNomeCliente = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.cmdPesquisa = New System.Windows.Forms.Button()
        Me.chkImpressora = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.lstmedicamentos = New System.Windows.Forms.ListBox()
        Me.cboletra = New System.Windows.Forms.ComboBox()
        Me.lblidmedicamento = New System.Windows.Forms.Label()
        Me.cboidmedicamento = New System.Windows.Forms.ComboBox()
        Me.btnlog = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.mskadiantamento = New System.Windows.Forms.MaskedTextBox()
        Me.cmdReceber = New System.Windows.Forms.Button()
        Me.dtpdataprevistaentreda = New System.Windows.Forms.DateTimePicker()
        Me.mskhorarioentrega = New System.Windows.Forms.MaskedTextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboidcliente = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.mskdum = New System.Windows.Forms.MaskedTextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.picImagem = New System.Windows.Forms.PictureBox()
        Me.txtUrl = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.lblqtdexames = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.lblrealizadosmes = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.chkHouveEntrega = New System.Windows.Forms.CheckBox()
        Me.lblidinstituicao = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.cboidinstituicao = New System.Windows.Forms.ComboBox()
        Me.btnSMS = New System.Windows.Forms.Button()
        Me.msktotaldescontoconv = New System.Windows.Forms.MaskedTextBox()
        Me.msktotaldescontoclie = New System.Windows.Forms.MaskedTextBox()
        Me.msktotaladicionalconv = New System.Windows.Forms.MaskedTextBox()
        Me.msktotaladicionalclie = New System.Windows.Forms.MaskedTextBox()
        Me.lblidfuncionariocoleta = New System.Windows.Forms.Label()
        Me.btmGrupoExames = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.cbotipoatendimento = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cboindicacaoacidente = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cbocaratersolicitacao = New System.Windows.Forms.ComboBox()
        Me.txtcid10 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cbotipodedoenca = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbotipodesaida = New System.Windows.Forms.ComboBox()
        Me.txtundtempodoenca = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.msktempodedoenca = New System.Windows.Forms.MaskedTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtindicacaoclinica = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.msktotalchs = New System.Windows.Forms.MaskedTextBox()
        Me.msktotalcliente = New System.Windows.Forms.MaskedTextBox()
        Me.msktotalconvenio = New System.Windows.Forms.MaskedTextBox()
        Me.msktotaldesconto = New System.Windows.Forms.MaskedTextBox()
        Me.msktotaladicional = New System.Windows.Forms.MaskedTextBox()
        Me.msktotalreal = New System.Windows.Forms.MaskedTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.mskqtdexames = New System.Windows.Forms.MaskedTextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Dgv2 = New System.Windows.Forms.DataGridView()
        Me.chkmaterialpendente = New System.Windows.Forms.CheckBox()
        Me.btnRemover = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.mskhorariocoleta = New System.Windows.Forms.MaskedTextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblidmaterial = New System.Windows.Forms.Label()
        Me.cboidmaterial = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblidexame = New System.Windows.Forms.Label()
        Me.cboidexame = New System.Windows.Forms.ComboBox()
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.GroupBox2.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(984, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 1
        Me.cmdIncluir.Location = New System.Drawing.Point(8, 16)
        Me.cmdIncluir.Size = New System.Drawing.Size(64, 23)
        Me.cmdIncluir.Name = "cmdIncluir"
        Me.cmdIncluir.Text = "Gravar"
        Me.cmdIncluir.UseVisualStyleBackColor = True
        Me.cmdIncluir.TabIndex = 2
        Me.cmdAlterar.Location = New System.Drawing.Point(78, 16)
        Me.cmdAlterar.Size = New System.Drawing.Size(64, 23)
        Me.cmdAlterar.Name = "cmdAlterar"
        Me.cmdAlterar.Text = "Alterar"
        Me.cmdAlterar.UseVisualStyleBackColor = True
        Me.cmdAlterar.TabIndex = 3
        Me.cmdExcluir.Location = New System.Drawing.Point(148, 16)
        Me.cmdExcluir.Size = New System.Drawing.Size(64, 23)
        Me.cmdExcluir.Name = "cmdExcluir"
        Me.cmdExcluir.Text = "Excluir"
        Me.cmdExcluir.UseVisualStyleBackColor = True
        Me.cmdExcluir.TabIndex = 4
        Me.cmdCancelar.Location = New System.Drawing.Point(218, 16)
        Me.cmdCancelar.Size = New System.Drawing.Size(64, 23)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.TabIndex = 5
        Me.cmdImprimir.Location = New System.Drawing.Point(288, 16)
        Me.cmdImprimir.Size = New System.Drawing.Size(64, 23)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Text = "Imprimir"
        Me.cmdImprimir.UseVisualStyleBackColor = True
        Me.cmdImprimir.TabIndex = 6
        Me.cmdPesquisa.Location = New System.Drawing.Point(358, 16)
        Me.cmdPesquisa.Size = New System.Drawing.Size(64, 23)
        Me.cmdPesquisa.Name = "cmdPesquisa"
        Me.cmdPesquisa.Text = "Pesquisar"
        Me.cmdPesquisa.UseVisualStyleBackColor = True
        Me.cmdPesquisa.TabIndex = 7
        Me.cmdReceber.Location = New System.Drawing.Point(428, 16)
        Me.cmdReceber.Size = New System.Drawing.Size(64, 23)
        Me.cmdReceber.Name = "cmdReceber"
        Me.cmdReceber.Text = "Receber"
        Me.cmdReceber.UseVisualStyleBackColor = True
        Me.cmdReceber.TabIndex = 8
        Me.btnlog.Location = New System.Drawing.Point(498, 16)
        Me.btnlog.Size = New System.Drawing.Size(64, 23)
        Me.btnlog.Name = "btnlog"
        Me.btnlog.Text = "Log"
        Me.btnlog.UseVisualStyleBackColor = True
        Me.btnlog.TabIndex = 9
        Me.btnSMS.Location = New System.Drawing.Point(568, 16)
        Me.btnSMS.Size = New System.Drawing.Size(64, 23)
        Me.btnSMS.Name = "btnSMS"
        Me.btnSMS.Text = "SMS"
        Me.btnSMS.UseVisualStyleBackColor = True
        Me.btnSMS.TabIndex = 10
        Me.btnMacro.Location = New System.Drawing.Point(638, 16)
        Me.btnMacro.Size = New System.Drawing.Size(64, 23)
        Me.btnMacro.Name = "btnMacro"
        Me.btnMacro.Text = "Macro"
        Me.btnMacro.UseVisualStyleBackColor = True
        Me.btnMacro.TabIndex = 11
        Me.btnPedidosweb.Location = New System.Drawing.Point(708, 16)
        Me.btnPedidosweb.Size = New System.Drawing.Size(64, 23)
        Me.btnPedidosweb.Name = "btnPedidosweb"
        Me.btnPedidosweb.Text = "Pedidos web"
        Me.btnPedidosweb.UseVisualStyleBackColor = True
        Me.btnPedidosweb.TabIndex = 12
        Me.chkImpressora.Location = New System.Drawing.Point(778, 16)
        Me.chkImpressora.Size = New System.Drawing.Size(100, 23)
        Me.chkImpressora.Name = "chkImpressora"
        Me.chkImpressora.Text = "Impressora"
        Me.chkImpressora.TabIndex = 13
        Me.btnSair.Location = New System.Drawing.Point(884, 16)
        Me.btnSair.Size = New System.Drawing.Size(64, 23)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Text = "Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        Me.btnSair.TabIndex = 14
        Me.GroupBox1.Location = New System.Drawing.Point(8, 58)
        Me.GroupBox1.Size = New System.Drawing.Size(984, 228)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 15
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Size = New System.Drawing.Size(110, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Código"
        Me.Label1.TabIndex = 16
        Me.txtCodigo.Location = New System.Drawing.Point(124, 16)
        Me.txtCodigo.Size = New System.Drawing.Size(90, 23)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.TabIndex = 17
        Me.cmdPesquisar.Location = New System.Drawing.Point(220, 16)
        Me.cmdPesquisar.Size = New System.Drawing.Size(30, 23)
        Me.cmdPesquisar.Name = "cmdPesquisar"
        Me.cmdPesquisar.Text = "..."
        Me.cmdPesquisar.UseVisualStyleBackColor = True
        Me.cmdPesquisar.TabIndex = 18
        Me.cmdAdd.Location = New System.Drawing.Point(256, 16)
        Me.cmdAdd.Size = New System.Drawing.Size(60, 23)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Text = "Novo"
        Me.cmdAdd.UseVisualStyleBackColor = True
        Me.cmdAdd.TabIndex = 19
        Me.Label97.Location = New System.Drawing.Point(322, 16)
        Me.Label97.Size = New System.Drawing.Size(50, 23)
        Me.Label97.Name = "Label97"
        Me.Label97.Text = "Data"
        Me.Label97.TabIndex = 20
        Me.dtpdata.Location = New System.Drawing.Point(378, 16)
        Me.dtpdata.Size = New System.Drawing.Size(110, 23)
        Me.dtpdata.Name = "dtpdata"
        Me.dtpdata.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpdata.TabIndex = 21
        Me.Label2.Location = New System.Drawing.Point(494, 16)
        Me.Label2.Size = New System.Drawing.Size(60, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Horário"
        Me.Label2.TabIndex = 22
        Me.mskhorario.Location = New System.Drawing.Point(560, 16)
        Me.mskhorario.Size = New System.Drawing.Size(60, 23)
        Me.mskhorario.Name = "mskhorario"
        Me.mskhorario.TabIndex = 23
        Me.Label47.Location = New System.Drawing.Point(626, 16)
        Me.Label47.Size = New System.Drawing.Size(80, 23)
        Me.Label47.Name = "Label47"
        Me.Label47.Text = "Nº no posto"
        Me.Label47.TabIndex = 24
        Me.lblidpedido_p.Location = New System.Drawing.Point(712, 16)
        Me.lblidpedido_p.Size = New System.Drawing.Size(60, 23)
        Me.lblidpedido_p.Name = "lblidpedido_p"
        Me.lblidpedido_p.ForeColor = System.Drawing.Color.Gray
        Me.lblidpedido_p.TabIndex = 25
        Me.Label48.Location = New System.Drawing.Point(778, 16)
        Me.Label48.Size = New System.Drawing.Size(10, 23)
        Me.Label48.Name = "Label48"
        Me.Label48.Text = ""
        Me.Label48.TabIndex = 26
        Me.Button7.Location = New System.Drawing.Point(794, 16)
        Me.Button7.Size = New System.Drawing.Size(60, 23)
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "Posto"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.TabIndex = 27
        Me.lblidusuario.Location = New System.Drawing.Point(860, 16)
        Me.lblidusuario.Size = New System.Drawing.Size(40, 23)
        Me.lblidusuario.Name = "lblidusuario"
        Me.lblidusuario.ForeColor = System.Drawing.Color.Gray
        Me.lblidusuario.TabIndex = 28
        Me.Label98.Location = New System.Drawing.Point(8, 45)
        Me.Label98.Size = New System.Drawing.Size(110, 23)
        Me.Label98.Name = "Label98"
        Me.Label98.Text = "Posto de coleta"
        Me.Label98.TabIndex = 29
        Me.cboidpostodecoleta.Location = New System.Drawing.Point(124, 45)
        Me.cboidpostodecoleta.Size = New System.Drawing.Size(220, 23)
        Me.cboidpostodecoleta.Name = "cboidpostodecoleta"
        Me.cboidpostodecoleta.TabIndex = 30
        Me.lblidpostodecoleta.Location = New System.Drawing.Point(350, 45)
        Me.lblidpostodecoleta.Size = New System.Drawing.Size(40, 23)
        Me.lblidpostodecoleta.Name = "lblidpostodecoleta"
        Me.lblidpostodecoleta.ForeColor = System.Drawing.Color.Gray
        Me.lblidpostodecoleta.TabIndex = 31
        Me.Label49.Location = New System.Drawing.Point(396, 45)
        Me.Label49.Size = New System.Drawing.Size(70, 23)
        Me.Label49.Name = "Label49"
        Me.Label49.Text = "Protocolo"
        Me.Label49.TabIndex = 32
        Me.txtprotocolo.Location = New System.Drawing.Point(472, 45)
        Me.txtprotocolo.Size = New System.Drawing.Size(120, 23)
        Me.txtprotocolo.Name = "txtprotocolo"
        Me.txtprotocolo.TabIndex = 33
        Me.Label50.Location = New System.Drawing.Point(598, 45)
        Me.Label50.Size = New System.Drawing.Size(70, 23)
        Me.Label50.Name = "Label50"
        Me.Label50.Text = "Prioridade"
        Me.Label50.TabIndex = 34
        Me.cbonivelprioridade.Location = New System.Drawing.Point(674, 45)
        Me.cbonivelprioridade.Size = New System.Drawing.Size(120, 23)
        Me.cbonivelprioridade.Name = "cbonivelprioridade"
        Me.cbonivelprioridade.TabIndex = 35
        Me.Label4.Location = New System.Drawing.Point(8, 74)
        Me.Label4.Size = New System.Drawing.Size(110, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Cliente"
        Me.Label4.TabIndex = 36
        Me.cboidcliente.Location = New System.Drawing.Point(124, 74)
        Me.cboidcliente.Size = New System.Drawing.Size(240, 23)
        Me.cboidcliente.Name = "cboidcliente"
        Me.cboidcliente.TabIndex = 37
        Me.lblidcliente.Location = New System.Drawing.Point(370, 74)
        Me.lblidcliente.Size = New System.Drawing.Size(50, 23)
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.ForeColor = System.Drawing.Color.Gray
        Me.lblidcliente.TabIndex = 38
        Me.Button1.Location = New System.Drawing.Point(426, 74)
        Me.Button1.Size = New System.Drawing.Size(30, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.TabIndex = 39
        Me.Button2.Location = New System.Drawing.Point(462, 74)
        Me.Button2.Size = New System.Drawing.Size(50, 23)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Novo"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.TabIndex = 40
        Me.lblNomeCliente.Location = New System.Drawing.Point(518, 74)
        Me.lblNomeCliente.Size = New System.Drawing.Size(160, 23)
        Me.lblNomeCliente.Name = "lblNomeCliente"
        Me.lblNomeCliente.Text = ""
        Me.lblNomeCliente.TabIndex = 41
        Me.Label33.Location = New System.Drawing.Point(684, 74)
        Me.Label33.Size = New System.Drawing.Size(40, 23)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Idade"
        Me.Label33.TabIndex = 42
        Me.lblIdade.Location = New System.Drawing.Point(730, 74)
        Me.lblIdade.Size = New System.Drawing.Size(90, 23)
        Me.lblIdade.Name = "lblIdade"
        Me.lblIdade.Text = ""
        Me.lblIdade.TabIndex = 43
        Me.Label34.Location = New System.Drawing.Point(826, 74)
        Me.Label34.Size = New System.Drawing.Size(40, 23)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "Sexo"
        Me.Label34.TabIndex = 44
        Me.lblSexo.Location = New System.Drawing.Point(872, 74)
        Me.lblSexo.Size = New System.Drawing.Size(80, 23)
        Me.lblSexo.Name = "lblSexo"
        Me.lblSexo.Text = ""
        Me.lblSexo.TabIndex = 45
        Me.Label6.Location = New System.Drawing.Point(8, 103)
        Me.Label6.Size = New System.Drawing.Size(110, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Requisitante"
        Me.Label6.TabIndex = 46
        Me.cboidrequisitante.Location = New System.Drawing.Point(124, 103)
        Me.cboidrequisitante.Size = New System.Drawing.Size(300, 23)
        Me.cboidrequisitante.Name = "cboidrequisitante"
        Me.cboidrequisitante.TabIndex = 47
        Me.lblidrequisitante.Location = New System.Drawing.Point(430, 103)
        Me.lblidrequisitante.Size = New System.Drawing.Size(50, 23)
        Me.lblidrequisitante.Name = "lblidrequisitante"
        Me.lblidrequisitante.ForeColor = System.Drawing.Color.Gray
        Me.lblidrequisitante.TabIndex = 48
        Me.Button3.Location = New System.Drawing.Point(486, 103)
        Me.Button3.Size = New System.Drawing.Size(30, 23)
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "..."
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.TabIndex = 49
        Me.Label43.Location = New System.Drawing.Point(522, 103)
        Me.Label43.Size = New System.Drawing.Size(80, 23)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "Instituição"
        Me.Label43.TabIndex = 50
        Me.cboidinstituicao.Location = New System.Drawing.Point(608, 103)
        Me.cboidinstituicao.Size = New System.Drawing.Size(260, 23)
        Me.cboidinstituicao.Name = "cboidinstituicao"
        Me.cboidinstituicao.TabIndex = 51
        Me.lblidinstituicao.Location = New System.Drawing.Point(874, 103)
        Me.lblidinstituicao.Size = New System.Drawing.Size(40, 23)
        Me.lblidinstituicao.Name = "lblidinstituicao"
        Me.lblidinstituicao.ForeColor = System.Drawing.Color.Gray
        Me.lblidinstituicao.TabIndex = 52
        Me.Label7.Location = New System.Drawing.Point(8, 132)
        Me.Label7.Size = New System.Drawing.Size(110, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Convênio"
        Me.Label7.TabIndex = 53
        Me.cboidconvenio.Location = New System.Drawing.Point(124, 132)
        Me.cboidconvenio.Size = New System.Drawing.Size(220, 23)
        Me.cboidconvenio.Name = "cboidconvenio"
        Me.cboidconvenio.TabIndex = 54
        Me.lblidconvenio.Location = New System.Drawing.Point(350, 132)
        Me.lblidconvenio.Size = New System.Drawing.Size(40, 23)
        Me.lblidconvenio.Name = "lblidconvenio"
        Me.lblidconvenio.ForeColor = System.Drawing.Color.Gray
        Me.lblidconvenio.TabIndex = 55
        Me.Label8.Location = New System.Drawing.Point(396, 132)
        Me.Label8.Size = New System.Drawing.Size(50, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Plano"
        Me.Label8.TabIndex = 56
        Me.cboidconvenioplano.Location = New System.Drawing.Point(452, 132)
        Me.cboidconvenioplano.Size = New System.Drawing.Size(200, 23)
        Me.cboidconvenioplano.Name = "cboidconvenioplano"
        Me.cboidconvenioplano.TabIndex = 57
        Me.lblidconvenioplano.Location = New System.Drawing.Point(658, 132)
        Me.lblidconvenioplano.Size = New System.Drawing.Size(40, 23)
        Me.lblidconvenioplano.Name = "lblidconvenioplano"
        Me.lblidconvenioplano.ForeColor = System.Drawing.Color.Gray
        Me.lblidconvenioplano.TabIndex = 58
        Me.Label40.Location = New System.Drawing.Point(704, 132)
        Me.Label40.Size = New System.Drawing.Size(40, 23)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "DUM"
        Me.Label40.TabIndex = 59
        Me.mskdum.Location = New System.Drawing.Point(750, 132)
        Me.mskdum.Size = New System.Drawing.Size(90, 23)
        Me.mskdum.Name = "mskdum"
        Me.mskdum.TabIndex = 60
        Me.Label39.Location = New System.Drawing.Point(8, 161)
        Me.Label39.Size = New System.Drawing.Size(110, 23)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "Previsão de entrega"
        Me.Label39.TabIndex = 61
        Me.dtpdataprevistaentreda.Location = New System.Drawing.Point(124, 161)
        Me.dtpdataprevistaentreda.Size = New System.Drawing.Size(110, 23)
        Me.dtpdataprevistaentreda.Name = "dtpdataprevistaentreda"
        Me.dtpdataprevistaentreda.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpdataprevistaentreda.TabIndex = 62
        Me.mskhorarioentrega.Location = New System.Drawing.Point(240, 161)
        Me.mskhorarioentrega.Size = New System.Drawing.Size(60, 23)
        Me.mskhorarioentrega.Name = "mskhorarioentrega"
        Me.mskhorarioentrega.TabIndex = 63
        Me.chkHouveEntrega.Location = New System.Drawing.Point(306, 161)
        Me.chkHouveEntrega.Size = New System.Drawing.Size(110, 23)
        Me.chkHouveEntrega.Name = "chkHouveEntrega"
        Me.chkHouveEntrega.Text = "Houve entrega"
        Me.chkHouveEntrega.TabIndex = 64
        Me.Label41.Location = New System.Drawing.Point(422, 161)
        Me.Label41.Size = New System.Drawing.Size(50, 23)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "Exames"
        Me.Label41.TabIndex = 65
        Me.lblqtdexames.Location = New System.Drawing.Point(478, 161)
        Me.lblqtdexames.Size = New System.Drawing.Size(40, 23)
        Me.lblqtdexames.Name = "lblqtdexames"
        Me.lblqtdexames.Text = ""
        Me.lblqtdexames.TabIndex = 66
        Me.Label42.Location = New System.Drawing.Point(524, 161)
        Me.Label42.Size = New System.Drawing.Size(110, 23)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "Realizados no mês"
        Me.Label42.TabIndex = 67
        Me.lblrealizadosmes.Location = New System.Drawing.Point(640, 161)
        Me.lblrealizadosmes.Size = New System.Drawing.Size(40, 23)
        Me.lblrealizadosmes.Name = "lblrealizadosmes"
        Me.lblrealizadosmes.Text = ""
        Me.lblrealizadosmes.TabIndex = 68
        Me.TabControl1.Location = New System.Drawing.Point(8, 290)
        Me.TabControl1.Size = New System.Drawing.Size(984, 402)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.TabIndex = 69
        Me.TabPage1.Location = New System.Drawing.Point(0, 0)
        Me.TabPage1.Size = New System.Drawing.Size(976, 376)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Exames"
        Me.TabPage1.UseVisualStyleBackColor = True
        Me.TabPage1.TabIndex = 70
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabIndex = 71
        Me.Label28.Location = New System.Drawing.Point(8, 16)
        Me.Label28.Size = New System.Drawing.Size(60, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Exame"
        Me.Label28.TabIndex = 72
        Me.cboidexame.Location = New System.Drawing.Point(74, 16)
        Me.cboidexame.Size = New System.Drawing.Size(300, 23)
        Me.cboidexame.Name = "cboidexame"
        Me.cboidexame.TabIndex = 73
        Me.lblidexame.Location = New System.Drawing.Point(380, 16)
        Me.lblidexame.Size = New System.Drawing.Size(40, 23)
        Me.lblidexame.Name = "lblidexame"
        Me.lblidexame.ForeColor = System.Drawing.Color.Gray
        Me.lblidexame.TabIndex = 74
        Me.Button4.Location = New System.Drawing.Point(426, 16)
        Me.Button4.Size = New System.Drawing.Size(60, 23)
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Limpar"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.TabIndex = 75
        Me.btmGrupoExames.Location = New System.Drawing.Point(492, 16)
        Me.btmGrupoExames.Size = New System.Drawing.Size(110, 23)
        Me.btmGrupoExames.Name = "btmGrupoExames"
        Me.btmGrupoExames.Text = "Grupo de exames"
        Me.btmGrupoExames.UseVisualStyleBackColor = True
        Me.btmGrupoExames.TabIndex = 76
        Me.Label29.Location = New System.Drawing.Point(608, 16)
        Me.Label29.Size = New System.Drawing.Size(60, 23)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Material"
        Me.Label29.TabIndex = 77
        Me.cboidmaterial.Location = New System.Drawing.Point(674, 16)
        Me.cboidmaterial.Size = New System.Drawing.Size(200, 23)
        Me.cboidmaterial.Name = "cboidmaterial"
        Me.cboidmaterial.TabIndex = 78
        Me.lblidmaterial.Location = New System.Drawing.Point(880, 16)
        Me.lblidmaterial.Size = New System.Drawing.Size(40, 23)
        Me.lblidmaterial.Name = "lblidmaterial"
        Me.lblidmaterial.ForeColor = System.Drawing.Color.Gray
        Me.lblidmaterial.TabIndex = 79
        Me.Label35.Location = New System.Drawing.Point(8, 45)
        Me.Label35.Size = New System.Drawing.Size(60, 23)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "Coleta"
        Me.Label35.TabIndex = 80
        Me.mskdatacoleta.Location = New System.Drawing.Point(74, 45)
        Me.mskdatacoleta.Size = New System.Drawing.Size(110, 23)
        Me.mskdatacoleta.Name = "mskdatacoleta"
        Me.mskdatacoleta.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.mskdatacoleta.TabIndex = 81
        Me.mskhorariocoleta.Location = New System.Drawing.Point(190, 45)
        Me.mskhorariocoleta.Size = New System.Drawing.Size(60, 23)
        Me.mskhorariocoleta.Name = "mskhorariocoleta"
        Me.mskhorariocoleta.TabIndex = 82
        Me.chkmaterialpendente.Location = New System.Drawing.Point(256, 45)
        Me.chkmaterialpendente.Size = New System.Drawing.Size(130, 23)
        Me.chkmaterialpendente.Name = "chkmaterialpendente"
        Me.chkmaterialpendente.Text = "Material pendente"
        Me.chkmaterialpendente.TabIndex = 83
        Me.lblidfuncionariocoleta.Location = New System.Drawing.Point(392, 45)
        Me.lblidfuncionariocoleta.Size = New System.Drawing.Size(40, 23)
        Me.lblidfuncionariocoleta.Name = "lblidfuncionariocoleta"
        Me.lblidfuncionariocoleta.ForeColor = System.Drawing.Color.Gray
        Me.lblidfuncionariocoleta.TabIndex = 84
        Me.Button5.Location = New System.Drawing.Point(438, 45)
        Me.Button5.Size = New System.Drawing.Size(80, 23)
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Adicionar"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.TabIndex = 85
        Me.btnRemover.Location = New System.Drawing.Point(524, 45)
        Me.btnRemover.Size = New System.Drawing.Size(80, 23)
        Me.btnRemover.Name = "btnRemover"
        Me.btnRemover.Text = "Remover"
        Me.btnRemover.UseVisualStyleBackColor = True
        Me.btnRemover.TabIndex = 86
        Me.lblidpedidoexame.Location = New System.Drawing.Point(610, 45)
        Me.lblidpedidoexame.Size = New System.Drawing.Size(50, 23)
        Me.lblidpedidoexame.Name = "lblidpedidoexame"
        Me.lblidpedidoexame.ForeColor = System.Drawing.Color.Gray
        Me.lblidpedidoexame.TabIndex = 87
        Me.lbltabela.Location = New System.Drawing.Point(666, 45)
        Me.lbltabela.Size = New System.Drawing.Size(60, 23)
        Me.lbltabela.Name = "lbltabela"
        Me.lbltabela.Text = ""
        Me.lbltabela.TabIndex = 88
        Me.lblvalorch.Location = New System.Drawing.Point(732, 45)
        Me.lblvalorch.Size = New System.Drawing.Size(60, 23)
        Me.lblvalorch.Name = "lblvalorch"
        Me.lblvalorch.Text = ""
        Me.lblvalorch.TabIndex = 89
        Me.lblreferencia.Location = New System.Drawing.Point(798, 45)
        Me.lblreferencia.Size = New System.Drawing.Size(60, 23)
        Me.lblreferencia.Name = "lblreferencia"
        Me.lblreferencia.Text = ""
        Me.lblreferencia.TabIndex = 90
        Me.Label37.Location = New System.Drawing.Point(864, 45)
        Me.Label37.Size = New System.Drawing.Size(10, 23)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = ""
        Me.Label37.TabIndex = 91
        Me.Label27.Location = New System.Drawing.Point(880, 45)
        Me.Label27.Size = New System.Drawing.Size(10, 23)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = ""
        Me.Label27.TabIndex = 92
        Me.Label30.Location = New System.Drawing.Point(896, 45)
        Me.Label30.Size = New System.Drawing.Size(10, 23)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = ""
        Me.Label30.TabIndex = 93
        Me.Dgv2.Location = New System.Drawing.Point(8, 74)
        Me.Dgv2.Size = New System.Drawing.Size(936, 170)
        Me.Dgv2.Name = "Dgv2"
        Me.Dgv2.TabIndex = 94
        Me.Label20.Location = New System.Drawing.Point(8, 250)
        Me.Label20.Size = New System.Drawing.Size(80, 23)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Qtd. exames"
        Me.Label20.TabIndex = 95
        Me.mskqtdexames.Location = New System.Drawing.Point(94, 250)
        Me.mskqtdexames.Size = New System.Drawing.Size(50, 23)
        Me.mskqtdexames.Name = "mskqtdexames"
        Me.mskqtdexames.TabIndex = 96
        Me.Label24.Location = New System.Drawing.Point(150, 250)
        Me.Label24.Size = New System.Drawing.Size(60, 23)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Total CH"
        Me.Label24.TabIndex = 97
        Me.msktotalchs.Location = New System.Drawing.Point(216, 250)
        Me.msktotalchs.Size = New System.Drawing.Size(80, 23)
        Me.msktotalchs.Name = "msktotalchs"
        Me.msktotalchs.TabIndex = 98
        Me.Label21.Location = New System.Drawing.Point(302, 250)
        Me.Label21.Size = New System.Drawing.Size(60, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Total real"
        Me.Label21.TabIndex = 99
        Me.msktotalreal.Location = New System.Drawing.Point(368, 250)
        Me.msktotalreal.Size = New System.Drawing.Size(80, 23)
        Me.msktotalreal.Name = "msktotalreal"
        Me.msktotalreal.TabIndex = 100
        Me.Label22.Location = New System.Drawing.Point(454, 250)
        Me.Label22.Size = New System.Drawing.Size(60, 23)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Adicional"
        Me.Label22.TabIndex = 101
        Me.msktotaladicional.Location = New System.Drawing.Point(520, 250)
        Me.msktotaladicional.Size = New System.Drawing.Size(80, 23)
        Me.msktotaladicional.Name = "msktotaladicional"
        Me.msktotaladicional.TabIndex = 102
        Me.Label23.Location = New System.Drawing.Point(606, 250)
        Me.Label23.Size = New System.Drawing.Size(60, 23)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Desconto"
        Me.Label23.TabIndex = 103
        Me.msktotaldesconto.Location = New System.Drawing.Point(672, 250)
        Me.msktotaldesconto.Size = New System.Drawing.Size(80, 23)
        Me.msktotaldesconto.Name = "msktotaldesconto"
        Me.msktotaldesconto.TabIndex = 104
        Me.Label38.Location = New System.Drawing.Point(758, 250)
        Me.Label38.Size = New System.Drawing.Size(60, 23)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "Adiantado"
        Me.Label38.TabIndex = 105
        Me.mskadiantamento.Location = New System.Drawing.Point(824, 250)
        Me.mskadiantamento.Size = New System.Drawing.Size(80, 23)
        Me.mskadiantamento.Name = "mskadiantamento"
        Me.mskadiantamento.TabIndex = 106
        Me.Label31.Location = New System.Drawing.Point(8, 279)
        Me.Label31.Size = New System.Drawing.Size(160, 23)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "TOTAL"
        Me.Label31.TabIndex = 107
        Me.Label25.Location = New System.Drawing.Point(174, 279)
        Me.Label25.Size = New System.Drawing.Size(60, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Convênio"
        Me.Label25.TabIndex = 108
        Me.msktotalconvenio.Location = New System.Drawing.Point(240, 279)
        Me.msktotalconvenio.Size = New System.Drawing.Size(80, 23)
        Me.msktotalconvenio.Name = "msktotalconvenio"
        Me.msktotalconvenio.TabIndex = 109
        Me.Label26.Location = New System.Drawing.Point(326, 279)
        Me.Label26.Size = New System.Drawing.Size(60, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Cliente"
        Me.Label26.TabIndex = 110
        Me.msktotalcliente.Location = New System.Drawing.Point(392, 279)
        Me.msktotalcliente.Size = New System.Drawing.Size(80, 23)
        Me.msktotalcliente.Name = "msktotalcliente"
        Me.msktotalcliente.TabIndex = 111
        Me.Label44.Location = New System.Drawing.Point(478, 279)
        Me.Label44.Size = New System.Drawing.Size(170, 23)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "Adic./desc. cliente e convênio"
        Me.Label44.TabIndex = 112
        Me.msktotaladicionalclie.Location = New System.Drawing.Point(654, 279)
        Me.msktotaladicionalclie.Size = New System.Drawing.Size(70, 23)
        Me.msktotaladicionalclie.Name = "msktotaladicionalclie"
        Me.msktotaladicionalclie.TabIndex = 113
        Me.msktotaladicionalconv.Location = New System.Drawing.Point(730, 279)
        Me.msktotaladicionalconv.Size = New System.Drawing.Size(70, 23)
        Me.msktotaladicionalconv.Name = "msktotaladicionalconv"
        Me.msktotaladicionalconv.TabIndex = 114
        Me.msktotaldescontoclie.Location = New System.Drawing.Point(806, 279)
        Me.msktotaldescontoclie.Size = New System.Drawing.Size(70, 23)
        Me.msktotaldescontoclie.Name = "msktotaldescontoclie"
        Me.msktotaldescontoclie.TabIndex = 115
        Me.msktotaldescontoconv.Location = New System.Drawing.Point(882, 279)
        Me.msktotaldescontoconv.Size = New System.Drawing.Size(70, 23)
        Me.msktotaldescontoconv.Name = "msktotaldescontoconv"
        Me.msktotaldescontoconv.TabIndex = 116
        Me.MaskedTextBox1.Location = New System.Drawing.Point(8, 308)
        Me.MaskedTextBox1.Size = New System.Drawing.Size(60, 23)
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.TabIndex = 117
        Me.picImagem.Location = New System.Drawing.Point(74, 308)
        Me.picImagem.Size = New System.Drawing.Size(30, 23)
        Me.picImagem.Name = "picImagem"
        Me.picImagem.TabIndex = 118
        Me.txtUrl.Location = New System.Drawing.Point(110, 308)
        Me.txtUrl.Size = New System.Drawing.Size(200, 23)
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.TabIndex = 119
        Me.Button6.Location = New System.Drawing.Point(316, 308)
        Me.Button6.Size = New System.Drawing.Size(60, 23)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Imagem"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.TabIndex = 120
        Me.TabPage2.Location = New System.Drawing.Point(0, 0)
        Me.TabPage2.Size = New System.Drawing.Size(976, 376)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Convênio / TISS"
        Me.TabPage2.UseVisualStyleBackColor = True
        Me.TabPage2.TabIndex = 121
        Me.Label3.Location = New System.Drawing.Point(8, 6)
        Me.Label3.Size = New System.Drawing.Size(110, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Guia principal"
        Me.Label3.TabIndex = 122
        Me.txtnumeroguiaprincipal.Location = New System.Drawing.Point(124, 6)
        Me.txtnumeroguiaprincipal.Size = New System.Drawing.Size(180, 23)
        Me.txtnumeroguiaprincipal.Name = "txtnumeroguiaprincipal"
        Me.txtnumeroguiaprincipal.TabIndex = 123
        Me.Label14.Location = New System.Drawing.Point(310, 6)
        Me.Label14.Size = New System.Drawing.Size(110, 23)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Guia de autorização"
        Me.Label14.TabIndex = 124
        Me.txtnumeroguiaautorizacao.Location = New System.Drawing.Point(426, 6)
        Me.txtnumeroguiaautorizacao.Size = New System.Drawing.Size(180, 23)
        Me.txtnumeroguiaautorizacao.Name = "txtnumeroguiaautorizacao"
        Me.txtnumeroguiaautorizacao.TabIndex = 125
        Me.chkpacienteinternado.Location = New System.Drawing.Point(612, 6)
        Me.chkpacienteinternado.Size = New System.Drawing.Size(150, 23)
        Me.chkpacienteinternado.Name = "chkpacienteinternado"
        Me.chkpacienteinternado.Text = "Paciente internado"
        Me.chkpacienteinternado.TabIndex = 126
        Me.Label11.Location = New System.Drawing.Point(8, 35)
        Me.Label11.Size = New System.Drawing.Size(110, 23)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Emissão da guia"
        Me.Label11.TabIndex = 127
        Me.mskdataemissaoguia.Location = New System.Drawing.Point(124, 35)
        Me.mskdataemissaoguia.Size = New System.Drawing.Size(100, 23)
        Me.mskdataemissaoguia.Name = "mskdataemissaoguia"
        Me.mskdataemissaoguia.TabIndex = 128
        Me.Label13.Location = New System.Drawing.Point(230, 35)
        Me.Label13.Size = New System.Drawing.Size(110, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Data autorização"
        Me.Label13.TabIndex = 129
        Me.mskdataautorizacao.Location = New System.Drawing.Point(346, 35)
        Me.mskdataautorizacao.Size = New System.Drawing.Size(100, 23)
        Me.mskdataautorizacao.Name = "mskdataautorizacao"
        Me.mskdataautorizacao.TabIndex = 130
        Me.Label9.Location = New System.Drawing.Point(452, 35)
        Me.Label9.Size = New System.Drawing.Size(110, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Hora autorização"
        Me.Label9.TabIndex = 131
        Me.mskhoraautorizacao.Location = New System.Drawing.Point(568, 35)
        Me.mskhoraautorizacao.Size = New System.Drawing.Size(100, 23)
        Me.mskhoraautorizacao.Name = "mskhoraautorizacao"
        Me.mskhoraautorizacao.TabIndex = 132
        Me.Label5.Location = New System.Drawing.Point(8, 64)
        Me.Label5.Size = New System.Drawing.Size(110, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Senha"
        Me.Label5.TabIndex = 133
        Me.txtsenhautorizacao.Location = New System.Drawing.Point(124, 64)
        Me.txtsenhautorizacao.Size = New System.Drawing.Size(180, 23)
        Me.txtsenhautorizacao.Name = "txtsenhautorizacao"
        Me.txtsenhautorizacao.TabIndex = 134
        Me.Label10.Location = New System.Drawing.Point(310, 64)
        Me.Label10.Size = New System.Drawing.Size(110, 23)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Validade da senha"
        Me.Label10.TabIndex = 135
        Me.mskvalidadesenha.Location = New System.Drawing.Point(426, 64)
        Me.mskvalidadesenha.Size = New System.Drawing.Size(100, 23)
        Me.mskvalidadesenha.Name = "mskvalidadesenha"
        Me.mskvalidadesenha.TabIndex = 136
        Me.Label12.Location = New System.Drawing.Point(8, 93)
        Me.Label12.Size = New System.Drawing.Size(110, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Tipo de atendimento"
        Me.Label12.TabIndex = 137
        Me.cbotipoatendimento.Location = New System.Drawing.Point(124, 93)
        Me.cbotipoatendimento.Size = New System.Drawing.Size(220, 23)
        Me.cbotipoatendimento.Name = "cbotipoatendimento"
        Me.cbotipoatendimento.TabIndex = 138
        Me.Label36.Location = New System.Drawing.Point(350, 93)
        Me.Label36.Size = New System.Drawing.Size(110, 23)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "Indicação de acidente"
        Me.Label36.TabIndex = 139
        Me.cboindicacaoacidente.Location = New System.Drawing.Point(466, 93)
        Me.cboindicacaoacidente.Size = New System.Drawing.Size(220, 23)
        Me.cboindicacaoacidente.Name = "cboindicacaoacidente"
        Me.cboindicacaoacidente.TabIndex = 140
        Me.Label15.Location = New System.Drawing.Point(8, 122)
        Me.Label15.Size = New System.Drawing.Size(110, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Caráter"
        Me.Label15.TabIndex = 141
        Me.cbocaratersolicitacao.Location = New System.Drawing.Point(124, 122)
        Me.cbocaratersolicitacao.Size = New System.Drawing.Size(220, 23)
        Me.cbocaratersolicitacao.Name = "cbocaratersolicitacao"
        Me.cbocaratersolicitacao.TabIndex = 142
        Me.Label17.Location = New System.Drawing.Point(350, 122)
        Me.Label17.Size = New System.Drawing.Size(110, 23)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "CID 10"
        Me.Label17.TabIndex = 143
        Me.txtcid10.Location = New System.Drawing.Point(466, 122)
        Me.txtcid10.Size = New System.Drawing.Size(180, 23)
        Me.txtcid10.Name = "txtcid10"
        Me.txtcid10.TabIndex = 144
        Me.Label16.Location = New System.Drawing.Point(8, 151)
        Me.Label16.Size = New System.Drawing.Size(110, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Tipo de doença"
        Me.Label16.TabIndex = 145
        Me.cbotipodedoenca.Location = New System.Drawing.Point(124, 151)
        Me.cbotipodedoenca.Size = New System.Drawing.Size(220, 23)
        Me.cbotipodedoenca.Name = "cbotipodedoenca"
        Me.cbotipodedoenca.TabIndex = 146
        Me.Label18.Location = New System.Drawing.Point(350, 151)
        Me.Label18.Size = New System.Drawing.Size(110, 23)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Tipo de saída"
        Me.Label18.TabIndex = 147
        Me.cbotipodesaida.Location = New System.Drawing.Point(466, 151)
        Me.cbotipodesaida.Size = New System.Drawing.Size(220, 23)
        Me.cbotipodesaida.Name = "cbotipodesaida"
        Me.cbotipodesaida.TabIndex = 148
        Me.Label19.Location = New System.Drawing.Point(8, 180)
        Me.Label19.Size = New System.Drawing.Size(110, 23)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Tempo de doença"
        Me.Label19.TabIndex = 149
        Me.msktempodedoenca.Location = New System.Drawing.Point(124, 180)
        Me.msktempodedoenca.Size = New System.Drawing.Size(100, 23)
        Me.msktempodedoenca.Name = "msktempodedoenca"
        Me.msktempodedoenca.TabIndex = 150
        Me.txtundtempodoenca.Location = New System.Drawing.Point(230, 180)
        Me.txtundtempodoenca.Size = New System.Drawing.Size(100, 23)
        Me.txtundtempodoenca.Name = "txtundtempodoenca"
        Me.txtundtempodoenca.TabIndex = 151
        Me.Label45.Location = New System.Drawing.Point(8, 209)
        Me.Label45.Size = New System.Drawing.Size(110, 23)
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "Indicação clínica"
        Me.Label45.TabIndex = 152
        Me.txtindicacaoclinica.Location = New System.Drawing.Point(124, 209)
        Me.txtindicacaoclinica.Size = New System.Drawing.Size(600, 23)
        Me.txtindicacaoclinica.Name = "txtindicacaoclinica"
        Me.txtindicacaoclinica.TabIndex = 153
        Me.TabPage3.Location = New System.Drawing.Point(0, 0)
        Me.TabPage3.Size = New System.Drawing.Size(976, 376)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Medicamentos"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabPage3.TabIndex = 154
        Me.Label32.Location = New System.Drawing.Point(8, 6)
        Me.Label32.Size = New System.Drawing.Size(110, 23)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "Medicamento"
        Me.Label32.TabIndex = 155
        Me.cboletra.Location = New System.Drawing.Point(124, 6)
        Me.cboletra.Size = New System.Drawing.Size(50, 23)
        Me.cboletra.Name = "cboletra"
        Me.cboletra.TabIndex = 156
        Me.cboidmedicamento.Location = New System.Drawing.Point(180, 6)
        Me.cboidmedicamento.Size = New System.Drawing.Size(300, 23)
        Me.cboidmedicamento.Name = "cboidmedicamento"
        Me.cboidmedicamento.TabIndex = 157
        Me.lblidmedicamento.Location = New System.Drawing.Point(486, 6)
        Me.lblidmedicamento.Size = New System.Drawing.Size(40, 23)
        Me.lblidmedicamento.Name = "lblidmedicamento"
        Me.lblidmedicamento.ForeColor = System.Drawing.Color.Gray
        Me.lblidmedicamento.TabIndex = 158
        Me.btnAdd.Location = New System.Drawing.Point(532, 6)
        Me.btnAdd.Size = New System.Drawing.Size(90, 23)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Text = "Adicionar"
        Me.btnAdd.UseVisualStyleBackColor = True
        Me.btnAdd.TabIndex = 159
        Me.cmdRemove.Location = New System.Drawing.Point(628, 6)
        Me.cmdRemove.Size = New System.Drawing.Size(90, 23)
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Text = "Remover"
        Me.cmdRemove.UseVisualStyleBackColor = True
        Me.cmdRemove.TabIndex = 160
        Me.lstmedicamentos.Location = New System.Drawing.Point(8, 35)
        Me.lstmedicamentos.Size = New System.Drawing.Size(600, 250)
        Me.lstmedicamentos.Name = "lstmedicamentos"
        Me.lstmedicamentos.TabIndex = 161
        Me.TabPage4.Location = New System.Drawing.Point(0, 0)
        Me.TabPage4.Size = New System.Drawing.Size(976, 376)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Observações"
        Me.TabPage4.UseVisualStyleBackColor = True
        Me.TabPage4.TabIndex = 162
        Me.Label46.Location = New System.Drawing.Point(8, 6)
        Me.Label46.Size = New System.Drawing.Size(110, 23)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "Localização"
        Me.Label46.TabIndex = 163
        Me.cbolocalizacaopaciente.Location = New System.Drawing.Point(124, 6)
        Me.cbolocalizacaopaciente.Size = New System.Drawing.Size(220, 23)
        Me.cbolocalizacaopaciente.Name = "cbolocalizacaopaciente"
        Me.cbolocalizacaopaciente.TabIndex = 164
        Me.txtnumeroquarto.Location = New System.Drawing.Point(350, 6)
        Me.txtnumeroquarto.Size = New System.Drawing.Size(100, 23)
        Me.txtnumeroquarto.Name = "txtnumeroquarto"
        Me.txtnumeroquarto.TabIndex = 165
        Me.btnMacro.Location = New System.Drawing.Point(8, 35)
        Me.btnMacro.Size = New System.Drawing.Size(90, 23)
        Me.btnMacro.Name = "btnMacro"
        Me.btnMacro.Text = "Macro"
        Me.btnMacro.UseVisualStyleBackColor = True
        Me.btnMacro.TabIndex = 166
        Me.txtobservacoes.Location = New System.Drawing.Point(8, 64)
        Me.txtobservacoes.Size = New System.Drawing.Size(900, 250)
        Me.txtobservacoes.Name = "txtobservacoes"
        Me.txtobservacoes.Multiline = True
        Me.txtobservacoes.TabIndex = 167
        Me.idpedidoexame.Name = "idpedidoexame"
        Me.idpedidoexame.HeaderText = "idpedidoexame"
        Me.idpedido.Name = "idpedido"
        Me.idpedido.HeaderText = "idpedido"
        Me.idexame.Name = "idexame"
        Me.idexame.HeaderText = "idexame"
        Me.exame.Name = "exame"
        Me.exame.HeaderText = "exame"
        Me.material.Name = "material"
        Me.material.HeaderText = "material"
        Me.coleta.Name = "coleta"
        Me.coleta.HeaderText = "coleta"
        Me.valor.Name = "valor"
        Me.valor.HeaderText = "valor"
        Me.ch.Name = "ch"
        Me.ch.HeaderText = "ch"
        Me.acobrar.Name = "acobrar"
        Me.acobrar.HeaderText = "acobrar"
        Me.senhaautorizacaoconvenio.Name = "senhaautorizacaoconvenio"
        Me.senhaautorizacaoconvenio.HeaderText = "senhaautorizacaoconvenio"
        Me.dataautorizacao.Name = "dataautorizacao"
        Me.dataautorizacao.HeaderText = "dataautorizacao"
        Me.dataprevistaentrega.Name = "dataprevistaentrega"
        Me.dataprevistaentrega.HeaderText = "dataprevistaentrega"
        Me.enviaremail.Name = "enviaremail"
        Me.enviaremail.HeaderText = "enviaremail"
        Me.necessitaautorizacao.Name = "necessitaautorizacao"
        Me.necessitaautorizacao.HeaderText = "necessitaautorizacao"
        Me.dataentrega.Name = "dataentrega"
        Me.dataentrega.HeaderText = "dataentrega"
        Me.idfuncionariocoleta.Name = "idfuncionariocoleta"
        Me.idfuncionariocoleta.HeaderText = "idfuncionariocoleta"
        Me.leiaute.Name = "leiaute"
        Me.leiaute.HeaderText = "leiaute"
        Me.Dgv2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idpedidoexame, Me.idpedido, Me.idexame, Me.exame, Me.material, Me.coleta, Me.valor, Me.ch, Me.acobrar, Me.senhaautorizacaoconvenio, Me.dataautorizacao, Me.dataprevistaentrega, Me.enviaremail, Me.necessitaautorizacao, Me.dataentrega, Me.idfuncionariocoleta, Me.leiaute})
        Me.Dgv2.AllowUserToAddRows = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TabControl1)
        Me.GroupBox2.Controls.Add(Me.cmdIncluir)
        Me.GroupBox2.Controls.Add(Me.cmdAlterar)
        Me.GroupBox2.Controls.Add(Me.cmdExcluir)
        Me.GroupBox2.Controls.Add(Me.cmdCancelar)
        Me.GroupBox2.Controls.Add(Me.cmdImprimir)
        Me.GroupBox2.Controls.Add(Me.cmdPesquisa)
        Me.GroupBox2.Controls.Add(Me.cmdReceber)
        Me.GroupBox2.Controls.Add(Me.btnlog)
        Me.GroupBox2.Controls.Add(Me.btnSMS)
        Me.GroupBox2.Controls.Add(Me.btnMacro)
        Me.GroupBox2.Controls.Add(Me.btnPedidosweb)
        Me.GroupBox2.Controls.Add(Me.chkImpressora)
        Me.GroupBox2.Controls.Add(Me.btnSair)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.cmdPesquisar)
        Me.GroupBox1.Controls.Add(Me.cmdAdd)
        Me.GroupBox1.Controls.Add(Me.Label97)
        Me.GroupBox1.Controls.Add(Me.dtpdata)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.mskhorario)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.lblidpedido_p)
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.lblidusuario)
        Me.GroupBox1.Controls.Add(Me.Label98)
        Me.GroupBox1.Controls.Add(Me.cboidpostodecoleta)
        Me.GroupBox1.Controls.Add(Me.lblidpostodecoleta)
        Me.GroupBox1.Controls.Add(Me.Label49)
        Me.GroupBox1.Controls.Add(Me.txtprotocolo)
        Me.GroupBox1.Controls.Add(Me.Label50)
        Me.GroupBox1.Controls.Add(Me.cbonivelprioridade)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboidcliente)
        Me.GroupBox1.Controls.Add(Me.lblidcliente)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.lblNomeCliente)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.lblIdade)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.lblSexo)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cboidrequisitante)
        Me.GroupBox1.Controls.Add(Me.lblidrequisitante)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.cboidinstituicao)
        Me.GroupBox1.Controls.Add(Me.lblidinstituicao)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cboidconvenio)
        Me.GroupBox1.Controls.Add(Me.lblidconvenio)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cboidconvenioplano)
        Me.GroupBox1.Controls.Add(Me.lblidconvenioplano)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.mskdum)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.dtpdataprevistaentreda)
        Me.GroupBox1.Controls.Add(Me.mskhorarioentrega)
        Me.GroupBox1.Controls.Add(Me.chkHouveEntrega)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.lblqtdexames)
        Me.GroupBox1.Controls.Add(Me.Label42)
        Me.GroupBox1.Controls.Add(Me.lblrealizadosmes)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.cboidexame)
        Me.GroupBox3.Controls.Add(Me.lblidexame)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.btmGrupoExames)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.cboidmaterial)
        Me.GroupBox3.Controls.Add(Me.lblidmaterial)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.mskdatacoleta)
        Me.GroupBox3.Controls.Add(Me.mskhorariocoleta)
        Me.GroupBox3.Controls.Add(Me.chkmaterialpendente)
        Me.GroupBox3.Controls.Add(Me.lblidfuncionariocoleta)
        Me.GroupBox3.Controls.Add(Me.Button5)
        Me.GroupBox3.Controls.Add(Me.btnRemover)
        Me.GroupBox3.Controls.Add(Me.lblidpedidoexame)
        Me.GroupBox3.Controls.Add(Me.lbltabela)
        Me.GroupBox3.Controls.Add(Me.lblvalorch)
        Me.GroupBox3.Controls.Add(Me.lblreferencia)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.Dgv2)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.mskqtdexames)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.msktotalchs)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.msktotalreal)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.msktotaladicional)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.msktotaldesconto)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.mskadiantamento)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.msktotalconvenio)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.msktotalcliente)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.msktotaladicionalclie)
        Me.GroupBox3.Controls.Add(Me.msktotaladicionalconv)
        Me.GroupBox3.Controls.Add(Me.msktotaldescontoclie)
        Me.GroupBox3.Controls.Add(Me.msktotaldescontoconv)
        Me.GroupBox3.Controls.Add(Me.MaskedTextBox1)
        Me.GroupBox3.Controls.Add(Me.picImagem)
        Me.GroupBox3.Controls.Add(Me.txtUrl)
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.txtnumeroguiaprincipal)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.txtnumeroguiaautorizacao)
        Me.TabPage2.Controls.Add(Me.chkpacienteinternado)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.mskdataemissaoguia)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.mskdataautorizacao)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.mskhoraautorizacao)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.txtsenhautorizacao)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.mskvalidadesenha)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.cbotipoatendimento)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.cboindicacaoacidente)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.cbocaratersolicitacao)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.txtcid10)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.cbotipodedoenca)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.cbotipodesaida)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.msktempodedoenca)
        Me.TabPage2.Controls.Add(Me.txtundtempodoenca)
        Me.TabPage2.Controls.Add(Me.Label45)
        Me.TabPage2.Controls.Add(Me.txtindicacaoclinica)
        Me.TabPage3.Controls.Add(Me.Label32)
        Me.TabPage3.Controls.Add(Me.cboletra)
        Me.TabPage3.Controls.Add(Me.cboidmedicamento)
        Me.TabPage3.Controls.Add(Me.lblidmedicamento)
        Me.TabPage3.Controls.Add(Me.btnAdd)
        Me.TabPage3.Controls.Add(Me.cmdRemove)
        Me.TabPage3.Controls.Add(Me.lstmedicamentos)
        Me.TabPage4.Controls.Add(Me.Label46)
        Me.TabPage4.Controls.Add(Me.cbolocalizacaopaciente)
        Me.TabPage4.Controls.Add(Me.txtnumeroquarto)
        Me.TabPage4.Controls.Add(Me.btnMacro)
        Me.TabPage4.Controls.Add(Me.txtobservacoes)
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Name = "frmPedidos"
        Me.Text = "Pedidos"
        Me.KeyPreview = True
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

End Class
