Partial Class frmClientes
    Inherits System.Windows.Forms.Form

    'NOTE: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientes))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtnomesocial = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtnomemae = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblidespecie = New System.Windows.Forms.Label()
        Me.lblidraca = New System.Windows.Forms.Label()
        Me.mskidade = New System.Windows.Forms.MaskedTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cboidraca = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboidespecie = New System.Windows.Forms.ComboBox()
        Me.chkHipertenso = New System.Windows.Forms.CheckBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtsenhaweb = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cbofatorrh = New System.Windows.Forms.ComboBox()
        Me.cbogruposanguineo = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.mskvalidadecartao = New System.Windows.Forms.MaskedTextBox()
        Me.txtemail = New System.Windows.Forms.TextBox()
        Me.txtmatriculaconvenio = New System.Windows.Forms.TextBox()
        Me.mskcep = New System.Windows.Forms.MaskedTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cborelacaoconvenio = New System.Windows.Forms.ComboBox()
        Me.txtbairro = New System.Windows.Forms.TextBox()
        Me.lblidconvenio = New System.Windows.Forms.Label()
        Me.lblcodmunibge = New System.Windows.Forms.Label()
        Me.cboidconvenio = New System.Windows.Forms.ComboBox()
        Me.cbocodmunibge = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.mskdatacadastro = New System.Windows.Forms.MaskedTextBox()
        Me.lblEstado = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnHoje = New System.Windows.Forms.Button()
        Me.cbouf = New System.Windows.Forms.ComboBox()
        Me.txtlogradouro = New System.Windows.Forms.TextBox()
        Me.txtcomplemento = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtnumero = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblSenhaWeb = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Dgv2 = New System.Windows.Forms.DataGridView()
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
        Me.dataentrega = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.chkdiabetico = New System.Windows.Forms.CheckBox()
        Me.chkfumante = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.mskaltura = New System.Windows.Forms.MaskedTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.mskpeso = New System.Windows.Forms.MaskedTextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblidade = New System.Windows.Forms.Label()
        Me.txtFoto01 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txttelefonecelular = New System.Windows.Forms.MaskedTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txttelefonefixo = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.mskdatanascimento = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtparentesco = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.cboSexo = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtnomeresponsavel = New System.Windows.Forms.TextBox()
        Me.txtnumcartaonacional = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtrg = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.mskcpf = New System.Windows.Forms.MaskedTextBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnome = New System.Windows.Forms.TextBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sfdImage = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblDevice = New System.Windows.Forms.Label()
        Me.lstDispositivos = New System.Windows.Forms.ListBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnSalvar = New System.Windows.Forms.Button()
        Me.btnParar = New System.Windows.Forms.Button()
        Me.btnIniciar = New System.Windows.Forms.Button()
        Me.picCaptura = New System.Windows.Forms.PictureBox()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.cmdIncluir = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.cmdExcluir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.chkvet = New System.Windows.Forms.CheckBox()
        Me.btnlog = New System.Windows.Forms.Button()
        Me.btnMostrar = New System.Windows.Forms.Button()
        Me.cmdRemoveFoto01 = New System.Windows.Forms.Button()
        Me.btnCapturar = New System.Windows.Forms.Button()
        Me.cmdAdicionaFoto01 = New System.Windows.Forms.Button()
        Me.picFoto01 = New System.Windows.Forms.PictureBox()
        Me.cmdPesquisar = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.picCaptura, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFoto01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdImprimir)
        Me.GroupBox2.Controls.Add(Me.cmdIncluir)
        Me.GroupBox2.Controls.Add(Me.cmdAlterar)
        Me.GroupBox2.Controls.Add(Me.cmdExcluir)
        Me.GroupBox2.Controls.Add(Me.cmdCancelar)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 535)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(464, 56)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label27)
        Me.GroupBox1.Controls.Add(Me.txtnomesocial)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.txtnomemae)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.lblidespecie)
        Me.GroupBox1.Controls.Add(Me.lblidraca)
        Me.GroupBox1.Controls.Add(Me.mskidade)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.cboidraca)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.cboidespecie)
        Me.GroupBox1.Controls.Add(Me.chkvet)
        Me.GroupBox1.Controls.Add(Me.chkHipertenso)
        Me.GroupBox1.Controls.Add(Me.btnlog)
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.chkdiabetico)
        Me.GroupBox1.Controls.Add(Me.chkfumante)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.mskaltura)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.mskpeso)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.lblidade)
        Me.GroupBox1.Controls.Add(Me.cmdRemoveFoto01)
        Me.GroupBox1.Controls.Add(Me.btnCapturar)
        Me.GroupBox1.Controls.Add(Me.cmdAdicionaFoto01)
        Me.GroupBox1.Controls.Add(Me.txtFoto01)
        Me.GroupBox1.Controls.Add(Me.picFoto01)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txttelefonecelular)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txttelefonefixo)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.mskdatanascimento)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtparentesco)
        Me.GroupBox1.Controls.Add(Me.Label48)
        Me.GroupBox1.Controls.Add(Me.cboSexo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtnomeresponsavel)
        Me.GroupBox1.Controls.Add(Me.txtnumcartaonacional)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtrg)
        Me.GroupBox1.Controls.Add(Me.Label47)
        Me.GroupBox1.Controls.Add(Me.mskcpf)
        Me.GroupBox1.Controls.Add(Me.Label66)
        Me.GroupBox1.Controls.Add(Me.cmdPesquisar)
        Me.GroupBox1.Controls.Add(Me.cmdAdd)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtnome)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(589, 530)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(260, 244)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(70, 13)
        Me.Label27.TabIndex = 151
        Me.Label27.Text = "Nome Social:"
        '
        'txtnomesocial
        '
        Me.txtnomesocial.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnomesocial.Location = New System.Drawing.Point(262, 261)
        Me.txtnomesocial.MaxLength = 70
        Me.txtnomesocial.Name = "txtnomesocial"
        Me.txtnomesocial.Size = New System.Drawing.Size(307, 20)
        Me.txtnomesocial.TabIndex = 141
        Me.ToolTip1.SetToolTip(Me.txtnomesocial, "Nome social, caso adote (art. 10 RDC 786/2023)")
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(4, 245)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(76, 13)
        Me.Label26.TabIndex = 149
        Me.Label26.Text = "Nome da mãe:"
        '
        'txtnomemae
        '
        Me.txtnomemae.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnomemae.Location = New System.Drawing.Point(6, 261)
        Me.txtnomemae.MaxLength = 70
        Me.txtnomemae.Name = "txtnomemae"
        Me.txtnomemae.Size = New System.Drawing.Size(237, 20)
        Me.txtnomemae.TabIndex = 140
        Me.ToolTip1.SetToolTip(Me.txtnomemae, "Nome da mãe (art. 10 RDC 786/2023)")
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(227, 184)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(30, 13)
        Me.Label25.TabIndex = 148
        Me.Label25.Text = "anos"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label25.Visible = False
        '
        'lblidespecie
        '
        Me.lblidespecie.BackColor = System.Drawing.Color.Transparent
        Me.lblidespecie.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidespecie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidespecie.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidespecie.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidespecie.ImageKey = "(none)"
        Me.lblidespecie.Location = New System.Drawing.Point(273, 51)
        Me.lblidespecie.Name = "lblidespecie"
        Me.lblidespecie.Size = New System.Drawing.Size(36, 13)
        Me.lblidespecie.TabIndex = 147
        Me.lblidespecie.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidespecie.Visible = False
        '
        'lblidraca
        '
        Me.lblidraca.BackColor = System.Drawing.Color.Transparent
        Me.lblidraca.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidraca.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidraca.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidraca.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidraca.ImageKey = "(none)"
        Me.lblidraca.Location = New System.Drawing.Point(316, 51)
        Me.lblidraca.Name = "lblidraca"
        Me.lblidraca.Size = New System.Drawing.Size(30, 13)
        Me.lblidraca.TabIndex = 146
        Me.lblidraca.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidraca.Visible = False
        '
        'mskidade
        '
        Me.mskidade.Location = New System.Drawing.Point(190, 181)
        Me.mskidade.Name = "mskidade"
        Me.mskidade.Size = New System.Drawing.Size(34, 20)
        Me.mskidade.TabIndex = 145
        Me.mskidade.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskidade.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskidade.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(257, 127)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(36, 13)
        Me.Label24.TabIndex = 143
        Me.Label24.Text = "Raça:"
        Me.Label24.Visible = False
        '
        'cboidraca
        '
        Me.cboidraca.FormattingEnabled = True
        Me.cboidraca.Location = New System.Drawing.Point(261, 142)
        Me.cboidraca.Name = "cboidraca"
        Me.cboidraca.Size = New System.Drawing.Size(140, 21)
        Me.cboidraca.Sorted = True
        Me.cboidraca.TabIndex = 144
        Me.cboidraca.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(257, 88)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(48, 13)
        Me.Label23.TabIndex = 141
        Me.Label23.Text = "Espécie:"
        Me.Label23.Visible = False
        '
        'cboidespecie
        '
        Me.cboidespecie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboidespecie.FormattingEnabled = True
        Me.cboidespecie.Items.AddRange(New Object() {"AVÓ", "AVÔ", "CÔNJUGE", "IRMÃO/IRMÃ", "MÃE", "OUTRO", "PAI", "RESPONSÁVEL", "TIA", "TIO"})
        Me.cboidespecie.Location = New System.Drawing.Point(261, 103)
        Me.cboidespecie.Name = "cboidespecie"
        Me.cboidespecie.Size = New System.Drawing.Size(141, 21)
        Me.cboidespecie.Sorted = True
        Me.cboidespecie.TabIndex = 142
        Me.cboidespecie.Visible = False
        '
        'chkHipertenso
        '
        Me.chkHipertenso.AutoSize = True
        Me.chkHipertenso.Location = New System.Drawing.Point(364, 223)
        Me.chkHipertenso.Name = "chkHipertenso"
        Me.chkHipertenso.Size = New System.Drawing.Size(77, 17)
        Me.chkHipertenso.TabIndex = 139
        Me.chkHipertenso.TabStop = False
        Me.chkHipertenso.Text = "Hipertenso"
        Me.chkHipertenso.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(2, 285)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(581, 241)
        Me.TabControl1.TabIndex = 137
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnMostrar)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txtsenhaweb)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.cbofatorrh)
        Me.TabPage1.Controls.Add(Me.cbogruposanguineo)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label43)
        Me.TabPage1.Controls.Add(Me.mskvalidadecartao)
        Me.TabPage1.Controls.Add(Me.txtemail)
        Me.TabPage1.Controls.Add(Me.txtmatriculaconvenio)
        Me.TabPage1.Controls.Add(Me.mskcep)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label49)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.cborelacaoconvenio)
        Me.TabPage1.Controls.Add(Me.txtbairro)
        Me.TabPage1.Controls.Add(Me.lblidconvenio)
        Me.TabPage1.Controls.Add(Me.lblcodmunibge)
        Me.TabPage1.Controls.Add(Me.cboidconvenio)
        Me.TabPage1.Controls.Add(Me.cbocodmunibge)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label98)
        Me.TabPage1.Controls.Add(Me.mskdatacadastro)
        Me.TabPage1.Controls.Add(Me.lblEstado)
        Me.TabPage1.Controls.Add(Me.Label97)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.btnHoje)
        Me.TabPage1.Controls.Add(Me.cbouf)
        Me.TabPage1.Controls.Add(Me.txtlogradouro)
        Me.TabPage1.Controls.Add(Me.txtcomplemento)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.txtnumero)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.lblSenhaWeb)
        Me.TabPage1.ImageIndex = 0
        Me.TabPage1.Location = New System.Drawing.Point(4, 31)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(573, 206)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Informações Adicionais"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(400, 41)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(79, 13)
        Me.Label22.TabIndex = 33
        Me.Label22.Text = "Senha internet:"
        '
        'txtsenhaweb
        '
        Me.txtsenhaweb.Location = New System.Drawing.Point(403, 57)
        Me.txtsenhaweb.MaxLength = 20
        Me.txtsenhaweb.Name = "txtsenhaweb"
        Me.txtsenhaweb.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtsenhaweb.Size = New System.Drawing.Size(92, 20)
        Me.txtsenhaweb.TabIndex = 12
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(242, 39)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(141, 13)
        Me.Label20.TabIndex = 9
        Me.Label20.Text = "Grupo Sanguineo/Fator RH:"
        '
        'cbofatorrh
        '
        Me.cbofatorrh.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbofatorrh.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbofatorrh.FormattingEnabled = True
        Me.cbofatorrh.Items.AddRange(New Object() {"-", "+"})
        Me.cbofatorrh.Location = New System.Drawing.Point(323, 56)
        Me.cbofatorrh.Name = "cbofatorrh"
        Me.cbofatorrh.Size = New System.Drawing.Size(52, 21)
        Me.cbofatorrh.Sorted = True
        Me.cbofatorrh.TabIndex = 11
        '
        'cbogruposanguineo
        '
        Me.cbogruposanguineo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbogruposanguineo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbogruposanguineo.FormattingEnabled = True
        Me.cbogruposanguineo.Items.AddRange(New Object() {"A", "AB", "B", "O"})
        Me.cbogruposanguineo.Location = New System.Drawing.Point(244, 56)
        Me.cbogruposanguineo.Name = "cbogruposanguineo"
        Me.cbogruposanguineo.Size = New System.Drawing.Size(59, 21)
        Me.cbogruposanguineo.Sorted = True
        Me.cbogruposanguineo.TabIndex = 10
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 3)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(107, 13)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "Convênio padrão:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(157, 40)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(85, 13)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "Validade Cartão:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(6, 79)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(38, 13)
        Me.Label43.TabIndex = 12
        Me.Label43.Text = "E-mail:"
        '
        'mskvalidadecartao
        '
        Me.mskvalidadecartao.Location = New System.Drawing.Point(160, 56)
        Me.mskvalidadecartao.Mask = "00/00/0000"
        Me.mskvalidadecartao.Name = "mskvalidadecartao"
        Me.mskvalidadecartao.Size = New System.Drawing.Size(70, 20)
        Me.mskvalidadecartao.TabIndex = 8
        Me.mskvalidadecartao.ValidatingType = GetType(Date)
        '
        'txtemail
        '
        Me.txtemail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtemail.Location = New System.Drawing.Point(8, 95)
        Me.txtemail.MaxLength = 40
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(230, 20)
        Me.txtemail.TabIndex = 13
        '
        'txtmatriculaconvenio
        '
        Me.txtmatriculaconvenio.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtmatriculaconvenio.Location = New System.Drawing.Point(9, 56)
        Me.txtmatriculaconvenio.MaxLength = 20
        Me.txtmatriculaconvenio.Name = "txtmatriculaconvenio"
        Me.txtmatriculaconvenio.Size = New System.Drawing.Size(145, 20)
        Me.txtmatriculaconvenio.TabIndex = 6
        '
        'mskcep
        '
        Me.mskcep.Location = New System.Drawing.Point(244, 95)
        Me.mskcep.Mask = "99,999-999"
        Me.mskcep.Name = "mskcep"
        Me.mskcep.Size = New System.Drawing.Size(78, 20)
        Me.mskcep.TabIndex = 15
        Me.mskcep.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 41)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(105, 13)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "Matrícula/Nº cartão:"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(240, 80)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(28, 13)
        Me.Label49.TabIndex = 14
        Me.Label49.Text = "CEP"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(398, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(129, 13)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Relação com o convênio:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(325, 80)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(37, 13)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "Bairro:"
        '
        'cborelacaoconvenio
        '
        Me.cborelacaoconvenio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cborelacaoconvenio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cborelacaoconvenio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cborelacaoconvenio.FormattingEnabled = True
        Me.cborelacaoconvenio.Items.AddRange(New Object() {"TITULAR", "DEPENDENTE"})
        Me.cborelacaoconvenio.Location = New System.Drawing.Point(402, 18)
        Me.cborelacaoconvenio.MaxLength = 2
        Me.cborelacaoconvenio.Name = "cborelacaoconvenio"
        Me.cborelacaoconvenio.Size = New System.Drawing.Size(163, 21)
        Me.cborelacaoconvenio.TabIndex = 4
        '
        'txtbairro
        '
        Me.txtbairro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtbairro.Location = New System.Drawing.Point(328, 95)
        Me.txtbairro.MaxLength = 70
        Me.txtbairro.Name = "txtbairro"
        Me.txtbairro.Size = New System.Drawing.Size(235, 20)
        Me.txtbairro.TabIndex = 17
        '
        'lblidconvenio
        '
        Me.lblidconvenio.BackColor = System.Drawing.Color.Transparent
        Me.lblidconvenio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidconvenio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidconvenio.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidconvenio.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidconvenio.ImageKey = "(none)"
        Me.lblidconvenio.Location = New System.Drawing.Point(336, 3)
        Me.lblidconvenio.Name = "lblidconvenio"
        Me.lblidconvenio.Size = New System.Drawing.Size(59, 13)
        Me.lblidconvenio.TabIndex = 2
        Me.lblidconvenio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidconvenio.Visible = False
        '
        'lblcodmunibge
        '
        Me.lblcodmunibge.BackColor = System.Drawing.Color.Transparent
        Me.lblcodmunibge.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodmunibge.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodmunibge.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblcodmunibge.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblcodmunibge.ImageKey = "(none)"
        Me.lblcodmunibge.Location = New System.Drawing.Point(395, 155)
        Me.lblcodmunibge.Name = "lblcodmunibge"
        Me.lblcodmunibge.Size = New System.Drawing.Size(54, 13)
        Me.lblcodmunibge.TabIndex = 29
        Me.lblcodmunibge.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcodmunibge.Visible = False
        '
        'cboidconvenio
        '
        Me.cboidconvenio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidconvenio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidconvenio.FormattingEnabled = True
        Me.cboidconvenio.Location = New System.Drawing.Point(8, 18)
        Me.cboidconvenio.Name = "cboidconvenio"
        Me.cboidconvenio.Size = New System.Drawing.Size(387, 21)
        Me.cboidconvenio.Sorted = True
        Me.cboidconvenio.TabIndex = 1
        '
        'cbocodmunibge
        '
        Me.cbocodmunibge.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cbocodmunibge.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbocodmunibge.FormattingEnabled = True
        Me.cbocodmunibge.Location = New System.Drawing.Point(244, 170)
        Me.cbocodmunibge.Name = "cbocodmunibge"
        Me.cbocodmunibge.Size = New System.Drawing.Size(205, 21)
        Me.cbocodmunibge.Sorted = True
        Me.cbocodmunibge.TabIndex = 28
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 118)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Logradouro:"
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(240, 155)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(50, 13)
        Me.Label98.TabIndex = 27
        Me.Label98.Text = "Cidade:"
        '
        'mskdatacadastro
        '
        Me.mskdatacadastro.Location = New System.Drawing.Point(456, 170)
        Me.mskdatacadastro.Mask = "00/00/0000"
        Me.mskdatacadastro.Name = "mskdatacadastro"
        Me.mskdatacadastro.Size = New System.Drawing.Size(68, 20)
        Me.mskdatacadastro.TabIndex = 31
        Me.mskdatacadastro.ValidatingType = GetType(Date)
        '
        'lblEstado
        '
        Me.lblEstado.BackColor = System.Drawing.Color.Transparent
        Me.lblEstado.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEstado.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblEstado.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblEstado.ImageKey = "(none)"
        Me.lblEstado.Location = New System.Drawing.Point(68, 171)
        Me.lblEstado.Name = "lblEstado"
        Me.lblEstado.Size = New System.Drawing.Size(170, 20)
        Me.lblEstado.TabIndex = 26
        Me.lblEstado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(453, 154)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(107, 13)
        Me.Label97.TabIndex = 30
        Me.Label97.Text = "Data atualização:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 156)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(27, 13)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "UF:"
        '
        'btnHoje
        '
        Me.btnHoje.Location = New System.Drawing.Point(527, 168)
        Me.btnHoje.Name = "btnHoje"
        Me.btnHoje.Size = New System.Drawing.Size(37, 23)
        Me.btnHoje.TabIndex = 32
        Me.btnHoje.TabStop = False
        Me.btnHoje.Text = "Hoje"
        Me.btnHoje.UseVisualStyleBackColor = True
        '
        'cbouf
        '
        Me.cbouf.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.cbouf.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbouf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbouf.FormattingEnabled = True
        Me.cbouf.Location = New System.Drawing.Point(8, 171)
        Me.cbouf.MaxLength = 2
        Me.cbouf.Name = "cbouf"
        Me.cbouf.Size = New System.Drawing.Size(55, 21)
        Me.cbouf.Sorted = True
        Me.cbouf.TabIndex = 25
        '
        'txtlogradouro
        '
        Me.txtlogradouro.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtlogradouro.Location = New System.Drawing.Point(8, 133)
        Me.txtlogradouro.MaxLength = 70
        Me.txtlogradouro.Name = "txtlogradouro"
        Me.txtlogradouro.Size = New System.Drawing.Size(314, 20)
        Me.txtlogradouro.TabIndex = 19
        '
        'txtcomplemento
        '
        Me.txtcomplemento.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtcomplemento.Location = New System.Drawing.Point(401, 133)
        Me.txtcomplemento.MaxLength = 20
        Me.txtcomplemento.Name = "txtcomplemento"
        Me.txtcomplemento.Size = New System.Drawing.Size(162, 20)
        Me.txtcomplemento.TabIndex = 23
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(326, 118)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(22, 13)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Nº:"
        '
        'txtnumero
        '
        Me.txtnumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnumero.Location = New System.Drawing.Point(329, 133)
        Me.txtnumero.MaxLength = 5
        Me.txtnumero.Name = "txtnumero"
        Me.txtnumero.Size = New System.Drawing.Size(66, 20)
        Me.txtnumero.TabIndex = 21
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(398, 118)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(154, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Complemento (Apto, sala, etc.):"
        '
        'lblSenhaWeb
        '
        Me.lblSenhaWeb.BackColor = System.Drawing.Color.Transparent
        Me.lblSenhaWeb.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblSenhaWeb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSenhaWeb.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblSenhaWeb.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblSenhaWeb.ImageKey = "(none)"
        Me.lblSenhaWeb.Location = New System.Drawing.Point(403, 57)
        Me.lblSenhaWeb.Name = "lblSenhaWeb"
        Me.lblSenhaWeb.Size = New System.Drawing.Size(92, 20)
        Me.lblSenhaWeb.TabIndex = 53
        Me.lblSenhaWeb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSenhaWeb.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Dgv2)
        Me.TabPage2.ImageIndex = 1
        Me.TabPage2.Location = New System.Drawing.Point(4, 31)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(573, 206)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Histórico de Exames"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Dgv2
        '
        Me.Dgv2.AllowUserToAddRows = False
        Me.Dgv2.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.Dgv2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Dgv2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Dgv2.ColumnHeadersHeight = 25
        Me.Dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dgv2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idpedidoexame, Me.idpedido, Me.idexame, Me.exame, Me.material, Me.coleta, Me.valor, Me.ch, Me.acobrar, Me.senhaautorizacaoconvenio, Me.dataautorizacao, Me.dataprevistaentrega, Me.dataentrega})
        Me.Dgv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgv2.Location = New System.Drawing.Point(3, 3)
        Me.Dgv2.Name = "Dgv2"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv2.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.Dgv2.RowHeadersWidth = 30
        Me.Dgv2.RowTemplate.Height = 18
        Me.Dgv2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv2.Size = New System.Drawing.Size(567, 200)
        Me.Dgv2.TabIndex = 97
        Me.Dgv2.TabStop = False
        '
        'idpedidoexame
        '
        Me.idpedidoexame.HeaderText = "ID"
        Me.idpedidoexame.Name = "idpedidoexame"
        Me.idpedidoexame.Visible = False
        Me.idpedidoexame.Width = 43
        '
        'idpedido
        '
        Me.idpedido.HeaderText = "Pedido"
        Me.idpedido.Name = "idpedido"
        Me.idpedido.Width = 65
        '
        'idexame
        '
        Me.idexame.HeaderText = "IdExame"
        Me.idexame.Name = "idexame"
        Me.idexame.Visible = False
        Me.idexame.Width = 73
        '
        'exame
        '
        Me.exame.HeaderText = "Exame"
        Me.exame.Name = "exame"
        Me.exame.ReadOnly = True
        Me.exame.Width = 64
        '
        'material
        '
        Me.material.HeaderText = "Material"
        Me.material.Name = "material"
        Me.material.ReadOnly = True
        Me.material.Width = 69
        '
        'coleta
        '
        Me.coleta.HeaderText = "Coleta"
        Me.coleta.Name = "coleta"
        Me.coleta.ReadOnly = True
        Me.coleta.Width = 62
        '
        'valor
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0,00"
        Me.valor.DefaultCellStyle = DataGridViewCellStyle4
        Me.valor.HeaderText = "R$"
        Me.valor.Name = "valor"
        Me.valor.ReadOnly = True
        Me.valor.Visible = False
        Me.valor.Width = 46
        '
        'ch
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0,00"
        Me.ch.DefaultCellStyle = DataGridViewCellStyle5
        Me.ch.HeaderText = "CH"
        Me.ch.Name = "ch"
        Me.ch.ReadOnly = True
        Me.ch.Visible = False
        Me.ch.Width = 47
        '
        'acobrar
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0,00"
        Me.acobrar.DefaultCellStyle = DataGridViewCellStyle6
        Me.acobrar.HeaderText = "A Cobrar R$"
        Me.acobrar.Name = "acobrar"
        Me.acobrar.ReadOnly = True
        Me.acobrar.Visible = False
        Me.acobrar.Width = 90
        '
        'senhaautorizacaoconvenio
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.senhaautorizacaoconvenio.DefaultCellStyle = DataGridViewCellStyle7
        Me.senhaautorizacaoconvenio.HeaderText = "Senha Autorização"
        Me.senhaautorizacaoconvenio.Name = "senhaautorizacaoconvenio"
        Me.senhaautorizacaoconvenio.ReadOnly = True
        Me.senhaautorizacaoconvenio.Width = 122
        '
        'dataautorizacao
        '
        DataGridViewCellStyle8.Format = "d"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.dataautorizacao.DefaultCellStyle = DataGridViewCellStyle8
        Me.dataautorizacao.HeaderText = "Data Autorização"
        Me.dataautorizacao.Name = "dataautorizacao"
        Me.dataautorizacao.ReadOnly = True
        Me.dataautorizacao.Width = 114
        '
        'dataprevistaentrega
        '
        Me.dataprevistaentrega.HeaderText = "Previsão Entrega"
        Me.dataprevistaentrega.Name = "dataprevistaentrega"
        Me.dataprevistaentrega.ReadOnly = True
        Me.dataprevistaentrega.Width = 113
        '
        'dataentrega
        '
        Me.dataentrega.HeaderText = "Data Entrega"
        Me.dataentrega.Name = "dataentrega"
        Me.dataentrega.Width = 95
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "informacoes_48x48.png")
        Me.ImageList1.Images.SetKeyName(1, "historico_48x48.png")
        '
        'chkdiabetico
        '
        Me.chkdiabetico.AutoSize = True
        Me.chkdiabetico.Location = New System.Drawing.Point(287, 224)
        Me.chkdiabetico.Name = "chkdiabetico"
        Me.chkdiabetico.Size = New System.Drawing.Size(71, 17)
        Me.chkdiabetico.TabIndex = 31
        Me.chkdiabetico.Text = "Diabético"
        Me.chkdiabetico.UseVisualStyleBackColor = True
        '
        'chkfumante
        '
        Me.chkfumante.AutoSize = True
        Me.chkfumante.Location = New System.Drawing.Point(212, 224)
        Me.chkfumante.Name = "chkfumante"
        Me.chkfumante.Size = New System.Drawing.Size(67, 17)
        Me.chkfumante.TabIndex = 30
        Me.chkfumante.Text = "Fumante"
        Me.chkfumante.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(347, 166)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 13)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Altura (cm):"
        '
        'mskaltura
        '
        Me.mskaltura.Location = New System.Drawing.Point(349, 181)
        Me.mskaltura.Name = "mskaltura"
        Me.mskaltura.Size = New System.Drawing.Size(53, 20)
        Me.mskaltura.TabIndex = 25
        Me.mskaltura.Text = "0,00"
        Me.mskaltura.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskaltura.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(258, 166)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 13)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "Peso (kg):"
        '
        'mskpeso
        '
        Me.mskpeso.Location = New System.Drawing.Point(262, 181)
        Me.mskpeso.Name = "mskpeso"
        Me.mskpeso.Size = New System.Drawing.Size(53, 20)
        Me.mskpeso.TabIndex = 23
        Me.mskpeso.Text = "0,00"
        Me.mskpeso.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskpeso.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(187, 166)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 13)
        Me.Label15.TabIndex = 20
        Me.Label15.Text = "Idade:"
        '
        'lblidade
        '
        Me.lblidade.BackColor = System.Drawing.Color.Transparent
        Me.lblidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidade.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidade.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidade.ImageKey = "(none)"
        Me.lblidade.Location = New System.Drawing.Point(198, 182)
        Me.lblidade.Name = "lblidade"
        Me.lblidade.Size = New System.Drawing.Size(62, 20)
        Me.lblidade.TabIndex = 21
        Me.lblidade.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFoto01
        '
        Me.txtFoto01.Location = New System.Drawing.Point(520, 16)
        Me.txtFoto01.Name = "txtFoto01"
        Me.txtFoto01.Size = New System.Drawing.Size(55, 20)
        Me.txtFoto01.TabIndex = 0
        Me.txtFoto01.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(112, 206)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Telefone Celular:"
        '
        'txttelefonecelular
        '
        Me.txttelefonecelular.Location = New System.Drawing.Point(115, 223)
        Me.txttelefonecelular.Mask = "(99) 00000-0000"
        Me.txttelefonecelular.Name = "txttelefonecelular"
        Me.txttelefonecelular.Size = New System.Drawing.Size(87, 20)
        Me.txttelefonecelular.TabIndex = 29
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(4, 205)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(71, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Telefone fixo:"
        '
        'txttelefonefixo
        '
        Me.txttelefonefixo.Location = New System.Drawing.Point(6, 222)
        Me.txttelefonefixo.Mask = "(99) 0000-0000"
        Me.txttelefonefixo.Name = "txttelefonefixo"
        Me.txttelefonefixo.Size = New System.Drawing.Size(87, 20)
        Me.txttelefonefixo.TabIndex = 27
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(112, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(77, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Nascimento:"
        '
        'mskdatanascimento
        '
        Me.mskdatanascimento.Location = New System.Drawing.Point(115, 181)
        Me.mskdatanascimento.Mask = "00/00/0000"
        Me.mskdatanascimento.Name = "mskdatanascimento"
        Me.mskdatanascimento.Size = New System.Drawing.Size(68, 20)
        Me.mskdatanascimento.TabIndex = 19
        Me.mskdatanascimento.ValidatingType = GetType(Date)
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(257, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Grau de Parentesco:"
        '
        'txtparentesco
        '
        Me.txtparentesco.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.txtparentesco.FormattingEnabled = True
        Me.txtparentesco.Items.AddRange(New Object() {"AVÓ", "AVÔ", "CÔNJUGE", "IRMÃO/IRMÃ", "MÃE", "OUTRO", "PAI", "RESPONSÁVEL", "TIA", "TIO"})
        Me.txtparentesco.Location = New System.Drawing.Point(261, 142)
        Me.txtparentesco.Name = "txtparentesco"
        Me.txtparentesco.Size = New System.Drawing.Size(141, 21)
        Me.txtparentesco.Sorted = True
        Me.txtparentesco.TabIndex = 15
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.Location = New System.Drawing.Point(4, 166)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(39, 13)
        Me.Label48.TabIndex = 16
        Me.Label48.Text = "Sexo:"
        '
        'cboSexo
        '
        Me.cboSexo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSexo.FormattingEnabled = True
        Me.cboSexo.Items.AddRange(New Object() {"M – Masculino", "F – Feminino ", "N – Não informado"})
        Me.cboSexo.Location = New System.Drawing.Point(6, 181)
        Me.cboSexo.Name = "cboSexo"
        Me.cboSexo.Size = New System.Drawing.Size(103, 21)
        Me.cboSexo.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Nome Responsável:"
        '
        'txtnomeresponsavel
        '
        Me.txtnomeresponsavel.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnomeresponsavel.Location = New System.Drawing.Point(6, 143)
        Me.txtnomeresponsavel.MaxLength = 70
        Me.txtnomeresponsavel.Name = "txtnomeresponsavel"
        Me.txtnomeresponsavel.Size = New System.Drawing.Size(237, 20)
        Me.txtnomeresponsavel.TabIndex = 13
        '
        'txtnumcartaonacional
        '
        Me.txtnumcartaonacional.Location = New System.Drawing.Point(261, 104)
        Me.txtnumcartaonacional.MaxLength = 15
        Me.txtnumcartaonacional.Name = "txtnumcartaonacional"
        Me.txtnumcartaonacional.Size = New System.Drawing.Size(141, 20)
        Me.txtnumcartaonacional.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(257, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Cartão Nacional de Saúde:"
        '
        'txtrg
        '
        Me.txtrg.Location = New System.Drawing.Point(97, 104)
        Me.txtrg.MaxLength = 20
        Me.txtrg.Name = "txtrg"
        Me.txtrg.Size = New System.Drawing.Size(146, 20)
        Me.txtrg.TabIndex = 9
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(94, 88)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(150, 13)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = "RG/Documento Identificação:"
        '
        'mskcpf
        '
        Me.mskcpf.Location = New System.Drawing.Point(6, 104)
        Me.mskcpf.Mask = "999,999,999-99"
        Me.mskcpf.Name = "mskcpf"
        Me.mskcpf.Size = New System.Drawing.Size(85, 20)
        Me.mskcpf.TabIndex = 7
        Me.mskcpf.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(4, 88)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(30, 13)
        Me.Label66.TabIndex = 6
        Me.Label66.Text = "CPF:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Nome:"
        '
        'txtnome
        '
        Me.txtnome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnome.Location = New System.Drawing.Point(6, 67)
        Me.txtnome.MaxLength = 70
        Me.txtnome.Name = "txtnome"
        Me.txtnome.Size = New System.Drawing.Size(396, 20)
        Me.txtnome.TabIndex = 5
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo.Location = New System.Drawing.Point(6, 28)
        Me.txtCodigo.MaxLength = 8
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(67, 20)
        Me.txtCodigo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código (CIP):"
        '
        'sfdImage
        '
        Me.sfdImage.FileName = "Webcam1"
        Me.sfdImage.Filter = "Bitmap|*.bmp"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.picCaptura)
        Me.GroupBox3.Controls.Add(Me.lblDevice)
        Me.GroupBox3.Controls.Add(Me.lstDispositivos)
        Me.GroupBox3.Location = New System.Drawing.Point(609, 2)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(268, 328)
        Me.GroupBox3.TabIndex = 53
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Visible = False
        '
        'lblDevice
        '
        Me.lblDevice.Location = New System.Drawing.Point(6, 7)
        Me.lblDevice.Name = "lblDevice"
        Me.lblDevice.Size = New System.Drawing.Size(167, 18)
        Me.lblDevice.TabIndex = 4
        Me.lblDevice.Text = "Escolha a Webcam ou Scanner:"
        Me.lblDevice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDevice.Visible = False
        '
        'lstDispositivos
        '
        Me.lstDispositivos.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstDispositivos.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lstDispositivos.Location = New System.Drawing.Point(6, 28)
        Me.lstDispositivos.Name = "lstDispositivos"
        Me.lstDispositivos.Size = New System.Drawing.Size(256, 43)
        Me.lstDispositivos.TabIndex = 3
        Me.lstDispositivos.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'btnSalvar
        '
        Me.btnSalvar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSalvar.FlatAppearance.BorderSize = 0
        Me.btnSalvar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalvar.Image = My.Resources.Resources.editar_48x48
        Me.btnSalvar.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSalvar.Location = New System.Drawing.Point(775, 343)
        Me.btnSalvar.Name = "btnSalvar"
        Me.btnSalvar.Size = New System.Drawing.Size(96, 40)
        Me.btnSalvar.TabIndex = 56
        Me.btnSalvar.Text = "&Capturar"
        Me.btnSalvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSalvar.UseVisualStyleBackColor = True
        Me.btnSalvar.Visible = False
        '
        'btnParar
        '
        Me.btnParar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnParar.FlatAppearance.BorderSize = 0
        Me.btnParar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnParar.Image = My.Resources.Resources.editar_48x48
        Me.btnParar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnParar.Location = New System.Drawing.Point(618, 343)
        Me.btnParar.Name = "btnParar"
        Me.btnParar.Size = New System.Drawing.Size(105, 40)
        Me.btnParar.TabIndex = 55
        Me.btnParar.Text = "&Descartar"
        Me.btnParar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnParar.UseVisualStyleBackColor = True
        Me.btnParar.Visible = False
        '
        'btnIniciar
        '
        Me.btnIniciar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnIniciar.FlatAppearance.BorderSize = 0
        Me.btnIniciar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIniciar.Image = My.Resources.Resources.editar_48x48
        Me.btnIniciar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIniciar.Location = New System.Drawing.Point(618, 394)
        Me.btnIniciar.Name = "btnIniciar"
        Me.btnIniciar.Size = New System.Drawing.Size(86, 40)
        Me.btnIniciar.TabIndex = 54
        Me.btnIniciar.Text = "&Ver"
        Me.btnIniciar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnIniciar.UseVisualStyleBackColor = True
        Me.btnIniciar.Visible = False
        '
        'picCaptura
        '
        Me.picCaptura.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCaptura.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.picCaptura.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picCaptura.InitialImage = Nothing
        Me.picCaptura.Location = New System.Drawing.Point(6, 7)
        Me.picCaptura.Name = "picCaptura"
        Me.picCaptura.Size = New System.Drawing.Size(256, 309)
        Me.picCaptura.TabIndex = 1
        Me.picCaptura.TabStop = False
        '
        'btnSair
        '
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(547, 546)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 2
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'cmdImprimir
        '
        Me.cmdImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdImprimir.FlatAppearance.BorderSize = 0
        Me.cmdImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImprimir.Image = My.Resources.Resources.imprimir_48x48
        Me.cmdImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimir.Location = New System.Drawing.Point(272, 9)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Size = New System.Drawing.Size(90, 40)
        Me.cmdImprimir.TabIndex = 4
        Me.cmdImprimir.TabStop = False
        Me.cmdImprimir.Text = "&Imprimir"
        Me.cmdImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdImprimir.UseVisualStyleBackColor = True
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
        Me.cmdAlterar.Location = New System.Drawing.Point(94, 11)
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
        Me.cmdExcluir.Location = New System.Drawing.Point(183, 11)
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
        Me.cmdCancelar.Location = New System.Drawing.Point(365, 11)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(86, 40)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.TabStop = False
        Me.cmdCancelar.Text = "&Voltar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'chkvet
        '
        Me.chkvet.AutoSize = True
        Me.chkvet.Image = My.Resources.Resources.pets_24
        Me.chkvet.Location = New System.Drawing.Point(334, 22)
        Me.chkvet.Name = "chkvet"
        Me.chkvet.Size = New System.Drawing.Size(39, 24)
        Me.chkvet.TabIndex = 140
        Me.chkvet.TabStop = False
        Me.ToolTip1.SetToolTip(Me.chkvet, "Marque se tratar-se de paciente veterinário")
        Me.chkvet.UseVisualStyleBackColor = True
        '
        'btnlog
        '
        Me.btnlog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnlog.FlatAppearance.BorderSize = 0
        Me.btnlog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnlog.Image = My.Resources.Resources.log_24x24
        Me.btnlog.Location = New System.Drawing.Point(380, 22)
        Me.btnlog.Name = "btnlog"
        Me.btnlog.Size = New System.Drawing.Size(22, 26)
        Me.btnlog.TabIndex = 138
        Me.btnlog.TabStop = False
        Me.btnlog.UseVisualStyleBackColor = True
        '
        'btnMostrar
        '
        Me.btnMostrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnMostrar.FlatAppearance.BorderSize = 0
        Me.btnMostrar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMostrar.Image = My.Resources.Resources.mostrar_senha_24x24
        Me.btnMostrar.Location = New System.Drawing.Point(501, 53)
        Me.btnMostrar.Name = "btnMostrar"
        Me.btnMostrar.Size = New System.Drawing.Size(22, 26)
        Me.btnMostrar.TabIndex = 52
        Me.btnMostrar.TabStop = False
        Me.btnMostrar.UseVisualStyleBackColor = True
        '
        'cmdRemoveFoto01
        '
        Me.cmdRemoveFoto01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdRemoveFoto01.FlatAppearance.BorderSize = 0
        Me.cmdRemoveFoto01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRemoveFoto01.Image = My.Resources.Resources.remove_24x24
        Me.cmdRemoveFoto01.Location = New System.Drawing.Point(558, 203)
        Me.cmdRemoveFoto01.Name = "cmdRemoveFoto01"
        Me.cmdRemoveFoto01.Size = New System.Drawing.Size(22, 26)
        Me.cmdRemoveFoto01.TabIndex = 34
        Me.cmdRemoveFoto01.TabStop = False
        Me.cmdRemoveFoto01.UseVisualStyleBackColor = True
        '
        'btnCapturar
        '
        Me.btnCapturar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnCapturar.FlatAppearance.BorderSize = 0
        Me.btnCapturar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCapturar.Image = My.Resources.Resources.direita_24x24
        Me.btnCapturar.Location = New System.Drawing.Point(533, 203)
        Me.btnCapturar.Name = "btnCapturar"
        Me.btnCapturar.Size = New System.Drawing.Size(22, 26)
        Me.btnCapturar.TabIndex = 33
        Me.btnCapturar.TabStop = False
        Me.btnCapturar.UseVisualStyleBackColor = True
        '
        'cmdAdicionaFoto01
        '
        Me.cmdAdicionaFoto01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdicionaFoto01.FlatAppearance.BorderSize = 0
        Me.cmdAdicionaFoto01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdicionaFoto01.Image = My.Resources.Resources.adiciona_24x24
        Me.cmdAdicionaFoto01.Location = New System.Drawing.Point(508, 203)
        Me.cmdAdicionaFoto01.Name = "cmdAdicionaFoto01"
        Me.cmdAdicionaFoto01.Size = New System.Drawing.Size(22, 26)
        Me.cmdAdicionaFoto01.TabIndex = 32
        Me.cmdAdicionaFoto01.TabStop = False
        Me.cmdAdicionaFoto01.UseVisualStyleBackColor = True
        '
        'picFoto01
        '
        Me.picFoto01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picFoto01.Location = New System.Drawing.Point(413, 12)
        Me.picFoto01.Name = "picFoto01"
        Me.picFoto01.Size = New System.Drawing.Size(168, 189)
        Me.picFoto01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFoto01.TabIndex = 135
        Me.picFoto01.TabStop = False
        '
        'cmdPesquisar
        '
        Me.cmdPesquisar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdPesquisar.FlatAppearance.BorderSize = 0
        Me.cmdPesquisar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPesquisar.Image = My.Resources.Resources.pesquisar_24x24
        Me.cmdPesquisar.Location = New System.Drawing.Point(102, 23)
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
        Me.cmdAdd.Location = New System.Drawing.Point(76, 23)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(22, 26)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.TabStop = False
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Image = My.Resources.Resources.editar_48x48
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.Location = New System.Drawing.Point(609, 343)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 40)
        Me.Button1.TabIndex = 54
        Me.Button1.Text = "&Ver"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frmClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 597)
        Me.Controls.Add(Me.btnSalvar)
        Me.Controls.Add(Me.btnParar)
        Me.Controls.Add(Me.btnIniciar)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmClientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cadastro de Clientes"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.picCaptura, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFoto01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
