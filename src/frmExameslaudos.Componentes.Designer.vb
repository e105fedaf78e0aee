Partial Class frmExameslaudos
    Inherits System.Windows.Forms.Form

    ' Layout of the report-layout editor: every control the other pieces declare, created and placed
    ' in a plain grid inside its tab page or group box.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdIncluir = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.cmdExcluir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.lbldescricaoexame = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtobservacaocoleta = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtnotaderodape = New System.Windows.Forms.TextBox()
        Me.cbotipoleiaute = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbomodelo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblIdexamelaudo = New System.Windows.Forms.Label()
        Me.lblidmetodologia = New System.Windows.Forms.Label()
        Me.cboidmetodologia = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lblidmaterial = New System.Windows.Forms.Label()
        Me.cboidmaterial = New System.Windows.Forms.ComboBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdescricao = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblidexame = New System.Windows.Forms.Label()
        Me.chkagrupar = New System.Windows.Forms.CheckBox()
        Me.chkativo = New System.Windows.Forms.CheckBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.mskcoluna = New System.Windows.Forms.MaskedTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.mskordemimpressao = New System.Windows.Forms.MaskedTextBox()
        Me.cboalinhamentoformula = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.chkfonteformulasublinhado = New System.Windows.Forms.CheckBox()
        Me.chkfonteformulaitalico = New System.Windows.Forms.CheckBox()
        Me.chkfonteformulanegrito = New System.Windows.Forms.CheckBox()
        Me.cboalinhamentodado = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.chkfontedadosublinhado = New System.Windows.Forms.CheckBox()
        Me.chkfontedadoitalico = New System.Windows.Forms.CheckBox()
        Me.chkfontedadonegrito = New System.Windows.Forms.CheckBox()
        Me.cboalinhamentodescricao = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.chkfontedescricaosublinhado = New System.Windows.Forms.CheckBox()
        Me.chkfontedescricaoitalico = New System.Windows.Forms.CheckBox()
        Me.chkfontedescricaonegrito = New System.Windows.Forms.CheckBox()
        Me.lblidunidaderesultformula = New System.Windows.Forms.Label()
        Me.cboidunidade = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblidunidadedadopadrao = New System.Windows.Forms.Label()
        Me.cboidunidaderesultformula = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtformula = New System.Windows.Forms.TextBox()
        Me.chkusaformula = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtmsgerroformatoerrado = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.txtmsgerrodadoembranco = New System.Windows.Forms.TextBox()
        Me.lblidunidade = New System.Windows.Forms.Label()
        Me.cboidunidadedadopadrao = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.txtdadopadrao = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.msktamanho = New System.Windows.Forms.MaskedTextBox()
        Me.cbotipodado = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cbotipo = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.chkpermitetextocodificado = New System.Windows.Forms.CheckBox()
        Me.chkobrigatorio = New System.Windows.Forms.CheckBox()
        Me.chkeditar = New System.Windows.Forms.CheckBox()
        Me.chkimprimir = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtdescricaoProp = New System.Windows.Forms.TextBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtresultadofolha = New System.Windows.Forms.RichTextBox()
        Me.lblidexamelaudopropriedade = New System.Windows.Forms.Label()
        Me.btnFormula = New System.Windows.Forms.Button()
        Me.btnRemover = New System.Windows.Forms.Button()
        Me.btnGravar = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.dlgVisualiza = New System.Windows.Forms.PrintPreviewControl()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.msklinha = New System.Windows.Forms.MaskedTextBox()
        Me.btnReferencias = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.mskcolunavlreferencia = New System.Windows.Forms.MaskedTextBox()
        Me.chkmostraredicao = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtrotuloedicao = New System.Windows.Forms.TextBox()
        Me.cboidleiaute = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.lblIdexamelaudoImp = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.msktamanhofontedescricao = New System.Windows.Forms.MaskedTextBox()
        Me.msktamanhofontedado = New System.Windows.Forms.MaskedTextBox()
        Me.msktamanhofonteref = New System.Windows.Forms.MaskedTextBox()
        Me.cboidmedicamento = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtinterferentes = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtarmazenamento = New System.Windows.Forms.TextBox()
        Me.txtvolumelaboratorial = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblidmedicamento = New System.Windows.Forms.Label()
        Me.cboletra = New System.Windows.Forms.ComboBox()
        Me.lstmedicamentos = New System.Windows.Forms.ListBox()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnlog = New System.Windows.Forms.Button()
        Me.ss = New System.Windows.Forms.StatusStrip()
        Me.ssPosition = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLine = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssTotalChars = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssTotalLines = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsBar = New System.Windows.Forms.ToolStrip()
        Me.tsUndo = New System.Windows.Forms.ToolStripButton()
        Me.tsRedo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsCut = New System.Windows.Forms.ToolStripButton()
        Me.tsCopy = New System.Windows.Forms.ToolStripButton()
        Me.tsPaste = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsFont = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsFontSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsFontEntireDocument = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBackColor = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsBackcolorSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsBackcolorEntire = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsForecolor = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsForecolorSelected = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsForecolorEntire = New System.Windows.Forms.ToolStripMenuItem()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.chkAtualizar = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.txtAbrev = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chkGrafico = New System.Windows.Forms.CheckBox()
        Me.btnGenerico = New System.Windows.Forms.Button()
        Me.idexamepreco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idexamelaudo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ordem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.linha = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.coluna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descrição = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colunavlreferencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnClonar = New System.Windows.Forms.Button()
        Me.LabelDadoDigitado = New System.Windows.Forms.Label()
        Me.LabelRotulo = New System.Windows.Forms.Label()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.BtnEsquerda = New System.Windows.Forms.Button()
        Me.btnDireita = New System.Windows.Forms.Button()
        Me.chkRevelar = New System.Windows.Forms.CheckBox()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.cboalinhamentoref = New System.Windows.Forms.ComboBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.chknaoincrementarlinharef = New System.Windows.Forms.CheckBox()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.btnfontedescricaocor = New System.Windows.Forms.Button()
        Me.btnfonteformulacor = New System.Windows.Forms.Button()
        Me.btnfontedadocor = New System.Windows.Forms.Button()
        Me.btnfonteformula = New System.Windows.Forms.Button()
        Me.btnfontedado = New System.Windows.Forms.Button()
        Me.btnfontedescricao = New System.Windows.Forms.Button()
        Me.FontDialogX = New System.Windows.Forms.FontDialog()
        Me.lblnf1 = New System.Windows.Forms.Label()
        Me.lblnf3 = New System.Windows.Forms.Label()
        Me.lblnf2 = New System.Windows.Forms.Label()
        Me.chkfontereferenciasublinhado = New System.Windows.Forms.CheckBox()
        Me.chkfontereferenciaitalico = New System.Windows.Forms.CheckBox()
        Me.chkfontereferencianegrito = New System.Windows.Forms.CheckBox()
        Me.btnfontereferencia = New System.Windows.Forms.Button()
        Me.btnfontereferenciacor = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnformatar = New System.Windows.Forms.Button()
        Me.tsImage = New System.Windows.Forms.ToolStripButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.cboidintegracaoresultado = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.dgvtbintegracaoresultadospropriedades = New System.Windows.Forms.DataGridView()
        Me.cboorientacaodado = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboorientacaoorigem = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblidintegracaoresultado = New System.Windows.Forms.Label()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.btnRemovetbintegracaoresultadospropriedades = New System.Windows.Forms.Button()
        Me.btnSavetbintegracaoresultadospropriedades = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.msklocaldado = New System.Windows.Forms.MaskedTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtnomeorigem = New System.Windows.Forms.TextBox()
        Me.lblidintegracaoresultadopropriedade = New System.Windows.Forms.Label()
        Me.lblidexamelaudopropriedade2 = New System.Windows.Forms.Label()
        Me.btnAddtbintegracaoresultadospropriedades = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.cboidexamelaudopropriedade2 = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.mskfatormultiplicacao = New System.Windows.Forms.MaskedTextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.mskincremcolunaposnome_metodo = New System.Windows.Forms.MaskedTextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.mskincremcolunaposnome_referencia = New System.Windows.Forms.MaskedTextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.mskincremcolunaposnome_unidade = New System.Windows.Forms.MaskedTextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.mskincremcolunaposnome_resultado = New System.Windows.Forms.MaskedTextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtcampoidentificacaoexame = New System.Windows.Forms.TextBox()
        Me.idintegracaoresultadopropriedade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idintegracaoresultado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idexamelaudopropriedade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.integracao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nomeorigem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.orientacaoorigem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.propriedadedestino = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.orientacaodado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.localdado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fatormultiplicacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.origemdestino = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.campoidentificacaoexame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.incremcolunaposnome_resultado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.incremcolunaposnome_unidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.incremcolunaposnome_referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.incremcolunaposnome_metodo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkweb = New System.Windows.Forms.CheckBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.btnOpcoesEdicao = New System.Windows.Forms.Button()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.btnParciais = New System.Windows.Forms.Button()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.txtcodigoapoio = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.txtmaterialapoio = New System.Windows.Forms.TextBox()
        Me.lblidlaboratorioapoio = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.cboidlaboratorioapoio = New System.Windows.Forms.ComboBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.chkexamedescritivo = New System.Windows.Forms.CheckBox()
        Me.chkexamecurva = New System.Windows.Forms.CheckBox()
        Me.chkexamecomposto = New System.Windows.Forms.CheckBox()
        Me.chkareacoletaobrigatoria = New System.Windows.Forms.CheckBox()
        Me.chkdumobrigatorio = New System.Windows.Forms.CheckBox()
        Me.chkhematocritoobrigatorio = New System.Windows.Forms.CheckBox()
        Me.chkvolumeamostraobrigatorio = New System.Windows.Forms.CheckBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.chkcpfobrigatorio = New System.Windows.Forms.CheckBox()
        Me.chkalturaobrigatoria = New System.Windows.Forms.CheckBox()
        Me.chkpesoobrigatorio = New System.Windows.Forms.CheckBox()
        Me.chksexoobrigatorio = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.btnRemovetblaboratoriosapoioconf = New System.Windows.Forms.Button()
        Me.btnSavetblaboratoriosapoioconf = New System.Windows.Forms.Button()
        Me.txtidexamesapoio = New System.Windows.Forms.TextBox()
        Me.lblidexamesapoioparam = New System.Windows.Forms.Label()
        Me.btnAddtbexamesapoioparam = New System.Windows.Forms.Button()
        Me.btnRemovetbexamesapoioparam = New System.Windows.Forms.Button()
        Me.btnSavetbexamesapoioparam = New System.Windows.Forms.Button()
        Me.dgvtbexamesapoioparam = New System.Windows.Forms.DataGridView()
        Me.chkconverterparastring = New System.Windows.Forms.CheckBox()
        Me.chkconverterparanumerico = New System.Windows.Forms.CheckBox()
        Me.chkusarunidadeapoio = New System.Windows.Forms.CheckBox()
        Me.chkusarvlrrefdoapoio = New System.Windows.Forms.CheckBox()
        Me.cboidexamelaudopropriedade = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.lblidexamelaudopropriedadeDG = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.cbodescricaola = New System.Windows.Forms.ComboBox()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.btnCriarApoio = New System.Windows.Forms.Button()
        Me.idexamesapoioparam = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idexamesapoio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idexamelaudopropriedadeDG = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descpropriedade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricaola = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.usarvlrrefdoapoio = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.usarunidadeapoio = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.converterparanumerico = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.converterparastring = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btnQuebrar = New System.Windows.Forms.Button()
        '
        'btnSair
        '
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Text = "&Sair"
        '
        'GroupBox2
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Controls.Add(Me.btnSair)
        Me.GroupBox2.Controls.Add(Me.cmdIncluir)
        Me.GroupBox2.Controls.Add(Me.cmdAlterar)
        Me.GroupBox2.Controls.Add(Me.cmdExcluir)
        Me.GroupBox2.Controls.Add(Me.cmdCancelar)
        Me.GroupBox2.Controls.Add(Me.lbldescricaoexame)
        Me.GroupBox2.Controls.Add(Me.lblIdexamelaudo)
        Me.GroupBox2.Controls.Add(Me.lblidexame)
        Me.GroupBox2.Controls.Add(Me.chkagrupar)
        Me.GroupBox2.Controls.Add(Me.chkativo)
        Me.GroupBox2.Controls.Add(Me.btnlog)
        Me.GroupBox2.Controls.Add(Me.btnClonar)
        Me.GroupBox2.Controls.Add(Me.chkweb)
        Me.btnSair.Location = New System.Drawing.Point(10, 20)
        Me.btnSair.Size = New System.Drawing.Size(110, 24)
        Me.cmdIncluir.Location = New System.Drawing.Point(170, 20)
        Me.cmdIncluir.Size = New System.Drawing.Size(110, 24)
        Me.cmdAlterar.Location = New System.Drawing.Point(330, 20)
        Me.cmdAlterar.Size = New System.Drawing.Size(110, 24)
        Me.cmdExcluir.Location = New System.Drawing.Point(490, 20)
        Me.cmdExcluir.Size = New System.Drawing.Size(110, 24)
        Me.cmdCancelar.Location = New System.Drawing.Point(650, 20)
        Me.cmdCancelar.Size = New System.Drawing.Size(110, 24)
        Me.lbldescricaoexame.Location = New System.Drawing.Point(810, 20)
        Me.lbldescricaoexame.Size = New System.Drawing.Size(150, 20)
        Me.lblIdexamelaudo.Location = New System.Drawing.Point(10, 48)
        Me.lblIdexamelaudo.Size = New System.Drawing.Size(150, 20)
        Me.lblidexame.Location = New System.Drawing.Point(170, 48)
        Me.lblidexame.Size = New System.Drawing.Size(150, 20)
        Me.chkagrupar.Location = New System.Drawing.Point(330, 48)
        Me.chkagrupar.AutoSize = True
        Me.chkativo.Location = New System.Drawing.Point(490, 48)
        Me.chkativo.AutoSize = True
        Me.btnlog.Location = New System.Drawing.Point(650, 48)
        Me.btnlog.Size = New System.Drawing.Size(110, 24)
        Me.btnClonar.Location = New System.Drawing.Point(810, 48)
        Me.btnClonar.Size = New System.Drawing.Size(110, 24)
        Me.chkweb.Location = New System.Drawing.Point(10, 76)
        Me.chkweb.AutoSize = True
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Height = 114
        '
        'cmdIncluir
        '
        Me.cmdIncluir.Name = "cmdIncluir"
        Me.cmdIncluir.Text = "&Incluir"
        '
        'cmdAlterar
        '
        Me.cmdAlterar.Name = "cmdAlterar"
        Me.cmdAlterar.Text = "&Alterar"
        '
        'cmdExcluir
        '
        Me.cmdExcluir.Name = "cmdExcluir"
        Me.cmdExcluir.Text = "&Excluir"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'lbldescricaoexame
        '
        Me.lbldescricaoexame.Name = "lbldescricaoexame"
        Me.lbldescricaoexame.Text = ""
        Me.lbldescricaoexame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'TabControl1
        '
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'TabPage1
        '
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Leiaute"
        Me.TabPage1.AutoScroll = True
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        '
        'GroupBox1
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Controls.Add(Me.txtobservacaocoleta)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtnotaderodape)
        Me.GroupBox1.Controls.Add(Me.cbotipoleiaute)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cbomodelo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblidmetodologia)
        Me.GroupBox1.Controls.Add(Me.cboidmetodologia)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.lblidmaterial)
        Me.GroupBox1.Controls.Add(Me.cboidmaterial)
        Me.GroupBox1.Controls.Add(Me.Label98)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtdescricao)
        Me.GroupBox1.Controls.Add(Me.cboidleiaute)
        Me.GroupBox1.Controls.Add(Me.cboidmedicamento)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtinterferentes)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.txtarmazenamento)
        Me.GroupBox1.Controls.Add(Me.txtvolumelaboratorial)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.lblidmedicamento)
        Me.GroupBox1.Controls.Add(Me.cboletra)
        Me.GroupBox1.Controls.Add(Me.lstmedicamentos)
        Me.GroupBox1.Controls.Add(Me.cmdRemove)
        Me.GroupBox1.Controls.Add(Me.btnAdd)
        Me.GroupBox1.Controls.Add(Me.chknaoincrementarlinharef)
        Me.GroupBox1.Controls.Add(Me.Label50)
        Me.GroupBox1.Controls.Add(Me.Label49)
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.btnOpcoesEdicao)
        Me.GroupBox1.Controls.Add(Me.Label51)
        Me.GroupBox1.Controls.Add(Me.btnParciais)
        Me.GroupBox1.Controls.Add(Me.chkexamedescritivo)
        Me.GroupBox1.Controls.Add(Me.chkexamecurva)
        Me.GroupBox1.Controls.Add(Me.chkexamecomposto)
        Me.GroupBox1.Controls.Add(Me.chkareacoletaobrigatoria)
        Me.GroupBox1.Controls.Add(Me.chkdumobrigatorio)
        Me.GroupBox1.Controls.Add(Me.chkhematocritoobrigatorio)
        Me.GroupBox1.Controls.Add(Me.chkvolumeamostraobrigatorio)
        Me.GroupBox1.Controls.Add(Me.Label55)
        Me.GroupBox1.Controls.Add(Me.chkcpfobrigatorio)
        Me.GroupBox1.Controls.Add(Me.chkalturaobrigatoria)
        Me.GroupBox1.Controls.Add(Me.chkpesoobrigatorio)
        Me.GroupBox1.Controls.Add(Me.chksexoobrigatorio)
        Me.GroupBox1.Controls.Add(Me.Label56)
        Me.txtobservacaocoleta.Location = New System.Drawing.Point(10, 20)
        Me.txtobservacaocoleta.Size = New System.Drawing.Size(150, 20)
        Me.Label5.Location = New System.Drawing.Point(170, 20)
        Me.Label5.AutoSize = True
        Me.txtnotaderodape.Location = New System.Drawing.Point(330, 20)
        Me.txtnotaderodape.Size = New System.Drawing.Size(150, 20)
        Me.Label4.Location = New System.Drawing.Point(490, 20)
        Me.Label4.AutoSize = True
        Me.cbotipoleiaute.Location = New System.Drawing.Point(650, 20)
        Me.cbotipoleiaute.Size = New System.Drawing.Size(150, 21)
        Me.Label2.Location = New System.Drawing.Point(10, 48)
        Me.Label2.AutoSize = True
        Me.cbomodelo.Location = New System.Drawing.Point(170, 48)
        Me.cbomodelo.Size = New System.Drawing.Size(150, 21)
        Me.lblidmetodologia.Location = New System.Drawing.Point(330, 48)
        Me.lblidmetodologia.Size = New System.Drawing.Size(150, 20)
        Me.Label1.Location = New System.Drawing.Point(490, 48)
        Me.Label1.AutoSize = True
        Me.cboidmetodologia.Location = New System.Drawing.Point(650, 48)
        Me.cboidmetodologia.Size = New System.Drawing.Size(150, 21)
        Me.lblidmaterial.Location = New System.Drawing.Point(810, 48)
        Me.lblidmaterial.Size = New System.Drawing.Size(150, 20)
        Me.Label16.Location = New System.Drawing.Point(10, 76)
        Me.Label16.AutoSize = True
        Me.cboidmaterial.Location = New System.Drawing.Point(170, 76)
        Me.cboidmaterial.Size = New System.Drawing.Size(150, 21)
        Me.Label98.Location = New System.Drawing.Point(330, 76)
        Me.Label98.AutoSize = True
        Me.txtdescricao.Location = New System.Drawing.Point(490, 76)
        Me.txtdescricao.Size = New System.Drawing.Size(150, 20)
        Me.Label3.Location = New System.Drawing.Point(650, 76)
        Me.Label3.AutoSize = True
        Me.cboidleiaute.Location = New System.Drawing.Point(810, 76)
        Me.cboidleiaute.Size = New System.Drawing.Size(150, 21)
        Me.cboidmedicamento.Location = New System.Drawing.Point(10, 104)
        Me.cboidmedicamento.Size = New System.Drawing.Size(150, 21)
        Me.Label17.Location = New System.Drawing.Point(170, 104)
        Me.Label17.AutoSize = True
        Me.txtinterferentes.Location = New System.Drawing.Point(330, 104)
        Me.txtinterferentes.Size = New System.Drawing.Size(150, 20)
        Me.Label15.Location = New System.Drawing.Point(490, 104)
        Me.Label15.AutoSize = True
        Me.txtarmazenamento.Location = New System.Drawing.Point(650, 104)
        Me.txtarmazenamento.Size = New System.Drawing.Size(150, 20)
        Me.Label14.Location = New System.Drawing.Point(10, 132)
        Me.Label14.AutoSize = True
        Me.txtvolumelaboratorial.Location = New System.Drawing.Point(170, 132)
        Me.txtvolumelaboratorial.Size = New System.Drawing.Size(150, 20)
        Me.lblidmedicamento.Location = New System.Drawing.Point(330, 132)
        Me.lblidmedicamento.Size = New System.Drawing.Size(150, 20)
        Me.Label13.Location = New System.Drawing.Point(490, 132)
        Me.Label13.AutoSize = True
        Me.cboletra.Location = New System.Drawing.Point(650, 132)
        Me.cboletra.Size = New System.Drawing.Size(150, 21)
        Me.lstmedicamentos.Location = New System.Drawing.Point(810, 132)
        Me.lstmedicamentos.Size = New System.Drawing.Size(150, 60)
        Me.cmdRemove.Location = New System.Drawing.Point(10, 216)
        Me.cmdRemove.Size = New System.Drawing.Size(110, 24)
        Me.btnAdd.Location = New System.Drawing.Point(170, 216)
        Me.btnAdd.Size = New System.Drawing.Size(110, 24)
        Me.chknaoincrementarlinharef.Location = New System.Drawing.Point(330, 216)
        Me.chknaoincrementarlinharef.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(490, 216)
        Me.Label50.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(650, 216)
        Me.Label49.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(810, 216)
        Me.Label48.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(10, 244)
        Me.Label47.AutoSize = True
        Me.btnOpcoesEdicao.Location = New System.Drawing.Point(170, 244)
        Me.btnOpcoesEdicao.Size = New System.Drawing.Size(110, 24)
        Me.Label51.Location = New System.Drawing.Point(330, 244)
        Me.Label51.AutoSize = True
        Me.btnParciais.Location = New System.Drawing.Point(490, 244)
        Me.btnParciais.Size = New System.Drawing.Size(110, 24)
        Me.chkexamedescritivo.Location = New System.Drawing.Point(650, 244)
        Me.chkexamedescritivo.AutoSize = True
        Me.chkexamecurva.Location = New System.Drawing.Point(810, 244)
        Me.chkexamecurva.AutoSize = True
        Me.chkexamecomposto.Location = New System.Drawing.Point(10, 272)
        Me.chkexamecomposto.AutoSize = True
        Me.chkareacoletaobrigatoria.Location = New System.Drawing.Point(170, 272)
        Me.chkareacoletaobrigatoria.AutoSize = True
        Me.chkdumobrigatorio.Location = New System.Drawing.Point(330, 272)
        Me.chkdumobrigatorio.AutoSize = True
        Me.chkhematocritoobrigatorio.Location = New System.Drawing.Point(490, 272)
        Me.chkhematocritoobrigatorio.AutoSize = True
        Me.chkvolumeamostraobrigatorio.Location = New System.Drawing.Point(650, 272)
        Me.chkvolumeamostraobrigatorio.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(810, 272)
        Me.Label55.AutoSize = True
        Me.chkcpfobrigatorio.Location = New System.Drawing.Point(10, 300)
        Me.chkcpfobrigatorio.AutoSize = True
        Me.chkalturaobrigatoria.Location = New System.Drawing.Point(170, 300)
        Me.chkalturaobrigatoria.AutoSize = True
        Me.chkpesoobrigatorio.Location = New System.Drawing.Point(330, 300)
        Me.chkpesoobrigatorio.AutoSize = True
        Me.chksexoobrigatorio.Location = New System.Drawing.Point(490, 300)
        Me.chksexoobrigatorio.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(650, 300)
        Me.Label56.AutoSize = True
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Height = 398
        '
        'txtobservacaocoleta
        '
        Me.txtobservacaocoleta.Name = "txtobservacaocoleta"
        '
        'Label5
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "notaderodape:"
        '
        'Label4
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "tipoleiaute:"
        '
        'txtnotaderodape
        '
        Me.txtnotaderodape.Name = "txtnotaderodape"
        '
        'cbotipoleiaute
        '
        Me.cbotipoleiaute.Name = "cbotipoleiaute"
        Me.cbotipoleiaute.Items.AddRange(New Object() {"Padrão", "Folha", "Genérico"})
        '
        'Label2
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "modelo:"
        '
        'cbomodelo
        '
        Me.cbomodelo.Name = "cbomodelo"
        Me.cbomodelo.Items.AddRange(New Object() {"0", "1", "2"})
        '
        'Label1
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "idmetodologia:"
        '
        'lblIdexamelaudo
        '
        Me.lblIdexamelaudo.Name = "lblIdexamelaudo"
        Me.lblIdexamelaudo.Text = ""
        Me.lblIdexamelaudo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'lblidmetodologia
        '
        Me.lblidmetodologia.Name = "lblidmetodologia"
        Me.lblidmetodologia.Text = ""
        Me.lblidmetodologia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'cboidmetodologia
        '
        Me.cboidmetodologia.Name = "cboidmetodologia"
        '
        'Label16
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "idmaterial:"
        '
        'lblidmaterial
        '
        Me.lblidmaterial.Name = "lblidmaterial"
        Me.lblidmaterial.Text = ""
        Me.lblidmaterial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'cboidmaterial
        '
        Me.cboidmaterial.Name = "cboidmaterial"
        '
        'Label98
        '
        Me.Label98.Name = "Label98"
        Me.Label98.Text = "descricao:"
        '
        'Label3
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "idleiaute:"
        '
        'txtdescricao
        '
        Me.txtdescricao.Name = "txtdescricao"
        '
        'TabPage2
        '
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Propriedades"
        Me.TabPage2.AutoScroll = True
        Me.TabPage2.Controls.Add(Me.TabControl2)
        Me.TabPage2.Controls.Add(Me.SplitContainer1)
        '
        'lblidexame
        '
        Me.lblidexame.Name = "lblidexame"
        Me.lblidexame.Text = ""
        Me.lblidexame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'chkagrupar
        '
        Me.chkagrupar.Name = "chkagrupar"
        Me.chkagrupar.Text = "agrupar"
        '
        'chkativo
        '
        Me.chkativo.Name = "chkativo"
        Me.chkativo.Text = "ativo"
        '
        'TabControl2
        '
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabControl2.Height = 430
        '
        'TabPage4
        '
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Text = "Propriedade"
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        '
        'GroupBox3
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.mskcoluna)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.mskordemimpressao)
        Me.GroupBox3.Controls.Add(Me.cboalinhamentoformula)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.chkfonteformulasublinhado)
        Me.GroupBox3.Controls.Add(Me.chkfonteformulaitalico)
        Me.GroupBox3.Controls.Add(Me.chkfonteformulanegrito)
        Me.GroupBox3.Controls.Add(Me.cboalinhamentodado)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.chkfontedadosublinhado)
        Me.GroupBox3.Controls.Add(Me.chkfontedadoitalico)
        Me.GroupBox3.Controls.Add(Me.chkfontedadonegrito)
        Me.GroupBox3.Controls.Add(Me.cboalinhamentodescricao)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.chkfontedescricaosublinhado)
        Me.GroupBox3.Controls.Add(Me.chkfontedescricaoitalico)
        Me.GroupBox3.Controls.Add(Me.chkfontedescricaonegrito)
        Me.GroupBox3.Controls.Add(Me.lblidunidaderesultformula)
        Me.GroupBox3.Controls.Add(Me.cboidunidade)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.lblidunidadedadopadrao)
        Me.GroupBox3.Controls.Add(Me.cboidunidaderesultformula)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.Label32)
        Me.GroupBox3.Controls.Add(Me.txtformula)
        Me.GroupBox3.Controls.Add(Me.chkusaformula)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.txtmsgerroformatoerrado)
        Me.GroupBox3.Controls.Add(Me.Label34)
        Me.GroupBox3.Controls.Add(Me.txtmsgerrodadoembranco)
        Me.GroupBox3.Controls.Add(Me.lblidunidade)
        Me.GroupBox3.Controls.Add(Me.cboidunidadedadopadrao)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.txtdadopadrao)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.msktamanho)
        Me.GroupBox3.Controls.Add(Me.cbotipodado)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.cbotipo)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.chkpermitetextocodificado)
        Me.GroupBox3.Controls.Add(Me.chkobrigatorio)
        Me.GroupBox3.Controls.Add(Me.chkeditar)
        Me.GroupBox3.Controls.Add(Me.chkimprimir)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.txtdescricaoProp)
        Me.GroupBox3.Controls.Add(Me.lblidexamelaudopropriedade)
        Me.GroupBox3.Controls.Add(Me.btnFormula)
        Me.GroupBox3.Controls.Add(Me.btnRemover)
        Me.GroupBox3.Controls.Add(Me.btnGravar)
        Me.GroupBox3.Controls.Add(Me.cmdAdd)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Button3)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.msklinha)
        Me.GroupBox3.Controls.Add(Me.btnReferencias)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.mskcolunavlreferencia)
        Me.GroupBox3.Controls.Add(Me.chkmostraredicao)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtrotuloedicao)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Button4)
        Me.GroupBox3.Controls.Add(Me.lblIdexamelaudoImp)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.msktamanhofontedescricao)
        Me.GroupBox3.Controls.Add(Me.msktamanhofontedado)
        Me.GroupBox3.Controls.Add(Me.msktamanhofonteref)
        Me.GroupBox3.Controls.Add(Me.Button5)
        Me.GroupBox3.Controls.Add(Me.Button6)
        Me.GroupBox3.Controls.Add(Me.chkAtualizar)
        Me.GroupBox3.Controls.Add(Me.CheckBox1)
        Me.GroupBox3.Controls.Add(Me.txtAbrev)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.chkGrafico)
        Me.GroupBox3.Controls.Add(Me.btnGenerico)
        Me.GroupBox3.Controls.Add(Me.LabelDadoDigitado)
        Me.GroupBox3.Controls.Add(Me.LabelRotulo)
        Me.GroupBox3.Controls.Add(Me.btnUp)
        Me.GroupBox3.Controls.Add(Me.btnDown)
        Me.GroupBox3.Controls.Add(Me.btnInsert)
        Me.GroupBox3.Controls.Add(Me.BtnEsquerda)
        Me.GroupBox3.Controls.Add(Me.btnDireita)
        Me.GroupBox3.Controls.Add(Me.chkRevelar)
        Me.GroupBox3.Controls.Add(Me.btnRemove)
        Me.GroupBox3.Controls.Add(Me.cboalinhamentoref)
        Me.GroupBox3.Controls.Add(Me.btnfontedescricaocor)
        Me.GroupBox3.Controls.Add(Me.btnfonteformulacor)
        Me.GroupBox3.Controls.Add(Me.btnfontedadocor)
        Me.GroupBox3.Controls.Add(Me.btnfonteformula)
        Me.GroupBox3.Controls.Add(Me.btnfontedado)
        Me.GroupBox3.Controls.Add(Me.btnfontedescricao)
        Me.GroupBox3.Controls.Add(Me.lblnf1)
        Me.GroupBox3.Controls.Add(Me.lblnf3)
        Me.GroupBox3.Controls.Add(Me.lblnf2)
        Me.GroupBox3.Controls.Add(Me.chkfontereferenciasublinhado)
        Me.GroupBox3.Controls.Add(Me.chkfontereferenciaitalico)
        Me.GroupBox3.Controls.Add(Me.chkfontereferencianegrito)
        Me.GroupBox3.Controls.Add(Me.btnfontereferencia)
        Me.GroupBox3.Controls.Add(Me.btnfontereferenciacor)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.btnformatar)
        Me.Label23.Location = New System.Drawing.Point(10, 20)
        Me.Label23.AutoSize = True
        Me.mskcoluna.Location = New System.Drawing.Point(170, 20)
        Me.mskcoluna.Size = New System.Drawing.Size(150, 20)
        Me.Label24.Location = New System.Drawing.Point(330, 20)
        Me.Label24.AutoSize = True
        Me.mskordemimpressao.Location = New System.Drawing.Point(490, 20)
        Me.mskordemimpressao.Size = New System.Drawing.Size(150, 20)
        Me.cboalinhamentoformula.Location = New System.Drawing.Point(650, 20)
        Me.cboalinhamentoformula.Size = New System.Drawing.Size(150, 21)
        Me.chkfonteformulasublinhado.Location = New System.Drawing.Point(810, 20)
        Me.chkfonteformulasublinhado.AutoSize = True
        Me.chkfonteformulaitalico.Location = New System.Drawing.Point(10, 48)
        Me.chkfonteformulaitalico.AutoSize = True
        Me.chkfonteformulanegrito.Location = New System.Drawing.Point(170, 48)
        Me.chkfonteformulanegrito.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(330, 48)
        Me.Label25.AutoSize = True
        Me.cboalinhamentodado.Location = New System.Drawing.Point(490, 48)
        Me.cboalinhamentodado.Size = New System.Drawing.Size(150, 21)
        Me.chkfontedadosublinhado.Location = New System.Drawing.Point(650, 48)
        Me.chkfontedadosublinhado.AutoSize = True
        Me.chkfontedadoitalico.Location = New System.Drawing.Point(810, 48)
        Me.chkfontedadoitalico.AutoSize = True
        Me.chkfontedadonegrito.Location = New System.Drawing.Point(10, 76)
        Me.chkfontedadonegrito.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(170, 76)
        Me.Label26.AutoSize = True
        Me.cboalinhamentodescricao.Location = New System.Drawing.Point(330, 76)
        Me.cboalinhamentodescricao.Size = New System.Drawing.Size(150, 21)
        Me.chkfontedescricaosublinhado.Location = New System.Drawing.Point(490, 76)
        Me.chkfontedescricaosublinhado.AutoSize = True
        Me.chkfontedescricaoitalico.Location = New System.Drawing.Point(650, 76)
        Me.chkfontedescricaoitalico.AutoSize = True
        Me.chkfontedescricaonegrito.Location = New System.Drawing.Point(810, 76)
        Me.chkfontedescricaonegrito.AutoSize = True
        Me.lblidunidaderesultformula.Location = New System.Drawing.Point(10, 104)
        Me.lblidunidaderesultformula.Size = New System.Drawing.Size(150, 20)
        Me.Label27.Location = New System.Drawing.Point(170, 104)
        Me.Label27.AutoSize = True
        Me.cboidunidade.Location = New System.Drawing.Point(330, 104)
        Me.cboidunidade.Size = New System.Drawing.Size(150, 21)
        Me.lblidunidadedadopadrao.Location = New System.Drawing.Point(490, 104)
        Me.lblidunidadedadopadrao.Size = New System.Drawing.Size(150, 20)
        Me.Label29.Location = New System.Drawing.Point(650, 104)
        Me.Label29.AutoSize = True
        Me.cboidunidaderesultformula.Location = New System.Drawing.Point(810, 104)
        Me.cboidunidaderesultformula.Size = New System.Drawing.Size(150, 21)
        Me.Label31.Location = New System.Drawing.Point(10, 132)
        Me.Label31.AutoSize = True
        Me.txtformula.Location = New System.Drawing.Point(170, 132)
        Me.txtformula.Size = New System.Drawing.Size(150, 20)
        Me.chkusaformula.Location = New System.Drawing.Point(330, 132)
        Me.chkusaformula.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(490, 132)
        Me.Label32.AutoSize = True
        Me.txtmsgerroformatoerrado.Location = New System.Drawing.Point(650, 132)
        Me.txtmsgerroformatoerrado.Size = New System.Drawing.Size(150, 20)
        Me.Label33.Location = New System.Drawing.Point(10, 160)
        Me.Label33.AutoSize = True
        Me.txtmsgerrodadoembranco.Location = New System.Drawing.Point(170, 160)
        Me.txtmsgerrodadoembranco.Size = New System.Drawing.Size(150, 20)
        Me.lblidunidade.Location = New System.Drawing.Point(330, 160)
        Me.lblidunidade.Size = New System.Drawing.Size(150, 20)
        Me.Label34.Location = New System.Drawing.Point(490, 160)
        Me.Label34.AutoSize = True
        Me.cboidunidadedadopadrao.Location = New System.Drawing.Point(650, 160)
        Me.cboidunidadedadopadrao.Size = New System.Drawing.Size(150, 21)
        Me.Label36.Location = New System.Drawing.Point(10, 188)
        Me.Label36.AutoSize = True
        Me.txtdadopadrao.Location = New System.Drawing.Point(170, 188)
        Me.txtdadopadrao.Size = New System.Drawing.Size(150, 20)
        Me.Label37.Location = New System.Drawing.Point(330, 188)
        Me.Label37.AutoSize = True
        Me.msktamanho.Location = New System.Drawing.Point(490, 188)
        Me.msktamanho.Size = New System.Drawing.Size(150, 20)
        Me.Label38.Location = New System.Drawing.Point(650, 188)
        Me.Label38.AutoSize = True
        Me.cbotipodado.Location = New System.Drawing.Point(810, 188)
        Me.cbotipodado.Size = New System.Drawing.Size(150, 21)
        Me.Label39.Location = New System.Drawing.Point(10, 216)
        Me.Label39.AutoSize = True
        Me.cbotipo.Location = New System.Drawing.Point(170, 216)
        Me.cbotipo.Size = New System.Drawing.Size(150, 21)
        Me.chkpermitetextocodificado.Location = New System.Drawing.Point(330, 216)
        Me.chkpermitetextocodificado.AutoSize = True
        Me.chkobrigatorio.Location = New System.Drawing.Point(490, 216)
        Me.chkobrigatorio.AutoSize = True
        Me.chkeditar.Location = New System.Drawing.Point(650, 216)
        Me.chkeditar.AutoSize = True
        Me.chkimprimir.Location = New System.Drawing.Point(810, 216)
        Me.chkimprimir.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(10, 244)
        Me.Label40.AutoSize = True
        Me.txtdescricaoProp.Location = New System.Drawing.Point(170, 244)
        Me.txtdescricaoProp.Size = New System.Drawing.Size(150, 20)
        Me.lblidexamelaudopropriedade.Location = New System.Drawing.Point(330, 244)
        Me.lblidexamelaudopropriedade.Size = New System.Drawing.Size(150, 20)
        Me.btnFormula.Location = New System.Drawing.Point(490, 244)
        Me.btnFormula.Size = New System.Drawing.Size(110, 24)
        Me.btnRemover.Location = New System.Drawing.Point(650, 244)
        Me.btnRemover.Size = New System.Drawing.Size(110, 24)
        Me.btnGravar.Location = New System.Drawing.Point(810, 244)
        Me.btnGravar.Size = New System.Drawing.Size(110, 24)
        Me.cmdAdd.Location = New System.Drawing.Point(10, 272)
        Me.cmdAdd.Size = New System.Drawing.Size(110, 24)
        Me.Button1.Location = New System.Drawing.Point(170, 272)
        Me.Button1.Size = New System.Drawing.Size(110, 24)
        Me.Button2.Location = New System.Drawing.Point(330, 272)
        Me.Button2.Size = New System.Drawing.Size(110, 24)
        Me.Button3.Location = New System.Drawing.Point(490, 272)
        Me.Button3.Size = New System.Drawing.Size(110, 24)
        Me.Label41.Location = New System.Drawing.Point(650, 272)
        Me.Label41.AutoSize = True
        Me.msklinha.Location = New System.Drawing.Point(810, 272)
        Me.msklinha.Size = New System.Drawing.Size(150, 20)
        Me.btnReferencias.Location = New System.Drawing.Point(10, 300)
        Me.btnReferencias.Size = New System.Drawing.Size(110, 24)
        Me.Label6.Location = New System.Drawing.Point(170, 300)
        Me.Label6.AutoSize = True
        Me.mskcolunavlreferencia.Location = New System.Drawing.Point(330, 300)
        Me.mskcolunavlreferencia.Size = New System.Drawing.Size(150, 20)
        Me.chkmostraredicao.Location = New System.Drawing.Point(490, 300)
        Me.chkmostraredicao.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(650, 300)
        Me.Label7.AutoSize = True
        Me.txtrotuloedicao.Location = New System.Drawing.Point(810, 300)
        Me.txtrotuloedicao.Size = New System.Drawing.Size(150, 20)
        Me.Button4.Location = New System.Drawing.Point(10, 328)
        Me.Button4.Size = New System.Drawing.Size(110, 24)
        Me.lblIdexamelaudoImp.Location = New System.Drawing.Point(170, 328)
        Me.lblIdexamelaudoImp.Size = New System.Drawing.Size(150, 20)
        Me.Label8.Location = New System.Drawing.Point(330, 328)
        Me.Label8.AutoSize = True
        Me.msktamanhofontedescricao.Location = New System.Drawing.Point(490, 328)
        Me.msktamanhofontedescricao.Size = New System.Drawing.Size(150, 20)
        Me.Label9.Location = New System.Drawing.Point(650, 328)
        Me.Label9.AutoSize = True
        Me.msktamanhofontedado.Location = New System.Drawing.Point(810, 328)
        Me.msktamanhofontedado.Size = New System.Drawing.Size(150, 20)
        Me.Label10.Location = New System.Drawing.Point(10, 356)
        Me.Label10.AutoSize = True
        Me.msktamanhofonteref.Location = New System.Drawing.Point(170, 356)
        Me.msktamanhofonteref.Size = New System.Drawing.Size(150, 20)
        Me.Button5.Location = New System.Drawing.Point(330, 356)
        Me.Button5.Size = New System.Drawing.Size(110, 24)
        Me.Button6.Location = New System.Drawing.Point(490, 356)
        Me.Button6.Size = New System.Drawing.Size(110, 24)
        Me.chkAtualizar.Location = New System.Drawing.Point(650, 356)
        Me.chkAtualizar.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(810, 356)
        Me.CheckBox1.AutoSize = True
        Me.txtAbrev.Location = New System.Drawing.Point(10, 384)
        Me.txtAbrev.Size = New System.Drawing.Size(150, 20)
        Me.chkGrafico.Location = New System.Drawing.Point(170, 384)
        Me.chkGrafico.AutoSize = True
        Me.btnGenerico.Location = New System.Drawing.Point(330, 384)
        Me.btnGenerico.Size = New System.Drawing.Size(110, 24)
        Me.LabelDadoDigitado.Location = New System.Drawing.Point(490, 384)
        Me.LabelDadoDigitado.AutoSize = True
        Me.LabelRotulo.Location = New System.Drawing.Point(650, 384)
        Me.LabelRotulo.AutoSize = True
        Me.btnUp.Location = New System.Drawing.Point(810, 384)
        Me.btnUp.Size = New System.Drawing.Size(110, 24)
        Me.btnDown.Location = New System.Drawing.Point(10, 412)
        Me.btnDown.Size = New System.Drawing.Size(110, 24)
        Me.btnInsert.Location = New System.Drawing.Point(170, 412)
        Me.btnInsert.Size = New System.Drawing.Size(110, 24)
        Me.BtnEsquerda.Location = New System.Drawing.Point(330, 412)
        Me.BtnEsquerda.Size = New System.Drawing.Size(110, 24)
        Me.btnDireita.Location = New System.Drawing.Point(490, 412)
        Me.btnDireita.Size = New System.Drawing.Size(110, 24)
        Me.chkRevelar.Location = New System.Drawing.Point(650, 412)
        Me.chkRevelar.AutoSize = True
        Me.btnRemove.Location = New System.Drawing.Point(810, 412)
        Me.btnRemove.Size = New System.Drawing.Size(110, 24)
        Me.Label18.Location = New System.Drawing.Point(10, 440)
        Me.Label18.AutoSize = True
        Me.cboalinhamentoref.Location = New System.Drawing.Point(170, 440)
        Me.cboalinhamentoref.Size = New System.Drawing.Size(150, 21)
        Me.btnfontedescricaocor.Location = New System.Drawing.Point(330, 440)
        Me.btnfontedescricaocor.Size = New System.Drawing.Size(110, 24)
        Me.btnfonteformulacor.Location = New System.Drawing.Point(490, 440)
        Me.btnfonteformulacor.Size = New System.Drawing.Size(110, 24)
        Me.btnfontedadocor.Location = New System.Drawing.Point(650, 440)
        Me.btnfontedadocor.Size = New System.Drawing.Size(110, 24)
        Me.btnfonteformula.Location = New System.Drawing.Point(810, 440)
        Me.btnfonteformula.Size = New System.Drawing.Size(110, 24)
        Me.btnfontedado.Location = New System.Drawing.Point(10, 468)
        Me.btnfontedado.Size = New System.Drawing.Size(110, 24)
        Me.btnfontedescricao.Location = New System.Drawing.Point(170, 468)
        Me.btnfontedescricao.Size = New System.Drawing.Size(110, 24)
        Me.lblnf1.Location = New System.Drawing.Point(330, 468)
        Me.lblnf1.Size = New System.Drawing.Size(150, 20)
        Me.lblnf3.Location = New System.Drawing.Point(490, 468)
        Me.lblnf3.Size = New System.Drawing.Size(150, 20)
        Me.lblnf2.Location = New System.Drawing.Point(650, 468)
        Me.lblnf2.Size = New System.Drawing.Size(150, 20)
        Me.chkfontereferenciasublinhado.Location = New System.Drawing.Point(810, 468)
        Me.chkfontereferenciasublinhado.AutoSize = True
        Me.chkfontereferenciaitalico.Location = New System.Drawing.Point(10, 496)
        Me.chkfontereferenciaitalico.AutoSize = True
        Me.chkfontereferencianegrito.Location = New System.Drawing.Point(170, 496)
        Me.chkfontereferencianegrito.AutoSize = True
        Me.btnfontereferencia.Location = New System.Drawing.Point(330, 496)
        Me.btnfontereferencia.Size = New System.Drawing.Size(110, 24)
        Me.btnfontereferenciacor.Location = New System.Drawing.Point(490, 496)
        Me.btnfontereferenciacor.Size = New System.Drawing.Size(110, 24)
        Me.Label11.Location = New System.Drawing.Point(650, 496)
        Me.Label11.AutoSize = True
        Me.btnformatar.Location = New System.Drawing.Point(810, 496)
        Me.btnformatar.Size = New System.Drawing.Size(110, 24)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox3.Height = 534
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.None
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Size = New System.Drawing.Size(980, 534)
        '
        'Label23
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "coluna:"
        '
        'mskcoluna
        '
        Me.mskcoluna.Name = "mskcoluna"
        '
        'Label24
        '
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "ordemimpressao:"
        '
        'mskordemimpressao
        '
        Me.mskordemimpressao.Name = "mskordemimpressao"
        '
        'cboalinhamentoformula
        '
        Me.cboalinhamentoformula.Name = "cboalinhamentoformula"
        Me.cboalinhamentoformula.Items.AddRange(New Object() {"Centralizado", "Direita", "Esquerda"})
        '
        'Label25
        '
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "alinhamentodado:"
        '
        'chkfonteformulasublinhado
        '
        Me.chkfonteformulasublinhado.Name = "chkfonteformulasublinhado"
        Me.chkfonteformulasublinhado.Text = "fonteformulasublinhado"
        '
        'chkfonteformulaitalico
        '
        Me.chkfonteformulaitalico.Name = "chkfonteformulaitalico"
        Me.chkfonteformulaitalico.Text = "fonteformulaitalico"
        '
        'chkfonteformulanegrito
        '
        Me.chkfonteformulanegrito.Name = "chkfonteformulanegrito"
        Me.chkfonteformulanegrito.Text = "fonteformulanegrito"
        '
        'cboalinhamentodado
        '
        Me.cboalinhamentodado.Name = "cboalinhamentodado"
        Me.cboalinhamentodado.Items.AddRange(New Object() {"Centralizado", "Direita", "Esquerda"})
        '
        'Label26
        '
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "alinhamentodescricao:"
        '
        'chkfontedadosublinhado
        '
        Me.chkfontedadosublinhado.Name = "chkfontedadosublinhado"
        Me.chkfontedadosublinhado.Text = "fontedadosublinhado"
        '
        'chkfontedadoitalico
        '
        Me.chkfontedadoitalico.Name = "chkfontedadoitalico"
        Me.chkfontedadoitalico.Text = "fontedadoitalico"
        '
        'chkfontedadonegrito
        '
        Me.chkfontedadonegrito.Name = "chkfontedadonegrito"
        Me.chkfontedadonegrito.Text = "fontedadonegrito"
        '
        'cboalinhamentodescricao
        '
        Me.cboalinhamentodescricao.Name = "cboalinhamentodescricao"
        Me.cboalinhamentodescricao.Items.AddRange(New Object() {"Centralizado", "Direita", "Esquerda"})
        '
        'Label27
        '
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "idunidade:"
        '
        'chkfontedescricaosublinhado
        '
        Me.chkfontedescricaosublinhado.Name = "chkfontedescricaosublinhado"
        Me.chkfontedescricaosublinhado.Text = "fontedescricaosublinhado"
        '
        'chkfontedescricaoitalico
        '
        Me.chkfontedescricaoitalico.Name = "chkfontedescricaoitalico"
        Me.chkfontedescricaoitalico.Text = "fontedescricaoitalico"
        '
        'chkfontedescricaonegrito
        '
        Me.chkfontedescricaonegrito.Name = "chkfontedescricaonegrito"
        Me.chkfontedescricaonegrito.Text = "fontedescricaonegrito"
        '
        'lblidunidaderesultformula
        '
        Me.lblidunidaderesultformula.Name = "lblidunidaderesultformula"
        Me.lblidunidaderesultformula.Text = ""
        Me.lblidunidaderesultformula.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'cboidunidade
        '
        Me.cboidunidade.Name = "cboidunidade"
        '
        'Label29
        '
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "idunidaderesultformula:"
        '
        'lblidunidadedadopadrao
        '
        Me.lblidunidadedadopadrao.Name = "lblidunidadedadopadrao"
        Me.lblidunidadedadopadrao.Text = ""
        Me.lblidunidadedadopadrao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'cboidunidaderesultformula
        '
        Me.cboidunidaderesultformula.Name = "cboidunidaderesultformula"
        '
        'Label31
        '
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "formula:"
        '
        'Label32
        '
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "msgerroformatoerrado:"
        '
        'txtformula
        '
        Me.txtformula.Name = "txtformula"
        '
        'chkusaformula
        '
        Me.chkusaformula.Name = "chkusaformula"
        Me.chkusaformula.Text = "usaformula"
        '
        'Label33
        '
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "msgerrodadoembranco:"
        '
        'txtmsgerroformatoerrado
        '
        Me.txtmsgerroformatoerrado.Name = "txtmsgerroformatoerrado"
        '
        'Label34
        '
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "idunidadedadopadrao:"
        '
        'txtmsgerrodadoembranco
        '
        Me.txtmsgerrodadoembranco.Name = "txtmsgerrodadoembranco"
        '
        'lblidunidade
        '
        Me.lblidunidade.Name = "lblidunidade"
        Me.lblidunidade.Text = ""
        Me.lblidunidade.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'cboidunidadedadopadrao
        '
        Me.cboidunidadedadopadrao.Name = "cboidunidadedadopadrao"
        '
        'Label36
        '
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "dadopadrao:"
        '
        'Label37
        '
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "tamanho:"
        '
        'txtdadopadrao
        '
        Me.txtdadopadrao.Name = "txtdadopadrao"
        '
        'Label38
        '
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "tipodado:"
        '
        'msktamanho
        '
        Me.msktamanho.Name = "msktamanho"
        '
        'cbotipodado
        '
        Me.cbotipodado.Name = "cbotipodado"
        Me.cbotipodado.Items.AddRange(New Object() {"0", "1", "2", "3"})
        '
        'Label39
        '
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "tipo:"
        '
        'cbotipo
        '
        Me.cbotipo.Name = "cbotipo"
        Me.cbotipo.Items.AddRange(New Object() {"0 - Títulos", "1 - Campo", "2 - Observação", "3", "4", "5 - Técnica", "6", "7", "8", "9", "10", "11 - Labels editáveis", "12"})
        '
        'Label40
        '
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "descricaoProp:"
        '
        'chkpermitetextocodificado
        '
        Me.chkpermitetextocodificado.Name = "chkpermitetextocodificado"
        Me.chkpermitetextocodificado.Text = "permitetextocodificado"
        '
        'chkobrigatorio
        '
        Me.chkobrigatorio.Name = "chkobrigatorio"
        Me.chkobrigatorio.Text = "obrigatorio"
        '
        'chkeditar
        '
        Me.chkeditar.Name = "chkeditar"
        Me.chkeditar.Text = "editar"
        '
        'chkimprimir
        '
        Me.chkimprimir.Name = "chkimprimir"
        Me.chkimprimir.Text = "imprimir"
        '
        'Label41
        '
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "linha:"
        '
        'txtdescricaoProp
        '
        Me.txtdescricaoProp.Name = "txtdescricaoProp"
        '
        'TabPage5
        '
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Folha de resultado"
        Me.TabPage5.AutoScroll = True
        Me.TabPage5.Controls.Add(Me.GroupBox5)
        '
        'GroupBox5
        '
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Controls.Add(Me.txtresultadofolha)
        Me.GroupBox5.Controls.Add(Me.ss)
        Me.GroupBox5.Controls.Add(Me.tsBar)
        Me.GroupBox5.Controls.Add(Me.btnQuebrar)
        Me.btnQuebrar.Location = New System.Drawing.Point(10, 20)
        Me.btnQuebrar.Size = New System.Drawing.Size(110, 24)
        Me.GroupBox5.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'txtresultadofolha
        '
        Me.txtresultadofolha.Name = "txtresultadofolha"
        Me.txtresultadofolha.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'lblidexamelaudopropriedade
        '
        Me.lblidexamelaudopropriedade.Name = "lblidexamelaudopropriedade"
        Me.lblidexamelaudopropriedade.Text = ""
        Me.lblidexamelaudopropriedade.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'btnFormula
        '
        Me.btnFormula.Name = "btnFormula"
        Me.btnFormula.Text = "Formula"
        '
        'btnRemover
        '
        Me.btnRemover.Name = "btnRemover"
        Me.btnRemover.Text = "Remover"
        '
        'btnGravar
        '
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Text = "Gravar"
        '
        'cmdAdd
        '
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Text = "Nova"
        '
        'Button1
        '
        Me.Button1.Name = "Button1"
        Me.Button1.Text = "Button1"
        '
        'Button2
        '
        Me.Button2.Name = "Button2"
        Me.Button2.Text = "Button2"
        '
        'dlgVisualiza
        '
        Me.dlgVisualiza.Name = "dlgVisualiza"
        Me.dlgVisualiza.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Dgv1
        '
        Me.Dgv1.Name = "Dgv1"
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idexamepreco, Me.idexamelaudo, Me.ordem, Me.linha, Me.coluna, Me.descrição, Me.colunavlreferencia})
        Me.Dgv1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'Button3
        '
        Me.Button3.Name = "Button3"
        Me.Button3.Text = "Visualizar"
        '
        'Label6
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "colunavlreferencia:"
        '
        'msklinha
        '
        Me.msklinha.Name = "msklinha"
        '
        'btnReferencias
        '
        Me.btnReferencias.Name = "btnReferencias"
        Me.btnReferencias.Text = "Referencias"
        '
        'Label7
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "rotuloedicao:"
        '
        'mskcolunavlreferencia
        '
        Me.mskcolunavlreferencia.Name = "mskcolunavlreferencia"
        '
        'chkmostraredicao
        '
        Me.chkmostraredicao.Name = "chkmostraredicao"
        Me.chkmostraredicao.Text = "mostraredicao"
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "tamanhofontedescricao:"
        '
        'txtrotuloedicao
        '
        Me.txtrotuloedicao.Name = "txtrotuloedicao"
        '
        'cboidleiaute
        '
        Me.cboidleiaute.Name = "cboidleiaute"
        '
        'Label9
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "tamanhofontedado:"
        '
        'Button4
        '
        Me.Button4.Name = "Button4"
        Me.Button4.Text = "Button4"
        '
        'lblIdexamelaudoImp
        '
        Me.lblIdexamelaudoImp.Name = "lblIdexamelaudoImp"
        Me.lblIdexamelaudoImp.Text = ""
        Me.lblIdexamelaudoImp.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'Label10
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "tamanhofonteref:"
        '
        'msktamanhofontedescricao
        '
        Me.msktamanhofontedescricao.Name = "msktamanhofontedescricao"
        '
        'msktamanhofontedado
        '
        Me.msktamanhofontedado.Name = "msktamanhofontedado"
        '
        'msktamanhofonteref
        '
        Me.msktamanhofonteref.Name = "msktamanhofonteref"
        '
        'cboidmedicamento
        '
        Me.cboidmedicamento.Name = "cboidmedicamento"
        '
        'Label17
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "interferentes:"
        '
        'Label15
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "armazenamento:"
        '
        'txtinterferentes
        '
        Me.txtinterferentes.Name = "txtinterferentes"
        '
        'Label14
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "volumelaboratorial:"
        '
        'txtarmazenamento
        '
        Me.txtarmazenamento.Name = "txtarmazenamento"
        '
        'txtvolumelaboratorial
        '
        Me.txtvolumelaboratorial.Name = "txtvolumelaboratorial"
        '
        'Label13
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "letra:"
        '
        'lblidmedicamento
        '
        Me.lblidmedicamento.Name = "lblidmedicamento"
        Me.lblidmedicamento.Text = ""
        Me.lblidmedicamento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'cboletra
        '
        Me.cboletra.Name = "cboletra"
        '
        'lstmedicamentos
        '
        Me.lstmedicamentos.Name = "lstmedicamentos"
        '
        'cmdRemove
        '
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.Text = "-"
        '
        'btnAdd
        '
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Text = "+"
        '
        'btnlog
        '
        Me.btnlog.Name = "btnlog"
        Me.btnlog.Text = "Log"
        '
        'ss
        '
        Me.ss.Name = "ss"
        Me.ss.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssPosition, Me.ssLine, Me.ssTotalChars, Me.ssTotalLines})
        '
        'ssPosition
        '
        Me.ssPosition.Name = "ssPosition"
        Me.ssPosition.Text = "ssPosition"
        '
        'ssLine
        '
        Me.ssLine.Name = "ssLine"
        Me.ssLine.Text = "ssLine"
        '
        'ssTotalChars
        '
        Me.ssTotalChars.Name = "ssTotalChars"
        Me.ssTotalChars.Text = "ssTotalChars"
        '
        'ssTotalLines
        '
        Me.ssTotalLines.Name = "ssTotalLines"
        Me.ssTotalLines.Text = "ssTotalLines"
        '
        'tsBar
        '
        Me.tsBar.Name = "tsBar"
        Me.tsBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsUndo, Me.tsRedo, Me.ToolStripSplitButton1, Me.tsCut, Me.tsCopy, Me.tsPaste, Me.ToolStripSeparator1, Me.tsFont, Me.tsBackColor, Me.tsForecolor, Me.tsImage})
        '
        'tsUndo
        '
        Me.tsUndo.Name = "tsUndo"
        Me.tsUndo.Text = "Undo"
        '
        'tsRedo
        '
        Me.tsRedo.Name = "tsRedo"
        Me.tsRedo.Text = "Redo"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        '
        'tsCut
        '
        Me.tsCut.Name = "tsCut"
        Me.tsCut.Text = "Cut"
        '
        'tsCopy
        '
        Me.tsCopy.Name = "tsCopy"
        Me.tsCopy.Text = "Copy"
        '
        'tsPaste
        '
        Me.tsPaste.Name = "tsPaste"
        Me.tsPaste.Text = "Paste"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'tsFont
        '
        Me.tsFont.Name = "tsFont"
        Me.tsFont.Text = "Font"
        Me.tsFont.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsFontSelected, Me.tsFontEntireDocument})
        '
        'tsFontSelected
        '
        Me.tsFontSelected.Name = "tsFontSelected"
        Me.tsFontSelected.Text = "FontSelected"
        '
        'tsFontEntireDocument
        '
        Me.tsFontEntireDocument.Name = "tsFontEntireDocument"
        Me.tsFontEntireDocument.Text = "FontEntireDocument"
        '
        'tsBackColor
        '
        Me.tsBackColor.Name = "tsBackColor"
        Me.tsBackColor.Text = "BackColor"
        Me.tsBackColor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBackcolorSelected, Me.tsBackcolorEntire})
        '
        'tsBackcolorSelected
        '
        Me.tsBackcolorSelected.Name = "tsBackcolorSelected"
        Me.tsBackcolorSelected.Text = "BackcolorSelected"
        '
        'tsBackcolorEntire
        '
        Me.tsBackcolorEntire.Name = "tsBackcolorEntire"
        Me.tsBackcolorEntire.Text = "BackcolorEntire"
        '
        'tsForecolor
        '
        Me.tsForecolor.Name = "tsForecolor"
        Me.tsForecolor.Text = "Forecolor"
        Me.tsForecolor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsForecolorSelected, Me.tsForecolorEntire})
        '
        'tsForecolorSelected
        '
        Me.tsForecolorSelected.Name = "tsForecolorSelected"
        Me.tsForecolorSelected.Text = "ForecolorSelected"
        '
        'tsForecolorEntire
        '
        Me.tsForecolorEntire.Name = "tsForecolorEntire"
        Me.tsForecolorEntire.Text = "ForecolorEntire"
        '
        'Button5
        '
        Me.Button5.Name = "Button5"
        Me.Button5.Text = "Button5"
        '
        'Button6
        '
        Me.Button6.Name = "Button6"
        Me.Button6.Text = "Button6"
        '
        'chkAtualizar
        '
        Me.chkAtualizar.Name = "chkAtualizar"
        Me.chkAtualizar.Text = "Atualizar"
        '
        'CheckBox1
        '
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Text = "CheckBox1"
        '
        'txtAbrev
        '
        Me.txtAbrev.Name = "txtAbrev"
        '
        'Label18
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "alinhamentoref:"
        '
        'Chart1
        '
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Chart1.Height = 150
        Me.Chart1.Visible = False
        '
        'chkGrafico
        '
        Me.chkGrafico.Name = "chkGrafico"
        Me.chkGrafico.Text = "Grafico"
        '
        'btnGenerico
        '
        Me.btnGenerico.Name = "btnGenerico"
        Me.btnGenerico.Text = "Generico"
        '
        'idexamepreco
        '
        Me.idexamepreco.Name = "idexamepreco"
        Me.idexamepreco.HeaderText = "idexamepreco"
        '
        'idexamelaudo
        '
        Me.idexamelaudo.Name = "idexamelaudo"
        Me.idexamelaudo.HeaderText = "idexamelaudo"
        '
        'ordem
        '
        Me.ordem.Name = "ordem"
        Me.ordem.HeaderText = "ordem"
        '
        'linha
        '
        Me.linha.Name = "linha"
        Me.linha.HeaderText = "linha"
        '
        'coluna
        '
        Me.coluna.Name = "coluna"
        Me.coluna.HeaderText = "coluna"
        '
        'descrição
        '
        Me.descrição.Name = "descrição"
        Me.descrição.HeaderText = "descrição"
        '
        'colunavlreferencia
        '
        Me.colunavlreferencia.Name = "colunavlreferencia"
        Me.colunavlreferencia.HeaderText = "colunavlreferencia"
        '
        'btnClonar
        '
        Me.btnClonar.Name = "btnClonar"
        Me.btnClonar.Text = "Clonar"
        '
        'LabelDadoDigitado
        '
        Me.LabelDadoDigitado.Name = "LabelDadoDigitado"
        Me.LabelDadoDigitado.Text = ""
        '
        'LabelRotulo
        '
        Me.LabelRotulo.Name = "LabelRotulo"
        Me.LabelRotulo.Text = ""
        '
        'btnUp
        '
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Text = "Subir"
        '
        'btnDown
        '
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Text = "Descer"
        '
        'btnInsert
        '
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Text = "Inserir"
        '
        'BtnEsquerda
        '
        Me.BtnEsquerda.Name = "BtnEsquerda"
        Me.BtnEsquerda.Text = "<"
        '
        'btnDireita
        '
        Me.btnDireita.Name = "btnDireita"
        Me.btnDireita.Text = ">"
        '
        'chkRevelar
        '
        Me.chkRevelar.Name = "chkRevelar"
        Me.chkRevelar.Text = "Revelar"
        '
        'btnRemove
        '
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Text = "Remove"
        '
        'cboalinhamentoref
        '
        Me.cboalinhamentoref.Name = "cboalinhamentoref"
        Me.cboalinhamentoref.Items.AddRange(New Object() {"Centralizado", "Direita", "Esquerda"})
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer1.Panel1.Controls.Add(Me.Dgv1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dlgVisualiza)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Chart1)
        '
        'chknaoincrementarlinharef
        '
        Me.chknaoincrementarlinharef.Name = "chknaoincrementarlinharef"
        Me.chknaoincrementarlinharef.Text = "naoincrementarlinharef"
        '
        'btnfontedescricaocor
        '
        Me.btnfontedescricaocor.Name = "btnfontedescricaocor"
        Me.btnfontedescricaocor.Text = "fontedescricaocor"
        '
        'btnfonteformulacor
        '
        Me.btnfonteformulacor.Name = "btnfonteformulacor"
        Me.btnfonteformulacor.Text = "fonteformulacor"
        '
        'btnfontedadocor
        '
        Me.btnfontedadocor.Name = "btnfontedadocor"
        Me.btnfontedadocor.Text = "fontedadocor"
        '
        'btnfonteformula
        '
        Me.btnfonteformula.Name = "btnfonteformula"
        Me.btnfonteformula.Text = "fonteformula"
        '
        'btnfontedado
        '
        Me.btnfontedado.Name = "btnfontedado"
        Me.btnfontedado.Text = "fontedado"
        '
        'btnfontedescricao
        '
        Me.btnfontedescricao.Name = "btnfontedescricao"
        Me.btnfontedescricao.Text = "fontedescricao"
        '
        'lblnf1
        '
        Me.lblnf1.Name = "lblnf1"
        Me.lblnf1.Text = ""
        Me.lblnf1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'lblnf3
        '
        Me.lblnf3.Name = "lblnf3"
        Me.lblnf3.Text = ""
        Me.lblnf3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'lblnf2
        '
        Me.lblnf2.Name = "lblnf2"
        Me.lblnf2.Text = ""
        Me.lblnf2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'chkfontereferenciasublinhado
        '
        Me.chkfontereferenciasublinhado.Name = "chkfontereferenciasublinhado"
        Me.chkfontereferenciasublinhado.Text = "fontereferenciasublinhado"
        '
        'chkfontereferenciaitalico
        '
        Me.chkfontereferenciaitalico.Name = "chkfontereferenciaitalico"
        Me.chkfontereferenciaitalico.Text = "fontereferenciaitalico"
        '
        'chkfontereferencianegrito
        '
        Me.chkfontereferencianegrito.Name = "chkfontereferencianegrito"
        Me.chkfontereferencianegrito.Text = "fontereferencianegrito"
        '
        'btnfontereferencia
        '
        Me.btnfontereferencia.Name = "btnfontereferencia"
        Me.btnfontereferencia.Text = "fontereferencia"
        '
        'btnfontereferenciacor
        '
        Me.btnfontereferenciacor.Name = "btnfontereferenciacor"
        Me.btnfontereferenciacor.Text = "fontereferenciacor"
        '
        'Label11
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Text = ""
        '
        'btnformatar
        '
        Me.btnformatar.Name = "btnformatar"
        Me.btnformatar.Text = "formatar"
        '
        'tsImage
        '
        Me.tsImage.Name = "tsImage"
        Me.tsImage.Text = "Image"
        '
        'TabPage3
        '
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Integração"
        Me.TabPage3.AutoScroll = True
        Me.TabPage3.Controls.Add(Me.dgvtbintegracaoresultadospropriedades)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        '
        'cboidintegracaoresultado
        '
        Me.cboidintegracaoresultado.Name = "cboidintegracaoresultado"
        '
        'Label12
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "orientacaodado:"
        '
        'dgvtbintegracaoresultadospropriedades
        '
        Me.dgvtbintegracaoresultadospropriedades.Name = "dgvtbintegracaoresultadospropriedades"
        Me.dgvtbintegracaoresultadospropriedades.AllowUserToAddRows = False
        Me.dgvtbintegracaoresultadospropriedades.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idintegracaoresultadopropriedade, Me.idintegracaoresultado, Me.idexamelaudopropriedade, Me.integracao, Me.nomeorigem, Me.orientacaoorigem, Me.propriedadedestino, Me.orientacaodado, Me.localdado, Me.fatormultiplicacao, Me.origemdestino, Me.campoidentificacaoexame, Me.incremcolunaposnome_resultado, Me.incremcolunaposnome_unidade, Me.incremcolunaposnome_referencia, Me.incremcolunaposnome_metodo})
        Me.dgvtbintegracaoresultadospropriedades.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvtbintegracaoresultadospropriedades.Height = 200
        '
        'cboorientacaodado
        '
        Me.cboorientacaodado.Name = "cboorientacaodado"
        Me.cboorientacaodado.Items.AddRange(New Object() {"0", "1"})
        '
        'Label20
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "orientacaoorigem:"
        '
        'cboorientacaoorigem
        '
        Me.cboorientacaoorigem.Name = "cboorientacaoorigem"
        Me.cboorientacaoorigem.Items.AddRange(New Object() {"0", "1"})
        '
        'Label21
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "localdado:"
        '
        'lblidintegracaoresultado
        '
        Me.lblidintegracaoresultado.Name = "lblidintegracaoresultado"
        Me.lblidintegracaoresultado.Text = ""
        Me.lblidintegracaoresultado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'Button9
        '
        Me.Button9.Name = "Button9"
        Me.Button9.Text = "Button9"
        '
        'btnRemovetbintegracaoresultadospropriedades
        '
        Me.btnRemovetbintegracaoresultadospropriedades.Name = "btnRemovetbintegracaoresultadospropriedades"
        Me.btnRemovetbintegracaoresultadospropriedades.Text = "Removetbintegracaoresultadospropriedades"
        '
        'btnSavetbintegracaoresultadospropriedades
        '
        Me.btnSavetbintegracaoresultadospropriedades.Name = "btnSavetbintegracaoresultadospropriedades"
        Me.btnSavetbintegracaoresultadospropriedades.Text = "Savetbintegracaoresultadospropriedades"
        '
        'Label28
        '
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "nomeorigem:"
        '
        'msklocaldado
        '
        Me.msklocaldado.Name = "msklocaldado"
        '
        'Label22
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "idexamelaudopropriedade2:"
        '
        'txtnomeorigem
        '
        Me.txtnomeorigem.Name = "txtnomeorigem"
        '
        'lblidintegracaoresultadopropriedade
        '
        Me.lblidintegracaoresultadopropriedade.Name = "lblidintegracaoresultadopropriedade"
        Me.lblidintegracaoresultadopropriedade.Text = ""
        Me.lblidintegracaoresultadopropriedade.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'lblidexamelaudopropriedade2
        '
        Me.lblidexamelaudopropriedade2.Name = "lblidexamelaudopropriedade2"
        Me.lblidexamelaudopropriedade2.Text = ""
        Me.lblidexamelaudopropriedade2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'btnAddtbintegracaoresultadospropriedades
        '
        Me.btnAddtbintegracaoresultadospropriedades.Name = "btnAddtbintegracaoresultadospropriedades"
        Me.btnAddtbintegracaoresultadospropriedades.Text = "Addtbintegracaoresultadospropriedades"
        '
        'Label30
        '
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "fatormultiplicacao:"
        '
        'cboidexamelaudopropriedade2
        '
        Me.cboidexamelaudopropriedade2.Name = "cboidexamelaudopropriedade2"
        '
        'GroupBox4
        '
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Controls.Add(Me.cboidintegracaoresultado)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.cboorientacaodado)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.cboorientacaoorigem)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.lblidintegracaoresultado)
        Me.GroupBox4.Controls.Add(Me.Button9)
        Me.GroupBox4.Controls.Add(Me.btnRemovetbintegracaoresultadospropriedades)
        Me.GroupBox4.Controls.Add(Me.btnSavetbintegracaoresultadospropriedades)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.msklocaldado)
        Me.GroupBox4.Controls.Add(Me.Label22)
        Me.GroupBox4.Controls.Add(Me.txtnomeorigem)
        Me.GroupBox4.Controls.Add(Me.lblidintegracaoresultadopropriedade)
        Me.GroupBox4.Controls.Add(Me.lblidexamelaudopropriedade2)
        Me.GroupBox4.Controls.Add(Me.btnAddtbintegracaoresultadospropriedades)
        Me.GroupBox4.Controls.Add(Me.Label30)
        Me.GroupBox4.Controls.Add(Me.cboidexamelaudopropriedade2)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.mskfatormultiplicacao)
        Me.cboidintegracaoresultado.Location = New System.Drawing.Point(10, 20)
        Me.cboidintegracaoresultado.Size = New System.Drawing.Size(150, 21)
        Me.Label12.Location = New System.Drawing.Point(170, 20)
        Me.Label12.AutoSize = True
        Me.cboorientacaodado.Location = New System.Drawing.Point(330, 20)
        Me.cboorientacaodado.Size = New System.Drawing.Size(150, 21)
        Me.Label20.Location = New System.Drawing.Point(490, 20)
        Me.Label20.AutoSize = True
        Me.cboorientacaoorigem.Location = New System.Drawing.Point(650, 20)
        Me.cboorientacaoorigem.Size = New System.Drawing.Size(150, 21)
        Me.lblidintegracaoresultado.Location = New System.Drawing.Point(810, 20)
        Me.lblidintegracaoresultado.Size = New System.Drawing.Size(150, 20)
        Me.Button9.Location = New System.Drawing.Point(10, 48)
        Me.Button9.Size = New System.Drawing.Size(110, 24)
        Me.btnRemovetbintegracaoresultadospropriedades.Location = New System.Drawing.Point(170, 48)
        Me.btnRemovetbintegracaoresultadospropriedades.Size = New System.Drawing.Size(110, 24)
        Me.btnSavetbintegracaoresultadospropriedades.Location = New System.Drawing.Point(330, 48)
        Me.btnSavetbintegracaoresultadospropriedades.Size = New System.Drawing.Size(110, 24)
        Me.Label21.Location = New System.Drawing.Point(490, 48)
        Me.Label21.AutoSize = True
        Me.msklocaldado.Location = New System.Drawing.Point(650, 48)
        Me.msklocaldado.Size = New System.Drawing.Size(150, 20)
        Me.Label28.Location = New System.Drawing.Point(10, 76)
        Me.Label28.AutoSize = True
        Me.txtnomeorigem.Location = New System.Drawing.Point(170, 76)
        Me.txtnomeorigem.Size = New System.Drawing.Size(150, 20)
        Me.lblidintegracaoresultadopropriedade.Location = New System.Drawing.Point(330, 76)
        Me.lblidintegracaoresultadopropriedade.Size = New System.Drawing.Size(150, 20)
        Me.lblidexamelaudopropriedade2.Location = New System.Drawing.Point(490, 76)
        Me.lblidexamelaudopropriedade2.Size = New System.Drawing.Size(150, 20)
        Me.btnAddtbintegracaoresultadospropriedades.Location = New System.Drawing.Point(650, 76)
        Me.btnAddtbintegracaoresultadospropriedades.Size = New System.Drawing.Size(110, 24)
        Me.Label22.Location = New System.Drawing.Point(10, 104)
        Me.Label22.AutoSize = True
        Me.cboidexamelaudopropriedade2.Location = New System.Drawing.Point(170, 104)
        Me.cboidexamelaudopropriedade2.Size = New System.Drawing.Size(150, 21)
        Me.Label19.Location = New System.Drawing.Point(330, 104)
        Me.Label19.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(490, 104)
        Me.Label30.AutoSize = True
        Me.mskfatormultiplicacao.Location = New System.Drawing.Point(650, 104)
        Me.mskfatormultiplicacao.Size = New System.Drawing.Size(150, 20)
        Me.GroupBox4.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox4.Height = 142
        '
        'Label19
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Text = ""
        '
        'mskfatormultiplicacao
        '
        Me.mskfatormultiplicacao.Name = "mskfatormultiplicacao"
        '
        'GroupBox6
        '
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Controls.Add(Me.Label46)
        Me.GroupBox6.Controls.Add(Me.mskincremcolunaposnome_metodo)
        Me.GroupBox6.Controls.Add(Me.Label45)
        Me.GroupBox6.Controls.Add(Me.mskincremcolunaposnome_referencia)
        Me.GroupBox6.Controls.Add(Me.Label44)
        Me.GroupBox6.Controls.Add(Me.mskincremcolunaposnome_unidade)
        Me.GroupBox6.Controls.Add(Me.Label43)
        Me.GroupBox6.Controls.Add(Me.Label42)
        Me.GroupBox6.Controls.Add(Me.mskincremcolunaposnome_resultado)
        Me.GroupBox6.Controls.Add(Me.Label35)
        Me.GroupBox6.Controls.Add(Me.txtcampoidentificacaoexame)
        Me.Label46.Location = New System.Drawing.Point(10, 20)
        Me.Label46.AutoSize = True
        Me.mskincremcolunaposnome_metodo.Location = New System.Drawing.Point(170, 20)
        Me.mskincremcolunaposnome_metodo.Size = New System.Drawing.Size(150, 20)
        Me.Label45.Location = New System.Drawing.Point(330, 20)
        Me.Label45.AutoSize = True
        Me.mskincremcolunaposnome_referencia.Location = New System.Drawing.Point(490, 20)
        Me.mskincremcolunaposnome_referencia.Size = New System.Drawing.Size(150, 20)
        Me.Label44.Location = New System.Drawing.Point(650, 20)
        Me.Label44.AutoSize = True
        Me.mskincremcolunaposnome_unidade.Location = New System.Drawing.Point(810, 20)
        Me.mskincremcolunaposnome_unidade.Size = New System.Drawing.Size(150, 20)
        Me.Label43.Location = New System.Drawing.Point(10, 48)
        Me.Label43.AutoSize = True
        Me.mskincremcolunaposnome_resultado.Location = New System.Drawing.Point(170, 48)
        Me.mskincremcolunaposnome_resultado.Size = New System.Drawing.Size(150, 20)
        Me.Label35.Location = New System.Drawing.Point(330, 48)
        Me.Label35.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(490, 48)
        Me.Label42.AutoSize = True
        Me.txtcampoidentificacaoexame.Location = New System.Drawing.Point(650, 48)
        Me.txtcampoidentificacaoexame.Size = New System.Drawing.Size(150, 20)
        Me.GroupBox6.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox6.Height = 86
        '
        'Label46
        '
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "incremcolunaposnome_metodo:"
        '
        'mskincremcolunaposnome_metodo
        '
        Me.mskincremcolunaposnome_metodo.Name = "mskincremcolunaposnome_metodo"
        '
        'Label45
        '
        Me.Label45.Name = "Label45"
        Me.Label45.Text = "incremcolunaposnome_referencia:"
        '
        'mskincremcolunaposnome_referencia
        '
        Me.mskincremcolunaposnome_referencia.Name = "mskincremcolunaposnome_referencia"
        '
        'Label44
        '
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "incremcolunaposnome_unidade:"
        '
        'mskincremcolunaposnome_unidade
        '
        Me.mskincremcolunaposnome_unidade.Name = "mskincremcolunaposnome_unidade"
        '
        'Label43
        '
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "incremcolunaposnome_resultado:"
        '
        'Label42
        '
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "campoidentificacaoexame:"
        '
        'mskincremcolunaposnome_resultado
        '
        Me.mskincremcolunaposnome_resultado.Name = "mskincremcolunaposnome_resultado"
        '
        'Label35
        '
        Me.Label35.Name = "Label35"
        Me.Label35.Text = ""
        '
        'txtcampoidentificacaoexame
        '
        Me.txtcampoidentificacaoexame.Name = "txtcampoidentificacaoexame"
        '
        'idintegracaoresultadopropriedade
        '
        Me.idintegracaoresultadopropriedade.Name = "idintegracaoresultadopropriedade"
        Me.idintegracaoresultadopropriedade.HeaderText = "idintegracaoresultadopropriedade"
        '
        'idintegracaoresultado
        '
        Me.idintegracaoresultado.Name = "idintegracaoresultado"
        Me.idintegracaoresultado.HeaderText = "idintegracaoresultado"
        '
        'idexamelaudopropriedade
        '
        Me.idexamelaudopropriedade.Name = "idexamelaudopropriedade"
        Me.idexamelaudopropriedade.HeaderText = "idexamelaudopropriedade"
        '
        'integracao
        '
        Me.integracao.Name = "integracao"
        Me.integracao.HeaderText = "integracao"
        '
        'nomeorigem
        '
        Me.nomeorigem.Name = "nomeorigem"
        Me.nomeorigem.HeaderText = "nomeorigem"
        '
        'orientacaoorigem
        '
        Me.orientacaoorigem.Name = "orientacaoorigem"
        Me.orientacaoorigem.HeaderText = "orientacaoorigem"
        '
        'propriedadedestino
        '
        Me.propriedadedestino.Name = "propriedadedestino"
        Me.propriedadedestino.HeaderText = "propriedadedestino"
        '
        'orientacaodado
        '
        Me.orientacaodado.Name = "orientacaodado"
        Me.orientacaodado.HeaderText = "orientacaodado"
        '
        'localdado
        '
        Me.localdado.Name = "localdado"
        Me.localdado.HeaderText = "localdado"
        '
        'fatormultiplicacao
        '
        Me.fatormultiplicacao.Name = "fatormultiplicacao"
        Me.fatormultiplicacao.HeaderText = "fatormultiplicacao"
        '
        'origemdestino
        '
        Me.origemdestino.Name = "origemdestino"
        Me.origemdestino.HeaderText = "origemdestino"
        '
        'campoidentificacaoexame
        '
        Me.campoidentificacaoexame.Name = "campoidentificacaoexame"
        Me.campoidentificacaoexame.HeaderText = "campoidentificacaoexame"
        '
        'incremcolunaposnome_resultado
        '
        Me.incremcolunaposnome_resultado.Name = "incremcolunaposnome_resultado"
        Me.incremcolunaposnome_resultado.HeaderText = "incremcolunaposnome_resultado"
        '
        'incremcolunaposnome_unidade
        '
        Me.incremcolunaposnome_unidade.Name = "incremcolunaposnome_unidade"
        Me.incremcolunaposnome_unidade.HeaderText = "incremcolunaposnome_unidade"
        '
        'incremcolunaposnome_referencia
        '
        Me.incremcolunaposnome_referencia.Name = "incremcolunaposnome_referencia"
        Me.incremcolunaposnome_referencia.HeaderText = "incremcolunaposnome_referencia"
        '
        'incremcolunaposnome_metodo
        '
        Me.incremcolunaposnome_metodo.Name = "incremcolunaposnome_metodo"
        Me.incremcolunaposnome_metodo.HeaderText = "incremcolunaposnome_metodo"
        '
        'chkweb
        '
        Me.chkweb.Name = "chkweb"
        Me.chkweb.Text = "web"
        '
        'Label50
        '
        Me.Label50.Name = "Label50"
        Me.Label50.Text = ""
        '
        'Label49
        '
        Me.Label49.Name = "Label49"
        Me.Label49.Text = ""
        '
        'Label48
        '
        Me.Label48.Name = "Label48"
        Me.Label48.Text = ""
        '
        'Label47
        '
        Me.Label47.Name = "Label47"
        Me.Label47.Text = ""
        '
        'btnOpcoesEdicao
        '
        Me.btnOpcoesEdicao.Name = "btnOpcoesEdicao"
        Me.btnOpcoesEdicao.Text = "OpcoesEdicao"
        '
        'Label51
        '
        Me.Label51.Name = "Label51"
        Me.Label51.Text = ""
        '
        'btnParciais
        '
        Me.btnParciais.Name = "btnParciais"
        Me.btnParciais.Text = "Parciais"
        '
        'TabPage6
        '
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Text = "Laboratório de apoio"
        Me.TabPage6.AutoScroll = True
        Me.TabPage6.Controls.Add(Me.GroupBox7)
        Me.TabPage6.Controls.Add(Me.dgvtbexamesapoioparam)
        Me.TabPage6.Controls.Add(Me.GroupBox8)
        '
        'Label54
        '
        Me.Label54.Name = "Label54"
        Me.Label54.Text = "codigoapoio:"
        '
        'txtcodigoapoio
        '
        Me.txtcodigoapoio.Name = "txtcodigoapoio"
        '
        'Label53
        '
        Me.Label53.Name = "Label53"
        Me.Label53.Text = "materialapoio:"
        '
        'txtmaterialapoio
        '
        Me.txtmaterialapoio.Name = "txtmaterialapoio"
        '
        'lblidlaboratorioapoio
        '
        Me.lblidlaboratorioapoio.Name = "lblidlaboratorioapoio"
        Me.lblidlaboratorioapoio.Text = ""
        Me.lblidlaboratorioapoio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'Label52
        '
        Me.Label52.Name = "Label52"
        Me.Label52.Text = "idlaboratorioapoio:"
        '
        'cboidlaboratorioapoio
        '
        Me.cboidlaboratorioapoio.Name = "cboidlaboratorioapoio"
        '
        'Button7
        '
        Me.Button7.Name = "Button7"
        Me.Button7.Text = "Button7"
        '
        'chkexamedescritivo
        '
        Me.chkexamedescritivo.Name = "chkexamedescritivo"
        Me.chkexamedescritivo.Text = "examedescritivo"
        '
        'chkexamecurva
        '
        Me.chkexamecurva.Name = "chkexamecurva"
        Me.chkexamecurva.Text = "examecurva"
        '
        'chkexamecomposto
        '
        Me.chkexamecomposto.Name = "chkexamecomposto"
        Me.chkexamecomposto.Text = "examecomposto"
        '
        'chkareacoletaobrigatoria
        '
        Me.chkareacoletaobrigatoria.Name = "chkareacoletaobrigatoria"
        Me.chkareacoletaobrigatoria.Text = "areacoletaobrigatoria"
        '
        'chkdumobrigatorio
        '
        Me.chkdumobrigatorio.Name = "chkdumobrigatorio"
        Me.chkdumobrigatorio.Text = "dumobrigatorio"
        '
        'chkhematocritoobrigatorio
        '
        Me.chkhematocritoobrigatorio.Name = "chkhematocritoobrigatorio"
        Me.chkhematocritoobrigatorio.Text = "hematocritoobrigatorio"
        '
        'chkvolumeamostraobrigatorio
        '
        Me.chkvolumeamostraobrigatorio.Name = "chkvolumeamostraobrigatorio"
        Me.chkvolumeamostraobrigatorio.Text = "volumeamostraobrigatorio"
        '
        'Label55
        '
        Me.Label55.Name = "Label55"
        Me.Label55.Text = ""
        '
        'chkcpfobrigatorio
        '
        Me.chkcpfobrigatorio.Name = "chkcpfobrigatorio"
        Me.chkcpfobrigatorio.Text = "cpfobrigatorio"
        '
        'chkalturaobrigatoria
        '
        Me.chkalturaobrigatoria.Name = "chkalturaobrigatoria"
        Me.chkalturaobrigatoria.Text = "alturaobrigatoria"
        '
        'chkpesoobrigatorio
        '
        Me.chkpesoobrigatorio.Name = "chkpesoobrigatorio"
        Me.chkpesoobrigatorio.Text = "pesoobrigatorio"
        '
        'chksexoobrigatorio
        '
        Me.chksexoobrigatorio.Name = "chksexoobrigatorio"
        Me.chksexoobrigatorio.Text = "sexoobrigatorio"
        '
        'Label56
        '
        Me.Label56.Name = "Label56"
        Me.Label56.Text = ""
        '
        'GroupBox7
        '
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Controls.Add(Me.Label54)
        Me.GroupBox7.Controls.Add(Me.txtcodigoapoio)
        Me.GroupBox7.Controls.Add(Me.Label53)
        Me.GroupBox7.Controls.Add(Me.txtmaterialapoio)
        Me.GroupBox7.Controls.Add(Me.lblidlaboratorioapoio)
        Me.GroupBox7.Controls.Add(Me.Label52)
        Me.GroupBox7.Controls.Add(Me.cboidlaboratorioapoio)
        Me.GroupBox7.Controls.Add(Me.Button7)
        Me.GroupBox7.Controls.Add(Me.btnRemovetblaboratoriosapoioconf)
        Me.GroupBox7.Controls.Add(Me.btnSavetblaboratoriosapoioconf)
        Me.GroupBox7.Controls.Add(Me.txtidexamesapoio)
        Me.GroupBox7.Controls.Add(Me.lblidexamesapoioparam)
        Me.GroupBox7.Controls.Add(Me.btnAddtbexamesapoioparam)
        Me.GroupBox7.Controls.Add(Me.btnRemovetbexamesapoioparam)
        Me.GroupBox7.Controls.Add(Me.btnSavetbexamesapoioparam)
        Me.GroupBox7.Controls.Add(Me.btnExcel)
        Me.GroupBox7.Controls.Add(Me.btnCriarApoio)
        Me.Label54.Location = New System.Drawing.Point(10, 20)
        Me.Label54.AutoSize = True
        Me.txtcodigoapoio.Location = New System.Drawing.Point(170, 20)
        Me.txtcodigoapoio.Size = New System.Drawing.Size(150, 20)
        Me.Label53.Location = New System.Drawing.Point(330, 20)
        Me.Label53.AutoSize = True
        Me.txtmaterialapoio.Location = New System.Drawing.Point(490, 20)
        Me.txtmaterialapoio.Size = New System.Drawing.Size(150, 20)
        Me.lblidlaboratorioapoio.Location = New System.Drawing.Point(650, 20)
        Me.lblidlaboratorioapoio.Size = New System.Drawing.Size(150, 20)
        Me.Label52.Location = New System.Drawing.Point(10, 48)
        Me.Label52.AutoSize = True
        Me.cboidlaboratorioapoio.Location = New System.Drawing.Point(170, 48)
        Me.cboidlaboratorioapoio.Size = New System.Drawing.Size(150, 21)
        Me.Button7.Location = New System.Drawing.Point(330, 48)
        Me.Button7.Size = New System.Drawing.Size(110, 24)
        Me.btnRemovetblaboratoriosapoioconf.Location = New System.Drawing.Point(490, 48)
        Me.btnRemovetblaboratoriosapoioconf.Size = New System.Drawing.Size(110, 24)
        Me.btnSavetblaboratoriosapoioconf.Location = New System.Drawing.Point(650, 48)
        Me.btnSavetblaboratoriosapoioconf.Size = New System.Drawing.Size(110, 24)
        Me.txtidexamesapoio.Location = New System.Drawing.Point(810, 48)
        Me.txtidexamesapoio.Size = New System.Drawing.Size(150, 20)
        Me.lblidexamesapoioparam.Location = New System.Drawing.Point(10, 76)
        Me.lblidexamesapoioparam.Size = New System.Drawing.Size(150, 20)
        Me.btnAddtbexamesapoioparam.Location = New System.Drawing.Point(170, 76)
        Me.btnAddtbexamesapoioparam.Size = New System.Drawing.Size(110, 24)
        Me.btnRemovetbexamesapoioparam.Location = New System.Drawing.Point(330, 76)
        Me.btnRemovetbexamesapoioparam.Size = New System.Drawing.Size(110, 24)
        Me.btnSavetbexamesapoioparam.Location = New System.Drawing.Point(490, 76)
        Me.btnSavetbexamesapoioparam.Size = New System.Drawing.Size(110, 24)
        Me.btnExcel.Location = New System.Drawing.Point(650, 76)
        Me.btnExcel.Size = New System.Drawing.Size(110, 24)
        Me.btnCriarApoio.Location = New System.Drawing.Point(810, 76)
        Me.btnCriarApoio.Size = New System.Drawing.Size(110, 24)
        Me.GroupBox7.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox7.Height = 114
        '
        'btnRemovetblaboratoriosapoioconf
        '
        Me.btnRemovetblaboratoriosapoioconf.Name = "btnRemovetblaboratoriosapoioconf"
        Me.btnRemovetblaboratoriosapoioconf.Text = "Removetblaboratoriosapoioconf"
        '
        'btnSavetblaboratoriosapoioconf
        '
        Me.btnSavetblaboratoriosapoioconf.Name = "btnSavetblaboratoriosapoioconf"
        Me.btnSavetblaboratoriosapoioconf.Text = "Savetblaboratoriosapoioconf"
        '
        'txtidexamesapoio
        '
        Me.txtidexamesapoio.Name = "txtidexamesapoio"
        '
        'lblidexamesapoioparam
        '
        Me.lblidexamesapoioparam.Name = "lblidexamesapoioparam"
        Me.lblidexamesapoioparam.Text = ""
        Me.lblidexamesapoioparam.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'btnAddtbexamesapoioparam
        '
        Me.btnAddtbexamesapoioparam.Name = "btnAddtbexamesapoioparam"
        Me.btnAddtbexamesapoioparam.Text = "Addtbexamesapoioparam"
        '
        'btnRemovetbexamesapoioparam
        '
        Me.btnRemovetbexamesapoioparam.Name = "btnRemovetbexamesapoioparam"
        Me.btnRemovetbexamesapoioparam.Text = "Removetbexamesapoioparam"
        '
        'btnSavetbexamesapoioparam
        '
        Me.btnSavetbexamesapoioparam.Name = "btnSavetbexamesapoioparam"
        Me.btnSavetbexamesapoioparam.Text = "Savetbexamesapoioparam"
        '
        'dgvtbexamesapoioparam
        '
        Me.dgvtbexamesapoioparam.Name = "dgvtbexamesapoioparam"
        Me.dgvtbexamesapoioparam.AllowUserToAddRows = False
        Me.dgvtbexamesapoioparam.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idexamesapoioparam, Me.idexamesapoio, Me.idexamelaudopropriedadeDG, Me.descpropriedade, Me.descricaola, Me.usarvlrrefdoapoio, Me.usarunidadeapoio, Me.converterparanumerico, Me.converterparastring})
        Me.dgvtbexamesapoioparam.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.dgvtbexamesapoioparam.Height = 200
        '
        'chkconverterparastring
        '
        Me.chkconverterparastring.Name = "chkconverterparastring"
        Me.chkconverterparastring.Text = "converterparastring"
        '
        'chkconverterparanumerico
        '
        Me.chkconverterparanumerico.Name = "chkconverterparanumerico"
        Me.chkconverterparanumerico.Text = "converterparanumerico"
        '
        'chkusarunidadeapoio
        '
        Me.chkusarunidadeapoio.Name = "chkusarunidadeapoio"
        Me.chkusarunidadeapoio.Text = "usarunidadeapoio"
        '
        'chkusarvlrrefdoapoio
        '
        Me.chkusarvlrrefdoapoio.Name = "chkusarvlrrefdoapoio"
        Me.chkusarvlrrefdoapoio.Text = "usarvlrrefdoapoio"
        '
        'cboidexamelaudopropriedade
        '
        Me.cboidexamelaudopropriedade.Name = "cboidexamelaudopropriedade"
        '
        'Label59
        '
        Me.Label59.Name = "Label59"
        Me.Label59.Text = "descricaola:"
        '
        'GroupBox8
        '
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Controls.Add(Me.chkconverterparastring)
        Me.GroupBox8.Controls.Add(Me.chkconverterparanumerico)
        Me.GroupBox8.Controls.Add(Me.chkusarunidadeapoio)
        Me.GroupBox8.Controls.Add(Me.chkusarvlrrefdoapoio)
        Me.GroupBox8.Controls.Add(Me.cboidexamelaudopropriedade)
        Me.GroupBox8.Controls.Add(Me.Label59)
        Me.GroupBox8.Controls.Add(Me.lblidexamelaudopropriedadeDG)
        Me.GroupBox8.Controls.Add(Me.Label57)
        Me.GroupBox8.Controls.Add(Me.cbodescricaola)
        Me.chkconverterparastring.Location = New System.Drawing.Point(10, 20)
        Me.chkconverterparastring.AutoSize = True
        Me.chkconverterparanumerico.Location = New System.Drawing.Point(170, 20)
        Me.chkconverterparanumerico.AutoSize = True
        Me.chkusarunidadeapoio.Location = New System.Drawing.Point(330, 20)
        Me.chkusarunidadeapoio.AutoSize = True
        Me.chkusarvlrrefdoapoio.Location = New System.Drawing.Point(490, 20)
        Me.chkusarvlrrefdoapoio.AutoSize = True
        Me.cboidexamelaudopropriedade.Location = New System.Drawing.Point(650, 20)
        Me.cboidexamelaudopropriedade.Size = New System.Drawing.Size(150, 21)
        Me.lblidexamelaudopropriedadeDG.Location = New System.Drawing.Point(810, 20)
        Me.lblidexamelaudopropriedadeDG.Size = New System.Drawing.Size(150, 20)
        Me.Label57.Location = New System.Drawing.Point(10, 48)
        Me.Label57.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(170, 48)
        Me.Label59.AutoSize = True
        Me.cbodescricaola.Location = New System.Drawing.Point(330, 48)
        Me.cbodescricaola.Size = New System.Drawing.Size(150, 21)
        Me.GroupBox8.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox8.Height = 86
        '
        'lblidexamelaudopropriedadeDG
        '
        Me.lblidexamelaudopropriedadeDG.Name = "lblidexamelaudopropriedadeDG"
        Me.lblidexamelaudopropriedadeDG.Text = ""
        Me.lblidexamelaudopropriedadeDG.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        '
        'Label57
        '
        Me.Label57.Name = "Label57"
        Me.Label57.Text = ""
        '
        'cbodescricaola
        '
        Me.cbodescricaola.Name = "cbodescricaola"
        '
        'btnExcel
        '
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Text = "Excel"
        '
        'btnCriarApoio
        '
        Me.btnCriarApoio.Name = "btnCriarApoio"
        Me.btnCriarApoio.Text = "CriarApoio"
        '
        'idexamesapoioparam
        '
        Me.idexamesapoioparam.Name = "idexamesapoioparam"
        Me.idexamesapoioparam.HeaderText = "idexamesapoioparam"
        '
        'idexamesapoio
        '
        Me.idexamesapoio.Name = "idexamesapoio"
        Me.idexamesapoio.HeaderText = "idexamesapoio"
        '
        'idexamelaudopropriedadeDG
        '
        Me.idexamelaudopropriedadeDG.Name = "idexamelaudopropriedadeDG"
        Me.idexamelaudopropriedadeDG.HeaderText = "idexamelaudopropriedadeDG"
        '
        'descpropriedade
        '
        Me.descpropriedade.Name = "descpropriedade"
        Me.descpropriedade.HeaderText = "descpropriedade"
        '
        'descricaola
        '
        Me.descricaola.Name = "descricaola"
        Me.descricaola.HeaderText = "descricaola"
        '
        'usarvlrrefdoapoio
        '
        Me.usarvlrrefdoapoio.Name = "usarvlrrefdoapoio"
        Me.usarvlrrefdoapoio.HeaderText = "usarvlrrefdoapoio"
        '
        'usarunidadeapoio
        '
        Me.usarunidadeapoio.Name = "usarunidadeapoio"
        Me.usarunidadeapoio.HeaderText = "usarunidadeapoio"
        '
        'converterparanumerico
        '
        Me.converterparanumerico.Name = "converterparanumerico"
        Me.converterparanumerico.HeaderText = "converterparanumerico"
        '
        'converterparastring
        '
        Me.converterparastring.Name = "converterparastring"
        Me.converterparastring.HeaderText = "converterparastring"
        '
        'btnQuebrar
        '
        Me.btnQuebrar.Name = "btnQuebrar"
        Me.btnQuebrar.Text = "Quebrar"
        '
        'frmExameslaudos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 720)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox2)
        Me.KeyPreview = True
        Me.Name = "frmExameslaudos"
        Me.Text = "Leiaute do exame"
    End Sub
End Class
