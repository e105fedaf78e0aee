Partial Class frmExames
    Inherits System.Windows.Forms.Form

    'NOTA: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExames))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdIncluir = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.cmdExcluir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkvet = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtsinominia = New System.Windows.Forms.TextBox()
        Me.btnlog = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtdescprocedimento = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtabreviacao = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.mskqtdparciais = New System.Windows.Forms.MaskedTextBox()
        Me.chkCultura = New System.Windows.Forms.CheckBox()
        Me.chkativo = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtcbhpm = New System.Windows.Forms.TextBox()
        Me.txtNomeArquivo = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbotabela = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cborotina = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.mskcustooperacional = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtporte = New System.Windows.Forms.TextBox()
        Me.lblidaparelho = New System.Windows.Forms.Label()
        Me.cboidaparelho = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkpermiteliberacaoeletronica = New System.Windows.Forms.CheckBox()
        Me.chkpermiteagrupar = New System.Windows.Forms.CheckBox()
        Me.lblidsecao = New System.Windows.Forms.Label()
        Me.cboidsecao = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.mskprazominentrega = New System.Windows.Forms.MaskedTextBox()
        Me.lblidmetodologia = New System.Windows.Forms.Label()
        Me.cboidmetodologia = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkpgpelosus = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblidmaterial = New System.Windows.Forms.Label()
        Me.cboidmaterial = New System.Windows.Forms.ComboBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtcodamb = New System.Windows.Forms.MaskedTextBox()
        Me.cbotipoprazoentrega = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cbosexoaqueseaplica = New System.Windows.Forms.ComboBox()
        Me.txtcodsus = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblidtabeladeprecos = New System.Windows.Forms.Label()
        Me.cboidtabeladeprecos = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mskvalorreal = New System.Windows.Forms.MaskedTextBox()
        Me.mskfinalvigencia = New System.Windows.Forms.MaskedTextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.mskiniciovigencia = New System.Windows.Forms.MaskedTextBox()
        Me.lblidexamepreco = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.mskqtdch = New System.Windows.Forms.MaskedTextBox()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.idexamepreco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idexame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idtabeladeprecos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idconvenio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.preco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iniciovigencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.finalvigencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtdch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorreal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.convenio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnRemover = New System.Windows.Forms.Button()
        Me.btnGravar = New System.Windows.Forms.Button()
        Me.btnaddplano = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblidExamesLaudo = New System.Windows.Forms.Label()
        Me.dgv2 = New System.Windows.Forms.DataGridView()
        Me.ativo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Idexamelaudo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idmetodologia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idmaterial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.metodologia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.material = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.modelo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipoleiaute = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.notaderodape = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.observacaocoleta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.agrupar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cmdImportar = New System.Windows.Forms.Button()
        Me.cmdExportar = New System.Windows.Forms.Button()
        Me.cmdEditaLeiaute = New System.Windows.Forms.Button()
        Me.cmdaddLeiaute = New System.Windows.Forms.Button()
        Me.cmdPesquisar = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdescricao = New System.Windows.Forms.TextBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkweb = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSair = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmdIncluir)
        Me.GroupBox2.Controls.Add(Me.cmdAlterar)
        Me.GroupBox2.Controls.Add(Me.cmdExcluir)
        Me.GroupBox2.Controls.Add(Me.cmdCancelar)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 491)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(390, 56)
        Me.GroupBox2.TabIndex = 1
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
        Me.ToolTip1.SetToolTip(Me.cmdIncluir, "Inclui o registro atual")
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
        Me.ToolTip1.SetToolTip(Me.cmdAlterar, "Altera o registro atual")
        Me.cmdAlterar.UseVisualStyleBackColor = True
        '
        'cmdExcluir
        '
        Me.cmdExcluir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdExcluir.FlatAppearance.BorderSize = 0
        Me.cmdExcluir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExcluir.Image = My.Resources.Resources.excluir_48x48_2
        Me.cmdExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExcluir.Location = New System.Drawing.Point(163, 11)
        Me.cmdExcluir.Name = "cmdExcluir"
        Me.cmdExcluir.Size = New System.Drawing.Size(86, 40)
        Me.cmdExcluir.TabIndex = 2
        Me.cmdExcluir.TabStop = False
        Me.cmdExcluir.Text = "&Excluir"
        Me.cmdExcluir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdExcluir, "ATENÇÃO! - Apaga o Exame/Procedimento atual. Não há como reverter isso")
        Me.cmdExcluir.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdCancelar.FlatAppearance.BorderSize = 0
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Image = My.Resources.Resources.voltar_48x48
        Me.cmdCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.Location = New System.Drawing.Point(294, 11)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(86, 40)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.TabStop = False
        Me.cmdCancelar.Text = "&Voltar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.cmdCancelar, "Solicita outro registro")
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.GroupBox1.Controls.Add(Me.chkvet)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtsinominia)
        Me.GroupBox1.Controls.Add(Me.btnlog)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtdescprocedimento)
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.cmdPesquisar)
        Me.GroupBox1.Controls.Add(Me.cmdAdd)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtdescricao)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(605, 482)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'chkvet
        '
        Me.chkvet.AutoSize = True
        Me.chkvet.Image = My.Resources.Resources.pets_24
        Me.chkvet.Location = New System.Drawing.Point(521, 26)
        Me.chkvet.Name = "chkvet"
        Me.chkvet.Size = New System.Drawing.Size(39, 24)
        Me.chkvet.TabIndex = 141
        Me.chkvet.TabStop = False
        Me.ToolTip1.SetToolTip(Me.chkvet, "Marque se tratar-se de exame veterinário")
        Me.chkvet.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 88)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(57, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Sinomínia:"
        '
        'txtsinominia
        '
        Me.txtsinominia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtsinominia.Location = New System.Drawing.Point(7, 102)
        Me.txtsinominia.MaxLength = 256
        Me.txtsinominia.Multiline = True
        Me.txtsinominia.Name = "txtsinominia"
        Me.txtsinominia.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtsinominia.Size = New System.Drawing.Size(589, 40)
        Me.txtsinominia.TabIndex = 11
        '
        'btnlog
        '
        Me.btnlog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnlog.FlatAppearance.BorderSize = 0
        Me.btnlog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnlog.Image = My.Resources.Resources.log_24x24
        Me.btnlog.Location = New System.Drawing.Point(574, 28)
        Me.btnlog.Name = "btnlog"
        Me.btnlog.Size = New System.Drawing.Size(22, 22)
        Me.btnlog.TabIndex = 4
        Me.btnlog.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnlog, "Verifica as alterações feitas no registro atual")
        Me.btnlog.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(113, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Procedimento (TUSS):"
        '
        'txtdescprocedimento
        '
        Me.txtdescprocedimento.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtdescprocedimento.Location = New System.Drawing.Point(7, 165)
        Me.txtdescprocedimento.MaxLength = 256
        Me.txtdescprocedimento.Multiline = True
        Me.txtdescprocedimento.Name = "txtdescprocedimento"
        Me.txtdescprocedimento.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtdescprocedimento.Size = New System.Drawing.Size(589, 38)
        Me.txtdescprocedimento.TabIndex = 8
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(6, 206)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(595, 268)
        Me.TabControl1.TabIndex = 9
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.txtabreviacao)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.mskqtdparciais)
        Me.TabPage1.Controls.Add(Me.chkCultura)
        Me.TabPage1.Controls.Add(Me.chkativo)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.txtcbhpm)
        Me.TabPage1.Controls.Add(Me.txtNomeArquivo)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.cbotabela)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.cborotina)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.mskcustooperacional)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtporte)
        Me.TabPage1.Controls.Add(Me.lblidaparelho)
        Me.TabPage1.Controls.Add(Me.cboidaparelho)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.chkpermiteliberacaoeletronica)
        Me.TabPage1.Controls.Add(Me.chkpermiteagrupar)
        Me.TabPage1.Controls.Add(Me.lblidsecao)
        Me.TabPage1.Controls.Add(Me.cboidsecao)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.mskprazominentrega)
        Me.TabPage1.Controls.Add(Me.lblidmetodologia)
        Me.TabPage1.Controls.Add(Me.cboidmetodologia)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.chkpgpelosus)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.lblidmaterial)
        Me.TabPage1.Controls.Add(Me.cboidmaterial)
        Me.TabPage1.Controls.Add(Me.Label98)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtcodamb)
        Me.TabPage1.Controls.Add(Me.cbotipoprazoentrega)
        Me.TabPage1.Controls.Add(Me.Label48)
        Me.TabPage1.Controls.Add(Me.cbosexoaqueseaplica)
        Me.TabPage1.Controls.Add(Me.txtcodsus)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(587, 242)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados Gerais"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(335, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(64, 13)
        Me.Label21.TabIndex = 144
        Me.Label21.Text = "Abreviação:"
        '
        'txtabreviacao
        '
        Me.txtabreviacao.Location = New System.Drawing.Point(338, 48)
        Me.txtabreviacao.MaxLength = 15
        Me.txtabreviacao.Name = "txtabreviacao"
        Me.txtabreviacao.Size = New System.Drawing.Size(116, 20)
        Me.txtabreviacao.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(436, 204)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(70, 13)
        Me.Label20.TabIndex = 142
        Me.Label20.Text = "Qtd. Parciais:"
        Me.ToolTip1.SetToolTip(Me.Label20, "Quantidade de resultados parciais da cultura")
        Me.Label20.Visible = False
        '
        'mskqtdparciais
        '
        Me.mskqtdparciais.Location = New System.Drawing.Point(439, 219)
        Me.mskqtdparciais.Name = "mskqtdparciais"
        Me.mskqtdparciais.Size = New System.Drawing.Size(82, 20)
        Me.mskqtdparciais.TabIndex = 143
        Me.mskqtdparciais.Text = "0"
        Me.mskqtdparciais.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskqtdparciais.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskqtdparciais.Visible = False
        '
        'chkCultura
        '
        Me.chkCultura.AutoSize = True
        Me.chkCultura.Location = New System.Drawing.Point(374, 217)
        Me.chkCultura.Name = "chkCultura"
        Me.chkCultura.Size = New System.Drawing.Size(59, 17)
        Me.chkCultura.TabIndex = 141
        Me.chkCultura.TabStop = False
        Me.chkCultura.Text = "Cultura"
        Me.ToolTip1.SetToolTip(Me.chkCultura, "Deixe desmarcado caso NÃO queira que esse exame possa ser usado")
        Me.chkCultura.UseVisualStyleBackColor = True
        '
        'chkativo
        '
        Me.chkativo.AutoSize = True
        Me.chkativo.Checked = True
        Me.chkativo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkativo.Location = New System.Drawing.Point(293, 216)
        Me.chkativo.Name = "chkativo"
        Me.chkativo.Size = New System.Drawing.Size(50, 17)
        Me.chkativo.TabIndex = 140
        Me.chkativo.TabStop = False
        Me.chkativo.Text = "Ativo"
        Me.ToolTip1.SetToolTip(Me.chkativo, "Deixe desmarcado caso NÃO queira que esse exame possa ser usado")
        Me.chkativo.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(187, 33)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 13)
        Me.Label13.TabIndex = 139
        Me.Label13.Text = "CBHPM/TUSS:"
        '
        'txtcbhpm
        '
        Me.txtcbhpm.Location = New System.Drawing.Point(190, 49)
        Me.txtcbhpm.MaxLength = 15
        Me.txtcbhpm.Name = "txtcbhpm"
        Me.txtcbhpm.Size = New System.Drawing.Size(141, 20)
        Me.txtcbhpm.TabIndex = 9
        '
        'txtNomeArquivo
        '
        Me.txtNomeArquivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNomeArquivo.Location = New System.Drawing.Point(211, 179)
        Me.txtNomeArquivo.Name = "txtNomeArquivo"
        Me.txtNomeArquivo.Size = New System.Drawing.Size(34, 20)
        Me.txtNomeArquivo.TabIndex = 138
        Me.txtNomeArquivo.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(43, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Tabela:"
        '
        'cbotabela
        '
        Me.cbotabela.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbotabela.FormattingEnabled = True
        Me.cbotabela.Items.AddRange(New Object() {"01 - Lista de Procedimentos Médicos AMB 90 (Inativo)**", "02 - Lista de Procedimentos Médicos AMB 92 (Inativo)**", "03 - Lista de Procedimentos Médicos AMB 96 (Inativo)**", "04 - Lista de Procedimentos Médicos AMB 99 (Inativo)**", "05 - Tabela Brasíndice", "06 - Classificação Brasileira Hierarquizada de Procedimentos Médicos (Inativo)**", "07 - Tabela CIEFAS-93 (Inativo)**", "08 - Tabela CIEFAS-2000 (Inativo)**", "09 - Rol de Procedimentos ANS", "10 - Tabela de Procedimentos Ambulatoriais SUS (Inativo)**", "11 - Tabela de Procedimentos Hospitalares SUS (Inativo)**", "12 - Tabela SIMPRO", "13 - Tabela TUNEP", "14 - Tabela VRPO", "15 - Tabela de Intercâmbio Sistema Uniodonto (Inativo)**", "16 - TUSS – Procedimentos Médicos", "17 - TUSS – Procedimentos Odontológicos", "18 - TUSS – Taxas hospitalares", "19 - TUSS – Materiais", "20 - TUSS - Medicamentos", "21 - TUSS – Outras áreas da saúde", "89 - Tabela Própria Procedimentos não médicos", "90 - Tabela Própria Pacote Odontológico", "91 - Tabela provisória TUSS", "92 - Tabela provisória TUSS - Procedimentos Odontológicos", "93 - Tabela Provisória TUSS – Procedimentos Médicos", "94 - Tabela Própria Procedimentos (Inativo)**", "95 - Tabela Própria Materiais", "96 - Tabela Própria Medicamentos", "97 - Tabela Própria de Taxas Hospitalares", "98 - Tabela Própria de Pacotes", "99 - Tabela Própria de Gases Medicinais", "00 - Outras Tabelas (Inativo)**"})
        Me.cbotabela.Location = New System.Drawing.Point(50, 9)
        Me.cbotabela.Name = "cbotabela"
        Me.cbotabela.Size = New System.Drawing.Size(406, 21)
        Me.cbotabela.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(290, 163)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(41, 13)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Rotina:"
        '
        'cborotina
        '
        Me.cborotina.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cborotina.FormattingEnabled = True
        Me.cborotina.Items.AddRange(New Object() {"Diária", "Domingo", "Segunda-feira", "Terça-feira", "Quarta-feira", "Quinta-feira", "Sexta-feira", "Sábado"})
        Me.cborotina.Location = New System.Drawing.Point(293, 178)
        Me.cborotina.Name = "cborotina"
        Me.cborotina.Size = New System.Drawing.Size(140, 21)
        Me.cborotina.TabIndex = 26
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(100, 165)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 13)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "Custo operacional:"
        '
        'mskcustooperacional
        '
        Me.mskcustooperacional.Location = New System.Drawing.Point(104, 180)
        Me.mskcustooperacional.Name = "mskcustooperacional"
        Me.mskcustooperacional.Size = New System.Drawing.Size(82, 20)
        Me.mskcustooperacional.TabIndex = 24
        Me.mskcustooperacional.Text = "0,00"
        Me.mskcustooperacional.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskcustooperacional.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(5, 163)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 21
        Me.Label8.Text = "Porte:"
        '
        'txtporte
        '
        Me.txtporte.Location = New System.Drawing.Point(6, 180)
        Me.txtporte.MaxLength = 10
        Me.txtporte.Name = "txtporte"
        Me.txtporte.Size = New System.Drawing.Size(89, 20)
        Me.txtporte.TabIndex = 22
        '
        'lblidaparelho
        '
        Me.lblidaparelho.BackColor = System.Drawing.Color.Transparent
        Me.lblidaparelho.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidaparelho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidaparelho.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidaparelho.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidaparelho.ImageKey = "(none)"
        Me.lblidaparelho.Location = New System.Drawing.Point(251, 122)
        Me.lblidaparelho.Name = "lblidaparelho"
        Me.lblidaparelho.Size = New System.Drawing.Size(36, 12)
        Me.lblidaparelho.TabIndex = 17
        Me.lblidaparelho.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidaparelho.Visible = False
        '
        'cboidaparelho
        '
        Me.cboidaparelho.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidaparelho.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidaparelho.FormattingEnabled = True
        Me.cboidaparelho.Location = New System.Drawing.Point(6, 137)
        Me.cboidaparelho.Name = "cboidaparelho"
        Me.cboidaparelho.Size = New System.Drawing.Size(281, 21)
        Me.cboidaparelho.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 122)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Aparelho automação:"
        '
        'chkpermiteliberacaoeletronica
        '
        Me.chkpermiteliberacaoeletronica.AutoSize = True
        Me.chkpermiteliberacaoeletronica.Checked = True
        Me.chkpermiteliberacaoeletronica.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkpermiteliberacaoeletronica.Location = New System.Drawing.Point(112, 217)
        Me.chkpermiteliberacaoeletronica.Name = "chkpermiteliberacaoeletronica"
        Me.chkpermiteliberacaoeletronica.Size = New System.Drawing.Size(156, 17)
        Me.chkpermiteliberacaoeletronica.TabIndex = 31
        Me.chkpermiteliberacaoeletronica.Text = "Permite liberação eletrônica"
        Me.chkpermiteliberacaoeletronica.UseVisualStyleBackColor = True
        Me.chkpermiteliberacaoeletronica.Visible = False
        '
        'chkpermiteagrupar
        '
        Me.chkpermiteagrupar.AutoSize = True
        Me.chkpermiteagrupar.Location = New System.Drawing.Point(6, 217)
        Me.chkpermiteagrupar.Name = "chkpermiteagrupar"
        Me.chkpermiteagrupar.Size = New System.Drawing.Size(100, 17)
        Me.chkpermiteagrupar.TabIndex = 30
        Me.chkpermiteagrupar.Text = "Permite agrupar"
        Me.chkpermiteagrupar.UseVisualStyleBackColor = True
        '
        'lblidsecao
        '
        Me.lblidsecao.BackColor = System.Drawing.Color.Transparent
        Me.lblidsecao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidsecao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidsecao.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidsecao.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidsecao.ImageKey = "(none)"
        Me.lblidsecao.Location = New System.Drawing.Point(537, 122)
        Me.lblidsecao.Name = "lblidsecao"
        Me.lblidsecao.Size = New System.Drawing.Size(36, 12)
        Me.lblidsecao.TabIndex = 20
        Me.lblidsecao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidsecao.Visible = False
        '
        'cboidsecao
        '
        Me.cboidsecao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidsecao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidsecao.FormattingEnabled = True
        Me.cboidsecao.Location = New System.Drawing.Point(293, 137)
        Me.cboidsecao.Name = "cboidsecao"
        Me.cboidsecao.Size = New System.Drawing.Size(280, 21)
        Me.cboidsecao.Sorted = True
        Me.cboidsecao.TabIndex = 19
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(290, 122)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(41, 13)
        Me.Label18.TabIndex = 18
        Me.Label18.Text = "Seção:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(436, 163)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(137, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Prazo mínimo para entrega:"
        '
        'mskprazominentrega
        '
        Me.mskprazominentrega.Location = New System.Drawing.Point(439, 179)
        Me.mskprazominentrega.Name = "mskprazominentrega"
        Me.mskprazominentrega.PromptChar = Global.Microsoft.VisualBasic.ChrW(32)
        Me.mskprazominentrega.Size = New System.Drawing.Size(54, 20)
        Me.mskprazominentrega.TabIndex = 28
        Me.mskprazominentrega.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'lblidmetodologia
        '
        Me.lblidmetodologia.BackColor = System.Drawing.Color.Transparent
        Me.lblidmetodologia.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidmetodologia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidmetodologia.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidmetodologia.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidmetodologia.ImageKey = "(none)"
        Me.lblidmetodologia.Location = New System.Drawing.Point(537, 79)
        Me.lblidmetodologia.Name = "lblidmetodologia"
        Me.lblidmetodologia.Size = New System.Drawing.Size(36, 12)
        Me.lblidmetodologia.TabIndex = 14
        Me.lblidmetodologia.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidmetodologia.Visible = False
        '
        'cboidmetodologia
        '
        Me.cboidmetodologia.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidmetodologia.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidmetodologia.FormattingEnabled = True
        Me.cboidmetodologia.Location = New System.Drawing.Point(293, 93)
        Me.cboidmetodologia.Name = "cboidmetodologia"
        Me.cboidmetodologia.Size = New System.Drawing.Size(280, 21)
        Me.cboidmetodologia.Sorted = True
        Me.cboidmetodologia.TabIndex = 13
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(290, 78)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(104, 13)
        Me.Label16.TabIndex = 12
        Me.Label16.Text = "Metodologia padrão:"
        '
        'chkpgpelosus
        '
        Me.chkpgpelosus.AutoSize = True
        Me.chkpgpelosus.Location = New System.Drawing.Point(462, 13)
        Me.chkpgpelosus.Name = "chkpgpelosus"
        Me.chkpgpelosus.Size = New System.Drawing.Size(111, 17)
        Me.chkpgpelosus.TabIndex = 6
        Me.chkpgpelosus.Text = "Coberto pelo SUS"
        Me.chkpgpelosus.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(94, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(57, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "Cód. SUS:"
        '
        'lblidmaterial
        '
        Me.lblidmaterial.BackColor = System.Drawing.Color.Transparent
        Me.lblidmaterial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidmaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidmaterial.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidmaterial.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidmaterial.ImageKey = "(none)"
        Me.lblidmaterial.Location = New System.Drawing.Point(251, 78)
        Me.lblidmaterial.Name = "lblidmaterial"
        Me.lblidmaterial.Size = New System.Drawing.Size(36, 12)
        Me.lblidmaterial.TabIndex = 11
        Me.lblidmaterial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidmaterial.Visible = False
        '
        'cboidmaterial
        '
        Me.cboidmaterial.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidmaterial.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidmaterial.FormattingEnabled = True
        Me.cboidmaterial.Location = New System.Drawing.Point(6, 93)
        Me.cboidmaterial.Name = "cboidmaterial"
        Me.cboidmaterial.Size = New System.Drawing.Size(281, 21)
        Me.cboidmaterial.Sorted = True
        Me.cboidmaterial.TabIndex = 10
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(6, 78)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(83, 13)
        Me.Label98.TabIndex = 9
        Me.Label98.Text = "Material padrão:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(58, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "Cód. AMB:"
        '
        'txtcodamb
        '
        Me.txtcodamb.Location = New System.Drawing.Point(6, 49)
        Me.txtcodamb.Name = "txtcodamb"
        Me.txtcodamb.Size = New System.Drawing.Size(84, 20)
        Me.txtcodamb.TabIndex = 5
        Me.txtcodamb.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'cbotipoprazoentrega
        '
        Me.cbotipoprazoentrega.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbotipoprazoentrega.FormattingEnabled = True
        Me.cbotipoprazoentrega.Items.AddRange(New Object() {"DIAS", "HORAS"})
        Me.cbotipoprazoentrega.Location = New System.Drawing.Point(497, 179)
        Me.cbotipoprazoentrega.Name = "cbotipoprazoentrega"
        Me.cbotipoprazoentrega.Size = New System.Drawing.Size(76, 21)
        Me.cbotipoprazoentrega.Sorted = True
        Me.cbotipoprazoentrega.TabIndex = 29
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(459, 33)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(117, 13)
        Me.Label48.TabIndex = 4
        Me.Label48.Text = "Sexo ao qual se aplica:"
        '
        'cbosexoaqueseaplica
        '
        Me.cbosexoaqueseaplica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbosexoaqueseaplica.FormattingEnabled = True
        Me.cbosexoaqueseaplica.Items.AddRange(New Object() {"M – Masculino", "F – Feminino ", "A – Ambos"})
        Me.cbosexoaqueseaplica.Location = New System.Drawing.Point(462, 48)
        Me.cbosexoaqueseaplica.Name = "cbosexoaqueseaplica"
        Me.cbosexoaqueseaplica.Size = New System.Drawing.Size(111, 21)
        Me.cbosexoaqueseaplica.TabIndex = 8
        '
        'txtcodsus
        '
        Me.txtcodsus.Location = New System.Drawing.Point(95, 49)
        Me.txtcodsus.MaxLength = 10
        Me.txtcodsus.Name = "txtcodsus"
        Me.txtcodsus.Size = New System.Drawing.Size(89, 20)
        Me.txtcodsus.TabIndex = 7
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.lblidtabeladeprecos)
        Me.TabPage3.Controls.Add(Me.cboidtabeladeprecos)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.mskvalorreal)
        Me.TabPage3.Controls.Add(Me.mskfinalvigencia)
        Me.TabPage3.Controls.Add(Me.Label97)
        Me.TabPage3.Controls.Add(Me.mskiniciovigencia)
        Me.TabPage3.Controls.Add(Me.lblidexamepreco)
        Me.TabPage3.Controls.Add(Me.Label34)
        Me.TabPage3.Controls.Add(Me.mskqtdch)
        Me.TabPage3.Controls.Add(Me.Dgv1)
        Me.TabPage3.Controls.Add(Me.btnRemover)
        Me.TabPage3.Controls.Add(Me.btnGravar)
        Me.TabPage3.Controls.Add(Me.btnaddplano)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(587, 242)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Preços       "
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(97, 194)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(75, 13)
        Me.Label19.TabIndex = 84
        Me.Label19.Text = "Fim (opcional):"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(4, 195)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(37, 13)
        Me.Label17.TabIndex = 83
        Me.Label17.Text = "Início:"
        '
        'lblidtabeladeprecos
        '
        Me.lblidtabeladeprecos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblidtabeladeprecos.BackColor = System.Drawing.Color.Transparent
        Me.lblidtabeladeprecos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidtabeladeprecos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidtabeladeprecos.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidtabeladeprecos.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidtabeladeprecos.ImageKey = "(none)"
        Me.lblidtabeladeprecos.Location = New System.Drawing.Point(274, 131)
        Me.lblidtabeladeprecos.Name = "lblidtabeladeprecos"
        Me.lblidtabeladeprecos.Size = New System.Drawing.Size(49, 13)
        Me.lblidtabeladeprecos.TabIndex = 26
        Me.lblidtabeladeprecos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidtabeladeprecos.Visible = False
        '
        'cboidtabeladeprecos
        '
        Me.cboidtabeladeprecos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboidtabeladeprecos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidtabeladeprecos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidtabeladeprecos.FormattingEnabled = True
        Me.cboidtabeladeprecos.Location = New System.Drawing.Point(5, 147)
        Me.cboidtabeladeprecos.Name = "cboidtabeladeprecos"
        Me.cboidtabeladeprecos.Size = New System.Drawing.Size(318, 21)
        Me.cboidtabeladeprecos.TabIndex = 25
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(94, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Tabela de Preços:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(380, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Valor R$:"
        '
        'mskvalorreal
        '
        Me.mskvalorreal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mskvalorreal.Location = New System.Drawing.Point(382, 147)
        Me.mskvalorreal.Name = "mskvalorreal"
        Me.mskvalorreal.Size = New System.Drawing.Size(67, 20)
        Me.mskvalorreal.TabIndex = 33
        Me.mskvalorreal.Text = "0,00"
        Me.mskvalorreal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskvalorreal.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskfinalvigencia
        '
        Me.mskfinalvigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mskfinalvigencia.Location = New System.Drawing.Point(96, 211)
        Me.mskfinalvigencia.Mask = "00/00/0000"
        Me.mskfinalvigencia.Name = "mskfinalvigencia"
        Me.mskfinalvigencia.Size = New System.Drawing.Size(67, 20)
        Me.mskfinalvigencia.TabIndex = 36
        Me.mskfinalvigencia.ValidatingType = GetType(Date)
        '
        'Label97
        '
        Me.Label97.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(3, 174)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(108, 13)
        Me.Label97.TabIndex = 34
        Me.Label97.Text = "Vigência desse valor:"
        '
        'mskiniciovigencia
        '
        Me.mskiniciovigencia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mskiniciovigencia.Location = New System.Drawing.Point(6, 211)
        Me.mskiniciovigencia.Mask = "00/00/0000"
        Me.mskiniciovigencia.Name = "mskiniciovigencia"
        Me.mskiniciovigencia.Size = New System.Drawing.Size(67, 20)
        Me.mskiniciovigencia.TabIndex = 35
        Me.mskiniciovigencia.ValidatingType = GetType(Date)
        '
        'lblidexamepreco
        '
        Me.lblidexamepreco.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblidexamepreco.BackColor = System.Drawing.Color.Transparent
        Me.lblidexamepreco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidexamepreco.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidexamepreco.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidexamepreco.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidexamepreco.ImageKey = "(none)"
        Me.lblidexamepreco.Location = New System.Drawing.Point(208, 130)
        Me.lblidexamepreco.Name = "lblidexamepreco"
        Me.lblidexamepreco.Size = New System.Drawing.Size(25, 14)
        Me.lblidexamepreco.TabIndex = 70
        Me.lblidexamepreco.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(326, 132)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(48, 13)
        Me.Label34.TabIndex = 30
        Me.Label34.Text = "Qtd. CH:"
        '
        'mskqtdch
        '
        Me.mskqtdch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mskqtdch.Location = New System.Drawing.Point(329, 147)
        Me.mskqtdch.Name = "mskqtdch"
        Me.mskqtdch.Size = New System.Drawing.Size(47, 20)
        Me.mskqtdch.TabIndex = 31
        Me.mskqtdch.Text = "0,00"
        Me.mskqtdch.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskqtdch.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.Dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Dgv1.ColumnHeadersHeight = 20
        Me.Dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idexamepreco, Me.idexame, Me.idtabeladeprecos, Me.idconvenio, Me.preco, Me.iniciovigencia, Me.finalvigencia, Me.qtdch, Me.valorreal, Me.convenio})
        Me.Dgv1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgv1.Location = New System.Drawing.Point(5, 3)
        Me.Dgv1.Name = "Dgv1"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv1.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.Dgv1.RowHeadersWidth = 5
        Me.Dgv1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Dgv1.RowTemplate.Height = 15
        Me.Dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv1.Size = New System.Drawing.Size(577, 116)
        Me.Dgv1.TabIndex = 61
        Me.Dgv1.TabStop = False
        '
        'idexamepreco
        '
        Me.idexamepreco.HeaderText = "ID"
        Me.idexamepreco.Name = "idexamepreco"
        Me.idexamepreco.Visible = False
        Me.idexamepreco.Width = 43
        '
        'idexame
        '
        Me.idexame.HeaderText = "IDExame"
        Me.idexame.Name = "idexame"
        Me.idexame.Visible = False
        Me.idexame.Width = 75
        '
        'idtabeladeprecos
        '
        Me.idtabeladeprecos.HeaderText = "IDTabeladeprecos"
        Me.idtabeladeprecos.Name = "idtabeladeprecos"
        Me.idtabeladeprecos.Visible = False
        Me.idtabeladeprecos.Width = 120
        '
        'idconvenio
        '
        Me.idconvenio.HeaderText = "IDConvenio"
        Me.idconvenio.Name = "idconvenio"
        Me.idconvenio.Visible = False
        Me.idconvenio.Width = 88
        '
        'preco
        '
        Me.preco.HeaderText = "Tabela"
        Me.preco.Name = "preco"
        Me.preco.Width = 65
        '
        'iniciovigencia
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.iniciovigencia.DefaultCellStyle = DataGridViewCellStyle5
        Me.iniciovigencia.HeaderText = "Inicio Vigência"
        Me.iniciovigencia.Name = "iniciovigencia"
        Me.iniciovigencia.Width = 101
        '
        'finalvigencia
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.NullValue = Nothing
        Me.finalvigencia.DefaultCellStyle = DataGridViewCellStyle6
        Me.finalvigencia.HeaderText = "Final Vigência"
        Me.finalvigencia.Name = "finalvigencia"
        Me.finalvigencia.Width = 98
        '
        'qtdch
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0,00"
        Me.qtdch.DefaultCellStyle = DataGridViewCellStyle7
        Me.qtdch.HeaderText = "Qtd. CH"
        Me.qtdch.Name = "qtdch"
        Me.qtdch.Width = 70
        '
        'valorreal
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0,00"
        Me.valorreal.DefaultCellStyle = DataGridViewCellStyle8
        Me.valorreal.HeaderText = "Valor R$"
        Me.valorreal.Name = "valorreal"
        Me.valorreal.Width = 73
        '
        'convenio
        '
        Me.convenio.HeaderText = "Convênio"
        Me.convenio.Name = "convenio"
        Me.convenio.Width = 77
        '
        'btnRemover
        '
        Me.btnRemover.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRemover.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRemover.FlatAppearance.BorderSize = 0
        Me.btnRemover.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemover.Image = My.Resources.Resources.remover_36x36
        Me.btnRemover.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemover.Location = New System.Drawing.Point(494, 197)
        Me.btnRemover.Name = "btnRemover"
        Me.btnRemover.Size = New System.Drawing.Size(88, 32)
        Me.btnRemover.TabIndex = 82
        Me.btnRemover.TabStop = False
        Me.btnRemover.Text = "Remover"
        Me.btnRemover.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemover.UseVisualStyleBackColor = True
        '
        'btnGravar
        '
        Me.btnGravar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGravar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnGravar.FlatAppearance.BorderSize = 0
        Me.btnGravar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGravar.Image = My.Resources.Resources.salvar_36x36
        Me.btnGravar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGravar.Location = New System.Drawing.Point(395, 197)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(88, 32)
        Me.btnGravar.TabIndex = 81
        Me.btnGravar.TabStop = False
        Me.btnGravar.Text = "Gravar   "
        Me.btnGravar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'btnaddplano
        '
        Me.btnaddplano.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnaddplano.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnaddplano.FlatAppearance.BorderSize = 0
        Me.btnaddplano.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnaddplano.Image = My.Resources.Resources.add_24x24
        Me.btnaddplano.Location = New System.Drawing.Point(101, 123)
        Me.btnaddplano.Name = "btnaddplano"
        Me.btnaddplano.Size = New System.Drawing.Size(22, 26)
        Me.btnaddplano.TabIndex = 68
        Me.btnaddplano.TabStop = False
        Me.btnaddplano.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.ProgressBar1)
        Me.TabPage2.Controls.Add(Me.lblidExamesLaudo)
        Me.TabPage2.Controls.Add(Me.dgv2)
        Me.TabPage2.Controls.Add(Me.cmdImportar)
        Me.TabPage2.Controls.Add(Me.cmdExportar)
        Me.TabPage2.Controls.Add(Me.cmdEditaLeiaute)
        Me.TabPage2.Controls.Add(Me.cmdaddLeiaute)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(587, 242)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Leiaute     "
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(175, 207)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(406, 20)
        Me.ProgressBar1.TabIndex = 40
        Me.ProgressBar1.Visible = False
        '
        'lblidExamesLaudo
        '
        Me.lblidExamesLaudo.Location = New System.Drawing.Point(536, 199)
        Me.lblidExamesLaudo.Name = "lblidExamesLaudo"
        Me.lblidExamesLaudo.Size = New System.Drawing.Size(45, 13)
        Me.lblidExamesLaudo.TabIndex = 1
        Me.lblidExamesLaudo.Visible = False
        '
        'dgv2
        '
        Me.dgv2.AllowUserToAddRows = False
        Me.dgv2.AllowUserToDeleteRows = False
        Me.dgv2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgv2.ColumnHeadersHeight = 20
        Me.dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ativo, Me.Idexamelaudo, Me.idmetodologia, Me.idmaterial, Me.descricao, Me.metodologia, Me.material, Me.modelo, Me.tipoleiaute, Me.notaderodape, Me.observacaocoleta, Me.agrupar})
        Me.dgv2.Location = New System.Drawing.Point(3, 3)
        Me.dgv2.Name = "dgv2"
        Me.dgv2.RowHeadersWidth = 5
        Me.dgv2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv2.Size = New System.Drawing.Size(581, 193)
        Me.dgv2.TabIndex = 0
        Me.dgv2.TabStop = False
        '
        'ativo
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.Beige
        DataGridViewCellStyle9.NullValue = False
        Me.ativo.DefaultCellStyle = DataGridViewCellStyle9
        Me.ativo.HeaderText = "Ativo"
        Me.ativo.Name = "ativo"
        Me.ativo.ReadOnly = True
        Me.ativo.Width = 37
        '
        'Idexamelaudo
        '
        Me.Idexamelaudo.HeaderText = "ID"
        Me.Idexamelaudo.Name = "Idexamelaudo"
        Me.Idexamelaudo.Visible = False
        Me.Idexamelaudo.Width = 43
        '
        'idmetodologia
        '
        Me.idmetodologia.HeaderText = "ID Medotologia"
        Me.idmetodologia.Name = "idmetodologia"
        Me.idmetodologia.Visible = False
        Me.idmetodologia.Width = 104
        '
        'idmaterial
        '
        Me.idmaterial.HeaderText = "ID Material"
        Me.idmaterial.Name = "idmaterial"
        Me.idmaterial.Visible = False
        Me.idmaterial.Width = 83
        '
        'descricao
        '
        Me.descricao.HeaderText = "Descrição"
        Me.descricao.Name = "descricao"
        Me.descricao.ReadOnly = True
        Me.descricao.Width = 80
        '
        'metodologia
        '
        Me.metodologia.HeaderText = "Metodologia"
        Me.metodologia.Name = "metodologia"
        Me.metodologia.ReadOnly = True
        Me.metodologia.Width = 90
        '
        'material
        '
        Me.material.HeaderText = "Material"
        Me.material.Name = "material"
        Me.material.ReadOnly = True
        Me.material.Width = 69
        '
        'modelo
        '
        Me.modelo.HeaderText = "Modelo"
        Me.modelo.Name = "modelo"
        Me.modelo.ReadOnly = True
        Me.modelo.Width = 67
        '
        'tipoleiaute
        '
        Me.tipoleiaute.HeaderText = "Tipo de Leiaute"
        Me.tipoleiaute.Name = "tipoleiaute"
        Me.tipoleiaute.ReadOnly = True
        Me.tipoleiaute.Width = 106
        '
        'notaderodape
        '
        Me.notaderodape.HeaderText = "Nota de Rodapé"
        Me.notaderodape.Name = "notaderodape"
        Me.notaderodape.ReadOnly = True
        Me.notaderodape.Width = 111
        '
        'observacaocoleta
        '
        Me.observacaocoleta.HeaderText = "Obsevação Coleta"
        Me.observacaocoleta.Name = "observacaocoleta"
        Me.observacaocoleta.ReadOnly = True
        Me.observacaocoleta.Width = 120
        '
        'agrupar
        '
        Me.agrupar.HeaderText = "Permite Agrupar"
        Me.agrupar.Name = "agrupar"
        Me.agrupar.ReadOnly = True
        Me.agrupar.Width = 88
        '
        'cmdImportar
        '
        Me.cmdImportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdImportar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdImportar.FlatAppearance.BorderSize = 0
        Me.cmdImportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImportar.Image = My.Resources.Resources.importar_24x24
        Me.cmdImportar.Location = New System.Drawing.Point(137, 202)
        Me.cmdImportar.Name = "cmdImportar"
        Me.cmdImportar.Size = New System.Drawing.Size(22, 26)
        Me.cmdImportar.TabIndex = 73
        Me.cmdImportar.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdImportar, "Importar um modelo de arquivo TXT")
        Me.cmdImportar.UseVisualStyleBackColor = True
        '
        'cmdExportar
        '
        Me.cmdExportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdExportar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdExportar.FlatAppearance.BorderSize = 0
        Me.cmdExportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExportar.Image = My.Resources.Resources.export_24x24
        Me.cmdExportar.Location = New System.Drawing.Point(90, 202)
        Me.cmdExportar.Name = "cmdExportar"
        Me.cmdExportar.Size = New System.Drawing.Size(22, 26)
        Me.cmdExportar.TabIndex = 72
        Me.cmdExportar.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdExportar, "Exportar o leiaute atual para arquivo TXT")
        Me.cmdExportar.UseVisualStyleBackColor = True
        '
        'cmdEditaLeiaute
        '
        Me.cmdEditaLeiaute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdEditaLeiaute.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdEditaLeiaute.FlatAppearance.BorderSize = 0
        Me.cmdEditaLeiaute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdEditaLeiaute.Image = My.Resources.Resources.direita_24x24
        Me.cmdEditaLeiaute.Location = New System.Drawing.Point(33, 202)
        Me.cmdEditaLeiaute.Name = "cmdEditaLeiaute"
        Me.cmdEditaLeiaute.Size = New System.Drawing.Size(22, 26)
        Me.cmdEditaLeiaute.TabIndex = 71
        Me.cmdEditaLeiaute.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdEditaLeiaute, "Editar o leiaute selecionado")
        Me.cmdEditaLeiaute.UseVisualStyleBackColor = True
        '
        'cmdaddLeiaute
        '
        Me.cmdaddLeiaute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdaddLeiaute.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdaddLeiaute.FlatAppearance.BorderSize = 0
        Me.cmdaddLeiaute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdaddLeiaute.Image = My.Resources.Resources.add_24x24
        Me.cmdaddLeiaute.Location = New System.Drawing.Point(6, 202)
        Me.cmdaddLeiaute.Name = "cmdaddLeiaute"
        Me.cmdaddLeiaute.Size = New System.Drawing.Size(22, 26)
        Me.cmdaddLeiaute.TabIndex = 69
        Me.cmdaddLeiaute.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdaddLeiaute, "Criar um novo leiaute")
        Me.cmdaddLeiaute.UseVisualStyleBackColor = True
        '
        'cmdPesquisar
        '
        Me.cmdPesquisar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdPesquisar.FlatAppearance.BorderSize = 0
        Me.cmdPesquisar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPesquisar.Image = My.Resources.Resources.pesquisar_24x24
        Me.cmdPesquisar.Location = New System.Drawing.Point(100, 23)
        Me.cmdPesquisar.Name = "cmdPesquisar"
        Me.cmdPesquisar.Size = New System.Drawing.Size(22, 26)
        Me.cmdPesquisar.TabIndex = 3
        Me.cmdPesquisar.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdPesquisar, "Pesquisa entre os registros existentes")
        Me.cmdPesquisar.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdd.FlatAppearance.BorderSize = 0
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Image = My.Resources.Resources.add_24x24
        Me.cmdAdd.Location = New System.Drawing.Point(74, 23)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(22, 26)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdAdd, "Inicia a digitação de um novo registro")
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(7, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(190, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Descrição abreviada do procedimento:"
        '
        'txtdescricao
        '
        Me.txtdescricao.Location = New System.Drawing.Point(7, 67)
        Me.txtdescricao.MaxLength = 60
        Me.txtdescricao.Name = "txtdescricao"
        Me.txtdescricao.Size = New System.Drawing.Size(589, 20)
        Me.txtdescricao.TabIndex = 6
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo.Location = New System.Drawing.Point(7, 28)
        Me.txtCodigo.MaxLength = 8
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(55, 20)
        Me.txtCodigo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'chkweb
        '
        Me.chkweb.AutoSize = True
        Me.chkweb.Location = New System.Drawing.Point(418, 494)
        Me.chkweb.Name = "chkweb"
        Me.chkweb.Size = New System.Drawing.Size(119, 17)
        Me.chkweb.TabIndex = 85
        Me.chkweb.Text = "Atualizar na internet"
        Me.chkweb.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(546, 506)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 2
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnSair, "Fecha a tela atual")
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'frmExames
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 552)
        Me.Controls.Add(Me.chkweb)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmExames"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tabela de Exames"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
