<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsultaContasAPagar
    Inherits System.Windows.Forms.Form

    'Descartar substituições de formulário para limpar a lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Exigido pelo Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBSERVAÇÃO: O procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsultaContasAPagar))
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblidpostodecoleta = New System.Windows.Forms.Label()
        Me.cboidpostodecoleta = New System.Windows.Forms.ComboBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.btn1Ano = New System.Windows.Forms.Button()
        Me.btn180Dias = New System.Windows.Forms.Button()
        Me.btn90Dias = New System.Windows.Forms.Button()
        Me.btn30Dias = New System.Windows.Forms.Button()
        Me.btn15Dias = New System.Windows.Forms.Button()
        Me.btn1Semana = New System.Windows.Forms.Button()
        Me.btnHoje = New System.Windows.Forms.Button()
        Me.mskvencimentofinal = New System.Windows.Forms.DateTimePicker()
        Me.mskvencimentoinicial = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboStatus = New System.Windows.Forms.ComboBox()
        Me.lblCodigo = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdFiltrar = New System.Windows.Forms.Button()
        Me.TxtBusca = New System.Windows.Forms.TextBox()
        Me.cmbParam = New System.Windows.Forms.ComboBox()
        Me.cmbCampo = New System.Windows.Forms.ComboBox()
        Me.lblTotRegistros = New System.Windows.Forms.Label()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.idcc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imagem = New System.Windows.Forms.DataGridViewImageColumn()
        Me.vencimento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numerodoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipodoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.datadoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.parcela = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.fornecedor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.historico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codcontabil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.multa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.juros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.desconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.atualizacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorpago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.datapgamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.labelvVencido = New System.Windows.Forms.Label()
        Me.LabelvAvencer = New System.Windows.Forms.Label()
        Me.LabelvVenceHoje = New System.Windows.Forms.Label()
        Me.labelvPago = New System.Windows.Forms.Label()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Shutdown_24x24.png")
        Me.ImageList1.Images.SetKeyName(1, "check_24x24.png")
        Me.ImageList1.Images.SetKeyName(2, "procurar_24x24.png")
        Me.ImageList1.Images.SetKeyName(3, "amarelo.JPG")
        Me.ImageList1.Images.SetKeyName(4, "verde.JPG")
        Me.ImageList1.Images.SetKeyName(5, "vermelho.JPG")
        Me.ImageList1.Images.SetKeyName(6, "azul.JPG")
        Me.ImageList1.Images.SetKeyName(7, "preto.JPG")
        Me.ImageList1.Images.SetKeyName(8, "rosa.JPG")
        Me.ImageList1.Images.SetKeyName(9, "HP-Printer.ico")
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.lblidpostodecoleta)
        Me.GroupBox2.Controls.Add(Me.cboidpostodecoleta)
        Me.GroupBox2.Controls.Add(Me.Label98)
        Me.GroupBox2.Controls.Add(Me.btn1Ano)
        Me.GroupBox2.Controls.Add(Me.btn180Dias)
        Me.GroupBox2.Controls.Add(Me.btn90Dias)
        Me.GroupBox2.Controls.Add(Me.btn30Dias)
        Me.GroupBox2.Controls.Add(Me.btn15Dias)
        Me.GroupBox2.Controls.Add(Me.btn1Semana)
        Me.GroupBox2.Controls.Add(Me.btnHoje)
        Me.GroupBox2.Controls.Add(Me.mskvencimentofinal)
        Me.GroupBox2.Controls.Add(Me.mskvencimentoinicial)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cboStatus)
        Me.GroupBox2.Controls.Add(Me.lblCodigo)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.cmdFiltrar)
        Me.GroupBox2.Controls.Add(Me.TxtBusca)
        Me.GroupBox2.Controls.Add(Me.cmbParam)
        Me.GroupBox2.Controls.Add(Me.cmbCampo)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(988, 139)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Argumentos para consulta"
        '
        'lblidpostodecoleta
        '
        Me.lblidpostodecoleta.BackColor = System.Drawing.Color.Transparent
        Me.lblidpostodecoleta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidpostodecoleta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidpostodecoleta.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidpostodecoleta.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidpostodecoleta.ImageKey = "(none)"
        Me.lblidpostodecoleta.Location = New System.Drawing.Point(353, 16)
        Me.lblidpostodecoleta.Name = "lblidpostodecoleta"
        Me.lblidpostodecoleta.Size = New System.Drawing.Size(31, 11)
        Me.lblidpostodecoleta.TabIndex = 75
        Me.lblidpostodecoleta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidpostodecoleta.Visible = False
        '
        'cboidpostodecoleta
        '
        Me.cboidpostodecoleta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidpostodecoleta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidpostodecoleta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboidpostodecoleta.FormattingEnabled = True
        Me.cboidpostodecoleta.Location = New System.Drawing.Point(9, 29)
        Me.cboidpostodecoleta.Name = "cboidpostodecoleta"
        Me.cboidpostodecoleta.Size = New System.Drawing.Size(374, 21)
        Me.cboidpostodecoleta.Sorted = True
        Me.cboidpostodecoleta.TabIndex = 73
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(6, 14)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(85, 13)
        Me.Label98.TabIndex = 74
        Me.Label98.Text = "Posto de Coleta:"
        '
        'btn1Ano
        '
        Me.btn1Ano.Image = CType(resources.GetObject("btn1Ano.Image"), System.Drawing.Image)
        Me.btn1Ano.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn1Ano.Location = New System.Drawing.Point(733, 70)
        Me.btn1Ano.Name = "btn1Ano"
        Me.btn1Ano.Size = New System.Drawing.Size(75, 23)
        Me.btn1Ano.TabIndex = 11
        Me.btn1Ano.TabStop = False
        Me.btn1Ano.Text = "1 Ano"
        Me.btn1Ano.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn1Ano.UseVisualStyleBackColor = True
        '
        'btn180Dias
        '
        Me.btn180Dias.Image = CType(resources.GetObject("btn180Dias.Image"), System.Drawing.Image)
        Me.btn180Dias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn180Dias.Location = New System.Drawing.Point(648, 70)
        Me.btn180Dias.Name = "btn180Dias"
        Me.btn180Dias.Size = New System.Drawing.Size(75, 23)
        Me.btn180Dias.TabIndex = 10
        Me.btn180Dias.TabStop = False
        Me.btn180Dias.Text = "180 Dias"
        Me.btn180Dias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn180Dias.UseVisualStyleBackColor = True
        '
        'btn90Dias
        '
        Me.btn90Dias.Image = CType(resources.GetObject("btn90Dias.Image"), System.Drawing.Image)
        Me.btn90Dias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn90Dias.Location = New System.Drawing.Point(563, 70)
        Me.btn90Dias.Name = "btn90Dias"
        Me.btn90Dias.Size = New System.Drawing.Size(75, 23)
        Me.btn90Dias.TabIndex = 9
        Me.btn90Dias.TabStop = False
        Me.btn90Dias.Text = "90 Dias"
        Me.btn90Dias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn90Dias.UseVisualStyleBackColor = True
        '
        'btn30Dias
        '
        Me.btn30Dias.Image = CType(resources.GetObject("btn30Dias.Image"), System.Drawing.Image)
        Me.btn30Dias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn30Dias.Location = New System.Drawing.Point(478, 70)
        Me.btn30Dias.Name = "btn30Dias"
        Me.btn30Dias.Size = New System.Drawing.Size(75, 23)
        Me.btn30Dias.TabIndex = 8
        Me.btn30Dias.TabStop = False
        Me.btn30Dias.Text = "30 Dias"
        Me.btn30Dias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn30Dias.UseVisualStyleBackColor = True
        '
        'btn15Dias
        '
        Me.btn15Dias.Image = CType(resources.GetObject("btn15Dias.Image"), System.Drawing.Image)
        Me.btn15Dias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn15Dias.Location = New System.Drawing.Point(393, 70)
        Me.btn15Dias.Name = "btn15Dias"
        Me.btn15Dias.Size = New System.Drawing.Size(75, 23)
        Me.btn15Dias.TabIndex = 7
        Me.btn15Dias.TabStop = False
        Me.btn15Dias.Text = "15 Dias"
        Me.btn15Dias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn15Dias.UseVisualStyleBackColor = True
        '
        'btn1Semana
        '
        Me.btn1Semana.Image = CType(resources.GetObject("btn1Semana.Image"), System.Drawing.Image)
        Me.btn1Semana.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn1Semana.Location = New System.Drawing.Point(308, 70)
        Me.btn1Semana.Name = "btn1Semana"
        Me.btn1Semana.Size = New System.Drawing.Size(75, 23)
        Me.btn1Semana.TabIndex = 6
        Me.btn1Semana.TabStop = False
        Me.btn1Semana.Text = "1 Semana"
        Me.btn1Semana.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn1Semana.UseVisualStyleBackColor = True
        '
        'btnHoje
        '
        Me.btnHoje.Image = CType(resources.GetObject("btnHoje.Image"), System.Drawing.Image)
        Me.btnHoje.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHoje.Location = New System.Drawing.Point(223, 70)
        Me.btnHoje.Name = "btnHoje"
        Me.btnHoje.Size = New System.Drawing.Size(75, 23)
        Me.btnHoje.TabIndex = 5
        Me.btnHoje.TabStop = False
        Me.btnHoje.Text = "Hoje"
        Me.btnHoje.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnHoje.UseVisualStyleBackColor = True
        '
        'mskvencimentofinal
        '
        Me.mskvencimentofinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskvencimentofinal.Location = New System.Drawing.Point(131, 71)
        Me.mskvencimentofinal.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.mskvencimentofinal.MinDate = New Date(1995, 1, 1, 0, 0, 0, 0)
        Me.mskvencimentofinal.Name = "mskvencimentofinal"
        Me.mskvencimentofinal.Size = New System.Drawing.Size(86, 20)
        Me.mskvencimentofinal.TabIndex = 4
        '
        'mskvencimentoinicial
        '
        Me.mskvencimentoinicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskvencimentoinicial.Location = New System.Drawing.Point(9, 71)
        Me.mskvencimentoinicial.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.mskvencimentoinicial.MinDate = New Date(1995, 1, 1, 0, 0, 0, 0)
        Me.mskvencimentoinicial.Name = "mskvencimentoinicial"
        Me.mskvencimentoinicial.Size = New System.Drawing.Size(86, 20)
        Me.mskvencimentoinicial.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(107, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "a"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Período:"
        '
        'cboStatus
        '
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"Todos", "A Pagar", "Pagas"})
        Me.cboStatus.Location = New System.Drawing.Point(9, 110)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(208, 21)
        Me.cboStatus.TabIndex = 13
        '
        'lblCodigo
        '
        Me.lblCodigo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCodigo.BackColor = System.Drawing.Color.Transparent
        Me.lblCodigo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCodigo.Location = New System.Drawing.Point(855, 91)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(68, 18)
        Me.lblCodigo.TabIndex = 20
        Me.lblCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCodigo.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Status"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(477, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Argumento"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(350, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Parâmetro"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(224, 96)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Campo"
        '
        'cmdFiltrar
        '
        Me.cmdFiltrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFiltrar.ImageKey = "procurar_24x24.png"
        Me.cmdFiltrar.ImageList = Me.ImageList1
        Me.cmdFiltrar.Location = New System.Drawing.Point(943, 101)
        Me.cmdFiltrar.Name = "cmdFiltrar"
        Me.cmdFiltrar.Size = New System.Drawing.Size(39, 32)
        Me.cmdFiltrar.TabIndex = 21
        Me.cmdFiltrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFiltrar.UseVisualStyleBackColor = True
        '
        'TxtBusca
        '
        Me.TxtBusca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtBusca.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBusca.Location = New System.Drawing.Point(477, 111)
        Me.TxtBusca.Name = "TxtBusca"
        Me.TxtBusca.Size = New System.Drawing.Size(446, 20)
        Me.TxtBusca.TabIndex = 19
        '
        'cmbParam
        '
        Me.cmbParam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbParam.FormattingEnabled = True
        Me.cmbParam.Location = New System.Drawing.Point(350, 110)
        Me.cmbParam.Name = "cmbParam"
        Me.cmbParam.Size = New System.Drawing.Size(121, 21)
        Me.cmbParam.TabIndex = 17
        '
        'cmbCampo
        '
        Me.cmbCampo.FormattingEnabled = True
        Me.cmbCampo.Location = New System.Drawing.Point(223, 110)
        Me.cmbCampo.Name = "cmbCampo"
        Me.cmbCampo.Size = New System.Drawing.Size(121, 21)
        Me.cmbCampo.TabIndex = 15
        '
        'lblTotRegistros
        '
        Me.lblTotRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotRegistros.Location = New System.Drawing.Point(450, 517)
        Me.lblTotRegistros.Name = "lblTotRegistros"
        Me.lblTotRegistros.Size = New System.Drawing.Size(285, 23)
        Me.lblTotRegistros.TabIndex = 16
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Black
        Me.Dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle20
        Me.Dgv1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.Dgv1.ColumnHeadersHeight = 20
        Me.Dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idcc, Me.imagem, Me.vencimento, Me.numerodoc, Me.tipodoc, Me.datadoc, Me.parcela, Me.valor, Me.fornecedor, Me.historico, Me.codcontabil, Me.referencia, Me.multa, Me.juros, Me.desconto, Me.atualizacao, Me.valorpago, Me.datapgamento})
        Me.Dgv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgv1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.Dgv1.Location = New System.Drawing.Point(3, 16)
        Me.Dgv1.Name = "Dgv1"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv1.RowHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.Dgv1.RowHeadersWidth = 20
        Me.Dgv1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv1.Size = New System.Drawing.Size(982, 321)
        Me.Dgv1.TabIndex = 0
        '
        'idcc
        '
        Me.idcc.HeaderText = "ID"
        Me.idcc.Name = "idcc"
        Me.idcc.Visible = False
        Me.idcc.Width = 43
        '
        'imagem
        '
        Me.imagem.HeaderText = " "
        Me.imagem.Name = "imagem"
        Me.imagem.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.imagem.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.imagem.Visible = False
        Me.imagem.Width = 35
        '
        'vencimento
        '
        DataGridViewCellStyle23.Format = "d"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.vencimento.DefaultCellStyle = DataGridViewCellStyle23
        Me.vencimento.HeaderText = "Vencimento"
        Me.vencimento.Name = "vencimento"
        Me.vencimento.Width = 88
        '
        'numerodoc
        '
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.numerodoc.DefaultCellStyle = DataGridViewCellStyle24
        Me.numerodoc.HeaderText = "Nº Documento"
        Me.numerodoc.Name = "numerodoc"
        Me.numerodoc.Width = 102
        '
        'tipodoc
        '
        Me.tipodoc.HeaderText = "Tipo Doc."
        Me.tipodoc.Name = "tipodoc"
        Me.tipodoc.Width = 79
        '
        'datadoc
        '
        DataGridViewCellStyle25.Format = "d"
        DataGridViewCellStyle25.NullValue = Nothing
        Me.datadoc.DefaultCellStyle = DataGridViewCellStyle25
        Me.datadoc.HeaderText = "Data Doc."
        Me.datadoc.Name = "datadoc"
        Me.datadoc.Width = 81
        '
        'parcela
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.parcela.DefaultCellStyle = DataGridViewCellStyle26
        Me.parcela.HeaderText = "Parcela"
        Me.parcela.Name = "parcela"
        Me.parcela.Width = 68
        '
        'valor
        '
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "N2"
        DataGridViewCellStyle27.NullValue = "0,00"
        Me.valor.DefaultCellStyle = DataGridViewCellStyle27
        Me.valor.HeaderText = "Valor"
        Me.valor.Name = "valor"
        Me.valor.Width = 56
        '
        'fornecedor
        '
        Me.fornecedor.HeaderText = "Fornecedor"
        Me.fornecedor.Name = "fornecedor"
        Me.fornecedor.Width = 86
        '
        'historico
        '
        Me.historico.HeaderText = "Histórico"
        Me.historico.Name = "historico"
        Me.historico.Width = 73
        '
        'codcontabil
        '
        Me.codcontabil.HeaderText = "Contábil"
        Me.codcontabil.Name = "codcontabil"
        Me.codcontabil.Width = 70
        '
        'referencia
        '
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.referencia.DefaultCellStyle = DataGridViewCellStyle28
        Me.referencia.HeaderText = "Ref."
        Me.referencia.Name = "referencia"
        Me.referencia.Width = 52
        '
        'multa
        '
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N2"
        DataGridViewCellStyle29.NullValue = "0,00"
        Me.multa.DefaultCellStyle = DataGridViewCellStyle29
        Me.multa.HeaderText = "Multa"
        Me.multa.Name = "multa"
        Me.multa.Width = 58
        '
        'juros
        '
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        DataGridViewCellStyle30.NullValue = "0,00"
        Me.juros.DefaultCellStyle = DataGridViewCellStyle30
        Me.juros.HeaderText = "Juros"
        Me.juros.Name = "juros"
        Me.juros.Width = 57
        '
        'desconto
        '
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = "0,00"
        Me.desconto.DefaultCellStyle = DataGridViewCellStyle31
        Me.desconto.HeaderText = "Desconto"
        Me.desconto.Name = "desconto"
        Me.desconto.Width = 78
        '
        'atualizacao
        '
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "N2"
        DataGridViewCellStyle32.NullValue = "0,00"
        Me.atualizacao.DefaultCellStyle = DataGridViewCellStyle32
        Me.atualizacao.HeaderText = "Atualização"
        Me.atualizacao.Name = "atualizacao"
        Me.atualizacao.Width = 87
        '
        'valorpago
        '
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "N2"
        DataGridViewCellStyle33.NullValue = "0,00"
        Me.valorpago.DefaultCellStyle = DataGridViewCellStyle33
        Me.valorpago.HeaderText = "Valor Pago"
        Me.valorpago.Name = "valorpago"
        Me.valorpago.Width = 84
        '
        'datapgamento
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.datapgamento.DefaultCellStyle = DataGridViewCellStyle34
        Me.datapgamento.HeaderText = "Data Pgto"
        Me.datapgamento.Name = "datapgamento"
        Me.datapgamento.Width = 80
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Dgv1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 157)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(988, 340)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPrint.FlatAppearance.BorderSize = 0
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = My.Resources.Resources.imprimir_48x48
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(295, 503)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(99, 40)
        Me.btnPrint.TabIndex = 40
        Me.btnPrint.TabStop = False
        Me.btnPrint.Text = "&Imprimir"
        Me.btnPrint.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrint.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(960, 503)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 39
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdOk.FlatAppearance.BorderSize = 0
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOk.Image = My.Resources.Resources.editar_48x48
        Me.cmdOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOk.Location = New System.Drawing.Point(15, 503)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(99, 40)
        Me.cmdOk.TabIndex = 38
        Me.cmdOk.Text = "&Visualizar"
        Me.cmdOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdd.FlatAppearance.BorderSize = 0
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Image = My.Resources.Resources.adicionar_48x48
        Me.cmdAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAdd.Location = New System.Drawing.Point(155, 503)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(99, 40)
        Me.cmdAdd.TabIndex = 41
        Me.cmdAdd.Text = "&Adicionar"
        Me.cmdAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'labelvVencido
        '
        Me.labelvVencido.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelvVencido.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.labelvVencido.Location = New System.Drawing.Point(806, 526)
        Me.labelvVencido.Name = "labelvVencido"
        Me.labelvVencido.Size = New System.Drawing.Size(65, 13)
        Me.labelvVencido.TabIndex = 42
        Me.labelvVencido.Text = "Vencido"
        Me.labelvVencido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelvAvencer
        '
        Me.LabelvAvencer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelvAvencer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelvAvencer.Location = New System.Drawing.Point(806, 510)
        Me.LabelvAvencer.Name = "LabelvAvencer"
        Me.LabelvAvencer.Size = New System.Drawing.Size(65, 13)
        Me.LabelvAvencer.TabIndex = 43
        Me.LabelvAvencer.Text = "A Vencer"
        Me.LabelvAvencer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelvVenceHoje
        '
        Me.LabelvVenceHoje.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelvVenceHoje.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelvVenceHoje.Location = New System.Drawing.Point(871, 526)
        Me.LabelvVenceHoje.Name = "LabelvVenceHoje"
        Me.LabelvVenceHoje.Size = New System.Drawing.Size(65, 13)
        Me.LabelvVenceHoje.TabIndex = 44
        Me.LabelvVenceHoje.Text = "Vence Hoje"
        Me.LabelvVenceHoje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labelvPago
        '
        Me.labelvPago.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelvPago.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.labelvPago.Location = New System.Drawing.Point(871, 510)
        Me.labelvPago.Name = "labelvPago"
        Me.labelvPago.Size = New System.Drawing.Size(65, 13)
        Me.labelvPago.TabIndex = 45
        Me.labelvPago.Text = "Pago"
        Me.labelvPago.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmConsultaContasAPagar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 551)
        Me.Controls.Add(Me.labelvPago)
        Me.Controls.Add(Me.LabelvVenceHoje)
        Me.Controls.Add(Me.LabelvAvencer)
        Me.Controls.Add(Me.labelvVencido)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lblTotRegistros)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmConsultaContasAPagar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consulta Contas a Pagar"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents cboStatus As ComboBox
    Friend WithEvents lblCodigo As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents cmdFiltrar As Button
    Friend WithEvents TxtBusca As TextBox
    Friend WithEvents cmbParam As ComboBox
    Friend WithEvents cmbCampo As ComboBox
    Friend WithEvents lblTotRegistros As Label
    Friend WithEvents Dgv1 As DataGridView
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents btn1Ano As Button
    Friend WithEvents btn180Dias As Button
    Friend WithEvents btn90Dias As Button
    Friend WithEvents btn30Dias As Button
    Friend WithEvents btn15Dias As Button
    Friend WithEvents btn1Semana As Button
    Friend WithEvents btnHoje As Button
    Friend WithEvents mskvencimentofinal As DateTimePicker
    Friend WithEvents mskvencimentoinicial As DateTimePicker
    Friend WithEvents Label6 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents idcc As DataGridViewTextBoxColumn
    Friend WithEvents imagem As DataGridViewImageColumn
    Friend WithEvents vencimento As DataGridViewTextBoxColumn
    Friend WithEvents numerodoc As DataGridViewTextBoxColumn
    Friend WithEvents tipodoc As DataGridViewTextBoxColumn
    Friend WithEvents datadoc As DataGridViewTextBoxColumn
    Friend WithEvents parcela As DataGridViewTextBoxColumn
    Friend WithEvents valor As DataGridViewTextBoxColumn
    Friend WithEvents fornecedor As DataGridViewTextBoxColumn
    Friend WithEvents historico As DataGridViewTextBoxColumn
    Friend WithEvents codcontabil As DataGridViewTextBoxColumn
    Friend WithEvents referencia As DataGridViewTextBoxColumn
    Friend WithEvents multa As DataGridViewTextBoxColumn
    Friend WithEvents juros As DataGridViewTextBoxColumn
    Friend WithEvents desconto As DataGridViewTextBoxColumn
    Friend WithEvents atualizacao As DataGridViewTextBoxColumn
    Friend WithEvents valorpago As DataGridViewTextBoxColumn
    Friend WithEvents datapgamento As DataGridViewTextBoxColumn
    Friend WithEvents btnPrint As Button
    Friend WithEvents btnSair As Button
    Friend WithEvents cmdOk As Button
    Friend WithEvents cmdAdd As Button
    Friend WithEvents labelvVencido As Label
    Friend WithEvents LabelvAvencer As Label
    Friend WithEvents LabelvVenceHoje As Label
    Friend WithEvents labelvPago As Label
    Friend WithEvents lblidpostodecoleta As Label
    Friend WithEvents cboidpostodecoleta As ComboBox
    Friend WithEvents Label98 As Label
End Class
