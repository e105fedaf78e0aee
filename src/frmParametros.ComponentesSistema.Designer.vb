Partial Class frmParametros
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()


        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametros))
        Me.Label11.Size = New System.Drawing.Size(134, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "Tipo fat./convênio padrão:"
        Me.lblidpostocoletapadrao.BackColor = System.Drawing.Color.Transparent
        Me.lblidpostocoletapadrao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidpostocoletapadrao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidpostocoletapadrao.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidpostocoletapadrao.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidpostocoletapadrao.ImageKey = "(none)"
        Me.lblidpostocoletapadrao.Location = New System.Drawing.Point(264, 26)
        Me.lblidpostocoletapadrao.Name = "lblidpostocoletapadrao"
        Me.lblidpostocoletapadrao.Size = New System.Drawing.Size(31, 11)
        Me.lblidpostocoletapadrao.TabIndex = 8
        Me.lblidpostocoletapadrao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidpostocoletapadrao.Visible = False
        Me.cboidpostocoletapadrao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidpostocoletapadrao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidpostocoletapadrao.FormattingEnabled = True
        Me.cboidpostocoletapadrao.Location = New System.Drawing.Point(149, 163)
        Me.cboidpostocoletapadrao.Name = "cboidpostocoletapadrao"
        Me.cboidpostocoletapadrao.Size = New System.Drawing.Size(261, 21)
        Me.cboidpostocoletapadrao.Sorted = True
        Me.cboidpostocoletapadrao.TabIndex = 22
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 167)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(120, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Posto de coleta padrão:"
        Me.mskmultapadrao.Location = New System.Drawing.Point(149, 9)
        Me.mskmultapadrao.Name = "mskmultapadrao"
        Me.mskmultapadrao.Size = New System.Drawing.Size(90, 20)
        Me.mskmultapadrao.TabIndex = 1
        Me.mskmultapadrao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskmultapadrao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(6, 35)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(129, 13)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Juros de mora padrão R$:"
        Me.mskjurospadrao.Location = New System.Drawing.Point(149, 31)
        Me.mskjurospadrao.Name = "mskjurospadrao"
        Me.mskjurospadrao.Size = New System.Drawing.Size(90, 20)
        Me.mskjurospadrao.TabIndex = 3
        Me.mskjurospadrao.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskjurospadrao.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 13)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(139, 13)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Multa padrão por atraso R$:"
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 101)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(134, 13)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "Horário entrega resultados:"
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(324, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(86, 73)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 178
        Me.PictureBox1.TabStop = False
        Me.TabPage3.Controls.Add(Me.TabControl3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(952, 379)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Dados do Sistema"
        Me.TabPage3.UseVisualStyleBackColor = True
        Me.TabControl3.Controls.Add(Me.TabPage9)
        Me.TabControl3.Controls.Add(Me.TabPage7)
        Me.TabControl3.Location = New System.Drawing.Point(3, 9)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(946, 359)
        Me.TabControl3.TabIndex = 194
        Me.TabPage9.Controls.Add(Me.txtpastaexportacao)
        Me.TabPage9.Controls.Add(Me.Label163)
        Me.TabPage9.Controls.Add(Me.lblHabilitarSMS)
        Me.TabPage9.Controls.Add(Me.Label160)
        Me.TabPage9.Controls.Add(Me.lblHabilitarVet)
        Me.TabPage9.Controls.Add(Me.Label146)
        Me.TabPage9.Controls.Add(Me.Label147)
        Me.TabPage9.Controls.Add(Me.Label143)
        Me.TabPage9.Controls.Add(Me.gbPsw)
        Me.TabPage9.Controls.Add(Me.btnShowPsw)
        Me.TabPage9.Controls.Add(Me.txtversaobanco)
        Me.TabPage9.Controls.Add(Me.Button3)
        Me.TabPage9.Controls.Add(Me.txtchaveproduto)
        Me.TabPage9.Controls.Add(Me.txtpastautilbackup)
        Me.TabPage9.Controls.Add(Me.Label58)
        Me.TabPage9.Controls.Add(Me.Label21)
        Me.TabPage9.Controls.Add(Me.Label35)
        Me.TabPage9.Controls.Add(Me.Label36)
        Me.TabPage9.Controls.Add(Me.Label81)
        Me.TabPage9.Controls.Add(Me.lblqtdsw)
        Me.TabPage9.Controls.Add(Me.cbosysperf)
        Me.TabPage9.Controls.Add(Me.lblvalidade)
        Me.TabPage9.Controls.Add(Me.Label73)
        Me.TabPage9.Controls.Add(Me.txtversaosistema)
        Me.TabPage9.Controls.Add(Me.Label72)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(938, 333)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "Geral"
        Me.TabPage9.UseVisualStyleBackColor = True
        Me.txtpastaexportacao.Location = New System.Drawing.Point(13, 239)
        Me.txtpastaexportacao.MaxLength = 250
        Me.txtpastaexportacao.Name = "txtpastaexportacao"
        Me.txtpastaexportacao.Size = New System.Drawing.Size(634, 20)
        Me.txtpastaexportacao.TabIndex = 214
        Me.txtpastaexportacao.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtpastaexportacao, "Define a pasta onde os arquivos de resultados serão guardados (arquivamento, e-mai" &
        "l ou resultado internet)")
        Me.Label163.AutoSize = True
        Me.Label163.Location = New System.Drawing.Point(10, 224)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(361, 13)
        Me.Label163.TabIndex = 213
        Me.Label163.Text = "Pasta para arquivos PDF com resultados (e-mail, internet ou arquivamento):"
        Me.lblHabilitarSMS.BackColor = System.Drawing.Color.Transparent
        Me.lblHabilitarSMS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHabilitarSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHabilitarSMS.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblHabilitarSMS.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblHabilitarSMS.ImageKey = "(none)"
        Me.lblHabilitarSMS.Location = New System.Drawing.Point(231, 152)
        Me.lblHabilitarSMS.Name = "lblHabilitarSMS"
        Me.lblHabilitarSMS.Size = New System.Drawing.Size(100, 20)
        Me.lblHabilitarSMS.TabIndex = 212
        Me.lblHabilitarSMS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label160.AutoSize = True
        Me.Label160.Location = New System.Drawing.Point(94, 130)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(104, 13)
        Me.Label160.TabIndex = 210
        Me.Label160.Text = "Exames veterinários:"
        Me.lblHabilitarVet.BackColor = System.Drawing.Color.Transparent
        Me.lblHabilitarVet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHabilitarVet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblHabilitarVet.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblHabilitarVet.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblHabilitarVet.ImageKey = "(none)"
        Me.lblHabilitarVet.Location = New System.Drawing.Point(231, 126)
        Me.lblHabilitarVet.Name = "lblHabilitarVet"
        Me.lblHabilitarVet.Size = New System.Drawing.Size(100, 20)
        Me.lblHabilitarVet.TabIndex = 211
        Me.lblHabilitarVet.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label146.BackColor = System.Drawing.Color.Transparent
        Me.Label146.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label146.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label146.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label146.ImageKey = "(none)"
        Me.Label146.Location = New System.Drawing.Point(441, 161)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(110, 20)
        Me.Label146.TabIndex = 209
        Me.Label146.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label146.Visible = False
        Me.Label147.AutoSize = True
        Me.Label147.Location = New System.Drawing.Point(94, 156)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(120, 13)
        Me.Label147.TabIndex = 208
        Me.Label147.Text = "Envio de SMS via APIs:"
        Me.Label143.AutoSize = True
        Me.Label143.Location = New System.Drawing.Point(12, 112)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(204, 13)
        Me.Label143.TabIndex = 203
        Me.Label143.Text = "Licenças para funcionalidades adicionais:"
        Me.gbPsw.Controls.Add(Me.Label135)
        Me.gbPsw.Controls.Add(Me.labelServidor)
        Me.gbPsw.Controls.Add(Me.labelSenha)
        Me.gbPsw.Controls.Add(Me.Label138)
        Me.gbPsw.Controls.Add(Me.lblpsw)
        Me.gbPsw.Controls.Add(Me.Label137)
        Me.gbPsw.Controls.Add(Me.labelusuario)
        Me.gbPsw.Controls.Add(Me.labelporta)
        Me.gbPsw.Location = New System.Drawing.Point(557, 72)
        Me.gbPsw.Name = "gbPsw"
        Me.gbPsw.Size = New System.Drawing.Size(200, 116)
        Me.gbPsw.TabIndex = 202
        Me.gbPsw.TabStop = False
        Me.gbPsw.Text = "[ Dados do SGBD ]"
        Me.gbPsw.Visible = False
        Me.Label135.AutoSize = True
        Me.Label135.Location = New System.Drawing.Point(15, 23)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(49, 13)
        Me.Label135.TabIndex = 201
        Me.Label135.Text = "Servidor:"
        Me.labelServidor.BackColor = System.Drawing.Color.Transparent
        Me.labelServidor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labelServidor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelServidor.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.labelServidor.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.labelServidor.ImageKey = "(none)"
        Me.labelServidor.Location = New System.Drawing.Point(67, 19)
        Me.labelServidor.Name = "labelServidor"
        Me.labelServidor.Size = New System.Drawing.Size(127, 20)
        Me.labelServidor.TabIndex = 202
        Me.labelServidor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.labelSenha.BackColor = System.Drawing.Color.Transparent
        Me.labelSenha.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labelSenha.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelSenha.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.labelSenha.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.labelSenha.ImageKey = "(none)"
        Me.labelSenha.Location = New System.Drawing.Point(67, 83)
        Me.labelSenha.Name = "labelSenha"
        Me.labelSenha.Size = New System.Drawing.Size(127, 20)
        Me.labelSenha.TabIndex = 200
        Me.labelSenha.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label138.AutoSize = True
        Me.Label138.Location = New System.Drawing.Point(26, 45)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(35, 13)
        Me.Label138.TabIndex = 195
        Me.Label138.Text = "Porta:"
        Me.lblpsw.AutoSize = True
        Me.lblpsw.Location = New System.Drawing.Point(15, 87)
        Me.lblpsw.Name = "lblpsw"
        Me.lblpsw.Size = New System.Drawing.Size(41, 13)
        Me.lblpsw.TabIndex = 199
        Me.lblpsw.Text = "Senha:"
        Me.Label137.AutoSize = True
        Me.Label137.Location = New System.Drawing.Point(15, 67)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(46, 13)
        Me.Label137.TabIndex = 197
        Me.Label137.Text = "Usuário:"
        Me.labelusuario.BackColor = System.Drawing.Color.Transparent
        Me.labelusuario.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labelusuario.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelusuario.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.labelusuario.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.labelusuario.ImageKey = "(none)"
        Me.labelusuario.Location = New System.Drawing.Point(67, 63)
        Me.labelusuario.Name = "labelusuario"
        Me.labelusuario.Size = New System.Drawing.Size(127, 20)
        Me.labelusuario.TabIndex = 198
        Me.labelusuario.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.labelporta.BackColor = System.Drawing.Color.Transparent
        Me.labelporta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.labelporta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelporta.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.labelporta.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.labelporta.ImageKey = "(none)"
        Me.labelporta.Location = New System.Drawing.Point(67, 41)
        Me.labelporta.Name = "labelporta"
        Me.labelporta.Size = New System.Drawing.Size(46, 20)
        Me.labelporta.TabIndex = 196
        Me.labelporta.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowPsw.Image = My.Resources.Resources.icons8_Eye_24
        Me.btnShowPsw.Location = New System.Drawing.Point(487, 64)
        Me.btnShowPsw.Name = "btnShowPsw"
        Me.btnShowPsw.Size = New System.Drawing.Size(31, 29)
        Me.btnShowPsw.TabIndex = 195
        Me.btnShowPsw.TabStop = False
        Me.ToolTip1.SetToolTip(Me.btnShowPsw, "Mostrar senha do banco de dados:")
        Me.btnShowPsw.UseVisualStyleBackColor = True
        Me.txtversaobanco.Enabled = False
        Me.txtversaobanco.Location = New System.Drawing.Point(119, 68)
        Me.txtversaobanco.Name = "txtversaobanco"
        Me.txtversaobanco.Size = New System.Drawing.Size(120, 20)
        Me.txtversaobanco.TabIndex = 12
        Me.Button3.Location = New System.Drawing.Point(653, 6)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(136, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Informar nova"
        Me.Button3.UseVisualStyleBackColor = True
        Me.txtchaveproduto.Location = New System.Drawing.Point(119, 8)
        Me.txtchaveproduto.MaxLength = 255
        Me.txtchaveproduto.Name = "txtchaveproduto"
        Me.txtchaveproduto.Size = New System.Drawing.Size(528, 20)
        Me.txtchaveproduto.TabIndex = 1
        Me.txtpastautilbackup.Location = New System.Drawing.Point(13, 284)
        Me.txtpastautilbackup.MaxLength = 250
        Me.txtpastautilbackup.Name = "txtpastautilbackup"
        Me.txtpastautilbackup.Size = New System.Drawing.Size(634, 20)
        Me.txtpastautilbackup.TabIndex = 1
        Me.txtpastautilbackup.TabStop = False
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(10, 11)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(102, 13)
        Me.Label58.TabIndex = 0
        Me.Label58.Text = "Licença do produto:"
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(10, 269)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(210, 13)
        Me.Label21.TabIndex = 0
        Me.Label21.Text = "Pasta ""bin"" do MariaDB/MySql (Windows):"
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(484, 42)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(92, 13)
        Me.Label35.TabIndex = 13
        Me.Label35.Text = "Qtd. de Estações:"
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(439, 117)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(82, 13)
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "Data expiração:"
        Me.Label36.Visible = False
        Me.Label81.AutoSize = True
        Me.Label81.Location = New System.Drawing.Point(258, 42)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(73, 13)
        Me.Label81.TabIndex = 7
        Me.Label81.Text = "Perfil Sistema:"
        Me.lblqtdsw.BackColor = System.Drawing.Color.Transparent
        Me.lblqtdsw.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblqtdsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblqtdsw.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblqtdsw.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblqtdsw.ImageKey = "(none)"
        Me.lblqtdsw.Location = New System.Drawing.Point(593, 38)
        Me.lblqtdsw.Name = "lblqtdsw"
        Me.lblqtdsw.Size = New System.Drawing.Size(31, 20)
        Me.lblqtdsw.TabIndex = 14
        Me.lblqtdsw.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cbosysperf.Enabled = False
        Me.cbosysperf.FormattingEnabled = True
        Me.cbosysperf.Items.AddRange(New Object() {"0 - Single", "1 - Pro"})
        Me.cbosysperf.Location = New System.Drawing.Point(346, 38)
        Me.cbosysperf.Name = "cbosysperf"
        Me.cbosysperf.Size = New System.Drawing.Size(120, 21)
        Me.cbosysperf.TabIndex = 6
        Me.lblvalidade.BackColor = System.Drawing.Color.Transparent
        Me.lblvalidade.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblvalidade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvalidade.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblvalidade.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblvalidade.ImageKey = "(none)"
        Me.lblvalidade.Location = New System.Drawing.Point(119, 38)
        Me.lblvalidade.Name = "lblvalidade"
        Me.lblvalidade.Size = New System.Drawing.Size(120, 20)
        Me.lblvalidade.TabIndex = 4
        Me.lblvalidade.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label73.AutoSize = True
        Me.Label73.Location = New System.Drawing.Point(10, 72)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(94, 13)
        Me.Label73.TabIndex = 11
        Me.Label73.Text = "Ver. banco dados:"
        Me.txtversaosistema.Enabled = False
        Me.txtversaosistema.Location = New System.Drawing.Point(346, 68)
        Me.txtversaosistema.Name = "txtversaosistema"
        Me.txtversaosistema.Size = New System.Drawing.Size(120, 20)
        Me.txtversaosistema.TabIndex = 10
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(250, 72)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(90, 13)
        Me.Label72.TabIndex = 9
        Me.Label72.Text = "Versão programa:"
        Me.TabPage7.Controls.Add(Me.TabControl4)
        Me.TabPage7.Controls.Add(Me.cboimpressoraetiqueta)
        Me.TabPage7.Controls.Add(Me.lblidetiqueta)
        Me.TabPage7.Controls.Add(Me.Label103)
        Me.TabPage7.Controls.Add(Me.cboidetiqueta)
        Me.TabPage7.Controls.Add(Me.Label104)
        Me.TabPage7.Controls.Add(Me.cboSaidaPadrao)
        Me.TabPage7.Controls.Add(Me.cboMostrarCod)
        Me.TabPage7.Controls.Add(Me.Label94)
        Me.TabPage7.Controls.Add(Me.cboLarguraCupom)
        Me.TabPage7.Controls.Add(Me.Label96)
        Me.TabPage7.Controls.Add(Me.Label95)
        Me.TabPage7.Controls.Add(Me.Label93)
        Me.TabPage7.Controls.Add(Me.Label92)
        Me.TabPage7.Controls.Add(Me.Label153)
        Me.TabPage7.Controls.Add(Me.cboPdf)
        Me.TabPage7.Controls.Add(Me.Label82)
        Me.TabPage7.Controls.Add(Me.cboImpCupom)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(938, 333)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "Impressão"
        Me.TabPage7.UseVisualStyleBackColor = True
        Me.TabControl4.Controls.Add(Me.TabPage10)
        Me.TabControl4.Controls.Add(Me.TabPage11)
        Me.TabControl4.Controls.Add(Me.TabPage12)
        Me.TabControl4.Location = New System.Drawing.Point(8, 37)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(512, 293)
        Me.TabControl4.TabIndex = 220
        Me.TabPage10.Controls.Add(Me.chkimprimircns)
        Me.TabPage10.Controls.Add(Me.chkusarfontepadraonomexame)
        Me.TabPage10.Controls.Add(Me.chkImprimirLiberacao)
        Me.TabPage10.Controls.Add(Me.cboOrdemImpressaoExames)
        Me.TabPage10.Controls.Add(Me.Label90)
        Me.TabPage10.Controls.Add(Me.cboIdetiquetapadrao)
        Me.TabPage10.Controls.Add(Me.Label105)
        Me.TabPage10.Controls.Add(Me.Label27)
        Me.TabPage10.Controls.Add(Me.Label29)
        Me.TabPage10.Controls.Add(Me.Button1)
        Me.TabPage10.Controls.Add(Me.Label37)
        Me.TabPage10.Controls.Add(Me.Label34)
        Me.TabPage10.Controls.Add(Me.Label33)
        Me.TabPage10.Controls.Add(Me.Label32)
        Me.TabPage10.Controls.Add(Me.mskInferior)
        Me.TabPage10.Controls.Add(Me.mskDireita)
        Me.TabPage10.Controls.Add(Me.mskEsquerda)
        Me.TabPage10.Controls.Add(Me.mskTopo)
        Me.TabPage10.Controls.Add(Me.Label31)
        Me.TabPage10.Controls.Add(Me.Label30)
        Me.TabPage10.Controls.Add(Me.Label28)
        Me.TabPage10.Controls.Add(Me.Label99)
        Me.TabPage10.Controls.Add(Me.msktamfontassinatura)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(504, 267)
        Me.TabPage10.TabIndex = 0
        Me.TabPage10.Text = "Laudos"
        Me.TabPage10.UseVisualStyleBackColor = True
        Me.chkusarfontepadraonomexame.AutoSize = True
        Me.chkusarfontepadraonomexame.Location = New System.Drawing.Point(19, 224)
        Me.chkusarfontepadraonomexame.Name = "chkusarfontepadraonomexame"
        Me.chkusarfontepadraonomexame.Size = New System.Drawing.Size(269, 17)
        Me.chkusarfontepadraonomexame.TabIndex = 217
        Me.chkusarfontepadraonomexame.TabStop = False
        Me.chkusarfontepadraonomexame.Text = "Usar fonte padrão na impressão do nome do exame"
        Me.ToolTip1.SetToolTip(Me.chkusarfontepadraonomexame, "Deixe desmarcado caso queira que o sistema use a fonte definida em cada leiaute p" &
        "ara impressão do nome do exame")
        Me.chkusarfontepadraonomexame.UseVisualStyleBackColor = True
        Me.chkImprimirLiberacao.AutoSize = True
        Me.chkImprimirLiberacao.Location = New System.Drawing.Point(19, 202)
        Me.chkImprimirLiberacao.Name = "chkImprimirLiberacao"
        Me.chkImprimirLiberacao.Size = New System.Drawing.Size(317, 17)
        Me.chkImprimirLiberacao.TabIndex = 216
        Me.chkImprimirLiberacao.TabStop = False
        Me.chkImprimirLiberacao.Text = "Imprimir data/horário liberação do exame abaixo da assinatura"
        Me.chkImprimirLiberacao.UseVisualStyleBackColor = True
        Me.cboOrdemImpressaoExames.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboOrdemImpressaoExames.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboOrdemImpressaoExames.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrdemImpressaoExames.FormattingEnabled = True
        Me.cboOrdemImpressaoExames.Items.AddRange(New Object() {"0 Seção + Ordem de  Inclusão", "1 Seção + Descrição Exame", "2 Seção + Código Exame ", "3 Descricao Exame", "4 Ordem de Inclusão"})
        Me.cboOrdemImpressaoExames.Location = New System.Drawing.Point(10, 24)
        Me.cboOrdemImpressaoExames.Name = "cboOrdemImpressaoExames"
        Me.cboOrdemImpressaoExames.Size = New System.Drawing.Size(340, 21)
        Me.cboOrdemImpressaoExames.TabIndex = 215
        Me.cboOrdemImpressaoExames.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cboOrdemImpressaoExames, "Informe a ordem que os resultados de exames serão impressos")
        Me.Label90.AutoSize = True
        Me.Label90.Location = New System.Drawing.Point(169, 103)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(135, 13)
        Me.Label90.TabIndex = 179
        Me.Label90.Text = "Etiqueta padrão (id Coleta):"
        Me.Label90.Visible = False
        Me.cboIdetiquetapadrao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboIdetiquetapadrao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIdetiquetapadrao.FormattingEnabled = True
        Me.cboIdetiquetapadrao.Location = New System.Drawing.Point(172, 123)
        Me.cboIdetiquetapadrao.Name = "cboIdetiquetapadrao"
        Me.cboIdetiquetapadrao.Size = New System.Drawing.Size(132, 21)
        Me.cboIdetiquetapadrao.Sorted = True
        Me.cboIdetiquetapadrao.TabIndex = 25
        Me.cboIdetiquetapadrao.Visible = False
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(7, 7)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(130, 13)
        Me.Label105.TabIndex = 214
        Me.Label105.Text = "Ordem impressão exames:"
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(13, 54)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(146, 13)
        Me.Label27.TabIndex = 15
        Me.Label27.Text = "Área de impressão do exame:"
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(16, 81)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(55, 13)
        Me.Label29.TabIndex = 16
        Me.Label29.Text = "Esquerda:"
        Me.Button1.Location = New System.Drawing.Point(378, 223)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 22)
        Me.Button1.TabIndex = 28
        Me.Button1.Text = "Voltar ao padrão"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(115, 158)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(21, 13)
        Me.Label37.TabIndex = 27
        Me.Label37.Text = "cm"
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(115, 133)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(21, 13)
        Me.Label34.TabIndex = 24
        Me.Label34.Text = "cm"
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(115, 107)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(21, 13)
        Me.Label33.TabIndex = 21
        Me.Label33.Text = "cm"
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(115, 81)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(21, 13)
        Me.Label32.TabIndex = 18
        Me.Label32.Text = "cm"
        Me.mskInferior.Location = New System.Drawing.Point(76, 154)
        Me.mskInferior.Name = "mskInferior"
        Me.mskInferior.Size = New System.Drawing.Size(36, 20)
        Me.mskInferior.TabIndex = 26
        Me.mskDireita.Location = New System.Drawing.Point(76, 129)
        Me.mskDireita.Name = "mskDireita"
        Me.mskDireita.Size = New System.Drawing.Size(36, 20)
        Me.mskDireita.TabIndex = 23
        Me.mskEsquerda.Location = New System.Drawing.Point(76, 77)
        Me.mskEsquerda.Name = "mskEsquerda"
        Me.mskEsquerda.Size = New System.Drawing.Size(36, 20)
        Me.mskEsquerda.TabIndex = 17
        Me.mskTopo.Location = New System.Drawing.Point(76, 103)
        Me.mskTopo.Name = "mskTopo"
        Me.mskTopo.Size = New System.Drawing.Size(36, 20)
        Me.mskTopo.TabIndex = 20
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(16, 158)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(42, 13)
        Me.Label31.TabIndex = 25
        Me.Label31.Text = "Inferior:"
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(16, 133)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(40, 13)
        Me.Label30.TabIndex = 22
        Me.Label30.Text = "Direita:"
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(16, 107)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(35, 13)
        Me.Label28.TabIndex = 19
        Me.Label28.Text = "Topo:"
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(170, 76)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(134, 13)
        Me.Label99.TabIndex = 198
        Me.Label99.Text = "Tamanho fonte Assinatura:"
        Me.msktamfontassinatura.Location = New System.Drawing.Point(314, 71)
        Me.msktamfontassinatura.Name = "msktamfontassinatura"
        Me.msktamfontassinatura.Size = New System.Drawing.Size(36, 20)
        Me.msktamfontassinatura.TabIndex = 199
        Me.TabPage11.Controls.Add(Me.chkUsarcabinstituicoes)
        Me.TabPage11.Controls.Add(Me.chkrtrodape)
        Me.TabPage11.Controls.Add(Me.msktamfontecnpj)
        Me.TabPage11.Controls.Add(Me.Label117)
        Me.TabPage11.Controls.Add(Me.msklinhacnpj)
        Me.TabPage11.Controls.Add(Me.mskcolunacnpj)
        Me.TabPage11.Controls.Add(Me.msktamfontemail)
        Me.TabPage11.Controls.Add(Me.Label115)
        Me.TabPage11.Controls.Add(Me.msklinhaemail)
        Me.TabPage11.Controls.Add(Me.chkusarcabecalho)
        Me.TabPage11.Controls.Add(Me.mskcolunaemail)
        Me.TabPage11.Controls.Add(Me.msktamfontsite)
        Me.TabPage11.Controls.Add(Me.Label114)
        Me.TabPage11.Controls.Add(Me.msklinhasite)
        Me.TabPage11.Controls.Add(Me.mskcolunasite)
        Me.TabPage11.Controls.Add(Me.msktamfontpontoref)
        Me.TabPage11.Controls.Add(Me.Label113)
        Me.TabPage11.Controls.Add(Me.msklinhapontoref)
        Me.TabPage11.Controls.Add(Me.mskcolunapontoref)
        Me.TabPage11.Controls.Add(Me.msktamfontcep)
        Me.TabPage11.Controls.Add(Me.Label112)
        Me.TabPage11.Controls.Add(Me.msklinhacep)
        Me.TabPage11.Controls.Add(Me.mskcolunacep)
        Me.TabPage11.Controls.Add(Me.msktamfontbairrocidadeuf)
        Me.TabPage11.Controls.Add(Me.Label111)
        Me.TabPage11.Controls.Add(Me.msklinhabairrocidadeuf)
        Me.TabPage11.Controls.Add(Me.mskcolunabairrocidadeuf)
        Me.TabPage11.Controls.Add(Me.msktamfontlogradouro)
        Me.TabPage11.Controls.Add(Me.Label110)
        Me.TabPage11.Controls.Add(Me.msklinhalogradouro)
        Me.TabPage11.Controls.Add(Me.mskcolunalogradouro)
        Me.TabPage11.Controls.Add(Me.Label38)
        Me.TabPage11.Controls.Add(Me.Label107)
        Me.TabPage11.Controls.Add(Me.Label109)
        Me.TabPage11.Controls.Add(Me.mskcolunaregistro)
        Me.TabPage11.Controls.Add(Me.Label108)
        Me.TabPage11.Controls.Add(Me.msklinharegistro)
        Me.TabPage11.Controls.Add(Me.mskcolunart)
        Me.TabPage11.Controls.Add(Me.chkagruparendereco)
        Me.TabPage11.Controls.Add(Me.msklinhart)
        Me.TabPage11.Controls.Add(Me.mskcolunatelefone)
        Me.TabPage11.Controls.Add(Me.msklinhatelefone)
        Me.TabPage11.Controls.Add(Me.mskcolunaendereco)
        Me.TabPage11.Controls.Add(Me.msklinhaendereco)
        Me.TabPage11.Controls.Add(Me.mskcolunalogo)
        Me.TabPage11.Controls.Add(Me.msktamfontfantasia)
        Me.TabPage11.Controls.Add(Me.msklinhalogo)
        Me.TabPage11.Controls.Add(Me.Label100)
        Me.TabPage11.Controls.Add(Me.Label55)
        Me.TabPage11.Controls.Add(Me.msktamfontendereco)
        Me.TabPage11.Controls.Add(Me.Label50)
        Me.TabPage11.Controls.Add(Me.msktamfonttelefone)
        Me.TabPage11.Controls.Add(Me.Label48)
        Me.TabPage11.Controls.Add(Me.msktamfontrt)
        Me.TabPage11.Controls.Add(Me.Label45)
        Me.TabPage11.Controls.Add(Me.msktamfontnumreg)
        Me.TabPage11.Controls.Add(Me.Label42)
        Me.TabPage11.Controls.Add(Me.chkImpFantasia)
        Me.TabPage11.Controls.Add(Me.Button2)
        Me.TabPage11.Controls.Add(Me.Label40)
        Me.TabPage11.Controls.Add(Me.Label97)
        Me.TabPage11.Controls.Add(Me.Label39)
        Me.TabPage11.Controls.Add(Me.msklinhafantasia)
        Me.TabPage11.Controls.Add(Me.chkmostrafotocabecalho)
        Me.TabPage11.Controls.Add(Me.mskcolunafantasia)
        Me.TabPage11.Controls.Add(Me.chkimpnomeabaixologo)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(504, 267)
        Me.TabPage11.TabIndex = 1
        Me.TabPage11.Text = "Cabeçalhos"
        Me.TabPage11.UseVisualStyleBackColor = True
        Me.chkUsarcabinstituicoes.AutoSize = True
        Me.chkUsarcabinstituicoes.Location = New System.Drawing.Point(281, 220)
        Me.chkUsarcabinstituicoes.Name = "chkUsarcabinstituicoes"
        Me.chkUsarcabinstituicoes.Size = New System.Drawing.Size(177, 17)
        Me.chkUsarcabinstituicoes.TabIndex = 248
        Me.chkUsarcabinstituicoes.TabStop = False
        Me.chkUsarcabinstituicoes.Text = "Usar cabeçalho das Instituições"
        Me.ToolTip1.SetToolTip(Me.chkUsarcabinstituicoes, "Deixe marcado caso queira que a logo e demais dados das instituições sejam mostra" &
        "dos na impressão")
        Me.chkUsarcabinstituicoes.UseVisualStyleBackColor = True
        Me.chkrtrodape.AutoSize = True
        Me.chkrtrodape.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrtrodape.Location = New System.Drawing.Point(207, 137)
        Me.chkrtrodape.Name = "chkrtrodape"
        Me.chkrtrodape.Size = New System.Drawing.Size(63, 17)
        Me.chkrtrodape.TabIndex = 247
        Me.chkrtrodape.TabStop = False
        Me.chkrtrodape.Text = "Rodapé"
        Me.ToolTip1.SetToolTip(Me.chkrtrodape, "Deixe marcado caso deseje que os dados do RT sejam impressos na parte inferior do" &
        "s resultados")
        Me.chkrtrodape.UseVisualStyleBackColor = True
        Me.msktamfontecnpj.Location = New System.Drawing.Point(459, 186)
        Me.msktamfontecnpj.Name = "msktamfontecnpj"
        Me.msktamfontecnpj.Size = New System.Drawing.Size(36, 20)
        Me.msktamfontecnpj.TabIndex = 246
        Me.ToolTip1.SetToolTip(Me.msktamfontecnpj, "Tamanho da fonte nome fantasia")
        Me.Label117.AutoSize = True
        Me.Label117.Location = New System.Drawing.Point(278, 190)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(37, 13)
        Me.Label117.TabIndex = 246
        Me.Label117.Text = "CNPJ:"
        Me.msklinhacnpj.Location = New System.Drawing.Point(376, 186)
        Me.msklinhacnpj.Name = "msklinhacnpj"
        Me.msklinhacnpj.Size = New System.Drawing.Size(36, 20)
        Me.msklinhacnpj.TabIndex = 244
        Me.mskcolunacnpj.Location = New System.Drawing.Point(417, 186)
        Me.mskcolunacnpj.Name = "mskcolunacnpj"
        Me.mskcolunacnpj.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunacnpj.TabIndex = 245
        Me.msktamfontemail.Location = New System.Drawing.Point(459, 160)
        Me.msktamfontemail.Name = "msktamfontemail"
        Me.msktamfontemail.Size = New System.Drawing.Size(36, 20)
        Me.msktamfontemail.TabIndex = 243
        Me.ToolTip1.SetToolTip(Me.msktamfontemail, "Tamanho da fonte nome fantasia")
        Me.Label115.AutoSize = True
        Me.Label115.Location = New System.Drawing.Point(278, 164)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(37, 13)
        Me.Label115.TabIndex = 242
        Me.Label115.Text = "e-mail:"
        Me.msklinhaemail.Location = New System.Drawing.Point(376, 160)
        Me.msklinhaemail.Name = "msklinhaemail"
        Me.msklinhaemail.Size = New System.Drawing.Size(36, 20)
        Me.msklinhaemail.TabIndex = 240
        Me.chkusarcabecalho.AutoSize = True
        Me.chkusarcabecalho.Location = New System.Drawing.Point(12, 182)
        Me.chkusarcabecalho.Name = "chkusarcabecalho"
        Me.chkusarcabecalho.Size = New System.Drawing.Size(233, 17)
        Me.chkusarcabecalho.TabIndex = 3
        Me.chkusarcabecalho.TabStop = False
        Me.chkusarcabecalho.Text = "Usar Cabeçalho nos Resultados de Exames"
        Me.chkusarcabecalho.UseVisualStyleBackColor = True
        Me.mskcolunaemail.Location = New System.Drawing.Point(417, 160)
        Me.mskcolunaemail.Name = "mskcolunaemail"
        Me.mskcolunaemail.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunaemail.TabIndex = 241
        Me.msktamfontsite.Location = New System.Drawing.Point(459, 134)
        Me.msktamfontsite.Name = "msktamfontsite"
        Me.msktamfontsite.Size = New System.Drawing.Size(36, 20)
        Me.msktamfontsite.TabIndex = 239
        Me.ToolTip1.SetToolTip(Me.msktamfontsite, "Tamanho da fonte nome fantasia")
        Me.Label114.AutoSize = True
        Me.Label114.Location = New System.Drawing.Point(278, 138)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(28, 13)
        Me.Label114.TabIndex = 238
        Me.Label114.Text = "Site:"
        Me.msklinhasite.Location = New System.Drawing.Point(376, 134)
        Me.msklinhasite.Name = "msklinhasite"
        Me.msklinhasite.Size = New System.Drawing.Size(36, 20)
        Me.msklinhasite.TabIndex = 236
        Me.mskcolunasite.Location = New System.Drawing.Point(417, 134)
        Me.mskcolunasite.Name = "mskcolunasite"
        Me.mskcolunasite.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunasite.TabIndex = 237
        Me.msktamfontpontoref.Location = New System.Drawing.Point(459, 109)
        Me.msktamfontpontoref.Name = "msktamfontpontoref"
        Me.msktamfontpontoref.Size = New System.Drawing.Size(36, 20)
        Me.msktamfontpontoref.TabIndex = 235
        Me.ToolTip1.SetToolTip(Me.msktamfontpontoref, "Tamanho da fonte nome fantasia")
        Me.Label113.AutoSize = True
        Me.Label113.Location = New System.Drawing.Point(278, 113)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(93, 13)
        Me.Label113.TabIndex = 234
        Me.Label113.Text = "Ponto Referência:"
        Me.msklinhapontoref.Location = New System.Drawing.Point(376, 109)
        Me.msklinhapontoref.Name = "msklinhapontoref"
        Me.msklinhapontoref.Size = New System.Drawing.Size(36, 20)
        Me.msklinhapontoref.TabIndex = 232
        Me.mskcolunapontoref.Location = New System.Drawing.Point(417, 109)
        Me.mskcolunapontoref.Name = "mskcolunapontoref"
        Me.mskcolunapontoref.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunapontoref.TabIndex = 233
        Me.msktamfontcep.Location = New System.Drawing.Point(459, 83)
        Me.msktamfontcep.Name = "msktamfontcep"
        Me.msktamfontcep.Size = New System.Drawing.Size(36, 20)
        Me.msktamfontcep.TabIndex = 231
        Me.ToolTip1.SetToolTip(Me.msktamfontcep, "Tamanho da fonte nome fantasia")
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(278, 87)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(31, 13)
        Me.Label112.TabIndex = 230
        Me.Label112.Text = "CEP:"
        Me.msklinhacep.Location = New System.Drawing.Point(376, 83)
        Me.msklinhacep.Name = "msklinhacep"
        Me.msklinhacep.Size = New System.Drawing.Size(36, 20)
        Me.msklinhacep.TabIndex = 228
        Me.mskcolunacep.Location = New System.Drawing.Point(417, 83)
        Me.mskcolunacep.Name = "mskcolunacep"
        Me.mskcolunacep.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunacep.TabIndex = 229
        Me.msktamfontbairrocidadeuf.Location = New System.Drawing.Point(459, 56)
        Me.msktamfontbairrocidadeuf.Name = "msktamfontbairrocidadeuf"
        Me.msktamfontbairrocidadeuf.Size = New System.Drawing.Size(36, 20)
        Me.msktamfontbairrocidadeuf.TabIndex = 227
        Me.ToolTip1.SetToolTip(Me.msktamfontbairrocidadeuf, "Tamanho da fonte nome fantasia")
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(278, 60)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(95, 13)
        Me.Label111.TabIndex = 226
        Me.Label111.Text = "Bairro, Cidade/UF:"
        Me.msklinhabairrocidadeuf.Location = New System.Drawing.Point(376, 56)
        Me.msklinhabairrocidadeuf.Name = "msklinhabairrocidadeuf"
        Me.msklinhabairrocidadeuf.Size = New System.Drawing.Size(36, 20)
        Me.msklinhabairrocidadeuf.TabIndex = 224
        Me.mskcolunabairrocidadeuf.Location = New System.Drawing.Point(417, 56)
        Me.mskcolunabairrocidadeuf.Name = "mskcolunabairrocidadeuf"
        Me.mskcolunabairrocidadeuf.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunabairrocidadeuf.TabIndex = 225
        Me.msktamfontlogradouro.Location = New System.Drawing.Point(459, 29)
        Me.msktamfontlogradouro.Name = "msktamfontlogradouro"
        Me.msktamfontlogradouro.Size = New System.Drawing.Size(36, 20)
        Me.msktamfontlogradouro.TabIndex = 223
        Me.ToolTip1.SetToolTip(Me.msktamfontlogradouro, "Tamanho da fonte nome fantasia")
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(278, 33)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(80, 13)
        Me.Label110.TabIndex = 222
        Me.Label110.Text = "Logradouro, nº:"
        Me.msklinhalogradouro.Location = New System.Drawing.Point(376, 29)
        Me.msklinhalogradouro.Name = "msklinhalogradouro"
        Me.msklinhalogradouro.Size = New System.Drawing.Size(36, 20)
        Me.msklinhalogradouro.TabIndex = 220
        Me.mskcolunalogradouro.Location = New System.Drawing.Point(417, 29)
        Me.mskcolunalogradouro.Name = "mskcolunalogradouro"
        Me.mskcolunalogradouro.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunalogradouro.TabIndex = 221
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(9, 7)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(61, 13)
        Me.Label38.TabIndex = 29
        Me.Label38.Text = "Cabeçalho:"
        Me.Label107.AutoSize = True
        Me.Label107.Location = New System.Drawing.Point(451, 8)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(44, 13)
        Me.Label107.TabIndex = 219
        Me.Label107.Text = "T.Fonte"
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(412, 8)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(40, 13)
        Me.Label109.TabIndex = 218
        Me.Label109.Text = "Coluna"
        Me.mskcolunaregistro.Location = New System.Drawing.Point(126, 160)
        Me.mskcolunaregistro.Name = "mskcolunaregistro"
        Me.mskcolunaregistro.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunaregistro.TabIndex = 46
        Me.Label108.AutoSize = True
        Me.Label108.Location = New System.Drawing.Point(376, 8)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(33, 13)
        Me.Label108.TabIndex = 217
        Me.Label108.Text = "Linha"
        Me.msklinharegistro.Location = New System.Drawing.Point(85, 160)
        Me.msklinharegistro.Name = "msklinharegistro"
        Me.msklinharegistro.Size = New System.Drawing.Size(36, 20)
        Me.msklinharegistro.TabIndex = 45
        Me.mskcolunart.Location = New System.Drawing.Point(126, 134)
        Me.mskcolunart.Name = "mskcolunart"
        Me.mskcolunart.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunart.TabIndex = 43
        Me.chkagruparendereco.AutoSize = True
        Me.chkagruparendereco.Location = New System.Drawing.Point(12, 239)
        Me.chkagruparendereco.Name = "chkagruparendereco"
        Me.chkagruparendereco.Size = New System.Drawing.Size(211, 17)
        Me.chkagruparendereco.TabIndex = 216
        Me.chkagruparendereco.Text = "Agrupar todo endereço na mesma linha"
        Me.ToolTip1.SetToolTip(Me.chkagruparendereco, "Deixe marcado caso queira que o endereço seja impresso todo na mesma linha")
        Me.chkagruparendereco.UseVisualStyleBackColor = True
        Me.msklinhart.Location = New System.Drawing.Point(85, 134)
        Me.msklinhart.Name = "msklinhart"
        Me.msklinhart.Size = New System.Drawing.Size(36, 20)
        Me.msklinhart.TabIndex = 42
        Me.mskcolunatelefone.Location = New System.Drawing.Point(126, 109)
        Me.mskcolunatelefone.Name = "mskcolunatelefone"
        Me.mskcolunatelefone.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunatelefone.TabIndex = 40
        Me.msklinhatelefone.Location = New System.Drawing.Point(85, 109)
        Me.msklinhatelefone.Name = "msklinhatelefone"
        Me.msklinhatelefone.Size = New System.Drawing.Size(36, 20)
        Me.msklinhatelefone.TabIndex = 39
        Me.mskcolunaendereco.Location = New System.Drawing.Point(126, 83)
        Me.mskcolunaendereco.Name = "mskcolunaendereco"
        Me.mskcolunaendereco.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunaendereco.TabIndex = 37
        Me.msklinhaendereco.Location = New System.Drawing.Point(85, 83)
        Me.msklinhaendereco.Name = "msklinhaendereco"
        Me.msklinhaendereco.Size = New System.Drawing.Size(36, 20)
        Me.msklinhaendereco.TabIndex = 36
        Me.mskcolunalogo.Location = New System.Drawing.Point(126, 29)
        Me.mskcolunalogo.Name = "mskcolunalogo"
        Me.mskcolunalogo.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunalogo.TabIndex = 34
        Me.msktamfontfantasia.Location = New System.Drawing.Point(168, 56)
        Me.msktamfontfantasia.Name = "msktamfontfantasia"
        Me.msktamfontfantasia.Size = New System.Drawing.Size(36, 20)
        Me.msktamfontfantasia.TabIndex = 200
        Me.ToolTip1.SetToolTip(Me.msktamfontfantasia, "Tamanho da fonte nome fantasia")
        Me.msklinhalogo.Location = New System.Drawing.Point(85, 29)
        Me.msklinhalogo.Name = "msklinhalogo"
        Me.msklinhalogo.Size = New System.Drawing.Size(36, 20)
        Me.msklinhalogo.TabIndex = 33
        Me.Label100.AutoSize = True
        Me.Label100.Location = New System.Drawing.Point(165, 7)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(44, 13)
        Me.Label100.TabIndex = 201
        Me.Label100.Text = "T.Fonte"
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(7, 164)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(64, 13)
        Me.Label55.TabIndex = 44
        Me.Label55.Text = "Nº Registro:"
        Me.msktamfontendereco.Location = New System.Drawing.Point(168, 83)
        Me.msktamfontendereco.Name = "msktamfontendereco"
        Me.msktamfontendereco.Size = New System.Drawing.Size(36, 20)
        Me.msktamfontendereco.TabIndex = 203
        Me.ToolTip1.SetToolTip(Me.msktamfontendereco, "Tamanho da fonte endereço")
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(7, 138)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(25, 13)
        Me.Label50.TabIndex = 41
        Me.Label50.Text = "RT:"
        Me.msktamfonttelefone.Location = New System.Drawing.Point(168, 109)
        Me.msktamfonttelefone.Name = "msktamfonttelefone"
        Me.msktamfonttelefone.Size = New System.Drawing.Size(36, 20)
        Me.msktamfonttelefone.TabIndex = 204
        Me.ToolTip1.SetToolTip(Me.msktamfonttelefone, "Tamanho da fonte telefone")
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(7, 113)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(52, 13)
        Me.Label48.TabIndex = 38
        Me.Label48.Text = "Telefone:"
        Me.msktamfontrt.Location = New System.Drawing.Point(168, 134)
        Me.msktamfontrt.Name = "msktamfontrt"
        Me.msktamfontrt.Size = New System.Drawing.Size(36, 20)
        Me.msktamfontrt.TabIndex = 205
        Me.ToolTip1.SetToolTip(Me.msktamfontrt, "Tamanho da fonte Responsável Técnico")
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(7, 87)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(56, 13)
        Me.Label45.TabIndex = 35
        Me.Label45.Text = "Endereço:"
        Me.msktamfontnumreg.Location = New System.Drawing.Point(168, 160)
        Me.msktamfontnumreg.Name = "msktamfontnumreg"
        Me.msktamfontnumreg.Size = New System.Drawing.Size(36, 20)
        Me.msktamfontnumreg.TabIndex = 206
        Me.ToolTip1.SetToolTip(Me.msktamfontnumreg, "Tamanho da fonte nº registro do laboratório")
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(7, 33)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(63, 13)
        Me.Label42.TabIndex = 32
        Me.Label42.Text = "Logomarca:"
        Me.chkImpFantasia.AutoSize = True
        Me.chkImpFantasia.Location = New System.Drawing.Point(207, 59)
        Me.chkImpFantasia.Name = "chkImpFantasia"
        Me.chkImpFantasia.Size = New System.Drawing.Size(15, 14)
        Me.chkImpFantasia.TabIndex = 197
        Me.chkImpFantasia.TabStop = False
        Me.ToolTip1.SetToolTip(Me.chkImpFantasia, "Deixe marcado caso deseje que o nome fantasia do laboratório seja impresso nas co" &
        "ordenadas informadas")
        Me.chkImpFantasia.UseVisualStyleBackColor = True
        Me.Button2.Location = New System.Drawing.Point(374, 242)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(122, 22)
        Me.Button2.TabIndex = 88
        Me.Button2.Text = "Voltar ao padrão"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(123, 7)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(40, 13)
        Me.Label40.TabIndex = 31
        Me.Label40.Text = "Coluna"
        Me.Label97.AutoSize = True
        Me.Label97.Location = New System.Drawing.Point(7, 60)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(78, 13)
        Me.Label97.TabIndex = 196
        Me.Label97.Text = "Nome fantasia:"
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(86, 7)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(33, 13)
        Me.Label39.TabIndex = 30
        Me.Label39.Text = "Linha"
        Me.msklinhafantasia.Location = New System.Drawing.Point(85, 56)
        Me.msklinhafantasia.Name = "msklinhafantasia"
        Me.msklinhafantasia.Size = New System.Drawing.Size(36, 20)
        Me.msklinhafantasia.TabIndex = 30
        Me.chkmostrafotocabecalho.AutoSize = True
        Me.chkmostrafotocabecalho.Location = New System.Drawing.Point(12, 202)
        Me.chkmostrafotocabecalho.Name = "chkmostrafotocabecalho"
        Me.chkmostrafotocabecalho.Size = New System.Drawing.Size(131, 17)
        Me.chkmostrafotocabecalho.TabIndex = 88
        Me.chkmostrafotocabecalho.Text = "Mostrar foto do cliente"
        Me.chkmostrafotocabecalho.UseVisualStyleBackColor = True
        Me.mskcolunafantasia.Location = New System.Drawing.Point(126, 56)
        Me.mskcolunafantasia.Name = "mskcolunafantasia"
        Me.mskcolunafantasia.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunafantasia.TabIndex = 31
        Me.chkimpnomeabaixologo.AutoSize = True
        Me.chkimpnomeabaixologo.Location = New System.Drawing.Point(12, 220)
        Me.chkimpnomeabaixologo.Name = "chkimpnomeabaixologo"
        Me.chkimpnomeabaixologo.Size = New System.Drawing.Size(270, 17)
        Me.chkimpnomeabaixologo.TabIndex = 195
        Me.chkimpnomeabaixologo.Text = "Imprimir Razão Social abaixo do logotipo/logomarca"
        Me.ToolTip1.SetToolTip(Me.chkimpnomeabaixologo, "Deixe marcado caso deseje que a razão social do laboratório seja impressa abaixo " &
        "da logomarca")
        Me.chkimpnomeabaixologo.UseVisualStyleBackColor = True
        Me.TabPage12.Controls.Add(Me.Label178)
        Me.TabPage12.Controls.Add(Me.msklinhaprotocolo)
        Me.TabPage12.Controls.Add(Me.mskcolunaprotocolo)
        Me.TabPage12.Controls.Add(Me.chkrotuloprotocolo)
        Me.TabPage12.Controls.Add(Me.msklinhacpf)
        Me.TabPage12.Controls.Add(Me.Label176)
        Me.TabPage12.Controls.Add(Me.Label177)
        Me.TabPage12.Controls.Add(Me.mskcolunacpf)
        Me.TabPage12.Controls.Add(Me.msklinhacelular)
        Me.TabPage12.Controls.Add(Me.mskcolunacelular)
        Me.TabPage12.Controls.Add(Me.chkrotulocelular)
        Me.TabPage12.Controls.Add(Me.chkrotulocpf)
        Me.TabPage12.Controls.Add(Me.msklinhalocalizacaopaciente)
        Me.TabPage12.Controls.Add(Me.Label165)
        Me.TabPage12.Controls.Add(Me.Label166)
        Me.TabPage12.Controls.Add(Me.Label167)
        Me.TabPage12.Controls.Add(Me.Label168)
        Me.TabPage12.Controls.Add(Me.mskcolunalocalizacaopaciente)
        Me.TabPage12.Controls.Add(Me.msklinhanumeroquarto)
        Me.TabPage12.Controls.Add(Me.mskcolunanumeroquarto)
        Me.TabPage12.Controls.Add(Me.chkrotulonumeroquarto)
        Me.TabPage12.Controls.Add(Me.chkrotulolocalizacaopaciente)
        Me.TabPage12.Controls.Add(Me.Label174)
        Me.TabPage12.Controls.Add(Me.chkrotulomatricula)
        Me.TabPage12.Controls.Add(Me.mskcolunamatricula)
        Me.TabPage12.Controls.Add(Me.msklinhamatricula)
        Me.TabPage12.Controls.Add(Me.Label161)
        Me.TabPage12.Controls.Add(Me.mskespacoaposcab)
        Me.TabPage12.Controls.Add(Me.Label159)
        Me.TabPage12.Controls.Add(Me.chkrotulorg)
        Me.TabPage12.Controls.Add(Me.mskcolunarg)
        Me.TabPage12.Controls.Add(Me.msklinharg)

    End Sub

End Class
