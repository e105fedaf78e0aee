Partial Public Class frmOrcamento
    Inherits System.Windows.Forms.Form

    'Layout of the controls the other designer pieces declare.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.msktotaladicional = New System.Windows.Forms.MaskedTextBox()
        Me.msktotalreal = New System.Windows.Forms.MaskedTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.mskqtdexames = New System.Windows.Forms.MaskedTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.msktotalchs = New System.Windows.Forms.MaskedTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdPesquisa = New System.Windows.Forms.Button()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.cmdIncluir = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.cmdExcluir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.btnlog = New System.Windows.Forms.Button()
        Me.lblidusuario = New System.Windows.Forms.Label()
        Me.lblqtdch = New System.Windows.Forms.Label()
        Me.lblvalorreal = New System.Windows.Forms.Label()
        Me.lblvaloradicionalacobrar = New System.Windows.Forms.Label()
        Me.lblvaloracobrar = New System.Windows.Forms.Label()
        Me.lbldataprevistaentreda = New System.Windows.Forms.Label()
        Me.lblidorcamentoexame = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblvaloracobrarcliente = New System.Windows.Forms.Label()
        Me.lblpercentualpagoconvenio = New System.Windows.Forms.Label()
        Me.idorcamentoexame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idorcamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idexame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.exame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.material = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.acobrar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblidorcamento = New System.Windows.Forms.Label()
        Me.btnSMS = New System.Windows.Forms.Button()
        Me.btmGrupoExames = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtUrl = New System.Windows.Forms.TextBox()
        Me.cboidcliente = New System.Windows.Forms.ComboBox()
        Me.lblNomeCliente = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblSexo = New System.Windows.Forms.Label()
        Me.lblidadestr = New System.Windows.Forms.Label()
        Me.dtpdata = New System.Windows.Forms.DateTimePicker()
        Me.lblidconvenioplano = New System.Windows.Forms.Label()
        Me.cboidconvenioplano = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblidconvenio = New System.Windows.Forms.Label()
        Me.cboidconvenio = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblidpostodecoleta = New System.Windows.Forms.Label()
        Me.cboidpostodecoleta = New System.Windows.Forms.ComboBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdPesquisar = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblidpedidoexame = New System.Windows.Forms.Label()
        Me.dgvtborcamentosexames = New System.Windows.Forms.DataGridView()
        Me.btnRemovetborcamentosexames = New System.Windows.Forms.Button()
        Me.btnSavetborcamentosexames = New System.Windows.Forms.Button()
        Me.lblidmaterial = New System.Windows.Forms.Label()
        Me.cboidmaterial = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblidexame = New System.Windows.Forms.Label()
        Me.cboidexame = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.btnAddtborcamentosexames = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.dtpprevistaentrega = New System.Windows.Forms.DateTimePicker()
        Me.mskhorarioentrega = New System.Windows.Forms.MaskedTextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.chkImpressora = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.msktotalcliente = New System.Windows.Forms.MaskedTextBox()
        Me.msktotalconvenio = New System.Windows.Forms.MaskedTextBox()
        Me.msktotaldesconto = New System.Windows.Forms.MaskedTextBox()
        CType(Me.dgvtborcamentosexames, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.GroupBox2.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(884, 52)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabIndex = 1
        Me.cmdIncluir.Location = New System.Drawing.Point(8, 16)
        Me.cmdIncluir.Size = New System.Drawing.Size(90, 23)
        Me.cmdIncluir.Name = "cmdIncluir"
        Me.cmdIncluir.Text = "Gravar"
        Me.cmdIncluir.UseVisualStyleBackColor = True
        Me.cmdIncluir.TabIndex = 2
        Me.cmdAlterar.Location = New System.Drawing.Point(104, 16)
        Me.cmdAlterar.Size = New System.Drawing.Size(90, 23)
        Me.cmdAlterar.Name = "cmdAlterar"
        Me.cmdAlterar.Text = "Alterar"
        Me.cmdAlterar.UseVisualStyleBackColor = True
        Me.cmdAlterar.TabIndex = 3
        Me.cmdExcluir.Location = New System.Drawing.Point(200, 16)
        Me.cmdExcluir.Size = New System.Drawing.Size(90, 23)
        Me.cmdExcluir.Name = "cmdExcluir"
        Me.cmdExcluir.Text = "Excluir"
        Me.cmdExcluir.UseVisualStyleBackColor = True
        Me.cmdExcluir.TabIndex = 4
        Me.cmdCancelar.Location = New System.Drawing.Point(296, 16)
        Me.cmdCancelar.Size = New System.Drawing.Size(90, 23)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Text = "Cancelar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        Me.cmdCancelar.TabIndex = 5
        Me.cmdImprimir.Location = New System.Drawing.Point(392, 16)
        Me.cmdImprimir.Size = New System.Drawing.Size(90, 23)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Text = "Imprimir"
        Me.cmdImprimir.UseVisualStyleBackColor = True
        Me.cmdImprimir.TabIndex = 6
        Me.cmdPesquisa.Location = New System.Drawing.Point(488, 16)
        Me.cmdPesquisa.Size = New System.Drawing.Size(90, 23)
        Me.cmdPesquisa.Name = "cmdPesquisa"
        Me.cmdPesquisa.Text = "Pesquisar"
        Me.cmdPesquisa.UseVisualStyleBackColor = True
        Me.cmdPesquisa.TabIndex = 7
        Me.btnlog.Location = New System.Drawing.Point(584, 16)
        Me.btnlog.Size = New System.Drawing.Size(90, 23)
        Me.btnlog.Name = "btnlog"
        Me.btnlog.Text = "Log"
        Me.btnlog.UseVisualStyleBackColor = True
        Me.btnlog.TabIndex = 8
        Me.btnSMS.Location = New System.Drawing.Point(680, 16)
        Me.btnSMS.Size = New System.Drawing.Size(90, 23)
        Me.btnSMS.Name = "btnSMS"
        Me.btnSMS.Text = "SMS"
        Me.btnSMS.UseVisualStyleBackColor = True
        Me.btnSMS.TabIndex = 9
        Me.chkImpressora.Location = New System.Drawing.Point(776, 16)
        Me.chkImpressora.Size = New System.Drawing.Size(100, 23)
        Me.chkImpressora.Name = "chkImpressora"
        Me.chkImpressora.Text = "Impressora"
        Me.chkImpressora.TabIndex = 10
        Me.btnSair.Location = New System.Drawing.Point(8, 45)
        Me.btnSair.Size = New System.Drawing.Size(90, 23)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Text = "Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        Me.btnSair.TabIndex = 11
        Me.GroupBox1.Location = New System.Drawing.Point(8, 58)
        Me.GroupBox1.Size = New System.Drawing.Size(884, 175)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 12
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Size = New System.Drawing.Size(110, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Código"
        Me.Label1.TabIndex = 13
        Me.txtCodigo.Location = New System.Drawing.Point(124, 16)
        Me.txtCodigo.Size = New System.Drawing.Size(90, 23)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.TabIndex = 14
        Me.cmdPesquisar.Location = New System.Drawing.Point(220, 16)
        Me.cmdPesquisar.Size = New System.Drawing.Size(30, 23)
        Me.cmdPesquisar.Name = "cmdPesquisar"
        Me.cmdPesquisar.Text = "..."
        Me.cmdPesquisar.UseVisualStyleBackColor = True
        Me.cmdPesquisar.TabIndex = 15
        Me.cmdAdd.Location = New System.Drawing.Point(256, 16)
        Me.cmdAdd.Size = New System.Drawing.Size(60, 23)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Text = "Novo"
        Me.cmdAdd.UseVisualStyleBackColor = True
        Me.cmdAdd.TabIndex = 16
        Me.Label97.Location = New System.Drawing.Point(322, 16)
        Me.Label97.Size = New System.Drawing.Size(50, 23)
        Me.Label97.Name = "Label97"
        Me.Label97.Text = "Data"
        Me.Label97.TabIndex = 17
        Me.dtpdata.Location = New System.Drawing.Point(378, 16)
        Me.dtpdata.Size = New System.Drawing.Size(110, 23)
        Me.dtpdata.Name = "dtpdata"
        Me.dtpdata.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpdata.TabIndex = 18
        Me.lblidusuario.Location = New System.Drawing.Point(494, 16)
        Me.lblidusuario.Size = New System.Drawing.Size(40, 23)
        Me.lblidusuario.Name = "lblidusuario"
        Me.lblidusuario.ForeColor = System.Drawing.Color.Gray
        Me.lblidusuario.TabIndex = 19
        Me.lblidorcamento.Location = New System.Drawing.Point(540, 16)
        Me.lblidorcamento.Size = New System.Drawing.Size(40, 23)
        Me.lblidorcamento.Name = "lblidorcamento"
        Me.lblidorcamento.ForeColor = System.Drawing.Color.Gray
        Me.lblidorcamento.TabIndex = 20
        Me.Label98.Location = New System.Drawing.Point(8, 45)
        Me.Label98.Size = New System.Drawing.Size(110, 23)
        Me.Label98.Name = "Label98"
        Me.Label98.Text = "Posto de coleta"
        Me.Label98.TabIndex = 21
        Me.cboidpostodecoleta.Location = New System.Drawing.Point(124, 45)
        Me.cboidpostodecoleta.Size = New System.Drawing.Size(220, 23)
        Me.cboidpostodecoleta.Name = "cboidpostodecoleta"
        Me.cboidpostodecoleta.TabIndex = 22
        Me.lblidpostodecoleta.Location = New System.Drawing.Point(350, 45)
        Me.lblidpostodecoleta.Size = New System.Drawing.Size(40, 23)
        Me.lblidpostodecoleta.Name = "lblidpostodecoleta"
        Me.lblidpostodecoleta.ForeColor = System.Drawing.Color.Gray
        Me.lblidpostodecoleta.TabIndex = 23
        Me.Label39.Location = New System.Drawing.Point(396, 45)
        Me.Label39.Size = New System.Drawing.Size(100, 23)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "Entrega prevista"
        Me.Label39.TabIndex = 24
        Me.dtpprevistaentrega.Location = New System.Drawing.Point(502, 45)
        Me.dtpprevistaentrega.Size = New System.Drawing.Size(110, 23)
        Me.dtpprevistaentrega.Name = "dtpprevistaentrega"
        Me.dtpprevistaentrega.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpprevistaentrega.TabIndex = 25
        Me.mskhorarioentrega.Location = New System.Drawing.Point(618, 45)
        Me.mskhorarioentrega.Size = New System.Drawing.Size(60, 23)
        Me.mskhorarioentrega.Name = "mskhorarioentrega"
        Me.mskhorarioentrega.TabIndex = 26
        Me.Label4.Location = New System.Drawing.Point(8, 74)
        Me.Label4.Size = New System.Drawing.Size(110, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Cliente"
        Me.Label4.TabIndex = 27
        Me.cboidcliente.Location = New System.Drawing.Point(124, 74)
        Me.cboidcliente.Size = New System.Drawing.Size(220, 23)
        Me.cboidcliente.Name = "cboidcliente"
        Me.cboidcliente.TabIndex = 28
        Me.lblidcliente.Location = New System.Drawing.Point(350, 74)
        Me.lblidcliente.Size = New System.Drawing.Size(50, 23)
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.ForeColor = System.Drawing.Color.Gray
        Me.lblidcliente.TabIndex = 29
        Me.Button1.Location = New System.Drawing.Point(406, 74)
        Me.Button1.Size = New System.Drawing.Size(30, 23)
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "..."
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.TabIndex = 30
        Me.Button2.Location = New System.Drawing.Point(442, 74)
        Me.Button2.Size = New System.Drawing.Size(50, 23)
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Novo"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.TabIndex = 31
        Me.lblNomeCliente.Location = New System.Drawing.Point(498, 74)
        Me.lblNomeCliente.Size = New System.Drawing.Size(120, 23)
        Me.lblNomeCliente.Name = "lblNomeCliente"
        Me.lblNomeCliente.Text = ""
        Me.lblNomeCliente.TabIndex = 32
        Me.Label33.Location = New System.Drawing.Point(624, 74)
        Me.Label33.Size = New System.Drawing.Size(40, 23)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Idade"
        Me.Label33.TabIndex = 33
        Me.lblidadestr.Location = New System.Drawing.Point(670, 74)
        Me.lblidadestr.Size = New System.Drawing.Size(80, 23)
        Me.lblidadestr.Name = "lblidadestr"
        Me.lblidadestr.Text = ""
        Me.lblidadestr.ForeColor = System.Drawing.Color.Gray
        Me.lblidadestr.TabIndex = 34
        Me.Label34.Location = New System.Drawing.Point(756, 74)
        Me.Label34.Size = New System.Drawing.Size(40, 23)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "Sexo"
        Me.Label34.TabIndex = 35
        Me.lblSexo.Location = New System.Drawing.Point(802, 74)
        Me.lblSexo.Size = New System.Drawing.Size(70, 23)
        Me.lblSexo.Name = "lblSexo"
        Me.lblSexo.Text = ""
        Me.lblSexo.TabIndex = 36
        Me.Label7.Location = New System.Drawing.Point(8, 103)
        Me.Label7.Size = New System.Drawing.Size(110, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Convênio"
        Me.Label7.TabIndex = 37
        Me.cboidconvenio.Location = New System.Drawing.Point(124, 103)
        Me.cboidconvenio.Size = New System.Drawing.Size(220, 23)
        Me.cboidconvenio.Name = "cboidconvenio"
        Me.cboidconvenio.TabIndex = 38
        Me.lblidconvenio.Location = New System.Drawing.Point(350, 103)
        Me.lblidconvenio.Size = New System.Drawing.Size(40, 23)
        Me.lblidconvenio.Name = "lblidconvenio"
        Me.lblidconvenio.ForeColor = System.Drawing.Color.Gray
        Me.lblidconvenio.TabIndex = 39
        Me.Label8.Location = New System.Drawing.Point(396, 103)
        Me.Label8.Size = New System.Drawing.Size(50, 23)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Plano"
        Me.Label8.TabIndex = 40
        Me.cboidconvenioplano.Location = New System.Drawing.Point(452, 103)
        Me.cboidconvenioplano.Size = New System.Drawing.Size(200, 23)
        Me.cboidconvenioplano.Name = "cboidconvenioplano"
        Me.cboidconvenioplano.TabIndex = 41
        Me.lblidconvenioplano.Location = New System.Drawing.Point(658, 103)
        Me.lblidconvenioplano.Size = New System.Drawing.Size(40, 23)
        Me.lblidconvenioplano.Name = "lblidconvenioplano"
        Me.lblidconvenioplano.ForeColor = System.Drawing.Color.Gray
        Me.lblidconvenioplano.TabIndex = 42
        Me.txtUrl.Location = New System.Drawing.Point(704, 103)
        Me.txtUrl.Size = New System.Drawing.Size(60, 23)
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.TabIndex = 43
        Me.Button6.Location = New System.Drawing.Point(770, 103)
        Me.Button6.Size = New System.Drawing.Size(60, 23)
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Imagem"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.TabIndex = 44
        Me.GroupBox3.Location = New System.Drawing.Point(8, 237)
        Me.GroupBox3.Size = New System.Drawing.Size(884, 375)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Text = "Exames"
        Me.GroupBox3.TabIndex = 45
        Me.Label35.Location = New System.Drawing.Point(8, 16)
        Me.Label35.Size = New System.Drawing.Size(60, 23)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "Exame"
        Me.Label35.TabIndex = 46
        Me.cboidexame.Location = New System.Drawing.Point(74, 16)
        Me.cboidexame.Size = New System.Drawing.Size(300, 23)
        Me.cboidexame.Name = "cboidexame"
        Me.cboidexame.TabIndex = 47
        Me.lblidexame.Location = New System.Drawing.Point(380, 16)
        Me.lblidexame.Size = New System.Drawing.Size(40, 23)
        Me.lblidexame.Name = "lblidexame"
        Me.lblidexame.ForeColor = System.Drawing.Color.Gray
        Me.lblidexame.TabIndex = 48
        Me.Label28.Location = New System.Drawing.Point(426, 16)
        Me.Label28.Size = New System.Drawing.Size(60, 23)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Material"
        Me.Label28.TabIndex = 49
        Me.cboidmaterial.Location = New System.Drawing.Point(492, 16)
        Me.cboidmaterial.Size = New System.Drawing.Size(200, 23)
        Me.cboidmaterial.Name = "cboidmaterial"
        Me.cboidmaterial.TabIndex = 50
        Me.lblidmaterial.Location = New System.Drawing.Point(698, 16)
        Me.lblidmaterial.Size = New System.Drawing.Size(40, 23)
        Me.lblidmaterial.Name = "lblidmaterial"
        Me.lblidmaterial.ForeColor = System.Drawing.Color.Gray
        Me.lblidmaterial.TabIndex = 51
        Me.btmGrupoExames.Location = New System.Drawing.Point(744, 16)
        Me.btmGrupoExames.Size = New System.Drawing.Size(60, 23)
        Me.btmGrupoExames.Name = "btmGrupoExames"
        Me.btmGrupoExames.Text = "Grupo"
        Me.btmGrupoExames.UseVisualStyleBackColor = True
        Me.btmGrupoExames.TabIndex = 52
        Me.btnAddtborcamentosexames.Location = New System.Drawing.Point(8, 45)
        Me.btnAddtborcamentosexames.Size = New System.Drawing.Size(90, 23)
        Me.btnAddtborcamentosexames.Name = "btnAddtborcamentosexames"
        Me.btnAddtborcamentosexames.Text = "Adicionar"
        Me.btnAddtborcamentosexames.UseVisualStyleBackColor = True
        Me.btnAddtborcamentosexames.TabIndex = 53
        Me.btnSavetborcamentosexames.Location = New System.Drawing.Point(104, 45)
        Me.btnSavetborcamentosexames.Size = New System.Drawing.Size(100, 23)
        Me.btnSavetborcamentosexames.Name = "btnSavetborcamentosexames"
        Me.btnSavetborcamentosexames.Text = "Gravar exame"
        Me.btnSavetborcamentosexames.UseVisualStyleBackColor = True
        Me.btnSavetborcamentosexames.TabIndex = 54
        Me.btnRemovetborcamentosexames.Location = New System.Drawing.Point(210, 45)
        Me.btnRemovetborcamentosexames.Size = New System.Drawing.Size(90, 23)
        Me.btnRemovetborcamentosexames.Name = "btnRemovetborcamentosexames"
        Me.btnRemovetborcamentosexames.Text = "Remover"
        Me.btnRemovetborcamentosexames.UseVisualStyleBackColor = True
        Me.btnRemovetborcamentosexames.TabIndex = 55
        Me.lblidorcamentoexame.Location = New System.Drawing.Point(306, 45)
        Me.lblidorcamentoexame.Size = New System.Drawing.Size(40, 23)
        Me.lblidorcamentoexame.Name = "lblidorcamentoexame"
        Me.lblidorcamentoexame.ForeColor = System.Drawing.Color.Gray
        Me.lblidorcamentoexame.TabIndex = 56
        Me.lblidpedidoexame.Location = New System.Drawing.Point(352, 45)
        Me.lblidpedidoexame.Size = New System.Drawing.Size(40, 23)
        Me.lblidpedidoexame.Name = "lblidpedidoexame"
        Me.lblidpedidoexame.ForeColor = System.Drawing.Color.Gray
        Me.lblidpedidoexame.TabIndex = 57
        Me.lblqtdch.Location = New System.Drawing.Point(398, 45)
        Me.lblqtdch.Size = New System.Drawing.Size(50, 23)
        Me.lblqtdch.Name = "lblqtdch"
        Me.lblqtdch.Text = ""
        Me.lblqtdch.TabIndex = 58
        Me.lblvalorreal.Location = New System.Drawing.Point(454, 45)
        Me.lblvalorreal.Size = New System.Drawing.Size(50, 23)
        Me.lblvalorreal.Name = "lblvalorreal"
        Me.lblvalorreal.Text = ""
        Me.lblvalorreal.TabIndex = 59
        Me.lblvaloracobrar.Location = New System.Drawing.Point(510, 45)
        Me.lblvaloracobrar.Size = New System.Drawing.Size(50, 23)
        Me.lblvaloracobrar.Name = "lblvaloracobrar"
        Me.lblvaloracobrar.Text = ""
        Me.lblvaloracobrar.TabIndex = 60
        Me.lblvaloradicionalacobrar.Location = New System.Drawing.Point(566, 45)
        Me.lblvaloradicionalacobrar.Size = New System.Drawing.Size(50, 23)
        Me.lblvaloradicionalacobrar.Name = "lblvaloradicionalacobrar"
        Me.lblvaloradicionalacobrar.Text = ""
        Me.lblvaloradicionalacobrar.TabIndex = 61
        Me.lblvaloracobrarcliente.Location = New System.Drawing.Point(622, 45)
        Me.lblvaloracobrarcliente.Size = New System.Drawing.Size(50, 23)
        Me.lblvaloracobrarcliente.Name = "lblvaloracobrarcliente"
        Me.lblvaloracobrarcliente.Text = ""
        Me.lblvaloracobrarcliente.TabIndex = 62
        Me.lblpercentualpagoconvenio.Location = New System.Drawing.Point(678, 45)
        Me.lblpercentualpagoconvenio.Size = New System.Drawing.Size(50, 23)
        Me.lblpercentualpagoconvenio.Name = "lblpercentualpagoconvenio"
        Me.lblpercentualpagoconvenio.Text = ""
        Me.lblpercentualpagoconvenio.TabIndex = 63
        Me.lbldataprevistaentreda.Location = New System.Drawing.Point(734, 45)
        Me.lbldataprevistaentreda.Size = New System.Drawing.Size(70, 23)
        Me.lbldataprevistaentreda.Name = "lbldataprevistaentreda"
        Me.lbldataprevistaentreda.Text = ""
        Me.lbldataprevistaentreda.TabIndex = 64
        Me.dgvtborcamentosexames.Location = New System.Drawing.Point(8, 74)
        Me.dgvtborcamentosexames.Size = New System.Drawing.Size(860, 200)
        Me.dgvtborcamentosexames.Name = "dgvtborcamentosexames"
        Me.dgvtborcamentosexames.TabIndex = 65
        Me.Label20.Location = New System.Drawing.Point(8, 280)
        Me.Label20.Size = New System.Drawing.Size(80, 23)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Qtd. exames"
        Me.Label20.TabIndex = 66
        Me.mskqtdexames.Location = New System.Drawing.Point(94, 280)
        Me.mskqtdexames.Size = New System.Drawing.Size(50, 23)
        Me.mskqtdexames.Name = "mskqtdexames"
        Me.mskqtdexames.TabIndex = 67
        Me.Label24.Location = New System.Drawing.Point(150, 280)
        Me.Label24.Size = New System.Drawing.Size(60, 23)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Total CH"
        Me.Label24.TabIndex = 68
        Me.msktotalchs.Location = New System.Drawing.Point(216, 280)
        Me.msktotalchs.Size = New System.Drawing.Size(80, 23)
        Me.msktotalchs.Name = "msktotalchs"
        Me.msktotalchs.TabIndex = 69
        Me.Label21.Location = New System.Drawing.Point(302, 280)
        Me.Label21.Size = New System.Drawing.Size(60, 23)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Total real"
        Me.Label21.TabIndex = 70
        Me.msktotalreal.Location = New System.Drawing.Point(368, 280)
        Me.msktotalreal.Size = New System.Drawing.Size(80, 23)
        Me.msktotalreal.Name = "msktotalreal"
        Me.msktotalreal.TabIndex = 71
        Me.Label5.Location = New System.Drawing.Point(454, 280)
        Me.Label5.Size = New System.Drawing.Size(60, 23)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Adicional"
        Me.Label5.TabIndex = 72
        Me.msktotaladicional.Location = New System.Drawing.Point(520, 280)
        Me.msktotaladicional.Size = New System.Drawing.Size(80, 23)
        Me.msktotaladicional.Name = "msktotaladicional"
        Me.msktotaladicional.TabIndex = 73
        Me.Label6.Location = New System.Drawing.Point(606, 280)
        Me.Label6.Size = New System.Drawing.Size(60, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Desconto"
        Me.Label6.TabIndex = 74
        Me.msktotaldesconto.Location = New System.Drawing.Point(672, 280)
        Me.msktotaldesconto.Size = New System.Drawing.Size(80, 23)
        Me.msktotaldesconto.Name = "msktotaldesconto"
        Me.msktotaldesconto.TabIndex = 75
        Me.Label31.Location = New System.Drawing.Point(8, 309)
        Me.Label31.Size = New System.Drawing.Size(100, 23)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "TOTAL"
        Me.Label31.TabIndex = 76
        Me.Label22.Location = New System.Drawing.Point(114, 309)
        Me.Label22.Size = New System.Drawing.Size(60, 23)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Convênio"
        Me.Label22.TabIndex = 77
        Me.msktotalconvenio.Location = New System.Drawing.Point(180, 309)
        Me.msktotalconvenio.Size = New System.Drawing.Size(80, 23)
        Me.msktotalconvenio.Name = "msktotalconvenio"
        Me.msktotalconvenio.TabIndex = 78
        Me.Label23.Location = New System.Drawing.Point(266, 309)
        Me.Label23.Size = New System.Drawing.Size(60, 23)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Cliente"
        Me.Label23.TabIndex = 79
        Me.msktotalcliente.Location = New System.Drawing.Point(332, 309)
        Me.msktotalcliente.Size = New System.Drawing.Size(80, 23)
        Me.msktotalcliente.Name = "msktotalcliente"
        Me.msktotalcliente.TabIndex = 80
        Me.Label25.Location = New System.Drawing.Point(418, 309)
        Me.Label25.Size = New System.Drawing.Size(10, 23)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = ""
        Me.Label25.TabIndex = 81
        Me.Label26.Location = New System.Drawing.Point(434, 309)
        Me.Label26.Size = New System.Drawing.Size(10, 23)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = ""
        Me.Label26.TabIndex = 82
        Me.idorcamentoexame.Name = "idorcamentoexame"
        Me.idorcamentoexame.HeaderText = "idorcamentoexame"
        Me.idorcamento.Name = "idorcamento"
        Me.idorcamento.HeaderText = "idorcamento"
        Me.idexame.Name = "idexame"
        Me.idexame.HeaderText = "idexame"
        Me.exame.Name = "exame"
        Me.exame.HeaderText = "exame"
        Me.material.Name = "material"
        Me.material.HeaderText = "material"
        Me.valor.Name = "valor"
        Me.valor.HeaderText = "valor"
        Me.ch.Name = "ch"
        Me.ch.HeaderText = "ch"
        Me.acobrar.Name = "acobrar"
        Me.acobrar.HeaderText = "acobrar"
        Me.dgvtborcamentosexames.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idorcamentoexame, Me.idorcamento, Me.idexame, Me.exame, Me.material, Me.valor, Me.ch, Me.acobrar})
        Me.dgvtborcamentosexames.AllowUserToAddRows = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.cmdIncluir)
        Me.GroupBox2.Controls.Add(Me.cmdAlterar)
        Me.GroupBox2.Controls.Add(Me.cmdExcluir)
        Me.GroupBox2.Controls.Add(Me.cmdCancelar)
        Me.GroupBox2.Controls.Add(Me.cmdImprimir)
        Me.GroupBox2.Controls.Add(Me.cmdPesquisa)
        Me.GroupBox2.Controls.Add(Me.btnlog)
        Me.GroupBox2.Controls.Add(Me.btnSMS)
        Me.GroupBox2.Controls.Add(Me.chkImpressora)
        Me.GroupBox2.Controls.Add(Me.btnSair)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.cmdPesquisar)
        Me.GroupBox1.Controls.Add(Me.cmdAdd)
        Me.GroupBox1.Controls.Add(Me.Label97)
        Me.GroupBox1.Controls.Add(Me.dtpdata)
        Me.GroupBox1.Controls.Add(Me.lblidusuario)
        Me.GroupBox1.Controls.Add(Me.lblidorcamento)
        Me.GroupBox1.Controls.Add(Me.Label98)
        Me.GroupBox1.Controls.Add(Me.cboidpostodecoleta)
        Me.GroupBox1.Controls.Add(Me.lblidpostodecoleta)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Controls.Add(Me.dtpprevistaentrega)
        Me.GroupBox1.Controls.Add(Me.mskhorarioentrega)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboidcliente)
        Me.GroupBox1.Controls.Add(Me.lblidcliente)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.lblNomeCliente)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.lblidadestr)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.lblSexo)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.cboidconvenio)
        Me.GroupBox1.Controls.Add(Me.lblidconvenio)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cboidconvenioplano)
        Me.GroupBox1.Controls.Add(Me.lblidconvenioplano)
        Me.GroupBox1.Controls.Add(Me.txtUrl)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.cboidexame)
        Me.GroupBox3.Controls.Add(Me.lblidexame)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.cboidmaterial)
        Me.GroupBox3.Controls.Add(Me.lblidmaterial)
        Me.GroupBox3.Controls.Add(Me.btmGrupoExames)
        Me.GroupBox3.Controls.Add(Me.btnAddtborcamentosexames)
        Me.GroupBox3.Controls.Add(Me.btnSavetborcamentosexames)
        Me.GroupBox3.Controls.Add(Me.btnRemovetborcamentosexames)
        Me.GroupBox3.Controls.Add(Me.lblidorcamentoexame)
        Me.GroupBox3.Controls.Add(Me.lblidpedidoexame)
        Me.GroupBox3.Controls.Add(Me.lblqtdch)
        Me.GroupBox3.Controls.Add(Me.lblvalorreal)
        Me.GroupBox3.Controls.Add(Me.lblvaloracobrar)
        Me.GroupBox3.Controls.Add(Me.lblvaloradicionalacobrar)
        Me.GroupBox3.Controls.Add(Me.lblvaloracobrarcliente)
        Me.GroupBox3.Controls.Add(Me.lblpercentualpagoconvenio)
        Me.GroupBox3.Controls.Add(Me.lbldataprevistaentreda)
        Me.GroupBox3.Controls.Add(Me.dgvtborcamentosexames)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.mskqtdexames)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.msktotalchs)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.msktotalreal)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.msktotaladicional)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.msktotaldesconto)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.msktotalconvenio)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.msktotalcliente)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.ClientSize = New System.Drawing.Size(900, 620)
        Me.Name = "frmOrcamento"
        Me.Text = "Orçamento"
        Me.KeyPreview = True
        CType(Me.dgvtborcamentosexames, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

End Class
