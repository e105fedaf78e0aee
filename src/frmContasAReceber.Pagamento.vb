' Records a receivable's payment as a cash movement and supports the payment form around it. The
' form totals the amounts, looks up the client, species and collection point, and enables the bank
' and cheque fields to match the selected options. lancapgtonocaixa reads those form fields into a
' clnCaixamovimento, either editing the movement already tied to this receivable or writing a new
' one, and then logs the change. Lookups write ids into hidden labels such as lblidbanco,
' lblIdespecie and lblidpostodecoleta, which lancapgtonocaixa copies only when they hold a number.
Imports MySql.Data.MySqlClient

Partial Public Class frmContasAReceber
    Inherits System.Windows.Forms.Form

#Region "Funções Auxiliares"

    Private Sub lancapgtonocaixa()
        ' A missing or zero payment writes nothing to the cash book. Any other numeric value,
        ' negative ones included, goes through.
        If Not IsNumeric(mskvalorpago.Text) OrElse CDbl(mskvalorpago.Text) = 0 Then
            MsgBox("A baixa não foi lançada no caixa por não ter sido informado um valor", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        Dim oMovimento As New clnCaixamovimento

        ' The movement is found by the receivable code. Exactly one match means it is edited. Zero
        ' or several matches fall to the Else branch, which writes a new movement.
        oMovimento.Buscar("idcc", txtCodigo.Text)
        If oMovimento.NumRegistros = 1 Then
            oMovimento.codcontabil = lblCodContabil.Text
            ' Editing takes the date from the payment field, while a new movement below is dated
            ' today.
            oMovimento.datamovimento = mskdatapgamento.Text
            oMovimento.valor = mskvalorpago.Text
            oMovimento.tipodoc = cbotipodoc.SelectedIndex 'atenção, este campo foi modificado de varchar(1) para int(2), para poder gravar o tipo da venda apenas no caixa
            oMovimento.numerodoc = lblidorcamento.Text
            oMovimento.idorcamento = lblidorcamento.Text
            oMovimento.idcc = txtCodigo.Text

            If txthistorico.Text.Trim <> "" Then
                oMovimento.historico = "REF. RECBTO DA CONTA CÓD.: " & txtCodigo.Text.Trim & " " & txthistorico.Text.Trim
            Else
                oMovimento.historico = "REF. RECBTO DA CONTA CÓD.: " & txtCodigo.Text.Trim & " " & txtcodcliente.Text.Trim
            End If
            oMovimento.operacao = "1"
            oMovimento.especie = Mid(cboespecie.Text, 1, 2)
            ' If the bank combo was disabled by cboformacobranca_SelectedIndexChanged, lblidbanco
            ' is empty here and idbanco is left unset.
            If IsNumeric(lblidbanco.Text) Then oMovimento.idbanco = lblidbanco.Text
            If IsNumeric(lblIdespecie.Text) Then oMovimento.idespecie = lblIdespecie.Text
            If IsNumeric(lblidpostodecoleta.Text) Then oMovimento.idpostodecoleta = lblidpostodecoleta.Text
            Try
                oMovimento.Editar()
                ' The current values are read again from GroupBox1 right after the edit, so the
                ' log pairs vdadosoriginais with what was just saved.
                vdadosatuais = modJalnenex.dadosatuais(GroupBox1)
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, tipoOperacao.Alteração, "VIA CONTAS A RECEBER CÓDIGO " & txtCodigo.Text, txtCodigo.Text, vdadosoriginais, vdadosatuais, "tbcaixamovimento", varCodUsuario)

            Catch ex As Exception
                ' The error is shown and swallowed, so the caller goes on as if the cash entry
                ' existed. The user is asked to enter it by hand.
                MsgBox("Erro ao editar movimento do caixa" & vbCr & ex.Message & vbCr & "Registre esse movimento manualmente.", MsgBoxStyle.Critical, "Atualiza movimento do caixa")
            End Try
        Else
            oMovimento.codcontabil = lblCodContabil.Text
            oMovimento.datamovimento = Date.Today
            oMovimento.valor = mskvalorpago.Text
            oMovimento.tipodoc = cbotipodoc.SelectedIndex 'atenção, este campo foi modificado de varchar(1) para int(2), para poder gravar o tipo da venda apenas no caixa
            oMovimento.numerodoc = lblidorcamento.Text
            oMovimento.idorcamento = lblidorcamento.Text
            oMovimento.idcc = txtCodigo.Text

            If txthistorico.Text.Trim <> "" Then
                ' Unlike the edit branch, a typed history is stored as is, with no receivable-code
                ' prefix.
                oMovimento.historico = txthistorico.Text
            Else
                oMovimento.historico = "REF. RECEBIMENTO DA CONTA CÓDIGO: " & txtCodigo.Text.Trim & " " & txtcodcliente.Text.Trim
            End If
            oMovimento.operacao = "1"
            oMovimento.especie = Mid(cboespecie.Text, 1, 2)
            If IsNumeric(lblidbanco.Text) Then oMovimento.idbanco = lblidbanco.Text
            If IsNumeric(lblIdespecie.Text) Then oMovimento.idespecie = lblIdespecie.Text
            If IsNumeric(lblidpostodecoleta.Text) Then oMovimento.idpostodecoleta = lblidpostodecoleta.Text

            Try
                oMovimento.Gravar()
                ' The logged id is the last cash movement id, the one just written.
                Dim xid As Integer = oMovimento.BuscarCod
                ' A zero result is logged as 1, so the log never gets a zero record id.
                If xid = 0 Then xid = 1
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, tipoOperacao.Inclusão, "VIA CONTAS A RECEBER CÓDIGO " & txtCodigo.Text, xid, vdadosoriginais, vdadosatuais, "tbcaixamovimento", varCodUsuario)

            Catch ex As Exception
                MsgBox("Erro ao gravar movimento do caixa" & vbCr & ex.Message & vbCr & "Registre esse movimento manualmente.", MsgBoxStyle.Critical, "Atualiza movimento do caixa")
            End Try
        End If
    End Sub

