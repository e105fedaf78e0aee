Partial Class frmParametros
    Inherits System.Windows.Forms.Form

    'OBSERVAÇÃO: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.TabPage2.Controls.Add(Me.mskprazovalidadeorcamento)
        Me.TabPage2.Controls.Add(Me.lblidconveniopadrao)
        Me.TabPage2.Controls.Add(Me.cboidconveniopadrao)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.lblidpostocoletapadrao)
        Me.TabPage2.Controls.Add(Me.cboidpostocoletapadrao)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.mskmultapadrao)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.mskjurospadrao)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(952, 379)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Parametrização"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'chkvet
        '
        Me.chkvet.Image = Global.Jalnenex.My.Resources.Resources.pets_24
        Me.chkvet.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkvet.Location = New System.Drawing.Point(9, 284)
        Me.chkvet.Name = "chkvet"
        Me.chkvet.Size = New System.Drawing.Size(170, 24)
        Me.chkvet.TabIndex = 142
        Me.chkvet.TabStop = False
        Me.chkvet.Text = "Utilizar padrão Veterinário"
        Me.ToolTip1.SetToolTip(Me.chkvet, "Deixe marcado caso queira priorizar o uso veterinário do sistema")
        Me.chkvet.UseVisualStyleBackColor = True
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Location = New System.Drawing.Point(6, 256)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(183, 13)
        Me.Label164.TabIndex = 194
        Me.Label164.Text = "Nº máximo de histórico de resultados:"
        '
        'mskqtdhistorico
        '
        Me.mskqtdhistorico.Location = New System.Drawing.Point(192, 252)
        Me.mskqtdhistorico.Mask = "000"
        Me.mskqtdhistorico.Name = "mskqtdhistorico"
        Me.mskqtdhistorico.Size = New System.Drawing.Size(36, 20)
        Me.mskqtdhistorico.TabIndex = 195
        Me.mskqtdhistorico.TabStop = False
        Me.ToolTip1.SetToolTip(Me.mskqtdhistorico, "Informe a quantidade máxima de histórico de resultados que poderão ser exibidos n" &
        "a impressão do resultado que possuam a propridade Histórico")
        '
        'lblIdSus
        '
        Me.lblIdSus.BackColor = System.Drawing.Color.Transparent
        Me.lblIdSus.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIdSus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdSus.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblIdSus.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblIdSus.ImageKey = "(none)"
        Me.lblIdSus.Location = New System.Drawing.Point(264, 84)
        Me.lblIdSus.Name = "lblIdSus"
        Me.lblIdSus.Size = New System.Drawing.Size(31, 11)
        Me.lblIdSus.TabIndex = 184
        Me.lblIdSus.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIdSus.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(206, 117)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(48, 22)
        Me.Button6.TabIndex = 193
        Me.Button6.Text = "Aplicar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'cboIdSus
        '
        Me.cboIdSus.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboIdSus.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIdSus.FormattingEnabled = True
        Me.cboIdSus.Location = New System.Drawing.Point(149, 229)
        Me.cboIdSus.Name = "cboIdSus"
        Me.cboIdSus.Size = New System.Drawing.Size(261, 21)
        Me.cboIdSus.Sorted = True
        Me.cboIdSus.TabIndex = 179
        '
        'txtUltimoCodigo
        '
        Me.txtUltimoCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtUltimoCodigo.Location = New System.Drawing.Point(149, 119)
        Me.txtUltimoCodigo.MaxLength = 50
        Me.txtUltimoCodigo.Name = "txtUltimoCodigo"
        Me.txtUltimoCodigo.Size = New System.Drawing.Size(50, 20)
        Me.txtUltimoCodigo.TabIndex = 192
        Me.txtUltimoCodigo.TabStop = False
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(6, 233)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(80, 13)
        Me.Label91.TabIndex = 183
        Me.Label91.Text = "Convênio SUS:"
        '
        'lblIdEtiquetaPadrao
        '
        Me.lblIdEtiquetaPadrao.BackColor = System.Drawing.Color.Transparent
        Me.lblIdEtiquetaPadrao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIdEtiquetaPadrao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdEtiquetaPadrao.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblIdEtiquetaPadrao.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblIdEtiquetaPadrao.ImageKey = "(none)"
        Me.lblIdEtiquetaPadrao.Location = New System.Drawing.Point(264, 68)
        Me.lblIdEtiquetaPadrao.Name = "lblIdEtiquetaPadrao"
        Me.lblIdEtiquetaPadrao.Size = New System.Drawing.Size(31, 11)
        Me.lblIdEtiquetaPadrao.TabIndex = 181
        Me.lblIdEtiquetaPadrao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIdEtiquetaPadrao.Visible = False
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Location = New System.Drawing.Point(192, 103)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(74, 13)
        Me.Label89.TabIndex = 16
        Me.Label89.Text = "(horário inicial)"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Location = New System.Drawing.Point(6, 121)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(88, 13)
        Me.Label78.TabIndex = 191
        Me.Label78.Text = "Último nº Pedido:"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Location = New System.Drawing.Point(416, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(530, 370)
        Me.TabControl2.TabIndex = 31
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.chkusarprotocolo)
        Me.TabPage4.Controls.Add(Me.chkobrigarendereco)
        Me.TabPage4.Controls.Add(Me.chkobrigarcpf)
        Me.TabPage4.Controls.Add(Me.chkpaginarconsultapedidos)
        Me.TabPage4.Controls.Add(Me.chkidadepacienteemanos)
        Me.TabPage4.Controls.Add(Me.chkdigitarprimeiroexame)
        Me.TabPage4.Controls.Add(Me.chkNascimento)
        Me.TabPage4.Controls.Add(Me.chkAtualizarCaixa)
        Me.TabPage4.Controls.Add(Me.chkaberturacaixa)
        Me.TabPage4.Controls.Add(Me.chkeassinatura)
        Me.TabPage4.Controls.Add(Me.chkModoSimplificado)
        Me.TabPage4.Controls.Add(Me.chkagruparassinaturas)
        Me.TabPage4.Controls.Add(Me.chkfichamestreporsecao)
        Me.TabPage4.Controls.Add(Me.chkfichamestreresumo)
        Me.TabPage4.Controls.Add(Me.chkvalidarcpfcnpj)
        Me.TabPage4.Controls.Add(Me.chktrabferiados)
        Me.TabPage4.Controls.Add(Me.chkLogarAcesso)
        Me.TabPage4.Controls.Add(Me.chktrabdomingos)
        Me.TabPage4.Controls.Add(Me.chktrabsabados)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(522, 344)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Checklist"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'chkusarprotocolo
        '
        Me.chkusarprotocolo.AutoSize = True
        Me.chkusarprotocolo.Location = New System.Drawing.Point(18, 312)
        Me.chkusarprotocolo.Name = "chkusarprotocolo"
        Me.chkusarprotocolo.Size = New System.Drawing.Size(270, 17)
        Me.chkusarprotocolo.TabIndex = 19
        Me.chkusarprotocolo.TabStop = False
        Me.chkusarprotocolo.Text = "Exibir um número de protocolo gerado manualmente"
        Me.chkusarprotocolo.UseVisualStyleBackColor = True
        '
        'chkobrigarendereco
        '
        Me.chkobrigarendereco.AutoSize = True
        Me.chkobrigarendereco.Location = New System.Drawing.Point(18, 294)
        Me.chkobrigarendereco.Name = "chkobrigarendereco"
        Me.chkobrigarendereco.Size = New System.Drawing.Size(302, 17)
        Me.chkobrigarendereco.TabIndex = 18
        Me.chkobrigarendereco.TabStop = False
        Me.chkobrigarendereco.Text = "Obrigar informação de endereço (controlado por convênio)"
        Me.chkobrigarendereco.UseVisualStyleBackColor = True
        '
        'chkobrigarcpf
        '
        Me.chkobrigarcpf.AutoSize = True
        Me.chkobrigarcpf.Location = New System.Drawing.Point(18, 277)
        Me.chkobrigarcpf.Name = "chkobrigarcpf"
        Me.chkobrigarcpf.Size = New System.Drawing.Size(277, 17)
        Me.chkobrigarcpf.TabIndex = 17
        Me.chkobrigarcpf.TabStop = False
        Me.chkobrigarcpf.Text = "Obrigar informação de CPF (controlado por convênio)"
        Me.chkobrigarcpf.UseVisualStyleBackColor = True
        '
        'chkpaginarconsultapedidos
        '
        Me.chkpaginarconsultapedidos.AutoSize = True
        Me.chkpaginarconsultapedidos.Location = New System.Drawing.Point(18, 259)
        Me.chkpaginarconsultapedidos.Name = "chkpaginarconsultapedidos"
        Me.chkpaginarconsultapedidos.Size = New System.Drawing.Size(203, 17)
        Me.chkpaginarconsultapedidos.TabIndex = 16
        Me.chkpaginarconsultapedidos.TabStop = False
        Me.chkpaginarconsultapedidos.Text = "Pesquisar pedidos de forma paginada"
        Me.chkpaginarconsultapedidos.UseVisualStyleBackColor = True
        '
        'chkidadepacienteemanos
        '
        Me.chkidadepacienteemanos.AutoSize = True
        Me.chkidadepacienteemanos.Location = New System.Drawing.Point(18, 242)
        Me.chkidadepacienteemanos.Name = "chkidadepacienteemanos"
        Me.chkidadepacienteemanos.Size = New System.Drawing.Size(322, 17)
        Me.chkidadepacienteemanos.TabIndex = 15
        Me.chkidadepacienteemanos.TabStop = False
        Me.chkidadepacienteemanos.Text = "Mostrar idade do paciente apenas em anos (sem meses e dias)"
        Me.chkidadepacienteemanos.UseVisualStyleBackColor = True
        '
        'chkdigitarprimeiroexame
        '
        Me.chkdigitarprimeiroexame.AutoSize = True
        Me.chkdigitarprimeiroexame.Location = New System.Drawing.Point(18, 225)
        Me.chkdigitarprimeiroexame.Name = "chkdigitarprimeiroexame"
        Me.chkdigitarprimeiroexame.Size = New System.Drawing.Size(235, 17)
        Me.chkdigitarprimeiroexame.TabIndex = 14
        Me.chkdigitarprimeiroexame.TabStop = False
        Me.chkdigitarprimeiroexame.Text = "Abrir exame automaticamente para digitação"
        Me.chkdigitarprimeiroexame.UseVisualStyleBackColor = True
        '
        'chkNascimento
        '
        Me.chkNascimento.AutoSize = True
        Me.chkNascimento.Location = New System.Drawing.Point(18, 191)
        Me.chkNascimento.Name = "chkNascimento"
        Me.chkNascimento.Size = New System.Drawing.Size(242, 17)
        Me.chkNascimento.TabIndex = 13
        Me.chkNascimento.Text = "Mostrar data de nascimento no lugar de idade"
        Me.chkNascimento.UseVisualStyleBackColor = True
        '
        'chkAtualizarCaixa
        '
        Me.chkAtualizarCaixa.AutoSize = True
        Me.chkAtualizarCaixa.Location = New System.Drawing.Point(18, 4)
        Me.chkAtualizarCaixa.Name = "chkAtualizarCaixa"
        Me.chkAtualizarCaixa.Size = New System.Drawing.Size(180, 17)
        Me.chkAtualizarCaixa.TabIndex = 0
        Me.chkAtualizarCaixa.Text = "Atualizar Caixa Automaticamente"
        Me.ToolTip1.SetToolTip(Me.chkAtualizarCaixa, "O próprio sistema irá abrir e fechar o caixa automaticamente, acumulando os saldos" &
        " finais de cada dia (não recomendado caso queira fazer um controle efetivo do ca" &
        "ixa)")
        Me.chkAtualizarCaixa.UseVisualStyleBackColor = True
        '
        'chkaberturacaixa
        '
        Me.chkaberturacaixa.AutoSize = True
        Me.chkaberturacaixa.Location = New System.Drawing.Point(18, 21)
        Me.chkaberturacaixa.Name = "chkaberturacaixa"
        Me.chkaberturacaixa.Size = New System.Drawing.Size(299, 17)
        Me.chkaberturacaixa.TabIndex = 1
        Me.chkaberturacaixa.Text = "Pedir Supervisor na Abertura/Fechamento do Caixa Diário"
        Me.ToolTip1.SetToolTip(Me.chkaberturacaixa, "Caso marcado, será necessária a senha do usuário e de um administrador para fecha" &
        "r e abrir o caixa")
        Me.chkaberturacaixa.UseVisualStyleBackColor = True
        '
        'chkeassinatura
        '
        Me.chkeassinatura.AutoSize = True
        Me.chkeassinatura.Location = New System.Drawing.Point(18, 38)
        Me.chkeassinatura.Name = "chkeassinatura"
        Me.chkeassinatura.Size = New System.Drawing.Size(215, 17)
        Me.chkeassinatura.TabIndex = 2
        Me.chkeassinatura.Text = "Permitir Liberação Eletrônica de Exames"
        Me.ToolTip1.SetToolTip(Me.chkeassinatura, "Habilitará a liberação (assinatura) de exames com usuário e senha e visualização " &
        "da assinatura digitalizada")
        Me.chkeassinatura.UseVisualStyleBackColor = True
        '
        'chkModoSimplificado
        '
        Me.chkModoSimplificado.AutoSize = True
        Me.chkModoSimplificado.Location = New System.Drawing.Point(18, 208)
        Me.chkModoSimplificado.Name = "chkModoSimplificado"
        Me.chkModoSimplificado.Size = New System.Drawing.Size(161, 17)
        Me.chkModoSimplificado.TabIndex = 12
        Me.chkModoSimplificado.Text = "Modo simplificado (atenção!)"
        Me.ToolTip1.SetToolTip(Me.chkModoSimplificado, "Caso fique desmarcado, os exames só poderão ser impressos após a liberação por as" &
        "sinatura digital. Cada exame será impresso com a respectiva assinatura, exceto s" &
        "e for para agrupá-las")
        Me.chkModoSimplificado.UseVisualStyleBackColor = True
        '
        'chkagruparassinaturas
        '
        Me.chkagruparassinaturas.AutoSize = True
        Me.chkagruparassinaturas.Location = New System.Drawing.Point(18, 174)
        Me.chkagruparassinaturas.Name = "chkagruparassinaturas"
        Me.chkagruparassinaturas.Size = New System.Drawing.Size(122, 17)
        Me.chkagruparassinaturas.TabIndex = 11
        Me.chkagruparassinaturas.Text = "Agrupar assinaturas "
        Me.ToolTip1.SetToolTip(Me.chkagruparassinaturas, "Imprime os nomes dos RTs que assinaram digitalmente os resultados ou, em caso de " &
        "não assinatura, todos os RTs cadastrados")
        Me.chkagruparassinaturas.UseVisualStyleBackColor = True
        '
        'chkfichamestreporsecao
        '
        Me.chkfichamestreporsecao.AutoSize = True
        Me.chkfichamestreporsecao.Location = New System.Drawing.Point(18, 55)
        Me.chkfichamestreporsecao.Name = "chkfichamestreporsecao"
        Me.chkfichamestreporsecao.Size = New System.Drawing.Size(190, 17)
        Me.chkfichamestreporsecao.TabIndex = 4
        Me.chkfichamestreporsecao.Text = "Emitir uma Ficha Mestre por Seção"
        Me.chkfichamestreporsecao.UseVisualStyleBackColor = True
        '
        'chkfichamestreresumo
        '
        Me.chkfichamestreresumo.AutoSize = True
        Me.chkfichamestreresumo.Location = New System.Drawing.Point(18, 72)
        Me.chkfichamestreresumo.Name = "chkfichamestreresumo"
        Me.chkfichamestreresumo.Size = New System.Drawing.Size(157, 17)
        Me.chkfichamestreresumo.TabIndex = 5
        Me.chkfichamestreresumo.Text = "Emitir Ficha Mestre Resumo"
        Me.chkfichamestreresumo.UseVisualStyleBackColor = True
        '
        'chkvalidarcpfcnpj
        '
        Me.chkvalidarcpfcnpj.AutoSize = True
        Me.chkvalidarcpfcnpj.Location = New System.Drawing.Point(18, 89)
        Me.chkvalidarcpfcnpj.Name = "chkvalidarcpfcnpj"
        Me.chkvalidarcpfcnpj.Size = New System.Drawing.Size(151, 17)
        Me.chkvalidarcpfcnpj.TabIndex = 6
        Me.chkvalidarcpfcnpj.Text = "Sempre validar CPF/CNPJ"
        Me.chkvalidarcpfcnpj.UseVisualStyleBackColor = True
        '
        'chktrabferiados
        '
        Me.chktrabferiados.AutoSize = True
        Me.chktrabferiados.Location = New System.Drawing.Point(18, 157)
        Me.chktrabferiados.Name = "chktrabferiados"
        Me.chktrabferiados.Size = New System.Drawing.Size(180, 17)
        Me.chktrabferiados.TabIndex = 10
        Me.chktrabferiados.Text = "Entrega de exames aos Feriados"
        Me.chktrabferiados.UseVisualStyleBackColor = True
        '
        'chkLogarAcesso
        '
        Me.chkLogarAcesso.AutoSize = True
        Me.chkLogarAcesso.Location = New System.Drawing.Point(18, 106)
        Me.chkLogarAcesso.Name = "chkLogarAcesso"
        Me.chkLogarAcesso.Size = New System.Drawing.Size(220, 17)
        Me.chkLogarAcesso.TabIndex = 7
        Me.chkLogarAcesso.Text = "Gerar log para simples acesso ao sistema"
        Me.chkLogarAcesso.UseVisualStyleBackColor = True
        '
        'chktrabdomingos
        '
        Me.chktrabdomingos.AutoSize = True
        Me.chktrabdomingos.Location = New System.Drawing.Point(18, 140)
        Me.chktrabdomingos.Name = "chktrabdomingos"
        Me.chktrabdomingos.Size = New System.Drawing.Size(187, 17)
        Me.chktrabdomingos.TabIndex = 9
        Me.chktrabdomingos.Text = "Entrega de exames aos Domingos"
        Me.chktrabdomingos.UseVisualStyleBackColor = True
        '
        'chktrabsabados
        '
        Me.chktrabsabados.AutoSize = True
        Me.chktrabsabados.Location = New System.Drawing.Point(18, 123)
        Me.chktrabsabados.Name = "chktrabsabados"
        Me.chktrabsabados.Size = New System.Drawing.Size(182, 17)
        Me.chktrabsabados.TabIndex = 8
        Me.chktrabsabados.Text = "Entrega de exames aos Sábados"
        Me.chktrabsabados.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.labelSMS)
        Me.TabPage5.Controls.Add(Me.gbLocal)
        Me.TabPage5.Controls.Add(Me.gbAPI_SMS)
        Me.TabPage5.Controls.Add(Me.cbometodoenviosms)
        Me.TabPage5.Controls.Add(Me.chkenviarsms)
        Me.TabPage5.Controls.Add(Me.chkusarssl)
        Me.TabPage5.Controls.Add(Me.Label83)
        Me.TabPage5.Controls.Add(Me.txtsenhaemail)
        Me.TabPage5.Controls.Add(Me.Label51)
        Me.TabPage5.Controls.Add(Me.txtsmtpserver)
        Me.TabPage5.Controls.Add(Me.Label52)
        Me.TabPage5.Controls.Add(Me.txtemail)
        Me.TabPage5.Controls.Add(Me.txtPortaSmtp)
        Me.TabPage5.Controls.Add(Me.Label53)
        Me.TabPage5.Controls.Add(Me.Label26)
        Me.TabPage5.Controls.Add(Me.txtusuarioemail)
        Me.TabPage5.Controls.Add(Me.Label54)
        Me.TabPage5.Controls.Add(Me.Button8)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(522, 344)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Comunicação"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'labelSMS
        '
        Me.labelSMS.AutoSize = True
        Me.labelSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelSMS.ForeColor = System.Drawing.Color.Red
        Me.labelSMS.Location = New System.Drawing.Point(194, 289)
        Me.labelSMS.Name = "labelSMS"
        Me.labelSMS.Size = New System.Drawing.Size(142, 13)
        Me.labelSMS.TabIndex = 209
        Me.labelSMS.Text = "* Plugin SMS opcional *"
        Me.labelSMS.Visible = False
        '
        'gbLocal
        '
        Me.gbLocal.Controls.Add(Me.cboportasms)
        Me.gbLocal.Controls.Add(Me.Label190)
        Me.gbLocal.Controls.Add(Me.mskintervalosms)
        Me.gbLocal.Controls.Add(Me.Label130)
        Me.gbLocal.Controls.Add(Me.btn_help_sms)
        Me.gbLocal.Controls.Add(Me.Label131)
        Me.gbLocal.Controls.Add(Me.Label173)
        Me.gbLocal.Controls.Add(Me.chkCopiaSMS)
        Me.gbLocal.Controls.Add(Me.txtnumerosmsc)
        Me.gbLocal.Controls.Add(Me.mskcelularempresasms)
        Me.gbLocal.Controls.Add(Me.Button7)
        Me.gbLocal.Location = New System.Drawing.Point(3, 155)
        Me.gbLocal.Name = "gbLocal"
        Me.gbLocal.Size = New System.Drawing.Size(349, 113)
        Me.gbLocal.TabIndex = 207
        Me.gbLocal.TabStop = False
        Me.gbLocal.Text = "SMS via modem/telefone local"
        '
        'cboportasms
        '
        Me.cboportasms.FormattingEnabled = True
        Me.cboportasms.Items.AddRange(New Object() {"COM5", "COM4", "COM3", "COM2", "COM1"})
        Me.cboportasms.Location = New System.Drawing.Point(44, 14)
        Me.cboportasms.Name = "cboportasms"
        Me.cboportasms.Size = New System.Drawing.Size(69, 21)
        Me.cboportasms.TabIndex = 17
        Me.cboportasms.TabStop = False
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Location = New System.Drawing.Point(5, 17)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(35, 13)
        Me.Label190.TabIndex = 200
        Me.Label190.Text = "Porta:"
        '
        'mskintervalosms
        '
        Me.mskintervalosms.Location = New System.Drawing.Point(159, 40)
        Me.mskintervalosms.Name = "mskintervalosms"
        Me.mskintervalosms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.mskintervalosms.Size = New System.Drawing.Size(53, 20)
        Me.mskintervalosms.TabIndex = 189
        Me.mskintervalosms.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ToolTip1.SetToolTip(Me.mskintervalosms, "Informe o tempo, em segundos, entre uma mensagem em outra (mínimo 0,4 segundos)")
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.Location = New System.Drawing.Point(5, 44)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(127, 13)
        Me.Label130.TabIndex = 188
        Me.Label130.Text = "Tempo entre mensagens:"
        '
        'btn_help_sms
        '
        Me.btn_help_sms.Image = Global.Jalnenex.My.Resources.Resources.icons8_Help_24
        Me.btn_help_sms.Location = New System.Drawing.Point(311, 88)
        Me.btn_help_sms.Name = "btn_help_sms"
        Me.btn_help_sms.Size = New System.Drawing.Size(22, 22)
        Me.btn_help_sms.TabIndex = 197
        Me.ToolTip1.SetToolTip(Me.btn_help_sms, "Dicas sobre o nº SMSC")
        Me.btn_help_sms.UseVisualStyleBackColor = True
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.Location = New System.Drawing.Point(218, 43)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(53, 13)
        Me.Label131.TabIndex = 190
        Me.Label131.Text = "segundos"
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.Location = New System.Drawing.Point(5, 91)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(108, 13)
        Me.Label173.TabIndex = 195
        Me.Label173.Text = "Nº SMSC Operadora:"
        '
        'chkCopiaSMS
        '
        Me.chkCopiaSMS.AutoSize = True
        Me.chkCopiaSMS.Location = New System.Drawing.Point(6, 67)
        Me.chkCopiaSMS.Name = "chkCopiaSMS"
        Me.chkCopiaSMS.Size = New System.Drawing.Size(153, 17)
        Me.chkCopiaSMS.TabIndex = 191
        Me.chkCopiaSMS.TabStop = False
        Me.chkCopiaSMS.Text = "Enviar cópia do SMS para:"
        Me.chkCopiaSMS.UseVisualStyleBackColor = True
        '
        'txtnumerosmsc
        '
        Me.txtnumerosmsc.Location = New System.Drawing.Point(122, 88)
        Me.txtnumerosmsc.MaxLength = 20
        Me.txtnumerosmsc.Name = "txtnumerosmsc"
        Me.txtnumerosmsc.Size = New System.Drawing.Size(179, 20)
        Me.txtnumerosmsc.TabIndex = 196
        Me.txtnumerosmsc.TabStop = False
        '
        'mskcelularempresasms
        '
        Me.mskcelularempresasms.Location = New System.Drawing.Point(159, 65)
        Me.mskcelularempresasms.Mask = "(99) 00000-0000"
        Me.mskcelularempresasms.Name = "mskcelularempresasms"
        Me.mskcelularempresasms.Size = New System.Drawing.Size(100, 20)
        Me.mskcelularempresasms.TabIndex = 192
        '
        'Button7
        '
        Me.Button7.ImageIndex = 5
        Me.Button7.Location = New System.Drawing.Point(265, 61)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(25, 26)
        Me.Button7.TabIndex = 193
        Me.Button7.TabStop = False
        Me.ToolTip1.SetToolTip(Me.Button7, "Atenção: O custo de envio de SMS pode dobrar com essa opção ativada")
        Me.Button7.UseVisualStyleBackColor = True
        '
        'gbAPI_SMS
        '
        Me.gbAPI_SMS.Controls.Add(Me.btn_help_sms_api)
        Me.gbAPI_SMS.Controls.Add(Me.lblsaldoSMS)
        Me.gbAPI_SMS.Controls.Add(Me.btnSaldoSMS)
        Me.gbAPI_SMS.Controls.Add(Me.Label192)
        Me.gbAPI_SMS.Controls.Add(Me.Label193)
        Me.gbAPI_SMS.Controls.Add(Me.txtusuariosms)
        Me.gbAPI_SMS.Controls.Add(Me.txtsenhausuariosms)
        Me.gbAPI_SMS.Controls.Add(Me.Label191)
        Me.gbAPI_SMS.Controls.Add(Me.txtchaveapisms)
        Me.gbAPI_SMS.Location = New System.Drawing.Point(5, 156)
        Me.gbAPI_SMS.Name = "gbAPI_SMS"
        Me.gbAPI_SMS.Size = New System.Drawing.Size(349, 113)
        Me.gbAPI_SMS.TabIndex = 206
        Me.gbAPI_SMS.TabStop = False
        Me.gbAPI_SMS.Text = "..."
        Me.gbAPI_SMS.Visible = False
        '
        'btn_help_sms_api
        '
        Me.btn_help_sms_api.Image = Global.Jalnenex.My.Resources.Resources.icons8_Help_24
        Me.btn_help_sms_api.Location = New System.Drawing.Point(11, 85)
        Me.btn_help_sms_api.Name = "btn_help_sms_api"
        Me.btn_help_sms_api.Size = New System.Drawing.Size(22, 22)
        Me.btn_help_sms_api.TabIndex = 199
        Me.ToolTip1.SetToolTip(Me.btn_help_sms_api, "Dicas sobre o envio de e-mails")
        Me.btn_help_sms_api.UseVisualStyleBackColor = True
        '
        'lblsaldoSMS
        '
        Me.lblsaldoSMS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsaldoSMS.Location = New System.Drawing.Point(174, 89)
        Me.lblsaldoSMS.Name = "lblsaldoSMS"
        Me.lblsaldoSMS.Size = New System.Drawing.Size(95, 18)
        Me.lblsaldoSMS.TabIndex = 84
        '
        'btnSaldoSMS
        '
        Me.btnSaldoSMS.Location = New System.Drawing.Point(77, 87)
        Me.btnSaldoSMS.Name = "btnSaldoSMS"
        Me.btnSaldoSMS.Size = New System.Drawing.Size(83, 23)
        Me.btnSaldoSMS.TabIndex = 83
        Me.btnSaldoSMS.TabStop = False
        Me.btnSaldoSMS.Text = "Checar Saldo de mensagens SMS"
        Me.ToolTip1.SetToolTip(Me.btnSaldoSMS, "Altera a numeração dos Orçamentos/Vendas - Atenção!")
        Me.btnSaldoSMS.UseVisualStyleBackColor = True
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.Location = New System.Drawing.Point(5, 46)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(46, 13)
        Me.Label192.TabIndex = 79
        Me.Label192.Text = "Usuário:"
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Location = New System.Drawing.Point(5, 68)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(41, 13)
        Me.Label193.TabIndex = 81
        Me.Label193.Text = "Senha:"
        '
        'txtusuariosms
        '
        Me.txtusuariosms.Location = New System.Drawing.Point(77, 42)
        Me.txtusuariosms.MaxLength = 70
        Me.txtusuariosms.Name = "txtusuariosms"
        Me.txtusuariosms.Size = New System.Drawing.Size(266, 20)
        Me.txtusuariosms.TabIndex = 80
        '
        'txtsenhausuariosms
        '
        Me.txtsenhausuariosms.Location = New System.Drawing.Point(77, 65)
        Me.txtsenhausuariosms.MaxLength = 20
        Me.txtsenhausuariosms.Name = "txtsenhausuariosms"
        Me.txtsenhausuariosms.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtsenhausuariosms.Size = New System.Drawing.Size(266, 20)
        Me.txtsenhausuariosms.TabIndex = 82
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Location = New System.Drawing.Point(5, 25)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(41, 13)
        Me.Label191.TabIndex = 75
        Me.Label191.Text = "Chave:"
        '
        'txtchaveapisms
        '
        Me.txtchaveapisms.Location = New System.Drawing.Point(77, 20)
        Me.txtchaveapisms.MaxLength = 256
        Me.txtchaveapisms.Name = "txtchaveapisms"
        Me.txtchaveapisms.Size = New System.Drawing.Size(266, 20)
        Me.txtchaveapisms.TabIndex = 76
        '
        'cbometodoenviosms
        '
        Me.cbometodoenviosms.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbometodoenviosms.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbometodoenviosms.FormattingEnabled = True
        Me.cbometodoenviosms.Location = New System.Drawing.Point(120, 135)
        Me.cbometodoenviosms.Name = "cbometodoenviosms"
        Me.cbometodoenviosms.Size = New System.Drawing.Size(228, 20)
        Me.cbometodoenviosms.TabIndex = 205
        Me.cbometodoenviosms.TabStop = False
        '
        'chkenviarsms
        '
        Me.chkenviarsms.AutoSize = True
        Me.chkenviarsms.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkenviarsms.Location = New System.Drawing.Point(6, 137)
        Me.chkenviarsms.Name = "chkenviarsms"
        Me.chkenviarsms.Size = New System.Drawing.Size(117, 17)
        Me.chkenviarsms.TabIndex = 204
        Me.chkenviarsms.TabStop = False
        Me.chkenviarsms.Text = "Enviar SMS via:"
        Me.chkenviarsms.UseVisualStyleBackColor = True
        '
        'chkusarssl
        '
        Me.chkusarssl.AutoSize = True
        Me.chkusarssl.Location = New System.Drawing.Point(148, 47)
        Me.chkusarssl.Name = "chkusarssl"
        Me.chkusarssl.Size = New System.Drawing.Size(87, 17)
        Me.chkusarssl.TabIndex = 5
        Me.chkusarssl.TabStop = False
        Me.chkusarssl.Text = "Habilitar SSL"
        Me.chkusarssl.UseVisualStyleBackColor = True
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.Location = New System.Drawing.Point(4, 4)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(98, 13)
        Me.Label83.TabIndex = 0
        Me.Label83.Text = "Envio de e-mail:"
        '
        'txtsenhaemail
        '
        Me.txtsenhaemail.Location = New System.Drawing.Point(92, 111)
        Me.txtsenhaemail.MaxLength = 20
        Me.txtsenhaemail.Name = "txtsenhaemail"
        Me.txtsenhaemail.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtsenhaemail.Size = New System.Drawing.Size(163, 20)
        Me.txtsenhaemail.TabIndex = 10
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(8, 26)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(82, 13)
        Me.Label51.TabIndex = 1
        Me.Label51.Text = "Servidor SMTP:"
        '
        'txtsmtpserver
        '
        Me.txtsmtpserver.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtsmtpserver.Location = New System.Drawing.Point(92, 23)
        Me.txtsmtpserver.MaxLength = 50
        Me.txtsmtpserver.Name = "txtsmtpserver"
        Me.txtsmtpserver.Size = New System.Drawing.Size(163, 20)
        Me.txtsmtpserver.TabIndex = 2
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(8, 71)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(35, 13)
        Me.Label52.TabIndex = 5
        Me.Label52.Text = "Email:"
        '
        'txtemail
        '
        Me.txtemail.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtemail.Location = New System.Drawing.Point(92, 67)
        Me.txtemail.MaxLength = 70
        Me.txtemail.Name = "txtemail"
        Me.txtemail.Size = New System.Drawing.Size(163, 20)
        Me.txtemail.TabIndex = 6
        '
        'txtPortaSmtp
        '
        Me.txtPortaSmtp.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtPortaSmtp.Location = New System.Drawing.Point(92, 45)
        Me.txtPortaSmtp.MaxLength = 3
        Me.txtPortaSmtp.Name = "txtPortaSmtp"
        Me.txtPortaSmtp.Size = New System.Drawing.Size(33, 20)
        Me.txtPortaSmtp.TabIndex = 4
        Me.txtPortaSmtp.TabStop = False
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(8, 92)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(73, 13)
        Me.Label53.TabIndex = 7
        Me.Label53.Text = "Usuário email:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 49)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(35, 13)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "Porta:"
        '
        'txtusuarioemail
        '
        Me.txtusuarioemail.Location = New System.Drawing.Point(92, 89)
        Me.txtusuarioemail.MaxLength = 70
        Me.txtusuarioemail.Name = "txtusuarioemail"
        Me.txtusuarioemail.Size = New System.Drawing.Size(163, 20)
        Me.txtusuarioemail.TabIndex = 8
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(8, 114)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(68, 13)
        Me.Label54.TabIndex = 9
        Me.Label54.Text = "Senha email:"
        '
        'Button8
        '
        Me.Button8.Image = Global.Jalnenex.My.Resources.Resources.icons8_Help_24
        Me.Button8.Location = New System.Drawing.Point(103, 1)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(22, 22)
        Me.Button8.TabIndex = 208
        Me.ToolTip1.SetToolTip(Me.Button8, "Dicas sobre envio de SMS")
        Me.Button8.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label180)
        Me.TabPage8.Controls.Add(Me.txtIdempresa)
        Me.TabPage8.Controls.Add(Me.Label179)
        Me.TabPage8.Controls.Add(Me.cboMetodoarmazenamento)
        Me.TabPage8.Controls.Add(Me.chkconfirmacaoftp)
        Me.TabPage8.Controls.Add(Me.Label175)
        Me.TabPage8.Controls.Add(Me.chkimportarprepedidos)
        Me.TabPage8.Controls.Add(Me.labelWebOpcional)
        Me.TabPage8.Controls.Add(Me.Label158)
        Me.TabPage8.Controls.Add(Me.txtdatabasenameweb)
        Me.TabPage8.Controls.Add(Me.Label157)
        Me.TabPage8.Controls.Add(Me.txtpswbancoweb)
        Me.TabPage8.Controls.Add(Me.Label156)
        Me.TabPage8.Controls.Add(Me.txtuserbancoweb)
        Me.TabPage8.Controls.Add(Me.Label155)
        Me.TabPage8.Controls.Add(Me.txtipserverweb)
        Me.TabPage8.Controls.Add(Me.Label152)
        Me.TabPage8.Controls.Add(Me.txtportabaseweb)
        Me.TabPage8.Controls.Add(Me.Label154)
        Me.TabPage8.Controls.Add(Me.Button9)
        Me.TabPage8.Controls.Add(Me.Label151)
        Me.TabPage8.Controls.Add(Me.txtcaminhoraizftp)
        Me.TabPage8.Controls.Add(Me.Label150)
        Me.TabPage8.Controls.Add(Me.Label145)
        Me.TabPage8.Controls.Add(Me.Label144)
        Me.TabPage8.Controls.Add(Me.txtnomewebsiteresultados)
        Me.TabPage8.Controls.Add(Me.Label149)
        Me.TabPage8.Controls.Add(Me.TextBox1)
        Me.TabPage8.Controls.Add(Me.txtpastaarquivosservidor)
        Me.TabPage8.Controls.Add(Me.Label148)
        Me.TabPage8.Controls.Add(Me.txtlinkpaginaresultados)
        Me.TabPage8.Controls.Add(Me.Label142)
        Me.TabPage8.Controls.Add(Me.txtftpserver)
        Me.TabPage8.Controls.Add(Me.Label86)
        Me.TabPage8.Controls.Add(Me.TextBox2)
        Me.TabPage8.Controls.Add(Me.Label85)
        Me.TabPage8.Controls.Add(Me.Label84)
        Me.TabPage8.Controls.Add(Me.txtsenhaftp)
        Me.TabPage8.Controls.Add(Me.Label88)
        Me.TabPage8.Controls.Add(Me.txtusuarioftp)
        Me.TabPage8.Controls.Add(Me.Label87)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(522, 344)
        Me.TabPage8.TabIndex = 2
        Me.TabPage8.Text = "Resultados na Internet"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Location = New System.Drawing.Point(399, 64)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(65, 13)
        Me.Label180.TabIndex = 216
        Me.Label180.Text = "ID Empresa:"
        '
        'txtIdempresa
        '
        Me.txtIdempresa.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtIdempresa.Location = New System.Drawing.Point(470, 60)
        Me.txtIdempresa.MaxLength = 4
        Me.txtIdempresa.Name = "txtIdempresa"
        Me.txtIdempresa.Size = New System.Drawing.Size(39, 20)
        Me.txtIdempresa.TabIndex = 217
        Me.txtIdempresa.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtIdempresa, "ID da empresa no Jalnenex Monitor")
        Me.txtIdempresa.Visible = False
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.Location = New System.Drawing.Point(9, 63)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(124, 13)
        Me.Label179.TabIndex = 215
        Me.Label179.Text = "Método armazenamento:"
        '
        'cboMetodoarmazenamento
        '
        Me.cboMetodoarmazenamento.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMetodoarmazenamento.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMetodoarmazenamento.FormattingEnabled = True
        Me.cboMetodoarmazenamento.Items.AddRange(New Object() {"0 - Salvar numa pasta na web", "1 - Grava conteúdo na base web", "2 - Jalnenex Monitor web"})
        Me.cboMetodoarmazenamento.Location = New System.Drawing.Point(147, 60)
        Me.cboMetodoarmazenamento.Name = "cboMetodoarmazenamento"
        Me.cboMetodoarmazenamento.Size = New System.Drawing.Size(251, 21)
        Me.cboMetodoarmazenamento.Sorted = True
        Me.cboMetodoarmazenamento.TabIndex = 5
        '
        'chkconfirmacaoftp
        '
        Me.chkconfirmacaoftp.AutoSize = True
        Me.chkconfirmacaoftp.Location = New System.Drawing.Point(12, 211)
        Me.chkconfirmacaoftp.Name = "chkconfirmacaoftp"
        Me.chkconfirmacaoftp.Size = New System.Drawing.Size(352, 17)
        Me.chkconfirmacaoftp.TabIndex = 213
        Me.chkconfirmacaoftp.Text = "Receber confirmação de sucesso no envio dos resultados para o site"
        Me.ToolTip1.SetToolTip(Me.chkconfirmacaoftp, "Deixe marcado caso queira que o sistema confirme se o arquivo foi enviado com suc" &
        "esso ao servidor FTP (recomendado)")
        Me.chkconfirmacaoftp.UseVisualStyleBackColor = True
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.ForeColor = System.Drawing.Color.Red
        Me.Label175.Location = New System.Drawing.Point(306, 318)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(111, 13)
        Me.Label175.TabIndex = 212
        Me.Label175.Text = "* Serviço opcional"
        Me.Label175.Visible = False
        '
        'chkimportarprepedidos
        '
        Me.chkimportarprepedidos.AutoSize = True
        Me.chkimportarprepedidos.Location = New System.Drawing.Point(12, 317)
        Me.chkimportarprepedidos.Name = "chkimportarprepedidos"
        Me.chkimportarprepedidos.Size = New System.Drawing.Size(295, 17)
        Me.chkimportarprepedidos.TabIndex = 211
        Me.chkimportarprepedidos.Text = "Recepcionar pré-pedidos de exames de postos de coleta"
        Me.ToolTip1.SetToolTip(Me.chkimportarprepedidos, "Necessário o módulo JalnenexPost e serviço de internet habilitado (consulte)")
        Me.chkimportarprepedidos.UseVisualStyleBackColor = True
        '
        'labelWebOpcional
        '
        Me.labelWebOpcional.AutoSize = True
        Me.labelWebOpcional.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelWebOpcional.ForeColor = System.Drawing.Color.Red
        Me.labelWebOpcional.Location = New System.Drawing.Point(209, 44)
        Me.labelWebOpcional.Name = "labelWebOpcional"
        Me.labelWebOpcional.Size = New System.Drawing.Size(168, 13)
        Me.labelWebOpcional.TabIndex = 210
        Me.labelWebOpcional.Text = "* Serviço Internet opcional *"
        Me.labelWebOpcional.Visible = False
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.Location = New System.Drawing.Point(6, 233)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(191, 13)
        Me.Label158.TabIndex = 22
        Me.Label158.Text = "Configuração servidor de dados:"
        '
        'txtdatabasenameweb
        '
        Me.txtdatabasenameweb.Location = New System.Drawing.Point(147, 291)
        Me.txtdatabasenameweb.MaxLength = 20
        Me.txtdatabasenameweb.Name = "txtdatabasenameweb"
        Me.txtdatabasenameweb.Size = New System.Drawing.Size(171, 20)
        Me.txtdatabasenameweb.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.txtdatabasenameweb, "Nome do usuário FTP, fornecido pelo provedor.")
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.Location = New System.Drawing.Point(9, 294)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(100, 13)
        Me.Label157.TabIndex = 29
        Me.Label157.Text = "Nome do database:"
        '
        'txtpswbancoweb
        '
        Me.txtpswbancoweb.Location = New System.Drawing.Point(365, 291)
        Me.txtpswbancoweb.MaxLength = 20
        Me.txtpswbancoweb.Name = "txtpswbancoweb"
        Me.txtpswbancoweb.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpswbancoweb.Size = New System.Drawing.Size(147, 20)
        Me.txtpswbancoweb.TabIndex = 32
        Me.ToolTip1.SetToolTip(Me.txtpswbancoweb, "Senha do usuário FTP, fornecido pelo provedor.")
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(323, 293)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(41, 13)
        Me.Label156.TabIndex = 31
        Me.Label156.Text = "Senha:"
        '
        'txtuserbancoweb
        '
        Me.txtuserbancoweb.Location = New System.Drawing.Point(147, 270)
        Me.txtuserbancoweb.MaxLength = 20
        Me.txtuserbancoweb.Name = "txtuserbancoweb"
        Me.txtuserbancoweb.Size = New System.Drawing.Size(171, 20)
        Me.txtuserbancoweb.TabIndex = 26
        Me.ToolTip1.SetToolTip(Me.txtuserbancoweb, "Nome do usuário FTP, fornecido pelo provedor.")
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(9, 273)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(79, 13)
        Me.Label155.TabIndex = 25
        Me.Label155.Text = "Usuário banco:"
        '
        'txtipserverweb
        '
        Me.txtipserverweb.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtipserverweb.Location = New System.Drawing.Point(147, 249)
        Me.txtipserverweb.MaxLength = 100
        Me.txtipserverweb.Name = "txtipserverweb"
        Me.txtipserverweb.Size = New System.Drawing.Size(284, 20)
        Me.txtipserverweb.TabIndex = 24
        Me.ToolTip1.SetToolTip(Me.txtipserverweb, "Nome ou IP do servidor de FTP. Fornecido pelo provedor do serviço/hospedagem")
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Location = New System.Drawing.Point(327, 274)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(35, 13)
        Me.Label152.TabIndex = 27
        Me.Label152.Text = "Porta:"
        '
        'txtportabaseweb
        '
        Me.txtportabaseweb.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtportabaseweb.Location = New System.Drawing.Point(365, 270)
        Me.txtportabaseweb.MaxLength = 4
        Me.txtportabaseweb.Name = "txtportabaseweb"
        Me.txtportabaseweb.Size = New System.Drawing.Size(66, 20)
        Me.txtportabaseweb.TabIndex = 28
        Me.txtportabaseweb.TabStop = False
        Me.ToolTip1.SetToolTip(Me.txtportabaseweb, "Nº da porta do serviço FTP, fornecido pelo provedor.")
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(9, 253)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(131, 13)
        Me.Label154.TabIndex = 23
        Me.Label154.Text = "Nome/IP servidor internet:"
        '
        'Button9
        '
        Me.Button9.Image = Global.Jalnenex.My.Resources.Resources.icons8_Help_24
        Me.Button9.Location = New System.Drawing.Point(490, 8)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(22, 22)
        Me.Button9.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.Button9, "Dicas sobre envio de SMS")
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Location = New System.Drawing.Point(361, 2)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(51, 13)
        Me.Label151.TabIndex = 2
        Me.Label151.Text = "Validade:"
        '
        'txtcaminhoraizftp
        '
        Me.txtcaminhoraizftp.Location = New System.Drawing.Point(147, 170)
        Me.txtcaminhoraizftp.MaxLength = 100
        Me.txtcaminhoraizftp.Name = "txtcaminhoraizftp"
        Me.txtcaminhoraizftp.Size = New System.Drawing.Size(366, 20)
        Me.txtcaminhoraizftp.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.txtcaminhoraizftp, "Descrição da pasta raiz para envio dos arquivos PDF")
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.Location = New System.Drawing.Point(9, 174)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(79, 13)
        Me.Label150.TabIndex = 18
        Me.Label150.Text = "Pasta raiz FTP:"
        '
        'Label145
        '
        Me.Label145.BackColor = System.Drawing.Color.Transparent
        Me.Label145.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label145.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Label145.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Label145.ImageKey = "(none)"
        Me.Label145.Location = New System.Drawing.Point(364, 18)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(110, 20)
        Me.Label145.TabIndex = 3
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.Location = New System.Drawing.Point(6, 4)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(181, 13)
        Me.Label144.TabIndex = 0
        Me.Label144.Text = "Chave de ativação do serviço:"
        '
        'txtnomewebsiteresultados
        '
        Me.txtnomewebsiteresultados.Location = New System.Drawing.Point(147, 149)
        Me.txtnomewebsiteresultados.MaxLength = 100
        Me.txtnomewebsiteresultados.Name = "txtnomewebsiteresultados"
        Me.txtnomewebsiteresultados.Size = New System.Drawing.Size(366, 20)
        Me.txtnomewebsiteresultados.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.txtnomewebsiteresultados, "Endereço do site com resultados")
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.Location = New System.Drawing.Point(9, 153)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(77, 13)
        Me.Label149.TabIndex = 16
        Me.Label149.Text = "Endereço Site:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 21)
        Me.TextBox1.MaxLength = 255
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(305, 20)
        Me.TextBox1.TabIndex = 1
        '
        'txtpastaarquivosservidor
        '
        Me.txtpastaarquivosservidor.Location = New System.Drawing.Point(147, 191)
        Me.txtpastaarquivosservidor.MaxLength = 100
        Me.txtpastaarquivosservidor.Name = "txtpastaarquivosservidor"
        Me.txtpastaarquivosservidor.Size = New System.Drawing.Size(366, 20)
        Me.txtpastaarquivosservidor.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.txtpastaarquivosservidor, "Pasta complementar onde ficarão os arquivos enviados")
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.Location = New System.Drawing.Point(9, 195)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(80, 13)
        Me.Label148.TabIndex = 20
        Me.Label148.Text = "Pasta arquivos:"
        '
        'txtlinkpaginaresultados
        '
        Me.txtlinkpaginaresultados.Location = New System.Drawing.Point(147, 128)
        Me.txtlinkpaginaresultados.MaxLength = 100
        Me.txtlinkpaginaresultados.Name = "txtlinkpaginaresultados"
        Me.txtlinkpaginaresultados.Size = New System.Drawing.Size(366, 20)
        Me.txtlinkpaginaresultados.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.txtlinkpaginaresultados, "Link da página com acesso aos resultados de exames em PDF")
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.Location = New System.Drawing.Point(9, 132)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(116, 13)
        Me.Label142.TabIndex = 14
        Me.Label142.Text = "Link página resultados:"
        '
        'txtftpserver
        '
        Me.txtftpserver.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txtftpserver.Location = New System.Drawing.Point(147, 85)
        Me.txtftpserver.MaxLength = 50
        Me.txtftpserver.Name = "txtftpserver"
        Me.txtftpserver.Size = New System.Drawing.Size(171, 20)
        Me.txtftpserver.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtftpserver, "Nome ou IP do servidor de FTP. Fornecido pelo provedor do serviço/hospedagem")
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Location = New System.Drawing.Point(324, 89)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(35, 13)
        Me.Label86.TabIndex = 8
        Me.Label86.Text = "Porta:"
        Me.Label86.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.TextBox2.Location = New System.Drawing.Point(365, 85)
        Me.TextBox2.MaxLength = 3
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(33, 20)
        Me.TextBox2.TabIndex = 9
        Me.TextBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.TextBox2, "Nº da porta do serviço FTP, fornecido pelo provedor.")
        Me.TextBox2.Visible = False
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Location = New System.Drawing.Point(9, 89)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(72, 13)
        Me.Label85.TabIndex = 6
        Me.Label85.Text = "Servidor FTP:"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.Location = New System.Drawing.Point(6, 43)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(187, 13)
        Me.Label84.TabIndex = 5
        Me.Label84.Text = "Envio de arquivos de resultado:"
        '
        'txtsenhaftp
        '
        Me.txtsenhaftp.Location = New System.Drawing.Point(366, 107)
        Me.txtsenhaftp.MaxLength = 20
        Me.txtsenhaftp.Name = "txtsenhaftp"
        Me.txtsenhaftp.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtsenhaftp.Size = New System.Drawing.Size(147, 20)
        Me.txtsenhaftp.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtsenhaftp, "Senha do usuário FTP, fornecido pelo provedor.")
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Location = New System.Drawing.Point(324, 111)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(41, 13)
        Me.Label88.TabIndex = 12
        Me.Label88.Text = "Senha:"
        '
        'txtusuarioftp
        '
        Me.txtusuarioftp.Location = New System.Drawing.Point(147, 107)
        Me.txtusuarioftp.MaxLength = 70
        Me.txtusuarioftp.Name = "txtusuarioftp"
        Me.txtusuarioftp.Size = New System.Drawing.Size(171, 20)
        Me.txtusuarioftp.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtusuarioftp, "Nome do usuário FTP, fornecido pelo provedor.")
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(9, 111)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(46, 13)
        Me.Label87.TabIndex = 10
        Me.Label87.Text = "Usuário:"
        '
        'mskhorarioentrega
        '
        Me.mskhorarioentrega.Location = New System.Drawing.Point(150, 97)
        Me.mskhorarioentrega.Mask = "00:00"
        Me.mskhorarioentrega.Name = "mskhorarioentrega"
        Me.mskhorarioentrega.Size = New System.Drawing.Size(36, 20)
        Me.mskhorarioentrega.TabIndex = 15
        '
        'lblidcontabil
        '
        Me.lblidcontabil.BackColor = System.Drawing.Color.Transparent
        Me.lblidcontabil.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidcontabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidcontabil.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidcontabil.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidcontabil.ImageKey = "(none)"
        Me.lblidcontabil.Location = New System.Drawing.Point(264, 52)
        Me.lblidcontabil.Name = "lblidcontabil"
        Me.lblidcontabil.Size = New System.Drawing.Size(31, 11)
        Me.lblidcontabil.TabIndex = 10
        Me.lblidcontabil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidcontabil.Visible = False
        '
        'cboidcontabil
        '
        Me.cboidcontabil.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidcontabil.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidcontabil.FormattingEnabled = True
        Me.cboidcontabil.Location = New System.Drawing.Point(149, 141)
        Me.cboidcontabil.Name = "cboidcontabil"
        Me.cboidcontabil.Size = New System.Drawing.Size(261, 21)
        Me.cboidcontabil.Sorted = True
        Me.cboidcontabil.TabIndex = 20
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 145)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(108, 13)
        Me.Label20.TabIndex = 19
        Me.Label20.Text = "Cód. contábil padrão:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(232, 79)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(26, 13)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "dias"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 79)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(172, 13)
        Me.Label18.TabIndex = 11
        Me.Label18.Text = "Prazo vencto após entrega exame:"
        '
        'mskPrazoVenctoAposEntrega
        '
        Me.mskPrazoVenctoAposEntrega.Location = New System.Drawing.Point(192, 75)
        Me.mskPrazoVenctoAposEntrega.Mask = "000"
        Me.mskPrazoVenctoAposEntrega.Name = "mskPrazoVenctoAposEntrega"
        Me.mskPrazoVenctoAposEntrega.Size = New System.Drawing.Size(36, 20)
        Me.mskPrazoVenctoAposEntrega.TabIndex = 12
        '
        'lblidfuncionariort
        '
        Me.lblidfuncionariort.BackColor = System.Drawing.Color.Transparent
        Me.lblidfuncionariort.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidfuncionariort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidfuncionariort.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidfuncionariort.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidfuncionariort.ImageKey = "(none)"
        Me.lblidfuncionariort.Location = New System.Drawing.Point(264, 12)
        Me.lblidfuncionariort.Name = "lblidfuncionariort"
        Me.lblidfuncionariort.Size = New System.Drawing.Size(31, 11)
        Me.lblidfuncionariort.TabIndex = 7
        Me.lblidfuncionariort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboidfuncionariort
        '
        Me.cboidfuncionariort.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidfuncionariort.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidfuncionariort.FormattingEnabled = True
        Me.cboidfuncionariort.Location = New System.Drawing.Point(149, 207)
        Me.cboidfuncionariort.Name = "cboidfuncionariort"
        Me.cboidfuncionariort.Size = New System.Drawing.Size(261, 21)
        Me.cboidfuncionariort.Sorted = True
        Me.cboidfuncionariort.TabIndex = 26
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 211)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(114, 13)
        Me.Label17.TabIndex = 25
        Me.Label17.Text = "Responsável Técnico:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(189, 57)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(26, 13)
        Me.Label12.TabIndex = 6
        Me.Label12.Text = "dias"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 57)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(133, 13)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Prazo validade orçamento:"
        '
        'mskprazovalidadeorcamento
        '
        Me.mskprazovalidadeorcamento.Location = New System.Drawing.Point(149, 53)
        Me.mskprazovalidadeorcamento.Mask = "000"
        Me.mskprazovalidadeorcamento.Name = "mskprazovalidadeorcamento"
        Me.mskprazovalidadeorcamento.Size = New System.Drawing.Size(36, 20)
        Me.mskprazovalidadeorcamento.TabIndex = 5
        '
        'lblidconveniopadrao
        '
        Me.lblidconveniopadrao.BackColor = System.Drawing.Color.Transparent
        Me.lblidconveniopadrao.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidconveniopadrao.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidconveniopadrao.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidconveniopadrao.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidconveniopadrao.ImageKey = "(none)"
        Me.lblidconveniopadrao.Location = New System.Drawing.Point(264, 37)
        Me.lblidconveniopadrao.Name = "lblidconveniopadrao"
        Me.lblidconveniopadrao.Size = New System.Drawing.Size(31, 11)
        Me.lblidconveniopadrao.TabIndex = 9
        Me.lblidconveniopadrao.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidconveniopadrao.Visible = False
        '
        'cboidconveniopadrao
        '
        Me.cboidconveniopadrao.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidconveniopadrao.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidconveniopadrao.FormattingEnabled = True
        Me.cboidconveniopadrao.Location = New System.Drawing.Point(149, 185)
        Me.cboidconveniopadrao.Name = "cboidconveniopadrao"
        Me.cboidconveniopadrao.Size = New System.Drawing.Size(261, 21)
        Me.cboidconveniopadrao.Sorted = True
        Me.cboidconveniopadrao.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 189)
        Me.Label11.Name = "Label11"
    End Sub

End Class
