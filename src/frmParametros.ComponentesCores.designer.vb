Partial Class frmParametros
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmParametros))
        Me.btnCampoPadrao.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCampoPadrao.Location = New System.Drawing.Point(124, 90)
        Me.btnCampoPadrao.Name = "btnCampoPadrao"
        Me.btnCampoPadrao.Size = New System.Drawing.Size(33, 22)
        Me.btnCampoPadrao.TabIndex = 7
        Me.btnCampoPadrao.UseVisualStyleBackColor = True
        Me.Label170.AutoSize = True
        Me.Label170.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.Location = New System.Drawing.Point(23, 141)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(221, 12)
        Me.Label170.TabIndex = 190
        Me.Label170.Text = "Escolha um padrão ou altere os itens individualmente"
        Me.btnOkCor.Location = New System.Drawing.Point(306, 38)
        Me.btnOkCor.Name = "btnOkCor"
        Me.btnOkCor.Size = New System.Drawing.Size(33, 22)
        Me.btnOkCor.TabIndex = 189
        Me.btnOkCor.Text = "Ok"
        Me.ToolTip1.SetToolTip(Me.btnOkCor, "Aplicar o padrão sugerido")
        Me.btnOkCor.UseVisualStyleBackColor = True
        Me.btnCampoAtual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCampoAtual.Location = New System.Drawing.Point(124, 67)
        Me.btnCampoAtual.Name = "btnCampoAtual"
        Me.btnCampoAtual.Size = New System.Drawing.Size(33, 22)
        Me.btnCampoAtual.TabIndex = 5
        Me.btnCampoAtual.UseVisualStyleBackColor = True
        Me.btnCorFundo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCorFundo.Location = New System.Drawing.Point(124, 21)
        Me.btnCorFundo.Name = "btnCorFundo"
        Me.btnCorFundo.Size = New System.Drawing.Size(33, 22)
        Me.btnCorFundo.TabIndex = 1
        Me.btnCorFundo.UseVisualStyleBackColor = True
        Me.btnCorPesquisa.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCorPesquisa.Location = New System.Drawing.Point(124, 44)
        Me.btnCorPesquisa.Name = "btnCorPesquisa"
        Me.btnCorPesquisa.Size = New System.Drawing.Size(33, 22)
        Me.btnCorPesquisa.TabIndex = 3
        Me.btnCorPesquisa.UseVisualStyleBackColor = True
        Me.Label132.AutoSize = True
        Me.Label132.Location = New System.Drawing.Point(163, 22)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(97, 13)
        Me.Label132.TabIndex = 188
        Me.Label132.Text = "Padrões sugeridos:"
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Azul Celeste - Padrão", "Pumpkin", "Dark Blue", "Navy", "Pink", "Dark", "Verde Floresta", "Turquesa", "Cobre Claro", "Azul"})
        Me.ComboBox1.Location = New System.Drawing.Point(163, 39)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(140, 21)
        Me.ComboBox1.TabIndex = 187
        Me.btnCorFontes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCorFontes.Location = New System.Drawing.Point(124, 113)
        Me.btnCorFontes.Name = "btnCorFontes"
        Me.btnCorFontes.Size = New System.Drawing.Size(33, 22)
        Me.btnCorFontes.TabIndex = 185
        Me.btnCorFontes.UseVisualStyleBackColor = True
        Me.Label133.AutoSize = True
        Me.Label133.Location = New System.Drawing.Point(6, 118)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(39, 13)
        Me.Label133.TabIndex = 184
        Me.Label133.Text = "Fontes"
        Me.lblcorfontes.BackColor = System.Drawing.Color.Transparent
        Me.lblcorfontes.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcorfontes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcorfontes.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblcorfontes.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblcorfontes.ImageKey = "(none)"
        Me.lblcorfontes.Location = New System.Drawing.Point(120, 122)
        Me.lblcorfontes.Name = "lblcorfontes"
        Me.lblcorfontes.Size = New System.Drawing.Size(25, 11)
        Me.lblcorfontes.TabIndex = 186
        Me.lblcorfontes.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcorfontes.Visible = False
        Me.Label134.AutoSize = True
        Me.Label134.Location = New System.Drawing.Point(6, 95)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(89, 13)
        Me.Label134.TabIndex = 137
        Me.Label134.Text = "Campo sem foco:"
        Me.Label136.AutoSize = True
        Me.Label136.Location = New System.Drawing.Point(6, 72)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(90, 13)
        Me.Label136.TabIndex = 135
        Me.Label136.Text = "Campo com foco:"
        Me.Label139.AutoSize = True
        Me.Label139.Location = New System.Drawing.Point(6, 49)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(118, 13)
        Me.Label139.TabIndex = 132
        Me.Label139.Text = "Formulário de pesquisa:"
        Me.Label140.AutoSize = True
        Me.Label140.Location = New System.Drawing.Point(6, 26)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(82, 13)
        Me.Label140.TabIndex = 131
        Me.Label140.Text = "Fundo principal:"
        Me.lblcorfundoformularios.BackColor = System.Drawing.Color.Transparent
        Me.lblcorfundoformularios.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcorfundoformularios.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcorfundoformularios.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblcorfundoformularios.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblcorfundoformularios.ImageKey = "(none)"
        Me.lblcorfundoformularios.Location = New System.Drawing.Point(120, 28)
        Me.lblcorfundoformularios.Name = "lblcorfundoformularios"
        Me.lblcorfundoformularios.Size = New System.Drawing.Size(25, 11)
        Me.lblcorfundoformularios.TabIndex = 180
        Me.lblcorfundoformularios.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcorfundoformularios.Visible = False
        Me.lblcorfundoformulariopesquisa.BackColor = System.Drawing.Color.Transparent
        Me.lblcorfundoformulariopesquisa.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcorfundoformulariopesquisa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcorfundoformulariopesquisa.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblcorfundoformulariopesquisa.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblcorfundoformulariopesquisa.ImageKey = "(none)"
        Me.lblcorfundoformulariopesquisa.Location = New System.Drawing.Point(120, 51)
        Me.lblcorfundoformulariopesquisa.Name = "lblcorfundoformulariopesquisa"
        Me.lblcorfundoformulariopesquisa.Size = New System.Drawing.Size(25, 11)
        Me.lblcorfundoformulariopesquisa.TabIndex = 181
        Me.lblcorfundoformulariopesquisa.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcorfundoformulariopesquisa.Visible = False
        Me.lblcordestaquecampo.BackColor = System.Drawing.Color.Transparent
        Me.lblcordestaquecampo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcordestaquecampo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcordestaquecampo.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblcordestaquecampo.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblcordestaquecampo.ImageKey = "(none)"
        Me.lblcordestaquecampo.Location = New System.Drawing.Point(120, 75)
        Me.lblcordestaquecampo.Name = "lblcordestaquecampo"
        Me.lblcordestaquecampo.Size = New System.Drawing.Size(25, 11)
        Me.lblcordestaquecampo.TabIndex = 182
        Me.lblcordestaquecampo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcordestaquecampo.Visible = False
        Me.lblcorpadraocampo.BackColor = System.Drawing.Color.Transparent
        Me.lblcorpadraocampo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcorpadraocampo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcorpadraocampo.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblcorpadraocampo.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblcorpadraocampo.ImageKey = "(none)"
        Me.lblcorpadraocampo.Location = New System.Drawing.Point(120, 98)
        Me.lblcorpadraocampo.Name = "lblcorpadraocampo"
        Me.lblcorpadraocampo.Size = New System.Drawing.Size(25, 11)
        Me.lblcorpadraocampo.TabIndex = 183
        Me.lblcorpadraocampo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblcorpadraocampo.Visible = False
        Me.cboAcesso.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cboAcesso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAcesso.FormattingEnabled = True
        Me.cboAcesso.Items.AddRange(New Object() {"00 - Configurar dados da empresa: Endereço, logomarca, etc.", "01 - Configurar parâmetros gerais: Definir prazos, RT, convênio padrão, etc.", "02 - Configurar envio de e-mails e SMS", "03 - Configurar os resultados na internet (envio dos PDFs para consulta web)", "04 - Configurar impressão: Impressoras, etiqueta padrão, etc.", "05 - Configurar impressão: Laudos/Resultados", "06 - Configurar impressão: Cabeçalhos", "07 - Configurar impressão: Identificação paciente/pedido", "08 - Configurar mensagens: Rodapés", "09 - Configurar mensagens: SMS", "10 - Configurar a aparência do sistema: cores, fundo, disposição do menu, etc."})
        Me.cboAcesso.Location = New System.Drawing.Point(241, 447)
        Me.cboAcesso.Name = "cboAcesso"
        Me.cboAcesso.Size = New System.Drawing.Size(428, 21)
        Me.cboAcesso.TabIndex = 140
        Me.sfdImage.FileName = "Webcam1"
        Me.sfdImage.Filter = "Bitmap|*.bmp"
        Me.cboidconvenio.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidconvenio.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidconvenio.FormattingEnabled = True
        Me.cboidconvenio.Location = New System.Drawing.Point(154, 338)
        Me.cboidconvenio.Name = "cboidconvenio"
        Me.cboidconvenio.Size = New System.Drawing.Size(307, 21)
        Me.cboidconvenio.Sorted = True
        Me.cboidconvenio.TabIndex = 151
        Me.ToolTip1.IsBalloon = True
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(938, 437)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 2
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        Me.cmdAlterar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAlterar.FlatAppearance.BorderSize = 0
        Me.cmdAlterar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAlterar.Image = My.Resources.Resources.editar_48x48
        Me.cmdAlterar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAlterar.Location = New System.Drawing.Point(27, 437)
        Me.cmdAlterar.Name = "cmdAlterar"
        Me.cmdAlterar.Size = New System.Drawing.Size(96, 40)
        Me.cmdAlterar.TabIndex = 1
        Me.cmdAlterar.Text = "&Gravar"
        Me.cmdAlterar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAlterar.UseVisualStyleBackColor = True
        Me.chkimprimircns.AutoSize = True
        Me.chkimprimircns.Location = New System.Drawing.Point(19, 246)
        Me.chkimprimircns.Name = "chkimprimircns"
        Me.chkimprimircns.Size = New System.Drawing.Size(392, 17)
        Me.chkimprimircns.TabIndex = 218
        Me.chkimprimircns.TabStop = False
        Me.chkimprimircns.Text = "Imprimir o número do CNS com os dados do profissional que assina resultados"
        Me.ToolTip1.SetToolTip(Me.chkimprimircns, "Deixe marcado caso queira que o número da CNS do responsável pela liberação do ex" &
        "ame seja impresso abaixo do seu nome")
        Me.chkimprimircns.UseVisualStyleBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1003, 481)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.cmdAlterar)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmParametros"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Parâmetros do Sistema"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.picFoto01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.gbLocal.ResumeLayout(False)
        Me.gbLocal.PerformLayout()
        Me.gbAPI_SMS.ResumeLayout(False)
        Me.gbAPI_SMS.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.gbPsw.ResumeLayout(False)
        Me.gbPsw.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        Me.TabPage11.ResumeLayout(False)
        Me.TabPage11.PerformLayout()
        Me.TabPage12.ResumeLayout(False)
        Me.TabPage12.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabControl5.ResumeLayout(False)
        Me.TabPage13.ResumeLayout(False)
        Me.TabPage13.PerformLayout()
        Me.TabPage14.ResumeLayout(False)
        Me.TabPage14.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage15.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.picfoto4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picfoto3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picfoto2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picfoto1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub


End Class