#End Region

    Private Sub cboformacobranca_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboformacobranca.SelectedIndexChanged

        ' Indexes 0 to 3 and 8 are the collection forms that need a bank. Any other choice
        ' disables the bank combo and clears its id.
        If cboformacobranca.SelectedIndex = 0 Or cboformacobranca.SelectedIndex = 1 Or cboformacobranca.SelectedIndex = 2 Or cboformacobranca.SelectedIndex = 3 Or cboformacobranca.SelectedIndex = 8 Then 'se a forma de cobrança for em cheque, cartão(debito, credito), verifique o banco

            cboidbanco.Enabled = True

        Else
            cboidbanco.Enabled = False
            lblidbanco.Text = ""
        End If
    End Sub

    Private Sub mskdatapgamento_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskdatapgamento.ValueChanged

    End Sub

    Private Sub mskmultaperc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskmultaperc.TextChanged

    End Sub
    Private Sub mskjurosperc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskjurosperc.TextChanged

    End Sub
    Private Sub mskdescontoperc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskdescontoperc.TextChanged

    End Sub

    Private Sub btnSoma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSoma.Click
        calculaTotal(True)
    End Sub

    Private Sub calculaTotal(ByVal pAtribuirAoValorAPagar As Boolean)
        Dim tmp As Double = 0.0


        ' Non-numeric fields are reset to "0,00" on screen, so the sum below never fails on text.
        If Not IsNumeric(mskvalor.Text) Then mskvalor.Text = "0,00"
        If Not IsNumeric(mskmulta.Text) Then mskmulta.Text = "0,00"
        If Not IsNumeric(mskjuros.Text) Then mskjuros.Text = "0,00"
        If Not IsNumeric(mskdesconto.Text) Then mskdesconto.Text = "0,00"

        ' For example, a value of 100 with a fine of 2, interest of 1,50 and a discount of 5 gives
        ' 98,50 in lblMontante.
        tmp = CDbl(mskvalor.Text) + CDbl(mskmulta.Text) + CDbl(mskjuros.Text) - CDbl(mskdesconto.Text)
        lblMontante.Text = FormatNumber(tmp, 2)

        ' The total is copied into the paid amount only when that field is empty, non-numeric or
        ' not above zero. An amount the user already typed is kept.
        If pAtribuirAoValorAPagar Then

            If IsNumeric(mskvalorpago.Text) Then
                If mskvalorpago.Text > 0 Then Exit Sub
            End If
            mskvalorpago.Text = lblMontante.Text
        End If
    End Sub

    Private Sub lblidcliente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblcodcliente.Click

    End Sub

    Private Sub buscadadoscliente()
        If IsNumeric(txtcodcliente.Text) Then
            Dim oCliente As New clnClientes
            oCliente.idcliente = txtcodcliente.Text
            ' The name is cleared before the search, so an empty name afterwards means no client
            ' was found, and both fields are then wiped.
            oCliente.nome = ""
            oCliente.Buscar("idcliente", txtcodcliente.Text)
            If oCliente.nome.Trim <> "" Then
                lblNomeRazao.Text = oCliente.nome
                ' The code field is rewritten with the id the lookup returned.
                txtcodcliente.Text = oCliente.idcliente
            Else
                txtcodcliente.Text = ""
                lblNomeRazao.Text = ""
            End If
        Else
            txtcodcliente.Text = ""
            lblNomeRazao.Text = ""
        End If
    End Sub


    Private Sub lblidcliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblcodcliente.TextChanged

    End Sub

    Private Sub txtcodcliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcodcliente.TextChanged

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        frmConsultaPessoas.Owner = Me
        frmConsultaPessoas.Text = "Pesquisa Clientes"
        frmConsultaPessoas.lblTabela.Text = "TbClientes"
        frmConsultaPessoas.Tag = ""
        frmConsultaPessoas.ShowDialog()
        ' The lost-focus handling of the client code runs after the modal search closes, so the
        ' chosen code gets processed.
        txtcodcliente_LostFocus(sender, e)
    End Sub


    Private Sub cboespecie_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboespecie.SelectedIndexChanged
        ' The cheque fields start disabled on every change. They are enabled again only for a
        ' registered species whose tipo is 1.
        txtbanco.Enabled = False
        txtnumcheque.Enabled = False
        If Trim(cboespecie.Text) = "" Then Exit Sub
        ' A False result from BuscaCodigoLabel means the description is not in tbespecies. The
        ' species text and id are then cleared, so lancapgtonocaixa skips idespecie.
        If Not BuscaCodigoLabel(lblIdespecie, "tbespecies", "descricao", cboespecie.Text, "idespecie", 0) Then
            MsgBox("Espécie de recebível não cadastrada", MsgBoxStyle.Information, Me.Text)
            cboespecie.Text = ""
            lblIdespecie.Text = ""
        Else
            Dim oespecie As New clnEspecies
            oespecie.Buscar("idespecie", lblIdespecie.Text)
            If oespecie.NumRegistros = 1 Then
                If oespecie.tipo = 1 Then
                    txtbanco.Enabled = True
                    txtnumcheque.Enabled = True
                End If
            End If
        End If

    End Sub

    Private Sub btnlog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnlog.Click
        ' The log viewer opens only for a saved record with a numeric code. The form name is
        ' passed through Tag.
        If IsNumeric(txtCodigo.Text) Then
            frmConsultaLog.Owner = Me
            frmConsultaLog.Tag = Me.Name
            frmConsultaLog.ShowDialog()


        End If
    End Sub


    Private Sub cboidpostodecoleta_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidpostodecoleta.GotFocus
        cboidpostodecoleta.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cboidpostodecoleta_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboidpostodecoleta.SelectedIndexChanged
        If Trim(cboidpostodecoleta.Text) = "" Then Exit Sub
        ' A description not found in tbpostosdecoleta clears the combo text, which leaves nothing
        ' for the lost-focus check to test.
        If Not BuscaCodigoLabel(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta", 0) Then
            MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidpostodecoleta.Text = ""
            Exit Sub
        End If
    End Sub
    Private Sub cboidpostodecoleta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidpostodecoleta.LostFocus
        cboidpostodecoleta.BackColor = vCorPadraoCampo
        If cboidpostodecoleta.Text.Trim <> "" Then
            ' Leaving the combo checks the typed text again with BuscaDescricao. On failure the
            ' text and id are cleared and focus returns to the combo, so the user must fix the
            ' entry or leave it empty.
            If Not BuscaDescricao(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta") Then
                MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
                cboidpostodecoleta.Text = ""
                lblidpostodecoleta.Text = ""
                cboidpostodecoleta.Focus()
                Exit Sub
            End If
        End If
    End Sub

End Class
