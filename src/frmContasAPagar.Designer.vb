Partial Class frmContasAPagar
    Inherits System.Windows.Forms.Form

    'NOTA: o procedimento a seguir é exigido pelo Windows Form Designer
    'Pode ser modificado usando o Windows Form Designer.  
    'Não o modifique usando o editor de códigos.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmContasAPagar))
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lblidos = New System.Windows.Forms.Label()
        Me.lblidorcamento = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cboformapagamento = New System.Windows.Forms.ComboBox()
        Me.cbotipobaixa = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblidbanco = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cboidbanco = New System.Windows.Forms.ComboBox()
        Me.txtnumcheque = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblIdespecie = New System.Windows.Forms.Label()
        Me.cboespecie = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtbanco = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.mskjuros = New System.Windows.Forms.MaskedTextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.mskmulta = New System.Windows.Forms.MaskedTextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.mskdesconto = New System.Windows.Forms.MaskedTextBox()
        Me.mskvalorpago = New System.Windows.Forms.MaskedTextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.mskdatapgamento = New System.Windows.Forms.DateTimePicker()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.mskreferencia = New System.Windows.Forms.MaskedTextBox()
        Me.mskdatadoc = New System.Windows.Forms.DateTimePicker()
        Me.mskvencimento = New System.Windows.Forms.DateTimePicker()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cbotipodoc = New System.Windows.Forms.ComboBox()
        Me.lblcodfornecedor = New System.Windows.Forms.Label()
        Me.lblIdContabil = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.cbocodfornecedor = New System.Windows.Forms.ComboBox()
        Me.cboIdContabil = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.mskparcela = New System.Windows.Forms.MaskedTextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboformacobranca = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.mskvalor = New System.Windows.Forms.MaskedTextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblidpostodecoleta = New System.Windows.Forms.Label()
        Me.cboidpostodecoleta = New System.Windows.Forms.ComboBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.btnlog = New System.Windows.Forms.Button()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdPesquisar = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lblMontante = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.mskjurosperc = New System.Windows.Forms.MaskedTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.mskmultaperc = New System.Windows.Forms.MaskedTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.mskdescontoperc = New System.Windows.Forms.MaskedTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtnossonumero = New System.Windows.Forms.TextBox()
        Me.txtnumerodoc = New System.Windows.Forms.TextBox()
        Me.txthistorico = New System.Windows.Forms.TextBox()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSoma = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdIncluir = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.cmdExcluir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdPgto = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnClonar = New System.Windows.Forms.Button()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(8, 54)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(111, 13)
        Me.Label26.TabIndex = 54
        Me.Label26.Text = "Forma de Pagamento:"
        '
        'lblidos
        '
        Me.lblidos.BackColor = System.Drawing.Color.Transparent
        Me.lblidos.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidos.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidos.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidos.ImageKey = "(none)"
        Me.lblidos.Location = New System.Drawing.Point(512, 28)
        Me.lblidos.Name = "lblidos"
        Me.lblidos.Size = New System.Drawing.Size(50, 21)
        Me.lblidos.TabIndex = 7
        Me.lblidos.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidos.Visible = False
        '
        'lblidorcamento
        '
        Me.lblidorcamento.BackColor = System.Drawing.Color.Transparent
        Me.lblidorcamento.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidorcamento.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidorcamento.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidorcamento.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidorcamento.ImageKey = "(none)"
        Me.lblidorcamento.Location = New System.Drawing.Point(466, 28)
        Me.lblidorcamento.Name = "lblidorcamento"
        Me.lblidorcamento.Size = New System.Drawing.Size(43, 21)
        Me.lblidorcamento.TabIndex = 9
        Me.lblidorcamento.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidorcamento.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(363, 91)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 13)
        Me.Label19.TabIndex = 16
        Me.Label19.Text = "Nosso Número:"
        '
        'cboformapagamento
        '
        Me.cboformapagamento.FormattingEnabled = True
        Me.cboformapagamento.Items.AddRange(New Object() {"0 - Caixa da Empresa", "1 - Boleto", "2 - Cheque pré compensado", "3 - Em C/C", "4 - Outra"})
        Me.cboformapagamento.Location = New System.Drawing.Point(10, 70)
        Me.cboformapagamento.Name = "cboformapagamento"
        Me.cboformapagamento.Size = New System.Drawing.Size(237, 21)
        Me.cboformapagamento.TabIndex = 55
        '
        'cbotipobaixa
        '
        Me.cbotipobaixa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbotipobaixa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbotipobaixa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbotipobaixa.FormattingEnabled = True
        Me.cbotipobaixa.Items.AddRange(New Object() {"0 - Total", "1 - Parcial"})
        Me.cbotipobaixa.Location = New System.Drawing.Point(9, 29)
        Me.cbotipobaixa.Name = "cbotipobaixa"
        Me.cbotipobaixa.Size = New System.Drawing.Size(80, 21)
        Me.cbotipobaixa.TabIndex = 43
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(250, 56)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(48, 13)
        Me.Label27.TabIndex = 56
        Me.Label27.Text = "Espécie:"
        '
        'lblidbanco
        '
        Me.lblidbanco.BackColor = System.Drawing.Color.Transparent
        Me.lblidbanco.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidbanco.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidbanco.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidbanco.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidbanco.ImageKey = "(none)"
        Me.lblidbanco.Location = New System.Drawing.Point(325, 250)
        Me.lblidbanco.Name = "lblidbanco"
        Me.lblidbanco.Size = New System.Drawing.Size(33, 14)
        Me.lblidbanco.TabIndex = 37
        Me.lblidbanco.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(8, 251)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(194, 13)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Banco relaciondo a forma de cobrança:"
        '
        'cboidbanco
        '
        Me.cboidbanco.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboidbanco.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidbanco.FormattingEnabled = True
        Me.cboidbanco.Location = New System.Drawing.Point(10, 267)
        Me.cboidbanco.Name = "cboidbanco"
        Me.cboidbanco.Size = New System.Drawing.Size(347, 21)
        Me.cboidbanco.TabIndex = 36
        '
        'txtnumcheque
        '
        Me.txtnumcheque.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnumcheque.Location = New System.Drawing.Point(380, 70)
        Me.txtnumcheque.MaxLength = 6
        Me.txtnumcheque.Name = "txtnumcheque"
        Me.txtnumcheque.Size = New System.Drawing.Size(87, 20)
        Me.txtnumcheque.TabIndex = 60
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblIdespecie)
        Me.GroupBox3.Controls.Add(Me.cboespecie)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.txtbanco)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.txtnumcheque)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.cboformapagamento)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.cbotipobaixa)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.mskjuros)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.mskmulta)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.mskdesconto)
        Me.GroupBox3.Controls.Add(Me.mskvalorpago)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.mskdatapgamento)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Location = New System.Drawing.Point(10, 306)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(576, 97)
        Me.GroupBox3.TabIndex = 33
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Visible = False
        '
        'lblIdespecie
        '
        Me.lblIdespecie.BackColor = System.Drawing.Color.Transparent
        Me.lblIdespecie.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIdespecie.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdespecie.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblIdespecie.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblIdespecie.ImageKey = "(none)"
        Me.lblIdespecie.Location = New System.Drawing.Point(339, 54)
        Me.lblIdespecie.Name = "lblIdespecie"
        Me.lblIdespecie.Size = New System.Drawing.Size(33, 13)
        Me.lblIdespecie.TabIndex = 66
        Me.lblIdespecie.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblIdespecie.Visible = False
        '
        'cboespecie
        '
        Me.cboespecie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboespecie.FormattingEnabled = True
        Me.cboespecie.Items.AddRange(New Object() {"DINHEIRO", "CHEQUE", "OUTROS"})
        Me.cboespecie.Location = New System.Drawing.Point(253, 70)
        Me.cboespecie.Name = "cboespecie"
        Me.cboespecie.Size = New System.Drawing.Size(121, 21)
        Me.cboespecie.TabIndex = 57
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(469, 56)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(56, 13)
        Me.Label29.TabIndex = 61
        Me.Label29.Text = "Nº Banco:"
        '
        'txtbanco
        '
        Me.txtbanco.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtbanco.Location = New System.Drawing.Point(472, 70)
        Me.txtbanco.MaxLength = 3
        Me.txtbanco.Name = "txtbanco"
        Me.txtbanco.Size = New System.Drawing.Size(90, 20)
        Me.txtbanco.TabIndex = 62
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(378, 56)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(38, 13)
        Me.Label28.TabIndex = 59
        Me.Label28.Text = "Nº Ch."
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 13)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(59, 13)
        Me.Label25.TabIndex = 42
        Me.Label25.Text = "Tipo baixa:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(188, 13)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 13)
        Me.Label22.TabIndex = 46
        Me.Label22.Text = "Desconto R$:"
        '
        'mskjuros
        '
        Me.mskjuros.Location = New System.Drawing.Point(378, 29)
        Me.mskjuros.Name = "mskjuros"
        Me.mskjuros.Size = New System.Drawing.Size(90, 20)
        Me.mskjuros.TabIndex = 51
        Me.mskjuros.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskjuros.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(377, 13)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(93, 13)
        Me.Label23.TabIndex = 50
        Me.Label23.Text = "Juros de mora R$:"
        '
        'mskmulta
        '
        Me.mskmulta.Location = New System.Drawing.Point(284, 29)
        Me.mskmulta.Name = "mskmulta"
        Me.mskmulta.Size = New System.Drawing.Size(90, 20)
        Me.mskmulta.TabIndex = 49
        Me.mskmulta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskmulta.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(282, 13)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(85, 13)
        Me.Label24.TabIndex = 48
        Me.Label24.Text = "Multa atraso R$:"
        '
        'mskdesconto
        '
        Me.mskdesconto.Location = New System.Drawing.Point(190, 29)
        Me.mskdesconto.Name = "mskdesconto"
        Me.mskdesconto.Size = New System.Drawing.Size(90, 20)
        Me.mskdesconto.TabIndex = 47
        Me.mskdesconto.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskdesconto.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'mskvalorpago
        '
        Me.mskvalorpago.Location = New System.Drawing.Point(472, 29)
        Me.mskvalorpago.Name = "mskvalorpago"
        Me.mskvalorpago.Size = New System.Drawing.Size(90, 20)
        Me.mskvalorpago.TabIndex = 53
        Me.mskvalorpago.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskvalorpago.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(471, 13)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 13)
        Me.Label21.TabIndex = 52
        Me.Label21.Text = "Valor Pago:"
        '
        'mskdatapgamento
        '
        Me.mskdatapgamento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskdatapgamento.Location = New System.Drawing.Point(95, 29)
        Me.mskdatapgamento.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.mskdatapgamento.MinDate = New Date(1995, 1, 1, 0, 0, 0, 0)
        Me.mskdatapgamento.Name = "mskdatapgamento"
        Me.mskdatapgamento.Size = New System.Drawing.Size(86, 20)
        Me.mskdatapgamento.TabIndex = 45
        Me.mskdatapgamento.Value = New Date(2020, 12, 31, 0, 0, 0, 0)
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(92, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 13)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "Data Pagamento:"
        '
        'mskreferencia
        '
        Me.mskreferencia.Location = New System.Drawing.Point(504, 146)
        Me.mskreferencia.Mask = "00/0000"
        Me.mskreferencia.Name = "mskreferencia"
        Me.mskreferencia.Size = New System.Drawing.Size(60, 20)
        Me.mskreferencia.TabIndex = 22
        '
        'mskdatadoc
        '
        Me.mskdatadoc.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskdatadoc.Location = New System.Drawing.Point(275, 107)
        Me.mskdatadoc.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.mskdatadoc.MinDate = New Date(1995, 1, 1, 0, 0, 0, 0)
        Me.mskdatadoc.Name = "mskdatadoc"
        Me.mskdatadoc.Size = New System.Drawing.Size(86, 20)
        Me.mskdatadoc.TabIndex = 15
        '
        'mskvencimento
        '
        Me.mskvencimento.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.mskvencimento.Location = New System.Drawing.Point(478, 224)
        Me.mskvencimento.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.mskvencimento.MinDate = New Date(1995, 1, 1, 0, 0, 0, 0)
        Me.mskvencimento.Name = "mskvencimento"
        Me.mskvencimento.Size = New System.Drawing.Size(86, 20)
        Me.mskvencimento.TabIndex = 41
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(8, 209)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(73, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Desconto (%):"
        '
        'cbotipodoc
        '
        Me.cbotipodoc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbotipodoc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbotipodoc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbotipodoc.FormattingEnabled = True
        Me.cbotipodoc.Items.AddRange(New Object() {"0 - Outros", "1 - Nota Fiscal", "2 - Cupom", "3 - DANFE"})
        Me.cbotipodoc.Location = New System.Drawing.Point(10, 106)
        Me.cbotipodoc.Name = "cbotipodoc"
        Me.cbotipodoc.Size = New System.Drawing.Size(146, 21)
        Me.cbotipodoc.TabIndex = 11
        '
        'lblcodfornecedor
        '
        Me.lblcodfornecedor.BackColor = System.Drawing.Color.Transparent
        Me.lblcodfornecedor.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcodfornecedor.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcodfornecedor.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblcodfornecedor.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblcodfornecedor.ImageKey = "(none)"
        Me.lblcodfornecedor.Location = New System.Drawing.Point(529, 50)
        Me.lblcodfornecedor.Name = "lblcodfornecedor"
        Me.lblcodfornecedor.Size = New System.Drawing.Size(33, 14)
        Me.lblcodfornecedor.TabIndex = 5
        Me.lblcodfornecedor.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblIdContabil
        '
        Me.lblIdContabil.BackColor = System.Drawing.Color.Transparent
        Me.lblIdContabil.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblIdContabil.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdContabil.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblIdContabil.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblIdContabil.ImageKey = "(none)"
        Me.lblIdContabil.Location = New System.Drawing.Point(462, 129)
        Me.lblIdContabil.Name = "lblIdContabil"
        Me.lblIdContabil.Size = New System.Drawing.Size(33, 14)
        Me.lblIdContabil.TabIndex = 20
        Me.lblIdContabil.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 51)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(64, 13)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "Fornecedor:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(8, 129)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(204, 13)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Código Contábil associado ao movimento:"
        '
        'cbocodfornecedor
        '
        Me.cbocodfornecedor.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cbocodfornecedor.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cbocodfornecedor.FormattingEnabled = True
        Me.cbocodfornecedor.Location = New System.Drawing.Point(10, 67)
        Me.cbocodfornecedor.Name = "cbocodfornecedor"
        Me.cbocodfornecedor.Size = New System.Drawing.Size(554, 21)
        Me.cbocodfornecedor.TabIndex = 4
        '
        'cboIdContabil
        '
        Me.cboIdContabil.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Append
        Me.cboIdContabil.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIdContabil.FormattingEnabled = True
        Me.cboIdContabil.Location = New System.Drawing.Point(10, 145)
        Me.cboIdContabil.Name = "cboIdContabil"
        Me.cboIdContabil.Size = New System.Drawing.Size(488, 21)
        Me.cboIdContabil.TabIndex = 19
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(500, 130)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 13)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Referência:"
        '
        'mskparcela
        '
        Me.mskparcela.Location = New System.Drawing.Point(245, 225)
        Me.mskparcela.Name = "mskparcela"
        Me.mskparcela.Size = New System.Drawing.Size(40, 20)
        Me.mskparcela.TabIndex = 32
        Me.mskparcela.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        Me.mskparcela.ValidatingType = GetType(Integer)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(242, 209)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "Parcela:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(475, 207)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 13)
        Me.Label2.TabIndex = 40
        Me.Label2.Text = "Vencimento:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(462, 12)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Venda:"
        Me.Label12.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(272, 90)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "Data Doc."
        '
        'cboformacobranca
        '
        Me.cboformacobranca.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboformacobranca.FormattingEnabled = True
        Me.cboformacobranca.Items.AddRange(New Object() {"0 - Carteira", "1 - Boleto s/ aceite", "2 - Boleto c/ aceite", "3 - Cheque pré", "4 - Carnê", "5 - Nota Promissória", "6 - Título", "7 - Fatura", "8 - Débito em C/C", "9 - Outra"})
        Me.cboformacobranca.Location = New System.Drawing.Point(289, 225)
        Me.cboformacobranca.Name = "cboformacobranca"
        Me.cboformacobranca.Size = New System.Drawing.Size(179, 21)
        Me.cboformacobranca.TabIndex = 34
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(284, 209)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(103, 13)
        Me.Label9.TabIndex = 33
        Me.Label9.Text = "Forma de Cobrança:"
        '
        'mskvalor
        '
        Me.mskvalor.Location = New System.Drawing.Point(366, 268)
        Me.mskvalor.Name = "mskvalor"
        Me.mskvalor.Size = New System.Drawing.Size(101, 20)
        Me.mskvalor.TabIndex = 39
        Me.mskvalor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskvalor.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Add.ico")
        Me.ImageList1.Images.SetKeyName(1, "Symbol-Refresh_32x32.png")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(511, 12)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Pedido:"
        Me.Label7.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lblidpostodecoleta)
        Me.GroupBox1.Controls.Add(Me.cboidpostodecoleta)
        Me.GroupBox1.Controls.Add(Me.Label98)
        Me.GroupBox1.Controls.Add(Me.btnlog)
        Me.GroupBox1.Controls.Add(Me.cmdAdd)
        Me.GroupBox1.Controls.Add(Me.cmdPesquisar)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.lblMontante)
        Me.GroupBox1.Controls.Add(Me.lblidos)
        Me.GroupBox1.Controls.Add(Me.lblidorcamento)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.lblidbanco)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.cboidbanco)
        Me.GroupBox1.Controls.Add(Me.mskreferencia)
        Me.GroupBox1.Controls.Add(Me.mskvencimento)
        Me.GroupBox1.Controls.Add(Me.mskdatadoc)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.cbotipodoc)
        Me.GroupBox1.Controls.Add(Me.lblcodfornecedor)
        Me.GroupBox1.Controls.Add(Me.lblIdContabil)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.cbocodfornecedor)
        Me.GroupBox1.Controls.Add(Me.cboIdContabil)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.mskparcela)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.cboformacobranca)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.mskvalor)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.mskjurosperc)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.mskmultaperc)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.mskdescontoperc)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtnossonumero)
        Me.GroupBox1.Controls.Add(Me.txtnumerodoc)
        Me.GroupBox1.Controls.Add(Me.txthistorico)
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnSoma)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 7)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(576, 298)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        '
        'lblidpostodecoleta
        '
        Me.lblidpostodecoleta.BackColor = System.Drawing.Color.Transparent
        Me.lblidpostodecoleta.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblidpostodecoleta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblidpostodecoleta.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblidpostodecoleta.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblidpostodecoleta.ImageKey = "(none)"
        Me.lblidpostodecoleta.Location = New System.Drawing.Point(425, 12)
        Me.lblidpostodecoleta.Name = "lblidpostodecoleta"
        Me.lblidpostodecoleta.Size = New System.Drawing.Size(31, 11)
        Me.lblidpostodecoleta.TabIndex = 144
        Me.lblidpostodecoleta.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblidpostodecoleta.Visible = False
        '
        'cboidpostodecoleta
        '
        Me.cboidpostodecoleta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboidpostodecoleta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboidpostodecoleta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboidpostodecoleta.FormattingEnabled = True
        Me.cboidpostodecoleta.Location = New System.Drawing.Point(141, 29)
        Me.cboidpostodecoleta.Name = "cboidpostodecoleta"
        Me.cboidpostodecoleta.Size = New System.Drawing.Size(319, 21)
        Me.cboidpostodecoleta.Sorted = True
        Me.cboidpostodecoleta.TabIndex = 3
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(138, 14)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(85, 13)
        Me.Label98.TabIndex = 143
        Me.Label98.Text = "Posto de Coleta:"
        '
        'btnlog
        '
        Me.btnlog.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnlog.FlatAppearance.BorderSize = 0
        Me.btnlog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnlog.Image = My.Resources.Resources.log_24x24
        Me.btnlog.Location = New System.Drawing.Point(487, 7)
        Me.btnlog.Name = "btnlog"
        Me.btnlog.Size = New System.Drawing.Size(22, 22)
        Me.btnlog.TabIndex = 141
        Me.btnlog.TabStop = False
        Me.btnlog.UseVisualStyleBackColor = True
        '
        'cmdAdd
        '
        Me.cmdAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAdd.FlatAppearance.BorderSize = 0
        Me.cmdAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAdd.Image = My.Resources.Resources.add_24x24
        Me.cmdAdd.Location = New System.Drawing.Point(88, 27)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(22, 23)
        Me.cmdAdd.TabIndex = 49
        Me.cmdAdd.TabStop = False
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'cmdPesquisar
        '
        Me.cmdPesquisar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdPesquisar.FlatAppearance.BorderSize = 0
        Me.cmdPesquisar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPesquisar.Image = My.Resources.Resources.pesquisar_24x24
        Me.cmdPesquisar.Location = New System.Drawing.Point(113, 25)
        Me.cmdPesquisar.Name = "cmdPesquisar"
        Me.cmdPesquisar.Size = New System.Drawing.Size(22, 26)
        Me.cmdPesquisar.TabIndex = 48
        Me.cmdPesquisar.TabStop = False
        Me.cmdPesquisar.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(472, 252)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(50, 13)
        Me.Label31.TabIndex = 46
        Me.Label31.Text = "Atualizar:"
        '
        'lblMontante
        '
        Me.lblMontante.BackColor = System.Drawing.Color.Transparent
        Me.lblMontante.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMontante.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMontante.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblMontante.ImageAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblMontante.ImageKey = "(none)"
        Me.lblMontante.Location = New System.Drawing.Point(471, 268)
        Me.lblMontante.Name = "lblMontante"
        Me.lblMontante.Size = New System.Drawing.Size(93, 21)
        Me.lblMontante.TabIndex = 47
        Me.lblMontante.Text = "0,00"
        Me.lblMontante.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(365, 252)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(34, 13)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "Valor:"
        '
        'mskjurosperc
        '
        Me.mskjurosperc.Location = New System.Drawing.Point(170, 225)
        Me.mskjurosperc.Name = "mskjurosperc"
        Me.mskjurosperc.Size = New System.Drawing.Size(70, 20)
        Me.mskjurosperc.TabIndex = 30
        Me.mskjurosperc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskjurosperc.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(169, 209)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(75, 13)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Juros a.m. (%):"
        '
        'mskmultaperc
        '
        Me.mskmultaperc.Location = New System.Drawing.Point(88, 225)
        Me.mskmultaperc.Name = "mskmultaperc"
        Me.mskmultaperc.Size = New System.Drawing.Size(79, 20)
        Me.mskmultaperc.TabIndex = 28
        Me.mskmultaperc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskmultaperc.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(86, 209)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Multa atraso (%):"
        '
        'mskdescontoperc
        '
        Me.mskdescontoperc.Location = New System.Drawing.Point(10, 225)
        Me.mskdescontoperc.Name = "mskdescontoperc"
        Me.mskdescontoperc.Size = New System.Drawing.Size(74, 20)
        Me.mskdescontoperc.TabIndex = 26
        Me.mskdescontoperc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.mskdescontoperc.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Tipo documento:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(160, 91)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(105, 13)
        Me.Label18.TabIndex = 12
        Me.Label18.Text = "Número Documento:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 169)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(51, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Histórico:"
        '
        'txtnossonumero
        '
        Me.txtnossonumero.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnossonumero.Location = New System.Drawing.Point(366, 107)
        Me.txtnossonumero.MaxLength = 20
        Me.txtnossonumero.Name = "txtnossonumero"
        Me.txtnossonumero.Size = New System.Drawing.Size(198, 20)
        Me.txtnossonumero.TabIndex = 17
        '
        'txtnumerodoc
        '
        Me.txtnumerodoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtnumerodoc.Location = New System.Drawing.Point(163, 107)
        Me.txtnumerodoc.MaxLength = 20
        Me.txtnumerodoc.Name = "txtnumerodoc"
        Me.txtnumerodoc.Size = New System.Drawing.Size(105, 20)
        Me.txtnumerodoc.TabIndex = 13
        '
        'txthistorico
        '
        Me.txthistorico.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txthistorico.Location = New System.Drawing.Point(10, 185)
        Me.txthistorico.MaxLength = 100
        Me.txthistorico.Name = "txthistorico"
        Me.txthistorico.Size = New System.Drawing.Size(553, 20)
        Me.txthistorico.TabIndex = 24
        '
        'txtCodigo
        '
        Me.txtCodigo.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodigo.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCodigo.Location = New System.Drawing.Point(10, 28)
        Me.txtCodigo.MaxLength = 8
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Size = New System.Drawing.Size(77, 20)
        Me.txtCodigo.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Código:"
        '
        'btnSoma
        '
        Me.btnSoma.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSoma.FlatAppearance.BorderSize = 0
        Me.btnSoma.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSoma.Image = My.Resources.Resources.refresh_32x32
        Me.btnSoma.Location = New System.Drawing.Point(541, 242)
        Me.btnSoma.Name = "btnSoma"
        Me.btnSoma.Size = New System.Drawing.Size(22, 26)
        Me.btnSoma.TabIndex = 53
        Me.btnSoma.TabStop = False
        Me.btnSoma.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cmdIncluir)
        Me.GroupBox2.Controls.Add(Me.cmdAlterar)
        Me.GroupBox2.Controls.Add(Me.cmdExcluir)
        Me.GroupBox2.Controls.Add(Me.cmdCancelar)
        Me.GroupBox2.Location = New System.Drawing.Point(10, 311)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(357, 56)
        Me.GroupBox2.TabIndex = 34
        Me.GroupBox2.TabStop = False
        '
        'cmdIncluir
        '
        Me.cmdIncluir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdIncluir.FlatAppearance.BorderSize = 0
        Me.cmdIncluir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdIncluir.Image = My.Resources.Resources.adicionar_48x48
        Me.cmdIncluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdIncluir.Location = New System.Drawing.Point(-1, 11)
        Me.cmdIncluir.Name = "cmdIncluir"
        Me.cmdIncluir.Size = New System.Drawing.Size(84, 40)
        Me.cmdIncluir.TabIndex = 0
        Me.cmdIncluir.Text = "&Incluir"
        Me.cmdIncluir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdIncluir.UseVisualStyleBackColor = True
        '
        'cmdAlterar
        '
        Me.cmdAlterar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdAlterar.FlatAppearance.BorderSize = 0
        Me.cmdAlterar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAlterar.Image = My.Resources.Resources.editar_48x48
        Me.cmdAlterar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdAlterar.Location = New System.Drawing.Point(86, 11)
        Me.cmdAlterar.Name = "cmdAlterar"
        Me.cmdAlterar.Size = New System.Drawing.Size(86, 40)
        Me.cmdAlterar.TabIndex = 1
        Me.cmdAlterar.Text = "&Alterar"
        Me.cmdAlterar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdAlterar.UseVisualStyleBackColor = True
        '
        'cmdExcluir
        '
        Me.cmdExcluir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdExcluir.FlatAppearance.BorderSize = 0
        Me.cmdExcluir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExcluir.Image = My.Resources.Resources.excluir_48x48_2
        Me.cmdExcluir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdExcluir.Location = New System.Drawing.Point(181, 11)
        Me.cmdExcluir.Name = "cmdExcluir"
        Me.cmdExcluir.Size = New System.Drawing.Size(87, 40)
        Me.cmdExcluir.TabIndex = 2
        Me.cmdExcluir.TabStop = False
        Me.cmdExcluir.Text = "&Excluir"
        Me.cmdExcluir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdExcluir.UseVisualStyleBackColor = True
        '
        'cmdCancelar
        '
        Me.cmdCancelar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdCancelar.FlatAppearance.BorderSize = 0
        Me.cmdCancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdCancelar.Image = My.Resources.Resources.voltar_48x48
        Me.cmdCancelar.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdCancelar.Location = New System.Drawing.Point(269, 11)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(83, 40)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.TabStop = False
        Me.cmdCancelar.Text = "&Voltar"
        Me.cmdCancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdPgto
        '
        Me.cmdPgto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdPgto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cmdPgto.FlatAppearance.BorderSize = 0
        Me.cmdPgto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdPgto.Image = My.Resources.Resources.Cifrao_48x48
        Me.cmdPgto.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdPgto.Location = New System.Drawing.Point(370, 322)
        Me.cmdPgto.Name = "cmdPgto"
        Me.cmdPgto.Size = New System.Drawing.Size(110, 40)
        Me.cmdPgto.TabIndex = 36
        Me.cmdPgto.TabStop = False
        Me.cmdPgto.Text = "&Pagamento"
        Me.cmdPgto.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdPgto.UseVisualStyleBackColor = True
        '
        'btnSair
        '
        Me.btnSair.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSair.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnSair.FlatAppearance.BorderSize = 0
        Me.btnSair.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSair.Image = My.Resources.Resources.sair_48x48
        Me.btnSair.Location = New System.Drawing.Point(535, 322)
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Size = New System.Drawing.Size(43, 40)
        Me.btnSair.TabIndex = 35
        Me.btnSair.TabStop = False
        Me.btnSair.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSair.UseVisualStyleBackColor = True
        '
        'btnClonar
        '
        Me.btnClonar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClonar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnClonar.FlatAppearance.BorderSize = 0
        Me.btnClonar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClonar.Image = My.Resources.Resources.clone_26
        Me.btnClonar.Location = New System.Drawing.Point(478, 328)
        Me.btnClonar.Name = "btnClonar"
        Me.btnClonar.Size = New System.Drawing.Size(30, 32)
        Me.btnClonar.TabIndex = 74
        Me.btnClonar.TabStop = False
        Me.btnClonar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnClonar, "Repete o compromisso atual")
        Me.btnClonar.UseVisualStyleBackColor = True
        '
        'frmContasAPagar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(599, 372)
        Me.Controls.Add(Me.btnClonar)
        Me.Controls.Add(Me.cmdPgto)
        Me.Controls.Add(Me.btnSair)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmContasAPagar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Contas a Pagar"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
