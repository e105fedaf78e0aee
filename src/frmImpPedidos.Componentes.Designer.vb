Partial Class frmImpPedidos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImpPedidos))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblidrequisitante = New System.Windows.Forms.Label()
        Me.lblidinstituicao = New System.Windows.Forms.Label()
        Me.cboidrequisitante = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cboidinstituicao = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkSaltarPagina = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbEntregue = New System.Windows.Forms.RadioButton()
        Me.rbEntregar = New System.Windows.Forms.RadioButton()
        Me.rbImprimir = New System.Windows.Forms.RadioButton()
        Me.rbLiberar = New System.Windows.Forms.RadioButton()
        Me.rbDigitar = New System.Windows.Forms.RadioButton()
        Me.rbColetar = New System.Windows.Forms.RadioButton()
        Me.mskMesAno = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chktodos = New System.Windows.Forms.CheckBox()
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
        Me.lstRelatorio = New System.Windows.Forms.ListBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblidrequisitante)
        Me.GroupBox1.Controls.Add(Me.lblidinstituicao)
        Me.GroupBox1.Controls.Add(Me.cboidrequisitante)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.cboidinstituicao)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.chkSaltarPagina)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.mskMesAno)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.chktodos)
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
        Me.GroupBox1.Controls.Add(Me.lstRelatorio)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(496, 350)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'lblidrequisitante
        '
        Me.lblidrequisitante.BackColor = System.Drawing.Color.Transparent
        Me.lblidrequisitante.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidrequisitante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidrequisitante.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidrequisitante.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidrequisitante.ImageKey = "(none)"
        Me.lblidrequisitante.Location = New System.Drawing.Point(135, 276)
        Me.lblidrequisitante.Name = "lblidrequisitante"
        Me.lblidrequisitante.Size = New System.Drawing.Size(31, 11)
        Me.lblidrequisitante.TabIndex = 61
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
        Me.lblidinstituicao.Location = New System.Drawing.Point(134, 237)
        Me.lblidinstituicao.Name = "lblidinstituicao"
        Me.lblidinstituicao.Size = New System.Drawing.Size(31, 11)
        Me.lblidinstituicao.TabIndex = 60
        Me.lblidinstituicao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidinstituicao.Visible = False
        '
        'cboidrequisitante
        '
        Me.cboidrequisitante.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidrequisitante.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidrequisitante.FormattingEnabled = True
        Me.cboidrequisitante.Location = New System.Drawing.Point(11, 289)
        Me.cboidrequisitante.Name = "cboidrequisitante"
        Me.cboidrequisitante.Size = New System.Drawing.Size(414, 21)
        Me.cboidrequisitante.Sorted = True
        Me.cboidrequisitante.TabIndex = 28
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(8, 274)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(121, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Médico(a)/Requisitante:"
        '
        'cboidinstituicao
        '
        Me.cboidinstituicao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidinstituicao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidinstituicao.FormattingEnabled = True
        Me.cboidinstituicao.Location = New System.Drawing.Point(11, 250)
        Me.cboidinstituicao.Name = "cboidinstituicao"
        Me.cboidinstituicao.Size = New System.Drawing.Size(414, 21)
        Me.cboidinstituicao.Sorted = True
        Me.cboidinstituicao.TabIndex = 25
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 235)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 13)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "Instituição Requisitante:"
        '
        'chkSaltarPagina
        '
        Me.chkSaltarPagina.AutoSize = True
        Me.chkSaltarPagina.Checked = True
        Me.chkSaltarPagina.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSaltarPagina.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaltarPagina.Location = New System.Drawing.Point(166, 326)
        Me.chkSaltarPagina.Name = "chkSaltarPagina"
        Me.chkSaltarPagina.Size = New System.Drawing.Size(134, 16)
        Me.chkSaltarPagina.TabIndex = 23
        Me.chkSaltarPagina.Text = "Saltar página a cada Seção"
        Me.chkSaltarPagina.UseVisualStyleBackColor = True
        Me.chkSaltarPagina.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbEntregue)
        Me.GroupBox2.Controls.Add(Me.rbEntregar)
        Me.GroupBox2.Controls.Add(Me.rbImprimir)
        Me.GroupBox2.Controls.Add(Me.rbLiberar)
        Me.GroupBox2.Controls.Add(Me.rbDigitar)
        Me.GroupBox2.Controls.Add(Me.rbColetar)
        Me.GroupBox2.Location = New System.Drawing.Point(336, 36)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(89, 152)
        Me.GroupBox2.TabIndex = 22
        Me.GroupBox2.TabStop = False
        '
        'rbEntregue
        '
        Me.rbEntregue.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbEntregue.Checked = True
        Me.rbEntregue.Location = New System.Drawing.Point(6, 6)
        Me.rbEntregue.Name = "rbEntregue"
        Me.rbEntregue.Size = New System.Drawing.Size(70, 17)
        Me.rbEntregue.TabIndex = 13
        Me.rbEntregue.TabStop = True
        Me.rbEntregue.Text = "Entregues"
        Me.rbEntregue.UseVisualStyleBackColor = True
        '
        'rbEntregar
        '
        Me.rbEntregar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbEntregar.Location = New System.Drawing.Point(6, 26)
        Me.rbEntregar.Name = "rbEntregar"
        Me.rbEntregar.Size = New System.Drawing.Size(70, 17)
        Me.rbEntregar.TabIndex = 14
        Me.rbEntregar.Text = "Entregar"
        Me.rbEntregar.UseVisualStyleBackColor = True
        '
        'rbImprimir
        '
        Me.rbImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbImprimir.Location = New System.Drawing.Point(6, 49)
        Me.rbImprimir.Name = "rbImprimir"
        Me.rbImprimir.Size = New System.Drawing.Size(70, 17)
        Me.rbImprimir.TabIndex = 15
        Me.rbImprimir.Text = "Imprimir"
        Me.rbImprimir.UseVisualStyleBackColor = True
        '
        'rbLiberar
        '
        Me.rbLiberar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbLiberar.Location = New System.Drawing.Point(6, 72)
        Me.rbLiberar.Name = "rbLiberar"
        Me.rbLiberar.Size = New System.Drawing.Size(70, 17)
        Me.rbLiberar.TabIndex = 16
        Me.rbLiberar.Text = "Liberar"
        Me.rbLiberar.UseVisualStyleBackColor = True
        '
        'rbDigitar
        '
        Me.rbDigitar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbDigitar.Location = New System.Drawing.Point(6, 95)
        Me.rbDigitar.Name = "rbDigitar"
        Me.rbDigitar.Size = New System.Drawing.Size(70, 17)
        Me.rbDigitar.TabIndex = 17
        Me.rbDigitar.Text = "Digitar"
        Me.rbDigitar.UseVisualStyleBackColor = True
        '
        'rbColetar
        '
        Me.rbColetar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.rbColetar.Location = New System.Drawing.Point(6, 118)
        Me.rbColetar.Name = "rbColetar"
        Me.rbColetar.Size = New System.Drawing.Size(70, 17)
        Me.rbColetar.TabIndex = 18
        Me.rbColetar.Text = "Coletar"
        Me.rbColetar.UseVisualStyleBackColor = True
        '
        'mskMesAno
        '
        Me.mskMesAno.Location = New System.Drawing.Point(258, 164)
        Me.mskMesAno.Mask = "00/0000"
        Me.mskMesAno.Name = "mskMesAno"
        Me.mskMesAno.Size = New System.Drawing.Size(71, 20)
        Me.mskMesAno.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(255, 149)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(54, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Mês/Ano:"
        '
        'chktodos
        '
        Me.chktodos.AutoSize = True
        Me.chktodos.Location = New System.Drawing.Point(342, 192)
        Me.chktodos.Name = "chktodos"
        Me.chktodos.Size = New System.Drawing.Size(56, 17)
        Me.chktodos.TabIndex = 19
        Me.chktodos.Text = "Todos"
        Me.chktodos.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(335, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Escolha o Status:"
        '
        'lblidconvenio
        '
        Me.lblidconvenio.BackColor = System.Drawing.Color.Transparent
        Me.lblidconvenio.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidconvenio.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidconvenio.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidconvenio.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidconvenio.ImageKey = "(none)"
        Me.lblidconvenio.Location = New System.Drawing.Point(148, 197)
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
        Me.cboidconvenio.Location = New System.Drawing.Point(11, 210)
        Me.cboidconvenio.Name = "cboidconvenio"
        Me.cboidconvenio.Size = New System.Drawing.Size(318, 21)
        Me.cboidconvenio.Sorted = True
        Me.cboidconvenio.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 195)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(143, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Tipo Faturamento/Convênio:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(136, 169)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "até"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 169)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "de"
        '
        'mskdata2
        '
        Me.mskdata2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskdata2.Location = New System.Drawing.Point(166, 165)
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
        Me.mskdata1.Location = New System.Drawing.Point(50, 165)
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
        Me.Label97.Location = New System.Drawing.Point(14, 149)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(69, 13)
        Me.Label97.TabIndex = 1
        Me.Label97.Text = "Data Pedido:"
        '
        'chkImpressora
        '
        Me.chkImpressora.AutoSize = True
        Me.chkImpressora.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkImpressora.Location = New System.Drawing.Point(11, 326)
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
        Me.btnSair.Location = New System.Drawing.Point(437, 305)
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
        Me.cmdImprimir.Location = New System.Drawing.Point(437, 19)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Size = New System.Drawing.Size(53, 40)
        Me.cmdImprimir.TabIndex = 21
        Me.cmdImprimir.TabStop = False
        Me.cmdImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdImprimir.UseVisualStyleBackColor = True
        '
        'lstRelatorio
        '
        Me.lstRelatorio.FormattingEnabled = True
        Me.lstRelatorio.Items.AddRange(New Object() {"01 - Pedidos por Período", "02 - Pedidos SUS - Relação de Exames Realizados - Mod. 01", "03 - Pedidos SUS - Boletim de Produção Ambulatorial - BPA", "04 - Relação de Exames por Período", "05 - Pedidos por Período - Mod. 02", "06 - Relação mensal de procedimentos por Posto de Coleta", "07 - Mapa de Exames por Período", "08 - Relação de Exames por Período - Fatura", "09 - Relação de Pacientes com nº Autorização / FAA (SUS)", "10 - Relação de Exames por Período - Fatura Mod. 2"})
        Me.lstRelatorio.Location = New System.Drawing.Point(11, 19)
        Me.lstRelatorio.Name = "lstRelatorio"
        Me.lstRelatorio.Size = New System.Drawing.Size(318, 121)
        Me.lstRelatorio.Sorted = True
        Me.lstRelatorio.TabIndex = 0
        '
        'frmImpPedidos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(515, 364)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmImpPedidos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Impressão de Pedidos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
