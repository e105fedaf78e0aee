Partial Class frmcaixamovimento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates and places every control the other pieces declare, in a plain grid of rows.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtCodigo = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.dtpdatamovimento = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbotipodoc = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtnumerodoc = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbooperacao = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbocodcontabil = New System.Windows.Forms.ComboBox()
        Me.lblcodcontabil = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboespecie = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txthistorico = New System.Windows.Forms.TextBox()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.mskvalor = New System.Windows.Forms.MaskedTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtnumcheque = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.mskcodbanco = New System.Windows.Forms.MaskedTextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.mskvenctoch = New System.Windows.Forms.MaskedTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtfavorecido = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.mskidpedido = New System.Windows.Forms.MaskedTextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.mskidpedidoexamelaudo = New System.Windows.Forms.MaskedTextBox()
        Me.chkestornado = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtmotivoestorno = New System.Windows.Forms.TextBox()
        Me.dtvMovimentoCaixa = New System.Windows.Forms.DataGridView()
        Me.lblentradas = New System.Windows.Forms.Label()
        Me.lblsaidas = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtIdcc = New System.Windows.Forms.TextBox()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.cboidpostodecoleta = New System.Windows.Forms.ComboBox()
        Me.lblidpostodecoleta = New System.Windows.Forms.Label()
        Me.lblIdespecie = New System.Windows.Forms.Label()
        Me.lblidbanco = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lbltotalentradas = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lbltotalsaidas = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblsaldoinicialdinheiro = New System.Windows.Forms.Label()
        Me.lblsaldoinicialcheque = New System.Windows.Forms.Label()
        Me.lblsaldoinicialoutros = New System.Windows.Forms.Label()
        Me.lblsaldoinicialtotal = New System.Windows.Forms.Label()
        Me.lblSaldoFinalDinheiro = New System.Windows.Forms.Label()
        Me.lblSaldoFinalCheque = New System.Windows.Forms.Label()
        Me.lblSaldoFinalOutros = New System.Windows.Forms.Label()
        Me.lblsaldofinaltotal = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.cmdIncluir = New System.Windows.Forms.Button()
        Me.cmdAlterar = New System.Windows.Forms.Button()
        Me.cmdExcluir = New System.Windows.Forms.Button()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdPesquisar = New System.Windows.Forms.Button()
        Me.cmdImprimir = New System.Windows.Forms.Button()
        Me.btnDetalhes = New System.Windows.Forms.Button()
        Me.btnlog = New System.Windows.Forms.Button()
        Me.btnSair = New System.Windows.Forms.Button()
        Me.idcaixamovimento = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.historico = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.codcontabil = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.entrada = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.saida = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dtvMovimentoCaixa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Location = New System.Drawing.Point(8, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(784, 330)
        Me.GroupBox1.Text = "Movimento"
        Me.Controls.Add(Me.GroupBox1)
        '
        Me.Label17.Name = "Label17"
        Me.Label17.Location = New System.Drawing.Point(10, 23)
        Me.Label17.AutoSize = True
        Me.Label17.Text = "Código"
        Me.GroupBox1.Controls.Add(Me.Label17)
        '
        Me.txtCodigo.Name = "txtCodigo"
        Me.txtCodigo.Location = New System.Drawing.Point(60, 20)
        Me.txtCodigo.Size = New System.Drawing.Size(70, 20)
        Me.txtCodigo.TabIndex = 0
        Me.GroupBox1.Controls.Add(Me.txtCodigo)
        '
        Me.Label16.Name = "Label16"
        Me.Label16.Location = New System.Drawing.Point(140, 23)
        Me.Label16.AutoSize = True
        Me.Label16.Text = "Data"
        Me.GroupBox1.Controls.Add(Me.Label16)
        '
        Me.dtpdatamovimento.Name = "dtpdatamovimento"
        Me.dtpdatamovimento.Location = New System.Drawing.Point(180, 20)
        Me.dtpdatamovimento.Size = New System.Drawing.Size(100, 20)
        Me.dtpdatamovimento.TabIndex = 1
        Me.dtpdatamovimento.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.GroupBox1.Controls.Add(Me.dtpdatamovimento)
        '
        Me.Label1.Name = "Label1"
        Me.Label1.Location = New System.Drawing.Point(290, 23)
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Tipo Doc."
        Me.GroupBox1.Controls.Add(Me.Label1)
        '
        Me.cbotipodoc.Name = "cbotipodoc"
        Me.cbotipodoc.Location = New System.Drawing.Point(350, 20)
        Me.cbotipodoc.Size = New System.Drawing.Size(120, 21)
        Me.cbotipodoc.TabIndex = 2
        Me.cbotipodoc.Items.AddRange(New Object() {"0 - Outros", "1 - Nota Fiscal", "2 - Cupom", "3 - DANFE", "4 - Pedido"})
        Me.GroupBox1.Controls.Add(Me.cbotipodoc)
        '
        Me.Label2.Name = "Label2"
        Me.Label2.Location = New System.Drawing.Point(480, 23)
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Nº Doc."
        Me.GroupBox1.Controls.Add(Me.Label2)
        '
        Me.txtnumerodoc.Name = "txtnumerodoc"
        Me.txtnumerodoc.Location = New System.Drawing.Point(540, 20)
        Me.txtnumerodoc.Size = New System.Drawing.Size(100, 20)
        Me.txtnumerodoc.TabIndex = 3
        Me.GroupBox1.Controls.Add(Me.txtnumerodoc)
        '
        Me.Label5.Name = "Label5"
        Me.Label5.Location = New System.Drawing.Point(10, 53)
        Me.Label5.AutoSize = True
        Me.Label5.Text = "Operação"
        Me.GroupBox1.Controls.Add(Me.Label5)
        '
        Me.cbooperacao.Name = "cbooperacao"
        Me.cbooperacao.Location = New System.Drawing.Point(70, 50)
        Me.cbooperacao.Size = New System.Drawing.Size(120, 21)
        Me.cbooperacao.TabIndex = 4
        Me.cbooperacao.Items.AddRange(New Object() {"0 - Saída", "1 - Entrada"})
        Me.GroupBox1.Controls.Add(Me.cbooperacao)
        '
        Me.Label6.Name = "Label6"
        Me.Label6.Location = New System.Drawing.Point(200, 53)
        Me.Label6.AutoSize = True
        Me.Label6.Text = "Cód. Contábil"
        Me.GroupBox1.Controls.Add(Me.Label6)
        '
        Me.cbocodcontabil.Name = "cbocodcontabil"
        Me.cbocodcontabil.Location = New System.Drawing.Point(280, 50)
        Me.cbocodcontabil.Size = New System.Drawing.Size(200, 21)
        Me.cbocodcontabil.TabIndex = 5
        Me.GroupBox1.Controls.Add(Me.cbocodcontabil)
        '
        Me.lblcodcontabil.Name = "lblcodcontabil"
        Me.lblcodcontabil.Location = New System.Drawing.Point(490, 53)
        Me.lblcodcontabil.Size = New System.Drawing.Size(50, 15)
        Me.GroupBox1.Controls.Add(Me.lblcodcontabil)
        '
        Me.Label4.Name = "Label4"
        Me.Label4.Location = New System.Drawing.Point(550, 53)
        Me.Label4.AutoSize = True
        Me.Label4.Text = "Espécie"
        Me.GroupBox1.Controls.Add(Me.Label4)
        '
        Me.cboespecie.Name = "cboespecie"
        Me.cboespecie.Location = New System.Drawing.Point(600, 50)
        Me.cboespecie.Size = New System.Drawing.Size(150, 21)
        Me.cboespecie.TabIndex = 6
        Me.GroupBox1.Controls.Add(Me.cboespecie)
        '
        Me.Label3.Name = "Label3"
        Me.Label3.Location = New System.Drawing.Point(10, 83)
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Histórico"
        Me.GroupBox1.Controls.Add(Me.Label3)
        '
        Me.txthistorico.Name = "txthistorico"
        Me.txthistorico.Location = New System.Drawing.Point(70, 80)
        Me.txthistorico.Size = New System.Drawing.Size(410, 20)
        Me.txthistorico.TabIndex = 7
        Me.GroupBox1.Controls.Add(Me.txthistorico)
        '
        Me.Label74.Name = "Label74"
        Me.Label74.Location = New System.Drawing.Point(490, 83)
        Me.Label74.AutoSize = True
        Me.Label74.Text = "Valor"
        Me.GroupBox1.Controls.Add(Me.Label74)
        '
        Me.mskvalor.Name = "mskvalor"
        Me.mskvalor.Location = New System.Drawing.Point(540, 80)
        Me.mskvalor.Size = New System.Drawing.Size(100, 20)
        Me.mskvalor.TabIndex = 8
        Me.mskvalor.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.GroupBox1.Controls.Add(Me.mskvalor)
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Location = New System.Drawing.Point(10, 113)
        Me.Label8.AutoSize = True
        Me.Label8.Text = "Nº Cheque"
        Me.GroupBox1.Controls.Add(Me.Label8)
        '
        Me.txtnumcheque.Name = "txtnumcheque"
        Me.txtnumcheque.Location = New System.Drawing.Point(70, 110)
        Me.txtnumcheque.Size = New System.Drawing.Size(100, 20)
        Me.txtnumcheque.TabIndex = 9
        Me.GroupBox1.Controls.Add(Me.txtnumcheque)
        '
        Me.Label7.Name = "Label7"
        Me.Label7.Location = New System.Drawing.Point(180, 113)
        Me.Label7.AutoSize = True
        Me.Label7.Text = "Banco"
        Me.GroupBox1.Controls.Add(Me.Label7)
        '
        Me.mskcodbanco.Name = "mskcodbanco"
        Me.mskcodbanco.Location = New System.Drawing.Point(220, 110)
        Me.mskcodbanco.Size = New System.Drawing.Size(50, 20)
        Me.mskcodbanco.TabIndex = 10
        Me.mskcodbanco.Mask = "000"
        Me.GroupBox1.Controls.Add(Me.mskcodbanco)
        '
        Me.Label32.Name = "Label32"
        Me.Label32.Location = New System.Drawing.Point(280, 113)
        Me.Label32.AutoSize = True
        Me.Label32.Text = "Vencto Ch."
        Me.GroupBox1.Controls.Add(Me.Label32)
        '
        Me.mskvenctoch.Name = "mskvenctoch"
        Me.mskvenctoch.Location = New System.Drawing.Point(350, 110)
        Me.mskvenctoch.Size = New System.Drawing.Size(80, 20)
        Me.mskvenctoch.TabIndex = 11
        Me.mskvenctoch.Mask = "00/00/0000"
        Me.GroupBox1.Controls.Add(Me.mskvenctoch)
        '
        Me.Label9.Name = "Label9"
        Me.Label9.Location = New System.Drawing.Point(440, 113)
        Me.Label9.AutoSize = True
        Me.Label9.Text = "Favorecido"
        Me.GroupBox1.Controls.Add(Me.Label9)
        '
        Me.txtfavorecido.Name = "txtfavorecido"
        Me.txtfavorecido.Location = New System.Drawing.Point(510, 110)
        Me.txtfavorecido.Size = New System.Drawing.Size(240, 20)
        Me.txtfavorecido.TabIndex = 12
        Me.GroupBox1.Controls.Add(Me.txtfavorecido)
        '
        Me.Label11.Name = "Label11"
        Me.Label11.Location = New System.Drawing.Point(10, 143)
        Me.Label11.AutoSize = True
        Me.Label11.Text = "Pedido"
        Me.GroupBox1.Controls.Add(Me.Label11)
        '
        Me.mskidpedido.Name = "mskidpedido"
        Me.mskidpedido.Location = New System.Drawing.Point(70, 140)
        Me.mskidpedido.Size = New System.Drawing.Size(80, 20)
        Me.mskidpedido.TabIndex = 13
        Me.GroupBox1.Controls.Add(Me.mskidpedido)
        '
        Me.Label12.Name = "Label12"
        Me.Label12.Location = New System.Drawing.Point(160, 143)
        Me.Label12.AutoSize = True
        Me.Label12.Text = "Laudo"
        Me.GroupBox1.Controls.Add(Me.Label12)
        '
        Me.mskidpedidoexamelaudo.Name = "mskidpedidoexamelaudo"
        Me.mskidpedidoexamelaudo.Location = New System.Drawing.Point(210, 140)
        Me.mskidpedidoexamelaudo.Size = New System.Drawing.Size(80, 20)
        Me.mskidpedidoexamelaudo.TabIndex = 14
        Me.GroupBox1.Controls.Add(Me.mskidpedidoexamelaudo)
        '
        Me.chkestornado.Name = "chkestornado"
        Me.chkestornado.Location = New System.Drawing.Point(300, 142)
        Me.chkestornado.Size = New System.Drawing.Size(85, 17)
        Me.chkestornado.Text = "Estornado"
        Me.chkestornado.TabIndex = 15
        Me.GroupBox1.Controls.Add(Me.chkestornado)
        '
        Me.Label10.Name = "Label10"
        Me.Label10.Location = New System.Drawing.Point(390, 143)
        Me.Label10.AutoSize = True
        Me.Label10.Text = "Motivo"
        Me.GroupBox1.Controls.Add(Me.Label10)
        '
        Me.txtmotivoestorno.Name = "txtmotivoestorno"
        Me.txtmotivoestorno.Location = New System.Drawing.Point(440, 140)
        Me.txtmotivoestorno.Size = New System.Drawing.Size(310, 20)
        Me.txtmotivoestorno.TabIndex = 16
        Me.GroupBox1.Controls.Add(Me.txtmotivoestorno)
        '
        Me.dtvMovimentoCaixa.Name = "dtvMovimentoCaixa"
        Me.dtvMovimentoCaixa.Location = New System.Drawing.Point(10, 170)
        Me.dtvMovimentoCaixa.Size = New System.Drawing.Size(764, 120)
        Me.dtvMovimentoCaixa.TabIndex = 17
        Me.dtvMovimentoCaixa.AllowUserToAddRows = False
        Me.dtvMovimentoCaixa.AllowUserToDeleteRows = False
        Me.dtvMovimentoCaixa.ReadOnly = True
        Me.dtvMovimentoCaixa.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dtvMovimentoCaixa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idcaixamovimento, Me.historico, Me.codcontabil, Me.entrada, Me.saida})
        Me.GroupBox1.Controls.Add(Me.dtvMovimentoCaixa)
        '
        Me.lblentradas.Name = "lblentradas"
        Me.lblentradas.Location = New System.Drawing.Point(500, 300)
        Me.lblentradas.Size = New System.Drawing.Size(120, 15)
        Me.lblentradas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GroupBox1.Controls.Add(Me.lblentradas)
        '
        Me.lblsaidas.Name = "lblsaidas"
        Me.lblsaidas.Location = New System.Drawing.Point(630, 300)
        Me.lblsaidas.Size = New System.Drawing.Size(120, 15)
        Me.lblsaidas.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.GroupBox1.Controls.Add(Me.lblsaidas)
        '
        Me.Label22.Name = "Label22"
        Me.Label22.Location = New System.Drawing.Point(10, 345)
        Me.Label22.AutoSize = True
        Me.Label22.Text = "Conta"
        Me.Controls.Add(Me.Label22)
        '
        Me.txtIdcc.Name = "txtIdcc"
        Me.txtIdcc.Location = New System.Drawing.Point(60, 342)
        Me.txtIdcc.Size = New System.Drawing.Size(80, 20)
        Me.txtIdcc.TabIndex = 18
        Me.txtIdcc.ReadOnly = True
        Me.Controls.Add(Me.txtIdcc)
        '
        Me.Label98.Name = "Label98"
        Me.Label98.Location = New System.Drawing.Point(150, 345)
        Me.Label98.AutoSize = True
        Me.Label98.Text = "Posto de coleta"
        Me.Controls.Add(Me.Label98)
        '
        Me.cboidpostodecoleta.Name = "cboidpostodecoleta"
        Me.cboidpostodecoleta.Location = New System.Drawing.Point(250, 342)
        Me.cboidpostodecoleta.Size = New System.Drawing.Size(200, 21)
        Me.cboidpostodecoleta.TabIndex = 19
        Me.Controls.Add(Me.cboidpostodecoleta)
        '
        Me.lblidpostodecoleta.Name = "lblidpostodecoleta"
        Me.lblidpostodecoleta.Location = New System.Drawing.Point(460, 345)
        Me.lblidpostodecoleta.Size = New System.Drawing.Size(40, 15)
        Me.Controls.Add(Me.lblidpostodecoleta)
        '
        Me.lblIdespecie.Name = "lblIdespecie"
        Me.lblIdespecie.Location = New System.Drawing.Point(510, 345)
        Me.lblIdespecie.Size = New System.Drawing.Size(40, 15)
        Me.Controls.Add(Me.lblIdespecie)
        '
        Me.lblidbanco.Name = "lblidbanco"
        Me.lblidbanco.Location = New System.Drawing.Point(560, 345)
        Me.lblidbanco.Size = New System.Drawing.Size(40, 15)
        Me.Controls.Add(Me.lblidbanco)
        '
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Location = New System.Drawing.Point(700, 340)
        Me.PictureBox1.Size = New System.Drawing.Size(80, 50)
        Me.Controls.Add(Me.PictureBox1)
        '
        Me.Label20.Name = "Label20"
        Me.Label20.Location = New System.Drawing.Point(10, 375)
        Me.Label20.AutoSize = True
        Me.Label20.Text = "Total entradas"
        Me.Controls.Add(Me.Label20)
        '
        Me.lbltotalentradas.Name = "lbltotalentradas"
        Me.lbltotalentradas.Location = New System.Drawing.Point(110, 375)
        Me.lbltotalentradas.Size = New System.Drawing.Size(90, 15)
        Me.Controls.Add(Me.lbltotalentradas)
        '
        Me.Label23.Name = "Label23"
        Me.Label23.Location = New System.Drawing.Point(210, 375)
        Me.Label23.AutoSize = True
        Me.Label23.Text = "Total saídas"
        Me.Controls.Add(Me.Label23)
        '
        Me.lbltotalsaidas.Name = "lbltotalsaidas"
        Me.lbltotalsaidas.Location = New System.Drawing.Point(300, 375)
        Me.lbltotalsaidas.Size = New System.Drawing.Size(90, 15)
        Me.Controls.Add(Me.lbltotalsaidas)
        '
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Location = New System.Drawing.Point(8, 400)
        Me.GroupBox3.Size = New System.Drawing.Size(784, 95)
        Me.GroupBox3.Text = "Saldos"
        Me.Controls.Add(Me.GroupBox3)
        '
        Me.Label14.Name = "Label14"
        Me.Label14.Location = New System.Drawing.Point(120, 18)
        Me.Label14.AutoSize = True
        Me.Label14.Text = "Dinheiro"
        Me.GroupBox3.Controls.Add(Me.Label14)
        '
        Me.Label15.Name = "Label15"
        Me.Label15.Location = New System.Drawing.Point(230, 18)
        Me.Label15.AutoSize = True
        Me.Label15.Text = "Cheque"
        Me.GroupBox3.Controls.Add(Me.Label15)
        '
        Me.Label75.Name = "Label75"
        Me.Label75.Location = New System.Drawing.Point(340, 18)
        Me.Label75.AutoSize = True
        Me.Label75.Text = "Outros"
        Me.GroupBox3.Controls.Add(Me.Label75)
        '
        Me.Label18.Name = "Label18"
        Me.Label18.Location = New System.Drawing.Point(450, 18)
        Me.Label18.AutoSize = True
        Me.Label18.Text = "Total"
        Me.GroupBox3.Controls.Add(Me.Label18)
        '
        Me.Label21.Name = "Label21"
        Me.Label21.Location = New System.Drawing.Point(10, 40)
        Me.Label21.AutoSize = True
        Me.Label21.Text = "Saldo inicial"
        Me.GroupBox3.Controls.Add(Me.Label21)
        '
        Me.Label19.Name = "Label19"
        Me.Label19.Location = New System.Drawing.Point(10, 65)
        Me.Label19.AutoSize = True
        Me.Label19.Text = "Saldo final"
        Me.GroupBox3.Controls.Add(Me.Label19)
        '
        Me.Label13.Name = "Label13"
        Me.Label13.Location = New System.Drawing.Point(570, 40)
        Me.Label13.AutoSize = True
        Me.Label13.Text = "Valores em R$"
        Me.GroupBox3.Controls.Add(Me.Label13)
        '
        Me.lblsaldoinicialdinheiro.Name = "lblsaldoinicialdinheiro"
        Me.lblsaldoinicialdinheiro.Location = New System.Drawing.Point(120, 40)
        Me.lblsaldoinicialdinheiro.Size = New System.Drawing.Size(100, 15)
        Me.GroupBox3.Controls.Add(Me.lblsaldoinicialdinheiro)
        '
        Me.lblsaldoinicialcheque.Name = "lblsaldoinicialcheque"
        Me.lblsaldoinicialcheque.Location = New System.Drawing.Point(230, 40)
        Me.lblsaldoinicialcheque.Size = New System.Drawing.Size(100, 15)
        Me.GroupBox3.Controls.Add(Me.lblsaldoinicialcheque)
        '
        Me.lblsaldoinicialoutros.Name = "lblsaldoinicialoutros"
        Me.lblsaldoinicialoutros.Location = New System.Drawing.Point(340, 40)
        Me.lblsaldoinicialoutros.Size = New System.Drawing.Size(100, 15)
        Me.GroupBox3.Controls.Add(Me.lblsaldoinicialoutros)
        '
        Me.lblsaldoinicialtotal.Name = "lblsaldoinicialtotal"
        Me.lblsaldoinicialtotal.Location = New System.Drawing.Point(450, 40)
        Me.lblsaldoinicialtotal.Size = New System.Drawing.Size(100, 15)
        Me.GroupBox3.Controls.Add(Me.lblsaldoinicialtotal)
        '
        Me.lblSaldoFinalDinheiro.Name = "lblSaldoFinalDinheiro"
        Me.lblSaldoFinalDinheiro.Location = New System.Drawing.Point(120, 65)
        Me.lblSaldoFinalDinheiro.Size = New System.Drawing.Size(100, 15)
        Me.GroupBox3.Controls.Add(Me.lblSaldoFinalDinheiro)
        '
        Me.lblSaldoFinalCheque.Name = "lblSaldoFinalCheque"
        Me.lblSaldoFinalCheque.Location = New System.Drawing.Point(230, 65)
        Me.lblSaldoFinalCheque.Size = New System.Drawing.Size(100, 15)
        Me.GroupBox3.Controls.Add(Me.lblSaldoFinalCheque)
        '
        Me.lblSaldoFinalOutros.Name = "lblSaldoFinalOutros"
        Me.lblSaldoFinalOutros.Location = New System.Drawing.Point(340, 65)
        Me.lblSaldoFinalOutros.Size = New System.Drawing.Size(100, 15)
        Me.GroupBox3.Controls.Add(Me.lblSaldoFinalOutros)
        '
        Me.lblsaldofinaltotal.Name = "lblsaldofinaltotal"
        Me.lblsaldofinaltotal.Location = New System.Drawing.Point(450, 65)
        Me.lblsaldofinaltotal.Size = New System.Drawing.Size(100, 15)
        Me.GroupBox3.Controls.Add(Me.lblsaldofinaltotal)
        '
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Location = New System.Drawing.Point(8, 500)
        Me.GroupBox2.Size = New System.Drawing.Size(784, 50)
        Me.Controls.Add(Me.GroupBox2)
        '
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Location = New System.Drawing.Point(8, 16)
        Me.cmdAdd.Size = New System.Drawing.Size(75, 25)
        Me.cmdAdd.Text = "&Novo"
        Me.cmdAdd.TabIndex = 20
        Me.GroupBox2.Controls.Add(Me.cmdAdd)
        '
        Me.cmdIncluir.Name = "cmdIncluir"
        Me.cmdIncluir.Location = New System.Drawing.Point(85, 16)
        Me.cmdIncluir.Size = New System.Drawing.Size(75, 25)
        Me.cmdIncluir.Text = "&Incluir"
        Me.cmdIncluir.TabIndex = 21
        Me.GroupBox2.Controls.Add(Me.cmdIncluir)
        '
        Me.cmdAlterar.Name = "cmdAlterar"
        Me.cmdAlterar.Location = New System.Drawing.Point(162, 16)
        Me.cmdAlterar.Size = New System.Drawing.Size(75, 25)
        Me.cmdAlterar.Text = "&Alterar"
        Me.cmdAlterar.TabIndex = 22
        Me.GroupBox2.Controls.Add(Me.cmdAlterar)
        '
        Me.cmdExcluir.Name = "cmdExcluir"
        Me.cmdExcluir.Location = New System.Drawing.Point(239, 16)
        Me.cmdExcluir.Size = New System.Drawing.Size(75, 25)
        Me.cmdExcluir.Text = "&Excluir"
        Me.cmdExcluir.TabIndex = 23
        Me.GroupBox2.Controls.Add(Me.cmdExcluir)
        '
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Location = New System.Drawing.Point(316, 16)
        Me.cmdCancelar.Size = New System.Drawing.Size(75, 25)
        Me.cmdCancelar.Text = "&Cancelar"
        Me.cmdCancelar.TabIndex = 24
        Me.GroupBox2.Controls.Add(Me.cmdCancelar)
        '
        Me.cmdPesquisar.Name = "cmdPesquisar"
        Me.cmdPesquisar.Location = New System.Drawing.Point(393, 16)
        Me.cmdPesquisar.Size = New System.Drawing.Size(75, 25)
        Me.cmdPesquisar.Text = "&Pesquisar"
        Me.cmdPesquisar.TabIndex = 25
        Me.GroupBox2.Controls.Add(Me.cmdPesquisar)
        '
        Me.cmdImprimir.Name = "cmdImprimir"
        Me.cmdImprimir.Location = New System.Drawing.Point(470, 16)
        Me.cmdImprimir.Size = New System.Drawing.Size(75, 25)
        Me.cmdImprimir.Text = "Im&primir"
        Me.cmdImprimir.TabIndex = 26
        Me.GroupBox2.Controls.Add(Me.cmdImprimir)
        '
        Me.btnDetalhes.Name = "btnDetalhes"
        Me.btnDetalhes.Location = New System.Drawing.Point(547, 16)
        Me.btnDetalhes.Size = New System.Drawing.Size(75, 25)
        Me.btnDetalhes.Text = "&Detalhes"
        Me.btnDetalhes.TabIndex = 27
        Me.GroupBox2.Controls.Add(Me.btnDetalhes)
        '
        Me.btnlog.Name = "btnlog"
        Me.btnlog.Location = New System.Drawing.Point(624, 16)
        Me.btnlog.Size = New System.Drawing.Size(75, 25)
        Me.btnlog.Text = "&Log"
        Me.btnlog.TabIndex = 28
        Me.GroupBox2.Controls.Add(Me.btnlog)
        '
        Me.btnSair.Name = "btnSair"
        Me.btnSair.Location = New System.Drawing.Point(701, 16)
        Me.btnSair.Size = New System.Drawing.Size(75, 25)
        Me.btnSair.Text = "&Sair"
        Me.btnSair.TabIndex = 29
        Me.GroupBox2.Controls.Add(Me.btnSair)
        Me.idcaixamovimento.HeaderText = "Código"
        Me.idcaixamovimento.Name = "idcaixamovimento"
        Me.idcaixamovimento.Width = 60
        Me.idcaixamovimento.ReadOnly = True
        Me.historico.HeaderText = "Histórico"
        Me.historico.Name = "historico"
        Me.historico.Width = 380
        Me.historico.ReadOnly = True
        Me.codcontabil.HeaderText = "Cód. Contábil"
        Me.codcontabil.Name = "codcontabil"
        Me.codcontabil.Width = 100
        Me.codcontabil.ReadOnly = True
        Me.entrada.HeaderText = "Entrada"
        Me.entrada.Name = "entrada"
        Me.entrada.Width = 90
        Me.entrada.ReadOnly = True
        Me.saida.HeaderText = "Saída"
        Me.saida.Name = "saida"
        Me.saida.Width = 90
        Me.saida.ReadOnly = True
        '
        'frmcaixamovimento
        '
        Me.ClientSize = New System.Drawing.Size(800, 556)
        Me.KeyPreview = True
        Me.Name = "frmcaixamovimento"
        Me.Text = "Movimento do Caixa"
        CType(Me.dtvMovimentoCaixa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
