' Records a payable's payment as a cash movement and supports the payment part of the payables
' form: totals with fines, interest and discount, field enabling driven by the chosen species and
' collection form, and lookups of collection posts. lancapgtonocaixa looks up the cash movement
' tied to the account code in txtCodigo, then updates it or inserts a new one, and logs the action
' through gravaLog using the form-level vdadosoriginais and vdadosatuais. calculaTotal is shared
' by the sum button and fills both lblMontante and, when allowed, mskvalorpago. The log and clone
' buttons open modal forms and pass this form and the current account code to them.
Partial Public Class frmContasAPagar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exactly one movement whose idcc matches the account code is treated as already posted and is
    ''' edited. Zero or several matches lead to a new insert. On an exception the user is told to
    ''' post the movement by hand, and nothing is logged.
    ''' </summary>
    Private Sub lancapgtonocaixa()

        Dim vcaixa As clnCaixamovimento
        vcaixa = New clnCaixamovimento

        vcaixa.Buscar("idcc", txtCodigo.Text)
        If vcaixa.NumRegistros = 1 Then
            '##### JÁ FOI LANÇADO, PODE SER EDITADO  ###################################################

            If lblIdContabil.Text <> "" Then vcaixa.codcontabil = lblIdContabil.Text

            ' Unlike the insert branch, an edit keeps the payment date typed on the form instead
            ' of today's date.
            vcaixa.datamovimento = mskdatapgamento.Text
            vcaixa.valor = mskvalorpago.Text
            vcaixa.tipodoc = cbotipodoc.SelectedIndex
            vcaixa.numerodoc = lblidorcamento.Text
            vcaixa.idorcamento = lblidorcamento.Text
            vcaixa.idcc = txtCodigo.Text
            vcaixa.idespecie = lblIdespecie.Text
            If txthistorico.Text.Trim <> "" Then
                vcaixa.historico = "REF. PGTO DA CONTA CÓD.: " & txtCodigo.Text.Trim & " " & txthistorico.Text.Trim
            Else
                vcaixa.historico = "REF. PGTO DA CONTA CÓD.: " & txtCodigo.Text.Trim & " " & cbocodfornecedor.Text.Trim
            End If

            vcaixa.operacao = "0"
            ' Stores only the first two characters of the chosen species text.
            vcaixa.especie = Mid(cboespecie.Text, 1, 2)

            Try
                vcaixa.Editar()

                ' The current snapshot of GroupBox1 is refreshed only on edit, so the log compares
                ' it with the form-level original snapshot; action code 3 is used here and 2 for
                ' inserts.
                vdadosatuais = dadosatuais(GroupBox1)
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "VIA CONTAS A PAGAR CÓDIGO " & txtCodigo.Text, txtCodigo.Text, vdadosoriginais, vdadosatuais, "tbcaixamovimento", varCodUsuario)

            Catch ex As Exception
                MsgBox("Erro ao editar movimento do caixa" & Chr(13) & ex.Message & Chr(13) & "Registre esse movimento manualmente.", MsgBoxStyle.Critical, "Atualiza movimento do caixa")
                vcaixa = Nothing
                Exit Sub
            End Try

        Else
            '##### NÃO FOI LANÇADO, PRECISA SER GRAVADO ###################################################

            If lblIdContabil.Text = "" Then lblIdContabil.Text = "0"
            vcaixa.codcontabil = lblIdContabil.Text
            vcaixa.datamovimento = Date.Today
            vcaixa.valor = mskvalorpago.Text
            vcaixa.tipodoc = cbotipodoc.SelectedIndex
            vcaixa.numerodoc = lblidorcamento.Text
            vcaixa.idorcamento = lblidorcamento.Text
            vcaixa.idcc = txtCodigo.Text

            If txthistorico.Text.Trim <> "" Then
                ' A typed history is stored as is, without the account-code prefix that the edit
                ' branch adds.
                vcaixa.historico = txthistorico.Text
            Else
                vcaixa.historico = "REF. PAGAMENTO DA CONTA CÓDIGO: " & txtCodigo.Text.Trim & " " & cbocodfornecedor.Text.Trim
            End If

            vcaixa.operacao = "0"
            vcaixa.especie = Mid(cboespecie.Text, 1, 2)
            vcaixa.idespecie = lblIdespecie.Text

            Try
                vcaixa.Gravar()
                Dim vcod As Integer
                ' The logged code is the last cash movement id, the one just written.
                vcod = vcaixa.BuscarCod

                ' A zero result from BuscarCod is logged as 1, so the log row always carries a
                ' nonzero code.
                If vcod = 0 Then vcod = 1
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "VIA CONTAS A PAGAR CÓDIGO " & txtCodigo.Text, vcod, vdadosoriginais, vdadosatuais, "tbcaixamovimento", varCodUsuario)

            Catch ex As Exception
                MsgBox("Erro ao gravar movimento do caixa" & Chr(13) & ex.Message & Chr(13) & "Registre esse movimento manualmente.", MsgBoxStyle.Critical, "Atualiza movimento do caixa")
                vcaixa = Nothing
                Exit Sub
            End Try

        End If

        vcaixa = Nothing


    End Sub

    Private Sub cboformacobranca_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboformacobranca.SelectedIndexChanged
        ' Only collection-form indexes 1, 2, 3 and 8 allow choosing a bank. Any other index also
        ' clears the stored bank id.
        If cboformacobranca.SelectedIndex = 1 Or cboformacobranca.SelectedIndex = 2 Or cboformacobranca.SelectedIndex = 3 Or cboformacobranca.SelectedIndex = 8 Then

            cboidbanco.Enabled = True
        Else
            cboidbanco.Enabled = False
            lblidbanco.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Blank or non-numeric amount fields are reset to "0,00" before use. Fine, interest and
    ''' discount count only when the due date is strictly before the payment date. For example, 100
    ''' + 2 + 1,50 - 0,50 gives 103,00. Otherwise the total stays the base value, and a "not yet
    ''' due" warning is shown when pMsg is set.
    ''' </summary>
    Private Sub calculaTotal(pAtribuirAoValorAPagar As Boolean, pMsg As Boolean)
        Dim vtotal As Double
        If Not IsNumeric(mskvalor.Text) Then mskvalor.Text = "0,00"
        If Not IsNumeric(mskmulta.Text) Then mskmulta.Text = "0,00"
        If Not IsNumeric(mskjuros.Text) Then mskjuros.Text = "0,00"
        If Not IsNumeric(mskdesconto.Text) Then mskdesconto.Text = "0,00"
        vtotal = CDbl(mskvalor.Text)
        If IsDate(mskvencimento.Text) And IsDate(mskdatapgamento.Text) Then
            If CDate(mskvencimento.Text) < CDate(mskdatapgamento.Text) Then
                vtotal = CDbl(mskvalor.Text) + CDbl(mskmulta.Text) + CDbl(mskjuros.Text) - CDbl(mskdesconto.Text)
                ' A paid amount greater than zero is never overwritten. The early exit also leaves
                ' lblMontante unchanged.
                If pAtribuirAoValorAPagar Then
                    If IsNumeric(mskvalorpago.Text) Then
                        If CDbl(mskvalorpago.Text) > 0 Then
                            Exit Sub
                        End If
                    End If
                    mskvalorpago.Text = FormatNumber(vtotal, 2)
                End If
            Else
                If pMsg Then MsgBox("Débito ainda não está vencido", MsgBoxStyle.Exclamation, Me.Text)
            End If
        Else
            If pMsg Then MsgBox("Débito ainda não está vencido", MsgBoxStyle.Exclamation, Me.Text)
        End If
        lblMontante.Text = FormatNumber(vtotal, 2)
    End Sub

    Private Sub btnSoma_Click(sender As Object, e As EventArgs) Handles btnSoma.Click
        calculaTotal(True, True)
    End Sub

    Private Sub cboespecie_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboespecie.SelectedIndexChanged
        ' Bank and check fields start disabled on every change and are re-enabled only for a
        ' registered species whose tipo is 1.
        txtbanco.Enabled = False
        txtnumcheque.Enabled = False

        If Trim(cboespecie.Text) = "" Then Exit Sub
        ' An unknown species clears both the text and its id label, so later saves don't keep an
        ' old id.
        If Not BuscaCodigoLabel(lblIdespecie, "tbespecies", "descricao", cboespecie.Text, "idespecie", 0) Then
            MsgBox("Espécie de recebível não cadastrada", MsgBoxStyle.Information, Me.Text)
            cboespecie.Text = ""
            lblIdespecie.Text = ""
        Else
            Dim vespecies As New clnEspecies
            vespecies.Buscar("idespecie", lblIdespecie.Text)
            If vespecies.NumRegistros = 1 Then
                If vespecies.tipo = 1 Then
                    txtbanco.Enabled = True
                    txtnumcheque.Enabled = True
                End If
            End If
        End If

    End Sub

    Private Sub btnlog_Click(sender As Object, e As EventArgs) Handles btnlog.Click
        ' The log viewer opens only when a saved numeric code exists; the form name goes in its
        ' Tag.
        If IsNumeric(txtCodigo.Text) Then
            frmConsultaLog.Owner = Me
            frmConsultaLog.Tag = Me.Name
            frmConsultaLog.ShowDialog()
        End If
    End Sub

    Private Sub cboidpostodecoleta_GotFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.GotFocus
        cboidpostodecoleta.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cboidpostodecoleta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidpostodecoleta.SelectedIndexChanged
        If Trim(cboidpostodecoleta.Text) = "" Then Exit Sub
        ' On selection, the id is resolved through BuscaCodigoLabel. When focus leaves,
        ' BuscaDescricao checks the text again and, on failure, also clears the label and moves
        ' focus back.
        If Not BuscaCodigoLabel(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta", 0) Then
            MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidpostodecoleta.Text = ""
        Else
            Exit Sub
        End If
    End Sub

    Private Sub cboidpostodecoleta_LostFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.LostFocus
        cboidpostodecoleta.BackColor = vCorPadraoCampo
        If cboidpostodecoleta.Text.Trim = "" Then Exit Sub
        If Not BuscaDescricao(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta") Then
            MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidpostodecoleta.Text = ""
            lblidpostodecoleta.Text = ""
            cboidpostodecoleta.Focus()
        Else
            Exit Sub
        End If
    End Sub

    Private Sub btnClonar_Click(sender As Object, e As EventArgs) Handles btnClonar.Click
        ' Cloning needs insert permission for this form and a numeric account code. The repeat
        ' dialog gets type "P" and this account's code.
        If Not PodeIncluir(Me.Name) Then
            MsgBox("Você não tem alçada para realizar essa operação!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then
            MsgBox("Selecione ou salve uma conta antes!", MsgBoxStyle.Exclamation, Me.Text)
        Else
            frmRepetirConta.lbltipo.Text = "P"
            frmRepetirConta.lblIdcc.Text = txtCodigo.Text
            frmRepetirConta.Owner = Me
            frmRepetirConta.ShowDialog()
        End If
    End Sub

End Class
