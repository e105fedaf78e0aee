Partial Class frmConvenios
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConvenios))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdIncluir = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.cmdExcluir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnlog = New System.Windows.Forms.Button()
        Me.chk2003 = New System.Windows.Forms.CheckBox()
        Me.txtNomeArquivo = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtregistroans = New System.Windows.Forms.TextBox()
        Me.lblcodmunibge = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtcodigonoconvenio = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtnumerocontrato = New System.Windows.Forms.TextBox()
        Me.mskfinalvigencia = New System.Windows.Forms.MaskedTextBox()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.mskiniciovigencia = New System.Windows.Forms.MaskedTextBox()
        Me.txtsite = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txttelefonefax = New System.Windows.Forms.MaskedTextBox()
        Me.txttelefonefixo2 = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txttelefonefixo1 = New System.Windows.Forms.MaskedTextBox()
        Me.txtnomecontato = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbocodmunibge = New System.Windows.Forms.ComboBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cbouf = New System.Windows.Forms.ComboBox()
        Me.txtcomplemento = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtnumero = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtlogradouro = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtbairro = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.mskcep = New System.Windows.Forms.MaskedTextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtie = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.mskcnpj = New System.Windows.Forms.MaskedTextBox()
        Me.txtim = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.chkObrigarEndereco = New System.Windows.Forms.CheckBox()
        Me.chkObrigarCPF = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.mskqtdexamesmes = New System.Windows.Forms.MaskedTextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.mskretissqn = New System.Windows.Forms.MaskedTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.mskretpis = New System.Windows.Forms.MaskedTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.mskretcsll = New System.Windows.Forms.MaskedTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.mskretcofins = New System.Windows.Forms.MaskedTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.mskretinss = New System.Windows.Forms.MaskedTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.mskprazovenctoaposemissaofatura = New System.Windows.Forms.MaskedTextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.mskdiaemissaofatura = New System.Windows.Forms.MaskedTextBox()
        Me.chksolicitarautorizacao = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboschematiss = New System.Windows.Forms.ComboBox()
        Me.chkfaturarnaoautorizados = New System.Windows.Forms.CheckBox()
        Me.chksepararfaturas = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.lblidconvenioplano = New System.Windows.Forms.Label()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.idconvenioplano = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idconvenio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.observacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.percentualpagoconvenio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.mskpercentualpagoconvenio = New System.Windows.Forms.MaskedTextBox()
        Me.txtobservacao = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtdescricao = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnRemover = New System.Windows.Forms.Button()
        Me.btnGravar = New System.Windows.Forms.Button()
        Me.btnaddplano = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnCorreção = New System.Windows.Forms.Button()
        Me.btnImportarxls = New System.Windows.Forms.Button()
        Me.lblidtabeladeprecosclone = New System.Windows.Forms.Label()
        Me.cboidtabeladeprecosclone = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cmdImportar = New System.Windows.Forms.Button()
        Me.btnaplicarpreco = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Dgv2 = New System.Windows.Forms.DataGridView()
        Me.idconveioexamepreco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idconvenio1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idexamepreco = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.exame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ch = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.acobrar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.necessitaautorizacao = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.codigonoconvenio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naocobre = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.codamb = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.mskvalordoch = New System.Windows.Forms.MaskedTextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cbotipovalor = New System.Windows.Forms.ComboBox()
        Me.lblidtabeladeprecos = New System.Windows.Forms.Label()
        Me.cboidtabeladeprecos = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.cmdPesquisar = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnome = New System.Windows.Forms.TextBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnOk = New System.Windows.Forms.Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cbocolunaamb = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.cbocolunavalor = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.cbocolunaCh = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.cbonomeplan = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmdIncluir)
        Me.GroupBox2.Controls.Add(Me.cmdAlterar)
        Me.GroupBox2.Controls.Add(Me.cmdExcluir)
        Me.GroupBox2.Controls.Add(Me.cmdCancelar)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 376)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(323, 56)
        Me.GroupBox2.TabIndex = 7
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
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnlog)
        Me.GroupBox1.Controls.Add(Me.chk2003)
        Me.GroupBox1.Controls.Add(Me.txtNomeArquivo)
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.cmdPesquisar)
        Me.GroupBox1.Controls.Add(Me.cmdAdd)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtnome)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(5, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1032, 369)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'btnlog
        '
        Me.btnlog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnlog.FlatAppearance.BorderSize = 0
        Me.btnlog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnlog.Image = My.Resources.Resources.log_24x24
        Me.btnlog.Location = New System.Drawing.Point(906, 28)
        Me.btnlog.Name = "btnlog"
        Me.btnlog.Size = New System.Drawing.Size(22, 22)
        Me.btnlog.TabIndex = 140
        Me.btnlog.TabStop = False
        Me.btnlog.UseVisualStyleBackColor = True
        '
        'chk2003
        '
        Me.chk2003.AutoSize = True
        Me.chk2003.Location = New System.Drawing.Point(941, 72)
        Me.chk2003.Name = "chk2003"
        Me.chk2003.Size = New System.Drawing.Size(79, 17)
        Me.chk2003.TabIndex = 142
        Me.chk2003.Text = "Excel 2003"
        Me.chk2003.UseVisualStyleBackColor = True
        Me.chk2003.Visible = False
        '
        'txtNomeArquivo
        '
        Me.txtNomeArquivo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNomeArquivo.Location = New System.Drawing.Point(898, 69)
        Me.txtNomeArquivo.Name = "txtNomeArquivo"
        Me.txtNomeArquivo.Size = New System.Drawing.Size(37, 20)
        Me.txtNomeArquivo.TabIndex = 136
        Me.txtNomeArquivo.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(4, 95)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1021, 274)
        Me.TabControl1.TabIndex = 6
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label38)
        Me.TabPage1.Controls.Add(Me.txtregistroans)
        Me.TabPage1.Controls.Add(Me.lblcodmunibge)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.txtcodigonoconvenio)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.txtnumerocontrato)
        Me.TabPage1.Controls.Add(Me.mskfinalvigencia)
        Me.TabPage1.Controls.Add(Me.Label97)
        Me.TabPage1.Controls.Add(Me.mskiniciovigencia)
        Me.TabPage1.Controls.Add(Me.txtsite)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtemail)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.txttelefonefax)
        Me.TabPage1.Controls.Add(Me.txttelefonefixo2)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txttelefonefixo1)
        Me.TabPage1.Controls.Add(Me.txtnomecontato)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.cbocodmunibge)
        Me.TabPage1.Controls.Add(Me.Label98)
        Me.TabPage1.Controls.Add(Me.lblEstado)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.cbouf)
        Me.TabPage1.Controls.Add(Me.txtcomplemento)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.txtnumero)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.txtlogradouro)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.txtbairro)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.mskcep)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtie)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.mskcnpj)
        Me.TabPage1.Controls.Add(Me.txtim)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 31)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1013, 239)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Dados Gerais"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(453, 182)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(117, 13)
        Me.Label38.TabIndex = 40
        Me.Label38.Text = "Num. Registro na ANS:"
        '
        'txtregistroans
        '
        Me.txtregistroans.Location = New System.Drawing.Point(456, 199)
        Me.txtregistroans.MaxLength = 6
        Me.txtregistroans.Name = "txtregistroans"
        Me.txtregistroans.Size = New System.Drawing.Size(114, 20)
        Me.txtregistroans.TabIndex = 41
        '
        'lblcodmunibge
        '
        Me.lblcodmunibge.BackColor = System.Drawing.Color.Transparent
        Me.lblcodmunibge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodmunibge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodmunibge.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblcodmunibge.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblcodmunibge.ImageKey = "(none)"
        Me.lblcodmunibge.Location = New System.Drawing.Point(463, 94)
        Me.lblcodmunibge.Name = "lblcodmunibge"
        Me.lblcodmunibge.Size = New System.Drawing.Size(59, 13)
        Me.lblcodmunibge.TabIndex = 21
        Me.lblcodmunibge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcodmunibge.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(266, 182)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(154, 13)
        Me.Label16.TabIndex = 38
        Me.Label16.Text = "Cod. Laboratório na operadora:"
        '
        'txtcodigonoconvenio
        '
        Me.txtcodigonoconvenio.Location = New System.Drawing.Point(268, 199)
        Me.txtcodigonoconvenio.MaxLength = 14
        Me.txtcodigonoconvenio.Name = "txtcodigonoconvenio"
        Me.txtcodigonoconvenio.Size = New System.Drawing.Size(184, 20)
        Me.txtcodigonoconvenio.TabIndex = 39
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(161, 182)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 13)
        Me.Label8.TabIndex = 36
        Me.Label8.Text = "Num. Contrato:"
        '
        'txtnumerocontrato
        '
        Me.txtnumerocontrato.Location = New System.Drawing.Point(164, 199)
        Me.txtnumerocontrato.MaxLength = 10
        Me.txtnumerocontrato.Name = "txtnumerocontrato"
        Me.txtnumerocontrato.Size = New System.Drawing.Size(95, 20)
        Me.txtnumerocontrato.TabIndex = 37
        '
        'mskfinalvigencia
        '
        Me.mskfinalvigencia.Location = New System.Drawing.Point(86, 199)
        Me.mskfinalvigencia.Mask = "00/00/0000"
        Me.mskfinalvigencia.Name = "mskfinalvigencia"
        Me.mskfinalvigencia.Size = New System.Drawing.Size(70, 20)
        Me.mskfinalvigencia.TabIndex = 35
        Me.mskfinalvigencia.ValidatingType = GetType(Date)
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(5, 183)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(113, 13)
        Me.Label97.TabIndex = 33
        Me.Label97.Text = "Vigência do convênio:"
        '
        'mskiniciovigencia
        '
        Me.mskiniciovigencia.Location = New System.Drawing.Point(8, 199)
        Me.mskiniciovigencia.Mask = "00/00/0000"
        Me.mskiniciovigencia.Name = "mskiniciovigencia"
        Me.mskiniciovigencia.Size = New System.Drawing.Size(70, 20)
        Me.mskiniciovigencia.TabIndex = 34
        Me.mskiniciovigencia.ValidatingType = GetType(Date)
        '
        'txtsite
        '
        Me.txtsite.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtsite.Location = New System.Drawing.Point(582, 154)
        Me.txtsite.MaxLength = 40
        Me.txtsite.Name = "txtsite"
        Me.txtsite.Size = New System.Drawing.Size(187, 20)
        Me.txtsite.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(582, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(28, 13)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Site:"
        '
        'txtemail
        '
        Me.txtemail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtemail.Location = New System.Drawing.Point(326, 154)
        Me.txtemail.MaxLength = 40
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(250, 20)
        Me.txtemail.TabIndex = 30
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(326, 138)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(38, 13)
        Me.Label43.TabIndex = 29
        Me.Label43.Text = "E-mail:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(220, 138)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(27, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "Fax:"
        '
        'txttelefonefax
        '
        Me.txttelefonefax.Location = New System.Drawing.Point(220, 154)
        Me.txttelefonefax.Mask = "(99) 0000-0000"
        Me.txttelefonefax.Name = "txttelefonefax"
        Me.txttelefonefax.Size = New System.Drawing.Size(100, 20)
        Me.txttelefonefax.TabIndex = 28
        '
        'txttelefonefixo2
        '
        Me.txttelefonefixo2.Location = New System.Drawing.Point(113, 154)
        Me.txttelefonefixo2.Mask = "(99) 00000-0000"
        Me.txttelefonefixo2.Name = "txttelefonefixo2"
        Me.txttelefonefixo2.Size = New System.Drawing.Size(100, 20)
        Me.txttelefonefixo2.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 137)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Telefones:"
        '
        'txttelefonefixo1
        '
        Me.txttelefonefixo1.Location = New System.Drawing.Point(6, 154)
        Me.txttelefonefixo1.Mask = "(99) 0000-0000"
        Me.txttelefonefixo1.Name = "txttelefonefixo1"
        Me.txttelefonefixo1.Size = New System.Drawing.Size(100, 20)
        Me.txttelefonefixo1.TabIndex = 25
        '
        'txtnomecontato
        '
        Me.txtnomecontato.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnomecontato.Location = New System.Drawing.Point(531, 109)
        Me.txtnomecontato.MaxLength = 70
        Me.txtnomecontato.Name = "txtnomecontato"
        Me.txtnomecontato.Size = New System.Drawing.Size(238, 20)
        Me.txtnomecontato.TabIndex = 23
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(528, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Nome Contato:"
        '
        'cbocodmunibge
        '
        Me.cbocodmunibge.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbocodmunibge.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbocodmunibge.FormattingEnabled = True
        Me.cbocodmunibge.Location = New System.Drawing.Point(268, 108)
        Me.cbocodmunibge.Name = "cbocodmunibge"
        Me.cbocodmunibge.Size = New System.Drawing.Size(256, 21)
        Me.cbocodmunibge.Sorted = True
        Me.cbocodmunibge.TabIndex = 20
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(266, 93)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(43, 13)
        Me.Label98.TabIndex = 19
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
        Me.lblEstado.Location = New System.Drawing.Point(70, 107)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(184, 20)
        Me.lblEstado.TabIndex = 18
        Me.lblEstado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(7, 92)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(21, 13)
        Me.Label11.TabIndex = 16
        Me.Label11.Text = "UF"
        '
        'cbouf
        '
        Me.cbouf.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbouf.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbouf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbouf.FormattingEnabled = True
        Me.cbouf.Location = New System.Drawing.Point(7, 107)
        Me.cbouf.MaxLength = 2
        Me.cbouf.Name = "cbouf"
        Me.cbouf.Size = New System.Drawing.Size(56, 21)
        Me.cbouf.Sorted = True
        Me.cbouf.TabIndex = 17
        '
        'txtcomplemento
        '
        Me.txtcomplemento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtcomplemento.Location = New System.Drawing.Point(531, 64)
        Me.txtcomplemento.MaxLength = 20
        Me.txtcomplemento.Name = "txtcomplemento"
        Me.txtcomplemento.Size = New System.Drawing.Size(119, 20)
        Me.txtcomplemento.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(528, 49)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(74, 13)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Complemento:"
        '
        'txtnumero
        '
        Me.txtnumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnumero.Location = New System.Drawing.Point(456, 64)
        Me.txtnumero.MaxLength = 10
        Me.txtnumero.Name = "txtnumero"
        Me.txtnumero.Size = New System.Drawing.Size(66, 20)
        Me.txtnumero.TabIndex = 13
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(456, 49)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Nº:"
        '
        'txtlogradouro
        '
        Me.txtlogradouro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtlogradouro.Location = New System.Drawing.Point(268, 64)
        Me.txtlogradouro.MaxLength = 70
        Me.txtlogradouro.Name = "txtlogradouro"
        Me.txtlogradouro.Size = New System.Drawing.Size(184, 20)
        Me.txtlogradouro.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(268, 49)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Logradouro:"
        '
        'txtbairro
        '
        Me.txtbairro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtbairro.Location = New System.Drawing.Point(82, 64)
        Me.txtbairro.MaxLength = 50
        Me.txtbairro.Name = "txtbairro"
        Me.txtbairro.Size = New System.Drawing.Size(180, 20)
        Me.txtbairro.TabIndex = 9
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(79, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 7
        Me.Label9.Text = "Bairro:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(6, 49)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(28, 13)
        Me.Label49.TabIndex = 6
        Me.Label49.Text = "CEP"
        '
        'mskcep
        '
        Me.mskcep.Location = New System.Drawing.Point(6, 64)
        Me.mskcep.Mask = "99,999-999"
        Me.mskcep.Name = "mskcep"
        Me.mskcep.Size = New System.Drawing.Size(68, 20)
        Me.mskcep.TabIndex = 8
        Me.mskcep.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(266, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Insc. Estadual:"
        '
        'txtie
        '
        Me.txtie.Location = New System.Drawing.Point(268, 20)
        Me.txtie.MaxLength = 10
        Me.txtie.Name = "txtie"
        Me.txtie.Size = New System.Drawing.Size(89, 20)
        Me.txtie.TabIndex = 5
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(135, 3)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(81, 13)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Insc. Municipal:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "CNPJ:"
        '
        'mskcnpj
        '
        Me.mskcnpj.Location = New System.Drawing.Point(6, 20)
        Me.mskcnpj.Mask = "00,000,000/0000-00"
        Me.mskcnpj.Name = "mskcnpj"
        Me.mskcnpj.Size = New System.Drawing.Size(108, 20)
        Me.mskcnpj.TabIndex = 1
        Me.mskcnpj.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtim
        '
        Me.txtim.Location = New System.Drawing.Point(135, 20)
        Me.txtim.MaxLength = 10
        Me.txtim.Name = "txtim"
        Me.txtim.Size = New System.Drawing.Size(89, 20)
        Me.txtim.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.chkObrigarEndereco)
        Me.TabPage2.Controls.Add(Me.chkObrigarCPF)
        Me.TabPage2.Controls.Add(Me.Label39)
        Me.TabPage2.Controls.Add(Me.mskqtdexamesmes)
        Me.TabPage2.Controls.Add(Me.CheckBox1)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.Label25)
        Me.TabPage2.Controls.Add(Me.mskretissqn)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.mskretpis)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.mskretcsll)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.mskretcofins)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.mskretinss)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.mskprazovenctoaposemissaofatura)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.mskdiaemissaofatura)
        Me.TabPage2.Controls.Add(Me.chksolicitarautorizacao)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.cboschematiss)
        Me.TabPage2.Controls.Add(Me.chkfaturarnaoautorizados)
        Me.TabPage2.Controls.Add(Me.chksepararfaturas)
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 31)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1013, 239)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Faturamento"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkObrigarEndereco
        '
        Me.chkObrigarEndereco.AutoSize = True
        Me.chkObrigarEndereco.Location = New System.Drawing.Point(9, 110)
        Me.chkObrigarEndereco.Name = "chkObrigarEndereco"
        Me.chkObrigarEndereco.Size = New System.Drawing.Size(192, 17)
        Me.chkObrigarEndereco.TabIndex = 71
        Me.chkObrigarEndereco.Text = "Solicitar endereço obrigatoriamente"
        Me.chkObrigarEndereco.UseVisualStyleBackColor = True
        '
        'chkObrigarCPF
        '
        Me.chkObrigarCPF.AutoSize = True
        Me.chkObrigarCPF.Location = New System.Drawing.Point(9, 89)
        Me.chkObrigarCPF.Name = "chkObrigarCPF"
        Me.chkObrigarCPF.Size = New System.Drawing.Size(197, 17)
        Me.chkObrigarCPF.TabIndex = 70
        Me.chkObrigarCPF.Text = "Solicitar Nº do CPF obrigatoriamente"
        Me.chkObrigarCPF.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(584, 20)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(129, 13)
        Me.Label39.TabIndex = 68
        Me.Label39.Text = "Limite Mensal de Exames:"
        '
        'mskqtdexamesmes
        '
        Me.mskqtdexamesmes.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskqtdexamesmes.Location = New System.Drawing.Point(588, 36)
        Me.mskqtdexamesmes.Mask = "0000"
        Me.mskqtdexamesmes.Name = "mskqtdexamesmes"
        Me.mskqtdexamesmes.Size = New System.Drawing.Size(57, 31)
        Me.mskqtdexamesmes.TabIndex = 69
        Me.mskqtdexamesmes.Text = "0"
        Me.mskqtdexamesmes.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.ToolTip1.SetToolTip(Me.mskqtdexamesmes, "Se o convênio possuir um limite mensal, informe aqui, ou deixe com 0 (zero) caso " & _
        "contrário")
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(9, 70)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(188, 17)
        Me.CheckBox1.TabIndex = 67
        Me.CheckBox1.Text = "Solicitar Nº do cartão do convênio"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(539, 218)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(15, 13)
        Me.Label31.TabIndex = 66
        Me.Label31.Text = "%"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(539, 165)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(15, 13)
        Me.Label30.TabIndex = 65
        Me.Label30.Text = "%"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(421, 212)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(15, 13)
        Me.Label29.TabIndex = 64
        Me.Label29.Text = "%"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(421, 165)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(15, 13)
        Me.Label28.TabIndex = 63
        Me.Label28.Text = "%"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(286, 212)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(15, 13)
        Me.Label27.TabIndex = 62
        Me.Label27.Text = "%"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(183, 165)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(139, 13)
        Me.Label26.TabIndex = 49
        Me.Label26.Text = "Substituição Tributária:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(446, 190)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(43, 13)
        Me.Label25.TabIndex = 58
        Me.Label25.Text = "ISSQN:"
        '
        'mskretissqn
        '
        Me.mskretissqn.Location = New System.Drawing.Point(446, 208)
        Me.mskretissqn.Name = "mskretissqn"
        Me.mskretissqn.Size = New System.Drawing.Size(90, 20)
        Me.mskretissqn.TabIndex = 59
        Me.mskretissqn.Text = "0,00"
        Me.mskretissqn.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskretissqn.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(446, 145)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(27, 13)
        Me.Label24.TabIndex = 56
        Me.Label24.Text = "PIS:"
        '
        'mskretpis
        '
        Me.mskretpis.Location = New System.Drawing.Point(446, 161)
        Me.mskretpis.Name = "mskretpis"
        Me.mskretpis.Size = New System.Drawing.Size(90, 20)
        Me.mskretpis.TabIndex = 57
        Me.mskretpis.Text = "0,00"
        Me.mskretpis.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskretpis.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(328, 190)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(36, 13)
        Me.Label23.TabIndex = 54
        Me.Label23.Text = "CSLL:"
        '
        'mskretcsll
        '
        Me.mskretcsll.Location = New System.Drawing.Point(328, 208)
        Me.mskretcsll.Name = "mskretcsll"
        Me.mskretcsll.Size = New System.Drawing.Size(90, 20)
        Me.mskretcsll.TabIndex = 55
        Me.mskretcsll.Text = "0,00"
        Me.mskretcsll.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskretcsll.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(328, 145)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(49, 13)
        Me.Label22.TabIndex = 52
        Me.Label22.Text = "COFINS:"
        '
        'mskretcofins
        '
        Me.mskretcofins.Location = New System.Drawing.Point(328, 161)
        Me.mskretcofins.Name = "mskretcofins"
        Me.mskretcofins.Size = New System.Drawing.Size(90, 20)
        Me.mskretcofins.TabIndex = 53
        Me.mskretcofins.Text = "0,00"
        Me.mskretcofins.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskretcofins.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(188, 190)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 13)
        Me.Label21.TabIndex = 50
        Me.Label21.Text = "INSS:"
        '
        'mskretinss
        '
        Me.mskretinss.Location = New System.Drawing.Point(187, 208)
        Me.mskretinss.Name = "mskretinss"
        Me.mskretinss.Size = New System.Drawing.Size(90, 20)
        Me.mskretinss.TabIndex = 51
        Me.mskretinss.Text = "0,00"
        Me.mskretinss.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskretinss.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 190)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(179, 13)
        Me.Label19.TabIndex = 45
        Me.Label19.Text = "Qtd. Dias vencimento após emissão:"
        '
        'mskprazovenctoaposemissaofatura
        '
        Me.mskprazovenctoaposemissaofatura.Location = New System.Drawing.Point(9, 208)
        Me.mskprazovenctoaposemissaofatura.Mask = "00"
        Me.mskprazovenctoaposemissaofatura.Name = "mskprazovenctoaposemissaofatura"
        Me.mskprazovenctoaposemissaofatura.Size = New System.Drawing.Size(42, 20)
        Me.mskprazovenctoaposemissaofatura.TabIndex = 46
        Me.mskprazovenctoaposemissaofatura.Text = "0"
        Me.mskprazovenctoaposemissaofatura.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(5, 145)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(97, 13)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Dia emissão fatura:"
        '
        'mskdiaemissaofatura
        '
        Me.mskdiaemissaofatura.Location = New System.Drawing.Point(9, 161)
        Me.mskdiaemissaofatura.Mask = "00"
        Me.mskdiaemissaofatura.Name = "mskdiaemissaofatura"
        Me.mskdiaemissaofatura.Size = New System.Drawing.Size(42, 20)
        Me.mskdiaemissaofatura.TabIndex = 44
        Me.mskdiaemissaofatura.Text = "0"
        Me.mskdiaemissaofatura.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'chksolicitarautorizacao
        '
        Me.chksolicitarautorizacao.AutoSize = True
        Me.chksolicitarautorizacao.Location = New System.Drawing.Point(9, 16)
        Me.chksolicitarautorizacao.Name = "chksolicitarautorizacao"
        Me.chksolicitarautorizacao.Size = New System.Drawing.Size(121, 17)
        Me.chksolicitarautorizacao.TabIndex = 41
        Me.chksolicitarautorizacao.Text = "Solicitar autorização"
        Me.chksolicitarautorizacao.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(150, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(125, 13)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "Versão do schema TISS:"
        Me.Label17.Visible = False
        '
        'cboschematiss
        '
        Me.cboschematiss.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cboschematiss.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboschematiss.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboschematiss.FormattingEnabled = True
        Me.cboschematiss.Items.AddRange(New Object() {"Não se aplica", "Versão 2.01.02", "Versão 2.01.03"})
        Me.cboschematiss.Location = New System.Drawing.Point(150, 20)
        Me.cboschematiss.MaxLength = 2
        Me.cboschematiss.Name = "cboschematiss"
        Me.cboschematiss.Size = New System.Drawing.Size(306, 21)
        Me.cboschematiss.Sorted = True
        Me.cboschematiss.TabIndex = 48
        Me.cboschematiss.Visible = False
        '
        'chkfaturarnaoautorizados
        '
        Me.chkfaturarnaoautorizados.AutoSize = True
        Me.chkfaturarnaoautorizados.Location = New System.Drawing.Point(9, 52)
        Me.chkfaturarnaoautorizados.Name = "chkfaturarnaoautorizados"
        Me.chkfaturarnaoautorizados.Size = New System.Drawing.Size(304, 17)
        Me.chkfaturarnaoautorizados.TabIndex = 42
        Me.chkfaturarnaoautorizados.Text = "Permite faturamento de pedidos com autorização pendente"
        Me.chkfaturarnaoautorizados.UseVisualStyleBackColor = True
        Me.chkfaturarnaoautorizados.Visible = False
        '
        'chksepararfaturas
        '
        Me.chksepararfaturas.AutoSize = True
        Me.chksepararfaturas.Location = New System.Drawing.Point(9, 34)
        Me.chksepararfaturas.Name = "chksepararfaturas"
        Me.chksepararfaturas.Size = New System.Drawing.Size(123, 17)
        Me.chksepararfaturas.TabIndex = 40
        Me.chksepararfaturas.Text = "Habilitar faturamento"
        Me.chksepararfaturas.UseVisualStyleBackColor = True
        Me.chksepararfaturas.Visible = False
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.lblidconvenioplano)
        Me.TabPage4.Controls.Add(Me.Dgv1)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.mskpercentualpagoconvenio)
        Me.TabPage4.Controls.Add(Me.txtobservacao)
        Me.TabPage4.Controls.Add(Me.Label20)
        Me.TabPage4.Controls.Add(Me.txtdescricao)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.btnRemover)
        Me.TabPage4.Controls.Add(Me.btnGravar)
        Me.TabPage4.Controls.Add(Me.btnaddplano)
        Me.TabPage4.ImageIndex = 3
        Me.TabPage4.Location = New System.Drawing.Point(4, 31)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1013, 239)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Planos        "
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'lblidconvenioplano
        '
        Me.lblidconvenioplano.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblidconvenioplano.BackColor = System.Drawing.Color.Transparent
        Me.lblidconvenioplano.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidconvenioplano.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidconvenioplano.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidconvenioplano.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidconvenioplano.ImageKey = "(none)"
        Me.lblidconvenioplano.Location = New System.Drawing.Point(248, 194)
        Me.lblidconvenioplano.Name = "lblidconvenioplano"
        Me.lblidconvenioplano.Size = New System.Drawing.Size(33, 14)
        Me.lblidconvenioplano.TabIndex = 64
        Me.lblidconvenioplano.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.Dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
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
        Me.Dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idconvenioplano, Me.idconvenio, Me.descricao, Me.observacao, Me.percentualpagoconvenio})
        Me.Dgv1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgv1.Location = New System.Drawing.Point(3, 3)
        Me.Dgv1.Name = "Dgv1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.Dgv1.RowHeadersWidth = 10
        Me.Dgv1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Dgv1.RowTemplate.Height = 15
        Me.Dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv1.Size = New System.Drawing.Size(985, 177)
        Me.Dgv1.TabIndex = 60
        Me.Dgv1.TabStop = False
        '
        'idconvenioplano
        '
        Me.idconvenioplano.HeaderText = "ID"
        Me.idconvenioplano.Name = "idconvenioplano"
        Me.idconvenioplano.Visible = False
        Me.idconvenioplano.Width = 43
        '
        'idconvenio
        '
        Me.idconvenio.HeaderText = "I DConvenio"
        Me.idconvenio.Name = "idconvenio"
        Me.idconvenio.Visible = False
        Me.idconvenio.Width = 91
        '
        'descricao
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.descricao.DefaultCellStyle = DataGridViewCellStyle4
        Me.descricao.HeaderText = "Descrição"
        Me.descricao.Name = "descricao"
        Me.descricao.Width = 80
        '
        'observacao
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.NullValue = Nothing
        Me.observacao.DefaultCellStyle = DataGridViewCellStyle5
        Me.observacao.HeaderText = "Observação"
        Me.observacao.Name = "observacao"
        Me.observacao.Width = 90
        '
        'percentualpagoconvenio
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0,00"
        Me.percentualpagoconvenio.DefaultCellStyle = DataGridViewCellStyle6
        Me.percentualpagoconvenio.HeaderText = "Cobertura (%)"
        Me.percentualpagoconvenio.Name = "percentualpagoconvenio"
        Me.percentualpagoconvenio.Width = 95
        '
        'Label33
        '
        Me.Label33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(355, 214)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(15, 13)
        Me.Label33.TabIndex = 68
        Me.Label33.Text = "%"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label34
        '
        Me.Label34.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(286, 196)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(56, 13)
        Me.Label34.TabIndex = 65
        Me.Label34.Text = "Cobertura:"
        '
        'mskpercentualpagoconvenio
        '
        Me.mskpercentualpagoconvenio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.mskpercentualpagoconvenio.Location = New System.Drawing.Point(287, 211)
        Me.mskpercentualpagoconvenio.Name = "mskpercentualpagoconvenio"
        Me.mskpercentualpagoconvenio.Size = New System.Drawing.Size(67, 20)
        Me.mskpercentualpagoconvenio.TabIndex = 66
        Me.mskpercentualpagoconvenio.Text = "0,00"
        Me.mskpercentualpagoconvenio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskpercentualpagoconvenio.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'txtobservacao
        '
        Me.txtobservacao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtobservacao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtobservacao.Location = New System.Drawing.Point(376, 211)
        Me.txtobservacao.MaxLength = 70
        Me.txtobservacao.Name = "txtobservacao"
        Me.txtobservacao.Size = New System.Drawing.Size(238, 20)
        Me.txtobservacao.TabIndex = 68
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(376, 196)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(68, 13)
        Me.Label20.TabIndex = 67
        Me.Label20.Text = "Observação:"
        '
        'txtdescricao
        '
        Me.txtdescricao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtdescricao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtdescricao.Location = New System.Drawing.Point(4, 211)
        Me.txtdescricao.MaxLength = 40
        Me.txtdescricao.Name = "txtdescricao"
        Me.txtdescricao.Size = New System.Drawing.Size(277, 20)
        Me.txtdescricao.TabIndex = 63
        '
        'Label32
        '
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(1, 196)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(103, 13)
        Me.Label32.TabIndex = 61
        Me.Label32.Text = "Descrição do Plano:"
        '
        'btnRemover
        '
        Me.btnRemover.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnRemover.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRemover.FlatAppearance.BorderSize = 0
        Me.btnRemover.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemover.Image = My.Resources.Resources.remover_36x36
        Me.btnRemover.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemover.Location = New System.Drawing.Point(695, 204)
        Me.btnRemover.Name = "btnRemover"
        Me.btnRemover.Size = New System.Drawing.Size(88, 32)
        Me.btnRemover.TabIndex = 70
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
        Me.btnGravar.Location = New System.Drawing.Point(616, 204)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(88, 32)
        Me.btnGravar.TabIndex = 69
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
        Me.btnaddplano.Location = New System.Drawing.Point(101, 186)
        Me.btnaddplano.Name = "btnaddplano"
        Me.btnaddplano.Size = New System.Drawing.Size(22, 26)
        Me.btnaddplano.TabIndex = 62
        Me.btnaddplano.TabStop = False
        Me.btnaddplano.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnCorreção)
        Me.TabPage3.Controls.Add(Me.btnImportarxls)
        Me.TabPage3.Controls.Add(Me.lblidtabeladeprecosclone)
        Me.TabPage3.Controls.Add(Me.cboidtabeladeprecosclone)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.cmdImportar)
        Me.TabPage3.Controls.Add(Me.btnaplicarpreco)
        Me.TabPage3.Controls.Add(Me.Button1)
        Me.TabPage3.Controls.Add(Me.Dgv2)
        Me.TabPage3.Controls.Add(Me.Label37)
        Me.TabPage3.Controls.Add(Me.mskvalordoch)
        Me.TabPage3.Controls.Add(Me.Label36)
        Me.TabPage3.Controls.Add(Me.cbotipovalor)
        Me.TabPage3.Controls.Add(Me.lblidtabeladeprecos)
        Me.TabPage3.Controls.Add(Me.cboidtabeladeprecos)
        Me.TabPage3.Controls.Add(Me.Label35)
        Me.TabPage3.ImageIndex = 4
        Me.TabPage3.Location = New System.Drawing.Point(4, 31)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1013, 239)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Preços/Exames Cobertos"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnCorreção
        '
        Me.btnCorreção.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCorreção.FlatAppearance.BorderSize = 0
        Me.btnCorreção.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCorreção.Image = My.Resources.Resources.calculadora_24
        Me.btnCorreção.Location = New System.Drawing.Point(946, 16)
        Me.btnCorreção.Name = "btnCorreção"
        Me.btnCorreção.Size = New System.Drawing.Size(22, 26)
        Me.btnCorreção.TabIndex = 79
        Me.btnCorreção.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnCorreção, "Reajusta o valor em R$ com base em um índice a ser informado")
        Me.btnCorreção.UseVisualStyleBackColor = True
        '
        'btnImportarxls
        '
        Me.btnImportarxls.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnImportarxls.FlatAppearance.BorderSize = 0
        Me.btnImportarxls.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImportarxls.Image = My.Resources.Resources.XLS_24
        Me.btnImportarxls.Location = New System.Drawing.Point(977, 16)
        Me.btnImportarxls.Name = "btnImportarxls"
        Me.btnImportarxls.Size = New System.Drawing.Size(22, 26)
        Me.btnImportarxls.TabIndex = 78
        Me.btnImportarxls.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnImportarxls, "Atualizar R$ e CH com base em planilha do Excel com código AMB informado")
        Me.btnImportarxls.UseVisualStyleBackColor = True
        '
        'lblidtabeladeprecosclone
        '
        Me.lblidtabeladeprecosclone.BackColor = System.Drawing.Color.Transparent
        Me.lblidtabeladeprecosclone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidtabeladeprecosclone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidtabeladeprecosclone.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidtabeladeprecosclone.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidtabeladeprecosclone.ImageKey = "(none)"
        Me.lblidtabeladeprecosclone.Location = New System.Drawing.Point(688, 6)
        Me.lblidtabeladeprecosclone.Name = "lblidtabeladeprecosclone"
        Me.lblidtabeladeprecosclone.Size = New System.Drawing.Size(49, 13)
        Me.lblidtabeladeprecosclone.TabIndex = 77
        Me.lblidtabeladeprecosclone.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidtabeladeprecosclone.Visible = False
        '
        'cboidtabeladeprecosclone
        '
        Me.cboidtabeladeprecosclone.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidtabeladeprecosclone.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidtabeladeprecosclone.FormattingEnabled = True
        Me.cboidtabeladeprecosclone.Location = New System.Drawing.Point(489, 22)
        Me.cboidtabeladeprecosclone.Name = "cboidtabeladeprecosclone"
        Me.cboidtabeladeprecosclone.Size = New System.Drawing.Size(248, 21)
        Me.cboidtabeladeprecosclone.TabIndex = 76
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(487, 7)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(137, 13)
        Me.Label41.TabIndex = 75
        Me.Label41.Text = "Clonar tabela de preços de:"
        '
        'cmdImportar
        '
        Me.cmdImportar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdImportar.FlatAppearance.BorderSize = 0
        Me.cmdImportar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImportar.Image = My.Resources.Resources.importar_24x24
        Me.cmdImportar.Location = New System.Drawing.Point(743, 18)
        Me.cmdImportar.Name = "cmdImportar"
        Me.cmdImportar.Size = New System.Drawing.Size(22, 26)
        Me.cmdImportar.TabIndex = 74
        Me.cmdImportar.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdImportar, "Inicia a clonagem da tabela selecionada")
        Me.cmdImportar.UseVisualStyleBackColor = True
        '
        'btnaplicarpreco
        '
        Me.btnaplicarpreco.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnaplicarpreco.FlatAppearance.BorderSize = 0
        Me.btnaplicarpreco.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnaplicarpreco.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnaplicarpreco.Image = My.Resources.Resources.direita_24x24
        Me.btnaplicarpreco.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnaplicarpreco.Location = New System.Drawing.Point(414, 22)
        Me.btnaplicarpreco.Name = "btnaplicarpreco"
        Me.btnaplicarpreco.Size = New System.Drawing.Size(69, 20)
        Me.btnaplicarpreco.TabIndex = 71
        Me.btnaplicarpreco.TabStop = False
        Me.btnaplicarpreco.Text = "aplicar"
        Me.btnaplicarpreco.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnaplicarpreco, "Atualiza os valores a cobras conforme referência selecionada e atualiza exames qu" & _
        "e estão na tabela de preços na cobertura do convênio")
        Me.btnaplicarpreco.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.salvar_36x36
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(769, 16)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(171, 32)
        Me.Button1.TabIndex = 70
        Me.Button1.TabStop = False
        Me.Button1.Text = "Gravar Alterações da Lista"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Button1, "Grava todos os dados informados manualmente na tabela")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Dgv2
        '
        Me.Dgv2.AllowUserToAddRows = False
        Me.Dgv2.AllowUserToDeleteRows = False
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.Dgv2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.Dgv2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Dgv2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.Dgv2.ColumnHeadersHeight = 20
        Me.Dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dgv2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idconveioexamepreco, Me.idconvenio1, Me.idexamepreco, Me.exame, Me.valor, Me.ch, Me.acobrar, Me.necessitaautorizacao, Me.codigonoconvenio, Me.naocobre, Me.codamb})
        Me.Dgv2.Location = New System.Drawing.Point(3, 49)
        Me.Dgv2.Name = "Dgv2"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv2.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.Dgv2.RowHeadersWidth = 10
        Me.Dgv2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Dgv2.RowTemplate.Height = 18
        Me.Dgv2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv2.Size = New System.Drawing.Size(1007, 178)
        Me.Dgv2.TabIndex = 61
        Me.Dgv2.TabStop = False
        '
        'idconveioexamepreco
        '
        Me.idconveioexamepreco.HeaderText = "ID"
        Me.idconveioexamepreco.Name = "idconveioexamepreco"
        Me.idconveioexamepreco.Visible = False
        Me.idconveioexamepreco.Width = 43
        '
        'idconvenio1
        '
        Me.idconvenio1.HeaderText = "IDConvenio"
        Me.idconvenio1.Name = "idconvenio1"
        Me.idconvenio1.Visible = False
        Me.idconvenio1.Width = 88
        '
        'idexamepreco
        '
        Me.idexamepreco.HeaderText = "IdExamePreco"
        Me.idexamepreco.Name = "idexamepreco"
        Me.idexamepreco.Visible = False
        Me.idexamepreco.Width = 101
        '
        'exame
        '
        Me.exame.HeaderText = "Exame"
        Me.exame.Name = "exame"
        Me.exame.ReadOnly = True
        Me.exame.Width = 64
        '
        'valor
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0,00"
        Me.valor.DefaultCellStyle = DataGridViewCellStyle10
        Me.valor.HeaderText = "R$"
        Me.valor.Name = "valor"
        Me.valor.Width = 46
        '
        'ch
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0,00"
        Me.ch.DefaultCellStyle = DataGridViewCellStyle11
        Me.ch.HeaderText = "CH"
        Me.ch.Name = "ch"
        Me.ch.Width = 47
        '
        'acobrar
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0,00"
        Me.acobrar.DefaultCellStyle = DataGridViewCellStyle12
        Me.acobrar.HeaderText = "A Cobrar R$"
        Me.acobrar.Name = "acobrar"
        Me.acobrar.ReadOnly = True
        Me.acobrar.Width = 90
        '
        'necessitaautorizacao
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle13.NullValue = False
        Me.necessitaautorizacao.DefaultCellStyle = DataGridViewCellStyle13
        Me.necessitaautorizacao.HeaderText = "Sol. Aut. Prévia"
        Me.necessitaautorizacao.Name = "necessitaautorizacao"
        Me.necessitaautorizacao.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.necessitaautorizacao.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.necessitaautorizacao.Width = 105
        '
        'codigonoconvenio
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.codigonoconvenio.DefaultCellStyle = DataGridViewCellStyle14
        Me.codigonoconvenio.HeaderText = "Cód. Externo"
        Me.codigonoconvenio.Name = "codigonoconvenio"
        Me.codigonoconvenio.Width = 93
        '
        'naocobre
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle15.NullValue = False
        Me.naocobre.DefaultCellStyle = DataGridViewCellStyle15
        Me.naocobre.HeaderText = "Não Coberto"
        Me.naocobre.Name = "naocobre"
        Me.naocobre.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.naocobre.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.naocobre.Width = 92
        '
        'codamb
        '
        Me.codamb.HeaderText = "Cód. AMB"
        Me.codamb.Name = "codamb"
        Me.codamb.ReadOnly = True
        Me.codamb.Width = 80
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(345, 7)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(67, 13)
        Me.Label37.TabIndex = 58
        Me.Label37.Text = "Valor do CH:"
        '
        'mskvalordoch
        '
        Me.mskvalordoch.Location = New System.Drawing.Point(345, 23)
        Me.mskvalordoch.Name = "mskvalordoch"
        Me.mskvalordoch.Size = New System.Drawing.Size(67, 20)
        Me.mskvalordoch.TabIndex = 59
        Me.mskvalordoch.Text = "0,00"
        Me.mskvalordoch.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskvalordoch.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(261, 7)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(62, 13)
        Me.Label36.TabIndex = 30
        Me.Label36.Text = "Referência:"
        '
        'cbotipovalor
        '
        Me.cbotipovalor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbotipovalor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbotipovalor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbotipovalor.FormattingEnabled = True
        Me.cbotipovalor.Items.AddRange(New Object() {"R$", "CHs"})
        Me.cbotipovalor.Location = New System.Drawing.Point(261, 22)
        Me.cbotipovalor.MaxLength = 2
        Me.cbotipovalor.Name = "cbotipovalor"
        Me.cbotipovalor.Size = New System.Drawing.Size(78, 21)
        Me.cbotipovalor.TabIndex = 31
        '
        'lblidtabeladeprecos
        '
        Me.lblidtabeladeprecos.BackColor = System.Drawing.Color.Transparent
        Me.lblidtabeladeprecos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidtabeladeprecos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidtabeladeprecos.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidtabeladeprecos.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidtabeladeprecos.ImageKey = "(none)"
        Me.lblidtabeladeprecos.Location = New System.Drawing.Point(207, 6)
        Me.lblidtabeladeprecos.Name = "lblidtabeladeprecos"
        Me.lblidtabeladeprecos.Size = New System.Drawing.Size(49, 13)
        Me.lblidtabeladeprecos.TabIndex = 29
        Me.lblidtabeladeprecos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidtabeladeprecos.Visible = False
        '
        'cboidtabeladeprecos
        '
        Me.cboidtabeladeprecos.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidtabeladeprecos.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidtabeladeprecos.FormattingEnabled = True
        Me.cboidtabeladeprecos.Location = New System.Drawing.Point(8, 22)
        Me.cboidtabeladeprecos.Name = "cboidtabeladeprecos"
        Me.cboidtabeladeprecos.Size = New System.Drawing.Size(248, 21)
        Me.cboidtabeladeprecos.TabIndex = 28
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(6, 7)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(130, 13)
        Me.Label35.TabIndex = 27
        Me.Label35.Text = "Tabela de Preços padrão:"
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
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(91, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Nome/Descrição:"
        '
        'txtnome
        '
        Me.txtnome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnome.Location = New System.Drawing.Point(15, 67)
        Me.txtnome.MaxLength = 50
        Me.txtnome.Name = "txtnome"
        Me.txtnome.Size = New System.Drawing.Size(451, 20)
        Me.txtnome.TabIndex = 5
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo.Location = New System.Drawing.Point(15, 28)
        Me.txtCodigo.MaxLength = 8
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(55, 20)
        Me.txtCodigo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'btnOk
        '
        Me.btnOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnOk.FlatAppearance.BorderSize = 0
        Me.btnOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOk.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOk.Image = My.Resources.Resources.direita_24x24
        Me.btnOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOk.Location = New System.Drawing.Point(583, 29)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(47, 20)
        Me.btnOk.TabIndex = 72
        Me.btnOk.TabStop = False
        Me.btnOk.Text = "Ok"
        Me.btnOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnOk, "Atualiza os valores a cobras conforme referência selecionada")
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.btnOk)
        Me.GroupBox3.Controls.Add(Me.cbocolunaamb)
        Me.GroupBox3.Controls.Add(Me.Label45)
        Me.GroupBox3.Controls.Add(Me.cbocolunavalor)
        Me.GroupBox3.Controls.Add(Me.Label44)
        Me.GroupBox3.Controls.Add(Me.cbocolunaCh)
        Me.GroupBox3.Controls.Add(Me.Label42)
        Me.GroupBox3.Controls.Add(Me.cbonomeplan)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Location = New System.Drawing.Point(339, 377)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(637, 57)
        Me.GroupBox3.TabIndex = 143
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Informe os nomes conforme consta na planilha:"
        Me.GroupBox3.Visible = False
        '
        'cbocolunaamb
        '
        Me.cbocolunaamb.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbocolunaamb.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbocolunaamb.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbocolunaamb.FormattingEnabled = True
        Me.cbocolunaamb.Location = New System.Drawing.Point(450, 30)
        Me.cbocolunaamb.MaxLength = 2
        Me.cbocolunaamb.Name = "cbocolunaamb"
        Me.cbocolunaamb.Size = New System.Drawing.Size(130, 21)
        Me.cbocolunaamb.Sorted = True
        Me.cbocolunaamb.TabIndex = 24
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(453, 14)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(117, 13)
        Me.Label45.TabIndex = 23
        Me.Label45.Text = "Coluna com Cód. AMB:"
        '
        'cbocolunavalor
        '
        Me.cbocolunavalor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbocolunavalor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbocolunavalor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbocolunavalor.FormattingEnabled = True
        Me.cbocolunavalor.Location = New System.Drawing.Point(305, 30)
        Me.cbocolunavalor.MaxLength = 2
        Me.cbocolunavalor.Name = "cbocolunavalor"
        Me.cbocolunavalor.Size = New System.Drawing.Size(142, 21)
        Me.cbocolunavalor.Sorted = True
        Me.cbocolunavalor.TabIndex = 22
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.Location = New System.Drawing.Point(302, 14)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(83, 13)
        Me.Label44.TabIndex = 21
        Me.Label44.Text = "Coluna com R$:"
        '
        'cbocolunaCh
        '
        Me.cbocolunaCh.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbocolunaCh.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbocolunaCh.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbocolunaCh.FormattingEnabled = True
        Me.cbocolunaCh.Location = New System.Drawing.Point(160, 30)
        Me.cbocolunaCh.MaxLength = 2
        Me.cbocolunaCh.Name = "cbocolunaCh"
        Me.cbocolunaCh.Size = New System.Drawing.Size(142, 21)
        Me.cbocolunaCh.Sorted = True
        Me.cbocolunaCh.TabIndex = 20
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(162, 14)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(84, 13)
        Me.Label42.TabIndex = 19
        Me.Label42.Text = "Coluna com CH:"
        '
        'cbonomeplan
        '
        Me.cbonomeplan.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbonomeplan.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbonomeplan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbonomeplan.FormattingEnabled = True
        Me.cbonomeplan.Location = New System.Drawing.Point(15, 30)
        Me.cbonomeplan.MaxLength = 2
        Me.cbonomeplan.Name = "cbonomeplan"
        Me.cbonomeplan.Size = New System.Drawing.Size(142, 21)
        Me.cbonomeplan.Sorted = True
        Me.cbonomeplan.TabIndex = 18
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.Location = New System.Drawing.Point(12, 14)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(92, 13)
        Me.Label40.TabIndex = 4
        Me.Label40.Text = "Nome da planilha:"
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(982, 387)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 8
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "dados_gerais_48x48.png")
        Me.ImageList1.Images.SetKeyName(1, "faturamento_48x48.png")
        Me.ImageList1.Images.SetKeyName(2, "historico_48x48.png")
        Me.ImageList1.Images.SetKeyName(3, "planos_48x48.png")
        Me.ImageList1.Images.SetKeyName(4, "precos_48x48.png")
        '
        'frmConvenios
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1047, 441)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmConvenios"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro de Convênios/Operadoras"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
