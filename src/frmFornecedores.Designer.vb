Partial Class frmFornecedores
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFornecedores))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txttelefonecelular = New System.Windows.Forms.MaskedTextBox()
        Me.txtTelefoneFax = New System.Windows.Forms.MaskedTextBox()
        Me.txtTelefoneGeral = New System.Windows.Forms.MaskedTextBox()
        Me.btnlog = New System.Windows.Forms.Button()
        Me.cmdPesquisar = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.lblcodibge = New System.Windows.Forms.Label()
        Me.chkTransportadora = New System.Windows.Forms.CheckBox()
        Me.btnHoje = New System.Windows.Forms.Button()
        Me.txtObservacao = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtInscricaoMunicipal = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtMotivoBloqueio = New System.Windows.Forms.TextBox()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.mskDataBloqueio = New System.Windows.Forms.MaskedTextBox()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.cboCidadeC = New System.Windows.Forms.ComboBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.lblEstadoC = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboUFC = New System.Windows.Forms.ComboBox()
        Me.txtComplementoC = New System.Windows.Forms.TextBox()
        Me.txtNumeroC = New System.Windows.Forms.TextBox()
        Me.txtLogradouroC = New System.Windows.Forms.TextBox()
        Me.txtBairroC = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.mskCEPC = New System.Windows.Forms.MaskedTextBox()
        Me.lblCodRamoAtuacao = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.mskDataAtuCadastral = New System.Windows.Forms.MaskedTextBox()
        Me.txtInscricaoEstadual = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtNomeFantasia = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cboCodRamoAtuacao = New System.Windows.Forms.ComboBox()
        Me.mskCPF = New System.Windows.Forms.MaskedTextBox()
        Me.mskCNPJ = New System.Windows.Forms.MaskedTextBox()
        Me.txtEnderecoWeb = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtEmailGeral = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.txtNomeRazao = New System.Windows.Forms.TextBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.cboNaturezaJuridica = New System.Windows.Forms.ComboBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.txtcodigo = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblCodTransportadoraPref = New System.Windows.Forms.Label()
        Me.cboCodTransportadoraPref = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.msksuframa = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblidfornecedorContato = New System.Windows.Forms.Label()
        Me.txtApelido = New System.Windows.Forms.TextBox()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.dgvContatos = New System.Windows.Forms.DataGridView()
        Me.CodFornecedorContato = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NomeFornecedorCont = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DepartamentoCont = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TelefoneCont = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CargoCont = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmailCont = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Apelido = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.txtEmailTbCont = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.txtTelefoneTbCont = New System.Windows.Forms.TextBox()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.txtCargoTbCont = New System.Windows.Forms.TextBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.TxtDepartamentoTbCont = New System.Windows.Forms.TextBox()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.txtNomeContatoTbCont = New System.Windows.Forms.TextBox()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.txtCodTransportadoraPref = New System.Windows.Forms.TextBox()
        Me.lblNomeTransportadora = New System.Windows.Forms.Label()
        Me.btnNovoContato = New System.Windows.Forms.Button()
        Me.lblNomeFornecedor = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.mskJurosMedioAtraso = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.mskMultaMediaAtraso = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.mskComissaoMediaConsig = New System.Windows.Forms.MaskedTextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.mskPrazoMedioEntrega = New System.Windows.Forms.MaskedTextBox()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdIncluir = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.cmdExcluir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvContatos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(726, 442)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(6, 7)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(715, 429)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txttelefonecelular)
        Me.TabPage1.Controls.Add(Me.txtTelefoneFax)
        Me.TabPage1.Controls.Add(Me.txtTelefoneGeral)
        Me.TabPage1.Controls.Add(Me.btnlog)
        Me.TabPage1.Controls.Add(Me.cmdPesquisar)
        Me.TabPage1.Controls.Add(Me.cmdAdd)
        Me.TabPage1.Controls.Add(Me.lblcodibge)
        Me.TabPage1.Controls.Add(Me.chkTransportadora)
        Me.TabPage1.Controls.Add(Me.btnHoje)
        Me.TabPage1.Controls.Add(Me.txtObservacao)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.txtInscricaoMunicipal)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.txtMotivoBloqueio)
        Me.TabPage1.Controls.Add(Me.Label95)
        Me.TabPage1.Controls.Add(Me.Label94)
        Me.TabPage1.Controls.Add(Me.mskDataBloqueio)
        Me.TabPage1.Controls.Add(Me.Label92)
        Me.TabPage1.Controls.Add(Me.cboStatus)
        Me.TabPage1.Controls.Add(Me.cboCidadeC)
        Me.TabPage1.Controls.Add(Me.Label98)
        Me.TabPage1.Controls.Add(Me.lblEstadoC)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.cboUFC)
        Me.TabPage1.Controls.Add(Me.txtComplementoC)
        Me.TabPage1.Controls.Add(Me.txtNumeroC)
        Me.TabPage1.Controls.Add(Me.txtLogradouroC)
        Me.TabPage1.Controls.Add(Me.txtBairroC)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.mskCEPC)
        Me.TabPage1.Controls.Add(Me.lblCodRamoAtuacao)
        Me.TabPage1.Controls.Add(Me.Label97)
        Me.TabPage1.Controls.Add(Me.mskDataAtuCadastral)
        Me.TabPage1.Controls.Add(Me.txtInscricaoEstadual)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.txtNomeFantasia)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.Label45)
        Me.TabPage1.Controls.Add(Me.cboCodRamoAtuacao)
        Me.TabPage1.Controls.Add(Me.mskCPF)
        Me.TabPage1.Controls.Add(Me.mskCNPJ)
        Me.TabPage1.Controls.Add(Me.txtEnderecoWeb)
        Me.TabPage1.Controls.Add(Me.Label44)
        Me.TabPage1.Controls.Add(Me.txtEmailGeral)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.Label42)
        Me.TabPage1.Controls.Add(Me.Label41)
        Me.TabPage1.Controls.Add(Me.Label64)
        Me.TabPage1.Controls.Add(Me.Label66)
        Me.TabPage1.Controls.Add(Me.txtNomeRazao)
        Me.TabPage1.Controls.Add(Me.Label67)
        Me.TabPage1.Controls.Add(Me.Label68)
        Me.TabPage1.Controls.Add(Me.cboNaturezaJuridica)
        Me.TabPage1.Controls.Add(Me.Label69)
        Me.TabPage1.Controls.Add(Me.txtcodigo)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(707, 403)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Informações Cadastrais:"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'txttelefonecelular
        '
        Me.txttelefonecelular.Location = New System.Drawing.Point(202, 162)
        Me.txttelefonecelular.Mask = "(99) 00000-0000"
        Me.txttelefonecelular.Name = "txttelefonecelular"
        Me.txttelefonecelular.Size = New System.Drawing.Size(87, 20)
        Me.txttelefonecelular.TabIndex = 22
        '
        'txtTelefoneFax
        '
        Me.txtTelefoneFax.Location = New System.Drawing.Point(109, 162)
        Me.txtTelefoneFax.Mask = "(99) 0000-0000"
        Me.txtTelefoneFax.Name = "txtTelefoneFax"
        Me.txtTelefoneFax.Size = New System.Drawing.Size(87, 20)
        Me.txtTelefoneFax.TabIndex = 20
        '
        'txtTelefoneGeral
        '
        Me.txtTelefoneGeral.Location = New System.Drawing.Point(6, 162)
        Me.txtTelefoneGeral.Mask = "(99) 0000-0000"
        Me.txtTelefoneGeral.Name = "txtTelefoneGeral"
        Me.txtTelefoneGeral.Size = New System.Drawing.Size(87, 20)
        Me.txtTelefoneGeral.TabIndex = 18
        '
        'btnlog
        '
        Me.btnlog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnlog.FlatAppearance.BorderSize = 0
        Me.btnlog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnlog.Image = My.Resources.Resources.log_24x24
        Me.btnlog.Location = New System.Drawing.Point(677, 4)
        Me.btnlog.Name = "btnlog"
        Me.btnlog.Size = New System.Drawing.Size(22, 22)
        Me.btnlog.TabIndex = 141
        Me.btnlog.TabStop = False
        Me.btnlog.UseVisualStyleBackColor = True
        '
        'cmdPesquisar
        '
        Me.cmdPesquisar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdPesquisar.FlatAppearance.BorderSize = 0
        Me.cmdPesquisar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPesquisar.Image = My.Resources.Resources.pesquisar_24x24
        Me.cmdPesquisar.Location = New System.Drawing.Point(102, 29)
        Me.cmdPesquisar.Name = "cmdPesquisar"
        Me.cmdPesquisar.Size = New System.Drawing.Size(22, 26)
        Me.cmdPesquisar.TabIndex = 98
        Me.cmdPesquisar.TabStop = False
        Me.cmdPesquisar.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdd.FlatAppearance.BorderSize = 0
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Image = My.Resources.Resources.add_24x24
        Me.cmdAdd.Location = New System.Drawing.Point(76, 29)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(22, 26)
        Me.cmdAdd.TabIndex = 97
        Me.cmdAdd.TabStop = False
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'lblcodibge
        '
        Me.lblcodibge.BackColor = System.Drawing.Color.Transparent
        Me.lblcodibge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodibge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodibge.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblcodibge.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblcodibge.ImageKey = "(none)"
        Me.lblcodibge.Location = New System.Drawing.Point(637, 262)
        Me.lblcodibge.Name = "lblcodibge"
        Me.lblcodibge.Size = New System.Drawing.Size(60, 13)
        Me.lblcodibge.TabIndex = 96
        Me.lblcodibge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkTransportadora
        '
        Me.chkTransportadora.AutoSize = True
        Me.chkTransportadora.Location = New System.Drawing.Point(605, 165)
        Me.chkTransportadora.Name = "chkTransportadora"
        Me.chkTransportadora.Size = New System.Drawing.Size(98, 17)
        Me.chkTransportadora.TabIndex = 23
        Me.chkTransportadora.Text = "Transportadora"
        Me.chkTransportadora.UseVisualStyleBackColor = True
        '
        'btnHoje
        '
        Me.btnHoje.Location = New System.Drawing.Point(80, 315)
        Me.btnHoje.Name = "btnHoje"
        Me.btnHoje.Size = New System.Drawing.Size(37, 23)
        Me.btnHoje.TabIndex = 66
        Me.btnHoje.TabStop = False
        Me.btnHoje.Text = "Hoje"
        Me.btnHoje.UseVisualStyleBackColor = True
        '
        'txtObservacao
        '
        Me.txtObservacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtObservacao.Location = New System.Drawing.Point(6, 358)
        Me.txtObservacao.MaxLength = 70
        Me.txtObservacao.Multiline = True
        Me.txtObservacao.Name = "txtObservacao"
        Me.txtObservacao.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtObservacao.Size = New System.Drawing.Size(690, 39)
        Me.txtObservacao.TabIndex = 51
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 342)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(73, 13)
        Me.Label13.TabIndex = 50
        Me.Label13.Text = "Observações:"
        '
        'txtInscricaoMunicipal
        '
        Me.txtInscricaoMunicipal.Location = New System.Drawing.Point(581, 120)
        Me.txtInscricaoMunicipal.MaxLength = 15
        Me.txtInscricaoMunicipal.Name = "txtInscricaoMunicipal"
        Me.txtInscricaoMunicipal.Size = New System.Drawing.Size(115, 20)
        Me.txtInscricaoMunicipal.TabIndex = 18
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(578, 104)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(101, 13)
        Me.Label12.TabIndex = 17
        Me.Label12.Text = "Inscrição Municipal:"
        '
        'txtMotivoBloqueio
        '
        Me.txtMotivoBloqueio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtMotivoBloqueio.Location = New System.Drawing.Point(358, 318)
        Me.txtMotivoBloqueio.MaxLength = 70
        Me.txtMotivoBloqueio.Name = "txtMotivoBloqueio"
        Me.txtMotivoBloqueio.Size = New System.Drawing.Size(338, 20)
        Me.txtMotivoBloqueio.TabIndex = 49
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(355, 297)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(42, 13)
        Me.Label95.TabIndex = 48
        Me.Label95.Text = "Motivo:"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(275, 301)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(33, 13)
        Me.Label94.TabIndex = 46
        Me.Label94.Text = "Data:"
        '
        'mskDataBloqueio
        '
        Me.mskDataBloqueio.Location = New System.Drawing.Point(275, 318)
        Me.mskDataBloqueio.Mask = "00/00/0000"
        Me.mskDataBloqueio.Name = "mskDataBloqueio"
        Me.mskDataBloqueio.Size = New System.Drawing.Size(80, 20)
        Me.mskDataBloqueio.TabIndex = 47
        Me.mskDataBloqueio.ValidatingType = GetType(Date)
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.Location = New System.Drawing.Point(116, 301)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(118, 13)
        Me.Label92.TabIndex = 44
        Me.Label92.Text = "Status do cadastro:"
        '
        'cboStatus
        '
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"1 – Ativo", "2 – Inativo", "3 – Bloqueado"})
        Me.cboStatus.Location = New System.Drawing.Point(119, 317)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(150, 21)
        Me.cboStatus.TabIndex = 45
        '
        'cboCidadeC
        '
        Me.cboCidadeC.FormattingEnabled = True
        Me.cboCidadeC.Location = New System.Drawing.Point(465, 278)
        Me.cboCidadeC.Name = "cboCidadeC"
        Me.cboCidadeC.Size = New System.Drawing.Size(234, 21)
        Me.cboCidadeC.Sorted = True
        Me.cboCidadeC.TabIndex = 41
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(462, 263)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(43, 13)
        Me.Label98.TabIndex = 40
        Me.Label98.Text = "Cidade:"
        '
        'lblEstadoC
        '
        Me.lblEstadoC.BackColor = System.Drawing.Color.Transparent
        Me.lblEstadoC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEstadoC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstadoC.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblEstadoC.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblEstadoC.ImageKey = "(none)"
        Me.lblEstadoC.Location = New System.Drawing.Point(301, 277)
        Me.lblEstadoC.Name = "lblEstadoC"
        Me.lblEstadoC.Size = New System.Drawing.Size(158, 20)
        Me.lblEstadoC.TabIndex = 39
        Me.lblEstadoC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(237, 262)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "UF"
        '
        'cboUFC
        '
        Me.cboUFC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboUFC.FormattingEnabled = True
        Me.cboUFC.Location = New System.Drawing.Point(240, 277)
        Me.cboUFC.MaxLength = 2
        Me.cboUFC.Name = "cboUFC"
        Me.cboUFC.Size = New System.Drawing.Size(55, 21)
        Me.cboUFC.Sorted = True
        Me.cboUFC.TabIndex = 38
        '
        'txtComplementoC
        '
        Me.txtComplementoC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtComplementoC.Location = New System.Drawing.Point(83, 278)
        Me.txtComplementoC.Name = "txtComplementoC"
        Me.txtComplementoC.Size = New System.Drawing.Size(151, 20)
        Me.txtComplementoC.TabIndex = 36
        '
        'txtNumeroC
        '
        Me.txtNumeroC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNumeroC.Location = New System.Drawing.Point(6, 278)
        Me.txtNumeroC.Name = "txtNumeroC"
        Me.txtNumeroC.Size = New System.Drawing.Size(66, 20)
        Me.txtNumeroC.TabIndex = 34
        '
        'txtLogradouroC
        '
        Me.txtLogradouroC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtLogradouroC.Location = New System.Drawing.Point(375, 240)
        Me.txtLogradouroC.Name = "txtLogradouroC"
        Me.txtLogradouroC.Size = New System.Drawing.Size(324, 20)
        Me.txtLogradouroC.TabIndex = 32
        '
        'txtBairroC
        '
        Me.txtBairroC.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtBairroC.Location = New System.Drawing.Point(83, 240)
        Me.txtBairroC.Name = "txtBairroC"
        Me.txtBairroC.Size = New System.Drawing.Size(286, 20)
        Me.txtBairroC.TabIndex = 30
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(80, 263)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(154, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Complemento (Apto, sala, etc.):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 263)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Nº:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(372, 225)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 13)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Logradouro:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(80, 225)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Bairro:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 225)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(28, 13)
        Me.Label49.TabIndex = 27
        Me.Label49.Text = "CEP"
        '
        'mskCEPC
        '
        Me.mskCEPC.Location = New System.Drawing.Point(6, 240)
        Me.mskCEPC.Mask = "99,999-999"
        Me.mskCEPC.Name = "mskCEPC"
        Me.mskCEPC.Size = New System.Drawing.Size(68, 20)
        Me.mskCEPC.TabIndex = 28
        Me.mskCEPC.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblCodRamoAtuacao
        '
        Me.lblCodRamoAtuacao.BackColor = System.Drawing.Color.Transparent
        Me.lblCodRamoAtuacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodRamoAtuacao.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblCodRamoAtuacao.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblCodRamoAtuacao.ImageKey = "(none)"
        Me.lblCodRamoAtuacao.Location = New System.Drawing.Point(607, 9)
        Me.lblCodRamoAtuacao.Name = "lblCodRamoAtuacao"
        Me.lblCodRamoAtuacao.Size = New System.Drawing.Size(42, 20)
        Me.lblCodRamoAtuacao.TabIndex = 64
        Me.lblCodRamoAtuacao.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(6, 301)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(107, 13)
        Me.Label97.TabIndex = 42
        Me.Label97.Text = "Data atualização:"
        '
        'mskDataAtuCadastral
        '
        Me.mskDataAtuCadastral.Location = New System.Drawing.Point(6, 317)
        Me.mskDataAtuCadastral.Mask = "00/00/0000"
        Me.mskDataAtuCadastral.Name = "mskDataAtuCadastral"
        Me.mskDataAtuCadastral.Size = New System.Drawing.Size(71, 20)
        Me.mskDataAtuCadastral.TabIndex = 43
        Me.mskDataAtuCadastral.ValidatingType = GetType(Date)
        '
        'txtInscricaoEstadual
        '
        Me.txtInscricaoEstadual.Location = New System.Drawing.Point(414, 120)
        Me.txtInscricaoEstadual.MaxLength = 15
        Me.txtInscricaoEstadual.Name = "txtInscricaoEstadual"
        Me.txtInscricaoEstadual.Size = New System.Drawing.Size(159, 20)
        Me.txtInscricaoEstadual.TabIndex = 16
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(411, 104)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(118, 13)
        Me.Label47.TabIndex = 15
        Me.Label47.Text = "RG/Inscrição Estadual:"
        '
        'txtNomeFantasia
        '
        Me.txtNomeFantasia.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomeFantasia.Location = New System.Drawing.Point(6, 120)
        Me.txtNomeFantasia.MaxLength = 70
        Me.txtNomeFantasia.Name = "txtNomeFantasia"
        Me.txtNomeFantasia.Size = New System.Drawing.Size(396, 20)
        Me.txtNomeFantasia.TabIndex = 14
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 101)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(93, 13)
        Me.Label46.TabIndex = 13
        Me.Label46.Text = "Nome de fantasia:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(310, 13)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(95, 13)
        Me.Label45.TabIndex = 6
        Me.Label45.Text = "Ramo de atuação:"
        '
        'cboCodRamoAtuacao
        '
        Me.cboCodRamoAtuacao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboCodRamoAtuacao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboCodRamoAtuacao.FormattingEnabled = True
        Me.cboCodRamoAtuacao.Location = New System.Drawing.Point(310, 32)
        Me.cboCodRamoAtuacao.Name = "cboCodRamoAtuacao"
        Me.cboCodRamoAtuacao.Size = New System.Drawing.Size(389, 21)
        Me.cboCodRamoAtuacao.TabIndex = 7
        '
        'mskCPF
        '
        Me.mskCPF.Location = New System.Drawing.Point(514, 78)
        Me.mskCPF.Mask = "999,999,999-99"
        Me.mskCPF.Name = "mskCPF"
        Me.mskCPF.Size = New System.Drawing.Size(85, 20)
        Me.mskCPF.TabIndex = 11
        Me.mskCPF.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskCPF.Visible = False
        '
        'mskCNPJ
        '
        Me.mskCNPJ.Location = New System.Drawing.Point(514, 78)
        Me.mskCNPJ.Mask = "99,999,999/9999-99"
        Me.mskCNPJ.Name = "mskCNPJ"
        Me.mskCNPJ.Size = New System.Drawing.Size(115, 20)
        Me.mskCNPJ.TabIndex = 12
        Me.mskCNPJ.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtEnderecoWeb
        '
        Me.txtEnderecoWeb.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtEnderecoWeb.Location = New System.Drawing.Point(310, 202)
        Me.txtEnderecoWeb.MaxLength = 40
        Me.txtEnderecoWeb.Name = "txtEnderecoWeb"
        Me.txtEnderecoWeb.Size = New System.Drawing.Size(389, 20)
        Me.txtEnderecoWeb.TabIndex = 26
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(307, 186)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(28, 13)
        Me.Label44.TabIndex = 25
        Me.Label44.Text = "Site:"
        '
        'txtEmailGeral
        '
        Me.txtEmailGeral.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtEmailGeral.Location = New System.Drawing.Point(6, 202)
        Me.txtEmailGeral.MaxLength = 40
        Me.txtEmailGeral.Name = "txtEmailGeral"
        Me.txtEmailGeral.Size = New System.Drawing.Size(287, 20)
        Me.txtEmailGeral.TabIndex = 24
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 186)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(38, 13)
        Me.Label43.TabIndex = 23
        Me.Label43.Text = "E-mail:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(205, 147)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(42, 13)
        Me.Label42.TabIndex = 21
        Me.Label42.Text = "Celular:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(106, 146)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(27, 13)
        Me.Label41.TabIndex = 19
        Me.Label41.Text = "Fax:"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(6, 147)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(85, 13)
        Me.Label64.TabIndex = 17
        Me.Label64.Text = "Telefone fixo:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(511, 59)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(71, 13)
        Me.Label66.TabIndex = 10
        Me.Label66.Text = "CPF/CNPJ:"
        '
        'txtNomeRazao
        '
        Me.txtNomeRazao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomeRazao.Location = New System.Drawing.Point(6, 78)
        Me.txtNomeRazao.MaxLength = 70
        Me.txtNomeRazao.Name = "txtNomeRazao"
        Me.txtNomeRazao.Size = New System.Drawing.Size(498, 20)
        Me.txtNomeRazao.TabIndex = 9
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.Location = New System.Drawing.Point(6, 59)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(124, 13)
        Me.Label67.TabIndex = 8
        Me.Label67.Text = "Nome/Razão Social:"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.Location = New System.Drawing.Point(127, 11)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(112, 13)
        Me.Label68.TabIndex = 4
        Me.Label68.Text = "Natureza Jurídica:"
        '
        'cboNaturezaJuridica
        '
        Me.cboNaturezaJuridica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNaturezaJuridica.FormattingEnabled = True
        Me.cboNaturezaJuridica.Items.AddRange(New Object() {"1 – Pessoa Jurídica", "2 – Pessoa Física"})
        Me.cboNaturezaJuridica.Location = New System.Drawing.Point(130, 32)
        Me.cboNaturezaJuridica.Name = "cboNaturezaJuridica"
        Me.cboNaturezaJuridica.Size = New System.Drawing.Size(174, 21)
        Me.cboNaturezaJuridica.TabIndex = 5
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.Location = New System.Drawing.Point(6, 13)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(105, 13)
        Me.Label69.TabIndex = 1
        Me.Label69.Text = "Cód. Fornecedor:"
        '
        'txtcodigo
        '
        Me.txtcodigo.Location = New System.Drawing.Point(6, 32)
        Me.txtcodigo.Name = "txtcodigo"
        Me.txtcodigo.Size = New System.Drawing.Size(67, 20)
        Me.txtcodigo.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblCodTransportadoraPref)
        Me.TabPage2.Controls.Add(Me.cboCodTransportadoraPref)
        Me.TabPage2.Controls.Add(Me.Label65)
        Me.TabPage2.Controls.Add(Me.msksuframa)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Controls.Add(Me.lblNomeFornecedor)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.mskJurosMedioAtraso)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.mskMultaMediaAtraso)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label75)
        Me.TabPage2.Controls.Add(Me.mskComissaoMediaConsig)
        Me.TabPage2.Controls.Add(Me.Label74)
        Me.TabPage2.Controls.Add(Me.mskPrazoMedioEntrega)
        Me.TabPage2.Controls.Add(Me.Label71)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(707, 403)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Contatos/Outros:"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'lblCodTransportadoraPref
        '
        Me.lblCodTransportadoraPref.BackColor = System.Drawing.Color.Transparent
        Me.lblCodTransportadoraPref.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCodTransportadoraPref.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCodTransportadoraPref.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblCodTransportadoraPref.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblCodTransportadoraPref.ImageKey = "(none)"
        Me.lblCodTransportadoraPref.Location = New System.Drawing.Point(413, 34)
        Me.lblCodTransportadoraPref.Name = "lblCodTransportadoraPref"
        Me.lblCodTransportadoraPref.Size = New System.Drawing.Size(33, 14)
        Me.lblCodTransportadoraPref.TabIndex = 53
        Me.lblCodTransportadoraPref.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboCodTransportadoraPref
        '
        Me.cboCodTransportadoraPref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboCodTransportadoraPref.FormattingEnabled = True
        Me.cboCodTransportadoraPref.ItemHeight = 13
        Me.cboCodTransportadoraPref.Location = New System.Drawing.Point(9, 50)
        Me.cboCodTransportadoraPref.Name = "cboCodTransportadoraPref"
        Me.cboCodTransportadoraPref.Size = New System.Drawing.Size(437, 21)
        Me.cboCodTransportadoraPref.TabIndex = 52
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(554, 86)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(108, 13)
        Me.Label65.TabIndex = 102
        Me.Label65.Text = "Inscrição SUFRAMA:"
        Me.Label65.Visible = False
        '
        'msksuframa
        '
        Me.msksuframa.Location = New System.Drawing.Point(557, 102)
        Me.msksuframa.Mask = "999999999"
        Me.msksuframa.Name = "msksuframa"
        Me.msksuframa.Size = New System.Drawing.Size(105, 20)
        Me.msksuframa.TabIndex = 101
        Me.msksuframa.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.msksuframa.Visible = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblidfornecedorContato)
        Me.GroupBox3.Controls.Add(Me.txtApelido)
        Me.GroupBox3.Controls.Add(Me.Label93)
        Me.GroupBox3.Controls.Add(Me.dgvContatos)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.txtEmailTbCont)
        Me.GroupBox3.Controls.Add(Me.Label87)
        Me.GroupBox3.Controls.Add(Me.txtTelefoneTbCont)
        Me.GroupBox3.Controls.Add(Me.Label88)
        Me.GroupBox3.Controls.Add(Me.txtCargoTbCont)
        Me.GroupBox3.Controls.Add(Me.Label89)
        Me.GroupBox3.Controls.Add(Me.TxtDepartamentoTbCont)
        Me.GroupBox3.Controls.Add(Me.Label90)
        Me.GroupBox3.Controls.Add(Me.txtNomeContatoTbCont)
        Me.GroupBox3.Controls.Add(Me.Label91)
        Me.GroupBox3.Controls.Add(Me.txtCodTransportadoraPref)
        Me.GroupBox3.Controls.Add(Me.lblNomeTransportadora)
        Me.GroupBox3.Controls.Add(Me.btnNovoContato)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 125)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(695, 303)
        Me.GroupBox3.TabIndex = 69
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Contatos:"
        '
        'lblidfornecedorContato
        '
        Me.lblidfornecedorContato.BackColor = System.Drawing.Color.Transparent
        Me.lblidfornecedorContato.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidfornecedorContato.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidfornecedorContato.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidfornecedorContato.ImageKey = "(none)"
        Me.lblidfornecedorContato.Location = New System.Drawing.Point(647, 8)
        Me.lblidfornecedorContato.Name = "lblidfornecedorContato"
        Me.lblidfornecedorContato.Size = New System.Drawing.Size(33, 20)
        Me.lblidfornecedorContato.TabIndex = 90
        Me.lblidfornecedorContato.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtApelido
        '
        Me.txtApelido.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtApelido.Location = New System.Drawing.Point(8, 110)
        Me.txtApelido.MaxLength = 70
        Me.txtApelido.Name = "txtApelido"
        Me.txtApelido.Size = New System.Drawing.Size(356, 20)
        Me.txtApelido.TabIndex = 80
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.Location = New System.Drawing.Point(5, 94)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(45, 13)
        Me.Label93.TabIndex = 79
        Me.Label93.Text = "Apelido:"
        '
        'dgvContatos
        '
        Me.dgvContatos.AllowUserToAddRows = False
        Me.dgvContatos.AllowUserToDeleteRows = False
        Me.dgvContatos.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvContatos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvContatos.ColumnHeadersHeight = 20
        Me.dgvContatos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvContatos.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CodFornecedorContato, Me.NomeFornecedorCont, Me.DepartamentoCont, Me.TelefoneCont, Me.CargoCont, Me.EmailCont, Me.Apelido})
        Me.dgvContatos.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvContatos.Location = New System.Drawing.Point(6, 136)
        Me.dgvContatos.Name = "dgvContatos"
        Me.dgvContatos.RowHeadersWidth = 20
        Me.dgvContatos.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvContatos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvContatos.Size = New System.Drawing.Size(674, 136)
        Me.dgvContatos.TabIndex = 83
        '
        'CodFornecedorContato
        '
        Me.CodFornecedorContato.HeaderText = "Código"
        Me.CodFornecedorContato.Name = "CodFornecedorContato"
        Me.CodFornecedorContato.Visible = False
        Me.CodFornecedorContato.Width = 65
        '
        'NomeFornecedorCont
        '
        Me.NomeFornecedorCont.HeaderText = "Nome Contato"
        Me.NomeFornecedorCont.Name = "NomeFornecedorCont"
        '
        'DepartamentoCont
        '
        Me.DepartamentoCont.HeaderText = "Departamento"
        Me.DepartamentoCont.Name = "DepartamentoCont"
        Me.DepartamentoCont.Width = 99
        '
        'TelefoneCont
        '
        Me.TelefoneCont.HeaderText = "Telefone"
        Me.TelefoneCont.Name = "TelefoneCont"
        Me.TelefoneCont.Width = 74
        '
        'CargoCont
        '
        Me.CargoCont.HeaderText = "Cargo"
        Me.CargoCont.Name = "CargoCont"
        Me.CargoCont.Width = 60
        '
        'EmailCont
        '
        Me.EmailCont.HeaderText = "E-mail"
        Me.EmailCont.Name = "EmailCont"
        Me.EmailCont.Width = 60
        '
        'Apelido
        '
        Me.Apelido.HeaderText = "Apelido"
        Me.Apelido.Name = "Apelido"
        Me.Apelido.Width = 67
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(605, 107)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 82
        Me.Button3.Text = "Remover"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(524, 108)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 81
        Me.Button4.Text = "Gravar"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'txtEmailTbCont
        '
        Me.txtEmailTbCont.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtEmailTbCont.Location = New System.Drawing.Point(373, 68)
        Me.txtEmailTbCont.MaxLength = 70
        Me.txtEmailTbCont.Name = "txtEmailTbCont"
        Me.txtEmailTbCont.Size = New System.Drawing.Size(307, 20)
        Me.txtEmailTbCont.TabIndex = 78
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(370, 52)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(38, 13)
        Me.Label87.TabIndex = 77
        Me.Label87.Text = "E-mail:"
        '
        'txtTelefoneTbCont
        '
        Me.txtTelefoneTbCont.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtTelefoneTbCont.Location = New System.Drawing.Point(191, 67)
        Me.txtTelefoneTbCont.MaxLength = 70
        Me.txtTelefoneTbCont.Name = "txtTelefoneTbCont"
        Me.txtTelefoneTbCont.Size = New System.Drawing.Size(173, 20)
        Me.txtTelefoneTbCont.TabIndex = 76
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(188, 51)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(52, 13)
        Me.Label88.TabIndex = 75
        Me.Label88.Text = "Telefone:"
        '
        'txtCargoTbCont
        '
        Me.txtCargoTbCont.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCargoTbCont.Location = New System.Drawing.Point(8, 67)
        Me.txtCargoTbCont.MaxLength = 70
        Me.txtCargoTbCont.Name = "txtCargoTbCont"
        Me.txtCargoTbCont.Size = New System.Drawing.Size(177, 20)
        Me.txtCargoTbCont.TabIndex = 74
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(5, 51)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(38, 13)
        Me.Label89.TabIndex = 73
        Me.Label89.Text = "Cargo:"
        '
        'TxtDepartamentoTbCont
        '
        Me.TxtDepartamentoTbCont.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDepartamentoTbCont.Location = New System.Drawing.Point(373, 28)
        Me.TxtDepartamentoTbCont.MaxLength = 70
        Me.TxtDepartamentoTbCont.Name = "TxtDepartamentoTbCont"
        Me.TxtDepartamentoTbCont.Size = New System.Drawing.Size(307, 20)
        Me.TxtDepartamentoTbCont.TabIndex = 73
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(370, 12)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(77, 13)
        Me.Label90.TabIndex = 72
        Me.Label90.Text = "Departamento:"
        '
        'txtNomeContatoTbCont
        '
        Me.txtNomeContatoTbCont.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtNomeContatoTbCont.Location = New System.Drawing.Point(8, 28)
        Me.txtNomeContatoTbCont.MaxLength = 70
        Me.txtNomeContatoTbCont.Name = "txtNomeContatoTbCont"
        Me.txtNomeContatoTbCont.Size = New System.Drawing.Size(356, 20)
        Me.txtNomeContatoTbCont.TabIndex = 71
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(5, 12)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(77, 13)
        Me.Label91.TabIndex = 70
        Me.Label91.Text = "Nome contato:"
        '
        'txtCodTransportadoraPref
        '
        Me.txtCodTransportadoraPref.Location = New System.Drawing.Point(376, 91)
        Me.txtCodTransportadoraPref.MaxLength = 4
        Me.txtCodTransportadoraPref.Name = "txtCodTransportadoraPref"
        Me.txtCodTransportadoraPref.Size = New System.Drawing.Size(25, 20)
        Me.txtCodTransportadoraPref.TabIndex = 52
        Me.txtCodTransportadoraPref.Visible = False
        '
        'lblNomeTransportadora
        '
        Me.lblNomeTransportadora.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomeTransportadora.Location = New System.Drawing.Point(408, 92)
        Me.lblNomeTransportadora.Name = "lblNomeTransportadora"
        Me.lblNomeTransportadora.Size = New System.Drawing.Size(79, 17)
        Me.lblNomeTransportadora.TabIndex = 53
        Me.lblNomeTransportadora.Text = "NOME TRANSPORTADORA - TELEFONE"
        Me.lblNomeTransportadora.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblNomeTransportadora.Visible = False
        '
        'btnNovoContato
        '
        Me.btnNovoContato.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnNovoContato.FlatAppearance.BorderSize = 0
        Me.btnNovoContato.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNovoContato.Image = My.Resources.Resources.add_24x24
        Me.btnNovoContato.Location = New System.Drawing.Point(79, 4)
        Me.btnNovoContato.Name = "btnNovoContato"
        Me.btnNovoContato.Size = New System.Drawing.Size(22, 25)
        Me.btnNovoContato.TabIndex = 98
        Me.btnNovoContato.TabStop = False
        Me.btnNovoContato.UseVisualStyleBackColor = True
        '
        'lblNomeFornecedor
        '
        Me.lblNomeFornecedor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblNomeFornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNomeFornecedor.ForeColor = System.Drawing.Color.Green
        Me.lblNomeFornecedor.Location = New System.Drawing.Point(4, 9)
        Me.lblNomeFornecedor.Name = "lblNomeFornecedor"
        Me.lblNomeFornecedor.Size = New System.Drawing.Size(695, 22)
        Me.lblNomeFornecedor.TabIndex = 50
        Me.lblNomeFornecedor.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(167, 102)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 13)
        Me.Label11.TabIndex = 65
        Me.Label11.Text = "(%)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(69, 102)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(21, 13)
        Me.Label10.TabIndex = 62
        Me.Label10.Text = "(%)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(102, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 13)
        Me.Label8.TabIndex = 63
        Me.Label8.Text = "Média juros atraso:"
        '
        'mskJurosMedioAtraso
        '
        Me.mskJurosMedioAtraso.Location = New System.Drawing.Point(105, 98)
        Me.mskJurosMedioAtraso.Name = "mskJurosMedioAtraso"
        Me.mskJurosMedioAtraso.Size = New System.Drawing.Size(56, 20)
        Me.mskJurosMedioAtraso.TabIndex = 64
        Me.mskJurosMedioAtraso.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 82)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 60
        Me.Label9.Text = "Média multa atraso:"
        '
        'mskMultaMediaAtraso
        '
        Me.mskMultaMediaAtraso.Location = New System.Drawing.Point(9, 98)
        Me.mskMultaMediaAtraso.Name = "mskMultaMediaAtraso"
        Me.mskMultaMediaAtraso.Size = New System.Drawing.Size(54, 20)
        Me.mskMultaMediaAtraso.TabIndex = 61
        Me.mskMultaMediaAtraso.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(652, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 13)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "(%)"
        Me.Label7.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(519, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "dias"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(554, 35)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(150, 13)
        Me.Label75.TabIndex = 57
        Me.Label75.Text = "Comissão média consignação:"
        Me.Label75.Visible = False
        '
        'mskComissaoMediaConsig
        '
        Me.mskComissaoMediaConsig.Location = New System.Drawing.Point(557, 51)
        Me.mskComissaoMediaConsig.Name = "mskComissaoMediaConsig"
        Me.mskComissaoMediaConsig.Size = New System.Drawing.Size(89, 20)
        Me.mskComissaoMediaConsig.TabIndex = 58
        Me.mskComissaoMediaConsig.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskComissaoMediaConsig.Visible = False
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(449, 35)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(107, 13)
        Me.Label74.TabIndex = 54
        Me.Label74.Text = "Prazo médio entrega:"
        '
        'mskPrazoMedioEntrega
        '
        Me.mskPrazoMedioEntrega.Location = New System.Drawing.Point(452, 51)
        Me.mskPrazoMedioEntrega.Name = "mskPrazoMedioEntrega"
        Me.mskPrazoMedioEntrega.Size = New System.Drawing.Size(61, 20)
        Me.mskPrazoMedioEntrega.TabIndex = 55
        Me.mskPrazoMedioEntrega.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(6, 35)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(140, 13)
        Me.Label71.TabIndex = 51
        Me.Label71.Text = "Transportadora preferencial:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmdIncluir)
        Me.GroupBox2.Controls.Add(Me.cmdAlterar)
        Me.GroupBox2.Controls.Add(Me.cmdExcluir)
        Me.GroupBox2.Controls.Add(Me.cmdCancelar)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 459)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(323, 56)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        '
        'cmdIncluir
        '
        Me.cmdIncluir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdIncluir.FlatAppearance.BorderSize = 0
        Me.cmdIncluir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdIncluir.Image = My.Resources.Resources.adicionar_48x48
        Me.cmdIncluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdIncluir.Location = New System.Drawing.Point(5, 11)
        Me.cmdIncluir.Name = "cmdIncluir"
        Me.cmdIncluir.Size = New System.Drawing.Size(86, 40)
        Me.cmdIncluir.TabIndex = 0
        Me.cmdIncluir.Text = "&Incluir"
        Me.cmdIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdIncluir.UseVisualStyleBackColor = True
        '
        'cmdAlterar
        '
        Me.cmdAlterar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAlterar.FlatAppearance.BorderSize = 0
        Me.cmdAlterar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAlterar.Image = My.Resources.Resources.editar_48x48
        Me.cmdAlterar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAlterar.Location = New System.Drawing.Point(82, 11)
        Me.cmdAlterar.Name = "cmdAlterar"
        Me.cmdAlterar.Size = New System.Drawing.Size(86, 40)
        Me.cmdAlterar.TabIndex = 1
        Me.cmdAlterar.Text = "&Alterar"
        Me.cmdAlterar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAlterar.UseVisualStyleBackColor = True
        '
        'cmdExcluir
        '
        Me.cmdExcluir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdExcluir.FlatAppearance.BorderSize = 0
        Me.cmdExcluir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExcluir.Image = My.Resources.Resources.excluir_48x48_2
        Me.cmdExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExcluir.Location = New System.Drawing.Point(156, 11)
        Me.cmdExcluir.Name = "cmdExcluir"
        Me.cmdExcluir.Size = New System.Drawing.Size(86, 40)
        Me.cmdExcluir.TabIndex = 2
        Me.cmdExcluir.TabStop = False
        Me.cmdExcluir.Text = "&Excluir"
        Me.cmdExcluir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExcluir.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdCancelar.FlatAppearance.BorderSize = 0
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Image = My.Resources.Resources.voltar_48x48
        Me.cmdCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.Location = New System.Drawing.Point(230, 11)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(86, 40)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.TabStop = False
        Me.cmdCancelar.Text = "&Voltar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(690, 473)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 10
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'frmFornecedores
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(738, 525)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmFornecedores"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro de Fornecedores"
        Me.GroupBox1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgvContatos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
