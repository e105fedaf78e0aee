''' <summary>
''' Closes the till of a collection point for a day: final = initial + entries - outputs, per kind
''' (cash, cheque, others), as counted by the operator.
''' </summary>
Public Class frmcaixafechamento

    Private vdadosoriginais As Array
    Private vdadosatuais As Array

    Private Sub frmcaixafechamento_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        EncheComboDesc(cboidpostodecoleta, "tbpostosdecoleta", "descricao", "idpostodecoleta", "descricao")
        If BuscaDescricao(cboidpostodecoleta, "tbpostosdecoleta", "idpostodecoleta", vidpostocoletapadrao, "descricao") Then lblidpostodecoleta.Text = vidpostocoletapadrao
        dtpdataabertura.Value = Date.Today
        mostraCaixa()
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, "tbcaixa", varCodUsuario)
    End Sub

    Private Sub frmcaixafechamento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub mostraCaixa()
        Dim vCaixa As New clnCaixaAbertura
        Dim vAberto As Boolean = vCaixa.CaixaAberto(dtpdataabertura.Value.Date, Val(lblidpostodecoleta.Text))
        Dim vMov As New clnCaixamovimento
        vMov.MovimentoDoDia(FormatoDataSql(dtpdataabertura.Value.Date), Val(lblidpostodecoleta.Text))
        lblsaldoinicialtotal.Text = FormatNumber(vCaixa.saldoinicialdinheiro + vCaixa.saldoinicialcheque + vCaixa.saldoinicialoutros, 2)
        lbltotalentradas.Text = FormatNumber(vMov.totalentradas, 2)
        lbltotalsaidas.Text = FormatNumber(vMov.totalsaidas, 2)
        msksaldofinaldinheiro.Text = FormatNumber(vCaixa.saldoinicialdinheiro + vMov.totaldinheiroe - vMov.totaldinheiros, 2)
        msksaldofinalcheque.Text = FormatNumber(vCaixa.saldoinicialcheque + vMov.totalchequee - vMov.totalcheques, 2)
        msksaldofinaloutros.Text = FormatNumber(vCaixa.saldoinicialoutros + vMov.totaloutrose - vMov.totaloutross, 2)
        If vCaixa.NumRegistros = 0 Then
            lblsituacao.Text = "Caixa não aberto nesta data"
        Else
            lblsituacao.Text = IIf(vAberto, "Caixa aberto", "Caixa fechado")
        End If
        cmdFechar.Enabled = vAberto
        somaSaldo()
    End Sub

    Private Sub somaSaldo()
        lblsaldofinaltotal.Text = FormatNumber(Val(FormatoDecimalSql(msksaldofinaldinheiro.Text)) + Val(FormatoDecimalSql(msksaldofinalcheque.Text)) + Val(FormatoDecimalSql(msksaldofinaloutros.Text)), 2)
    End Sub

    Private Sub dtpdataabertura_ValueChanged(sender As Object, e As EventArgs) Handles dtpdataabertura.ValueChanged
        mostraCaixa()
    End Sub

    Private Sub cboidpostodecoleta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidpostodecoleta.SelectedIndexChanged
        If Trim(cboidpostodecoleta.Text) = "" Then Exit Sub
        If BuscaCodigoLabel(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta", 0) Then mostraCaixa()
    End Sub

    Private Sub campo_GotFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.GotFocus, dtpdataabertura.GotFocus,
        msksaldofinaldinheiro.GotFocus, msksaldofinalcheque.GotFocus, msksaldofinaloutros.GotFocus
        sender.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub campo_LostFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.LostFocus, dtpdataabertura.LostFocus
        sender.BackColor = vCorPadraoCampo
    End Sub

    Private Sub saldo_KeyUp(sender As Object, e As KeyEventArgs) Handles msksaldofinaldinheiro.KeyUp, msksaldofinalcheque.KeyUp, msksaldofinaloutros.KeyUp
        If e.KeyCode = Keys.Tab Then Exit Sub
        sender.Text = FormataNum(sender, 8, e, 2).ToString
        sender.SelectionStart = Len(sender.Text)
        somaSaldo()
    End Sub

    Private Sub saldo_LostFocus(sender As Object, e As EventArgs) Handles msksaldofinaldinheiro.LostFocus, msksaldofinalcheque.LostFocus, msksaldofinaloutros.LostFocus
        geraValorZero(sender)
        sender.BackColor = vCorPadraoCampo
        somaSaldo()
    End Sub

    Private Sub cmdFechar_Click(sender As Object, e As EventArgs) Handles cmdFechar.Click
        If Not PodeAlterar("frmcaixaabertura") Then
            MsgBox("Você não tem alçada para fechar o caixa", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim vCaixa As New clnCaixaAbertura
        If Not vCaixa.CaixaAberto(dtpdataabertura.Value.Date, Val(lblidpostodecoleta.Text)) Then Exit Sub
        If MsgBox("Confirma o fechamento do caixa de " & dtpdataabertura.Value.ToShortDateString & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
        vCaixa.datafechamento = Date.Today
        vCaixa.horariofechamento = Format(Date.Now, "HH:mm")
        vCaixa.operadorfechamento = varCodUsuario
        vCaixa.supervisorfechamento = varCodUsuario
        vCaixa.saldofinaldinheiro = Val(FormatoDecimalSql(msksaldofinaldinheiro.Text))
        vCaixa.saldofinalcheque = Val(FormatoDecimalSql(msksaldofinalcheque.Text))
        vCaixa.saldofinaloutros = Val(FormatoDecimalSql(msksaldofinaloutros.Text))
        vCaixa.saldofinaltotal = vCaixa.saldofinaldinheiro + vCaixa.saldofinalcheque + vCaixa.saldofinaloutros
        Try
            vCaixa.FecharCaixa()
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "FECHAMENTO DO CAIXA " & dtpdataabertura.Value.ToShortDateString, vCaixa.idcaixa, vdadosoriginais, vdadosatuais, "tbcaixa", varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        If vCaixa.dataabertura = Date.Today And vCaixa.idpostodecoleta = vidpostocoletapadrao Then vCaixaAberto = False
        MsgBox("Caixa fechado", MsgBoxStyle.Information, Me.Text)
        mostraCaixa()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
