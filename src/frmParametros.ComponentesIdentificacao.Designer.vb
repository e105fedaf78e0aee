Partial Class frmParametros
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametros))
        Me.TabPage12.Controls.Add(Me.Label141)
        Me.TabPage12.Controls.Add(Me.msklinhapaciente)
        Me.TabPage12.Controls.Add(Me.Label68)
        Me.TabPage12.Controls.Add(Me.Label65)
        Me.TabPage12.Controls.Add(Me.Label69)
        Me.TabPage12.Controls.Add(Me.Label101)
        Me.TabPage12.Controls.Add(Me.Label63)
        Me.TabPage12.Controls.Add(Me.msktamfontidentificacao)
        Me.TabPage12.Controls.Add(Me.Label60)
        Me.TabPage12.Controls.Add(Me.Label59)
        Me.TabPage12.Controls.Add(Me.Label57)
        Me.TabPage12.Controls.Add(Me.Label56)
        Me.TabPage12.Controls.Add(Me.mskcolunapaciente)
        Me.TabPage12.Controls.Add(Me.msklinhaidade)
        Me.TabPage12.Controls.Add(Me.mskcolunaidade)
        Me.TabPage12.Controls.Add(Me.msklinhacodigo)
        Me.TabPage12.Controls.Add(Me.Button5)
        Me.TabPage12.Controls.Add(Me.mskcolunacodigo)
        Me.TabPage12.Controls.Add(Me.msklinhamedico)
        Me.TabPage12.Controls.Add(Me.Button4)
        Me.TabPage12.Controls.Add(Me.mskcolunamedico)
        Me.TabPage12.Controls.Add(Me.msklinhasexo)
        Me.TabPage12.Controls.Add(Me.mskcolunasexo)
        Me.TabPage12.Controls.Add(Me.Label71)
        Me.TabPage12.Controls.Add(Me.msklinhadata)
        Me.TabPage12.Controls.Add(Me.chkrotuloplano)
        Me.TabPage12.Controls.Add(Me.mskcolunadata)
        Me.TabPage12.Controls.Add(Me.chkrotuloconvenio)
        Me.TabPage12.Controls.Add(Me.mskcolunaplano)
        Me.TabPage12.Controls.Add(Me.chkrotulodata)
        Me.TabPage12.Controls.Add(Me.Label74)
        Me.TabPage12.Controls.Add(Me.chkrotulosexo)
        Me.TabPage12.Controls.Add(Me.msklinhaplano)
        Me.TabPage12.Controls.Add(Me.chkrotulomedico)
        Me.TabPage12.Controls.Add(Me.msklinhaconvenio)
        Me.TabPage12.Controls.Add(Me.chkrotulocodigo)
        Me.TabPage12.Controls.Add(Me.Label76)
        Me.TabPage12.Controls.Add(Me.chkrotuloidade)
        Me.TabPage12.Controls.Add(Me.mskcolunaconvenio)
        Me.TabPage12.Controls.Add(Me.chkrotulopaciente)
        Me.TabPage12.Controls.Add(Me.Label70)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(504, 267)
        Me.TabPage12.TabIndex = 2
        Me.TabPage12.Text = "Identificação paciente/pedido"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Location = New System.Drawing.Point(218, 112)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(55, 13)
        Me.Label178.TabIndex = 235
        Me.Label178.Text = "Protocolo:"
        '
        'msklinhaprotocolo
        '
        Me.msklinhaprotocolo.Location = New System.Drawing.Point(344, 110)
        Me.msklinhaprotocolo.Name = "msklinhaprotocolo"
        Me.msklinhaprotocolo.Size = New System.Drawing.Size(36, 20)
        Me.msklinhaprotocolo.TabIndex = 236
        '
        'mskcolunaprotocolo
        '
        Me.mskcolunaprotocolo.Location = New System.Drawing.Point(391, 110)
        Me.mskcolunaprotocolo.Name = "mskcolunaprotocolo"
        Me.mskcolunaprotocolo.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunaprotocolo.TabIndex = 237
        '
        'chkrotuloprotocolo
        '
        Me.chkrotuloprotocolo.AutoSize = True
        Me.chkrotuloprotocolo.Location = New System.Drawing.Point(446, 113)
        Me.chkrotuloprotocolo.Name = "chkrotuloprotocolo"
        Me.chkrotuloprotocolo.Size = New System.Drawing.Size(15, 14)
        Me.chkrotuloprotocolo.TabIndex = 238
        Me.chkrotuloprotocolo.UseVisualStyleBackColor = True
        '
        'msklinhacpf
        '
        Me.msklinhacpf.Location = New System.Drawing.Point(344, 66)
        Me.msklinhacpf.Name = "msklinhacpf"
        Me.msklinhacpf.Size = New System.Drawing.Size(36, 20)
        Me.msklinhacpf.TabIndex = 229
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.Location = New System.Drawing.Point(218, 68)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(74, 13)
        Me.Label176.TabIndex = 227
        Me.Label176.Text = "CPF paciente:"
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.Location = New System.Drawing.Point(218, 90)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(106, 13)
        Me.Label177.TabIndex = 228
        Me.Label177.Text = "Tel. celular paciente:"
        '
        'mskcolunacpf
        '
        Me.mskcolunacpf.Location = New System.Drawing.Point(391, 66)
        Me.mskcolunacpf.Name = "mskcolunacpf"
        Me.mskcolunacpf.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunacpf.TabIndex = 230
        '
        'msklinhacelular
        '
        Me.msklinhacelular.Location = New System.Drawing.Point(344, 88)
        Me.msklinhacelular.Name = "msklinhacelular"
        Me.msklinhacelular.Size = New System.Drawing.Size(36, 20)
        Me.msklinhacelular.TabIndex = 231
        '
        'mskcolunacelular
        '
        Me.mskcolunacelular.Location = New System.Drawing.Point(391, 88)
        Me.mskcolunacelular.Name = "mskcolunacelular"
        Me.mskcolunacelular.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunacelular.TabIndex = 232
        '
        'chkrotulocelular
        '
        Me.chkrotulocelular.AutoSize = True
        Me.chkrotulocelular.Location = New System.Drawing.Point(446, 91)
        Me.chkrotulocelular.Name = "chkrotulocelular"
        Me.chkrotulocelular.Size = New System.Drawing.Size(15, 14)
        Me.chkrotulocelular.TabIndex = 234
        Me.chkrotulocelular.UseVisualStyleBackColor = True
        '
        'chkrotulocpf
        '
        Me.chkrotulocpf.AutoSize = True
        Me.chkrotulocpf.Location = New System.Drawing.Point(446, 69)
        Me.chkrotulocpf.Name = "chkrotulocpf"
        Me.chkrotulocpf.Size = New System.Drawing.Size(15, 14)
        Me.chkrotulocpf.TabIndex = 233
        Me.chkrotulocpf.UseVisualStyleBackColor = True
        '
        'msklinhalocalizacaopaciente
        '
        Me.msklinhalocalizacaopaciente.Location = New System.Drawing.Point(344, 21)
        Me.msklinhalocalizacaopaciente.Name = "msklinhalocalizacaopaciente"
        Me.msklinhalocalizacaopaciente.Size = New System.Drawing.Size(36, 20)
        Me.msklinhalocalizacaopaciente.TabIndex = 52
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Location = New System.Drawing.Point(349, 6)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(33, 13)
        Me.Label165.TabIndex = 50
        Me.Label165.Text = "Linha"
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Location = New System.Drawing.Point(387, 6)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(40, 13)
        Me.Label166.TabIndex = 51
        Me.Label166.Text = "Coluna"
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.Location = New System.Drawing.Point(218, 23)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(111, 13)
        Me.Label167.TabIndex = 8
        Me.Label167.Text = "Localização paciente:"
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.Location = New System.Drawing.Point(218, 45)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(112, 13)
        Me.Label168.TabIndex = 12
        Me.Label168.Text = "Nº Quarto/Enfermaria:"
        '
        'mskcolunalocalizacaopaciente
        '
        Me.mskcolunalocalizacaopaciente.Location = New System.Drawing.Point(391, 21)
        Me.mskcolunalocalizacaopaciente.Name = "mskcolunalocalizacaopaciente"
        Me.mskcolunalocalizacaopaciente.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunalocalizacaopaciente.TabIndex = 53
        '
        'msklinhanumeroquarto
        '
        Me.msklinhanumeroquarto.Location = New System.Drawing.Point(344, 43)
        Me.msklinhanumeroquarto.Name = "msklinhanumeroquarto"
        Me.msklinhanumeroquarto.Size = New System.Drawing.Size(36, 20)
        Me.msklinhanumeroquarto.TabIndex = 54
        '
        'mskcolunanumeroquarto
        '
        Me.mskcolunanumeroquarto.Location = New System.Drawing.Point(391, 43)
        Me.mskcolunanumeroquarto.Name = "mskcolunanumeroquarto"
        Me.mskcolunanumeroquarto.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunanumeroquarto.TabIndex = 55
        '
        'chkrotulonumeroquarto
        '
        Me.chkrotulonumeroquarto.AutoSize = True
        Me.chkrotulonumeroquarto.Location = New System.Drawing.Point(446, 46)
        Me.chkrotulonumeroquarto.Name = "chkrotulonumeroquarto"
        Me.chkrotulonumeroquarto.Size = New System.Drawing.Size(15, 14)
        Me.chkrotulonumeroquarto.TabIndex = 226
        Me.chkrotulonumeroquarto.UseVisualStyleBackColor = True
        '
        'chkrotulolocalizacaopaciente
        '
        Me.chkrotulolocalizacaopaciente.AutoSize = True
        Me.chkrotulolocalizacaopaciente.Location = New System.Drawing.Point(446, 24)
        Me.chkrotulolocalizacaopaciente.Name = "chkrotulolocalizacaopaciente"
        Me.chkrotulolocalizacaopaciente.Size = New System.Drawing.Size(15, 14)
        Me.chkrotulolocalizacaopaciente.TabIndex = 222
        Me.chkrotulolocalizacaopaciente.UseVisualStyleBackColor = True
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Location = New System.Drawing.Point(433, 6)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(38, 13)
        Me.Label174.TabIndex = 218
        Me.Label174.Text = "Rótulo"
        '
        'chkrotulomatricula
        '
        Me.chkrotulomatricula.AutoSize = True
        Me.chkrotulomatricula.Location = New System.Drawing.Point(180, 223)
        Me.chkrotulomatricula.Name = "chkrotulomatricula"
        Me.chkrotulomatricula.Size = New System.Drawing.Size(15, 14)
        Me.chkrotulomatricula.TabIndex = 45
        Me.chkrotulomatricula.UseVisualStyleBackColor = True
        '
        'mskcolunamatricula
        '
        Me.mskcolunamatricula.Location = New System.Drawing.Point(125, 220)
        Me.mskcolunamatricula.Name = "mskcolunamatricula"
        Me.mskcolunamatricula.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunamatricula.TabIndex = 44
        '
        'msklinhamatricula
        '
        Me.msklinhamatricula.Location = New System.Drawing.Point(78, 220)
        Me.msklinhamatricula.Name = "msklinhamatricula"
        Me.msklinhamatricula.Size = New System.Drawing.Size(36, 20)
        Me.msklinhamatricula.TabIndex = 43
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.Location = New System.Drawing.Point(8, 222)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(55, 13)
        Me.Label161.TabIndex = 42
        Me.Label161.Text = "Matrícula:"
        '
        'mskespacoaposcab
        '
        Me.mskespacoaposcab.Location = New System.Drawing.Point(421, 178)
        Me.mskespacoaposcab.Name = "mskespacoaposcab"
        Me.mskespacoaposcab.Size = New System.Drawing.Size(36, 20)
        Me.mskespacoaposcab.TabIndex = 56
        Me.mskespacoaposcab.TabStop = False
        Me.ToolTip1.SetToolTip(Me.mskespacoaposcab, "Informe um número, por exemplo, 50, que indicará o espaçamento entre o cabeçalho e" &
        " o início da impressão do título do impresso e identificação do paciente")
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.Location = New System.Drawing.Point(217, 183)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(204, 13)
        Me.Label159.TabIndex = 37
        Me.Label159.Text = "Espaçamento após o cabeçalho (pedido):"
        '
        'chkrotulorg
        '
        Me.chkrotulorg.AutoSize = True
        Me.chkrotulorg.Location = New System.Drawing.Point(180, 201)
        Me.chkrotulorg.Name = "chkrotulorg"
        Me.chkrotulorg.Size = New System.Drawing.Size(15, 14)
        Me.chkrotulorg.TabIndex = 41
        Me.chkrotulorg.UseVisualStyleBackColor = True
        '
        'mskcolunarg
        '
        Me.mskcolunarg.Location = New System.Drawing.Point(125, 198)
        Me.mskcolunarg.Name = "mskcolunarg"
        Me.mskcolunarg.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunarg.TabIndex = 40
        '
        'msklinharg
        '
        Me.msklinharg.Location = New System.Drawing.Point(78, 198)
        Me.msklinharg.Name = "msklinharg"
        Me.msklinharg.Size = New System.Drawing.Size(36, 20)
        Me.msklinharg.TabIndex = 39
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.Location = New System.Drawing.Point(8, 200)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(58, 13)
        Me.Label141.TabIndex = 38
        Me.Label141.Text = "RG/Ident.:"
        '
        'msklinhapaciente
        '
        Me.msklinhapaciente.Location = New System.Drawing.Point(78, 22)
        Me.msklinhapaciente.Name = "msklinhapaciente"
        Me.msklinhapaciente.Size = New System.Drawing.Size(36, 20)
        Me.msklinhapaciente.TabIndex = 6
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Location = New System.Drawing.Point(83, 7)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(33, 13)
        Me.Label68.TabIndex = 1
        Me.Label68.Text = "Linha"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(121, 7)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(40, 13)
        Me.Label65.TabIndex = 2
        Me.Label65.Text = "Coluna"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(9, 7)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(71, 13)
        Me.Label69.TabIndex = 0
        Me.Label69.Text = "Identificação:"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(9, 247)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(145, 13)
        Me.Label101.TabIndex = 47
        Me.Label101.Text = "Tamanho fonte identificação:"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(8, 24)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(52, 13)
        Me.Label63.TabIndex = 4
        Me.Label63.Text = "Paciente:"
        '
        'msktamfontidentificacao
        '
        Me.msktamfontidentificacao.Location = New System.Drawing.Point(157, 244)
        Me.msktamfontidentificacao.Name = "msktamfontidentificacao"
        Me.msktamfontidentificacao.Size = New System.Drawing.Size(36, 20)
        Me.msktamfontidentificacao.TabIndex = 48
        Me.ToolTip1.SetToolTip(Me.msktamfontidentificacao, "Tamanho da fonte dos dados de identificação do paciente")
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(8, 46)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(37, 13)
        Me.Label60.TabIndex = 9
        Me.Label60.Text = "Idade:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(8, 68)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(43, 13)
        Me.Label59.TabIndex = 13
        Me.Label59.Text = "Código:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(8, 90)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(45, 13)
        Me.Label57.TabIndex = 17
        Me.Label57.Text = "Médico:"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(8, 112)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(34, 13)
        Me.Label56.TabIndex = 21
        Me.Label56.Text = "Sexo:"
        '
        'mskcolunapaciente
        '
        Me.mskcolunapaciente.Location = New System.Drawing.Point(125, 22)
        Me.mskcolunapaciente.Name = "mskcolunapaciente"
        Me.mskcolunapaciente.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunapaciente.TabIndex = 7
        '
        'msklinhaidade
        '
        Me.msklinhaidade.Location = New System.Drawing.Point(78, 44)
        Me.msklinhaidade.Name = "msklinhaidade"
        Me.msklinhaidade.Size = New System.Drawing.Size(36, 20)
        Me.msklinhaidade.TabIndex = 10
        '
        'mskcolunaidade
        '
        Me.mskcolunaidade.Location = New System.Drawing.Point(125, 44)
        Me.mskcolunaidade.Name = "mskcolunaidade"
        Me.mskcolunaidade.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunaidade.TabIndex = 11
        '
        'msklinhacodigo
        '
        Me.msklinhacodigo.Location = New System.Drawing.Point(78, 66)
        Me.msklinhacodigo.Name = "msklinhacodigo"
        Me.msklinhacodigo.Size = New System.Drawing.Size(36, 20)
        Me.msklinhacodigo.TabIndex = 14
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(288, 237)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(190, 22)
        Me.Button5.TabIndex = 49
        Me.Button5.Text = "Voltar ao padrão com cabeçalho"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'mskcolunacodigo
        '
        Me.mskcolunacodigo.Location = New System.Drawing.Point(125, 66)
        Me.mskcolunacodigo.Name = "mskcolunacodigo"
        Me.mskcolunacodigo.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunacodigo.TabIndex = 15
        '
        'msklinhamedico
        '
        Me.msklinhamedico.Location = New System.Drawing.Point(78, 88)
        Me.msklinhamedico.Name = "msklinhamedico"
        Me.msklinhamedico.Size = New System.Drawing.Size(36, 20)
        Me.msklinhamedico.TabIndex = 18
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(288, 215)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(190, 22)
        Me.Button4.TabIndex = 46
        Me.Button4.Text = "Voltar ao padrão sem cabeçalho"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'mskcolunamedico
        '
        Me.mskcolunamedico.Location = New System.Drawing.Point(125, 88)
        Me.mskcolunamedico.Name = "mskcolunamedico"
        Me.mskcolunamedico.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunamedico.TabIndex = 19
        '
        'msklinhasexo
        '
        Me.msklinhasexo.Location = New System.Drawing.Point(78, 110)
        Me.msklinhasexo.Name = "msklinhasexo"
        Me.msklinhasexo.Size = New System.Drawing.Size(36, 20)
        Me.msklinhasexo.TabIndex = 22
        '
        'mskcolunasexo
        '
        Me.mskcolunasexo.Location = New System.Drawing.Point(125, 110)
        Me.mskcolunasexo.Name = "mskcolunasexo"
        Me.mskcolunasexo.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunasexo.TabIndex = 23
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(8, 134)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(33, 13)
        Me.Label71.TabIndex = 25
        Me.Label71.Text = "Data:"
        '
        'msklinhadata
        '
        Me.msklinhadata.Location = New System.Drawing.Point(78, 132)
        Me.msklinhadata.Name = "msklinhadata"
        Me.msklinhadata.Size = New System.Drawing.Size(36, 20)
        Me.msklinhadata.TabIndex = 26
        '
        'chkrotuloplano
        '
        Me.chkrotuloplano.AutoSize = True
        Me.chkrotuloplano.Location = New System.Drawing.Point(180, 179)
        Me.chkrotuloplano.Name = "chkrotuloplano"
        Me.chkrotuloplano.Size = New System.Drawing.Size(15, 14)
        Me.chkrotuloplano.TabIndex = 36
        Me.chkrotuloplano.UseVisualStyleBackColor = True
        '
        'mskcolunadata
        '
        Me.mskcolunadata.Location = New System.Drawing.Point(125, 132)
        Me.mskcolunadata.Name = "mskcolunadata"
        Me.mskcolunadata.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunadata.TabIndex = 27
        '
        'chkrotuloconvenio
        '
        Me.chkrotuloconvenio.AutoSize = True
        Me.chkrotuloconvenio.Location = New System.Drawing.Point(180, 157)
        Me.chkrotuloconvenio.Name = "chkrotuloconvenio"
        Me.chkrotuloconvenio.Size = New System.Drawing.Size(15, 14)
        Me.chkrotuloconvenio.TabIndex = 31
        Me.chkrotuloconvenio.UseVisualStyleBackColor = True
        '
        'mskcolunaplano
        '
        Me.mskcolunaplano.Location = New System.Drawing.Point(125, 176)
        Me.mskcolunaplano.Name = "mskcolunaplano"
        Me.mskcolunaplano.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunaplano.TabIndex = 35
        '
        'chkrotulodata
        '
        Me.chkrotulodata.AutoSize = True
        Me.chkrotulodata.Location = New System.Drawing.Point(180, 135)
        Me.chkrotulodata.Name = "chkrotulodata"
        Me.chkrotulodata.Size = New System.Drawing.Size(15, 14)
        Me.chkrotulodata.TabIndex = 28
        Me.chkrotulodata.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Location = New System.Drawing.Point(8, 156)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(55, 13)
        Me.Label74.TabIndex = 29
        Me.Label74.Text = "Convênio:"
        '
        'chkrotulosexo
        '
        Me.chkrotulosexo.AutoSize = True
        Me.chkrotulosexo.Location = New System.Drawing.Point(180, 113)
        Me.chkrotulosexo.Name = "chkrotulosexo"
        Me.chkrotulosexo.Size = New System.Drawing.Size(15, 14)
        Me.chkrotulosexo.TabIndex = 24
        Me.chkrotulosexo.UseVisualStyleBackColor = True
        Me.chkrotulosexo.Visible = False
        '
        'msklinhaplano
        '
        Me.msklinhaplano.Location = New System.Drawing.Point(78, 176)
        Me.msklinhaplano.Name = "msklinhaplano"
        Me.msklinhaplano.Size = New System.Drawing.Size(36, 20)
        Me.msklinhaplano.TabIndex = 34
        '
        'chkrotulomedico
        '
        Me.chkrotulomedico.AutoSize = True
        Me.chkrotulomedico.Location = New System.Drawing.Point(180, 91)
        Me.chkrotulomedico.Name = "chkrotulomedico"
        Me.chkrotulomedico.Size = New System.Drawing.Size(15, 14)
        Me.chkrotulomedico.TabIndex = 20
        Me.chkrotulomedico.UseVisualStyleBackColor = True
        '
        'msklinhaconvenio
        '
        Me.msklinhaconvenio.Location = New System.Drawing.Point(78, 154)
        Me.msklinhaconvenio.Name = "msklinhaconvenio"
        Me.msklinhaconvenio.Size = New System.Drawing.Size(36, 20)
        Me.msklinhaconvenio.TabIndex = 30
        '
        'chkrotulocodigo
        '
        Me.chkrotulocodigo.AutoSize = True
        Me.chkrotulocodigo.Location = New System.Drawing.Point(180, 69)
        Me.chkrotulocodigo.Name = "chkrotulocodigo"
        Me.chkrotulocodigo.Size = New System.Drawing.Size(15, 14)
        Me.chkrotulocodigo.TabIndex = 16
        Me.chkrotulocodigo.UseVisualStyleBackColor = True
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.Location = New System.Drawing.Point(8, 178)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(37, 13)
        Me.Label76.TabIndex = 33
        Me.Label76.Text = "Plano:"
        '
        'chkrotuloidade
        '
        Me.chkrotuloidade.AutoSize = True
        Me.chkrotuloidade.Location = New System.Drawing.Point(180, 47)
        Me.chkrotuloidade.Name = "chkrotuloidade"
        Me.chkrotuloidade.Size = New System.Drawing.Size(15, 14)
        Me.chkrotuloidade.TabIndex = 58
        Me.chkrotuloidade.UseVisualStyleBackColor = True
        Me.chkrotuloidade.Visible = False
        '
        'mskcolunaconvenio
        '
        Me.mskcolunaconvenio.Location = New System.Drawing.Point(125, 154)
        Me.mskcolunaconvenio.Name = "mskcolunaconvenio"
        Me.mskcolunaconvenio.Size = New System.Drawing.Size(36, 20)
        Me.mskcolunaconvenio.TabIndex = 32
        '
        'chkrotulopaciente
        '
        Me.chkrotulopaciente.AutoSize = True
        Me.chkrotulopaciente.Location = New System.Drawing.Point(180, 25)
        Me.chkrotulopaciente.Name = "chkrotulopaciente"
        Me.chkrotulopaciente.Size = New System.Drawing.Size(15, 14)
        Me.chkrotulopaciente.TabIndex = 54
        Me.chkrotulopaciente.UseVisualStyleBackColor = True
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(167, 7)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(38, 13)
        Me.Label70.TabIndex = 3
        Me.Label70.Text = "Rótulo"
        '
        'cboimpressoraetiqueta
        '
        Me.cboimpressoraetiqueta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboimpressoraetiqueta.FormattingEnabled = True
        Me.cboimpressoraetiqueta.Location = New System.Drawing.Point(529, 62)
        Me.cboimpressoraetiqueta.Name = "cboimpressoraetiqueta"
        Me.cboimpressoraetiqueta.Size = New System.Drawing.Size(338, 21)
        Me.cboimpressoraetiqueta.TabIndex = 210
        '
        'lblidetiqueta
        '
        Me.lblidetiqueta.BackColor = System.Drawing.Color.Transparent
        Me.lblidetiqueta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidetiqueta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidetiqueta.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidetiqueta.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidetiqueta.ImageKey = "(none)"
        Me.lblidetiqueta.Location = New System.Drawing.Point(719, 129)
        Me.lblidetiqueta.Name = "lblidetiqueta"
        Me.lblidetiqueta.Size = New System.Drawing.Size(148, 11)
        Me.lblidetiqueta.TabIndex = 213
        Me.lblidetiqueta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidetiqueta.Visible = False
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.Location = New System.Drawing.Point(526, 46)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(122, 13)
        Me.Label103.TabIndex = 209
        Me.Label103.Text = "Impressora de etiquetas:"
        '
        'cboidetiqueta
        '
        Me.cboidetiqueta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidetiqueta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidetiqueta.FormattingEnabled = True
        Me.cboidetiqueta.Location = New System.Drawing.Point(529, 146)
        Me.cboidetiqueta.Name = "cboidetiqueta"
        Me.cboidetiqueta.Size = New System.Drawing.Size(338, 21)
        Me.cboidetiqueta.Sorted = True
        Me.cboidetiqueta.TabIndex = 211
        Me.cboidetiqueta.TabStop = False
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Location = New System.Drawing.Point(526, 127)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(85, 13)
        Me.Label104.TabIndex = 212
        Me.Label104.Text = "Etiqueta padrão:"
        '
        'cboSaidaPadrao
        '
        Me.cboSaidaPadrao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSaidaPadrao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSaidaPadrao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSaidaPadrao.FormattingEnabled = True
        Me.cboSaidaPadrao.Items.AddRange(New Object() {"Impressora de Cupons", "Impressora padrão Windows"})
        Me.cboSaidaPadrao.Location = New System.Drawing.Point(529, 263)
        Me.cboSaidaPadrao.Name = "cboSaidaPadrao"
        Me.cboSaidaPadrao.Size = New System.Drawing.Size(338, 21)
        Me.cboSaidaPadrao.Sorted = True
        Me.cboSaidaPadrao.TabIndex = 194
        '
        'cboMostrarCod
        '
        Me.cboMostrarCod.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMostrarCod.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMostrarCod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMostrarCod.FormattingEnabled = True
        Me.cboMostrarCod.Items.AddRange(New Object() {"Cód. Bidimensional (QR Code)", "Código de Barras", "Nenhum"})
        Me.cboMostrarCod.Location = New System.Drawing.Point(529, 223)
        Me.cboMostrarCod.Name = "cboMostrarCod"
        Me.cboMostrarCod.Size = New System.Drawing.Size(338, 21)
        Me.cboMostrarCod.TabIndex = 193
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Location = New System.Drawing.Point(526, 207)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(160, 13)
        Me.Label94.TabIndex = 192
        Me.Label94.Text = "Mostrar na impressão do pedido:"
        '
        'cboLarguraCupom
        '
        Me.cboLarguraCupom.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboLarguraCupom.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboLarguraCupom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLarguraCupom.FormattingEnabled = True
        Me.cboLarguraCupom.Items.AddRange(New Object() {"57/58mm", "80mm"})
        Me.cboLarguraCupom.Location = New System.Drawing.Point(529, 303)
        Me.cboLarguraCupom.Name = "cboLarguraCupom"
        Me.cboLarguraCupom.Size = New System.Drawing.Size(338, 21)
        Me.cboLarguraCupom.Sorted = True
        Me.cboLarguraCupom.TabIndex = 191
        Me.cboLarguraCupom.Visible = False
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Location = New System.Drawing.Point(529, 287)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(82, 13)
        Me.Label96.TabIndex = 190
        Me.Label96.Text = "Largura Cupom:"
        Me.Label96.Visible = False
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.Location = New System.Drawing.Point(526, 247)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(140, 13)
        Me.Label95.TabIndex = 187
        Me.Label95.Text = "Saída de impressão padrão:"
        '
        'Label93
        '
        Me.Label93.BackColor = System.Drawing.Color.Transparent
        Me.Label93.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label93.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label93.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label93.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label93.ImageKey = "(none)"
        Me.Label93.Location = New System.Drawing.Point(529, 182)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(338, 20)
        Me.Label93.TabIndex = 186
        Me.Label93.Text = "PEDIDO DE EXAMES"
        Me.Label93.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label92
        '
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label92.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label92.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label92.ImageKey = "(none)"
        Me.Label92.Location = New System.Drawing.Point(8, 5)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(492, 20)
        Me.Label92.TabIndex = 181
        Me.Label92.Text = "IMPRESSÃO DE LAUDOS/RELATÓRIOS"
        Me.Label92.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(526, 6)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(167, 13)
        Me.Label153.TabIndex = 16
        Me.Label153.Text = "Impressora de cupons não fiscais:"
        '
        'cboPdf
        '
        Me.cboPdf.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPdf.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPdf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPdf.FormattingEnabled = True
        Me.cboPdf.Location = New System.Drawing.Point(529, 102)
        Me.cboPdf.Name = "cboPdf"
        Me.cboPdf.Size = New System.Drawing.Size(338, 21)
        Me.cboPdf.Sorted = True
        Me.cboPdf.TabIndex = 18
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Location = New System.Drawing.Point(526, 87)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(280, 13)
        Me.Label82.TabIndex = 17
        Me.Label82.Text = "Driver PDF para geração e envio de resultados por e-mail:"
        '
        'cboImpCupom
        '
        Me.cboImpCupom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImpCupom.FormattingEnabled = True
        Me.cboImpCupom.Location = New System.Drawing.Point(529, 23)
        Me.cboImpCupom.Name = "cboImpCupom"
        Me.cboImpCupom.Size = New System.Drawing.Size(338, 21)
        Me.cboImpCupom.TabIndex = 17
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.TabControl5)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(952, 379)
        Me.TabPage6.TabIndex = 3
        Me.TabPage6.Text = "Mensagens"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabControl5
        '
        Me.TabControl5.Controls.Add(Me.TabPage13)
        Me.TabControl5.Controls.Add(Me.TabPage14)
        Me.TabControl5.Location = New System.Drawing.Point(6, 6)
        Me.TabControl5.Name = "TabControl5"
        Me.TabControl5.SelectedIndex = 0
        Me.TabControl5.Size = New System.Drawing.Size(940, 363)
        Me.TabControl5.TabIndex = 196
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.txtmsgrodapelaudos)
        Me.TabPage13.Controls.Add(Me.Label102)
        Me.TabPage13.Controls.Add(Me.Label62)
        Me.TabPage13.Controls.Add(Me.Label61)
        Me.TabPage13.Controls.Add(Me.txtmsgrodaperecibopedido)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(932, 337)
        Me.TabPage13.TabIndex = 0
        Me.TabPage13.Text = "Rodapés"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'txtmsgrodapelaudos
        '
        Me.txtmsgrodapelaudos.Location = New System.Drawing.Point(15, 33)
        Me.txtmsgrodapelaudos.MaxLength = 150
        Me.txtmsgrodapelaudos.Multiline = True
        Me.txtmsgrodapelaudos.Name = "txtmsgrodapelaudos"
        Me.txtmsgrodapelaudos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtmsgrodapelaudos.Size = New System.Drawing.Size(400, 40)
        Me.txtmsgrodapelaudos.TabIndex = 28
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.Location = New System.Drawing.Point(13, 162)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(121, 12)
        Me.Label102.TabIndex = 195
        Me.Label102.Text = "Ctrl+Enter para quebrar linha"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(12, 92)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(142, 13)
        Me.Label62.TabIndex = 29
        Me.Label62.Text = "Rodapé pedidos de exames:"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(12, 16)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(148, 13)
        Me.Label61.TabIndex = 27
        Me.Label61.Text = "Rodapé resultado de exames:"
        '
        'txtmsgrodaperecibopedido
        '
        Me.txtmsgrodaperecibopedido.Location = New System.Drawing.Point(15, 109)
        Me.txtmsgrodaperecibopedido.MaxLength = 150
        Me.txtmsgrodaperecibopedido.Multiline = True
        Me.txtmsgrodaperecibopedido.Name = "txtmsgrodaperecibopedido"
        Me.txtmsgrodaperecibopedido.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtmsgrodaperecibopedido.Size = New System.Drawing.Size(400, 40)
        Me.txtmsgrodaperecibopedido.TabIndex = 30
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.Label80)
        Me.TabPage14.Controls.Add(Me.Label79)
        Me.TabPage14.Controls.Add(Me.Label77)
        Me.TabPage14.Controls.Add(Me.Label75)
        Me.TabPage14.Controls.Add(Me.Label128)
        Me.TabPage14.Controls.Add(Me.Label127)
        Me.TabPage14.Controls.Add(Me.Label122)
        Me.TabPage14.Controls.Add(Me.txtSmsEntrega)
        Me.TabPage14.Controls.Add(Me.txtSmsColeta)
        Me.TabPage14.Controls.Add(Me.txtSmsCobranca)
        Me.TabPage14.Controls.Add(Me.txtSmsOrcamento)
        Me.TabPage14.Controls.Add(Me.Label125)
        Me.TabPage14.Controls.Add(Me.Label123)
        Me.TabPage14.Controls.Add(Me.Label126)
        Me.TabPage14.Controls.Add(Me.Label129)
        Me.TabPage14.Controls.Add(Me.Label124)
        Me.TabPage14.Controls.Add(Me.Label172)
        Me.TabPage14.Controls.Add(Me.Label171)
        Me.TabPage14.Controls.Add(Me.Label120)
        Me.TabPage14.Controls.Add(Me.Label121)
        Me.TabPage14.Controls.Add(Me.Label118)
        Me.TabPage14.Controls.Add(Me.Label119)
        Me.TabPage14.Controls.Add(Me.PictureBox4)
        Me.TabPage14.Controls.Add(Me.PictureBox5)
        Me.TabPage14.Controls.Add(Me.PictureBox2)
        Me.TabPage14.Controls.Add(Me.PictureBox3)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(932, 337)
        Me.TabPage14.TabIndex = 1
        Me.TabPage14.Text = "SMS         "
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Location = New System.Drawing.Point(668, 223)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(214, 13)
        Me.Label80.TabIndex = 64
        Me.Label80.Text = "#Dataentrega# = Data de entrega/previsão"
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.Location = New System.Drawing.Point(668, 204)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(185, 13)
        Me.Label79.TabIndex = 63
        Me.Label79.Text = "#Datavencto# = Data de vencimento"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.Location = New System.Drawing.Point(668, 71)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(161, 13)
        Me.Label77.TabIndex = 62
        Me.Label77.Text = "#Datapedido# = Data do pedido"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Location = New System.Drawing.Point(668, 185)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(197, 13)
        Me.Label75.TabIndex = 61
        Me.Label75.Text = "#Dataorcamento# = Data do orçamento"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.Location = New System.Drawing.Point(668, 166)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(226, 13)
        Me.Label128.TabIndex = 60
        Me.Label128.Text = "#Qtd# - Qtd. de exames do pedido/orçamento"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.Location = New System.Drawing.Point(668, 147)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(123, 13)
        Me.Label127.TabIndex = 59
        Me.Label127.Text = "#CR# = Quebra de linha"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Location = New System.Drawing.Point(668, 128)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(155, 13)
        Me.Label122.TabIndex = 58
        Me.Label122.Text = "#Datacoleta# = Data da coleta"
        '
        'txtSmsEntrega
        '
        Me.txtSmsEntrega.BackColor = System.Drawing.Color.Black
        Me.txtSmsEntrega.ForeColor = System.Drawing.Color.Yellow
        Me.txtSmsEntrega.Location = New System.Drawing.Point(504, 73)
        Me.txtSmsEntrega.MaxLength = 160
        Me.txtSmsEntrega.Multiline = True
        Me.txtSmsEntrega.Name = "txtSmsEntrega"
        Me.txtSmsEntrega.Size = New System.Drawing.Size(134, 200)
        Me.txtSmsEntrega.TabIndex = 57
        '
        'txtSmsColeta
        '
        Me.txtSmsColeta.BackColor = System.Drawing.Color.Black
        Me.txtSmsColeta.ForeColor = System.Drawing.Color.Yellow
        Me.txtSmsColeta.Location = New System.Drawing.Point(343, 73)
        Me.txtSmsColeta.MaxLength = 160
        Me.txtSmsColeta.Multiline = True
        Me.txtSmsColeta.Name = "txtSmsColeta"
        Me.txtSmsColeta.Size = New System.Drawing.Size(134, 200)
        Me.txtSmsColeta.TabIndex = 56
        '
        'txtSmsCobranca
        '
        Me.txtSmsCobranca.BackColor = System.Drawing.Color.Black
        Me.txtSmsCobranca.ForeColor = System.Drawing.Color.Yellow
        Me.txtSmsCobranca.Location = New System.Drawing.Point(183, 73)
        Me.txtSmsCobranca.MaxLength = 160
        Me.txtSmsCobranca.Multiline = True
        Me.txtSmsCobranca.Name = "txtSmsCobranca"
        Me.txtSmsCobranca.Size = New System.Drawing.Size(134, 200)
        Me.txtSmsCobranca.TabIndex = 55
        '
        'txtSmsOrcamento
        '
        Me.txtSmsOrcamento.BackColor = System.Drawing.Color.Black
        Me.txtSmsOrcamento.ForeColor = System.Drawing.Color.Yellow
        Me.txtSmsOrcamento.Location = New System.Drawing.Point(22, 73)
        Me.txtSmsOrcamento.MaxLength = 160
        Me.txtSmsOrcamento.Multiline = True
        Me.txtSmsOrcamento.Name = "txtSmsOrcamento"
        Me.txtSmsOrcamento.Size = New System.Drawing.Size(134, 200)
        Me.txtSmsOrcamento.TabIndex = 54
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.Location = New System.Drawing.Point(668, 33)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(180, 13)
        Me.Label125.TabIndex = 53
        Me.Label125.Text = "#Cliente# = Primeiro nome do cliente"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Location = New System.Drawing.Point(668, 109)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(145, 13)
        Me.Label123.TabIndex = 52
        Me.Label123.Text = "#Vencimento# = Vencimento"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Location = New System.Drawing.Point(668, 52)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(241, 13)
        Me.Label126.TabIndex = 51
        Me.Label126.Text = "#Número# = Nº do pedido de exames/orçamento"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.Location = New System.Drawing.Point(668, 90)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(228, 13)
        Me.Label129.TabIndex = 50
        Me.Label129.Text = "#Total# = Valor total pedido/orçamento/débito"
        '
        'Label124
        '
        Me.Label124.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.Location = New System.Drawing.Point(655, 3)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(198, 35)
        Me.Label124.TabIndex = 49
        Me.Label124.Text = "Para mensagens SMS use os termos entre ""#"" para substituir:"
        '
        'Label172
        '
        Me.Label172.Location = New System.Drawing.Point(655, 258)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(277, 71)
        Me.Label172.TabIndex = 48
        Me.Label172.Text = resources.GetString("Label172.Text")
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.Location = New System.Drawing.Point(655, 243)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(71, 13)
        Me.Label171.TabIndex = 47
        Me.Label171.Text = "Importante:"
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.Location = New System.Drawing.Point(212, 11)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(82, 13)
        Me.Label120.TabIndex = 44
        Me.Label120.Text = "SMS Cobrança:"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.Location = New System.Drawing.Point(44, 11)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(88, 13)
        Me.Label121.TabIndex = 43
        Me.Label121.Text = "SMS Orçamento:"
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Location = New System.Drawing.Point(504, 12)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(128, 13)
        Me.Label118.TabIndex = 40
        Me.Label118.Text = "SMS Conclusão/Entrega:"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.Location = New System.Drawing.Point(373, 12)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(66, 13)
        Me.Label119.TabIndex = 39
        Me.Label119.Text = "SMS Coleta:"
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(170, 27)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(157, 295)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox4.TabIndex = 45
        Me.PictureBox4.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(11, 26)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(157, 295)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox5.TabIndex = 46
        Me.PictureBox5.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(492, 28)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(157, 295)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 41
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(333, 27)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(157, 295)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox3.TabIndex = 42
        Me.PictureBox3.TabStop = False
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.GroupBox2)
        Me.TabPage15.Controls.Add(Me.GroupBox4)
        Me.TabPage15.Controls.Add(Me.GroupBox3)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(952, 379)
        Me.TabPage15.TabIndex = 4
        Me.TabPage15.Text = "Aparência"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cmdRemoveF1)
        Me.GroupBox2.Controls.Add(Me.cmdAdicionaF1)
        Me.GroupBox2.Controls.Add(Me.txtFoto4)
        Me.GroupBox2.Controls.Add(Me.txtFoto3)
        Me.GroupBox2.Controls.Add(Me.txtFoto2)
        Me.GroupBox2.Controls.Add(Me.txtFoto1)
        Me.GroupBox2.Controls.Add(Me.cmdRemoveF4)
        Me.GroupBox2.Controls.Add(Me.cmdAdicionaF4)
        Me.GroupBox2.Controls.Add(Me.cmdRemoveF3)
        Me.GroupBox2.Controls.Add(Me.cmdAdicionaF3)
        Me.GroupBox2.Controls.Add(Me.cmdRemoveF2)
        Me.GroupBox2.Controls.Add(Me.cmdAdicionaF2)
        Me.GroupBox2.Controls.Add(Me.picfoto4)
        Me.GroupBox2.Controls.Add(Me.picfoto3)
        Me.GroupBox2.Controls.Add(Me.picfoto2)
        Me.GroupBox2.Controls.Add(Me.picfoto1)
        Me.GroupBox2.Location = New System.Drawing.Point(22, 186)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(924, 187)
        Me.GroupBox2.TabIndex = 208
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Imagens de fundo:"
        '
        'cmdRemoveF1
        '
        Me.cmdRemoveF1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdRemoveF1.FlatAppearance.BorderSize = 0
        Me.cmdRemoveF1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRemoveF1.Image = CType(resources.GetObject("cmdRemoveF1.Image"), System.Drawing.Image)
        Me.cmdRemoveF1.Location = New System.Drawing.Point(34, 148)
        Me.cmdRemoveF1.Name = "cmdRemoveF1"
        Me.cmdRemoveF1.Size = New System.Drawing.Size(22, 26)
        Me.cmdRemoveF1.TabIndex = 181
        Me.cmdRemoveF1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdRemoveF1, "Clique para remover a imagem")
        Me.cmdRemoveF1.UseVisualStyleBackColor = True
        '
        'cmdAdicionaF1
        '
        Me.cmdAdicionaF1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdicionaF1.FlatAppearance.BorderSize = 0
        Me.cmdAdicionaF1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdicionaF1.Image = CType(resources.GetObject("cmdAdicionaF1.Image"), System.Drawing.Image)
        Me.cmdAdicionaF1.Location = New System.Drawing.Point(6, 148)
        Me.cmdAdicionaF1.Name = "cmdAdicionaF1"
        Me.cmdAdicionaF1.Size = New System.Drawing.Size(22, 26)
        Me.cmdAdicionaF1.TabIndex = 180
        Me.cmdAdicionaF1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdAdicionaF1, "Selecione a imagem")
        Me.cmdAdicionaF1.UseVisualStyleBackColor = True
        '
        'txtFoto4
        '
        Me.txtFoto4.Location = New System.Drawing.Point(780, 152)
        Me.txtFoto4.Name = "txtFoto4"
        Me.txtFoto4.Size = New System.Drawing.Size(66, 20)
        Me.txtFoto4.TabIndex = 179
        Me.txtFoto4.Visible = False
        '
        'txtFoto3
        '
        Me.txtFoto3.Location = New System.Drawing.Point(540, 152)
        Me.txtFoto3.Name = "txtFoto3"
        Me.txtFoto3.Size = New System.Drawing.Size(66, 20)
        Me.txtFoto3.TabIndex = 178
        Me.txtFoto3.Visible = False
        '
        'txtFoto2
        '
        Me.txtFoto2.Location = New System.Drawing.Point(316, 155)
        Me.txtFoto2.Name = "txtFoto2"
        Me.txtFoto2.Size = New System.Drawing.Size(66, 20)
        Me.txtFoto2.TabIndex = 177
        Me.txtFoto2.Visible = False
        '
        'txtFoto1
        '
        Me.txtFoto1.Location = New System.Drawing.Point(74, 155)
        Me.txtFoto1.Name = "txtFoto1"
        Me.txtFoto1.Size = New System.Drawing.Size(66, 20)
        Me.txtFoto1.TabIndex = 166
        Me.txtFoto1.Visible = False
        '
        'cmdRemoveF4
        '
        Me.cmdRemoveF4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdRemoveF4.FlatAppearance.BorderSize = 0
        Me.cmdRemoveF4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRemoveF4.Image = CType(resources.GetObject("cmdRemoveF4.Image"), System.Drawing.Image)
        Me.cmdRemoveF4.Location = New System.Drawing.Point(752, 148)
        Me.cmdRemoveF4.Name = "cmdRemoveF4"
        Me.cmdRemoveF4.Size = New System.Drawing.Size(22, 26)
        Me.cmdRemoveF4.TabIndex = 176
        Me.cmdRemoveF4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdRemoveF4, "Clique para remover a imagem")
        Me.cmdRemoveF4.UseVisualStyleBackColor = True
        '
        'cmdAdicionaF4
        '
        Me.cmdAdicionaF4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdicionaF4.FlatAppearance.BorderSize = 0
        Me.cmdAdicionaF4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdicionaF4.Image = CType(resources.GetObject("cmdAdicionaF4.Image"), System.Drawing.Image)
        Me.cmdAdicionaF4.Location = New System.Drawing.Point(724, 148)
        Me.cmdAdicionaF4.Name = "cmdAdicionaF4"
        Me.cmdAdicionaF4.Size = New System.Drawing.Size(22, 26)
        Me.cmdAdicionaF4.TabIndex = 175
        Me.cmdAdicionaF4.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdAdicionaF4, "Selecione a imagem")
        Me.cmdAdicionaF4.UseVisualStyleBackColor = True
        '
        'cmdRemoveF3
        '
        Me.cmdRemoveF3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdRemoveF3.FlatAppearance.BorderSize = 0
        Me.cmdRemoveF3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRemoveF3.Image = CType(resources.GetObject("cmdRemoveF3.Image"), System.Drawing.Image)
        Me.cmdRemoveF3.Location = New System.Drawing.Point(512, 148)
        Me.cmdRemoveF3.Name = "cmdRemoveF3"
        Me.cmdRemoveF3.Size = New System.Drawing.Size(22, 26)
        Me.cmdRemoveF3.TabIndex = 174
        Me.cmdRemoveF3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdRemoveF3, "Clique para remover a imagem")
        Me.cmdRemoveF3.UseVisualStyleBackColor = True
        '
        'cmdAdicionaF3
        '
        Me.cmdAdicionaF3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdicionaF3.FlatAppearance.BorderSize = 0
        Me.cmdAdicionaF3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdicionaF3.Image = CType(resources.GetObject("cmdAdicionaF3.Image"), System.Drawing.Image)
        Me.cmdAdicionaF3.Location = New System.Drawing.Point(484, 148)
        Me.cmdAdicionaF3.Name = "cmdAdicionaF3"
        Me.cmdAdicionaF3.Size = New System.Drawing.Size(22, 26)
        Me.cmdAdicionaF3.TabIndex = 173
        Me.cmdAdicionaF3.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdAdicionaF3, "Selecione a imagem")
        Me.cmdAdicionaF3.UseVisualStyleBackColor = True
        '
        'cmdRemoveF2
        '
        Me.cmdRemoveF2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdRemoveF2.FlatAppearance.BorderSize = 0
        Me.cmdRemoveF2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdRemoveF2.Image = CType(resources.GetObject("cmdRemoveF2.Image"), System.Drawing.Image)
        Me.cmdRemoveF2.Location = New System.Drawing.Point(277, 149)
        Me.cmdRemoveF2.Name = "cmdRemoveF2"
        Me.cmdRemoveF2.Size = New System.Drawing.Size(22, 26)
        Me.cmdRemoveF2.TabIndex = 172
        Me.cmdRemoveF2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdRemoveF2, "Clique para remover a imagem")
        Me.cmdRemoveF2.UseVisualStyleBackColor = True
        '
        'cmdAdicionaF2
        '
        Me.cmdAdicionaF2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdicionaF2.FlatAppearance.BorderSize = 0
        Me.cmdAdicionaF2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdicionaF2.Image = CType(resources.GetObject("cmdAdicionaF2.Image"), System.Drawing.Image)
        Me.cmdAdicionaF2.Location = New System.Drawing.Point(249, 149)
        Me.cmdAdicionaF2.Name = "cmdAdicionaF2"
        Me.cmdAdicionaF2.Size = New System.Drawing.Size(22, 26)
        Me.cmdAdicionaF2.TabIndex = 171
        Me.cmdAdicionaF2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.cmdAdicionaF2, "Selecione a imagem")
        Me.cmdAdicionaF2.UseVisualStyleBackColor = True
        '
        'picfoto4
        '
        Me.picfoto4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfoto4.Location = New System.Drawing.Point(723, 19)
        Me.picfoto4.Name = "picfoto4"
        Me.picfoto4.Size = New System.Drawing.Size(186, 122)
        Me.picfoto4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto4.TabIndex = 170
        Me.picfoto4.TabStop = False
        '
        'picfoto3
        '
        Me.picfoto3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfoto3.Location = New System.Drawing.Point(485, 19)
        Me.picfoto3.Name = "picfoto3"
        Me.picfoto3.Size = New System.Drawing.Size(186, 122)
        Me.picfoto3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto3.TabIndex = 169
        Me.picfoto3.TabStop = False
        '
        'picfoto2
        '
        Me.picfoto2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfoto2.Location = New System.Drawing.Point(247, 19)
        Me.picfoto2.Name = "picfoto2"
        Me.picfoto2.Size = New System.Drawing.Size(186, 122)
        Me.picfoto2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto2.TabIndex = 168
        Me.picfoto2.TabStop = False
        '
        'picfoto1
        '
        Me.picfoto1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picfoto1.Location = New System.Drawing.Point(9, 19)
        Me.picfoto1.Name = "picfoto1"
        Me.picfoto1.Size = New System.Drawing.Size(186, 122)
        Me.picfoto1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picfoto1.TabIndex = 167
        Me.picfoto1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbDireita)
        Me.GroupBox4.Controls.Add(Me.chkmostrartextomenuprin)
        Me.GroupBox4.Controls.Add(Me.rbEsquerda)
        Me.GroupBox4.Controls.Add(Me.rbTopo)
        Me.GroupBox4.Controls.Add(Me.Label169)
        Me.GroupBox4.Controls.Add(Me.chkMostrarBarraFerramentas)
        Me.GroupBox4.Location = New System.Drawing.Point(406, 25)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(292, 155)
        Me.GroupBox4.TabIndex = 206
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Barra de ferramentas do menu principal"
        '
        'rbDireita
        '
        Me.rbDireita.AutoSize = True
        Me.rbDireita.Location = New System.Drawing.Point(219, 77)
        Me.rbDireita.Name = "rbDireita"
        Me.rbDireita.Size = New System.Drawing.Size(55, 17)
        Me.rbDireita.TabIndex = 192
        Me.rbDireita.TabStop = True
        Me.rbDireita.Text = "Direita"
        Me.rbDireita.UseVisualStyleBackColor = True
        '
        'chkmostrartextomenuprin
        '
        Me.chkmostrartextomenuprin.AutoSize = True
        Me.chkmostrartextomenuprin.Location = New System.Drawing.Point(9, 128)
        Me.chkmostrartextomenuprin.Name = "chkmostrartextomenuprin"
        Me.chkmostrartextomenuprin.Size = New System.Drawing.Size(125, 17)
        Me.chkmostrartextomenuprin.TabIndex = 207
        Me.chkmostrartextomenuprin.Text = "Mostrar menu central"
        Me.ToolTip1.SetToolTip(Me.chkmostrartextomenuprin, "Marque caso queira que o sistema mostre um menu central com as principais opções")
        Me.chkmostrartextomenuprin.UseVisualStyleBackColor = True
        '
        'rbEsquerda
        '
        Me.rbEsquerda.AutoSize = True
        Me.rbEsquerda.Location = New System.Drawing.Point(104, 77)
        Me.rbEsquerda.Name = "rbEsquerda"
        Me.rbEsquerda.Size = New System.Drawing.Size(70, 17)
        Me.rbEsquerda.TabIndex = 191
        Me.rbEsquerda.TabStop = True
        Me.rbEsquerda.Text = "Esquerda"
        Me.rbEsquerda.UseVisualStyleBackColor = True
        '
        'rbTopo
        '
        Me.rbTopo.AutoSize = True
        Me.rbTopo.Location = New System.Drawing.Point(9, 77)
        Me.rbTopo.Name = "rbTopo"
        Me.rbTopo.Size = New System.Drawing.Size(50, 17)
        Me.rbTopo.TabIndex = 190
        Me.rbTopo.TabStop = True
        Me.rbTopo.Text = "Topo"
        Me.rbTopo.UseVisualStyleBackColor = True
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.Location = New System.Drawing.Point(6, 49)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(68, 13)
        Me.Label169.TabIndex = 189
        Me.Label169.Text = "Alinhamento:"
        '
        'chkMostrarBarraFerramentas
        '
        Me.chkMostrarBarraFerramentas.AutoSize = True
        Me.chkMostrarBarraFerramentas.Location = New System.Drawing.Point(7, 20)
        Me.chkMostrarBarraFerramentas.Name = "chkMostrarBarraFerramentas"
        Me.chkMostrarBarraFerramentas.Size = New System.Drawing.Size(170, 17)
        Me.chkMostrarBarraFerramentas.TabIndex = 0
        Me.chkMostrarBarraFerramentas.Text = "Mostrar a barra de ferramentas"
        Me.chkMostrarBarraFerramentas.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnCampoPadrao)
        Me.GroupBox3.Controls.Add(Me.Label170)
        Me.GroupBox3.Controls.Add(Me.btnOkCor)
        Me.GroupBox3.Controls.Add(Me.btnCampoAtual)
        Me.GroupBox3.Controls.Add(Me.btnCorFundo)
        Me.GroupBox3.Controls.Add(Me.btnCorPesquisa)
        Me.GroupBox3.Controls.Add(Me.Label132)
        Me.GroupBox3.Controls.Add(Me.ComboBox1)
        Me.GroupBox3.Controls.Add(Me.btnCorFontes)
        Me.GroupBox3.Controls.Add(Me.Label133)
        Me.GroupBox3.Controls.Add(Me.lblcorfontes)
        Me.GroupBox3.Controls.Add(Me.Label134)
        Me.GroupBox3.Controls.Add(Me.Label136)
        Me.GroupBox3.Controls.Add(Me.Label139)
        Me.GroupBox3.Controls.Add(Me.Label140)
        Me.GroupBox3.Controls.Add(Me.lblcorfundoformularios)
        Me.GroupBox3.Controls.Add(Me.lblcorfundoformulariopesquisa)
        Me.GroupBox3.Controls.Add(Me.lblcordestaquecampo)
        Me.GroupBox3.Controls.Add(Me.lblcorpadraocampo)
        Me.GroupBox3.Location = New System.Drawing.Point(22, 17)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(343, 163)
        Me.GroupBox3.TabIndex = 142
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Cores dos formulários/telas:"
    End Sub


End Class
