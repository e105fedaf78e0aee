Partial Public Class frmContasAPagar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaving the code field loads that bill of type "P". A blank or non-numeric code leaves the
    ''' screen as it is.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtCodigo.BackColor = vCorPadraoCampo
        If txtCodigo.Text.Trim = "" Or Not IsNumeric(txtCodigo.Text) Then Exit Sub

        Dim vConta As New clnContacorrente
        vConta.Buscar("idcc", CInt(txtCodigo.Text), "P")
        ' A code that finds no bill (the search screen sends 999999 for a new one) starts a new
        ' bill.
        If vConta.NumRegistros = 0 Then
            cmdAdd_Click(sender, e)
            Exit Sub
        End If

        ' The code is locked so the key of the loaded record cannot change while it is being
        ' edited.
        txtCodigo.Enabled = False
        ' Each label receives an id only when BuscaDescricao finds it. preencheConta later reads
        ' the ids back from these labels, not from the combos.
        If BuscaDescricao(cbocodfornecedor, "tbfornecedores", "idfornecedor", vConta.idpessoa, "nomerazao") Then lblcodfornecedor.Text = vConta.idpessoa
        If BuscaDescricao(cboIdContabil, "tbcodcontabil", "idcontabil", vConta.idcontabil, "descricao") Then lblIdContabil.Text = vConta.idcontabil
        If BuscaDescricao(cboidbanco, "tbbancos", "idbanco", vConta.idbanco, "descricao") Then lblidbanco.Text = vConta.idbanco
        If BuscaDescricao(cboespecie, "tbespecies", "idespecie", vConta.idespecie, "descricao") Then lblIdespecie.Text = vConta.idespecie
        If BuscaDescricao(cboidpostodecoleta, "tbpostosdecoleta", "idpostodecoleta", vConta.idpostodecoleta, "descricao") Then lblidpostodecoleta.Text = vConta.idpostodecoleta
        cbotipodoc.SelectedIndex = vConta.tipodoc
        txtnumerodoc.Text = vConta.numerodoc
        ' Year 1 is the default Date, taken as "no date", so the picker keeps its current value.
        If vConta.datadoc.Year > 1 Then mskdatadoc.Value = vConta.datadoc
        If vConta.vencimento.Year > 1 Then mskvencimento.Value = vConta.vencimento
        mskreferencia.Text = vConta.referencia
        mskparcela.Text = vConta.parcela
        txthistorico.Text = vConta.historico
        txtnossonumero.Text = vConta.nossonumero
        cboformacobranca.SelectedIndex = vConta.formacobranca
        lblidorcamento.Text = vConta.idorcamento
        lblidos.Text = vConta.idos
        mskvalor.Text = FormatNumber(vConta.valor, 2)
        mskdescontoperc.Text = FormatNumber(vConta.descontoperc, 2)
        mskmultaperc.Text = FormatNumber(vConta.multaperc, 2)
        mskjurosperc.Text = FormatNumber(vConta.jurosperc, 2)
        mskdesconto.Text = FormatNumber(vConta.desconto, 2)
        mskmulta.Text = FormatNumber(vConta.multa, 2)
        mskjuros.Text = FormatNumber(vConta.juros, 2)
        mskvalorpago.Text = FormatNumber(vConta.valorpago, 2)
        ' An unpaid bill gets today as its payment date. calculaJuros and calculaMulta measure
        ' lateness against this picker.
        mskdatapgamento.Value = IIf(vConta.datapgamento.Year > 1, vConta.datapgamento, Date.Today)
        ' These indexes are range-checked against the item counts before being applied.
        If vConta.tipobaixa >= 0 And vConta.tipobaixa < cbotipobaixa.Items.Count Then cbotipobaixa.SelectedIndex = vConta.tipobaixa
        If vConta.formapagamento >= 0 And vConta.formapagamento < cboformapagamento.Items.Count Then cboformapagamento.SelectedIndex = vConta.formapagamento
        txtbanco.Text = vConta.banco
        txtnumcheque.Text = vConta.numcheque
        ' The amount shown is montante when it is positive, otherwise the bill value.
        lblMontante.Text = FormatNumber(IIf(vConta.montante > 0, vConta.montante, vConta.valor), 2)

        ParaAlterar(GroupBox2)
        cmdPgto.Enabled = True
        ' This snapshot of GroupBox1 is the "before" data that gravaLog records on a later change.
        vdadosoriginais = dadosatuais(GroupBox1)
    End Sub

    ''' <summary>
    ''' "&lt;AUT&gt;" is not numeric, so cmdAlterar refuses this screen until a saved bill is
    ''' loaded.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        LimparForm(GroupBox1)
        LimparForm(GroupBox3)
        txtCodigo.Text = "<AUT>"
        txtCodigo.Enabled = False
        cbotipodoc.SelectedIndex = 0
        cboformacobranca.SelectedIndex = 0
        mskparcela.Text = "1"
        mskdatadoc.Value = Date.Today
        mskvencimento.Value = Date.Today
        ParaGravar(GroupBox2)
        ' A new bill cannot open the payment panel.
        cmdPgto.Enabled = False
        cbocodfornecedor.Focus()
    End Sub

    ''' <summary>
    ''' Copies the screen into the bill; the payment fields are taken only when the payment panel
    ''' is open.
    ''' </summary>
    Private Function preencheConta(vConta As clnContacorrente) As String
        ' Errors are joined with vbCr. An empty return means success, and on error vConta is left
        ' untouched.
        Dim vErro As New System.Text.StringBuilder
        If Not IsNumeric(lblcodfornecedor.Text) Then vErro.Append("Informe o fornecedor" & vbCr)
        ' OrElse keeps CDbl from running on non-numeric text.
        If Not IsNumeric(mskvalor.Text) OrElse CDbl(mskvalor.Text) <= 0 Then vErro.Append("Informe o valor da conta" & vbCr)
        If vErro.ToString <> "" Then Return vErro.ToString

        vConta.tipo = "P"
        vConta.operacao = "0"
        vConta.idpessoa = lblcodfornecedor.Text
        ' Val of an empty label is 0, so no bank chosen stores idbanco 0.
        vConta.idcontabil = Val(lblIdContabil.Text)
        vConta.idbanco = Val(lblidbanco.Text)
        vConta.idpostodecoleta = Val(lblidpostodecoleta.Text)
        ' A combo with no selection (-1) is stored as 0.
        vConta.tipodoc = IIf(cbotipodoc.SelectedIndex < 0, 0, cbotipodoc.SelectedIndex)
        vConta.numerodoc = txtnumerodoc.Text
        vConta.datadoc = mskdatadoc.Value.Date
        vConta.vencimento = mskvencimento.Value.Date
        vConta.referencia = mskreferencia.Text
        vConta.parcela = Val(mskparcela.Text)
        vConta.historico = txthistorico.Text
        vConta.nossonumero = txtnossonumero.Text
        vConta.formacobranca = IIf(cboformacobranca.SelectedIndex < 0, 0, cboformacobranca.SelectedIndex)
        vConta.valor = CDec(mskvalor.Text)
        ' Val only treats "." as a decimal point, so the text passes through FormatoDecimalSql
        ' first.
        vConta.descontoperc = Val(FormatoDecimalSql(mskdescontoperc.Text))
        vConta.multaperc = Val(FormatoDecimalSql(mskmultaperc.Text))
        vConta.jurosperc = Val(FormatoDecimalSql(mskjurosperc.Text))
        ' With the panel closed, the payment fields keep whatever the object already held:
        ' Buscar's values in cmdAlterar, defaults in cmdIncluir.
        If GroupBox3.Visible Then
            vConta.desconto = Val(FormatoDecimalSql(mskdesconto.Text))
            vConta.multa = Val(FormatoDecimalSql(mskmulta.Text))
            vConta.juros = Val(FormatoDecimalSql(mskjuros.Text))
            vConta.valorpago = Val(FormatoDecimalSql(mskvalorpago.Text))
            vConta.datapgamento = mskdatapgamento.Value.Date
            vConta.tipobaixa = cbotipobaixa.SelectedIndex
            vConta.formapagamento = IIf(cboformapagamento.SelectedIndex < 0, 0, cboformapagamento.SelectedIndex)
            vConta.idespecie = Val(lblIdespecie.Text)
            ' Only the first two characters of the especie text are stored.
            vConta.especie = Mid(cboespecie.Text, 1, 2)
            vConta.banco = txtbanco.Text
            vConta.numcheque = txtnumcheque.Text
        End If
        Return ""
    End Function

    ''' <summary>
    ''' The order is permission, then validation and fill, then the date and time stamp, save, log
    ''' and reset. Any failure stops before the reset, so the screen stays for a retry.
    ''' </summary>
    Private Sub cmdIncluir_Click(sender As Object, e As EventArgs) Handles cmdIncluir.Click
        If Not PodeIncluir(Me.Name) Then
            MsgBox("Você não tem alçada para incluir", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        Dim vConta As New clnContacorrente
        Dim vErro As String = preencheConta(vConta)
        If vErro <> "" Then
            MsgBox(vErro, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' The launch date and time are set only on insert.
        vConta.datalancamento = Date.Today
        vConta.horalancamento = Format(Date.Now, "HH:mm")

        Try
            vConta.Gravar()
            ' Operation 2 is logged with the key returned by BuscarCod. An exception from Gravar
            ' or gravaLog shows the message and keeps the screen.
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "", vConta.BuscarCod, vdadosoriginais, vdadosatuais, "tbcontacorrente", varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        MsgBox("Conta cadastrada com sucesso", MsgBoxStyle.Information, Me.Text)
        cmdCancelar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' With the payment panel open the caption reads "&amp;Confirmar": the payment is saved with
    ''' the bill and posted to the cash ledger.
    ''' </summary>
    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        ' The stored bill is reloaded and the screen is laid over it, so fields not on screen keep
        ' their saved values.
        If Not PodeAlterar(Me.Name) Then
            MsgBox("Você não tem alçada para alterar", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then
            MsgBox("Selecione uma conta antes!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        ' The panel state is read before the save, since cmdCancelar_Click closes the panel
        ' afterwards.
        Dim vPagamento As Boolean = GroupBox3.Visible
        Dim vConta As New clnContacorrente
        vConta.Buscar("idcc", CInt(txtCodigo.Text), "P")
        Dim vErro As String = preencheConta(vConta)
        If vErro <> "" Then
            MsgBox(vErro, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Try
            vConta.Editar()
            vdadosatuais = dadosatuais(GroupBox1)
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "", CInt(txtCodigo.Text), vdadosoriginais, vdadosatuais, "tbcontacorrente", varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        ' The cash posting happens only after a successful edit, in payment mode, with a paid
        ' amount above zero.
        If vPagamento And vConta.valorpago > 0 Then lancapgtonocaixa()
        MsgBox("Conta alterada com sucesso", MsgBoxStyle.Information, Me.Text)
        cmdCancelar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Interest runs per day from the due date to the payment date at a monthly rate over 30 days:
    ''' 100,00 at 3 % for 10 days gives 1,00.
    ''' </summary>
    Private Function calculaJuros(pValor As Double, pPercentual As Double, pVencimento As Date) As Double
        ' Counts whole days from the due date to the picker's payment date. Paying on or before
        ' the due date gives 0.
        Dim dias As Long = DateDiff(DateInterval.Day, pVencimento, mskdatapgamento.Value.Date)
        If dias <= 0 Then Return 0
        Return pValor * ((pPercentual / 30) / 100) * dias
    End Function

    ''' <summary>
    ''' The fine is a flat percentage once the bill is late, whatever the number of days: 100,00 at
    ''' 2 %, one day late, gives 2,00. Paying on the due date gives 0.
    ''' </summary>
    Private Function calculaMulta(pValor As Double, pPercentual As Double, pVencimento As Date) As Double
        If pVencimento >= mskdatapgamento.Value.Date Then Return 0
        Return pValor * (pPercentual / 100)
    End Function

End Class
