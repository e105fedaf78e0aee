Partial Class frmLiberacao
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLiberacao))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblidpedido = New System.Windows.Forms.Label()
        Me.lblhorarioliberacao = New System.Windows.Forms.Label()
        Me.lbldataliberacao = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblnomeusuarioliberacao = New System.Windows.Forms.Label()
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
        Me.dlgVisualiza = New System.Windows.Forms.PrintPreviewControl()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnAssinar = New System.Windows.Forms.Button()
        Me.btnImprimir = New System.Windows.Forms.Button()
        Me.btnRemoverAss = New System.Windows.Forms.Button()
        Me.lblidpedidoexamelaudoresultado = New System.Windows.Forms.Label()
        Me.lblidexamelaudo = New System.Windows.Forms.Label()
        Me.lblidpedidoexamelaudo = New System.Windows.Forms.Label()
        Me.lblusuarioliberacao = New System.Windows.Forms.Label()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.RichTextBoxPrintCtrl1 = New RichTextBoxPrintCtrl.RichTextBoxPrintCtrl.RichTextBoxPrintCtrl()
        Me.myRichTextBoxEx = New RichTextBoxEx.RichTextBoxEx()
        Me.txtresultadofolha = New System.Windows.Forms.RichTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.lblidpedido)
        Me.GroupBox1.Controls.Add(Me.lblhorarioliberacao)
        Me.GroupBox1.Controls.Add(Me.lbldataliberacao)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.lblnomeusuarioliberacao)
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
        Me.GroupBox1.Location = New System.Drawing.Point(7, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(996, 97)
        Me.GroupBox1.TabIndex = 1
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
        'lblhorarioliberacao
        '
        Me.lblhorarioliberacao.BackColor = System.Drawing.Color.Transparent
        Me.lblhorarioliberacao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblhorarioliberacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhorarioliberacao.ForeColor = System.Drawing.Color.Black
        Me.lblhorarioliberacao.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblhorarioliberacao.ImageKey = "(none)"
        Me.lblhorarioliberacao.Location = New System.Drawing.Point(666, 69)
        Me.lblhorarioliberacao.Name = "lblhorarioliberacao"
        Me.lblhorarioliberacao.Size = New System.Drawing.Size(75, 21)
        Me.lblhorarioliberacao.TabIndex = 37
        Me.lblhorarioliberacao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldataliberacao
        '
        Me.lbldataliberacao.BackColor = System.Drawing.Color.Transparent
        Me.lbldataliberacao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldataliberacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldataliberacao.ForeColor = System.Drawing.Color.Black
        Me.lbldataliberacao.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lbldataliberacao.ImageKey = "(none)"
        Me.lbldataliberacao.Location = New System.Drawing.Point(569, 69)
        Me.lbldataliberacao.Name = "lbldataliberacao"
        Me.lbldataliberacao.Size = New System.Drawing.Size(91, 21)
        Me.lbldataliberacao.TabIndex = 36
        Me.lbldataliberacao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(493, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(25, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Em:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(4, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Liberado por:"
        '
        'lblnomeusuarioliberacao
        '
        Me.lblnomeusuarioliberacao.BackColor = System.Drawing.Color.Transparent
        Me.lblnomeusuarioliberacao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblnomeusuarioliberacao.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnomeusuarioliberacao.ForeColor = System.Drawing.Color.Black
        Me.lblnomeusuarioliberacao.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblnomeusuarioliberacao.ImageKey = "(none)"
        Me.lblnomeusuarioliberacao.Location = New System.Drawing.Point(79, 69)
        Me.lblnomeusuarioliberacao.Name = "lblnomeusuarioliberacao"
        Me.lblnomeusuarioliberacao.Size = New System.Drawing.Size(410, 21)
        Me.lblnomeusuarioliberacao.TabIndex = 33
        Me.lblnomeusuarioliberacao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDescMaterial
        '
        Me.lblDescMaterial.BackColor = System.Drawing.Color.Transparent
        Me.lblDescMaterial.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDescMaterial.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescMaterial.ForeColor = System.Drawing.Color.Black
        Me.lblDescMaterial.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblDescMaterial.ImageKey = "(none)"
        Me.lblDescMaterial.Location = New System.Drawing.Point(569, 41)
        Me.lblDescMaterial.Name = "lblDescMaterial"
        Me.lblDescMaterial.Size = New System.Drawing.Size(298, 21)
        Me.lblDescMaterial.TabIndex = 31
        Me.lblDescMaterial.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(493, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(47, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Material:"
        '
        'lblDescExame
        '
        Me.lblDescExame.BackColor = System.Drawing.Color.Transparent
        Me.lblDescExame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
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
        Me.lblIdPedidoExame.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIdPedidoExame.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdPedidoExame.ForeColor = System.Drawing.Color.Black
        Me.lblIdPedidoExame.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblIdPedidoExame.ImageKey = "(none)"
        Me.lblIdPedidoExame.Location = New System.Drawing.Point(817, 68)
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
        Me.lblidrequisitante.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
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
        'dlgVisualiza
        '
        Me.dlgVisualiza.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dlgVisualiza.AutoZoom = False
        Me.dlgVisualiza.Location = New System.Drawing.Point(7, 109)
        Me.dlgVisualiza.Margin = New System.Windows.Forms.Padding(3, 2, 2, 2)
        Me.dlgVisualiza.Name = "dlgVisualiza"
        Me.dlgVisualiza.Size = New System.Drawing.Size(996, 403)
        Me.dlgVisualiza.TabIndex = 3
        Me.dlgVisualiza.TabStop = False
        Me.dlgVisualiza.Zoom = 1.0R
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.btnAssinar)
        Me.GroupBox2.Controls.Add(Me.btnImprimir)
        Me.GroupBox2.Controls.Add(Me.btnRemoverAss)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 522)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(473, 56)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        '
        'btnAssinar
        '
        Me.btnAssinar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnAssinar.FlatAppearance.BorderSize = 0
        Me.btnAssinar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAssinar.Image = My.Resources.Resources.assinar_48x481
        Me.btnAssinar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAssinar.Location = New System.Drawing.Point(6, 10)
        Me.btnAssinar.Name = "btnAssinar"
        Me.btnAssinar.Size = New System.Drawing.Size(95, 40)
        Me.btnAssinar.TabIndex = 1
        Me.btnAssinar.Text = "&Liberar"
        Me.btnAssinar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAssinar.UseVisualStyleBackColor = True
        '
        'btnImprimir
        '
        Me.btnImprimir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnImprimir.FlatAppearance.BorderSize = 0
        Me.btnImprimir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnImprimir.Image = My.Resources.Resources.imprimir_48x48
        Me.btnImprimir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnImprimir.Location = New System.Drawing.Point(242, 10)
        Me.btnImprimir.Name = "btnImprimir"
        Me.btnImprimir.Size = New System.Drawing.Size(95, 40)
        Me.btnImprimir.TabIndex = 2
        Me.btnImprimir.TabStop = False
        Me.btnImprimir.Text = "&Imprimir"
        Me.btnImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnImprimir.UseVisualStyleBackColor = True
        '
        'btnRemoverAss
        '
        Me.btnRemoverAss.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnRemoverAss.FlatAppearance.BorderSize = 0
        Me.btnRemoverAss.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRemoverAss.Image = My.Resources.Resources.voltar_48x48
        Me.btnRemoverAss.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRemoverAss.Location = New System.Drawing.Point(117, 10)
        Me.btnRemoverAss.Name = "btnRemoverAss"
        Me.btnRemoverAss.Size = New System.Drawing.Size(101, 40)
        Me.btnRemoverAss.TabIndex = 3
        Me.btnRemoverAss.TabStop = False
        Me.btnRemoverAss.Text = "&Desfazer"
        Me.btnRemoverAss.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemoverAss.UseVisualStyleBackColor = True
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
        Me.lblidpedidoexamelaudoresultado.Location = New System.Drawing.Point(779, 545)
        Me.lblidpedidoexamelaudoresultado.Name = "lblidpedidoexamelaudoresultado"
        Me.lblidpedidoexamelaudoresultado.Size = New System.Drawing.Size(50, 21)
        Me.lblidpedidoexamelaudoresultado.TabIndex = 102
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
        Me.lblidexamelaudo.Location = New System.Drawing.Point(835, 545)
        Me.lblidexamelaudo.Name = "lblidexamelaudo"
        Me.lblidexamelaudo.Size = New System.Drawing.Size(50, 21)
        Me.lblidexamelaudo.TabIndex = 104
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
        Me.lblidpedidoexamelaudo.Location = New System.Drawing.Point(891, 545)
        Me.lblidpedidoexamelaudo.Name = "lblidpedidoexamelaudo"
        Me.lblidpedidoexamelaudo.Size = New System.Drawing.Size(50, 21)
        Me.lblidpedidoexamelaudo.TabIndex = 103
        Me.lblidpedidoexamelaudo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblidpedidoexamelaudo.Visible = False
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
        Me.lblusuarioliberacao.Location = New System.Drawing.Point(723, 545)
        Me.lblusuarioliberacao.Name = "lblusuarioliberacao"
        Me.lblusuarioliberacao.Size = New System.Drawing.Size(50, 21)
        Me.lblusuarioliberacao.TabIndex = 105
        Me.lblusuarioliberacao.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblusuarioliberacao.Visible = False
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(960, 532)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 6
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'RichTextBoxPrintCtrl1
        '
        Me.RichTextBoxPrintCtrl1.Location = New System.Drawing.Point(491, 517)
        Me.RichTextBoxPrintCtrl1.Name = "RichTextBoxPrintCtrl1"
        Me.RichTextBoxPrintCtrl1.Size = New System.Drawing.Size(100, 56)
        Me.RichTextBoxPrintCtrl1.TabIndex = 115
        Me.RichTextBoxPrintCtrl1.Text = ""
        Me.RichTextBoxPrintCtrl1.Visible = False
        '
        'myRichTextBoxEx
        '
        Me.myRichTextBoxEx.Location = New System.Drawing.Point(486, 521)
        Me.myRichTextBoxEx.Name = "myRichTextBoxEx"
        Me.myRichTextBoxEx.Size = New System.Drawing.Size(100, 51)
        Me.myRichTextBoxEx.TabIndex = 117
        Me.myRichTextBoxEx.Text = ""
        Me.myRichTextBoxEx.Visible = False
        '
        'txtresultadofolha
        '
        Me.txtresultadofolha.Location = New System.Drawing.Point(486, 527)
        Me.txtresultadofolha.Name = "txtresultadofolha"
        Me.txtresultadofolha.Size = New System.Drawing.Size(100, 51)
        Me.txtresultadofolha.TabIndex = 118
        Me.txtresultadofolha.Text = ""
        Me.txtresultadofolha.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Location = New System.Drawing.Point(487, 533)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(427, 48)
        Me.Label3.TabIndex = 119
        Me.Label3.Text = resources.GetString("Label3.Text")
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.Teal
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.DarkCyan
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(565, 297)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series1.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Date
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(438, 171)
        Me.Chart1.TabIndex = 120
        Me.Chart1.Text = "Chart1"
        Me.Chart1.Visible = False
        '
        'frmLiberacao
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1015, 584)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtresultadofolha)
        Me.Controls.Add(Me.myRichTextBoxEx)
        Me.Controls.Add(Me.RichTextBoxPrintCtrl1)
        Me.Controls.Add(Me.lblusuarioliberacao)
        Me.Controls.Add(Me.lblidpedidoexamelaudoresultado)
        Me.Controls.Add(Me.lblidexamelaudo)
        Me.Controls.Add(Me.lblidpedidoexamelaudo)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.dlgVisualiza)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Chart1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmLiberacao"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Liberação Eletrônica de Exames"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblDescMaterial As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblDescExame As System.Windows.Forms.Label
End Class
