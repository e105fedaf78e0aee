Partial Class frmPedidoExamesLaudoResulados
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPedidoExamesLaudoResulados))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblDescMaterial = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblDescExame = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblIdPedidoExame = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblidrequisitante = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gbGeral = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Dgv2 = New System.Windows.Forms.DataGridView()
        Me.idpedidoexamelaudoresultado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idpedidoexamelaudo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idexamelaudopropriedade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.resultado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.unidade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fracionado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imprimir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.editar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.obrigatorio = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tipo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipodado = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tamanho = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.formula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.usaformula = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricaoreal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.validacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idimagem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.gbFolha = New System.Windows.Forms.GroupBox()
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
        Me.tsImage = New System.Windows.Forms.ToolStripButton()
        Me.ss = New System.Windows.Forms.StatusStrip()
        Me.ssPosition = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssLine = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssTotalChars = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ssTotalLines = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtresultadofolha = New System.Windows.Forms.RichTextBox()
        Me.btnEditar = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.lblidexamelaudo = New System.Windows.Forms.Label()
        Me.btnGravar = New System.Windows.Forms.Button()
        Me.lblidpedidoexamelaudo = New System.Windows.Forms.Label()
        Me.lblidpedidoexamelaudoresultado = New System.Windows.Forms.Label()
        Me.lblIdImagem = New System.Windows.Forms.Label()
        Me.cmdRemoveFoto01 = New System.Windows.Forms.Button()
        Me.cmdAdicionaFoto01 = New System.Windows.Forms.Button()
        Me.txtFoto01 = New System.Windows.Forms.TextBox()
        Me.picFoto01 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sfdImage = New System.Windows.Forms.SaveFileDialog()
        Me.lblidexamelaudopropriedade = New System.Windows.Forms.Label()
        Me.chkOmitir = New System.Windows.Forms.CheckBox()
        Me.lblGravando = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.chkSomenteParciais = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.gbGeral.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.gbFolha.SuspendLayout()
        Me.tsBar.SuspendLayout()
        Me.ss.SuspendLayout()
        CType(Me.picFoto01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblDescMaterial)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblDescExame)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblIdPedidoExame)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblidrequisitante)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblidcliente)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(877, 71)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label3.ImageKey = "(none)"
        Me.Label3.Location = New System.Drawing.Point(784, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 21)
        Me.Label3.TabIndex = 143
        Me.Label3.Text = "...editando"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Visible = False
        '
        'lblDescMaterial
        '
        Me.lblDescMaterial.BackColor = System.Drawing.Color.Transparent
        Me.lblDescMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescMaterial.ForeColor = System.Drawing.Color.Black
        Me.lblDescMaterial.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblDescMaterial.ImageKey = "(none)"
        Me.lblDescMaterial.Location = New System.Drawing.Point(569, 41)
        Me.lblDescMaterial.Name = "lblDescMaterial"
        Me.lblDescMaterial.Size = New System.Drawing.Size(212, 21)
        Me.lblDescMaterial.TabIndex = 31
        Me.lblDescMaterial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(493, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Material:"
        '
        'lblDescExame
        '
        Me.lblDescExame.BackColor = System.Drawing.Color.Transparent
        Me.lblDescExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescExame.ForeColor = System.Drawing.Color.Black
        Me.lblDescExame.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblDescExame.ImageKey = "(none)"
        Me.lblDescExame.Location = New System.Drawing.Point(48, 42)
        Me.lblDescExame.Name = "lblDescExame"
        Me.lblDescExame.Size = New System.Drawing.Size(441, 21)
        Me.lblDescExame.TabIndex = 29
        Me.lblDescExame.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(42, 13)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Exame:"
        '
        'lblIdPedidoExame
        '
        Me.lblIdPedidoExame.BackColor = System.Drawing.Color.Transparent
        Me.lblIdPedidoExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdPedidoExame.ForeColor = System.Drawing.Color.Black
        Me.lblIdPedidoExame.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblIdPedidoExame.ImageKey = "(none)"
        Me.lblIdPedidoExame.Location = New System.Drawing.Point(48, 14)
        Me.lblIdPedidoExame.Name = "lblIdPedidoExame"
        Me.lblIdPedidoExame.Size = New System.Drawing.Size(50, 21)
        Me.lblIdPedidoExame.TabIndex = 27
        Me.lblIdPedidoExame.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Código:"
        '
        'lblidrequisitante
        '
        Me.lblidrequisitante.BackColor = System.Drawing.Color.Transparent
        Me.lblidrequisitante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidrequisitante.ForeColor = System.Drawing.Color.Black
        Me.lblidrequisitante.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidrequisitante.ImageKey = "(none)"
        Me.lblidrequisitante.Location = New System.Drawing.Point(569, 14)
        Me.lblidrequisitante.Name = "lblidrequisitante"
        Me.lblidrequisitante.Size = New System.Drawing.Size(298, 21)
        Me.lblidrequisitante.TabIndex = 25
        Me.lblidrequisitante.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(493, 18)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(69, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Requisitante:"
        '
        'lblidcliente
        '
        Me.lblidcliente.BackColor = System.Drawing.Color.Transparent
        Me.lblidcliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcliente.ForeColor = System.Drawing.Color.Black
        Me.lblidcliente.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidcliente.ImageKey = "(none)"
        Me.lblidcliente.Location = New System.Drawing.Point(145, 14)
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.Size = New System.Drawing.Size(344, 21)
        Me.lblidcliente.TabIndex = 23
        Me.lblidcliente.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(103, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Cliente:"
        '
        'gbGeral
        '
        Me.gbGeral.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbGeral.Controls.Add(Me.TabControl1)
        Me.gbGeral.Location = New System.Drawing.Point(9, 73)
        Me.gbGeral.Name = "gbGeral"
        Me.gbGeral.Size = New System.Drawing.Size(877, 393)
        Me.gbGeral.TabIndex = 1
        Me.gbGeral.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 9)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(863, 378)
        Me.TabControl1.TabIndex = 98
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Dgv2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(855, 352)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Leiaute Específico"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Dgv2
        '
        Me.Dgv2.AllowUserToAddRows = False
        Me.Dgv2.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.Dgv2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.Dgv2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Dgv2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Dgv2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.Dgv2.CausesValidation = False
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.Dgv2.ColumnHeadersHeight = 20
        Me.Dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dgv2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idpedidoexamelaudoresultado, Me.idpedidoexamelaudo, Me.idexamelaudopropriedade, Me.descricao, Me.resultado, Me.unidade, Me.fracionado, Me.imprimir, Me.editar, Me.obrigatorio, Me.tipo, Me.tipodado, Me.tamanho, Me.formula, Me.usaformula, Me.descricaoreal, Me.validacao, Me.idimagem})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dgv2.DefaultCellStyle = DataGridViewCellStyle3
        Me.Dgv2.Location = New System.Drawing.Point(3, 3)
        Me.Dgv2.MultiSelect = False
        Me.Dgv2.Name = "Dgv2"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv2.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.Dgv2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        Me.Dgv2.RowTemplate.Height = 18
        Me.Dgv2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv2.Size = New System.Drawing.Size(849, 346)
        Me.Dgv2.TabIndex = 97
        Me.Dgv2.TabStop = False
        '
        'idpedidoexamelaudoresultado
        '
        Me.idpedidoexamelaudoresultado.HeaderText = "idPedidoExameLaudoResultado"
        Me.idpedidoexamelaudoresultado.Name = "idpedidoexamelaudoresultado"
        Me.idpedidoexamelaudoresultado.ReadOnly = True
        Me.idpedidoexamelaudoresultado.Visible = False
        Me.idpedidoexamelaudoresultado.Width = 183
        '
        'idpedidoexamelaudo
        '
        Me.idpedidoexamelaudo.HeaderText = "idPedidoExameLaudo"
        Me.idpedidoexamelaudo.Name = "idpedidoexamelaudo"
        Me.idpedidoexamelaudo.ReadOnly = True
        Me.idpedidoexamelaudo.Visible = False
        Me.idpedidoexamelaudo.Width = 135
        '
        'idexamelaudopropriedade
        '
        Me.idexamelaudopropriedade.HeaderText = "idExameLaudoPropriedade"
        Me.idexamelaudopropriedade.Name = "idexamelaudopropriedade"
        Me.idexamelaudopropriedade.ReadOnly = True
        Me.idexamelaudopropriedade.Visible = False
        Me.idexamelaudopropriedade.Width = 159
        '
        'descricao
        '
        Me.descricao.HeaderText = "Descrição"
        Me.descricao.Name = "descricao"
        Me.descricao.ReadOnly = True
        Me.descricao.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.descricao.Width = 61
        '
        'resultado
        '
        Me.resultado.HeaderText = "Resultado"
        Me.resultado.Name = "resultado"
        Me.resultado.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.resultado.Width = 61
        '
        'unidade
        '
        Me.unidade.HeaderText = "Und"
        Me.unidade.Name = "unidade"
        Me.unidade.ReadOnly = True
        Me.unidade.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.unidade.Width = 33
        '
        'fracionado
        '
        Me.fracionado.HeaderText = "AceitaFracionamento"
        Me.fracionado.Name = "fracionado"
        Me.fracionado.ReadOnly = True
        Me.fracionado.Visible = False
        Me.fracionado.Width = 132
        '
        'imprimir
        '
        Me.imprimir.HeaderText = "Imprimir"
        Me.imprimir.Name = "imprimir"
        Me.imprimir.ReadOnly = True
        Me.imprimir.Visible = False
        Me.imprimir.Width = 48
        '
        'editar
        '
        Me.editar.HeaderText = "Editar"
        Me.editar.Name = "editar"
        Me.editar.ReadOnly = True
        Me.editar.Visible = False
        Me.editar.Width = 40
        '
        'obrigatorio
        '
        Me.obrigatorio.HeaderText = "Obrigatório"
        Me.obrigatorio.Name = "obrigatorio"
        Me.obrigatorio.ReadOnly = True
        Me.obrigatorio.Visible = False
        Me.obrigatorio.Width = 64
        '
        'tipo
        '
        Me.tipo.HeaderText = "tipo"
        Me.tipo.Name = "tipo"
        Me.tipo.Visible = False
        Me.tipo.Width = 49
        '
        'tipodado
        '
        Me.tipodado.HeaderText = "tipodado"
        Me.tipodado.Name = "tipodado"
        Me.tipodado.Visible = False
        Me.tipodado.Width = 73
        '
        'tamanho
        '
        Me.tamanho.HeaderText = "tamanho"
        Me.tamanho.Name = "tamanho"
        Me.tamanho.Visible = False
        Me.tamanho.Width = 73
        '
        'formula
        '
        Me.formula.HeaderText = "formula"
        Me.formula.Name = "formula"
        Me.formula.Visible = False
        Me.formula.Width = 66
        '
        'usaformula
        '
        Me.usaformula.HeaderText = "usaformula"
        Me.usaformula.Name = "usaformula"
        Me.usaformula.Visible = False
        Me.usaformula.Width = 83
        '
        'descricaoreal
        '
        Me.descricaoreal.HeaderText = "descricaoreal"
        Me.descricaoreal.Name = "descricaoreal"
        Me.descricaoreal.Visible = False
        Me.descricaoreal.Width = 95
        '
        'validacao
        '
        Me.validacao.HeaderText = "Validação"
        Me.validacao.Name = "validacao"
        Me.validacao.ReadOnly = True
        Me.validacao.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.validacao.Width = 60
        '
        'idimagem
        '
        Me.idimagem.HeaderText = "idimagem"
        Me.idimagem.Name = "idimagem"
        Me.idimagem.ReadOnly = True
        Me.idimagem.Visible = False
        Me.idimagem.Width = 76
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.gbFolha)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(855, 352)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Leiaute tipo Folha"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'gbFolha
        '
        Me.gbFolha.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbFolha.Controls.Add(Me.tsBar)
        Me.gbFolha.Controls.Add(Me.ss)
        Me.gbFolha.Controls.Add(Me.txtresultadofolha)
        Me.gbFolha.Location = New System.Drawing.Point(6, 0)
        Me.gbFolha.Name = "gbFolha"
        Me.gbFolha.Size = New System.Drawing.Size(846, 352)
        Me.gbFolha.TabIndex = 1
        Me.gbFolha.TabStop = False
        '
        'tsBar
        '
        Me.tsBar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsBar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.tsBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsUndo, Me.tsRedo, Me.ToolStripSplitButton1, Me.tsCut, Me.tsCopy, Me.tsPaste, Me.ToolStripSeparator1, Me.tsFont, Me.tsBackColor, Me.tsForecolor, Me.tsImage})
        Me.tsBar.Location = New System.Drawing.Point(3, 16)
        Me.tsBar.Name = "tsBar"
        Me.tsBar.Size = New System.Drawing.Size(840, 31)
        Me.tsBar.TabIndex = 23
        '
        'tsUndo
        '
        Me.tsUndo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsUndo.Enabled = False
        Me.tsUndo.Image = My.Resources.Resources.undo_48x48
        Me.tsUndo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsUndo.Name = "tsUndo"
        Me.tsUndo.Size = New System.Drawing.Size(28, 28)
        Me.tsUndo.Text = "Undo"
        Me.tsUndo.ToolTipText = "Desfazer/voltar"
        '
        'tsRedo
        '
        Me.tsRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsRedo.Enabled = False
        Me.tsRedo.Image = My.Resources.Resources.redo_48x48
        Me.tsRedo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRedo.Name = "tsRedo"
        Me.tsRedo.Size = New System.Drawing.Size(28, 28)
        Me.tsRedo.Text = "Redo"
        Me.tsRedo.ToolTipText = "Refazer uma ação cancelada"
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(6, 31)
        '
        'tsCut
        '
        Me.tsCut.Enabled = False
        Me.tsCut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCut.Name = "tsCut"
        Me.tsCut.Size = New System.Drawing.Size(44, 28)
        Me.tsCut.Text = "Cortar"
        '
        'tsCopy
        '
        Me.tsCopy.Enabled = False
        Me.tsCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCopy.Name = "tsCopy"
        Me.tsCopy.Size = New System.Drawing.Size(46, 28)
        Me.tsCopy.Text = "Copiar"
        '
        'tsPaste
        '
        Me.tsPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsPaste.Name = "tsPaste"
        Me.tsPaste.Size = New System.Drawing.Size(39, 28)
        Me.tsPaste.Text = "Colar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'tsFont
        '
        Me.tsFont.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsFont.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsFontSelected, Me.tsFontEntireDocument})
        Me.tsFont.Image = CType(resources.GetObject("tsFont.Image"), System.Drawing.Image)
        Me.tsFont.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsFont.Name = "tsFont"
        Me.tsFont.Size = New System.Drawing.Size(97, 28)
        Me.tsFont.Text = "Fonte do texto"
        '
        'tsFontSelected
        '
        Me.tsFontSelected.Name = "tsFontSelected"
        Me.tsFontSelected.Size = New System.Drawing.Size(130, 22)
        Me.tsFontSelected.Text = "Seleção"
        '
        'tsFontEntireDocument
        '
        Me.tsFontEntireDocument.Name = "tsFontEntireDocument"
        Me.tsFontEntireDocument.Size = New System.Drawing.Size(130, 22)
        Me.tsFontEntireDocument.Text = "Todo texto"
        '
        'tsBackColor
        '
        Me.tsBackColor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsBackColor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsBackcolorSelected, Me.tsBackcolorEntire})
        Me.tsBackColor.Image = CType(resources.GetObject("tsBackColor.Image"), System.Drawing.Image)
        Me.tsBackColor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBackColor.Name = "tsBackColor"
        Me.tsBackColor.Size = New System.Drawing.Size(121, 28)
        Me.tsBackColor.Text = "Cor fundo do texto"
        '
        'tsBackcolorSelected
        '
        Me.tsBackcolorSelected.Name = "tsBackcolorSelected"
        Me.tsBackcolorSelected.Size = New System.Drawing.Size(130, 22)
        Me.tsBackcolorSelected.Text = "Seleção"
        '
        'tsBackcolorEntire
        '
        Me.tsBackcolorEntire.Name = "tsBackcolorEntire"
        Me.tsBackcolorEntire.Size = New System.Drawing.Size(130, 22)
        Me.tsBackcolorEntire.Text = "Todo texto"
        '
        'tsForecolor
        '
        Me.tsForecolor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.tsForecolor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsForecolorSelected, Me.tsForecolorEntire})
        Me.tsForecolor.Image = CType(resources.GetObject("tsForecolor.Image"), System.Drawing.Image)
        Me.tsForecolor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsForecolor.Name = "tsForecolor"
        Me.tsForecolor.Size = New System.Drawing.Size(86, 28)
        Me.tsForecolor.Text = "Cor do texto"
        '
        'tsForecolorSelected
        '
        Me.tsForecolorSelected.Name = "tsForecolorSelected"
        Me.tsForecolorSelected.Size = New System.Drawing.Size(130, 22)
        Me.tsForecolorSelected.Text = "Seleção"
        '
        'tsForecolorEntire
        '
        Me.tsForecolorEntire.Name = "tsForecolorEntire"
        Me.tsForecolorEntire.Size = New System.Drawing.Size(130, 22)
        Me.tsForecolorEntire.Text = "Todo texto"
        '
        'tsImage
        '
        Me.tsImage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsImage.Image = My.Resources.Resources.image_48
        Me.tsImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsImage.Name = "tsImage"
        Me.tsImage.Size = New System.Drawing.Size(28, 28)
        Me.tsImage.Text = "ToolStripButton1"
        '
        'ss
        '
        Me.ss.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ss.Dock = System.Windows.Forms.DockStyle.None
        Me.ss.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssPosition, Me.ssLine, Me.ssTotalChars, Me.ssTotalLines})
        Me.ss.Location = New System.Drawing.Point(6, 324)
        Me.ss.Name = "ss"
        Me.ss.ShowItemToolTips = True
        Me.ss.Size = New System.Drawing.Size(452, 22)
        Me.ss.SizingGrip = False
        Me.ss.TabIndex = 19
        Me.ss.Text = "StatusStrip1"
        '
        'ssPosition
        '
        Me.ssPosition.AutoSize = False
        Me.ssPosition.Name = "ssPosition"
        Me.ssPosition.Size = New System.Drawing.Size(100, 17)
        Me.ssPosition.Text = "Posição:"
        Me.ssPosition.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ssPosition.ToolTipText = "The current position the cursor is at."
        '
        'ssLine
        '
        Me.ssLine.AutoSize = False
        Me.ssLine.Name = "ssLine"
        Me.ssLine.Size = New System.Drawing.Size(100, 17)
        Me.ssLine.Text = "Linha:"
        Me.ssLine.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ssLine.ToolTipText = "The current line number the cursor is located at."
        '
        'ssTotalChars
        '
        Me.ssTotalChars.AutoSize = False
        Me.ssTotalChars.Name = "ssTotalChars"
        Me.ssTotalChars.Size = New System.Drawing.Size(125, 17)
        Me.ssTotalChars.Text = "Total Caracteres:"
        Me.ssTotalChars.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ssTotalChars.ToolTipText = "Total number of Characters the document currently contains."
        '
        'ssTotalLines
        '
        Me.ssTotalLines.AutoSize = False
        Me.ssTotalLines.Name = "ssTotalLines"
        Me.ssTotalLines.Size = New System.Drawing.Size(110, 17)
        Me.ssTotalLines.Text = "Total Linhas:"
        Me.ssTotalLines.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ssTotalLines.ToolTipText = "Total number of lines the document currently contains."
        '
        'txtresultadofolha
        '
        Me.txtresultadofolha.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtresultadofolha.Location = New System.Drawing.Point(0, 50)
        Me.txtresultadofolha.Name = "txtresultadofolha"
        Me.txtresultadofolha.Size = New System.Drawing.Size(840, 271)
        Me.txtresultadofolha.TabIndex = 0
        Me.txtresultadofolha.Text = ""
        '
        'btnEditar
        '
        Me.btnEditar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnEditar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEditar.FlatAppearance.BorderSize = 0
        Me.btnEditar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEditar.Image = My.Resources.Resources.editar_36x36
        Me.btnEditar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnEditar.Location = New System.Drawing.Point(14, 472)
        Me.btnEditar.Name = "btnEditar"
        Me.btnEditar.Size = New System.Drawing.Size(82, 28)
        Me.btnEditar.TabIndex = 104
        Me.btnEditar.Text = "&Editar"
        Me.btnEditar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEditar.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(833, 466)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 102
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'lblidexamelaudo
        '
        Me.lblidexamelaudo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblidexamelaudo.BackColor = System.Drawing.Color.Transparent
        Me.lblidexamelaudo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidexamelaudo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidexamelaudo.ForeColor = System.Drawing.Color.Black
        Me.lblidexamelaudo.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidexamelaudo.ImageKey = "(none)"
        Me.lblidexamelaudo.Location = New System.Drawing.Point(621, 476)
        Me.lblidexamelaudo.Name = "lblidexamelaudo"
        Me.lblidexamelaudo.Size = New System.Drawing.Size(50, 21)
        Me.lblidexamelaudo.TabIndex = 101
        Me.lblidexamelaudo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidexamelaudo.Visible = False
        '
        'btnGravar
        '
        Me.btnGravar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnGravar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnGravar.FlatAppearance.BorderSize = 0
        Me.btnGravar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGravar.Image = My.Resources.Resources.salvar_36x36
        Me.btnGravar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGravar.Location = New System.Drawing.Point(102, 472)
        Me.btnGravar.Name = "btnGravar"
        Me.btnGravar.Size = New System.Drawing.Size(82, 28)
        Me.btnGravar.TabIndex = 100
        Me.btnGravar.Text = "&Gravar"
        Me.btnGravar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGravar.UseVisualStyleBackColor = True
        '
        'lblidpedidoexamelaudo
        '
        Me.lblidpedidoexamelaudo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblidpedidoexamelaudo.BackColor = System.Drawing.Color.Transparent
        Me.lblidpedidoexamelaudo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidpedidoexamelaudo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidpedidoexamelaudo.ForeColor = System.Drawing.Color.Black
        Me.lblidpedidoexamelaudo.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidpedidoexamelaudo.ImageKey = "(none)"
        Me.lblidpedidoexamelaudo.Location = New System.Drawing.Point(677, 476)
        Me.lblidpedidoexamelaudo.Name = "lblidpedidoexamelaudo"
        Me.lblidpedidoexamelaudo.Size = New System.Drawing.Size(50, 21)
        Me.lblidpedidoexamelaudo.TabIndex = 99
        Me.lblidpedidoexamelaudo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidpedidoexamelaudo.Visible = False
        '
        'lblidpedidoexamelaudoresultado
        '
        Me.lblidpedidoexamelaudoresultado.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblidpedidoexamelaudoresultado.BackColor = System.Drawing.Color.Transparent
        Me.lblidpedidoexamelaudoresultado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidpedidoexamelaudoresultado.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidpedidoexamelaudoresultado.ForeColor = System.Drawing.Color.Black
        Me.lblidpedidoexamelaudoresultado.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidpedidoexamelaudoresultado.ImageKey = "(none)"
        Me.lblidpedidoexamelaudoresultado.Location = New System.Drawing.Point(565, 476)
        Me.lblidpedidoexamelaudoresultado.Name = "lblidpedidoexamelaudoresultado"
        Me.lblidpedidoexamelaudoresultado.Size = New System.Drawing.Size(50, 21)
        Me.lblidpedidoexamelaudoresultado.TabIndex = 98
        Me.lblidpedidoexamelaudoresultado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidpedidoexamelaudoresultado.Visible = False
        '
        'lblIdImagem
        '
        Me.lblIdImagem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIdImagem.BackColor = System.Drawing.Color.Transparent
        Me.lblIdImagem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIdImagem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdImagem.ForeColor = System.Drawing.Color.Black
        Me.lblIdImagem.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblIdImagem.ImageKey = "(none)"
        Me.lblIdImagem.Location = New System.Drawing.Point(509, 476)
        Me.lblIdImagem.Name = "lblIdImagem"
        Me.lblIdImagem.Size = New System.Drawing.Size(50, 21)
        Me.lblIdImagem.TabIndex = 105
        Me.lblIdImagem.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblIdImagem.Visible = False
        '
        'cmdRemoveFoto01
        '
        Me.cmdRemoveFoto01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdRemoveFoto01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdRemoveFoto01.FlatAppearance.BorderSize = 0
        Me.cmdRemoveFoto01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRemoveFoto01.Image = My.Resources.Resources.remove_24x24
        Me.cmdRemoveFoto01.Location = New System.Drawing.Point(648, 404)
        Me.cmdRemoveFoto01.Name = "cmdRemoveFoto01"
        Me.cmdRemoveFoto01.Size = New System.Drawing.Size(22, 26)
        Me.cmdRemoveFoto01.TabIndex = 138
        Me.cmdRemoveFoto01.TabStop = False
        Me.cmdRemoveFoto01.UseVisualStyleBackColor = True
        '
        'cmdAdicionaFoto01
        '
        Me.cmdAdicionaFoto01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAdicionaFoto01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdicionaFoto01.FlatAppearance.BorderSize = 0
        Me.cmdAdicionaFoto01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdicionaFoto01.Image = My.Resources.Resources.adiciona_24x24
        Me.cmdAdicionaFoto01.Location = New System.Drawing.Point(620, 404)
        Me.cmdAdicionaFoto01.Name = "cmdAdicionaFoto01"
        Me.cmdAdicionaFoto01.Size = New System.Drawing.Size(22, 26)
        Me.cmdAdicionaFoto01.TabIndex = 137
        Me.cmdAdicionaFoto01.TabStop = False
        Me.cmdAdicionaFoto01.UseVisualStyleBackColor = True
        '
        'txtFoto01
        '
        Me.txtFoto01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFoto01.Location = New System.Drawing.Point(648, 143)
        Me.txtFoto01.Name = "txtFoto01"
        Me.txtFoto01.Size = New System.Drawing.Size(216, 20)
        Me.txtFoto01.TabIndex = 139
        Me.txtFoto01.Visible = False
        '
        'picFoto01
        '
        Me.picFoto01.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picFoto01.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picFoto01.Location = New System.Drawing.Point(620, 106)
        Me.picFoto01.Name = "picFoto01"
        Me.picFoto01.Size = New System.Drawing.Size(266, 292)
        Me.picFoto01.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picFoto01.TabIndex = 140
        Me.picFoto01.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label1.ImageKey = "(none)"
        Me.Label1.Location = New System.Drawing.Point(620, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(266, 21)
        Me.Label1.TabIndex = 141
        Me.Label1.Text = "IMAGEM"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'sfdImage
        '
        Me.sfdImage.FileName = "Webcam1"
        Me.sfdImage.Filter = "Bitmap|*.bmp"
        '
        'lblidexamelaudopropriedade
        '
        Me.lblidexamelaudopropriedade.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblidexamelaudopropriedade.BackColor = System.Drawing.Color.Transparent
        Me.lblidexamelaudopropriedade.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidexamelaudopropriedade.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidexamelaudopropriedade.ForeColor = System.Drawing.Color.Black
        Me.lblidexamelaudopropriedade.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidexamelaudopropriedade.ImageKey = "(none)"
        Me.lblidexamelaudopropriedade.Location = New System.Drawing.Point(453, 476)
        Me.lblidexamelaudopropriedade.Name = "lblidexamelaudopropriedade"
        Me.lblidexamelaudopropriedade.Size = New System.Drawing.Size(50, 21)
        Me.lblidexamelaudopropriedade.TabIndex = 142
        Me.lblidexamelaudopropriedade.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidexamelaudopropriedade.Visible = False
        '
        'chkOmitir
        '
        Me.chkOmitir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkOmitir.AutoSize = True
        Me.chkOmitir.Location = New System.Drawing.Point(309, 482)
        Me.chkOmitir.Name = "chkOmitir"
        Me.chkOmitir.Size = New System.Drawing.Size(157, 17)
        Me.chkOmitir.TabIndex = 143
        Me.chkOmitir.Text = "Omitir resultados calculados"
        Me.chkOmitir.UseVisualStyleBackColor = True
        Me.chkOmitir.Visible = False
        '
        'lblGravando
        '
        Me.lblGravando.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGravando.BackColor = System.Drawing.Color.Transparent
        Me.lblGravando.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGravando.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblGravando.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblGravando.ImageKey = "(none)"
        Me.lblGravando.Location = New System.Drawing.Point(202, 478)
        Me.lblGravando.Name = "lblGravando"
        Me.lblGravando.Size = New System.Drawing.Size(83, 21)
        Me.lblGravando.TabIndex = 144
        Me.lblGravando.Text = "...gravando"
        Me.lblGravando.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblGravando.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'chkSomenteParciais
        '
        Me.chkSomenteParciais.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSomenteParciais.AutoSize = True
        Me.chkSomenteParciais.Location = New System.Drawing.Point(604, 478)
        Me.chkSomenteParciais.Name = "chkSomenteParciais"
        Me.chkSomenteParciais.Size = New System.Drawing.Size(186, 17)
        Me.chkSomenteParciais.TabIndex = 145
        Me.chkSomenteParciais.Text = "Editar somente resultados parciais"
        Me.chkSomenteParciais.UseVisualStyleBackColor = True
        Me.chkSomenteParciais.Visible = False
        '
        'frmPedidoExamesLaudoResulados
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(898, 511)
        Me.Controls.Add(Me.chkSomenteParciais)
        Me.Controls.Add(Me.lblGravando)
        Me.Controls.Add(Me.chkOmitir)
        Me.Controls.Add(Me.lblidexamelaudopropriedade)
        Me.Controls.Add(Me.lblIdImagem)
        Me.Controls.Add(Me.btnEditar)
        Me.Controls.Add(Me.gbGeral)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.lblidpedidoexamelaudoresultado)
        Me.Controls.Add(Me.lblidexamelaudo)
        Me.Controls.Add(Me.lblidpedidoexamelaudo)
        Me.Controls.Add(Me.btnGravar)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdRemoveFoto01)
        Me.Controls.Add(Me.cmdAdicionaFoto01)
        Me.Controls.Add(Me.txtFoto01)
        Me.Controls.Add(Me.picFoto01)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPedidoExamesLaudoResulados"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Digitação de Resultados de Exames"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbGeral.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.gbFolha.ResumeLayout(False)
        Me.gbFolha.PerformLayout()
        Me.tsBar.ResumeLayout(False)
        Me.tsBar.PerformLayout()
        Me.ss.ResumeLayout(False)
        Me.ss.PerformLayout()
        CType(Me.picFoto01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
