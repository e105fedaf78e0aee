Partial Class frmLaboratoriosapoio
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLaboratoriosapoio))
        Me.btnlog = New System.Windows.Forms.Button()
        Me.cbotipointegracao = New System.Windows.Forms.ComboBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.txtnome = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.cmdPesquisar = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdIncluir = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.cmdExcluir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblidlaboratorioapoioconf = New System.Windows.Forms.Label()
        Me.btnAddtblaboratoriosapoioconf = New System.Windows.Forms.Button()
        Me.btnRemovetblaboratoriosapoioconf = New System.Windows.Forms.Button()
        Me.btnSavetblaboratoriosapoioconf = New System.Windows.Forms.Button()
        Me.txtvalor = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtchave = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dgvtblaboratoriosapoioconf = New System.Windows.Forms.DataGridView()
        Me.idlaboratorioapoioconf = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idlaboratorioapoio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mskidempresa = New System.Windows.Forms.TextBox()
        Me.txtcontatosuporte = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txttelefonesuporte = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtemailsuporte = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.mskcnpj = New System.Windows.Forms.MaskedTextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabDB = New System.Windows.Forms.TabPage()
        Me.lblidexame = New System.Windows.Forms.Label()
        Me.btnAssociar = New System.Windows.Forms.Button()
        Me.cboidexame_db = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.cboCodigoExameDB = New System.Windows.Forms.ComboBox()
        Me.btnRefreshDB = New System.Windows.Forms.Button()
        Me.DataGridViewDB = New System.Windows.Forms.DataGridView()
        Me.btnXmlDB = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabAlvaro = New System.Windows.Forms.TabPage()
        Me.lblidexame2 = New System.Windows.Forms.Label()
        Me.btnAssociarAlvaro = New System.Windows.Forms.Button()
        Me.cboidexame_alvaro = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnExcelAlvaro = New System.Windows.Forms.Button()
        Me.cboCodigoExameAlvaro = New System.Windows.Forms.ComboBox()
        Me.btnRefreshAlvaro = New System.Windows.Forms.Button()
        Me.DataGridViewAlvaro = New System.Windows.Forms.DataGridView()
        Me.btnXmlAlvaro = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabHermes = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnAssociarHermes = New System.Windows.Forms.Button()
        Me.cboidexame_hermes = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboCodigoExameHermes = New System.Windows.Forms.ComboBox()
        Me.btnRefreshHermes = New System.Windows.Forms.Button()
        Me.DataGridViewHermes = New System.Windows.Forms.DataGridView()
        Me.btnXmlHermes = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnLimpar = New System.Windows.Forms.Button()
        Me.btnTestarDasa = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvtblaboratoriosapoioconf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabDB.SuspendLayout()
        CType(Me.DataGridViewDB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabAlvaro.SuspendLayout()
        CType(Me.DataGridViewAlvaro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabHermes.SuspendLayout()
        CType(Me.DataGridViewHermes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnlog
        '
        Me.btnlog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnlog.FlatAppearance.BorderSize = 0
        Me.btnlog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnlog.Image = Global.Jalnenex.My.Resources.Resources.log_24x24
        Me.btnlog.Location = New System.Drawing.Point(373, 12)
        Me.btnlog.Name = "btnlog"
        Me.btnlog.Size = New System.Drawing.Size(22, 22)
        Me.btnlog.TabIndex = 5
        Me.btnlog.TabStop = False
        Me.btnlog.UseVisualStyleBackColor = True
        '
        'cbotipointegracao
        '
        Me.cbotipointegracao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbotipointegracao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbotipointegracao.FormattingEnabled = True
        Me.cbotipointegracao.Items.AddRange(New Object() {"API", "Web Service", "XML"})
        Me.cbotipointegracao.Location = New System.Drawing.Point(138, 107)
        Me.cbotipointegracao.Name = "cbotipointegracao"
        Me.cbotipointegracao.Size = New System.Drawing.Size(257, 21)
        Me.cbotipointegracao.Sorted = True
        Me.cbotipointegracao.TabIndex = 11
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(135, 91)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(85, 13)
        Me.Label98.TabIndex = 10
        Me.Label98.Text = "Tipo Integração:"
        '
        'txtnome
        '
        Me.txtnome.Location = New System.Drawing.Point(6, 67)
        Me.txtnome.MaxLength = 100
        Me.txtnome.Name = "txtnome"
        Me.txtnome.Size = New System.Drawing.Size(389, 20)
        Me.txtnome.TabIndex = 7
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(6, 51)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(94, 13)
        Me.Label47.TabIndex = 6
        Me.Label47.Text = "Nome Laboratório:"
        '
        'cmdPesquisar
        '
        Me.cmdPesquisar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdPesquisar.FlatAppearance.BorderSize = 0
        Me.cmdPesquisar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPesquisar.Image = Global.Jalnenex.My.Resources.Resources.pesquisar_24x24
        Me.cmdPesquisar.Location = New System.Drawing.Point(91, 23)
        Me.cmdPesquisar.Name = "cmdPesquisar"
        Me.cmdPesquisar.Size = New System.Drawing.Size(22, 26)
        Me.cmdPesquisar.TabIndex = 3
        Me.cmdPesquisar.TabStop = False
        Me.cmdPesquisar.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdd.FlatAppearance.BorderSize = 0
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Image = Global.Jalnenex.My.Resources.Resources.add_24x24
        Me.cmdAdd.Location = New System.Drawing.Point(65, 23)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(22, 26)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.TabStop = False
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo.Location = New System.Drawing.Point(6, 28)
        Me.txtCodigo.MaxLength = 8
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(55, 20)
        Me.txtCodigo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'cmdIncluir
        '
        Me.cmdIncluir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdIncluir.FlatAppearance.BorderSize = 0
        Me.cmdIncluir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdIncluir.Image = Global.Jalnenex.My.Resources.Resources.adicionar_48x48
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
        Me.cmdAlterar.Image = Global.Jalnenex.My.Resources.Resources.editar_48x48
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
        Me.cmdExcluir.Image = Global.Jalnenex.My.Resources.Resources.excluir_48x48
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
        Me.cmdCancelar.Image = Global.Jalnenex.My.Resources.Resources.voltar_48x48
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
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = Global.Jalnenex.My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(1047, 357)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 2
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmdIncluir)
        Me.GroupBox2.Controls.Add(Me.cmdAlterar)
        Me.GroupBox2.Controls.Add(Me.cmdExcluir)
        Me.GroupBox2.Controls.Add(Me.cmdCancelar)
        Me.GroupBox2.Location = New System.Drawing.Point(20, 341)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(323, 56)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.mskidempresa)
        Me.GroupBox1.Controls.Add(Me.txtcontatosuporte)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txttelefonesuporte)
        Me.GroupBox1.Controls.Add(Me.Label44)
        Me.GroupBox1.Controls.Add(Me.txtemailsuporte)
        Me.GroupBox1.Controls.Add(Me.Label43)
        Me.GroupBox1.Controls.Add(Me.mskcnpj)
        Me.GroupBox1.Controls.Add(Me.Label66)
        Me.GroupBox1.Controls.Add(Me.btnlog)
        Me.GroupBox1.Controls.Add(Me.cbotipointegracao)
        Me.GroupBox1.Controls.Add(Me.Label98)
        Me.GroupBox1.Controls.Add(Me.txtnome)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.cmdPesquisar)
        Me.GroupBox1.Controls.Add(Me.cmdAdd)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(911, 285)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblidlaboratorioapoioconf)
        Me.GroupBox3.Controls.Add(Me.btnAddtblaboratoriosapoioconf)
        Me.GroupBox3.Controls.Add(Me.btnRemovetblaboratoriosapoioconf)
        Me.GroupBox3.Controls.Add(Me.btnSavetblaboratoriosapoioconf)
        Me.GroupBox3.Controls.Add(Me.txtvalor)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtchave)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Controls.Add(Me.dgvtblaboratoriosapoioconf)
        Me.GroupBox3.Enabled = False
        Me.GroupBox3.Location = New System.Drawing.Point(401, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(504, 265)
        Me.GroupBox3.TabIndex = 18
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "[ Parâmetros ]"
        '
        'lblidlaboratorioapoioconf
        '
        Me.lblidlaboratorioapoioconf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblidlaboratorioapoioconf.BackColor = System.Drawing.Color.Transparent
        Me.lblidlaboratorioapoioconf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidlaboratorioapoioconf.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidlaboratorioapoioconf.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidlaboratorioapoioconf.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidlaboratorioapoioconf.ImageKey = "(none)"
        Me.lblidlaboratorioapoioconf.Location = New System.Drawing.Point(470, 12)
        Me.lblidlaboratorioapoioconf.Name = "lblidlaboratorioapoioconf"
        Me.lblidlaboratorioapoioconf.Size = New System.Drawing.Size(25, 14)
        Me.lblidlaboratorioapoioconf.TabIndex = 6
        Me.lblidlaboratorioapoioconf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnAddtblaboratoriosapoioconf
        '
        Me.btnAddtblaboratoriosapoioconf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddtblaboratoriosapoioconf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAddtblaboratoriosapoioconf.FlatAppearance.BorderSize = 0
        Me.btnAddtblaboratoriosapoioconf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddtblaboratoriosapoioconf.Image = Global.Jalnenex.My.Resources.Resources.add_24x24
        Me.btnAddtblaboratoriosapoioconf.Location = New System.Drawing.Point(3, 42)
        Me.btnAddtblaboratoriosapoioconf.Name = "btnAddtblaboratoriosapoioconf"
        Me.btnAddtblaboratoriosapoioconf.Size = New System.Drawing.Size(22, 26)
        Me.btnAddtblaboratoriosapoioconf.TabIndex = 1
        Me.btnAddtblaboratoriosapoioconf.TabStop = False
        Me.btnAddtblaboratoriosapoioconf.UseVisualStyleBackColor = True
        '
        'btnRemovetblaboratoriosapoioconf
        '
        Me.btnRemovetblaboratoriosapoioconf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRemovetblaboratoriosapoioconf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRemovetblaboratoriosapoioconf.FlatAppearance.BorderSize = 0
        Me.btnRemovetblaboratoriosapoioconf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemovetblaboratoriosapoioconf.Image = Global.Jalnenex.My.Resources.Resources.remover_36x36
        Me.btnRemovetblaboratoriosapoioconf.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemovetblaboratoriosapoioconf.Location = New System.Drawing.Point(459, 33)
        Me.btnRemovetblaboratoriosapoioconf.Name = "btnRemovetblaboratoriosapoioconf"
        Me.btnRemovetblaboratoriosapoioconf.Size = New System.Drawing.Size(45, 32)
        Me.btnRemovetblaboratoriosapoioconf.TabIndex = 8
        Me.btnRemovetblaboratoriosapoioconf.TabStop = False
        Me.btnRemovetblaboratoriosapoioconf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemovetblaboratoriosapoioconf.UseVisualStyleBackColor = True
        '
        'btnSavetblaboratoriosapoioconf
        '
        Me.btnSavetblaboratoriosapoioconf.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSavetblaboratoriosapoioconf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSavetblaboratoriosapoioconf.FlatAppearance.BorderSize = 0
        Me.btnSavetblaboratoriosapoioconf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSavetblaboratoriosapoioconf.Image = Global.Jalnenex.My.Resources.Resources.salvar_36x36
        Me.btnSavetblaboratoriosapoioconf.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSavetblaboratoriosapoioconf.Location = New System.Drawing.Point(425, 33)
        Me.btnSavetblaboratoriosapoioconf.Name = "btnSavetblaboratoriosapoioconf"
        Me.btnSavetblaboratoriosapoioconf.Size = New System.Drawing.Size(46, 32)
        Me.btnSavetblaboratoriosapoioconf.TabIndex = 7
        Me.btnSavetblaboratoriosapoioconf.TabStop = False
        Me.btnSavetblaboratoriosapoioconf.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSavetblaboratoriosapoioconf.UseVisualStyleBackColor = True
        '
        'txtvalor
        '
        Me.txtvalor.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtvalor.Location = New System.Drawing.Point(196, 42)
        Me.txtvalor.MaxLength = 40
        Me.txtvalor.Name = "txtvalor"
        Me.txtvalor.Size = New System.Drawing.Size(230, 20)
        Me.txtvalor.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(193, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Valor:"
        '
        'txtchave
        '
        Me.txtchave.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtchave.Location = New System.Drawing.Point(31, 42)
        Me.txtchave.MaxLength = 40
        Me.txtchave.Name = "txtchave"
        Me.txtchave.Size = New System.Drawing.Size(159, 20)
        Me.txtchave.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(31, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Chave:"
        '
        'dgvtblaboratoriosapoioconf
        '
        Me.dgvtblaboratoriosapoioconf.AllowUserToAddRows = False
        Me.dgvtblaboratoriosapoioconf.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvtblaboratoriosapoioconf.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvtblaboratoriosapoioconf.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvtblaboratoriosapoioconf.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvtblaboratoriosapoioconf.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvtblaboratoriosapoioconf.ColumnHeadersHeight = 20
        Me.dgvtblaboratoriosapoioconf.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvtblaboratoriosapoioconf.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idlaboratorioapoioconf, Me.idlaboratorioapoio, Me.chave, Me.valor})
        Me.dgvtblaboratoriosapoioconf.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvtblaboratoriosapoioconf.Location = New System.Drawing.Point(6, 82)
        Me.dgvtblaboratoriosapoioconf.Name = "dgvtblaboratoriosapoioconf"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvtblaboratoriosapoioconf.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvtblaboratoriosapoioconf.RowHeadersWidth = 5
        Me.dgvtblaboratoriosapoioconf.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgvtblaboratoriosapoioconf.RowTemplate.Height = 15
        Me.dgvtblaboratoriosapoioconf.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvtblaboratoriosapoioconf.Size = New System.Drawing.Size(492, 177)
        Me.dgvtblaboratoriosapoioconf.TabIndex = 0
        Me.dgvtblaboratoriosapoioconf.TabStop = False
        '
        'idlaboratorioapoioconf
        '
        Me.idlaboratorioapoioconf.HeaderText = "ID"
        Me.idlaboratorioapoioconf.Name = "idlaboratorioapoioconf"
        Me.idlaboratorioapoioconf.Visible = False
        Me.idlaboratorioapoioconf.Width = 43
        '
        'idlaboratorioapoio
        '
        Me.idlaboratorioapoio.HeaderText = "IDlaboratorioapoio"
        Me.idlaboratorioapoio.Name = "idlaboratorioapoio"
        Me.idlaboratorioapoio.Visible = False
        Me.idlaboratorioapoio.Width = 118
        '
        'chave
        '
        Me.chave.HeaderText = "Chave"
        Me.chave.Name = "chave"
        Me.chave.Width = 63
        '
        'valor
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.valor.DefaultCellStyle = DataGridViewCellStyle7
        Me.valor.HeaderText = "Valor"
        Me.valor.Name = "valor"
        Me.valor.Width = 56
        '
        'mskidempresa
        '
        Me.mskidempresa.BackColor = System.Drawing.SystemColors.Window
        Me.mskidempresa.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.mskidempresa.Location = New System.Drawing.Point(312, 14)
        Me.mskidempresa.MaxLength = 8
        Me.mskidempresa.Name = "mskidempresa"
        Me.mskidempresa.Size = New System.Drawing.Size(55, 20)
        Me.mskidempresa.TabIndex = 4
        Me.mskidempresa.Visible = False
        '
        'txtcontatosuporte
        '
        Me.txtcontatosuporte.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtcontatosuporte.Location = New System.Drawing.Point(6, 185)
        Me.txtcontatosuporte.MaxLength = 100
        Me.txtcontatosuporte.Name = "txtcontatosuporte"
        Me.txtcontatosuporte.Size = New System.Drawing.Size(389, 20)
        Me.txtcontatosuporte.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 169)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Contato suporte:"
        '
        'txttelefonesuporte
        '
        Me.txttelefonesuporte.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txttelefonesuporte.Location = New System.Drawing.Point(6, 224)
        Me.txttelefonesuporte.MaxLength = 100
        Me.txttelefonesuporte.Name = "txttelefonesuporte"
        Me.txttelefonesuporte.Size = New System.Drawing.Size(389, 20)
        Me.txttelefonesuporte.TabIndex = 17
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(6, 208)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(95, 13)
        Me.Label44.TabIndex = 16
        Me.Label44.Text = "Telefones suporte:"
        '
        'txtemailsuporte
        '
        Me.txtemailsuporte.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtemailsuporte.Location = New System.Drawing.Point(6, 146)
        Me.txtemailsuporte.MaxLength = 100
        Me.txtemailsuporte.Name = "txtemailsuporte"
        Me.txtemailsuporte.Size = New System.Drawing.Size(389, 20)
        Me.txtemailsuporte.TabIndex = 13
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 130)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(76, 13)
        Me.Label43.TabIndex = 12
        Me.Label43.Text = "E-mail suporte:"
        '
        'mskcnpj
        '
        Me.mskcnpj.Location = New System.Drawing.Point(6, 107)
        Me.mskcnpj.Mask = "99,999,999/9999-99"
        Me.mskcnpj.Name = "mskcnpj"
        Me.mskcnpj.Size = New System.Drawing.Size(115, 20)
        Me.mskcnpj.TabIndex = 9
        Me.mskcnpj.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(6, 91)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(37, 13)
        Me.Label66.TabIndex = 8
        Me.Label66.Text = "CNPJ:"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabDB)
        Me.TabControl1.Controls.Add(Me.TabAlvaro)
        Me.TabControl1.Controls.Add(Me.TabHermes)
        Me.TabControl1.Location = New System.Drawing.Point(16, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1078, 323)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1070, 297)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados Principais"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabDB
        '
        Me.TabDB.Controls.Add(Me.lblidexame)
        Me.TabDB.Controls.Add(Me.btnAssociar)
        Me.TabDB.Controls.Add(Me.cboidexame_db)
        Me.TabDB.Controls.Add(Me.Label7)
        Me.TabDB.Controls.Add(Me.btnExcel)
        Me.TabDB.Controls.Add(Me.cboCodigoExameDB)
        Me.TabDB.Controls.Add(Me.btnRefreshDB)
        Me.TabDB.Controls.Add(Me.DataGridViewDB)
        Me.TabDB.Controls.Add(Me.btnXmlDB)
        Me.TabDB.Controls.Add(Me.Label5)
        Me.TabDB.Location = New System.Drawing.Point(4, 22)
        Me.TabDB.Name = "TabDB"
        Me.TabDB.Padding = New System.Windows.Forms.Padding(3)
        Me.TabDB.Size = New System.Drawing.Size(1070, 297)
        Me.TabDB.TabIndex = 1
        Me.TabDB.Text = "Exames DB"
        Me.TabDB.UseVisualStyleBackColor = True
        '
        'lblidexame
        '
        Me.lblidexame.BackColor = System.Drawing.Color.Transparent
        Me.lblidexame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidexame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidexame.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidexame.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidexame.ImageKey = "(none)"
        Me.lblidexame.Location = New System.Drawing.Point(427, 3)
        Me.lblidexame.Name = "lblidexame"
        Me.lblidexame.Size = New System.Drawing.Size(29, 13)
        Me.lblidexame.TabIndex = 27
        Me.lblidexame.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidexame.Visible = False
        '
        'btnAssociar
        '
        Me.btnAssociar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAssociar.FlatAppearance.BorderSize = 0
        Me.btnAssociar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAssociar.Image = Global.Jalnenex.My.Resources.Resources.editar_36x36
        Me.btnAssociar.Location = New System.Drawing.Point(880, 9)
        Me.btnAssociar.Name = "btnAssociar"
        Me.btnAssociar.Size = New System.Drawing.Size(27, 26)
        Me.btnAssociar.TabIndex = 26
        Me.btnAssociar.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnAssociar, "Associar ao Jalnenex e criar leiaute!")
        Me.btnAssociar.UseVisualStyleBackColor = True
        '
        'cboidexame_db
        '
        Me.cboidexame_db.FormattingEnabled = True
        Me.cboidexame_db.Location = New System.Drawing.Point(520, 13)
        Me.cboidexame_db.Name = "cboidexame_db"
        Me.cboidexame_db.Size = New System.Drawing.Size(354, 21)
        Me.cboidexame_db.TabIndex = 25
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(434, 14)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 13)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Exame jalnenex"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExcel
        '
        Me.btnExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnExcel.FlatAppearance.BorderSize = 0
        Me.btnExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcel.Image = Global.Jalnenex.My.Resources.Resources.XLS_24
        Me.btnExcel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcel.Location = New System.Drawing.Point(932, 6)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(65, 32)
        Me.btnExcel.TabIndex = 23
        Me.btnExcel.TabStop = False
        Me.btnExcel.Text = "Excel"
        Me.btnExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnExcel, "Carregar parâmetros de exames a partir de do arquivo de exames fornecido pelo DB " &
        "Diagnósticos")
        Me.btnExcel.UseVisualStyleBackColor = True
        '
        'cboCodigoExameDB
        '
        Me.cboCodigoExameDB.FormattingEnabled = True
        Me.cboCodigoExameDB.Location = New System.Drawing.Point(117, 12)
        Me.cboCodigoExameDB.Name = "cboCodigoExameDB"
        Me.cboCodigoExameDB.Size = New System.Drawing.Size(272, 21)
        Me.cboCodigoExameDB.TabIndex = 22
        '
        'btnRefreshDB
        '
        Me.btnRefreshDB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRefreshDB.FlatAppearance.BorderSize = 0
        Me.btnRefreshDB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefreshDB.Image = Global.Jalnenex.My.Resources.Resources.refresh_32x32
        Me.btnRefreshDB.Location = New System.Drawing.Point(395, 9)
        Me.btnRefreshDB.Name = "btnRefreshDB"
        Me.btnRefreshDB.Size = New System.Drawing.Size(26, 26)
        Me.btnRefreshDB.TabIndex = 21
        Me.btnRefreshDB.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnRefreshDB, "Atualiza a lista (Refresh)")
        Me.btnRefreshDB.UseVisualStyleBackColor = True
        '
        'DataGridViewDB
        '
        Me.DataGridViewDB.AllowUserToAddRows = False
        Me.DataGridViewDB.AllowUserToDeleteRows = False
        Me.DataGridViewDB.AllowUserToOrderColumns = True
        Me.DataGridViewDB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewDB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewDB.Location = New System.Drawing.Point(9, 41)
        Me.DataGridViewDB.Name = "DataGridViewDB"
        Me.DataGridViewDB.Size = New System.Drawing.Size(1055, 250)
        Me.DataGridViewDB.TabIndex = 20
        '
        'btnXmlDB
        '
        Me.btnXmlDB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXmlDB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnXmlDB.FlatAppearance.BorderSize = 0
        Me.btnXmlDB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnXmlDB.Image = Global.Jalnenex.My.Resources.Resources.xml_24
        Me.btnXmlDB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnXmlDB.Location = New System.Drawing.Point(1003, 6)
        Me.btnXmlDB.Name = "btnXmlDB"
        Me.btnXmlDB.Size = New System.Drawing.Size(61, 32)
        Me.btnXmlDB.TabIndex = 19
        Me.btnXmlDB.TabStop = False
        Me.btnXmlDB.Text = "XML"
        Me.btnXmlDB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnXmlDB, "Carregar parâmetros de exames a partir de resultado em XML")
        Me.btnXmlDB.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 13)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Exames disponíveis"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabAlvaro
        '
        Me.TabAlvaro.Controls.Add(Me.btnLimpar)
        Me.TabAlvaro.Controls.Add(Me.btnTestarDasa)
        Me.TabAlvaro.Controls.Add(Me.lblidexame2)
        Me.TabAlvaro.Controls.Add(Me.btnAssociarAlvaro)
        Me.TabAlvaro.Controls.Add(Me.cboidexame_alvaro)
        Me.TabAlvaro.Controls.Add(Me.Label9)
        Me.TabAlvaro.Controls.Add(Me.btnExcelAlvaro)
        Me.TabAlvaro.Controls.Add(Me.cboCodigoExameAlvaro)
        Me.TabAlvaro.Controls.Add(Me.btnRefreshAlvaro)
        Me.TabAlvaro.Controls.Add(Me.DataGridViewAlvaro)
        Me.TabAlvaro.Controls.Add(Me.btnXmlAlvaro)
        Me.TabAlvaro.Controls.Add(Me.Label6)
        Me.TabAlvaro.Location = New System.Drawing.Point(4, 22)
        Me.TabAlvaro.Name = "TabAlvaro"
        Me.TabAlvaro.Padding = New System.Windows.Forms.Padding(3)
        Me.TabAlvaro.Size = New System.Drawing.Size(1070, 297)
        Me.TabAlvaro.TabIndex = 2
        Me.TabAlvaro.Text = "Exames Álvaro"
        Me.TabAlvaro.UseVisualStyleBackColor = True
        '
        'lblidexame2
        '
        Me.lblidexame2.BackColor = System.Drawing.Color.Transparent
        Me.lblidexame2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidexame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidexame2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidexame2.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidexame2.ImageKey = "(none)"
        Me.lblidexame2.Location = New System.Drawing.Point(427, 3)
        Me.lblidexame2.Name = "lblidexame2"
        Me.lblidexame2.Size = New System.Drawing.Size(29, 13)
        Me.lblidexame2.TabIndex = 33
        Me.lblidexame2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidexame2.Visible = False
        '
        'btnAssociarAlvaro
        '
        Me.btnAssociarAlvaro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAssociarAlvaro.FlatAppearance.BorderSize = 0
        Me.btnAssociarAlvaro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAssociarAlvaro.Image = Global.Jalnenex.My.Resources.Resources.editar_36x36
        Me.btnAssociarAlvaro.Location = New System.Drawing.Point(880, 9)
        Me.btnAssociarAlvaro.Name = "btnAssociarAlvaro"
        Me.btnAssociarAlvaro.Size = New System.Drawing.Size(27, 26)
        Me.btnAssociarAlvaro.TabIndex = 32
        Me.btnAssociarAlvaro.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnAssociarAlvaro, "Associar ao Jalnenex e criar leiaute!")
        Me.btnAssociarAlvaro.UseVisualStyleBackColor = True
        '
        'cboidexame_alvaro
        '
        Me.cboidexame_alvaro.FormattingEnabled = True
        Me.cboidexame_alvaro.Location = New System.Drawing.Point(520, 13)
        Me.cboidexame_alvaro.Name = "cboidexame_alvaro"
        Me.cboidexame_alvaro.Size = New System.Drawing.Size(354, 21)
        Me.cboidexame_alvaro.TabIndex = 31
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(434, 14)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 13)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "Exame jalnenex"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnExcelAlvaro
        '
        Me.btnExcelAlvaro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExcelAlvaro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnExcelAlvaro.FlatAppearance.BorderSize = 0
        Me.btnExcelAlvaro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExcelAlvaro.Image = Global.Jalnenex.My.Resources.Resources.XLS_24
        Me.btnExcelAlvaro.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExcelAlvaro.Location = New System.Drawing.Point(932, 6)
        Me.btnExcelAlvaro.Name = "btnExcelAlvaro"
        Me.btnExcelAlvaro.Size = New System.Drawing.Size(65, 32)
        Me.btnExcelAlvaro.TabIndex = 29
        Me.btnExcelAlvaro.TabStop = False
        Me.btnExcelAlvaro.Text = "Excel"
        Me.btnExcelAlvaro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnExcelAlvaro, "Carregar parâmetros de exames a partir de do arquivo de exames fornecido pelo Álv" &
        "aro")
        Me.btnExcelAlvaro.UseVisualStyleBackColor = True
        '
        'cboCodigoExameAlvaro
        '
        Me.cboCodigoExameAlvaro.FormattingEnabled = True
        Me.cboCodigoExameAlvaro.Location = New System.Drawing.Point(117, 12)
        Me.cboCodigoExameAlvaro.Name = "cboCodigoExameAlvaro"
        Me.cboCodigoExameAlvaro.Size = New System.Drawing.Size(272, 21)
        Me.cboCodigoExameAlvaro.TabIndex = 28
        '
        'btnRefreshAlvaro
        '
        Me.btnRefreshAlvaro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRefreshAlvaro.FlatAppearance.BorderSize = 0
        Me.btnRefreshAlvaro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefreshAlvaro.Image = Global.Jalnenex.My.Resources.Resources.refresh_32x32
        Me.btnRefreshAlvaro.Location = New System.Drawing.Point(394, 9)
        Me.btnRefreshAlvaro.Name = "btnRefreshAlvaro"
        Me.btnRefreshAlvaro.Size = New System.Drawing.Size(28, 26)
        Me.btnRefreshAlvaro.TabIndex = 27
        Me.btnRefreshAlvaro.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnRefreshAlvaro, "Atualiza a lista (Refresh)")
        Me.btnRefreshAlvaro.UseVisualStyleBackColor = True
        '
        'DataGridViewAlvaro
        '
        Me.DataGridViewAlvaro.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewAlvaro.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewAlvaro.Location = New System.Drawing.Point(9, 41)
        Me.DataGridViewAlvaro.Name = "DataGridViewAlvaro"
        Me.DataGridViewAlvaro.Size = New System.Drawing.Size(1055, 225)
        Me.DataGridViewAlvaro.TabIndex = 26
        '
        'btnXmlAlvaro
        '
        Me.btnXmlAlvaro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXmlAlvaro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnXmlAlvaro.FlatAppearance.BorderSize = 0
        Me.btnXmlAlvaro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnXmlAlvaro.Image = Global.Jalnenex.My.Resources.Resources.xml_24
        Me.btnXmlAlvaro.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnXmlAlvaro.Location = New System.Drawing.Point(1003, 6)
        Me.btnXmlAlvaro.Name = "btnXmlAlvaro"
        Me.btnXmlAlvaro.Size = New System.Drawing.Size(61, 32)
        Me.btnXmlAlvaro.TabIndex = 25
        Me.btnXmlAlvaro.TabStop = False
        Me.btnXmlAlvaro.Text = "XML"
        Me.btnXmlAlvaro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnXmlAlvaro, "Carregar parâmetros de exames a partir de resultado em XML")
        Me.btnXmlAlvaro.UseVisualStyleBackColor = True
        Me.btnXmlAlvaro.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(101, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Exames disponíveis"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabHermes
        '
        Me.TabHermes.Controls.Add(Me.Label8)
        Me.TabHermes.Controls.Add(Me.btnAssociarHermes)
        Me.TabHermes.Controls.Add(Me.cboidexame_hermes)
        Me.TabHermes.Controls.Add(Me.Label10)
        Me.TabHermes.Controls.Add(Me.cboCodigoExameHermes)
        Me.TabHermes.Controls.Add(Me.btnRefreshHermes)
        Me.TabHermes.Controls.Add(Me.DataGridViewHermes)
        Me.TabHermes.Controls.Add(Me.btnXmlHermes)
        Me.TabHermes.Controls.Add(Me.Label11)
        Me.TabHermes.Location = New System.Drawing.Point(4, 22)
        Me.TabHermes.Name = "TabHermes"
        Me.TabHermes.Padding = New System.Windows.Forms.Padding(3)
        Me.TabHermes.Size = New System.Drawing.Size(1070, 297)
        Me.TabHermes.TabIndex = 3
        Me.TabHermes.Text = "Exames Hermes Pardini"
        Me.TabHermes.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label8.ImageKey = "(none)"
        Me.Label8.Location = New System.Drawing.Point(427, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(29, 13)
        Me.Label8.TabIndex = 42
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'btnAssociarHermes
        '
        Me.btnAssociarHermes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAssociarHermes.FlatAppearance.BorderSize = 0
        Me.btnAssociarHermes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAssociarHermes.Image = Global.Jalnenex.My.Resources.Resources.editar_36x36
        Me.btnAssociarHermes.Location = New System.Drawing.Point(880, 10)
        Me.btnAssociarHermes.Name = "btnAssociarHermes"
        Me.btnAssociarHermes.Size = New System.Drawing.Size(27, 26)
        Me.btnAssociarHermes.TabIndex = 41
        Me.btnAssociarHermes.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnAssociarHermes, "Associar ao Jalnenex e criar leiaute!")
        Me.btnAssociarHermes.UseVisualStyleBackColor = True
        '
        'cboidexame_hermes
        '
        Me.cboidexame_hermes.FormattingEnabled = True
        Me.cboidexame_hermes.Location = New System.Drawing.Point(520, 14)
        Me.cboidexame_hermes.Name = "cboidexame_hermes"
        Me.cboidexame_hermes.Size = New System.Drawing.Size(354, 21)
        Me.cboidexame_hermes.TabIndex = 40
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(434, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 13)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Exame jalnenex"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cboCodigoExameHermes
        '
        Me.cboCodigoExameHermes.FormattingEnabled = True
        Me.cboCodigoExameHermes.Location = New System.Drawing.Point(117, 13)
        Me.cboCodigoExameHermes.Name = "cboCodigoExameHermes"
        Me.cboCodigoExameHermes.Size = New System.Drawing.Size(272, 21)
        Me.cboCodigoExameHermes.TabIndex = 38
        '
        'btnRefreshHermes
        '
        Me.btnRefreshHermes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRefreshHermes.FlatAppearance.BorderSize = 0
        Me.btnRefreshHermes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefreshHermes.Image = Global.Jalnenex.My.Resources.Resources.refresh_32x32
        Me.btnRefreshHermes.Location = New System.Drawing.Point(394, 10)
        Me.btnRefreshHermes.Name = "btnRefreshHermes"
        Me.btnRefreshHermes.Size = New System.Drawing.Size(28, 26)
        Me.btnRefreshHermes.TabIndex = 37
        Me.btnRefreshHermes.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnRefreshHermes, "Atualiza a lista (Refresh)")
        Me.btnRefreshHermes.UseVisualStyleBackColor = True
        '
        'DataGridViewHermes
        '
        Me.DataGridViewHermes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridViewHermes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewHermes.Location = New System.Drawing.Point(9, 42)
        Me.DataGridViewHermes.Name = "DataGridViewHermes"
        Me.DataGridViewHermes.Size = New System.Drawing.Size(1055, 250)
        Me.DataGridViewHermes.TabIndex = 36
        '
        'btnXmlHermes
        '
        Me.btnXmlHermes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXmlHermes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnXmlHermes.FlatAppearance.BorderSize = 0
        Me.btnXmlHermes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnXmlHermes.Image = Global.Jalnenex.My.Resources.Resources.xml_24
        Me.btnXmlHermes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnXmlHermes.Location = New System.Drawing.Point(1003, 7)
        Me.btnXmlHermes.Name = "btnXmlHermes"
        Me.btnXmlHermes.Size = New System.Drawing.Size(61, 32)
        Me.btnXmlHermes.TabIndex = 35
        Me.btnXmlHermes.TabStop = False
        Me.btnXmlHermes.Text = "XML"
        Me.btnXmlHermes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnXmlHermes, "Carregar parâmetros de exames a partir de resultado em XML")
        Me.btnXmlHermes.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 13)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "Exames disponíveis"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnLimpar
        '
        Me.btnLimpar.Location = New System.Drawing.Point(972, 271)
        Me.btnLimpar.Name = "btnLimpar"
        Me.btnLimpar.Size = New System.Drawing.Size(92, 23)
        Me.btnLimpar.TabIndex = 86
        Me.btnLimpar.Text = "Limpar"
        Me.btnLimpar.UseVisualStyleBackColor = True
        '
        'btnTestarDasa
        '
        Me.btnTestarDasa.Location = New System.Drawing.Point(845, 270)
        Me.btnTestarDasa.Name = "btnTestarDasa"
        Me.btnTestarDasa.Size = New System.Drawing.Size(121, 23)
        Me.btnTestarDasa.TabIndex = 85
        Me.btnTestarDasa.Text = "Testar Web Service"
        Me.ToolTip1.SetToolTip(Me.btnTestarDasa, "Verifica se o web service do Álvaro está funcionando")
        Me.btnTestarDasa.UseVisualStyleBackColor = True
        '
        'frmLaboratoriosapoio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1106, 403)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLaboratoriosapoio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Laboratórios de Apoio"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgvtblaboratoriosapoioconf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabDB.ResumeLayout(False)
        Me.TabDB.PerformLayout()
        CType(Me.DataGridViewDB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabAlvaro.ResumeLayout(False)
        Me.TabAlvaro.PerformLayout()
        CType(Me.DataGridViewAlvaro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabHermes.ResumeLayout(False)
        Me.TabHermes.PerformLayout()
        CType(Me.DataGridViewHermes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
