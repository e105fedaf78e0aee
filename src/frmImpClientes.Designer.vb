<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImpClientes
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.picQrCode = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblidetiqueta = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtqtd = New System.Windows.Forms.TextBox()
        Me.txtColunaInicial = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtLinhaInicial = New System.Windows.Forms.TextBox()
        Me.chkImpressora = New System.Windows.Forms.CheckBox()
        Me.chkEmail = New System.Windows.Forms.CheckBox()
        Me.picBarras = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboItens = New System.Windows.Forms.ComboBox()
        Me.lblCodBarra = New System.Windows.Forms.Label()
        Me.lblNumero = New System.Windows.Forms.Label()
        Me.lblidcliente = New System.Windows.Forms.Label()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.cboimpressoraetiqueta = New System.Windows.Forms.ComboBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.picQrCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.picBarras, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboimpressoraetiqueta)
        Me.GroupBox1.Controls.Add(Me.Label103)
        Me.GroupBox1.Controls.Add(Me.picQrCode)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.chkImpressora)
        Me.GroupBox1.Controls.Add(Me.chkEmail)
        Me.GroupBox1.Controls.Add(Me.picBarras)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboItens)
        Me.GroupBox1.Controls.Add(Me.lblCodBarra)
        Me.GroupBox1.Controls.Add(Me.lblNumero)
        Me.GroupBox1.Controls.Add(Me.lblidcliente)
        Me.GroupBox1.Controls.Add(Me.btnSair)
        Me.GroupBox1.Controls.Add(Me.cmdImprimir)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(390, 244)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'picQrCode
        '
        Me.picQrCode.Location = New System.Drawing.Point(171, 84)
        Me.picQrCode.Name = "picQrCode"
        Me.picQrCode.Size = New System.Drawing.Size(48, 31)
        Me.picQrCode.TabIndex = 188
        Me.picQrCode.TabStop = False
        Me.picQrCode.Visible = False
        Me.picQrCode.WaitOnLoad = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblidetiqueta)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.txtqtd)
        Me.GroupBox2.Controls.Add(Me.txtColunaInicial)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.txtLinhaInicial)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 63)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(378, 63)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'lblidetiqueta
        '
        Me.lblidetiqueta.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblidetiqueta.Location = New System.Drawing.Point(176, 20)
        Me.lblidetiqueta.Name = "lblidetiqueta"
        Me.lblidetiqueta.Size = New System.Drawing.Size(27, 23)
        Me.lblidetiqueta.TabIndex = 195
        Me.lblidetiqueta.Text = "0"
        Me.lblidetiqueta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblidetiqueta.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(298, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 193
        Me.Label9.Text = "Coluna"
        '
        'txtqtd
        '
        Me.txtqtd.Location = New System.Drawing.Point(6, 32)
        Me.txtqtd.Name = "txtqtd"
        Me.txtqtd.Size = New System.Drawing.Size(51, 20)
        Me.txtqtd.TabIndex = 189
        Me.txtqtd.Text = "1"
        '
        'txtColunaInicial
        '
        Me.txtColunaInicial.Location = New System.Drawing.Point(342, 32)
        Me.txtColunaInicial.Name = "txtColunaInicial"
        Me.txtColunaInicial.Size = New System.Drawing.Size(30, 20)
        Me.txtColunaInicial.TabIndex = 194
        Me.txtColunaInicial.Text = "1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 188
        Me.Label6.Text = "Qtd. etiquetas:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(226, 35)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(33, 13)
        Me.Label8.TabIndex = 191
        Me.Label8.Text = "Linha"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(226, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 13)
        Me.Label7.TabIndex = 190
        Me.Label7.Text = "Iniciar na:"
        '
        'txtLinhaInicial
        '
        Me.txtLinhaInicial.Location = New System.Drawing.Point(262, 32)
        Me.txtLinhaInicial.Name = "txtLinhaInicial"
        Me.txtLinhaInicial.Size = New System.Drawing.Size(30, 20)
        Me.txtLinhaInicial.TabIndex = 192
        Me.txtLinhaInicial.Text = "1"
        '
        'chkImpressora
        '
        Me.chkImpressora.AutoSize = True
        Me.chkImpressora.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.chkImpressora.Location = New System.Drawing.Point(79, 201)
        Me.chkImpressora.Name = "chkImpressora"
        Me.chkImpressora.Size = New System.Drawing.Size(131, 17)
        Me.chkImpressora.TabIndex = 186
        Me.chkImpressora.Text = "Direto para impressora"
        Me.chkImpressora.UseVisualStyleBackColor = False
        '
        'chkEmail
        '
        Me.chkEmail.AutoSize = True
        Me.chkEmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.chkEmail.Location = New System.Drawing.Point(218, 224)
        Me.chkEmail.Name = "chkEmail"
        Me.chkEmail.Size = New System.Drawing.Size(51, 17)
        Me.chkEmail.TabIndex = 187
        Me.chkEmail.Text = "Email"
        Me.chkEmail.UseVisualStyleBackColor = False
        Me.chkEmail.Visible = False
        '
        'picBarras
        '
        Me.picBarras.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picBarras.Location = New System.Drawing.Point(232, 143)
        Me.picBarras.Name = "picBarras"
        Me.picBarras.Size = New System.Drawing.Size(146, 39)
        Me.picBarras.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picBarras.TabIndex = 184
        Me.picBarras.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Escolha o item a ser impresso:"
        '
        'cboItens
        '
        Me.cboItens.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboItens.FormattingEnabled = True
        Me.cboItens.Items.AddRange(New Object() {"Carteirinha do Cliente"})
        Me.cboItens.Location = New System.Drawing.Point(6, 36)
        Me.cboItens.Name = "cboItens"
        Me.cboItens.Size = New System.Drawing.Size(378, 21)
        Me.cboItens.TabIndex = 11
        '
        'lblCodBarra
        '
        Me.lblCodBarra.Location = New System.Drawing.Point(172, 9)
        Me.lblCodBarra.Name = "lblCodBarra"
        Me.lblCodBarra.Size = New System.Drawing.Size(123, 17)
        Me.lblCodBarra.TabIndex = 6
        Me.lblCodBarra.Text = "Label1"
        Me.lblCodBarra.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblCodBarra.Visible = False
        '
        'lblNumero
        '
        Me.lblNumero.ForeColor = System.Drawing.SystemColors.GrayText
        Me.lblNumero.Location = New System.Drawing.Point(256, 9)
        Me.lblNumero.Name = "lblNumero"
        Me.lblNumero.Size = New System.Drawing.Size(75, 14)
        Me.lblNumero.TabIndex = 7
        Me.lblNumero.Text = "12345678"
        Me.lblNumero.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblNumero.Visible = False
        '
        'lblidcliente
        '
        Me.lblidcliente.BackColor = System.Drawing.Color.Transparent
        Me.lblidcliente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidcliente.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcliente.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidcliente.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidcliente.ImageKey = "(none)"
        Me.lblidcliente.Location = New System.Drawing.Point(313, 9)
        Me.lblidcliente.Name = "lblidcliente"
        Me.lblidcliente.Size = New System.Drawing.Size(31, 11)
        Me.lblidcliente.TabIndex = 8
        Me.lblidcliente.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidcliente.Visible = False
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(335, 188)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(49, 40)
        Me.btnSair.TabIndex = 10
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
        Me.cmdImprimir.Location = New System.Drawing.Point(3, 188)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Size = New System.Drawing.Size(49, 40)
        Me.cmdImprimir.TabIndex = 9
        Me.cmdImprimir.TabStop = False
        Me.cmdImprimir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdImprimir.UseVisualStyleBackColor = True
        '
        'cboimpressoraetiqueta
        '
        Me.cboimpressoraetiqueta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboimpressoraetiqueta.FormattingEnabled = True
        Me.cboimpressoraetiqueta.Location = New System.Drawing.Point(12, 152)
        Me.cboimpressoraetiqueta.Name = "cboimpressoraetiqueta"
        Me.cboimpressoraetiqueta.Size = New System.Drawing.Size(214, 21)
        Me.cboimpressoraetiqueta.TabIndex = 190
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(9, 136)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(98, 13)
        Me.Label103.TabIndex = 189
        Me.Label103.Text = "Impressora destino:"
        '
        'frmImpClientes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(408, 262)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImpClientes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Impressão do cadastro de clientes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.picQrCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.picBarras, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCodBarra As System.Windows.Forms.Label
    Friend WithEvents lblNumero As System.Windows.Forms.Label
    Friend WithEvents lblidcliente As System.Windows.Forms.Label
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents cmdImprimir As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboItens As System.Windows.Forms.ComboBox
    Friend WithEvents picBarras As System.Windows.Forms.PictureBox
    Friend WithEvents chkImpressora As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmail As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtqtd As System.Windows.Forms.TextBox
    Friend WithEvents txtColunaInicial As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtLinhaInicial As System.Windows.Forms.TextBox
    Friend WithEvents lblidetiqueta As System.Windows.Forms.Label
    Friend WithEvents picQrCode As System.Windows.Forms.PictureBox
    Friend WithEvents cboimpressoraetiqueta As System.Windows.Forms.ComboBox
    Friend WithEvents Label103 As System.Windows.Forms.Label
End Class
