Partial Module modJalnenex

    ' Contas a pagar e a receber (frmContasAPagar, frmContasAReceber): as duas telas têm os mesmos controles
    ' (de mesmo nome) para os campos da conta que não são a pessoa nem o código contábil.

    ''' <summary>Mostra na tela os campos comuns da conta.</summary>
    Friend Sub MostraCamposConta(ByVal pTela As Form, ByVal vConta As clnContacorrente)
        Dim c As Func(Of String, Object) = Function(pNome) pTela.Controls.Find(pNome, True)(0)
        If BuscaDescricao(c("cboidbanco"), "tbbancos", "idbanco", vConta.idbanco, "descricao") Then c("lblidbanco").Text = vConta.idbanco
        If BuscaDescricao(c("cboespecie"), "tbespecies", "idespecie", vConta.idespecie, "descricao") Then c("lblIdespecie").Text = vConta.idespecie
        If BuscaDescricao(c("cboidpostodecoleta"), "tbpostosdecoleta", "idpostodecoleta", vConta.idpostodecoleta, "descricao") Then c("lblidpostodecoleta").Text = vConta.idpostodecoleta
        c("cbotipodoc").SelectedIndex = vConta.tipodoc
        c("txtnumerodoc").Text = vConta.numerodoc
        If vConta.datadoc.Year > 1 Then c("mskdatadoc").Value = vConta.datadoc
        If vConta.vencimento.Year > 1 Then c("mskvencimento").Value = vConta.vencimento
        c("mskreferencia").Text = vConta.referencia
        c("mskparcela").Text = vConta.parcela
        c("txthistorico").Text = vConta.historico
        c("txtnossonumero").Text = vConta.nossonumero
        c("cboformacobranca").SelectedIndex = vConta.formacobranca
        c("lblidorcamento").Text = vConta.idorcamento
        c("lblidos").Text = vConta.idos
        c("mskvalor").Text = FormatNumber(vConta.valor, 2)
        c("mskdescontoperc").Text = FormatNumber(vConta.descontoperc, 2)
        c("mskmultaperc").Text = FormatNumber(vConta.multaperc, 2)
        c("mskjurosperc").Text = FormatNumber(vConta.jurosperc, 2)
        c("mskdesconto").Text = FormatNumber(vConta.desconto, 2)
        c("mskmulta").Text = FormatNumber(vConta.multa, 2)
        c("mskjuros").Text = FormatNumber(vConta.juros, 2)
        c("mskvalorpago").Text = FormatNumber(vConta.valorpago, 2)
        c("mskdatapgamento").Value = IIf(vConta.datapgamento.Year > 1, vConta.datapgamento, Date.Today)
        If vConta.tipobaixa >= 0 And vConta.tipobaixa < c("cbotipobaixa").Items.Count Then c("cbotipobaixa").SelectedIndex = vConta.tipobaixa
        If vConta.formapagamento >= 0 And vConta.formapagamento < c("cboformapagamento").Items.Count Then c("cboformapagamento").SelectedIndex = vConta.formapagamento
        c("txtbanco").Text = vConta.banco
        c("txtnumcheque").Text = vConta.numcheque
        c("lblMontante").Text = FormatNumber(IIf(vConta.montante > 0, vConta.montante, vConta.valor), 2)
    End Sub

    ''' <summary>
    ''' Passa os campos comuns da tela para a conta; os do pagamento só quando o painel do pagamento
    ''' (GroupBox3) está aberto.
    ''' </summary>
    Friend Sub PassaCamposConta(ByVal pTela As Form, ByVal vConta As clnContacorrente)
        Dim c As Func(Of String, Object) = Function(pNome) pTela.Controls.Find(pNome, True)(0)
        vConta.idbanco = Val(c("lblidbanco").Text)
        vConta.idpostodecoleta = Val(c("lblidpostodecoleta").Text)
        vConta.tipodoc = IIf(c("cbotipodoc").SelectedIndex < 0, 0, c("cbotipodoc").SelectedIndex)
        vConta.numerodoc = c("txtnumerodoc").Text
        vConta.datadoc = c("mskdatadoc").Value.Date
        vConta.vencimento = c("mskvencimento").Value.Date
        vConta.referencia = c("mskreferencia").Text
        vConta.parcela = Val(c("mskparcela").Text)
        vConta.historico = c("txthistorico").Text
        vConta.nossonumero = c("txtnossonumero").Text
        vConta.formacobranca = IIf(c("cboformacobranca").SelectedIndex < 0, 0, c("cboformacobranca").SelectedIndex)
        vConta.valor = CDec(c("mskvalor").Text)
        vConta.descontoperc = Val(FormatoDecimalSql(c("mskdescontoperc").Text))
        vConta.multaperc = Val(FormatoDecimalSql(c("mskmultaperc").Text))
        vConta.jurosperc = Val(FormatoDecimalSql(c("mskjurosperc").Text))
        If c("GroupBox3").Visible Then
            vConta.desconto = Val(FormatoDecimalSql(c("mskdesconto").Text))
            vConta.multa = Val(FormatoDecimalSql(c("mskmulta").Text))
            vConta.juros = Val(FormatoDecimalSql(c("mskjuros").Text))
            vConta.valorpago = Val(FormatoDecimalSql(c("mskvalorpago").Text))
            vConta.datapgamento = c("mskdatapgamento").Value.Date
            vConta.tipobaixa = c("cbotipobaixa").SelectedIndex
            vConta.formapagamento = IIf(c("cboformapagamento").SelectedIndex < 0, 0, c("cboformapagamento").SelectedIndex)
            vConta.idespecie = Val(c("lblIdespecie").Text)
            vConta.especie = Mid(c("cboespecie").Text, 1, 2)
            vConta.banco = c("txtbanco").Text
            vConta.numcheque = c("txtnumcheque").Text
        End If
    End Sub

End Module
