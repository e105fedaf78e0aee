Partial Class frmImpLaudos
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImpLaudos))
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblidpedido = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblidrequisitante = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblIdPedidoExame = New System.Windows.Forms.Label()
        Me.dlgVisualiza = New System.Windows.Forms.PrintPreviewControl()
        Me.lblusuarioliberacao = New System.Windows.Forms.Label()
        Me.lblidpedidoexamelaudoresultado = New System.Windows.Forms.Label()
        Me.lblidexamelaudo = New System.Windows.Forms.Label()
        Me.lblidpedidoexamelaudo = New System.Windows.Forms.Label()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.chkInternet = New System.Windows.Forms.CheckBox()
        Me.RichTextBoxPrintCtrl1 = New RichTextBoxPrintCtrl.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl()
        Me.txtresultadofolha = New System.Windows.Forms.RichTextBox()
        Me.myRichTextBoxEx = New RichTextBoxEx.RichTextBoxEx()
        Me.chkEmail = New System.Windows.Forms.CheckBox()
        Me.lblemail = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.chkSolicitaImpressora = New System.Windows.Forms.CheckBox()
        Me.lblidclienteint = New System.Windows.Forms.Label()
        Me.lblidadestr = New System.Windows.Forms.Label()
        Me.lbldatapedido = New System.Windows.Forms.Label()
        Me.chkNaoLiberados = New System.Windows.Forms.CheckBox()
        Me.chkArquivar = New System.Windows.Forms.CheckBox()
        Me.chkNaoMostrarMsg = New System.Windows.Forms.CheckBox()
        Me.chkSomenteParciais = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblidpedido)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.lblidrequisitante)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblidcliente)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 11)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(886, 46)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'lblidpedido
        '
        Me.lblidpedido.BackColor = System.Drawing.Color.Transparent
        Me.lblidpedido.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidpedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidpedido.ForeColor = System.Drawing.Color.Black
        Me.lblidpedido.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidpedido.ImageKey = "(none)"
        Me.lblidpedido.Location = New System.Drawing.Point(47, 14)
        Me.lblidpedido.Name = "lblidpedido"
        Me.lblidpedido.Size = New System.Drawing.Size(50, 21)
        Me.lblidpedido.TabIndex = 38
        Me.lblidpedido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.lblidrequisitante.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidrequisitante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidrequisitante.ForeColor = System.Drawing.Color.Black
        Me.lblidrequisitante.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidrequisitante.ImageKey = "(none)"
        Me.lblidrequisitante.Location = New System.Drawing.Point(569, 14)
        Me.lblidrequisitante.Name = "lblidrequisitante"
        Me.lblidrequisitante.Size = New System.Drawing.Size(304, 21)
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
        Me.lblidcliente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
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
        'lblIdPedidoExame
        '
        Me.lblIdPedidoExame.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblIdPedidoExame.BackColor = System.Drawing.Color.Transparent
        Me.lblIdPedidoExame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIdPedidoExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdPedidoExame.ForeColor = System.Drawing.Color.Black
        Me.lblIdPedidoExame.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblIdPedidoExame.ImageKey = "(none)"
        Me.lblIdPedidoExame.Location = New System.Drawing.Point(545, 344)
        Me.lblIdPedidoExame.Name = "lblIdPedidoExame"
        Me.lblIdPedidoExame.Size = New System.Drawing.Size(50, 21)
        Me.lblIdPedidoExame.TabIndex = 27
        Me.lblIdPedidoExame.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dlgVisualiza
        '
        Me.dlgVisualiza.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dlgVisualiza.AutoZoom = False
        Me.dlgVisualiza.Location = New System.Drawing.Point(9, 62)
        Me.dlgVisualiza.Margin = New System.Windows.Forms.Padding(3, 2, 2, 2)
        Me.dlgVisualiza.Name = "dlgVisualiza"
        Me.dlgVisualiza.Size = New System.Drawing.Size(462, 254)
        Me.dlgVisualiza.TabIndex = 4
        Me.dlgVisualiza.TabStop = False
        Me.dlgVisualiza.Zoom = 1.0R
        '
        'lblusuarioliberacao
        '
        Me.lblusuarioliberacao.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblusuarioliberacao.BackColor = System.Drawing.Color.Transparent
        Me.lblusuarioliberacao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblusuarioliberacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblusuarioliberacao.ForeColor = System.Drawing.Color.Black
        Me.lblusuarioliberacao.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblusuarioliberacao.ImageKey = "(none)"
        Me.lblusuarioliberacao.Location = New System.Drawing.Point(613, 344)
        Me.lblusuarioliberacao.Name = "lblusuarioliberacao"
        Me.lblusuarioliberacao.Size = New System.Drawing.Size(50, 21)
        Me.lblusuarioliberacao.TabIndex = 111
        Me.lblusuarioliberacao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblusuarioliberacao.Visible = False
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
        Me.lblidpedidoexamelaudoresultado.Location = New System.Drawing.Point(669, 344)
        Me.lblidpedidoexamelaudoresultado.Name = "lblidpedidoexamelaudoresultado"
        Me.lblidpedidoexamelaudoresultado.Size = New System.Drawing.Size(50, 21)
        Me.lblidpedidoexamelaudoresultado.TabIndex = 108
        Me.lblidpedidoexamelaudoresultado.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidpedidoexamelaudoresultado.Visible = False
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
        Me.lblidexamelaudo.Location = New System.Drawing.Point(725, 344)
        Me.lblidexamelaudo.Name = "lblidexamelaudo"
        Me.lblidexamelaudo.Size = New System.Drawing.Size(50, 21)
        Me.lblidexamelaudo.TabIndex = 110
        Me.lblidexamelaudo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidexamelaudo.Visible = False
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
        Me.lblidpedidoexamelaudo.Location = New System.Drawing.Point(781, 344)
        Me.lblidpedidoexamelaudo.Name = "lblidpedidoexamelaudo"
        Me.lblidpedidoexamelaudo.Size = New System.Drawing.Size(50, 21)
        Me.lblidpedidoexamelaudo.TabIndex = 109
        Me.lblidpedidoexamelaudo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidpedidoexamelaudo.Visible = False
        '
        'btnImprimir
        '
        Me.btnImprimir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnImprimir.FlatAppearance.BorderSize = 0
        Me.btnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImprimir.Image = My.Resources.Resources.imprimir_48x48
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimir.Location = New System.Drawing.Point(10, 325)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(95, 40)
        Me.btnImprimir.TabIndex = 2
        Me.btnImprimir.TabStop = False
        Me.btnImprimir.Text = "&Imprimir"
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(850, 331)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 107
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'chkInternet
        '
        Me.chkInternet.AutoSize = True
        Me.chkInternet.Location = New System.Drawing.Point(387, 344)
        Me.chkInternet.Name = "chkInternet"
        Me.chkInternet.Size = New System.Drawing.Size(62, 17)
        Me.chkInternet.TabIndex = 112
        Me.chkInternet.Text = "Internet"
        Me.chkInternet.UseVisualStyleBackColor = True
        Me.chkInternet.Visible = False
        '
        'RichTextBoxPrintCtrl1
        '
        Me.RichTextBoxPrintCtrl1.Location = New System.Drawing.Point(139, 314)
        Me.RichTextBoxPrintCtrl1.Name = "RichTextBoxPrintCtrl1"
        Me.RichTextBoxPrintCtrl1.Size = New System.Drawing.Size(100, 56)
        Me.RichTextBoxPrintCtrl1.TabIndex = 114
        Me.RichTextBoxPrintCtrl1.Text = ""
        '
        'txtresultadofolha
        '
        Me.txtresultadofolha.Location = New System.Drawing.Point(281, 314)
        Me.txtresultadofolha.Name = "txtresultadofolha"
        Me.txtresultadofolha.Size = New System.Drawing.Size(100, 51)
        Me.txtresultadofolha.TabIndex = 115
        Me.txtresultadofolha.Text = ""
        '
        'myRichTextBoxEx
        '
        Me.myRichTextBoxEx.Location = New System.Drawing.Point(439, 314)
        Me.myRichTextBoxEx.Name = "myRichTextBoxEx"
        Me.myRichTextBoxEx.Size = New System.Drawing.Size(100, 51)
        Me.myRichTextBoxEx.TabIndex = 116
        Me.myRichTextBoxEx.Text = ""
        '
        'chkEmail
        '
        Me.chkEmail.AutoSize = True
        Me.chkEmail.Location = New System.Drawing.Point(387, 325)
        Me.chkEmail.Name = "chkEmail"
        Me.chkEmail.Size = New System.Drawing.Size(51, 17)
        Me.chkEmail.TabIndex = 117
        Me.chkEmail.Text = "Email"
        Me.chkEmail.UseVisualStyleBackColor = True
        Me.chkEmail.Visible = False
        '
        'lblemail
        '
        Me.lblemail.BackColor = System.Drawing.Color.Transparent
        Me.lblemail.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblemail.ForeColor = System.Drawing.Color.Black
        Me.lblemail.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblemail.ImageKey = "(none)"
        Me.lblemail.Location = New System.Drawing.Point(574, 304)
        Me.lblemail.Name = "lblemail"
        Me.lblemail.Size = New System.Drawing.Size(178, 21)
        Me.lblemail.TabIndex = 118
        Me.lblemail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblemail.Visible = False
        '
        'Chart1
        '
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.Teal
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.DarkCyan
        ChartArea3.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea3)
        Legend3.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend3)
        Me.Chart1.Location = New System.Drawing.Point(476, 62)
        Me.Chart1.Name = "Chart1"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Series3.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Date
        Me.Chart1.Series.Add(Series3)
        Me.Chart1.Size = New System.Drawing.Size(370, 225)
        Me.Chart1.TabIndex = 119
        Me.Chart1.Text = "Chart1"
        '
        'chkSolicitaImpressora
        '
        Me.chkSolicitaImpressora.AutoSize = True
        Me.chkSolicitaImpressora.Location = New System.Drawing.Point(114, 353)
        Me.chkSolicitaImpressora.Name = "chkSolicitaImpressora"
        Me.chkSolicitaImpressora.Size = New System.Drawing.Size(123, 17)
        Me.chkSolicitaImpressora.TabIndex = 120
        Me.chkSolicitaImpressora.Text = "Confirmar impressora"
        Me.chkSolicitaImpressora.UseVisualStyleBackColor = True
        '
        'lblidclienteint
        '
        Me.lblidclienteint.BackColor = System.Drawing.Color.Transparent
        Me.lblidclienteint.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidclienteint.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidclienteint.ForeColor = System.Drawing.Color.Black
        Me.lblidclienteint.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidclienteint.ImageKey = "(none)"
        Me.lblidclienteint.Location = New System.Drawing.Point(504, 281)
        Me.lblidclienteint.Name = "lblidclienteint"
        Me.lblidclienteint.Size = New System.Drawing.Size(50, 21)
        Me.lblidclienteint.TabIndex = 121
        Me.lblidclienteint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidclienteint.Visible = False
        '
        'lblidadestr
        '
        Me.lblidadestr.BackColor = System.Drawing.Color.Transparent
        Me.lblidadestr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidadestr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidadestr.ForeColor = System.Drawing.Color.Black
        Me.lblidadestr.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidadestr.ImageKey = "(none)"
        Me.lblidadestr.Location = New System.Drawing.Point(560, 283)
        Me.lblidadestr.Name = "lblidadestr"
        Me.lblidadestr.Size = New System.Drawing.Size(50, 21)
        Me.lblidadestr.TabIndex = 122
        Me.lblidadestr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidadestr.Visible = False
        '
        'lbldatapedido
        '
        Me.lbldatapedido.BackColor = System.Drawing.Color.Transparent
        Me.lbldatapedido.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldatapedido.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldatapedido.ForeColor = System.Drawing.Color.Black
        Me.lbldatapedido.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lbldatapedido.ImageKey = "(none)"
        Me.lbldatapedido.Location = New System.Drawing.Point(616, 281)
        Me.lbldatapedido.Name = "lbldatapedido"
        Me.lbldatapedido.Size = New System.Drawing.Size(50, 21)
        Me.lbldatapedido.TabIndex = 123
        Me.lbldatapedido.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldatapedido.Visible = False
        '
        'chkNaoLiberados
        '
        Me.chkNaoLiberados.AutoSize = True
        Me.chkNaoLiberados.Location = New System.Drawing.Point(235, 325)
        Me.chkNaoLiberados.Name = "chkNaoLiberados"
        Me.chkNaoLiberados.Size = New System.Drawing.Size(91, 17)
        Me.chkNaoLiberados.TabIndex = 124
        Me.chkNaoLiberados.Text = "Não liberados"
        Me.chkNaoLiberados.UseVisualStyleBackColor = True
        Me.chkNaoLiberados.Visible = False
        '
        'chkArquivar
        '
        Me.chkArquivar.AutoSize = True
        Me.chkArquivar.Location = New System.Drawing.Point(235, 348)
        Me.chkArquivar.Name = "chkArquivar"
        Me.chkArquivar.Size = New System.Drawing.Size(65, 17)
        Me.chkArquivar.TabIndex = 125
        Me.chkArquivar.Text = "Arquivar"
        Me.chkArquivar.UseVisualStyleBackColor = True
        Me.chkArquivar.Visible = False
        '
        'chkNaoMostrarMsg
        '
        Me.chkNaoMostrarMsg.AutoSize = True
        Me.chkNaoMostrarMsg.Location = New System.Drawing.Point(548, 325)
        Me.chkNaoMostrarMsg.Name = "chkNaoMostrarMsg"
        Me.chkNaoMostrarMsg.Size = New System.Drawing.Size(142, 17)
        Me.chkNaoMostrarMsg.TabIndex = 126
        Me.chkNaoMostrarMsg.Text = "Não Mostrar Mensagens"
        Me.chkNaoMostrarMsg.UseVisualStyleBackColor = True
        Me.chkNaoMostrarMsg.Visible = False
        '
        'chkSomenteParciais
        '
        Me.chkSomenteParciais.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSomenteParciais.AutoSize = True
        Me.chkSomenteParciais.Location = New System.Drawing.Point(548, 305)
        Me.chkSomenteParciais.Name = "chkSomenteParciais"
        Me.chkSomenteParciais.Size = New System.Drawing.Size(158, 17)
        Me.chkSomenteParciais.TabIndex = 147
        Me.chkSomenteParciais.Text = "Somente resultados parciais"
        Me.chkSomenteParciais.UseVisualStyleBackColor = True
        Me.chkSomenteParciais.Visible = False
        '
        'frmImpLaudos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(905, 382)
        Me.Controls.Add(Me.chkSomenteParciais)
        Me.Controls.Add(Me.chkNaoMostrarMsg)
        Me.Controls.Add(Me.chkArquivar)
        Me.Controls.Add(Me.chkNaoLiberados)
        Me.Controls.Add(Me.lbldatapedido)
        Me.Controls.Add(Me.lblidadestr)
        Me.Controls.Add(Me.lblidclienteint)
        Me.Controls.Add(Me.chkSolicitaImpressora)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.lblemail)
        Me.Controls.Add(Me.chkEmail)
        Me.Controls.Add(Me.myRichTextBoxEx)
        Me.Controls.Add(Me.txtresultadofolha)
        Me.Controls.Add(Me.RichTextBoxPrintCtrl1)
        Me.Controls.Add(Me.chkInternet)
        Me.Controls.Add(Me.btnImprimir)
        Me.Controls.Add(Me.lblusuarioliberacao)
        Me.Controls.Add(Me.lblidpedidoexamelaudoresultado)
        Me.Controls.Add(Me.lblidexamelaudo)
        Me.Controls.Add(Me.lblIdPedidoExame)
        Me.Controls.Add(Me.lblidpedidoexamelaudo)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.dlgVisualiza)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmImpLaudos"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impressão de Laudos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblidpedido As System.Windows.Forms.Label
    Friend WithEvents lblIdPedidoExame As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

    Friend WithEvents lblidrequisitante As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblidcliente As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

    Friend WithEvents dlgVisualiza As System.Windows.Forms.PrintPreviewControl


End Class
