' Handles the events of the accounts-payable form: deleting a record by its code, resetting the
' form, opening the search dialog, and editing the individual fields. The form's Tag holds a table
' name and is shared with the search dialog. GroupBox3's visibility tells whether the payment
' panel is open. Money fields are reformatted on each key-up. The percentage fields turn mskvalor
' into discount, fine and interest amounts before calculaTotal runs. Code combos are checked by a
' lookup both when the user leaves them and when the selection changes, and are cleared when the
' lookup fails.
Partial Public Class frmContasAPagar
    Inherits Form

    ''' <summary>
    ''' Checks permission, requires a code, asks for confirmation, deletes through clnContacorrente
    ''' and then logs. The form is reset whether the user confirms or not.
    ''' </summary>
    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click

        ' Permission is checked against the form's Name before anything else, so a user without
        ' rights never reaches the code check or the confirmation.
        If Not PodeExcluir(Me.Name) Then
            MsgBox("Você não tem alçada para excluir", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        Dim objclass As New clnContacorrente

        ' VB treats a Nothing string as empty in this comparison, so a blank or whitespace-only
        ' code takes this branch.
        If txtCodigo.Text.Trim = Nothing Then
            MsgBox("Informe o Codigo da Conta", MsgBoxStyle.Critical, "Erro")
        Else
            ' CInt raises an exception for text that is not a whole number, and this happens
            ' before the confirmation is shown.
            objclass.idcc = CInt(txtCodigo.Text)
            ' The MsgBoxResult is kept as an Integer and compared with Yes. vbCr puts the code on
            ' its own line in the prompt.
            Dim vbq_Resposta As Integer = MsgBox("Deseja excluir a conta " & vbCr & objclass.idcc & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atencao")
            If vbq_Resposta = MsgBoxResult.Yes Then
                objclass.Excluir()
                ' The log call runs only after Excluir returns, so an exception thrown by the
                ' deletion leaves no log entry. It passes the fixed value 4, the code parsed again
                ' from the text box, and the form's Tag in lower case.
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 4, "", CInt(txtCodigo.Text), vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
                MsgBox("Registro Excluido com Sucesso", MsgBoxStyle.Information, "Aviso")
            Else
                MsgBox("Operação Cancelada", MsgBoxStyle.Information, "Aviso")
            End If
            ' Runs after both Yes and No, so either answer leaves GroupBox1 cleared and the code
            ' field enabled and focused for the next entry.
            LimparForm(GroupBox1)
            Liberar(GroupBox2)
            txtCodigo.Enabled = True
            txtCodigo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to its starting state: both data groups cleared, the payment panel hidden,
    ''' cmdPgto disabled and the confirm button relabelled "&amp;Alterar".
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        LimparForm(GroupBox1)
        LimparForm(GroupBox3)
        Liberar(GroupBox2)
        cmdPgto.Enabled = False
        GroupBox3.Visible = False
        cmdAlterar.Text = "&Alterar"
        ' 411 is also the closed-panel height in cmdPgto_Click, so the two values have to change
        ' together.
        Height = 411
        cmdCancelar.Enabled = True
        txtCodigo.Enabled = True
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Resets the form first, so the search always starts from an empty screen.
    ''' </summary>
    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        cmdCancelar_Click(sender, e)
        ' The form's Tag is saved because it is overwritten with the search table name for
        ' FrmConsulta. ShowDialog blocks, so while the dialog is open anything reading this form's
        ' Tag sees "TBCONTACORRENTEP". The original Tag comes back only after the dialog closes.
        Dim vTabela As String = Me.Tag

        Me.Tag = "TBCONTACORRENTEP"
        ' Setting Owner lets the search dialog reach this form while it is shown modally.
        FrmConsulta.Owner = Me
        FrmConsulta.Text = "Pesquisa"
        FrmConsulta.Tag = Me.Tag
        FrmConsulta.ShowDialog()
        Me.Tag = vTabela
    End Sub

    ''' <summary>
    ''' The data and payment groups are cleared before Close runs.
    ''' </summary>
    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        LimparForm(GroupBox1)
        LimparForm(GroupBox3)
        Close()
    End Sub

    ''' <summary>
    ''' Numeric fields follow this pattern on focus: apagaValorZero runs first, then SelectAll so
    ''' that typing replaces the content, then the highlight colour is applied.
    ''' </summary>
    Private Sub mskvalor_GotFocus(sender As Object, e As EventArgs) Handles mskvalor.GotFocus
        apagaValorZero(mskvalor)
        mskvalor.SelectAll()
        mskvalor.BackColor = vCorDestaqueCampo
    End Sub

    ''' <summary>
    ''' Tab is skipped so that tabbing into the field does not reformat it. Assigning Text moves the
    ''' caret to the start, so SelectionStart puts it back at the end. The total is recalculated on
    ''' each other key.
    ''' </summary>
    Private Sub mskvalor_KeyUp(sender As Object, e As KeyEventArgs) Handles mskvalor.KeyUp
        If e.KeyCode = Keys.Tab Then
            Exit Sub
        End If
        mskvalor.Text = FormataNum(mskvalor, 6, e, 2).ToString
        mskvalor.SelectionStart = Len(mskvalor.Text)

        Call calculaTotal(False, False)

    End Sub

    ''' <summary>
    ''' Counterpart of the GotFocus handler: geraValorZero runs, then the normal colour is restored.
    ''' </summary>
    Private Sub mskvalor_LostFocus(sender As Object, e As EventArgs) Handles mskvalor.LostFocus
        geraValorZero(mskvalor)
        mskvalor.BackColor = vCorPadraoCampo

    End Sub

    ''' <summary>
    ''' A plain highlight pair. Every other pair that only sets BackColor works the same way.
    ''' </summary>
    Private Sub cbotipodoc_GotFocus(sender As Object, e As EventArgs) Handles cbotipodoc.GotFocus
        cbotipodoc.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cbotipodoc_LostFocus(sender As Object, e As EventArgs) Handles cbotipodoc.LostFocus
        cbotipodoc.BackColor = vCorPadraoCampo
    End Sub

    Private Sub txtnumerodoc_GotFocus(sender As Object, e As EventArgs) Handles txtnumerodoc.GotFocus
        txtnumerodoc.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub txtnumerodoc_LostFocus(sender As Object, e As EventArgs) Handles txtnumerodoc.LostFocus
        txtnumerodoc.BackColor = vCorPadraoCampo
    End Sub

    Private Sub mskdatadoc_GotFocus(sender As Object, e As EventArgs) Handles mskdatadoc.GotFocus
        mskdatadoc.BackColor = vCorDestaqueCampo
    End Sub

    ''' <summary>
    ''' Fills the reference only while its text trims to just "/", so a reference the user typed is
    ''' left alone. For month 3 it writes "03" followed by the year of the document date.
    ''' </summary>
    Private Sub mskdatadoc_LostFocus(sender As Object, e As EventArgs) Handles mskdatadoc.LostFocus
        mskdatadoc.BackColor = vCorPadraoCampo
        If mskreferencia.Text.Trim = "/" Then
            mskreferencia.Text = Format(Month(mskdatadoc.Text), "00") & Year(mskdatadoc.Text)
        End If
    End Sub

    Private Sub txthistorico_GotFocus(sender As Object, e As EventArgs) Handles txthistorico.GotFocus
        txthistorico.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub txthistorico_LostFocus(sender As Object, e As EventArgs) Handles txthistorico.LostFocus
        txthistorico.BackColor = vCorPadraoCampo
    End Sub

    Private Sub mskvencimento_GotFocus(sender As Object, e As EventArgs) Handles mskvencimento.GotFocus
        mskvencimento.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub mskvencimento_LostFocus(sender As Object, e As EventArgs) Handles mskvencimento.LostFocus
        mskvencimento.BackColor = vCorPadraoCampo
    End Sub

    Private Sub mskdescontoperc_GotFocus(sender As Object, e As EventArgs) Handles mskdescontoperc.GotFocus
        apagaValorZero(mskdescontoperc)
        mskdescontoperc.SelectAll()
        mskdescontoperc.BackColor = vCorDestaqueCampo
    End Sub

    ''' <summary>
    ''' Reformats the percentage, then derives the discount amount. For example, valor 200 and 5
    ''' percent give 200 × 0.05 = 10, shown with two decimals in mskdesconto.
    ''' </summary>
    Private Sub mskdescontoperc_KeyUp(sender As Object, e As KeyEventArgs) Handles mskdescontoperc.KeyUp
        If e.KeyCode = Keys.Tab Then
            Exit Sub
        End If
        mskdescontoperc.Text = FormataNum(mskdescontoperc, 6, e, 2).ToString
        mskdescontoperc.SelectionStart = Len(mskdescontoperc.Text)

        ' Without a numeric valor this returns before calculaTotal, so the total is not refreshed
        ' either.
        If Not IsNumeric(mskvalor.Text) Then
            Exit Sub
        End If

        If IsNumeric(mskdescontoperc.Text) Then
            ' A zero or blank percentage leaves mskdesconto as it is; it is not cleared.
            ' calculaTotal still runs afterwards.
            If CDbl(mskdescontoperc.Text) > 0 Then
                Dim vDesconto As Double = 0
                vDesconto = CDbl(mskvalor.Text) * (CDbl(mskdescontoperc.Text) / 100)
                mskdesconto.Text = FormatNumber(vDesconto, 2)
            End If
        End If
        Call calculaTotal(False, False)

    End Sub

    Private Sub mskdescontoperc_LostFocus(sender As Object, e As EventArgs) Handles mskdescontoperc.LostFocus
        geraValorZero(mskdescontoperc)
        mskdescontoperc.BackColor = vCorPadraoCampo
    End Sub

    Private Sub mskmultaperc_GotFocus(sender As Object, e As EventArgs) Handles mskmultaperc.GotFocus
        apagaValorZero(mskmultaperc)
        mskmultaperc.SelectAll()
        mskmultaperc.BackColor = vCorDestaqueCampo
    End Sub

    ''' <summary>
    ''' Works like the discount handler, but it also needs a valid due date. The fine comes from
    ''' calculaMulta, which receives the valor, the percentage and the due date.
    ''' </summary>
    Private Sub mskmultaperc_KeyUp(sender As Object, e As KeyEventArgs) Handles mskmultaperc.KeyUp
        If e.KeyCode = Keys.Tab Then
            Exit Sub
        End If
        mskmultaperc.Text = FormataNum(mskmultaperc, 6, e, 2).ToString
        mskmultaperc.SelectionStart = Len(mskmultaperc.Text)

        If Not IsNumeric(mskvalor.Text) Then
            Exit Sub
        End If

        If IsNumeric(mskmultaperc.Text) And IsDate(mskvencimento.Text) Then
            If CDbl(mskmultaperc.Text) > 0 Then
                Dim vMulta As Double = 0
                vMulta = calculaMulta(CDbl(mskvalor.Text), CDbl(mskmultaperc.Text), CDate(mskvencimento.Text))

                mskmulta.Text = FormatNumber(vMulta, 2)

            End If
        End If
        Call calculaTotal(False, False)

    End Sub

    Private Sub mskmultaperc_LostFocus(sender As Object, e As EventArgs) Handles mskmultaperc.LostFocus
        geraValorZero(mskmultaperc)
        mskmultaperc.BackColor = vCorPadraoCampo
    End Sub

    Private Sub mskjuros_GotFocus(sender As Object, e As EventArgs) Handles mskjuros.GotFocus
        apagaValorZero(mskjuros)
        mskjuros.SelectAll()
        mskjuros.BackColor = vCorDestaqueCampo
    End Sub

    ''' <summary>
    ''' Unlike mskvalor and the percentage fields, this key-up only reformats and does not call
    ''' calculaTotal. The same holds for mskmulta, mskvalorpago and mskdesconto.
    ''' </summary>
    Private Sub mskjuros_KeyUp(sender As Object, e As KeyEventArgs) Handles mskjuros.KeyUp
        If e.KeyCode = Keys.Tab Then
            Exit Sub
        End If
        mskjuros.Text = FormataNum(mskjuros, 6, e, 2).ToString
        mskjuros.SelectionStart = Len(mskjuros.Text)
    End Sub

    Private Sub mskjuros_LostFocus(sender As Object, e As EventArgs) Handles mskjuros.LostFocus
        geraValorZero(mskjuros)
        mskjuros.BackColor = vCorPadraoCampo
    End Sub

    Private Sub mskmulta_GotFocus(sender As Object, e As EventArgs) Handles mskmulta.GotFocus
        apagaValorZero(mskmulta)
        mskmulta.SelectAll()
        mskmulta.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub mskmulta_KeyUp(sender As Object, e As KeyEventArgs) Handles mskmulta.KeyUp
        If e.KeyCode = Keys.Tab Then
            Exit Sub
        End If
        mskmulta.Text = FormataNum(mskmulta, 6, e, 2).ToString
        mskmulta.SelectionStart = Len(mskmulta.Text)
    End Sub

    Private Sub mskmulta_LostFocus(sender As Object, e As EventArgs) Handles mskmulta.LostFocus
        geraValorZero(mskmulta)
        mskmulta.BackColor = vCorPadraoCampo
    End Sub

    Private Sub mskvalorpago_GotFocus(sender As Object, e As EventArgs) Handles mskvalorpago.GotFocus
        apagaValorZero(mskvalorpago)
        mskvalorpago.SelectAll()
        mskvalorpago.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub mskvalorpago_KeyUp(sender As Object, e As KeyEventArgs) Handles mskvalorpago.KeyUp
        If e.KeyCode = Keys.Tab Then
            Exit Sub
        End If
        mskvalorpago.Text = FormataNum(mskvalorpago, 6, e, 2).ToString
        mskvalorpago.SelectionStart = Len(mskvalorpago.Text)
    End Sub

    Private Sub mskvalorpago_LostFocus(sender As Object, e As EventArgs) Handles mskvalorpago.LostFocus
        geraValorZero(mskvalorpago)
        mskvalorpago.BackColor = vCorPadraoCampo
    End Sub

    Private Sub mskdatapgamento_GotFocus(sender As Object, e As EventArgs) Handles mskdatapgamento.GotFocus
        mskdatapgamento.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub mskdatapgamento_LostFocus(sender As Object, e As EventArgs) Handles mskdatapgamento.LostFocus
        mskdatapgamento.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>
    ''' Only the colour changes here; the accounting code is checked when the field loses focus.
    ''' </summary>
    Private Sub cbocodcontabil_GotFocus(sender As Object, e As EventArgs) Handles cboIdContabil.GotFocus
        cboIdContabil.BackColor = vCorDestaqueCampo
    End Sub

    ''' <summary>
    ''' A blank code is skipped. Otherwise BuscaDescricao looks the code up in tbcodcontabil by
    ''' idcontabil and fills lblIdContabil.
    ''' </summary>
    Private Sub cbocodcontabil_LostFocus(sender As Object, e As EventArgs) Handles cboIdContabil.LostFocus

        cboIdContabil.BackColor = vCorPadraoCampo
        If cboIdContabil.Text = "" Then
            Exit Sub
        End If
        ' If the lookup fails, the label and the combo are both cleared and focus is returned, so
        ' the user cannot leave an unknown code behind.
        If Not BuscaDescricao(lblIdContabil, "tbcodcontabil", "descricao", (cboIdContabil.Text), "idcontabil") Then
            MsgBox("Código contábil não cadastrado", MsgBoxStyle.Information, Me.Text)
            lblIdContabil.Text = ""
            cboIdContabil.Text = ""
            cboIdContabil.Focus()
        End If
    End Sub

    Private Sub mskreferencia_GotFocus(sender As Object, e As EventArgs) Handles mskreferencia.GotFocus
        mskreferencia.SelectAll()
        mskreferencia.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub mskreferencia_LostFocus(sender As Object, e As EventArgs) Handles mskreferencia.LostFocus
        mskreferencia.BackColor = vCorPadraoCampo
    End Sub

    Private Sub txtnossonumero_GotFocus(sender As Object, e As EventArgs) Handles txtnossonumero.GotFocus
        txtnossonumero.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub txtnossonumero_LostFocus(sender As Object, e As EventArgs) Handles txtnossonumero.LostFocus
        txtnossonumero.BackColor = vCorPadraoCampo
    End Sub

    Private Sub txtbanco_GotFocus(sender As Object, e As EventArgs) Handles txtbanco.GotFocus
        txtbanco.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub txtbanco_LostFocus(sender As Object, e As EventArgs) Handles txtbanco.LostFocus
        txtbanco.BackColor = vCorPadraoCampo
    End Sub

    Private Sub cboformacobranca_GotFocus(sender As Object, e As EventArgs) Handles cboformacobranca.GotFocus
        cboformacobranca.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cboformacobranca_LostFocus(sender As Object, e As EventArgs) Handles cboformacobranca.LostFocus
        cboformacobranca.BackColor = vCorPadraoCampo
    End Sub

    Private Sub mskparcela_GotFocus(sender As Object, e As EventArgs) Handles mskparcela.GotFocus
        mskparcela.SelectAll()
        mskparcela.BackColor = vCorDestaqueCampo
    End Sub

    ''' <summary>
    ''' Digit and Backspace keys leave the text untouched. Arrow keys and Delete fall outside the
    ''' checked ranges, so they also run the strip and send the caret to the end.
    ''' </summary>
    Private Sub mskparcela_KeyUp(sender As Object, e As KeyEventArgs) Handles mskparcela.KeyUp
        ' Key codes 48–57 are the top-row digits, 96–105 the keypad digits and 8 is Backspace. Any
        ' other key strips every non-digit character from the whole text.
        If (e.KeyValue < 48 Or e.KeyValue > 57) And (e.KeyValue < 96 Or e.KeyValue > 105) And e.KeyValue <> 8 Then
            mskparcela.Text = System.Text.RegularExpressions.Regex.Replace(mskparcela.Text, "[^0-9]", "")
            mskparcela.SelectionStart = Len(mskparcela.Text)
        End If
    End Sub

    ''' <summary>
    ''' Any non-numeric content, including the empty text left after stripping, becomes "0", so the
    ''' field never loses focus while blank.
    ''' </summary>
    Private Sub mskparcela_LostFocus(sender As Object, e As EventArgs) Handles mskparcela.LostFocus
        mskparcela.BackColor = vCorPadraoCampo
        If Not IsNumeric(mskparcela.Text) Then
            mskparcela.Text = "0"
        End If
    End Sub

    Private Sub mskdesconto_GotFocus(sender As Object, e As EventArgs) Handles mskdesconto.GotFocus
        apagaValorZero(mskdesconto)
        mskdesconto.SelectAll()
        mskdesconto.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub mskdesconto_KeyUp(sender As Object, e As KeyEventArgs) Handles mskdesconto.KeyUp
        If e.KeyCode = Keys.Tab Then
            Exit Sub
        End If
        mskdesconto.Text = FormataNum(mskdesconto, 6, e, 2).ToString
        mskdesconto.SelectionStart = Len(mskdesconto.Text)
    End Sub

    Private Sub mskdesconto_LostFocus(sender As Object, e As EventArgs) Handles mskdesconto.LostFocus
        geraValorZero(mskdesconto)
        mskdesconto.BackColor = vCorPadraoCampo
    End Sub

    Private Sub cbotipobaixa_GotFocus(sender As Object, e As EventArgs) Handles cbotipobaixa.GotFocus
        cbotipobaixa.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cbotipobaixa_LostFocus(sender As Object, e As EventArgs) Handles cbotipobaixa.LostFocus
        cbotipobaixa.BackColor = vCorPadraoCampo
    End Sub

    Private Sub cboformapagamento_GotFocus(sender As Object, e As EventArgs) Handles cboformapagamento.GotFocus
        cboformapagamento.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cboformapagamento_LostFocus(sender As Object, e As EventArgs) Handles cboformapagamento.LostFocus
        cboformapagamento.BackColor = vCorPadraoCampo
    End Sub

    Private Sub mskjurosperc_GotFocus(sender As Object, e As EventArgs) Handles mskjurosperc.GotFocus
        apagaValorZero(mskjurosperc)
        mskjurosperc.SelectAll()
        mskjurosperc.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cboidbanco_GotFocus(sender As Object, e As EventArgs) Handles cboidbanco.GotFocus
        cboidbanco.BackColor = vCorDestaqueCampo
    End Sub

    ''' <summary>
    ''' Same lookup as the accounting combo, against tbbancos by idbanco. On failure only the combo
    ''' is cleared here; lblidbanco is not.
    ''' </summary>
    Private Sub cboidbanco_LostFocus(sender As Object, e As EventArgs) Handles cboidbanco.LostFocus
        cboidbanco.BackColor = vCorPadraoCampo
        If cboidbanco.Text = "" Then
            Exit Sub
        End If
        If Not BuscaDescricao(lblidbanco, "tbbancos", "descricao", cboidbanco.Text, "idbanco") Then
            MsgBox("Banco não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidbanco.Text = ""
            cboidbanco.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Interest is calculated only when the valor is numeric, the percentage is a number, both
    ''' dates are valid and the due date is strictly earlier than the payment date. A payment on or
    ''' before the due date leaves mskjuros unchanged. calculaJuros receives the valor, the
    ''' percentage and the due date.
    ''' </summary>
    Private Sub mskjurosperc_KeyUp(sender As Object, e As KeyEventArgs) Handles mskjurosperc.KeyUp
        If e.KeyCode = Keys.Tab Then
            Exit Sub
        End If
        mskjurosperc.Text = FormataNum(mskjurosperc, 6, e, 2).ToString
        mskjurosperc.SelectionStart = Len(mskjurosperc.Text)

        If Not IsNumeric(mskvalor.Text) Then
            Exit Sub
        End If

        If IsNumeric(mskjurosperc.Text) And IsDate(mskvencimento.Text) And IsDate(mskdatapgamento.Text) Then
            If CDate(mskvencimento.Text) < CDate(mskdatapgamento.Text) Then
                If CDbl(mskjurosperc.Text) > 0 Then
                    Dim mJuros As Double = 0
                    mJuros = calculaJuros(CDbl(mskvalor.Text), CDbl(mskjurosperc.Text), CDate(mskvencimento.Text))
                    mskjuros.Text = FormatNumber(mJuros, 2)
                End If
            End If
        End If

        Call calculaTotal(False, False)

    End Sub

    Private Sub mskjurosperc_LostFocus(sender As Object, e As EventArgs) Handles mskjurosperc.LostFocus
        geraValorZero(mskjurosperc)
        mskjurosperc.BackColor = vCorPadraoCampo
    End Sub

    Private Sub cboespecie_GotFocus(sender As Object, e As EventArgs) Handles cboespecie.GotFocus
        cboespecie.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cboespecie_LostFocus(sender As Object, e As EventArgs) Handles cboespecie.LostFocus
        cboespecie.BackColor = vCorPadraoCampo
    End Sub

    Private Sub txtnumcheque_GotFocus(sender As Object, e As EventArgs) Handles txtnumcheque.GotFocus
        txtnumcheque.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub txtnumcheque_LostFocus(sender As Object, e As EventArgs) Handles txtnumcheque.LostFocus
        txtnumcheque.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>
    ''' sender.name is late-bound, so this compiles only with Option Strict Off. A blank supplier
    ''' code skips the lookup in tbfornecedores by idfornecedor.
    ''' </summary>
    Private Sub cbocodfornecedor_LostFocus(sender As Object, e As EventArgs) Handles cbocodfornecedor.LostFocus
        If sender.name = "cmdIncluir" Or Trim(cbocodfornecedor.Text) = "" Then
            Exit Sub
        End If
        If Not BuscaCodigoLabel(lblcodfornecedor, "tbfornecedores", "nomerazao", (cbocodfornecedor.Text), "idfornecedor", 0) Then
            MsgBox("fornecedor não cadastrado", MsgBoxStyle.Information, Me.Text)
            cbocodfornecedor.Text = ""
            cbocodfornecedor.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Repeats the supplier lookup when a list entry is chosen. On failure it clears the text but
    ''' does not move focus.
    ''' </summary>
    Private Sub cbocodfornecedor_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbocodfornecedor.SelectedIndexChanged
        If Trim(cbocodfornecedor.Text) = "" Then Exit Sub
        If Not BuscaCodigoLabel(lblcodfornecedor, "tbfornecedores", "nomerazao", (cbocodfornecedor.Text), "idfornecedor", 0) Then
            MsgBox("fornecedor não cadastrado", MsgBoxStyle.Information, Me.Text)
            cbocodfornecedor.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The first test rejects empty text. The second one also trims, so text made only of spaces is
    ''' skipped too.
    ''' </summary>
    Private Sub cbocodcontabil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboIdContabil.SelectedIndexChanged
        If cboIdContabil.Text = "" Then
            Exit Sub
        End If
        If sender.name = "cmdIncluir" Or Trim(cboIdContabil.Text) = "" Then
            Exit Sub
        End If
        If Not BuscaCodigoLabel(lblIdContabil, "tbcodcontabil", "descricao", (cboIdContabil.Text), "idcontabil", 0) Then
            MsgBox("Item nao cadastrado", MsgBoxStyle.Information, Me.Text)
            cboIdContabil.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same pattern for the bank combo. Picking an entry validates it against tbbancos right away,
    ''' without waiting for the field to lose focus.
    ''' </summary>
    Private Sub cboidbanco_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidbanco.SelectedIndexChanged
        If sender.name = "cmdIncluir" Or Trim(cboidbanco.Text) = "" Then
            Exit Sub
        End If
        If Not BuscaCodigoLabel(lblidbanco, "tbbancos", "descricao", (cboidbanco.Text), "idbanco", 0) Then
            MsgBox("Item nao cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidbanco.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same reference fill as mskdatadoc_LostFocus, so choosing a date fills an empty reference
    ''' immediately.
    ''' </summary>
    Private Sub mskdatadoc_ValueChanged(sender As Object, e As EventArgs) Handles mskdatadoc.ValueChanged
        If mskreferencia.Text.Trim = "/" Then
            mskreferencia.Text = Format(Month(mskdatadoc.Text), "00") & Year(mskdatadoc.Text)
        End If

    End Sub

    ''' <summary>
    ''' These MaskInputRejected handlers are empty, so a character the mask rejects is dropped
    ''' without any message.
    ''' </summary>
    Private Sub mskdescontoperc_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskdescontoperc.MaskInputRejected

    End Sub
    Private Sub mskmultaperc_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskmultaperc.MaskInputRejected

    End Sub


    Private Sub mskjurosperc_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskjurosperc.MaskInputRejected

    End Sub

    Private Sub mskvalor_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskvalor.MaskInputRejected

    End Sub
    Private Sub mskdesconto_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskdesconto.MaskInputRejected

    End Sub
    Private Sub mskmulta_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskmulta.MaskInputRejected

    End Sub
    Private Sub mskjuros_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskjuros.MaskInputRejected

    End Sub

    Private Sub mskvalorpago_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskvalorpago.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Opening the panel moves focus to cbotipobaixa and relabels cmdAlterar as "&amp;Confirmar".
    ''' Closing it puts back "&amp;Alterar", the same label cmdCancelar_Click sets.
    ''' </summary>
    Private Sub cmdPgto_Click(sender As Object, e As EventArgs) Handles cmdPgto.Click
        ' The payment panel's visibility is the state: closed opens it (height 500), open closes it
        ' (height 411).
        If Not GroupBox3.Visible Then
            GroupBox3.Visible = True
            GroupBox3.Enabled = True
            cbotipobaixa.Focus()
            Me.Height = 500
            cmdAlterar.Text = "&Confirmar"
            ' Within this file, this is the only calculaTotal call with True as the first
            ' argument; every other call passes False, False.
            calculaTotal(True, False)
        Else
            GroupBox3.Visible = False
            Me.Height = 411
            cmdAlterar.Text = "&Alterar"
        End If


    End Sub

    ''' <summary>
    ''' Empty handler: typing a code has no side effect until a button is used.
    ''' </summary>
    Private Sub txtCodigo_TextChanged(sender As Object, e As EventArgs) Handles txtCodigo.TextChanged

    End Sub

    ''' <summary>
    ''' Behaviour follows the position of the item in the list, not its text, so reordering the
    ''' combo's items changes which fields get enabled.
    ''' </summary>
    Private Sub cboformapagamento_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboformapagamento.SelectedIndexChanged
        'PGTO CHEQUE
        If cboformapagamento.SelectedIndex = 2 Then
            txtnumcheque.Enabled = True
            txtbanco.Enabled = True

        ElseIf cboformapagamento.SelectedIndex = 3 Then
            txtnumcheque.Enabled = False
            txtbanco.Enabled = True

        Else
            txtnumcheque.Enabled = False
            txtbanco.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Empty as well; a rejected installment character is simply dropped.
    ''' </summary>
    Private Sub mskparcela_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskparcela.MaskInputRejected

    End Sub
End Class
