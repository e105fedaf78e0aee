Partial Class frmResultados
    Inherits System.Windows.Forms.Form

    'ObservaÃ§Ã£o: o procedimento a seguir Ã© exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'NÃ£o o modifique usando o editor de cÃ³digo.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmResultados))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblemail = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtIdExame = New System.Windows.Forms.TextBox()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.lblidmaterial = New System.Windows.Forms.Label()
        Me.lblidexame = New System.Windows.Forms.Label()
        Me.lblDataDigitacao = New System.Windows.Forms.Label()
        Me.lblusuariodigitacao = New System.Windows.Forms.Label()
        Me.lblDescMaterial = New System.Windows.Forms.Label()
        Me.lblDescExame = New System.Windows.Forms.Label()
        Me.lblidexamelaudo = New System.Windows.Forms.Label()
        Me.lblidpedidoexamelaudo = New System.Windows.Forms.Label()
        Me.lblhorario = New System.Windows.Forms.Label()
        Me.lbldata = New System.Windows.Forms.Label()
        Me.lblidpedidoexame = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Dgv2 = New System.Windows.Forms.DataGridView()
        Me.mskqtdexames = New System.Windows.Forms.MaskedTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblidconvenioplano = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblidusuario = New System.Windows.Forms.Label()
        Me.lblidconvenio = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblidrequisitante = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.lblcliente = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblidpostodecoleta = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.cmdPesquisar = New System.Windows.Forms.Button()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.labelvColetar = New System.Windows.Forms.Label()
        Me.labelvDigitar = New System.Windows.Forms.Label()
        Me.labelvLiberar = New System.Windows.Forms.Label()
        Me.labelvImprimir = New System.Windows.Forms.Label()
        Me.labelvEntregar = New System.Windows.Forms.Label()
        Me.chkTodos = New System.Windows.Forms.CheckBox()
        Me.labelvEntregue = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkLiberarTodos = New System.Windows.Forms.CheckBox()
        Me.btnApoio = New System.Windows.Forms.Button()
        Me.btnInternetParciais = New System.Windows.Forms.Button()
        Me.btnArquivar = New System.Windows.Forms.Button()
        Me.btmEmail = New System.Windows.Forms.Button()
        Me.btnInternet = New System.Windows.Forms.Button()
        Me.btnEntregar = New System.Windows.Forms.Button()
        Me.btnColeta = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.btDigitar = New System.Windows.Forms.Button()
        Me.btnLiberar = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.chkSolicitaImpressora = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblusuarioliberacao = New System.Windows.Forms.Label()
        Me.chkSomenteParciais = New System.Windows.Forms.CheckBox()
        Me.selecao = New System.Windows.Forms.DataGridViewCheckBoxColumn()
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
        Me.resultado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.enviaremail = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.idpedidoexamelaudo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descexamelaudo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.apoio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numeroapoio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataenvioapoio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.horarioenvioapoio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataretornoapoio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.horarioretornoapoio = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.datadigitacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataliberacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataimpressao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataenviointernet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.statusenviointernet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dataentrega = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idexamelaudo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idmaterial = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.permiteliberacaoeletronica = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.deveguia = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.usuario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.materialpendente = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PossuiParcial = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblemail)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtIdExame)
        Me.GroupBox1.Controls.Add(Me.lblidcliente)
        Me.GroupBox1.Controls.Add(Me.lblidmaterial)
        Me.GroupBox1.Controls.Add(Me.lblidexame)
        Me.GroupBox1.Controls.Add(Me.lblDataDigitacao)
        Me.GroupBox1.Controls.Add(Me.lblusuariodigitacao)
        Me.GroupBox1.Controls.Add(Me.lblDescMaterial)
        Me.GroupBox1.Controls.Add(Me.lblDescExame)
        Me.GroupBox1.Controls.Add(Me.lblidexamelaudo)
        Me.GroupBox1.Controls.Add(Me.lblidpedidoexamelaudo)
        Me.GroupBox1.Controls.Add(Me.lblhorario)
        Me.GroupBox1.Controls.Add(Me.lbldata)
        Me.GroupBox1.Controls.Add(Me.lblidpedidoexame)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.mskqtdexames)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.lblidconvenioplano)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblidusuario)
        Me.GroupBox1.Controls.Add(Me.lblidconvenio)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblidrequisitante)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label97)
        Me.GroupBox1.Controls.Add(Me.lblcliente)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lblidpostodecoleta)
        Me.GroupBox1.Controls.Add(Me.Label98)
        Me.GroupBox1.Controls.Add(Me.cmdPesquisar)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1146, 426)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(375, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 13)
        Me.Label10.TabIndex = 111
        Me.Label10.Text = "CIP:"
        '
        'lblemail
        '
        Me.lblemail.BackColor = System.Drawing.Color.Transparent
        Me.lblemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblemail.ForeColor = System.Drawing.Color.Black
        Me.lblemail.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblemail.ImageKey = "(none)"
        Me.lblemail.Location = New System.Drawing.Point(450, 66)
        Me.lblemail.Name = "lblemail"
        Me.lblemail.Size = New System.Drawing.Size(178, 21)
        Me.lblemail.TabIndex = 110
        Me.lblemail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(447, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 13)
        Me.Label9.TabIndex = 109
        Me.Label9.Text = "E-mail do paciente:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(89, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Exame:"
        '
        'txtIdExame
        '
        Me.txtIdExame.BackColor = System.Drawing.SystemColors.Window
        Me.txtIdExame.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtIdExame.Location = New System.Drawing.Point(92, 28)
        Me.txtIdExame.MaxLength = 8
        Me.txtIdExame.Name = "txtIdExame"
        Me.txtIdExame.Size = New System.Drawing.Size(55, 20)
        Me.txtIdExame.TabIndex = 4
        '
        'lblidcliente
        '
        Me.lblidcliente.BackColor = System.Drawing.Color.Transparent
        Me.lblidcliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcliente.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidcliente.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidcliente.ImageKey = "(none)"
        Me.lblidcliente.Location = New System.Drawing.Point(378, 66)
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.Size = New System.Drawing.Size(66, 21)
        Me.lblidcliente.TabIndex = 108
        Me.lblidcliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidmaterial
        '
        Me.lblidmaterial.BackColor = System.Drawing.Color.Transparent
        Me.lblidmaterial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidmaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidmaterial.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidmaterial.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidmaterial.ImageKey = "(none)"
        Me.lblidmaterial.Location = New System.Drawing.Point(791, 47)
        Me.lblidmaterial.Name = "lblidmaterial"
        Me.lblidmaterial.Size = New System.Drawing.Size(37, 18)
        Me.lblidmaterial.TabIndex = 107
        Me.lblidmaterial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidmaterial.Visible = False
        '
        'lblidexame
        '
        Me.lblidexame.BackColor = System.Drawing.Color.Transparent
        Me.lblidexame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidexame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidexame.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidexame.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidexame.ImageKey = "(none)"
        Me.lblidexame.Location = New System.Drawing.Point(864, 108)
        Me.lblidexame.Name = "lblidexame"
        Me.lblidexame.Size = New System.Drawing.Size(29, 18)
        Me.lblidexame.TabIndex = 106
        Me.lblidexame.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidexame.Visible = False
        '
        'lblDataDigitacao
        '
        Me.lblDataDigitacao.BackColor = System.Drawing.Color.Transparent
        Me.lblDataDigitacao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDataDigitacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataDigitacao.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblDataDigitacao.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblDataDigitacao.ImageKey = "(none)"
        Me.lblDataDigitacao.Location = New System.Drawing.Point(834, 48)
        Me.lblDataDigitacao.Name = "lblDataDigitacao"
        Me.lblDataDigitacao.Size = New System.Drawing.Size(37, 18)
        Me.lblDataDigitacao.TabIndex = 105
        Me.lblDataDigitacao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDataDigitacao.Visible = False
        '
        'lblusuariodigitacao
        '
        Me.lblusuariodigitacao.BackColor = System.Drawing.Color.Transparent
        Me.lblusuariodigitacao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblusuariodigitacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblusuariodigitacao.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblusuariodigitacao.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblusuariodigitacao.ImageKey = "(none)"
        Me.lblusuariodigitacao.Location = New System.Drawing.Point(914, 105)
        Me.lblusuariodigitacao.Name = "lblusuariodigitacao"
        Me.lblusuariodigitacao.Size = New System.Drawing.Size(37, 18)
        Me.lblusuariodigitacao.TabIndex = 104
        Me.lblusuariodigitacao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblusuariodigitacao.Visible = False
        '
        'lblDescMaterial
        '
        Me.lblDescMaterial.BackColor = System.Drawing.Color.Transparent
        Me.lblDescMaterial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDescMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescMaterial.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblDescMaterial.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblDescMaterial.ImageKey = "(none)"
        Me.lblDescMaterial.Location = New System.Drawing.Point(914, 31)
        Me.lblDescMaterial.Name = "lblDescMaterial"
        Me.lblDescMaterial.Size = New System.Drawing.Size(37, 18)
        Me.lblDescMaterial.TabIndex = 103
        Me.lblDescMaterial.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDescMaterial.Visible = False
        '
        'lblDescExame
        '
        Me.lblDescExame.BackColor = System.Drawing.Color.Transparent
        Me.lblDescExame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDescExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescExame.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblDescExame.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblDescExame.ImageKey = "(none)"
        Me.lblDescExame.Location = New System.Drawing.Point(913, 10)
        Me.lblDescExame.Name = "lblDescExame"
        Me.lblDescExame.Size = New System.Drawing.Size(37, 18)
        Me.lblDescExame.TabIndex = 102
        Me.lblDescExame.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblDescExame.Visible = False
        '
        'lblidexamelaudo
        '
        Me.lblidexamelaudo.BackColor = System.Drawing.Color.Transparent
        Me.lblidexamelaudo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidexamelaudo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidexamelaudo.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidexamelaudo.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidexamelaudo.ImageKey = "(none)"
        Me.lblidexamelaudo.Location = New System.Drawing.Point(752, 11)
        Me.lblidexamelaudo.Name = "lblidexamelaudo"
        Me.lblidexamelaudo.Size = New System.Drawing.Size(37, 18)
        Me.lblidexamelaudo.TabIndex = 101
        Me.lblidexamelaudo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidexamelaudo.Visible = False
        '
        'lblidpedidoexamelaudo
        '
        Me.lblidpedidoexamelaudo.BackColor = System.Drawing.Color.Transparent
        Me.lblidpedidoexamelaudo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidpedidoexamelaudo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidpedidoexamelaudo.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidpedidoexamelaudo.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidpedidoexamelaudo.ImageKey = "(none)"
        Me.lblidpedidoexamelaudo.Location = New System.Drawing.Point(709, 11)
        Me.lblidpedidoexamelaudo.Name = "lblidpedidoexamelaudo"
        Me.lblidpedidoexamelaudo.Size = New System.Drawing.Size(37, 18)
        Me.lblidpedidoexamelaudo.TabIndex = 100
        Me.lblidpedidoexamelaudo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidpedidoexamelaudo.Visible = False
        '
        'lblhorario
        '
        Me.lblhorario.BackColor = System.Drawing.Color.Transparent
        Me.lblhorario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhorario.ForeColor = System.Drawing.Color.Black
        Me.lblhorario.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblhorario.ImageKey = "(none)"
        Me.lblhorario.Location = New System.Drawing.Point(536, 28)
        Me.lblhorario.Name = "lblhorario"
        Me.lblhorario.Size = New System.Drawing.Size(41, 20)
        Me.lblhorario.TabIndex = 99
        Me.lblhorario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldata
        '
        Me.lbldata.BackColor = System.Drawing.Color.Transparent
        Me.lbldata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldata.ForeColor = System.Drawing.Color.Black
        Me.lbldata.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lbldata.ImageKey = "(none)"
        Me.lbldata.Location = New System.Drawing.Point(450, 28)
        Me.lbldata.Name = "lbldata"
        Me.lbldata.Size = New System.Drawing.Size(82, 20)
        Me.lbldata.TabIndex = 8
        Me.lbldata.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblidpedidoexame
        '
        Me.lblidpedidoexame.BackColor = System.Drawing.Color.Transparent
        Me.lblidpedidoexame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidpedidoexame.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidpedidoexame.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidpedidoexame.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidpedidoexame.ImageKey = "(none)"
        Me.lblidpedidoexame.Location = New System.Drawing.Point(870, 31)
        Me.lblidpedidoexame.Name = "lblidpedidoexame"
        Me.lblidpedidoexame.Size = New System.Drawing.Size(37, 18)
        Me.lblidpedidoexame.TabIndex = 97
        Me.lblidpedidoexame.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Dgv2)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 129)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(1129, 294)
        Me.GroupBox3.TabIndex = 83
        Me.GroupBox3.TabStop = False
        '
        'Dgv2
        '
        Me.Dgv2.AllowUserToAddRows = False
        Me.Dgv2.AllowUserToDeleteRows = False
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.Color.Black
        Me.Dgv2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle25
        Me.Dgv2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.Dgv2.ColumnHeadersHeight = 25
        Me.Dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dgv2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.selecao, Me.idpedidoexame, Me.idpedido, Me.idexame, Me.exame, Me.material, Me.coleta, Me.valor, Me.ch, Me.acobrar, Me.senhaautorizacaoconvenio, Me.dataautorizacao, Me.dataprevistaentrega, Me.resultado, Me.enviaremail, Me.idpedidoexamelaudo, Me.descexamelaudo, Me.apoio, Me.numeroapoio, Me.dataenvioapoio, Me.horarioenvioapoio, Me.dataretornoapoio, Me.horarioretornoapoio, Me.datadigitacao, Me.dataliberacao, Me.dataimpressao, Me.dataenviointernet, Me.statusenviointernet, Me.dataentrega, Me.idexamelaudo, Me.idmaterial, Me.permiteliberacaoeletronica, Me.deveguia, Me.usuario, Me.materialpendente, Me.PossuiParcial})
        Me.Dgv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgv2.Location = New System.Drawing.Point(3, 16)
        Me.Dgv2.Name = "Dgv2"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv2.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.Dgv2.RowHeadersWidth = 10
        Me.Dgv2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Dgv2.RowTemplate.Height = 20
        Me.Dgv2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv2.Size = New System.Drawing.Size(1123, 275)
        Me.Dgv2.TabIndex = 96
        '
        'mskqtdexames
        '
        Me.mskqtdexames.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.mskqtdexames.Enabled = False
        Me.mskqtdexames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mskqtdexames.Location = New System.Drawing.Point(1030, 104)
        Me.mskqtdexames.Name = "mskqtdexames"
        Me.mskqtdexames.Size = New System.Drawing.Size(37, 20)
        Me.mskqtdexames.TabIndex = 42
        Me.mskqtdexames.TabStop = False
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(1027, 88)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(70, 13)
        Me.Label24.TabIndex = 41
        Me.Label24.Text = "Qtd. Exames:"
        '
        'lblidconvenioplano
        '
        Me.lblidconvenioplano.BackColor = System.Drawing.Color.Transparent
        Me.lblidconvenioplano.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidconvenioplano.ForeColor = System.Drawing.Color.Black
        Me.lblidconvenioplano.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidconvenioplano.ImageKey = "(none)"
        Me.lblidconvenioplano.Location = New System.Drawing.Point(455, 104)
        Me.lblidconvenioplano.Name = "lblidconvenioplano"
        Me.lblidconvenioplano.Size = New System.Drawing.Size(399, 21)
        Me.lblidconvenioplano.TabIndex = 27
        Me.lblidconvenioplano.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(449, 89)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(37, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Plano:"
        '
        'lblidusuario
        '
        Me.lblidusuario.BackColor = System.Drawing.Color.Transparent
        Me.lblidusuario.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidusuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidusuario.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidusuario.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidusuario.ImageKey = "(none)"
        Me.lblidusuario.Location = New System.Drawing.Point(871, 10)
        Me.lblidusuario.Name = "lblidusuario"
        Me.lblidusuario.Size = New System.Drawing.Size(36, 17)
        Me.lblidusuario.TabIndex = 11
        Me.lblidusuario.Text = "1"
        Me.lblidusuario.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidusuario.Visible = False
        '
        'lblidconvenio
        '
        Me.lblidconvenio.BackColor = System.Drawing.Color.Transparent
        Me.lblidconvenio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidconvenio.ForeColor = System.Drawing.Color.Black
        Me.lblidconvenio.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidconvenio.ImageKey = "(none)"
        Me.lblidconvenio.Location = New System.Drawing.Point(10, 105)
        Me.lblidconvenio.Name = "lblidconvenio"
        Me.lblidconvenio.Size = New System.Drawing.Size(417, 21)
        Me.lblidconvenio.TabIndex = 24
        Me.lblidconvenio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 89)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Convênio:"
        '
        'lblidrequisitante
        '
        Me.lblidrequisitante.BackColor = System.Drawing.Color.Transparent
        Me.lblidrequisitante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidrequisitante.ForeColor = System.Drawing.Color.Black
        Me.lblidrequisitante.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidrequisitante.ImageKey = "(none)"
        Me.lblidrequisitante.Location = New System.Drawing.Point(634, 66)
        Me.lblidrequisitante.Name = "lblidrequisitante"
        Me.lblidrequisitante.Size = New System.Drawing.Size(284, 21)
        Me.lblidrequisitante.TabIndex = 21
        Me.lblidrequisitante.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(631, 51)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 13)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Médico/Requisitante:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(534, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Horário:"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(447, 13)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(69, 13)
        Me.Label97.TabIndex = 7
        Me.Label97.Text = "Data Pedido:"
        '
        'lblcliente
        '
        Me.lblcliente.BackColor = System.Drawing.Color.Transparent
        Me.lblcliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcliente.ForeColor = System.Drawing.Color.Black
        Me.lblcliente.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblcliente.ImageKey = "(none)"
        Me.lblcliente.Location = New System.Drawing.Point(10, 66)
        Me.lblcliente.Name = "lblcliente"
        Me.lblcliente.Size = New System.Drawing.Size(361, 21)
        Me.lblcliente.TabIndex = 16
        Me.lblcliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Cliente:"
        '
        'lblidpostodecoleta
        '
        Me.lblidpostodecoleta.BackColor = System.Drawing.Color.Transparent
        Me.lblidpostodecoleta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidpostodecoleta.ForeColor = System.Drawing.Color.Black
        Me.lblidpostodecoleta.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidpostodecoleta.ImageKey = "(none)"
        Me.lblidpostodecoleta.Location = New System.Drawing.Point(158, 28)
        Me.lblidpostodecoleta.Name = "lblidpostodecoleta"
        Me.lblidpostodecoleta.Size = New System.Drawing.Size(286, 21)
        Me.lblidpostodecoleta.TabIndex = 6
        Me.lblidpostodecoleta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(156, 13)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(82, 13)
        Me.Label98.TabIndex = 5
        Me.Label98.Text = "Posto de Coleta"
        '
        'cmdPesquisar
        '
        Me.cmdPesquisar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdPesquisar.FlatAppearance.BorderSize = 0
        Me.cmdPesquisar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPesquisar.Image = My.Resources.Resources.pesquisar_24x24
        Me.cmdPesquisar.Location = New System.Drawing.Point(67, 25)
        Me.cmdPesquisar.Name = "cmdPesquisar"
        Me.cmdPesquisar.Size = New System.Drawing.Size(22, 26)
        Me.cmdPesquisar.TabIndex = 2
        Me.cmdPesquisar.TabStop = False
        Me.cmdPesquisar.UseVisualStyleBackColor = True
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo.Location = New System.Drawing.Point(10, 28)
        Me.txtCodigo.MaxLength = 8
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(54, 20)
        Me.txtCodigo.TabIndex = 0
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
        'labelvColetar
        '
        Me.labelvColetar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labelvColetar.Location = New System.Drawing.Point(27, 440)
        Me.labelvColetar.Name = "labelvColetar"
        Me.labelvColetar.Size = New System.Drawing.Size(65, 13)
        Me.labelvColetar.TabIndex = 23
        Me.labelvColetar.Text = "Coletar"
        '
        'labelvDigitar
        '
        Me.labelvDigitar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labelvDigitar.Location = New System.Drawing.Point(92, 440)
        Me.labelvDigitar.Name = "labelvDigitar"
        Me.labelvDigitar.Size = New System.Drawing.Size(65, 13)
        Me.labelvDigitar.TabIndex = 24
        Me.labelvDigitar.Text = "Digitar"
        '
        'labelvLiberar
        '
        Me.labelvLiberar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labelvLiberar.Location = New System.Drawing.Point(157, 440)
        Me.labelvLiberar.Name = "labelvLiberar"
        Me.labelvLiberar.Size = New System.Drawing.Size(65, 13)
        Me.labelvLiberar.TabIndex = 25
        Me.labelvLiberar.Text = "Liberar"
        '
        'labelvImprimir
        '
        Me.labelvImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labelvImprimir.Location = New System.Drawing.Point(222, 440)
        Me.labelvImprimir.Name = "labelvImprimir"
        Me.labelvImprimir.Size = New System.Drawing.Size(65, 13)
        Me.labelvImprimir.TabIndex = 26
        Me.labelvImprimir.Text = "Imprimir"
        '
        'labelvEntregar
        '
        Me.labelvEntregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labelvEntregar.Location = New System.Drawing.Point(287, 440)
        Me.labelvEntregar.Name = "labelvEntregar"
        Me.labelvEntregar.Size = New System.Drawing.Size(65, 13)
        Me.labelvEntregar.TabIndex = 27
        Me.labelvEntregar.Text = "Entregar"
        '
        'chkTodos
        '
        Me.chkTodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTodos.AutoSize = True
        Me.chkTodos.Location = New System.Drawing.Point(1040, 438)
        Me.chkTodos.Name = "chkTodos"
        Me.chkTodos.Size = New System.Drawing.Size(109, 17)
        Me.chkTodos.TabIndex = 30
        Me.chkTodos.TabStop = False
        Me.chkTodos.Text = "Selecionar Todos"
        Me.chkTodos.UseVisualStyleBackColor = True
        '
        'labelvEntregue
        '
        Me.labelvEntregue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.labelvEntregue.Location = New System.Drawing.Point(354, 440)
        Me.labelvEntregue.Name = "labelvEntregue"
        Me.labelvEntregue.Size = New System.Drawing.Size(65, 13)
        Me.labelvEntregue.TabIndex = 31
        Me.labelvEntregue.Text = "Entregue"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'chkLiberarTodos
        '
        Me.chkLiberarTodos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkLiberarTodos.AutoSize = True
        Me.chkLiberarTodos.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLiberarTodos.Location = New System.Drawing.Point(152, 527)
        Me.chkLiberarTodos.Name = "chkLiberarTodos"
        Me.chkLiberarTodos.Size = New System.Drawing.Size(122, 17)
        Me.chkLiberarTodos.TabIndex = 124
        Me.chkLiberarTodos.Text = "Liberar selecionados"
        Me.ToolTip1.SetToolTip(Me.chkLiberarTodos, "Deixe marcado caso queira liberar todos os exames selecionados")
        Me.chkLiberarTodos.UseVisualStyleBackColor = True
        '
        'btnApoio
        '
        Me.btnApoio.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnApoio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnApoio.FlatAppearance.BorderSize = 0
        Me.btnApoio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApoio.Image = My.Resources.Resources.upload_48x48
        Me.btnApoio.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnApoio.Location = New System.Drawing.Point(713, 462)
        Me.btnApoio.Name = "btnApoio"
        Me.btnApoio.Size = New System.Drawing.Size(67, 62)
        Me.btnApoio.TabIndex = 147
        Me.btnApoio.Text = "&Apoio"
        Me.btnApoio.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnApoio, "Transmite os resultados parciais")
        Me.btnApoio.UseVisualStyleBackColor = True
        Me.btnApoio.Visible = False
        '
        'btnInternetParciais
        '
        Me.btnInternetParciais.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInternetParciais.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnInternetParciais.FlatAppearance.BorderSize = 0
        Me.btnInternetParciais.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInternetParciais.Image = My.Resources.Resources.upload_48x48
        Me.btnInternetParciais.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnInternetParciais.Location = New System.Drawing.Point(646, 462)
        Me.btnInternetParciais.Name = "btnInternetParciais"
        Me.btnInternetParciais.Size = New System.Drawing.Size(67, 62)
        Me.btnInternetParciais.TabIndex = 126
        Me.btnInternetParciais.Text = "&Parciais"
        Me.btnInternetParciais.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnInternetParciais, "Transmite os resultados parciais")
        Me.btnInternetParciais.UseVisualStyleBackColor = True
        Me.btnInternetParciais.Visible = False
        '
        'btnArquivar
        '
        Me.btnArquivar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnArquivar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnArquivar.FlatAppearance.BorderSize = 0
        Me.btnArquivar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnArquivar.Image = My.Resources.Resources.pasta_48x48
        Me.btnArquivar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnArquivar.Location = New System.Drawing.Point(816, 462)
        Me.btnArquivar.Name = "btnArquivar"
        Me.btnArquivar.Size = New System.Drawing.Size(67, 62)
        Me.btnArquivar.TabIndex = 125
        Me.btnArquivar.Text = "Arquivar"
        Me.btnArquivar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnArquivar, "Salva uma cópia dos arquivos em PDF na pasta de arquivamento definida em parâmetr" &
                "os")
        Me.btnArquivar.UseVisualStyleBackColor = True
        '
        'btmEmail
        '
        Me.btmEmail.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btmEmail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btmEmail.FlatAppearance.BorderSize = 0
        Me.btmEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btmEmail.Image = My.Resources.Resources.email_48x48
        Me.btmEmail.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btmEmail.Location = New System.Drawing.Point(512, 462)
        Me.btmEmail.Name = "btmEmail"
        Me.btmEmail.Size = New System.Drawing.Size(67, 62)
        Me.btmEmail.TabIndex = 32
        Me.btmEmail.Text = "e-mail"
        Me.btmEmail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btmEmail, "Envia o(s) exame(s) selecionado(s) para o e-mail do cliente (PDF)")
        Me.btmEmail.UseVisualStyleBackColor = True
        '
        'btnInternet
        '
        Me.btnInternet.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnInternet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnInternet.FlatAppearance.BorderSize = 0
        Me.btnInternet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInternet.Image = My.Resources.Resources.upload_48x48
        Me.btnInternet.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnInternet.Location = New System.Drawing.Point(579, 462)
        Me.btnInternet.Name = "btnInternet"
        Me.btnInternet.Size = New System.Drawing.Size(67, 62)
        Me.btnInternet.TabIndex = 29
        Me.btnInternet.Text = "&Internet"
        Me.btnInternet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnInternet, "Transmite o resultado para o servidor na internet (PDF)")
        Me.btnInternet.UseVisualStyleBackColor = True
        '
        'btnEntregar
        '
        Me.btnEntregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEntregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEntregar.FlatAppearance.BorderSize = 0
        Me.btnEntregar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEntregar.Image = My.Resources.Resources.entregar_48x481
        Me.btnEntregar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEntregar.Location = New System.Drawing.Point(12, 462)
        Me.btnEntregar.Name = "btnEntregar"
        Me.btnEntregar.Size = New System.Drawing.Size(67, 62)
        Me.btnEntregar.TabIndex = 28
        Me.btnEntregar.Text = "&Entregar"
        Me.btnEntregar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnEntregar, "Realiza a entrega do(s) exame(s) selecionado(s)")
        Me.btnEntregar.UseVisualStyleBackColor = True
        '
        'btnColeta
        '
        Me.btnColeta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnColeta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnColeta.FlatAppearance.BorderSize = 0
        Me.btnColeta.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnColeta.Image = My.Resources.Resources.coleta_48x48
        Me.btnColeta.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnColeta.Location = New System.Drawing.Point(280, 462)
        Me.btnColeta.Name = "btnColeta"
        Me.btnColeta.Size = New System.Drawing.Size(67, 62)
        Me.btnColeta.TabIndex = 4
        Me.btnColeta.Text = "&Coleta"
        Me.btnColeta.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnColeta, "Informe a coleta do exame selecionado")
        Me.btnColeta.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(1106, 462)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 62)
        Me.btnSair.TabIndex = 4
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnSair, "Fecha a janela atual")
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btDigitar
        '
        Me.btDigitar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btDigitar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btDigitar.FlatAppearance.BorderSize = 0
        Me.btDigitar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btDigitar.Image = My.Resources.Resources.digitar_48x48
        Me.btDigitar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btDigitar.Location = New System.Drawing.Point(213, 462)
        Me.btDigitar.Name = "btDigitar"
        Me.btDigitar.Size = New System.Drawing.Size(67, 62)
        Me.btDigitar.TabIndex = 0
        Me.btDigitar.Text = "&Digitar"
        Me.btDigitar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btDigitar, "Digita o exame selecionado")
        Me.btDigitar.UseVisualStyleBackColor = True
        '
        'btnLiberar
        '
        Me.btnLiberar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnLiberar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnLiberar.FlatAppearance.BorderSize = 0
        Me.btnLiberar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLiberar.Image = My.Resources.Resources.liberar_48x48
        Me.btnLiberar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnLiberar.Location = New System.Drawing.Point(146, 462)
        Me.btnLiberar.Name = "btnLiberar"
        Me.btnLiberar.Size = New System.Drawing.Size(67, 62)
        Me.btnLiberar.TabIndex = 1
        Me.btnLiberar.Text = "&Liberação"
        Me.btnLiberar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnLiberar, "Libera/Assina o exame selecionado ou todos os selecionados caso ""Liberar todos"" e" &
                "steja marcado")
        Me.btnLiberar.UseVisualStyleBackColor = True
        '
        'btnImprimir
        '
        Me.btnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnImprimir.FlatAppearance.BorderSize = 0
        Me.btnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImprimir.Image = My.Resources.Resources.imprimir_48x48
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnImprimir.Location = New System.Drawing.Point(79, 462)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(67, 62)
        Me.btnImprimir.TabIndex = 2
        Me.btnImprimir.TabStop = False
        Me.btnImprimir.Text = "&Imprimir"
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.btnImprimir, "Imprime o(s) exame(s) selecionado(s)")
        Me.btnImprimir.UseVisualStyleBackColor = True
        Me.btnImprimir.Visible = False
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdCancelar.FlatAppearance.BorderSize = 0
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Image = My.Resources.Resources.voltar_48x48
        Me.cmdCancelar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdCancelar.Location = New System.Drawing.Point(1033, 462)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(67, 62)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.TabStop = False
        Me.cmdCancelar.Text = "&Voltar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdCancelar, "Volta e solicita novo código")
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'chkSolicitaImpressora
        '
        Me.chkSolicitaImpressora.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSolicitaImpressora.AutoSize = True
        Me.chkSolicitaImpressora.Checked = True
        Me.chkSolicitaImpressora.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSolicitaImpressora.Location = New System.Drawing.Point(889, 438)
        Me.chkSolicitaImpressora.Name = "chkSolicitaImpressora"
        Me.chkSolicitaImpressora.Size = New System.Drawing.Size(124, 17)
        Me.chkSolicitaImpressora.TabIndex = 122
        Me.chkSolicitaImpressora.Text = "Confirmar Impressora"
        Me.chkSolicitaImpressora.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(525, 440)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(135, 12)
        Me.Label5.TabIndex = 123
        Me.Label5.Text = "Duplo clique para editar exames"
        '
        'lblusuarioliberacao
        '
        Me.lblusuarioliberacao.AutoSize = True
        Me.lblusuarioliberacao.Location = New System.Drawing.Point(339, 520)
        Me.lblusuarioliberacao.Name = "lblusuarioliberacao"
        Me.lblusuarioliberacao.Size = New System.Drawing.Size(13, 13)
        Me.lblusuarioliberacao.TabIndex = 97
        Me.lblusuarioliberacao.Text = ".."
        Me.lblusuarioliberacao.Visible = False
        '
        'chkSomenteParciais
        '
        Me.chkSomenteParciais.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSomenteParciais.AutoSize = True
        Me.chkSomenteParciais.Location = New System.Drawing.Point(598, 527)
        Me.chkSomenteParciais.Name = "chkSomenteParciais"
        Me.chkSomenteParciais.Size = New System.Drawing.Size(186, 17)
        Me.chkSomenteParciais.TabIndex = 146
        Me.chkSomenteParciais.Text = "Editar somente resultados parciais"
        Me.chkSomenteParciais.UseVisualStyleBackColor = True
        Me.chkSomenteParciais.Visible = False
        '
        'selecao
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle28.NullValue = False
        Me.selecao.DefaultCellStyle = DataGridViewCellStyle28
        Me.selecao.HeaderText = "Selecionar"
        Me.selecao.Name = "selecao"
        Me.selecao.Width = 63
        '
        'idpedidoexame
        '
        Me.idpedidoexame.HeaderText = "ID"
        Me.idpedidoexame.Name = "idpedidoexame"
        Me.idpedidoexame.ReadOnly = True
        Me.idpedidoexame.Visible = False
        Me.idpedidoexame.Width = 43
        '
        'idpedido
        '
        Me.idpedido.HeaderText = "IDPedido"
        Me.idpedido.Name = "idpedido"
        Me.idpedido.ReadOnly = True
        Me.idpedido.Visible = False
        Me.idpedido.Width = 76
        '
        'idexame
        '
        Me.idexame.HeaderText = "IdExame"
        Me.idexame.Name = "idexame"
        Me.idexame.ReadOnly = True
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
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N2"
        DataGridViewCellStyle29.NullValue = "0,00"
        Me.valor.DefaultCellStyle = DataGridViewCellStyle29
        Me.valor.HeaderText = "R$"
        Me.valor.Name = "valor"
        Me.valor.ReadOnly = True
        Me.valor.Visible = False
        Me.valor.Width = 46
        '
        'ch
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        DataGridViewCellStyle30.NullValue = "0,00"
        Me.ch.DefaultCellStyle = DataGridViewCellStyle30
        Me.ch.HeaderText = "CH"
        Me.ch.Name = "ch"
        Me.ch.ReadOnly = True
        Me.ch.Visible = False
        Me.ch.Width = 47
        '
        'acobrar
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = "0,00"
        Me.acobrar.DefaultCellStyle = DataGridViewCellStyle31
        Me.acobrar.HeaderText = "A Cobrar R$"
        Me.acobrar.Name = "acobrar"
        Me.acobrar.ReadOnly = True
        Me.acobrar.Visible = False
        Me.acobrar.Width = 90
        '
        'senhaautorizacaoconvenio
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.senhaautorizacaoconvenio.DefaultCellStyle = DataGridViewCellStyle32
        Me.senhaautorizacaoconvenio.HeaderText = "Senha Autorização"
        Me.senhaautorizacaoconvenio.Name = "senhaautorizacaoconvenio"
        Me.senhaautorizacaoconvenio.ReadOnly = True
        Me.senhaautorizacaoconvenio.Visible = False
        Me.senhaautorizacaoconvenio.Width = 122
        '
        'dataautorizacao
        '
        Me.dataautorizacao.HeaderText = "Data Autorização"
        Me.dataautorizacao.Name = "dataautorizacao"
        Me.dataautorizacao.ReadOnly = True
        Me.dataautorizacao.Visible = False
        Me.dataautorizacao.Width = 114
        '
        'dataprevistaentrega
        '
        Me.dataprevistaentrega.HeaderText = "Previsão"
        Me.dataprevistaentrega.Name = "dataprevistaentrega"
        Me.dataprevistaentrega.ReadOnly = True
        Me.dataprevistaentrega.Width = 73
        '
        'resultado
        '
        Me.resultado.HeaderText = "Resultado"
        Me.resultado.Name = "resultado"
        Me.resultado.ReadOnly = True
        Me.resultado.Width = 80
        '
        'enviaremail
        '
        Me.enviaremail.HeaderText = "Enviar E-mail"
        Me.enviaremail.Name = "enviaremail"
        Me.enviaremail.ReadOnly = True
        Me.enviaremail.Width = 74
        '
        'idpedidoexamelaudo
        '
        Me.idpedidoexamelaudo.HeaderText = "idpedidoexamelaudo"
        Me.idpedidoexamelaudo.Name = "idpedidoexamelaudo"
        Me.idpedidoexamelaudo.ReadOnly = True
        Me.idpedidoexamelaudo.Visible = False
        Me.idpedidoexamelaudo.Width = 129
        '
        'descexamelaudo
        '
        Me.descexamelaudo.HeaderText = "Leiaute a Utilizar"
        Me.descexamelaudo.Name = "descexamelaudo"
        Me.descexamelaudo.ReadOnly = True
        Me.descexamelaudo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.descexamelaudo.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.descexamelaudo.Width = 91
        '
        'apoio
        '
        Me.apoio.HeaderText = "Apoio"
        Me.apoio.Name = "apoio"
        Me.apoio.ReadOnly = True
        Me.apoio.Width = 59
        '
        'numeroapoio
        '
        Me.numeroapoio.HeaderText = "Nº Apoio"
        Me.numeroapoio.Name = "numeroapoio"
        Me.numeroapoio.ReadOnly = True
        Me.numeroapoio.Width = 74
        '
        'dataenvioapoio
        '
        Me.dataenvioapoio.HeaderText = "Envio Apoio"
        Me.dataenvioapoio.Name = "dataenvioapoio"
        Me.dataenvioapoio.ReadOnly = True
        Me.dataenvioapoio.Width = 89
        '
        'horarioenvioapoio
        '
        Me.horarioenvioapoio.HeaderText = "Horario"
        Me.horarioenvioapoio.Name = "horarioenvioapoio"
        Me.horarioenvioapoio.ReadOnly = True
        Me.horarioenvioapoio.Width = 66
        '
        'dataretornoapoio
        '
        Me.dataretornoapoio.HeaderText = "Retorno Apoio"
        Me.dataretornoapoio.Name = "dataretornoapoio"
        Me.dataretornoapoio.ReadOnly = True
        '
        'horarioretornoapoio
        '
        Me.horarioretornoapoio.HeaderText = "Horário"
        Me.horarioretornoapoio.Name = "horarioretornoapoio"
        Me.horarioretornoapoio.ReadOnly = True
        Me.horarioretornoapoio.Width = 66
        '
        'datadigitacao
        '
        Me.datadigitacao.HeaderText = "Digitação"
        Me.datadigitacao.Name = "datadigitacao"
        Me.datadigitacao.ReadOnly = True
        Me.datadigitacao.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.datadigitacao.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.datadigitacao.Width = 58
        '
        'dataliberacao
        '
        Me.dataliberacao.HeaderText = "Liberação"
        Me.dataliberacao.Name = "dataliberacao"
        Me.dataliberacao.ReadOnly = True
        Me.dataliberacao.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dataliberacao.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.dataliberacao.Width = 60
        '
        'dataimpressao
        '
        Me.dataimpressao.HeaderText = "Impressão"
        Me.dataimpressao.Name = "dataimpressao"
        Me.dataimpressao.ReadOnly = True
        Me.dataimpressao.Width = 80
        '
        'dataenviointernet
        '
        Me.dataenviointernet.HeaderText = "Envio Internet"
        Me.dataenviointernet.Name = "dataenviointernet"
        Me.dataenviointernet.ReadOnly = True
        Me.dataenviointernet.Width = 98
        '
        'statusenviointernet
        '
        Me.statusenviointernet.HeaderText = "Status Envio Internet"
        Me.statusenviointernet.Name = "statusenviointernet"
        Me.statusenviointernet.ReadOnly = True
        Me.statusenviointernet.Width = 131
        '
        'dataentrega
        '
        Me.dataentrega.HeaderText = "Entrega"
        Me.dataentrega.Name = "dataentrega"
        Me.dataentrega.ReadOnly = True
        Me.dataentrega.Width = 69
        '
        'idexamelaudo
        '
        Me.idexamelaudo.HeaderText = "idexamelaudo"
        Me.idexamelaudo.Name = "idexamelaudo"
        Me.idexamelaudo.ReadOnly = True
        Me.idexamelaudo.Visible = False
        Me.idexamelaudo.Width = 97
        '
        'idmaterial
        '
        Me.idmaterial.HeaderText = "idmaterial"
        Me.idmaterial.Name = "idmaterial"
        Me.idmaterial.ReadOnly = True
        Me.idmaterial.Visible = False
        Me.idmaterial.Width = 76
        '
        'permiteliberacaoeletronica
        '
        Me.permiteliberacaoeletronica.HeaderText = "Permite Liberação"
        Me.permiteliberacaoeletronica.Name = "permiteliberacaoeletronica"
        Me.permiteliberacaoeletronica.ReadOnly = True
        Me.permiteliberacaoeletronica.Visible = False
        Me.permiteliberacaoeletronica.Width = 98
        '
        'deveguia
        '
        Me.deveguia.HeaderText = "Deve Guia/Autorização"
        Me.deveguia.Name = "deveguia"
        Me.deveguia.ReadOnly = True
        Me.deveguia.Width = 125
        '
        'usuario
        '
        Me.usuario.HeaderText = "Liberado eletronicamente por:"
        Me.usuario.Name = "usuario"
        Me.usuario.ReadOnly = True
        Me.usuario.Width = 172
        '
        'materialpendente
        '
        Me.materialpendente.HeaderText = "Não Coletado"
        Me.materialpendente.Name = "materialpendente"
        Me.materialpendente.ReadOnly = True
        Me.materialpendente.Width = 78
        '
        'PossuiParcial
        '
        Me.PossuiParcial.HeaderText = "Possui Parciais"
        Me.PossuiParcial.Name = "PossuiParcial"
        Me.PossuiParcial.ReadOnly = True
        Me.PossuiParcial.Width = 84
        '
        'frmResultados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1170, 545)
        Me.Controls.Add(Me.btnApoio)
        Me.Controls.Add(Me.chkSomenteParciais)
        Me.Controls.Add(Me.btnInternetParciais)
        Me.Controls.Add(Me.btnArquivar)
        Me.Controls.Add(Me.lblusuarioliberacao)
        Me.Controls.Add(Me.chkLiberarTodos)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkSolicitaImpressora)
        Me.Controls.Add(Me.btmEmail)
        Me.Controls.Add(Me.labelvEntregue)
        Me.Controls.Add(Me.chkTodos)
        Me.Controls.Add(Me.btnInternet)
        Me.Controls.Add(Me.btnEntregar)
        Me.Controls.Add(Me.labelvEntregar)
        Me.Controls.Add(Me.btnColeta)
        Me.Controls.Add(Me.labelvImprimir)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.labelvLiberar)
        Me.Controls.Add(Me.btDigitar)
        Me.Controls.Add(Me.labelvDigitar)
        Me.Controls.Add(Me.btnLiberar)
        Me.Controls.Add(Me.labelvColetar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmResultados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Manutenção de Pedidos de Exames"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
