<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmRestatisticas
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.cmdIncluir = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdExcluir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPesquisa = New System.Windows.Forms.TextBox()
        Me.cmdPesquisar = New System.Windows.Forms.Button()
        Me.dgvEstatisticas = New System.Windows.Forms.DataGridView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtdescricao = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboidexame = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboidexamelaudo = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboidexamelaudopropriedade_imprimir = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtrotulo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboidexamelaudopropriedade_condicao = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbooperador = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtcondicao = New System.Windows.Forms.TextBox()
        Me.btnAddExame = New System.Windows.Forms.Button()
        Me.btnRemoveExame = New System.Windows.Forms.Button()
        Me.dgvExames = New System.Windows.Forms.DataGridView()
        CType(Me.dgvEstatisticas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvExames, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdIncluir
        '
        Me.cmdIncluir.Location = New System.Drawing.Point(12, 10)
        Me.cmdIncluir.Name = "cmdIncluir"
        Me.cmdIncluir.Size = New System.Drawing.Size(86, 30)
        Me.cmdIncluir.TabIndex = 0
        Me.cmdIncluir.Text = "&Incluir"
        Me.cmdIncluir.UseVisualStyleBackColor = True
        '
        'cmdAlterar
        '
        Me.cmdAlterar.Location = New System.Drawing.Point(100, 10)
        Me.cmdAlterar.Name = "cmdAlterar"
        Me.cmdAlterar.Size = New System.Drawing.Size(86, 30)
        Me.cmdAlterar.TabIndex = 1
        Me.cmdAlterar.Text = "&Alterar"
        Me.cmdAlterar.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(188, 10)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(86, 30)
        Me.cmdAdd.TabIndex = 2
        Me.cmdAdd.Text = "&Gravar"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdExcluir
        '
        Me.cmdExcluir.Location = New System.Drawing.Point(276, 10)
        Me.cmdExcluir.Name = "cmdExcluir"
        Me.cmdExcluir.Size = New System.Drawing.Size(86, 30)
        Me.cmdExcluir.TabIndex = 3
        Me.cmdExcluir.Text = "&Excluir"
        Me.cmdExcluir.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Location = New System.Drawing.Point(364, 10)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(86, 30)
        Me.cmdCancelar.TabIndex = 4
        Me.cmdCancelar.Text = "&Voltar"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdImprimir
        '
        Me.cmdImprimir.Location = New System.Drawing.Point(452, 10)
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Size = New System.Drawing.Size(86, 30)
        Me.cmdImprimir.TabIndex = 5
        Me.cmdImprimir.Text = "Im&primir"
        Me.cmdImprimir.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Location = New System.Drawing.Point(690, 10)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(86, 30)
        Me.btnSair.TabIndex = 6
        Me.btnSair.Text = "&Sair"
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 54)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Pesquisar"
        '
        'txtPesquisa
        '
        Me.txtPesquisa.Location = New System.Drawing.Point(12, 70)
        Me.txtPesquisa.Name = "txtPesquisa"
        Me.txtPesquisa.Size = New System.Drawing.Size(180, 20)
        Me.txtPesquisa.TabIndex = 8
        '
        'cmdPesquisar
        '
        Me.cmdPesquisar.Location = New System.Drawing.Point(196, 68)
        Me.cmdPesquisar.Name = "cmdPesquisar"
        Me.cmdPesquisar.Size = New System.Drawing.Size(60, 24)
        Me.cmdPesquisar.TabIndex = 9
        Me.cmdPesquisar.Text = "&Buscar"
        Me.cmdPesquisar.UseVisualStyleBackColor = True
        '
        'dgvEstatisticas
        '
        Me.dgvEstatisticas.Location = New System.Drawing.Point(12, 96)
        Me.dgvEstatisticas.Name = "dgvEstatisticas"
        Me.dgvEstatisticas.Size = New System.Drawing.Size(244, 330)
        Me.dgvEstatisticas.TabIndex = 10
        Me.dgvEstatisticas.AllowUserToAddRows = False
        Me.dgvEstatisticas.AllowUserToDeleteRows = False
        Me.dgvEstatisticas.ReadOnly = True
        Me.dgvEstatisticas.MultiSelect = False
        Me.dgvEstatisticas.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(270, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Código"
        '
        'txtCodigo
        '
        Me.txtCodigo.Location = New System.Drawing.Point(270, 70)
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo.TabIndex = 12
        Me.txtCodigo.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(350, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Descrição"
        '
        'txtdescricao
        '
        Me.txtdescricao.Location = New System.Drawing.Point(350, 70)
        Me.txtdescricao.Name = "txtdescricao"
        Me.txtdescricao.Size = New System.Drawing.Size(426, 20)
        Me.txtdescricao.TabIndex = 14
        Me.txtdescricao.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtdescricao.MaxLength = 100
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(270, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Exame"
        '
        'cboidexame
        '
        Me.cboidexame.Location = New System.Drawing.Point(270, 114)
        Me.cboidexame.Name = "cboidexame"
        Me.cboidexame.Size = New System.Drawing.Size(250, 21)
        Me.cboidexame.TabIndex = 16
        Me.cboidexame.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(526, 98)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Leiaute"
        '
        'cboidexamelaudo
        '
        Me.cboidexamelaudo.Location = New System.Drawing.Point(526, 114)
        Me.cboidexamelaudo.Name = "cboidexamelaudo"
        Me.cboidexamelaudo.Size = New System.Drawing.Size(250, 21)
        Me.cboidexamelaudo.TabIndex = 18
        Me.cboidexamelaudo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(270, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Propriedade a imprimir"
        '
        'cboidexamelaudopropriedade_imprimir
        '
        Me.cboidexamelaudopropriedade_imprimir.Location = New System.Drawing.Point(270, 156)
        Me.cboidexamelaudopropriedade_imprimir.Name = "cboidexamelaudopropriedade_imprimir"
        Me.cboidexamelaudopropriedade_imprimir.Size = New System.Drawing.Size(250, 21)
        Me.cboidexamelaudopropriedade_imprimir.TabIndex = 20
        Me.cboidexamelaudopropriedade_imprimir.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(526, 140)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Rótulo"
        '
        'txtrotulo
        '
        Me.txtrotulo.Location = New System.Drawing.Point(526, 156)
        Me.txtrotulo.Name = "txtrotulo"
        Me.txtrotulo.Size = New System.Drawing.Size(250, 20)
        Me.txtrotulo.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(270, 182)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Condição: propriedade"
        '
        'cboidexamelaudopropriedade_condicao
        '
        Me.cboidexamelaudopropriedade_condicao.Location = New System.Drawing.Point(270, 198)
        Me.cboidexamelaudopropriedade_condicao.Name = "cboidexamelaudopropriedade_condicao"
        Me.cboidexamelaudopropriedade_condicao.Size = New System.Drawing.Size(250, 21)
        Me.cboidexamelaudopropriedade_condicao.TabIndex = 24
        Me.cboidexamelaudopropriedade_condicao.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(526, 182)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Operador"
        '
        'cbooperador
        '
        Me.cbooperador.Location = New System.Drawing.Point(526, 198)
        Me.cbooperador.Name = "cbooperador"
        Me.cbooperador.Size = New System.Drawing.Size(50, 21)
        Me.cbooperador.TabIndex = 26
        Me.cbooperador.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(582, 182)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Valor"
        '
        'txtcondicao
        '
        Me.txtcondicao.Location = New System.Drawing.Point(582, 198)
        Me.txtcondicao.Name = "txtcondicao"
        Me.txtcondicao.Size = New System.Drawing.Size(194, 20)
        Me.txtcondicao.TabIndex = 28
        '
        'btnAddExame
        '
        Me.btnAddExame.Location = New System.Drawing.Point(606, 224)
        Me.btnAddExame.Name = "btnAddExame"
        Me.btnAddExame.Size = New System.Drawing.Size(84, 26)
        Me.btnAddExame.TabIndex = 29
        Me.btnAddExame.Text = "Adicionar"
        Me.btnAddExame.UseVisualStyleBackColor = True
        '
        'btnRemoveExame
        '
        Me.btnRemoveExame.Location = New System.Drawing.Point(692, 224)
        Me.btnRemoveExame.Name = "btnRemoveExame"
        Me.btnRemoveExame.Size = New System.Drawing.Size(84, 26)
        Me.btnRemoveExame.TabIndex = 30
        Me.btnRemoveExame.Text = "Remover"
        Me.btnRemoveExame.UseVisualStyleBackColor = True
        '
        'dgvExames
        '
        Me.dgvExames.Location = New System.Drawing.Point(270, 256)
        Me.dgvExames.Name = "dgvExames"
        Me.dgvExames.Size = New System.Drawing.Size(506, 170)
        Me.dgvExames.TabIndex = 31
        Me.dgvExames.AllowUserToAddRows = False
        Me.dgvExames.AllowUserToDeleteRows = False
        Me.dgvExames.ReadOnly = True
        Me.dgvExames.MultiSelect = False
        Me.dgvExames.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'frmRestatisticas
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(790, 440)
        Me.Controls.Add(Me.cmdIncluir)
        Me.Controls.Add(Me.cmdAlterar)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.cmdExcluir)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdImprimir)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPesquisa)
        Me.Controls.Add(Me.cmdPesquisar)
        Me.Controls.Add(Me.dgvEstatisticas)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodigo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtdescricao)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboidexame)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cboidexamelaudo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboidexamelaudopropriedade_imprimir)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtrotulo)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cboidexamelaudopropriedade_condicao)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.cbooperador)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtcondicao)
        Me.Controls.Add(Me.btnAddExame)
        Me.Controls.Add(Me.btnRemoveExame)
        Me.Controls.Add(Me.dgvExames)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmRestatisticas"
        Me.Text = "Estatísticas de Resultados"
        CType(Me.dgvEstatisticas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvExames, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmdIncluir As System.Windows.Forms.Button
    Friend WithEvents cmdAlterar As System.Windows.Forms.Button
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdExcluir As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdImprimir As System.Windows.Forms.Button
    Friend WithEvents btnSair As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPesquisa As System.Windows.Forms.TextBox
    Friend WithEvents cmdPesquisar As System.Windows.Forms.Button
    Friend WithEvents dgvEstatisticas As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCodigo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtdescricao As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboidexame As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboidexamelaudo As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboidexamelaudopropriedade_imprimir As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtrotulo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboidexamelaudopropriedade_condicao As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbooperador As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtcondicao As System.Windows.Forms.TextBox
    Friend WithEvents btnAddExame As System.Windows.Forms.Button
    Friend WithEvents btnRemoveExame As System.Windows.Forms.Button
    Friend WithEvents dgvExames As System.Windows.Forms.DataGridView
End Class
