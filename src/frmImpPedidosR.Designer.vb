'  OBSERVACOES :
'
'23/03/2015   - Renomeação original frmEstatisticaMedicos (impressao de relatorios)
'               Inclusao-impressao de grafico

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpPedidosR
    Inherits System.Windows.Forms.Form

    'Descarte de formulário substituindo Dispose
    '   - Determinado pelo código do Windows Form Designer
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

    'Requerido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: o procedimento a seguir é requerido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Nao o modifique usando o editor de codigo
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImpPedidosR))
        Me.chkSaltarPagina = New System.Windows.Forms.CheckBox()
        Me.mskMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblidconvenio = New System.Windows.Forms.Label()
        Me.cboidconvenio = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mskdata2 = New System.Windows.Forms.DateTimePicker()
        Me.mskdata1 = New System.Windows.Forms.DateTimePicker()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.chkImpressora = New System.Windows.Forms.CheckBox()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvexames = New System.Windows.Forms.DataGridView()
        Me.selecao = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.idexame = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.descricao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.rbSelecionar = New System.Windows.Forms.RadioButton()
        Me.rbTodosExames = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblidpostodecoleta = New System.Windows.Forms.Label()
        Me.cboidpostodecoleta = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cboRelatorio = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cboGrafico = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.chkPDF = New System.Windows.Forms.CheckBox()
        Me.lblidrequisitante = New System.Windows.Forms.Label()
        Me.lblidinstituicao = New System.Windows.Forms.Label()
        Me.cboidrequisitante = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboidinstituicao = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.cboidestatistica = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvexames, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkSaltarPagina
        '
        Me.chkSaltarPagina.AutoSize = True
        Me.chkSaltarPagina.Checked = True
        Me.chkSaltarPagina.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaltarPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaltarPagina.Location = New System.Drawing.Point(152, 371)
        Me.chkSaltarPagina.Name = "chkSaltarPagina"
        Me.chkSaltarPagina.Size = New System.Drawing.Size(134, 16)
        Me.chkSaltarPagina.TabIndex = 23
        Me.chkSaltarPagina.Text = "Saltar página a cada Seção"
        Me.chkSaltarPagina.UseVisualStyleBackColor = True
        Me.chkSaltarPagina.Visible = False
        '
        'mskMesAno
        '
        Me.mskMesAno.Location = New System.Drawing.Point(258, 177)
        Me.mskMesAno.Mask = "00/0000"
        Me.mskMesAno.Name = "mskMesAno"
        Me.mskMesAno.Size = New System.Drawing.Size(71, 20)
        Me.mskMesAno.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(255, 161)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Mês/Ano:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(332, 161)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(150, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Escolha o Status dos pedidos:"
        '
        'lblidconvenio
        '
        Me.lblidconvenio.BackColor = System.Drawing.Color.Transparent
        Me.lblidconvenio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidconvenio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidconvenio.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidconvenio.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidconvenio.ImageKey = "(none)"
        Me.lblidconvenio.Location = New System.Drawing.Point(154, 250)
        Me.lblidconvenio.Name = "lblidconvenio"
        Me.lblidconvenio.Size = New System.Drawing.Size(31, 11)
        Me.lblidconvenio.TabIndex = 11
        Me.lblidconvenio.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidconvenio.Visible = False
        '
        'cboidconvenio
        '
        Me.cboidconvenio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidconvenio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidconvenio.FormattingEnabled = True
        Me.cboidconvenio.Location = New System.Drawing.Point(17, 263)
        Me.cboidconvenio.Name = "cboidconvenio"
        Me.cboidconvenio.Size = New System.Drawing.Size(491, 21)
        Me.cboidconvenio.Sorted = True
        Me.cboidconvenio.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 248)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(143, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Tipo Faturamento/Convênio:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(136, 181)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "até"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 181)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "de"
        '
        'mskdata2
        '
        Me.mskdata2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskdata2.Location = New System.Drawing.Point(166, 177)
        Me.mskdata2.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.mskdata2.MinDate = New Date(1992, 1, 1, 0, 0, 0, 0)
        Me.mskdata2.Name = "mskdata2"
        Me.mskdata2.Size = New System.Drawing.Size(82, 20)
        Me.mskdata2.TabIndex = 5
        Me.mskdata2.Value = New Date(2015, 12, 31, 0, 0, 0, 0)
        '
        'mskdata1
        '
        Me.mskdata1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskdata1.Location = New System.Drawing.Point(50, 177)
        Me.mskdata1.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.mskdata1.MinDate = New Date(1992, 1, 1, 0, 0, 0, 0)
        Me.mskdata1.Name = "mskdata1"
        Me.mskdata1.Size = New System.Drawing.Size(82, 20)
        Me.mskdata1.TabIndex = 3
        Me.mskdata1.Value = New Date(2015, 12, 31, 0, 0, 0, 0)
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.Location = New System.Drawing.Point(14, 161)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(69, 13)
        Me.Label97.TabIndex = 1
        Me.Label97.Text = "Data Pedido:"
        '
        'chkImpressora
        '
        Me.chkImpressora.AutoSize = True
        Me.chkImpressora.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkImpressora.Location = New System.Drawing.Point(152, 393)
        Me.chkImpressora.Name = "chkImpressora"
        Me.chkImpressora.Size = New System.Drawing.Size(117, 16)
        Me.chkImpressora.TabIndex = 20
        Me.chkImpressora.Text = "Direto para impressora"
        Me.chkImpressora.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(464, 368)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(53, 40)
        Me.btnSair.TabIndex = 0
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'cmdImprimir
        '
        Me.cmdImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdImprimir.FlatAppearance.BorderSize = 0
        Me.cmdImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdImprimir.Image = My.Resources.Resources.imprimir_48x48
        Me.cmdImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdImprimir.Location = New System.Drawing.Point(375, 369)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Size = New System.Drawing.Size(53, 40)
        Me.cmdImprimir.TabIndex = 21
        Me.cmdImprimir.TabStop = False
        Me.cmdImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdImprimir.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.rbSelecionar)
        Me.GroupBox1.Controls.Add(Me.rbTodosExames)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.lblidpostodecoleta)
        Me.GroupBox1.Controls.Add(Me.cboidpostodecoleta)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.TabControl1)
        Me.GroupBox1.Controls.Add(Me.chkPDF)
        Me.GroupBox1.Controls.Add(Me.lblidrequisitante)
        Me.GroupBox1.Controls.Add(Me.lblidinstituicao)
        Me.GroupBox1.Controls.Add(Me.cboidrequisitante)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cboidinstituicao)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cboStatus)
        Me.GroupBox1.Controls.Add(Me.chkSaltarPagina)
        Me.GroupBox1.Controls.Add(Me.mskMesAno)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblidconvenio)
        Me.GroupBox1.Controls.Add(Me.cboidconvenio)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.mskdata2)
        Me.GroupBox1.Controls.Add(Me.mskdata1)
        Me.GroupBox1.Controls.Add(Me.Label97)
        Me.GroupBox1.Controls.Add(Me.chkImpressora)
        Me.GroupBox1.Controls.Add(Me.btnSair)
        Me.GroupBox1.Controls.Add(Me.cmdImprimir)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(524, 414)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.dgvexames)
        Me.GroupBox4.Location = New System.Drawing.Point(523, 62)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(0, 293)
        Me.GroupBox4.TabIndex = 76
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Exames:"
        Me.GroupBox4.Visible = False
        '
        'dgvexames
        '
        Me.dgvexames.AllowUserToAddRows = False
        Me.dgvexames.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Black
        Me.dgvexames.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvexames.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvexames.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvexames.ColumnHeadersHeight = 24
        Me.dgvexames.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvexames.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.selecao, Me.idexame, Me.descricao})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.InactiveBorder
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvexames.DefaultCellStyle = DataGridViewCellStyle3
        Me.dgvexames.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvexames.Location = New System.Drawing.Point(3, 16)
        Me.dgvexames.MultiSelect = False
        Me.dgvexames.Name = "dgvexames"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvexames.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvexames.RowHeadersWidth = 20
        Me.dgvexames.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvexames.ShowCellErrors = False
        Me.dgvexames.ShowEditingIcon = False
        Me.dgvexames.Size = New System.Drawing.Size(0, 274)
        Me.dgvexames.TabIndex = 1
        Me.dgvexames.TabStop = False
        '
        'selecao
        '
        Me.selecao.HeaderText = "Seleção"
        Me.selecao.Name = "selecao"
        Me.selecao.Width = 52
        '
        'idexame
        '
        Me.idexame.HeaderText = "idreceita"
        Me.idexame.Name = "idexame"
        Me.idexame.ReadOnly = True
        Me.idexame.Visible = False
        Me.idexame.Width = 72
        '
        'descricao
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.descricao.DefaultCellStyle = DataGridViewCellStyle5
        Me.descricao.HeaderText = "Exame"
        Me.descricao.Name = "descricao"
        Me.descricao.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.descricao.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.descricao.Width = 45
        '
        'rbSelecionar
        '
        Me.rbSelecionar.AutoSize = True
        Me.rbSelecionar.Location = New System.Drawing.Point(65, 391)
        Me.rbSelecionar.Name = "rbSelecionar"
        Me.rbSelecionar.Size = New System.Drawing.Size(75, 17)
        Me.rbSelecionar.TabIndex = 75
        Me.rbSelecionar.Text = "Selecionar"
        Me.rbSelecionar.UseVisualStyleBackColor = True
        '
        'rbTodosExames
        '
        Me.rbTodosExames.AutoSize = True
        Me.rbTodosExames.Checked = True
        Me.rbTodosExames.Location = New System.Drawing.Point(65, 370)
        Me.rbTodosExames.Name = "rbTodosExames"
        Me.rbTodosExames.Size = New System.Drawing.Size(55, 17)
        Me.rbTodosExames.TabIndex = 74
        Me.rbTodosExames.TabStop = True
        Me.rbTodosExames.Text = "Todos"
        Me.rbTodosExames.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 371)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(47, 13)
        Me.Label10.TabIndex = 73
        Me.Label10.Text = "Exames:"
        '
        'lblidpostodecoleta
        '
        Me.lblidpostodecoleta.BackColor = System.Drawing.Color.Transparent
        Me.lblidpostodecoleta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidpostodecoleta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidpostodecoleta.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidpostodecoleta.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidpostodecoleta.ImageKey = "(none)"
        Me.lblidpostodecoleta.Location = New System.Drawing.Point(154, 211)
        Me.lblidpostodecoleta.Name = "lblidpostodecoleta"
        Me.lblidpostodecoleta.Size = New System.Drawing.Size(31, 11)
        Me.lblidpostodecoleta.TabIndex = 72
        Me.lblidpostodecoleta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidpostodecoleta.Visible = False
        '
        'cboidpostodecoleta
        '
        Me.cboidpostodecoleta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidpostodecoleta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidpostodecoleta.FormattingEnabled = True
        Me.cboidpostodecoleta.Location = New System.Drawing.Point(17, 224)
        Me.cboidpostodecoleta.Name = "cboidpostodecoleta"
        Me.cboidpostodecoleta.Size = New System.Drawing.Size(491, 21)
        Me.cboidpostodecoleta.Sorted = True
        Me.cboidpostodecoleta.TabIndex = 71
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 209)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(85, 13)
        Me.Label11.TabIndex = 70
        Me.Label11.Text = "Posto de Coleta:"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ImageList = Me.ImageList1
        Me.TabControl1.Location = New System.Drawing.Point(6, 19)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(511, 139)
        Me.TabControl1.TabIndex = 69
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cboidestatistica)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.cboRelatorio)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.ImageIndex = 1
        Me.TabPage1.Location = New System.Drawing.Point(4, 43)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(503, 92)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Relatório"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cboRelatorio
        '
        Me.cboRelatorio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboRelatorio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboRelatorio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRelatorio.FormattingEnabled = True
        Me.cboRelatorio.Items.AddRange(New Object() {"01 - Pedidos por Período", "02 - Pedidos SUS - Relação de Exames Realizados - Mod. 01", "03 - Pedidos SUS - Boletim de Produção Ambulatorial - BPA", "04 - Relação de Exames por Período", "05 - Pedidos por Período - Mod. 02", "06 - Relação mensal de procedimentos por Posto de Coleta", "07 - Mapa de Exames por Período", "08 - Relação de Exames por Período - Fatura", "09 - Relação de Pacientes com nº Autorização / FAA (SUS)", "10 - Relação de Exames por Período - Fatura Mod. 2", "11 - Relação de Exames - Agrupado por Exame", "12 - Dados de acesso à internet", "13 - Relação de Exames por Período - Fatura Mod. 3", "14 - Relação de Exames por Período - Fatura Mod. 4 Prazos", "15 - Relatórios de estatística"})
        Me.cboRelatorio.Location = New System.Drawing.Point(6, 24)
        Me.cboRelatorio.Name = "cboRelatorio"
        Me.cboRelatorio.Size = New System.Drawing.Size(491, 21)
        Me.cboRelatorio.Sorted = True
        Me.cboRelatorio.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(102, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Escolha o Relatório:"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cboGrafico)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.ImageIndex = 0
        Me.TabPage2.Location = New System.Drawing.Point(4, 43)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(503, 92)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Gráfico  "
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cboGrafico
        '
        Me.cboGrafico.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboGrafico.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboGrafico.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrafico.FormattingEnabled = True
        Me.cboGrafico.Items.AddRange(New Object() {"01 - Pedidos por Período - Mensal (mês/ano)", "02 - Pedidos por Período - Diário (dia/mês/ano)", "03 - Pedidos por Período - Horário (hora/dia/mês/ano)", "04 - Status dos Exames", "05 - Exames por Período - Mensal (mês/ano)"})
        Me.cboGrafico.Location = New System.Drawing.Point(6, 24)
        Me.cboGrafico.Name = "cboGrafico"
        Me.cboGrafico.Size = New System.Drawing.Size(491, 21)
        Me.cboGrafico.Sorted = True
        Me.cboGrafico.TabIndex = 28
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 13)
        Me.Label8.TabIndex = 27
        Me.Label8.Text = "Escolha o Gráfico:"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "grafico_36x36.png")
        Me.ImageList1.Images.SetKeyName(1, "impressos_36x36.png")
        '
        'chkPDF
        '
        Me.chkPDF.AutoSize = True
        Me.chkPDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPDF.Location = New System.Drawing.Point(286, 393)
        Me.chkPDF.Name = "chkPDF"
        Me.chkPDF.Size = New System.Drawing.Size(83, 16)
        Me.chkPDF.TabIndex = 68
        Me.chkPDF.Text = "Gerar em PDF"
        Me.chkPDF.UseVisualStyleBackColor = True
        '
        'lblidrequisitante
        '
        Me.lblidrequisitante.BackColor = System.Drawing.Color.Transparent
        Me.lblidrequisitante.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidrequisitante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidrequisitante.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidrequisitante.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidrequisitante.ImageKey = "(none)"
        Me.lblidrequisitante.Location = New System.Drawing.Point(154, 328)
        Me.lblidrequisitante.Name = "lblidrequisitante"
        Me.lblidrequisitante.Size = New System.Drawing.Size(31, 11)
        Me.lblidrequisitante.TabIndex = 67
        Me.lblidrequisitante.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidrequisitante.Visible = False
        '
        'lblidinstituicao
        '
        Me.lblidinstituicao.BackColor = System.Drawing.Color.Transparent
        Me.lblidinstituicao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidinstituicao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidinstituicao.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidinstituicao.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidinstituicao.ImageKey = "(none)"
        Me.lblidinstituicao.Location = New System.Drawing.Point(154, 289)
        Me.lblidinstituicao.Name = "lblidinstituicao"
        Me.lblidinstituicao.Size = New System.Drawing.Size(31, 11)
        Me.lblidinstituicao.TabIndex = 66
        Me.lblidinstituicao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidinstituicao.Visible = False
        '
        'cboidrequisitante
        '
        Me.cboidrequisitante.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidrequisitante.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidrequisitante.FormattingEnabled = True
        Me.cboidrequisitante.Location = New System.Drawing.Point(17, 341)
        Me.cboidrequisitante.Name = "cboidrequisitante"
        Me.cboidrequisitante.Size = New System.Drawing.Size(491, 21)
        Me.cboidrequisitante.Sorted = True
        Me.cboidrequisitante.TabIndex = 65
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(14, 326)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(121, 13)
        Me.Label9.TabIndex = 64
        Me.Label9.Text = "Médico(a)/Requisitante:"
        '
        'cboidinstituicao
        '
        Me.cboidinstituicao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidinstituicao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidinstituicao.FormattingEnabled = True
        Me.cboidinstituicao.Location = New System.Drawing.Point(17, 302)
        Me.cboidinstituicao.Name = "cboidinstituicao"
        Me.cboidinstituicao.Size = New System.Drawing.Size(491, 21)
        Me.cboidinstituicao.Sorted = True
        Me.cboidinstituicao.TabIndex = 63
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 287)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 13)
        Me.Label6.TabIndex = 62
        Me.Label6.Text = "Instituição Requisitante:"
        '
        'cboStatus
        '
        Me.cboStatus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboStatus.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"Coletar", "Digitar", "Liberar", "Imprimir", "Entregar", "Entregue", "TODOS"})
        Me.cboStatus.Location = New System.Drawing.Point(335, 177)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(173, 21)
        Me.cboStatus.TabIndex = 24
        '
        'cboidestatistica
        '
        Me.cboidestatistica.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidestatistica.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidestatistica.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboidestatistica.FormattingEnabled = True
        Me.cboidestatistica.Items.AddRange(New Object() {"01 - Pedidos por Período", "02 - Pedidos SUS - Relação de Exames Realizados - Mod. 01", "03 - Pedidos SUS - Boletim de Produção Ambulatorial - BPA", "04 - Relação de Exames por Período", "05 - Pedidos por Período - Mod. 02", "06 - Relação mensal de procedimentos por Posto de Coleta", "07 - Mapa de Exames por Período", "08 - Relação de Exames por Período - Fatura", "09 - Relação de Pacientes com nº Autorização / FAA (SUS)", "10 - Relação de Exames por Período - Fatura Mod. 2", "11 - Relação de Exames - Agrupado por Exame", "12 - Dados de acesso à internet", "13 - Relação de Exames por Período - Fatura Mod. 3", "14 - Relação de Exames por Período - Fatura Mod. 4 Prazos"})
        Me.cboidestatistica.Location = New System.Drawing.Point(6, 65)
        Me.cboidestatistica.Name = "cboidestatistica"
        Me.cboidestatistica.Size = New System.Drawing.Size(491, 21)
        Me.cboidestatistica.Sorted = True
        Me.cboidestatistica.TabIndex = 28
        Me.cboidestatistica.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 49)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 27
        Me.Label12.Text = "Estatística:"
        Me.Label12.Visible = False
        '
        'frmImpPedidosR
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(543, 433)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImpPedidosR"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impressão de Relatórios de Pedidos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvexames, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents chkSaltarPagina As System.Windows.Forms.CheckBox
    Friend WithEvents mskMesAno As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblidconvenio As System.Windows.Forms.Label
    Friend WithEvents cboidconvenio As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents mskdata2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents mskdata1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label97 As System.Windows.Forms.Label
    Friend WithEvents chkImpressora As System.Windows.Forms.CheckBox
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents cmdImprimir As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboRelatorio As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents lblidrequisitante As System.Windows.Forms.Label
    Friend WithEvents lblidinstituicao As System.Windows.Forms.Label
    Friend WithEvents cboidrequisitante As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboidinstituicao As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkPDF As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents cboGrafico As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblidpostodecoleta As System.Windows.Forms.Label
    Friend WithEvents cboidpostodecoleta As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents rbSelecionar As System.Windows.Forms.RadioButton
    Friend WithEvents rbTodosExames As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvexames As System.Windows.Forms.DataGridView
    Friend WithEvents selecao As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents idexame As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents descricao As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboidestatistica As ComboBox
    Friend WithEvents Label12 As Label
End Class
