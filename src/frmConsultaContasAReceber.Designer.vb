<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConsultaContasAReceber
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

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConsultaContasAReceber))
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.lblCodigo = New System.Windows.Forms.Label()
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdFiltrar = New System.Windows.Forms.Button()
        Me.TxtBusca = New System.Windows.Forms.TextBox()
        Me.cmbParam = New System.Windows.Forms.ComboBox()
        Me.cmbCampo = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Dgv1 = New System.Windows.Forms.DataGridView()
        Me.selecao = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.idcc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.imagem = New System.Windows.Forms.DataGridViewImageColumn()
        Me.vencimento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.numerodoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tipodoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.datadoc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.parcela = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valor = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.historico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codcontabil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.referencia = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.multa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.juros = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.desconto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.atualizacao = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valoracobrar = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.valorpago = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.datapgamento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.telefonecelular = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idcliente = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblTotRegistros = New System.Windows.Forms.Label()
        Me.labelvPago = New System.Windows.Forms.Label()
        Me.LabelvVenceHoje = New System.Windows.Forms.Label()
        Me.LabelvAvencer = New System.Windows.Forms.Label()
        Me.labelvVencido = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.btnSMS = New System.Windows.Forms.Button()
        Me.pBar = New System.Windows.Forms.ProgressBar()
        Me.PortaSerialCR = New System.IO.Ports.SerialPort(Me.components)
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.ImageList1.Images.SetKeyName(10, "Add-peq.png")
        '
        'lblCodigo
        '
        Me.lblCodigo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCodigo.BackColor = System.Drawing.Color.Transparent
        Me.lblCodigo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCodigo.Location = New System.Drawing.Point(865, 88)
        Me.lblCodigo.Name = "lblCodigo"
        Me.lblCodigo.Size = New System.Drawing.Size(58, 18)
        Me.lblCodigo.TabIndex = 13
        Me.lblCodigo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCodigo.Visible = False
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
        Me.GroupBox2.Size = New System.Drawing.Size(988, 136)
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
        Me.lblidpostodecoleta.TabIndex = 72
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
        Me.cboidpostodecoleta.TabIndex = 70
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(6, 14)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(85, 13)
        Me.Label98.TabIndex = 71
        Me.Label98.Text = "Posto de Coleta:"
        '
        'btn1Ano
        '
        Me.btn1Ano.Image = CType(resources.GetObject("btn1Ano.Image"), System.Drawing.Image)
        Me.btn1Ano.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn1Ano.Location = New System.Drawing.Point(733, 68)
        Me.btn1Ano.Name = "btn1Ano"
        Me.btn1Ano.Size = New System.Drawing.Size(75, 23)
        Me.btn1Ano.TabIndex = 44
        Me.btn1Ano.TabStop = False
        Me.btn1Ano.Text = "1 Ano"
        Me.btn1Ano.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn1Ano.UseVisualStyleBackColor = True
        '
        'btn180Dias
        '
        Me.btn180Dias.Image = CType(resources.GetObject("btn180Dias.Image"), System.Drawing.Image)
        Me.btn180Dias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn180Dias.Location = New System.Drawing.Point(648, 68)
        Me.btn180Dias.Name = "btn180Dias"
        Me.btn180Dias.Size = New System.Drawing.Size(75, 23)
        Me.btn180Dias.TabIndex = 44
        Me.btn180Dias.TabStop = False
        Me.btn180Dias.Text = "180 Dias"
        Me.btn180Dias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn180Dias.UseVisualStyleBackColor = True
        '
        'btn90Dias
        '
        Me.btn90Dias.Image = CType(resources.GetObject("btn90Dias.Image"), System.Drawing.Image)
        Me.btn90Dias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn90Dias.Location = New System.Drawing.Point(563, 68)
        Me.btn90Dias.Name = "btn90Dias"
        Me.btn90Dias.Size = New System.Drawing.Size(75, 23)
        Me.btn90Dias.TabIndex = 44
        Me.btn90Dias.TabStop = False
        Me.btn90Dias.Text = "90 Dias"
        Me.btn90Dias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn90Dias.UseVisualStyleBackColor = True
        '
        'btn30Dias
        '
        Me.btn30Dias.Image = CType(resources.GetObject("btn30Dias.Image"), System.Drawing.Image)
        Me.btn30Dias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn30Dias.Location = New System.Drawing.Point(478, 68)
        Me.btn30Dias.Name = "btn30Dias"
        Me.btn30Dias.Size = New System.Drawing.Size(75, 23)
        Me.btn30Dias.TabIndex = 44
        Me.btn30Dias.TabStop = False
        Me.btn30Dias.Text = "30 Dias"
        Me.btn30Dias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn30Dias.UseVisualStyleBackColor = True
        '
        'btn15Dias
        '
        Me.btn15Dias.Image = CType(resources.GetObject("btn15Dias.Image"), System.Drawing.Image)
        Me.btn15Dias.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn15Dias.Location = New System.Drawing.Point(393, 68)
        Me.btn15Dias.Name = "btn15Dias"
        Me.btn15Dias.Size = New System.Drawing.Size(75, 23)
        Me.btn15Dias.TabIndex = 44
        Me.btn15Dias.TabStop = False
        Me.btn15Dias.Text = "15 Dias"
        Me.btn15Dias.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn15Dias.UseVisualStyleBackColor = True
        '
        'btn1Semana
        '
        Me.btn1Semana.Image = CType(resources.GetObject("btn1Semana.Image"), System.Drawing.Image)
        Me.btn1Semana.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn1Semana.Location = New System.Drawing.Point(308, 68)
        Me.btn1Semana.Name = "btn1Semana"
        Me.btn1Semana.Size = New System.Drawing.Size(75, 23)
        Me.btn1Semana.TabIndex = 44
        Me.btn1Semana.TabStop = False
        Me.btn1Semana.Text = "1 Semana"
        Me.btn1Semana.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn1Semana.UseVisualStyleBackColor = True
        '
        'btnHoje
        '
        Me.btnHoje.Image = CType(resources.GetObject("btnHoje.Image"), System.Drawing.Image)
        Me.btnHoje.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnHoje.Location = New System.Drawing.Point(223, 68)
        Me.btnHoje.Name = "btnHoje"
        Me.btnHoje.Size = New System.Drawing.Size(75, 23)
        Me.btnHoje.TabIndex = 44
        Me.btnHoje.TabStop = False
        Me.btnHoje.Text = "Hoje"
        Me.btnHoje.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnHoje.UseVisualStyleBackColor = True
        '
        'mskvencimentofinal
        '
        Me.mskvencimentofinal.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskvencimentofinal.Location = New System.Drawing.Point(131, 69)
        Me.mskvencimentofinal.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.mskvencimentofinal.MinDate = New Date(1995, 1, 1, 0, 0, 0, 0)
        Me.mskvencimentofinal.Name = "mskvencimentofinal"
        Me.mskvencimentofinal.Size = New System.Drawing.Size(86, 20)
        Me.mskvencimentofinal.TabIndex = 4
        '
        'mskvencimentoinicial
        '
        Me.mskvencimentoinicial.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskvencimentoinicial.Location = New System.Drawing.Point(9, 69)
        Me.mskvencimentoinicial.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.mskvencimentoinicial.MinDate = New Date(1995, 1, 1, 0, 0, 0, 0)
        Me.mskvencimentoinicial.Name = "mskvencimentoinicial"
        Me.mskvencimentoinicial.Size = New System.Drawing.Size(86, 20)
        Me.mskvencimentoinicial.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(107, 73)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 13)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "a"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Período:"
        '
        'cboStatus
        '
        Me.cboStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"Todos", "A Receber", "Recebidos"})
        Me.cboStatus.Location = New System.Drawing.Point(9, 107)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(208, 21)
        Me.cboStatus.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Status"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(477, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Argumento"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(350, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Parâmetro"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(222, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Campo"
        '
        'cmdFiltrar
        '
        Me.cmdFiltrar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFiltrar.ImageKey = "procurar_24x24.png"
        Me.cmdFiltrar.ImageList = Me.ImageList1
        Me.cmdFiltrar.Location = New System.Drawing.Point(943, 98)
        Me.cmdFiltrar.Name = "cmdFiltrar"
        Me.cmdFiltrar.Size = New System.Drawing.Size(39, 32)
        Me.cmdFiltrar.TabIndex = 14
        Me.cmdFiltrar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdFiltrar.UseVisualStyleBackColor = True
        '
        'TxtBusca
        '
        Me.TxtBusca.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtBusca.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBusca.Location = New System.Drawing.Point(477, 108)
        Me.TxtBusca.Name = "TxtBusca"
        Me.TxtBusca.Size = New System.Drawing.Size(446, 20)
        Me.TxtBusca.TabIndex = 12
        '
        'cmbParam
        '
        Me.cmbParam.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbParam.FormattingEnabled = True
        Me.cmbParam.Location = New System.Drawing.Point(350, 107)
        Me.cmbParam.Name = "cmbParam"
        Me.cmbParam.Size = New System.Drawing.Size(121, 21)
        Me.cmbParam.TabIndex = 10
        '
        'cmbCampo
        '
        Me.cmbCampo.FormattingEnabled = True
        Me.cmbCampo.Location = New System.Drawing.Point(223, 107)
        Me.cmbCampo.Name = "cmbCampo"
        Me.cmbCampo.Size = New System.Drawing.Size(121, 21)
        Me.cmbCampo.TabIndex = 8
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Dgv1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 150)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(988, 315)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        '
        'Dgv1
        '
        Me.Dgv1.AllowUserToAddRows = False
        Me.Dgv1.AllowUserToDeleteRows = False
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.Dgv1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.Dgv1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.Dgv1.ColumnHeadersHeight = 20
        Me.Dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.selecao, Me.idcc, Me.imagem, Me.vencimento, Me.numerodoc, Me.tipodoc, Me.datadoc, Me.parcela, Me.valor, Me.cliente, Me.historico, Me.codcontabil, Me.referencia, Me.multa, Me.juros, Me.desconto, Me.atualizacao, Me.valoracobrar, Me.valorpago, Me.datapgamento, Me.email, Me.telefonecelular, Me.idcliente})
        Me.Dgv1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Dgv1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnKeystroke
        Me.Dgv1.Location = New System.Drawing.Point(3, 16)
        Me.Dgv1.Name = "Dgv1"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.InactiveCaptionText
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HotTrack
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv1.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.Dgv1.RowHeadersWidth = 20
        Me.Dgv1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.Dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Dgv1.Size = New System.Drawing.Size(982, 296)
        Me.Dgv1.TabIndex = 16
        '
        'selecao
        '
        Me.selecao.Frozen = True
        Me.selecao.HeaderText = "Selecionar"
        Me.selecao.Name = "selecao"
        Me.selecao.Width = 63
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
        DataGridViewCellStyle10.Format = "d"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.vencimento.DefaultCellStyle = DataGridViewCellStyle10
        Me.vencimento.HeaderText = "Vencimento"
        Me.vencimento.Name = "vencimento"
        Me.vencimento.Width = 88
        '
        'numerodoc
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.numerodoc.DefaultCellStyle = DataGridViewCellStyle15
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
        DataGridViewCellStyle16.Format = "d"
        DataGridViewCellStyle16.NullValue = Nothing
        Me.datadoc.DefaultCellStyle = DataGridViewCellStyle16
        Me.datadoc.HeaderText = "Data Doc."
        Me.datadoc.Name = "datadoc"
        Me.datadoc.Width = 81
        '
        'parcela
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.parcela.DefaultCellStyle = DataGridViewCellStyle17
        Me.parcela.HeaderText = "Parcela"
        Me.parcela.Name = "parcela"
        Me.parcela.Width = 68
        '
        'valor
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = "0,00"
        Me.valor.DefaultCellStyle = DataGridViewCellStyle18
        Me.valor.HeaderText = "Valor"
        Me.valor.Name = "valor"
        Me.valor.Width = 56
        '
        'cliente
        '
        Me.cliente.HeaderText = "Cliente"
        Me.cliente.Name = "cliente"
        Me.cliente.Width = 64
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
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.referencia.DefaultCellStyle = DataGridViewCellStyle19
        Me.referencia.HeaderText = "Ref."
        Me.referencia.Name = "referencia"
        Me.referencia.Width = 52
        '
        'multa
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = "0,00"
        Me.multa.DefaultCellStyle = DataGridViewCellStyle20
        Me.multa.HeaderText = "Multa"
        Me.multa.Name = "multa"
        Me.multa.Width = 58
        '
        'juros
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewCellStyle21.NullValue = "0,00"
        Me.juros.DefaultCellStyle = DataGridViewCellStyle21
        Me.juros.HeaderText = "Juros"
        Me.juros.Name = "juros"
        Me.juros.Width = 57
        '
        'desconto
        '
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N2"
        DataGridViewCellStyle22.NullValue = "0,00"
        Me.desconto.DefaultCellStyle = DataGridViewCellStyle22
        Me.desconto.HeaderText = "Desconto"
        Me.desconto.Name = "desconto"
        Me.desconto.Width = 78
        '
        'atualizacao
        '
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewCellStyle23.NullValue = "0,00"
        Me.atualizacao.DefaultCellStyle = DataGridViewCellStyle23
        Me.atualizacao.HeaderText = "Atualização"
        Me.atualizacao.Name = "atualizacao"
        Me.atualizacao.Width = 87
        '
        'valoracobrar
        '
        DataGridViewCellStyle24.Format = "N2"
        DataGridViewCellStyle24.NullValue = Nothing
        Me.valoracobrar.DefaultCellStyle = DataGridViewCellStyle24
        Me.valoracobrar.HeaderText = "A Cobrar"
        Me.valoracobrar.Name = "valoracobrar"
        Me.valoracobrar.ReadOnly = True
        Me.valoracobrar.Width = 73
        '
        'valorpago
        '
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "N2"
        DataGridViewCellStyle25.NullValue = "0,00"
        Me.valorpago.DefaultCellStyle = DataGridViewCellStyle25
        Me.valorpago.HeaderText = "Valor Pago"
        Me.valorpago.Name = "valorpago"
        Me.valorpago.Width = 84
        '
        'datapgamento
        '
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.datapgamento.DefaultCellStyle = DataGridViewCellStyle26
        Me.datapgamento.HeaderText = "Data Pgto"
        Me.datapgamento.Name = "datapgamento"
        Me.datapgamento.Width = 80
        '
        'email
        '
        Me.email.HeaderText = "e-mail"
        Me.email.Name = "email"
        Me.email.ReadOnly = True
        Me.email.Visible = False
        Me.email.Width = 59
        '
        'telefonecelular
        '
        Me.telefonecelular.HeaderText = "Tel. Celular"
        Me.telefonecelular.Name = "telefonecelular"
        Me.telefonecelular.ReadOnly = True
        Me.telefonecelular.Visible = False
        Me.telefonecelular.Width = 85
        '
        'idcliente
        '
        Me.idcliente.HeaderText = "idcliente"
        Me.idcliente.Name = "idcliente"
        Me.idcliente.ReadOnly = True
        Me.idcliente.Visible = False
        Me.idcliente.Width = 71
        '
        'lblTotRegistros
        '
        Me.lblTotRegistros.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTotRegistros.Location = New System.Drawing.Point(441, 506)
        Me.lblTotRegistros.Name = "lblTotRegistros"
        Me.lblTotRegistros.Size = New System.Drawing.Size(285, 23)
        Me.lblTotRegistros.TabIndex = 18
        '
        'labelvPago
        '
        Me.labelvPago.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelvPago.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.labelvPago.Location = New System.Drawing.Point(886, 499)
        Me.labelvPago.Name = "labelvPago"
        Me.labelvPago.Size = New System.Drawing.Size(65, 13)
        Me.labelvPago.TabIndex = 49
        Me.labelvPago.Text = "Pago"
        Me.labelvPago.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelvVenceHoje
        '
        Me.LabelvVenceHoje.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelvVenceHoje.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelvVenceHoje.Location = New System.Drawing.Point(886, 515)
        Me.LabelvVenceHoje.Name = "LabelvVenceHoje"
        Me.LabelvVenceHoje.Size = New System.Drawing.Size(65, 13)
        Me.LabelvVenceHoje.TabIndex = 48
        Me.LabelvVenceHoje.Text = "Vence Hoje"
        Me.LabelvVenceHoje.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelvAvencer
        '
        Me.LabelvAvencer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelvAvencer.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelvAvencer.Location = New System.Drawing.Point(821, 499)
        Me.LabelvAvencer.Name = "LabelvAvencer"
        Me.LabelvAvencer.Size = New System.Drawing.Size(65, 13)
        Me.LabelvAvencer.TabIndex = 47
        Me.LabelvAvencer.Text = "A Vencer"
        Me.LabelvAvencer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'labelvVencido
        '
        Me.labelvVencido.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.labelvVencido.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.labelvVencido.Location = New System.Drawing.Point(821, 515)
        Me.labelvVencido.Name = "labelvVencido"
        Me.labelvVencido.Size = New System.Drawing.Size(65, 13)
        Me.labelvVencido.TabIndex = 46
        Me.labelvVencido.Text = "Vencido"
        Me.labelvVencido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnPrint.FlatAppearance.BorderSize = 0
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrint.Image = My.Resources.imprimir_48x48
        Me.btnPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrint.Location = New System.Drawing.Point(266, 492)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(99, 40)
        Me.btnPrint.TabIndex = 37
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
        Me.btnSair.Image = My.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(957, 492)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 36
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdd.FlatAppearance.BorderSize = 0
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Image = My.Resources.adicionar_48x48
        Me.cmdAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAdd.Location = New System.Drawing.Point(139, 492)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(99, 40)
        Me.cmdAdd.TabIndex = 22
        Me.cmdAdd.Text = "&Adicionar"
        Me.cmdAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdOk.FlatAppearance.BorderSize = 0
        Me.cmdOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOk.Image = My.Resources.editar_48x48
        Me.cmdOk.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdOk.Location = New System.Drawing.Point(12, 492)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(99, 40)
        Me.cmdOk.TabIndex = 23
        Me.cmdOk.Text = "&Visualizar"
        Me.cmdOk.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.HeaderText = " "
        Me.DataGridViewImageColumn1.Image = My.Resources.add_24x24
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewImageColumn1.Width = 35
        '
        'btnSMS
        '
        Me.btnSMS.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSMS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSMS.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnSMS.FlatAppearance.BorderSize = 0
        Me.btnSMS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSMS.Image = My.Resources.SMS_32
        Me.btnSMS.Location = New System.Drawing.Point(765, 492)
        Me.btnSMS.Name = "btnSMS"
        Me.btnSMS.Size = New System.Drawing.Size(45, 40)
        Me.btnSMS.TabIndex = 50
        Me.btnSMS.TabStop = False
        Me.btnSMS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSMS.UseVisualStyleBackColor = True
        '
        'pBar
        '
        Me.pBar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pBar.Location = New System.Drawing.Point(15, 468)
        Me.pBar.Name = "pBar"
        Me.pBar.Size = New System.Drawing.Size(982, 19)
        Me.pBar.TabIndex = 80
        '
        'frmConsultaContasAReceber
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1012, 540)
        Me.Controls.Add(Me.pBar)
        Me.Controls.Add(Me.btnSMS)
        Me.Controls.Add(Me.labelvPago)
        Me.Controls.Add(Me.LabelvVenceHoje)
        Me.Controls.Add(Me.LabelvAvencer)
        Me.Controls.Add(Me.labelvVencido)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.lblTotRegistros)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmConsultaContasAReceber"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Consulta Contas a Receber"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.Dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lblCodigo As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdFiltrar As System.Windows.Forms.Button
    Friend WithEvents TxtBusca As System.Windows.Forms.TextBox
    Friend WithEvents cmbParam As System.Windows.Forms.ComboBox
    Friend WithEvents cmbCampo As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblTotRegistros As System.Windows.Forms.Label
    Friend WithEvents mskvencimentofinal As System.Windows.Forms.DateTimePicker
    Friend WithEvents mskvencimentoinicial As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn15Dias As System.Windows.Forms.Button
    Friend WithEvents btn1Semana As System.Windows.Forms.Button
    Friend WithEvents btnHoje As System.Windows.Forms.Button
    Friend WithEvents btn1Ano As System.Windows.Forms.Button
    Friend WithEvents btn180Dias As System.Windows.Forms.Button
    Friend WithEvents btn90Dias As System.Windows.Forms.Button
    Friend WithEvents btn30Dias As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents labelvPago As System.Windows.Forms.Label
    Friend WithEvents LabelvVenceHoje As System.Windows.Forms.Label
    Friend WithEvents LabelvAvencer As System.Windows.Forms.Label
    Friend WithEvents labelvVencido As System.Windows.Forms.Label
    Friend WithEvents lblidpostodecoleta As System.Windows.Forms.Label
    Friend WithEvents cboidpostodecoleta As System.Windows.Forms.ComboBox
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents btnSMS As System.Windows.Forms.Button
    Friend WithEvents pBar As ProgressBar
    Friend WithEvents PortaSerialCR As IO.Ports.SerialPort
    Friend WithEvents selecao As DataGridViewCheckBoxColumn
    Friend WithEvents idcc As DataGridViewTextBoxColumn
    Friend WithEvents imagem As DataGridViewImageColumn
    Friend WithEvents vencimento As DataGridViewTextBoxColumn
    Friend WithEvents numerodoc As DataGridViewTextBoxColumn
    Friend WithEvents tipodoc As DataGridViewTextBoxColumn
    Friend WithEvents datadoc As DataGridViewTextBoxColumn
    Friend WithEvents parcela As DataGridViewTextBoxColumn
    Friend WithEvents valor As DataGridViewTextBoxColumn
    Friend WithEvents cliente As DataGridViewTextBoxColumn
    Friend WithEvents historico As DataGridViewTextBoxColumn
    Friend WithEvents codcontabil As DataGridViewTextBoxColumn
    Friend WithEvents referencia As DataGridViewTextBoxColumn
    Friend WithEvents multa As DataGridViewTextBoxColumn
    Friend WithEvents juros As DataGridViewTextBoxColumn
    Friend WithEvents desconto As DataGridViewTextBoxColumn
    Friend WithEvents atualizacao As DataGridViewTextBoxColumn
    Friend WithEvents valoracobrar As DataGridViewTextBoxColumn
    Friend WithEvents valorpago As DataGridViewTextBoxColumn
    Friend WithEvents datapgamento As DataGridViewTextBoxColumn
    Friend WithEvents email As DataGridViewTextBoxColumn
    Friend WithEvents telefonecelular As DataGridViewTextBoxColumn
    Friend WithEvents idcliente As DataGridViewTextBoxColumn
End Class
