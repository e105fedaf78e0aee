''' <summary>
''' Opens the till of a collection point for a day. The opening balances start as the closing
''' balances of the last till before that day.
''' </summary>
Public Class frmcaixaabertura

    Private vdadosoriginais As Array
    Private vdadosatuais As Array

    ''' <summary>
    ''' The collection point defaults to vidpostocoletapadrao only when BuscaDescricao finds it.
    ''' Setting the date may already fire ValueChanged, and mostraCaixa is called again so the till
    ''' is shown even when the date was already today.
    ''' </summary>
    Private Sub frmcaixaabertura_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        EncheComboDesc(cboidpostodecoleta, "tbpostosdecoleta", "descricao", "idpostodecoleta", "descricao")
        If BuscaDescricao(cboidpostodecoleta, "tbpostosdecoleta", "idpostodecoleta", vidpostocoletapadrao, "descricao") Then lblidpostodecoleta.Text = vidpostocoletapadrao
        dtpdataabertura.Value = Date.Today
        mostraCaixa()
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, "tbcaixa", varCodUsuario)
    End Sub

    ''' <summary>
    ''' Enter behaves like Tab: the key is swallowed and a Tab is sent.
    ''' </summary>
    Private Sub frmcaixaabertura_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>Shows the till of the day, or proposes the balances of the one before.</summary>
    Private Sub mostraCaixa()
        Dim vCaixa As New clnCaixaAbertura
        ' CaixaAberto also loads the till row. NumRegistros and the fields read below come from
        ' that same call.
        Dim vAberto As Boolean = vCaixa.CaixaAberto(dtpdataabertura.Value.Date, Val(lblidpostodecoleta.Text))
        Dim vExiste As Boolean = vCaixa.NumRegistros > 0
        If vExiste Then
            lblsituacao.Text = IIf(vAberto, "Caixa aberto", "Caixa fechado")
            txtnumerocaixa.Text = vCaixa.numerocaixa
            msksaldoinicialdinheiro.Text = FormatNumber(vCaixa.saldoinicialdinheiro, 2)
            msksaldoinicialcheque.Text = FormatNumber(vCaixa.saldoinicialcheque, 2)
            msksaldoinicialoutros.Text = FormatNumber(vCaixa.saldoinicialoutros, 2)
        Else
            ' When that day has no till, the proposed balances are the closing ones of the
            ' previous till, and the number starts at 01.
            vCaixa.BuscaSaldoAnterior(dtpdataabertura.Value.Date, Val(lblidpostodecoleta.Text))
            lblsituacao.Text = "Caixa ainda não aberto"
            txtnumerocaixa.Text = "01"
            msksaldoinicialdinheiro.Text = FormatNumber(vCaixa.saldofinaldinheiro, 2)
            msksaldoinicialcheque.Text = FormatNumber(vCaixa.saldofinalcheque, 2)
            msksaldoinicialoutros.Text = FormatNumber(vCaixa.saldofinaloutros, 2)
        End If
        ' Abrir stays disabled once a till exists for that day and collection point.
        cmdAbrir.Enabled = Not vExiste
        somaSaldo()
    End Sub

    Private Sub somaSaldo()
        ' Val stops at a comma, so the total depends on FormatoDecimalSql giving it dot-decimal
        ' text. Each field is converted the same way in cmdAbrir_Click.
        lblsaldoinicialtotal.Text = FormatNumber(Val(FormatoDecimalSql(msksaldoinicialdinheiro.Text)) + Val(FormatoDecimalSql(msksaldoinicialcheque.Text)) + Val(FormatoDecimalSql(msksaldoinicialoutros.Text)), 2)
    End Sub

    Private Sub dtpdataabertura_ValueChanged(sender As Object, e As EventArgs) Handles dtpdataabertura.ValueChanged
        mostraCaixa()
    End Sub

    Private Sub cboidpostodecoleta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidpostodecoleta.SelectedIndexChanged
        ' Blank text is ignored, and the till is reloaded only when the code is found.
        If Trim(cboidpostodecoleta.Text) = "" Then Exit Sub
        If BuscaCodigoLabel(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta", 0) Then mostraCaixa()
    End Sub

    Private Sub campo_GotFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.GotFocus, dtpdataabertura.GotFocus, txtnumerocaixa.GotFocus,
        msksaldoinicialdinheiro.GotFocus, msksaldoinicialcheque.GotFocus, msksaldoinicialoutros.GotFocus
        sender.BackColor = vCorDestaqueCampo
    End Sub

    ''' <summary>
    ''' The balance fields are left out here because saldo_LostFocus restores their colour.
    ''' </summary>
    Private Sub campo_LostFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.LostFocus, dtpdataabertura.LostFocus, txtnumerocaixa.LostFocus
        sender.BackColor = vCorPadraoCampo
    End Sub

    Private Sub saldo_KeyUp(sender As Object, e As KeyEventArgs) Handles msksaldoinicialdinheiro.KeyUp, msksaldoinicialcheque.KeyUp, msksaldoinicialoutros.KeyUp
        ' Tab is ignored so that leaving a field does not reformat it.
        If e.KeyCode = Keys.Tab Then Exit Sub
        ' The value is reformatted on every key, and the caret is moved to the end so typing
        ' continues in place.
        sender.Text = FormataNum(sender, 8, e, 2).ToString
        sender.SelectionStart = Len(sender.Text)
        somaSaldo()
    End Sub

    Private Sub saldo_LostFocus(sender As Object, e As EventArgs) Handles msksaldoinicialdinheiro.LostFocus, msksaldoinicialcheque.LostFocus, msksaldoinicialoutros.LostFocus
        ' On leaving, geraValorZero runs on the field and the total is recomputed.
        geraValorZero(sender)
        sender.BackColor = vCorPadraoCampo
        somaSaldo()
    End Sub

    Private Sub cmdAbrir_Click(sender As Object, e As EventArgs) Handles cmdAbrir.Click
        If Not PodeIncluir(Me.Name) Then
            MsgBox("Você não tem alçada para abrir o caixa", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' A numeric label means a collection point was found.
        If Not IsNumeric(lblidpostodecoleta.Text) Then
            MsgBox("Informe o posto de coleta", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Dim vCaixa As New clnCaixaAbertura
        vCaixa.dataabertura = dtpdataabertura.Value.Date
        vCaixa.horarioabertura = Format(Date.Now, "HH:mm")
        vCaixa.numerocaixa = txtnumerocaixa.Text
        vCaixa.idcomputador = ObtemIP.ObtemHostName()
        vCaixa.idpostodecoleta = CInt(lblidpostodecoleta.Text)
        vCaixa.operadorabertura = varCodUsuario
        ' The same user is recorded as both operator and supervisor of the opening.
        vCaixa.supervisorabertura = varCodUsuario
        vCaixa.saldoinicialdinheiro = Val(FormatoDecimalSql(msksaldoinicialdinheiro.Text))
        vCaixa.saldoinicialcheque = Val(FormatoDecimalSql(msksaldoinicialcheque.Text))
        vCaixa.saldoinicialoutros = Val(FormatoDecimalSql(msksaldoinicialoutros.Text))
        ' The saved total is the sum of the three parsed balances, not the displayed total label.
        vCaixa.saldoinicialtotal = vCaixa.saldoinicialdinheiro + vCaixa.saldoinicialcheque + vCaixa.saldoinicialoutros
        ' If Gravar throws, the error is shown and the method stops before the global flag is set.
        Try
            vCaixa.Gravar()
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "ABERTURA DO CAIXA " & dtpdataabertura.Value.ToShortDateString, vCaixa.BuscarCod, vdadosoriginais, vdadosatuais, "tbcaixa", varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        ' The global vCaixaAberto is set only when today's till of the default collection point is
        ' opened.
        If vCaixa.dataabertura = Date.Today And vCaixa.idpostodecoleta = vidpostocoletapadrao Then vCaixaAberto = True
        MsgBox("Caixa aberto", MsgBoxStyle.Information, Me.Text)
        ' Reloading shows the new till as existing, which disables Abrir.
        mostraCaixa()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
