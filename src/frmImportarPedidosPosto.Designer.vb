<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportarPedidosPosto
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportarPedidosPosto))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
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
        Me.enviaremail = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.necessitaautorizacao = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dataentrega = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idfuncionariocoleta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.lblidpostodecoleta = New System.Windows.Forms.Label()
        Me.cboidpostodecoleta = New System.Windows.Forms.ComboBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.btnPesquisar = New System.Windows.Forms.Button()
        Me.lblidpedidoexame_p = New System.Windows.Forms.Label()
        Me.lblidpedido_p = New System.Windows.Forms.Label()
        Me.selecionar = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.idpedido_p = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.horario = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nomecliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idade = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.requisitante = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.qtdexames = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idpedido_lab = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mskdata2 = New System.Windows.Forms.DateTimePicker()
        Me.mskdata1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.SplitContainer1)
        Me.GroupBox1.Location = New System.Drawing.Point(36, 53)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(868, 272)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 16)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgv1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Dgv2)
        Me.SplitContainer1.Size = New System.Drawing.Size(859, 253)
        Me.SplitContainer1.SplitterDistance = 122
        Me.SplitContainer1.TabIndex = 25
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgv1.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgv1.ColumnHeadersHeight = 25
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.selecionar, Me.idpedido_p, Me.data, Me.horario, Me.DataGridViewTextBoxColumn2, Me.nomecliente, Me.idade, Me.requisitante, Me.qtdexames, Me.idpedido_lab})
        Me.dgv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgv1.Location = New System.Drawing.Point(0, 0)
        Me.dgv1.MultiSelect = False
        Me.dgv1.Name = "dgv1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv1.RowHeadersWidth = 30
        Me.dgv1.RowTemplate.Height = 18
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv1.Size = New System.Drawing.Size(859, 122)
        Me.dgv1.TabIndex = 24
        Me.dgv1.TabStop = False
        '
        'Dgv2
        '
        Me.Dgv2.AllowUserToAddRows = False
        Me.Dgv2.AllowUserToDeleteRows = False
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.Dgv2.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.Dgv2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.Dgv2.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.Dgv2.ColumnHeadersHeight = 25
        Me.Dgv2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dgv2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idpedidoexame, Me.idpedido, Me.idexame, Me.exame, Me.material, Me.coleta, Me.valor, Me.ch, Me.acobrar, Me.senhaautorizacaoconvenio, Me.dataautorizacao, Me.dataprevistaentrega, Me.enviaremail, Me.necessitaautorizacao, Me.dataentrega, Me.idfuncionariocoleta})
        Me.Dgv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgv2.Location = New System.Drawing.Point(0, 0)
        Me.Dgv2.MultiSelect = False
        Me.Dgv2.Name = "Dgv2"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv2.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.Dgv2.RowHeadersWidth = 30
        Me.Dgv2.RowTemplate.Height = 18
        Me.Dgv2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv2.Size = New System.Drawing.Size(859, 127)
        Me.Dgv2.TabIndex = 23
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
        Me.idpedido.HeaderText = "IDPedido"
        Me.idpedido.Name = "idpedido"
        Me.idpedido.Visible = False
        Me.idpedido.Width = 76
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
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0,00"
        Me.valor.DefaultCellStyle = DataGridViewCellStyle13
        Me.valor.HeaderText = "R$"
        Me.valor.Name = "valor"
        Me.valor.ReadOnly = True
        Me.valor.Width = 46
        '
        'ch
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0,00"
        Me.ch.DefaultCellStyle = DataGridViewCellStyle8
        Me.ch.HeaderText = "CH"
        Me.ch.Name = "ch"
        Me.ch.ReadOnly = True
        Me.ch.Width = 47
        '
        'acobrar
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0,00"
        Me.acobrar.DefaultCellStyle = DataGridViewCellStyle9
        Me.acobrar.HeaderText = "A Cobrar R$"
        Me.acobrar.Name = "acobrar"
        Me.acobrar.ReadOnly = True
        Me.acobrar.Width = 90
        '
        'senhaautorizacaoconvenio
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.senhaautorizacaoconvenio.DefaultCellStyle = DataGridViewCellStyle10
        Me.senhaautorizacaoconvenio.HeaderText = "Senha Autorização"
        Me.senhaautorizacaoconvenio.Name = "senhaautorizacaoconvenio"
        Me.senhaautorizacaoconvenio.Width = 122
        '
        'dataautorizacao
        '
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle11.Format = "d"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.dataautorizacao.DefaultCellStyle = DataGridViewCellStyle11
        Me.dataautorizacao.HeaderText = "Data Autorização"
        Me.dataautorizacao.Name = "dataautorizacao"
        Me.dataautorizacao.Width = 114
        '
        'dataprevistaentrega
        '
        Me.dataprevistaentrega.HeaderText = "Previsão Entrega"
        Me.dataprevistaentrega.Name = "dataprevistaentrega"
        Me.dataprevistaentrega.ReadOnly = True
        Me.dataprevistaentrega.Width = 113
        '
        'enviaremail
        '
        Me.enviaremail.HeaderText = "Enviar E-mail"
        Me.enviaremail.Name = "enviaremail"
        Me.enviaremail.Width = 74
        '
        'necessitaautorizacao
        '
        Me.necessitaautorizacao.HeaderText = "Necessita autorização"
        Me.necessitaautorizacao.Name = "necessitaautorizacao"
        Me.necessitaautorizacao.ReadOnly = True
        Me.necessitaautorizacao.Width = 118
        '
        'dataentrega
        '
        Me.dataentrega.HeaderText = "Data Entrega"
        Me.dataentrega.Name = "dataentrega"
        Me.dataentrega.ReadOnly = True
        Me.dataentrega.Width = 95
        '
        'idfuncionariocoleta
        '
        Me.idfuncionariocoleta.HeaderText = "Funcionário Coleta"
        Me.idfuncionariocoleta.Name = "idfuncionariocoleta"
        Me.idfuncionariocoleta.ReadOnly = True
        Me.idfuncionariocoleta.Visible = False
        Me.idfuncionariocoleta.Width = 120
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.Location = New System.Drawing.Point(817, 331)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(81, 40)
        Me.btnSair.TabIndex = 3
        Me.btnSair.TabStop = False
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'cmdAlterar
        '
        Me.cmdAlterar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAlterar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAlterar.FlatAppearance.BorderSize = 0
        Me.cmdAlterar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAlterar.Image = My.Resources.Resources.editar_48x48
        Me.cmdAlterar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAlterar.Location = New System.Drawing.Point(36, 331)
        Me.cmdAlterar.Name = "cmdAlterar"
        Me.cmdAlterar.Size = New System.Drawing.Size(99, 40)
        Me.cmdAlterar.TabIndex = 4
        Me.cmdAlterar.Text = "&Importar"
        Me.cmdAlterar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAlterar.UseVisualStyleBackColor = True
        '
        'lblidpostodecoleta
        '
        Me.lblidpostodecoleta.BackColor = System.Drawing.Color.Transparent
        Me.lblidpostodecoleta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidpostodecoleta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidpostodecoleta.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidpostodecoleta.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidpostodecoleta.ImageKey = "(none)"
        Me.lblidpostodecoleta.Location = New System.Drawing.Point(374, 13)
        Me.lblidpostodecoleta.Name = "lblidpostodecoleta"
        Me.lblidpostodecoleta.Size = New System.Drawing.Size(31, 11)
        Me.lblidpostodecoleta.TabIndex = 9
        Me.lblidpostodecoleta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidpostodecoleta.Visible = False
        '
        'cboidpostodecoleta
        '
        Me.cboidpostodecoleta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidpostodecoleta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidpostodecoleta.FormattingEnabled = True
        Me.cboidpostodecoleta.Location = New System.Drawing.Point(39, 26)
        Me.cboidpostodecoleta.Name = "cboidpostodecoleta"
        Me.cboidpostodecoleta.Size = New System.Drawing.Size(366, 21)
        Me.cboidpostodecoleta.Sorted = True
        Me.cboidpostodecoleta.TabIndex = 8
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Location = New System.Drawing.Point(36, 11)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(82, 13)
        Me.Label98.TabIndex = 7
        Me.Label98.Text = "Posto de Coleta"
        '
        'btnPesquisar
        '
        Me.btnPesquisar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPesquisar.FlatAppearance.BorderSize = 0
        Me.btnPesquisar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPesquisar.Image = My.Resources.Resources.pesquisar_24x24
        Me.btnPesquisar.Location = New System.Drawing.Point(608, 21)
        Me.btnPesquisar.Name = "btnPesquisar"
        Me.btnPesquisar.Size = New System.Drawing.Size(22, 26)
        Me.btnPesquisar.TabIndex = 22
        Me.btnPesquisar.TabStop = False
        Me.btnPesquisar.UseVisualStyleBackColor = True
        '
        'lblidpedidoexame_p
        '
        Me.lblidpedidoexame_p.AutoSize = True
        Me.lblidpedidoexame_p.Location = New System.Drawing.Point(859, 26)
        Me.lblidpedidoexame_p.Name = "lblidpedidoexame_p"
        Me.lblidpedidoexame_p.Size = New System.Drawing.Size(37, 13)
        Me.lblidpedidoexame_p.TabIndex = 23
        Me.lblidpedidoexame_p.Text = "00000"
        Me.lblidpedidoexame_p.Visible = False
        '
        'lblidpedido_p
        '
        Me.lblidpedido_p.AutoSize = True
        Me.lblidpedido_p.Location = New System.Drawing.Point(814, 26)
        Me.lblidpedido_p.Name = "lblidpedido_p"
        Me.lblidpedido_p.Size = New System.Drawing.Size(37, 13)
        Me.lblidpedido_p.TabIndex = 24
        Me.lblidpedido_p.Text = "00000"
        Me.lblidpedido_p.Visible = False
        '
        'selecionar
        '
        Me.selecionar.Frozen = True
        Me.selecionar.HeaderText = "Selecionar"
        Me.selecionar.Name = "selecionar"
        Me.selecionar.Width = 63
        '
        'idpedido_p
        '
        Me.idpedido_p.Frozen = True
        Me.idpedido_p.HeaderText = "Código"
        Me.idpedido_p.Name = "idpedido_p"
        Me.idpedido_p.ReadOnly = True
        Me.idpedido_p.Width = 65
        '
        'data
        '
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.Format = "d"
        DataGridViewCellStyle12.NullValue = Nothing
        Me.data.DefaultCellStyle = DataGridViewCellStyle12
        Me.data.HeaderText = "Data"
        Me.data.Name = "data"
        Me.data.ReadOnly = True
        Me.data.Width = 55
        '
        'horario
        '
        Me.horario.HeaderText = "Horário"
        Me.horario.Name = "horario"
        Me.horario.ReadOnly = True
        Me.horario.Width = 66
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "IDCLIENTE_P"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Visible = False
        Me.DataGridViewTextBoxColumn2.Width = 101
        '
        'nomecliente
        '
        Me.nomecliente.HeaderText = "Cliente"
        Me.nomecliente.Name = "nomecliente"
        Me.nomecliente.ReadOnly = True
        Me.nomecliente.Width = 64
        '
        'idade
        '
        Me.idade.HeaderText = "Idade"
        Me.idade.Name = "idade"
        Me.idade.ReadOnly = True
        Me.idade.Width = 59
        '
        'requisitante
        '
        Me.requisitante.HeaderText = "Requisitante"
        Me.requisitante.Name = "requisitante"
        Me.requisitante.ReadOnly = True
        Me.requisitante.Width = 91
        '
        'qtdexames
        '
        Me.qtdexames.HeaderText = "Qtd. Exames"
        Me.qtdexames.Name = "qtdexames"
        Me.qtdexames.ReadOnly = True
        Me.qtdexames.Width = 92
        '
        'idpedido_lab
        '
        Me.idpedido_lab.HeaderText = "Nº Pedido"
        Me.idpedido_lab.Name = "idpedido_lab"
        Me.idpedido_lab.ReadOnly = True
        Me.idpedido_lab.Width = 80
        '
        'mskdata2
        '
        Me.mskdata2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskdata2.Location = New System.Drawing.Point(504, 27)
        Me.mskdata2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.mskdata2.MinDate = New Date(1992, 1, 1, 0, 0, 0, 0)
        Me.mskdata2.Name = "mskdata2"
        Me.mskdata2.Size = New System.Drawing.Size(82, 20)
        Me.mskdata2.TabIndex = 26
        Me.mskdata2.Value = New Date(2015, 12, 31, 0, 0, 0, 0)
        '
        'mskdata1
        '
        Me.mskdata1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskdata1.Location = New System.Drawing.Point(416, 27)
        Me.mskdata1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.mskdata1.MinDate = New Date(1992, 1, 1, 0, 0, 0, 0)
        Me.mskdata1.Name = "mskdata1"
        Me.mskdata1.Size = New System.Drawing.Size(82, 20)
        Me.mskdata1.TabIndex = 25
        Me.mskdata1.Value = New Date(2015, 12, 31, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(416, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Período:"
        '
        'frmImportarPedidosPosto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(916, 372)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.mskdata2)
        Me.Controls.Add(Me.mskdata1)
        Me.Controls.Add(Me.lblidpedido_p)
        Me.Controls.Add(Me.lblidpedidoexame_p)
        Me.Controls.Add(Me.cmdAlterar)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnPesquisar)
        Me.Controls.Add(Me.cboidpostodecoleta)
        Me.Controls.Add(Me.lblidpostodecoleta)
        Me.Controls.Add(Me.Label98)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmImportarPedidosPosto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importação de pré pedidos feitos nos Postos de Coleta"
        Me.GroupBox1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Dgv2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents cmdAlterar As System.Windows.Forms.Button
    Friend WithEvents lblidpostodecoleta As System.Windows.Forms.Label
    Friend WithEvents cboidpostodecoleta As System.Windows.Forms.ComboBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents btnPesquisar As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents Dgv2 As System.Windows.Forms.DataGridView
    Friend WithEvents idpedidoexame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpedido As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idexame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents exame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents material As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents coleta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents valor As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ch As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents acobrar As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents senhaautorizacaoconvenio As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataautorizacao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dataprevistaentrega As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents enviaremail As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents necessitaautorizacao As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents dataentrega As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idfuncionariocoleta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblidpedidoexame_p As System.Windows.Forms.Label
    Friend WithEvents lblidpedido_p As System.Windows.Forms.Label
    Friend WithEvents selecionar As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents idpedido_p As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents horario As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nomecliente As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idade As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents requisitante As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents qtdexames As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idpedido_lab As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mskdata2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents mskdata1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
