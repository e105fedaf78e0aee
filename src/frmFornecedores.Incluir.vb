' Handles the supplier code field and the insert button of the supplier form. When the code field
' gets focus it switches to the first tab and enables the editable fields. When it loses focus
' with a numeric code, it loads that supplier through clnFornecedores.buscar and either fills the
' form for editing or clears it for a new record marked "<AUT>". The insert button validates the
' fields, copies them into a clnFornecedores and calls gravar. It then logs the operation with the
' vdadosoriginais snapshot taken on load and resets the form through cmdCancelar_Click.
Imports System.Runtime.InteropServices.WindowsRuntime
Imports System.Text
Imports MySql.Data.MySqlClient
Partial Public Class frmFornecedores
    Inherits System.Windows.Forms.Form

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click

        Me.Close()

    End Sub

    Private Sub txtcodigo_GotFocus(sender As Object, e As EventArgs) Handles txtcodigo.GotFocus

        ' Marks the field as active, shows the first tab and enables the entry fields with nature
        ' "2" before any record is loaded.
        txtcodigo.BackColor = vCorDestaqueCampo
        TabControl1.SelectedTab = TabPage1
        HabilitaCampos("2")
        Liberar(GroupBox2)
        cmdCancelar.Enabled = True

    End Sub

    Private Sub txtcodigo_KeyUp(sender As Object, e As KeyEventArgs) Handles txtcodigo.KeyUp

        ' The text is upper-cased on every key release, before the key is inspected, so Escape and
        ' the ignored keys see it too.
        txtcodigo.Text = UCase(txtcodigo.Text)
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            ' Mouse buttons, Backspace, Shift and Space return with the text unchanged after
            ' upper-casing.
            Case Keys.LButton, Keys.RButton, Keys.MButton, Keys.Back, Keys.ShiftKey, Keys.Space
                Exit Sub
        End Select
        ' Key codes 48–57 are the top-row digits and 96–105 the numeric keypad. Any other key
        ' strips every non-digit from the code, so only digits remain. The key's character is also
        ' stored in frmConsultaPessoas.Tag.
        If (e.KeyValue < 48 Or e.KeyValue > 57) And (e.KeyValue < 96 Or e.KeyValue > 105) Then
            If e.KeyValue <> 8 Then
                txtcodigo.Text = System.Text.RegularExpressions.Regex.Replace(txtcodigo.Text, "[^0-9]", "")
                txtcodigo.SelectionStart = Len(txtcodigo.Text)
                frmConsultaPessoas.Tag = Chr(e.KeyValue.ToString().ToUpper)
            End If
        End If

    End Sub

    Private Sub txtcodigo_LostFocus(sender As Object, e As EventArgs) Handles txtcodigo.LostFocus

        txtcodigo.BackColor = vCorPadraoCampo
        ' An empty or non-numeric code skips the lookup, so the "<AUT>" marker set below does not
        ' trigger another search on a later focus loss.
        If txtcodigo.Text.Trim() = Nothing Or Not IsNumeric(txtcodigo.Text) Then Exit Sub


        ' The code is locked once a lookup starts, so the loaded or new record cannot be switched
        ' by editing it.
        txtcodigo.Enabled = False
        Dim vFornecedor As New clnFornecedores
        vFornecedor.idfornecedor = txtcodigo.Text
        vFornecedor.buscar()

        ' An empty nomerazao after buscar is taken to mean the supplier was not found.
        If vFornecedor.nomerazao <> "" Then
            txtNomeRazao.Text = vFornecedor.nomerazao.Trim
            txtNomeFantasia.Text = vFornecedor.nomefantasia.Trim
            ' The combo index is the stored nature code minus one: code "2" selects index 1.
            cboNaturezaJuridica.SelectedIndex = CInt(vFornecedor.naturezajuridica) - 1
            HabilitaCampos(vFornecedor.naturezajuridica.Trim)
            mskCPF.Text = vFornecedor.cpf
            mskCNPJ.Text = vFornecedor.cnpj
            txtInscricaoEstadual.Text = vFornecedor.inscricaoestadual
            txtTelefoneGeral.Text = vFornecedor.telefonegeral
            mskCEPC.Text = vFornecedor.cep
            vCepAtual = vFornecedor.cep
            txtLogradouroC.Text = vFornecedor.logradouro
            txtBairroC.Text = vFornecedor.bairro
            txtNumeroC.Text = vFornecedor.numero
            txtComplementoC.Text = vFornecedor.complemento
            cboUFC.Text = vFornecedor.uf
            ' The state label is only refreshed when the UF has exactly two characters.
            If Len(Trim(cboUFC.Text)) = 2 Then MontaUfLbl(cboUFC.Text, lblEstadoC)
            cboCidadeC.Text = vFornecedor.cidade
            txtTelefoneGeral.Text = vFornecedor.telefonegeral
            txtTelefoneFax.Text = vFornecedor.telefonefax
            txttelefonecelular.Text = vFornecedor.telefonecelular
            mskMultaMediaAtraso.Text = vFornecedor.multamediaatraso
            mskJurosMedioAtraso.Text = vFornecedor.jurosmedioatraso
            mskPrazoMedioEntrega.Text = vFornecedor.prazomedioentrega
            mskComissaoMediaConsig.Text = vFornecedor.comissaomediaconsig
            txtInscricaoMunicipal.Text = vFornecedor.inscricaomunicipal
            txtObservacao.Text = vFornecedor.observacoes
            ' BuscaDescricao returns whether the id was found, and the label holds the id only
            ' then; on save an empty label gives Val("") = 0.
            If BuscaDescricao(cboCodRamoAtuacao, "tbramoatuacao", "idramoatuacao", vFornecedor.idramoatuacao, "descricao") Then
                lblCodRamoAtuacao.Text = vFornecedor.idramoatuacao
            Else
                lblCodRamoAtuacao.Text = ""
            End If

            If BuscaDescricao(cboCodTransportadoraPref, "tbfornecedores", "idfornecedor", vFornecedor.codtransportadorapref, "nomerazao") Then
                lblCodTransportadoraPref.Text = vFornecedor.codtransportadorapref
            Else
                lblCodTransportadoraPref.Text = ""
            End If
            txtEnderecoWeb.Text = vFornecedor.enderecoweb.Trim
            txtEmailGeral.Text = vFornecedor.emailgeral.Trim
            cboStatus.Text = vFornecedor.status
            ' Status "1" selects index 0; a blank status leaves the combo with the text assigned
            ' above.
            If vFornecedor.status.Trim <> "" Then cboStatus.SelectedIndex = CInt(vFornecedor.status) - 1
            txtMotivoBloqueio.Text = vFornecedor.motivobloqueio.Trim
            ' A year of 1 is the default Date value, so such dates leave the mask empty.
            If vFornecedor.dataatucadastral.Year > 1 Then mskDataAtuCadastral.Text = vFornecedor.dataatucadastral
            If vFornecedor.databloqueio.Year > 1 Then mskDataBloqueio.Text = vFornecedor.databloqueio
            vusuarioultimaalteracao = vFornecedor.usuarioultimaalteracao
            msksuframa.Text = vFornecedor.suframa
            chkTransportadora.Checked = vFornecedor.transportadora
            lblcodibge.Text = vFornecedor.codmunibge
            AtualizaGridContatos()
            ParaAlterar(GroupBox2)

            GroupBox3.Enabled = True
            ' The snapshot is taken after every field is filled and is later passed to gravaLog as
            ' the data before the change.
            vdadosoriginais = dadosatuais(GroupBox1)

        Else
            ' Not found: the form is cleared for a new record with "<AUT>" as the code, today as
            ' the update date, legal entity and active as defaults, and the contacts group
            ' disabled.
            LimparForm(GroupBox1)
            txtcodigo.Text = "<AUT>"
            mskDataAtuCadastral.Text = Date.Today.ToShortDateString
            GroupBox3.Enabled = False
            cboNaturezaJuridica.Text = "1 – Pessoa Jurídica"
            cboStatus.Text = "1 – Ativo"
            mskDataBloqueio.Text = ""
            ParaGravar(GroupBox2)

        End If

    End Sub
    Private Sub cmdIncluir_Click(sender As Object, e As EventArgs) Handles cmdIncluir.Click

        ' Permission is checked before any validation or database work.
        If PodeIncluir("frmfornecedores") = False Then
            MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
            Exit Sub
        End If

        Dim vFornecedor As New clnFornecedores()
        Dim vSQLerro As New StringBuilder
        vSQLerro.Append("")

        ' A blank code stops the insert at once, puts 99999 in the field and refocuses it if it is
        ' enabled.
        If txtcodigo.Text.Trim = Nothing Then
            MsgBox("Necessário informar o Código do Fornecedor", MsgBoxStyle.Critical, "Erro")
            txtcodigo.Text = "99999"
            If txtcodigo.Enabled Then txtcodigo.Focus()
            Exit Sub
        End If

        ' The following checks do not stop early; each failure appends a message ending in vbCr,
        ' and all of them are shown together in one box.
        If txtNomeRazao.Text.Trim = "" Then
            vSQLerro.Append("Informe o nome do Fornecedor")
            vSQLerro.Append(vbCr)
        End If

        ' The date must pass both ValData against today and IsDate.
        If (ValData(mskDataAtuCadastral.Text, Date.Today)) = False Or (Not IsDate(mskDataAtuCadastral.Text)) Then
            vSQLerro.Append("Informe uma data de atualização do cadastro válida")
            vSQLerro.Append(vbCr)
        End If

        ' Only natures whose text starts with "1" or "2" are accepted.
        If (Mid(cboNaturezaJuridica.Text, 1, 1) <> "1" And Mid(cboNaturezaJuridica.Text, 1, 1) <> "2") Then
            vSQLerro.Append("Informe uma Natureza Jurídica válida")
            vSQLerro.Append(vbCr)

        End If

        ' Which document is validated depends on which mask HabilitaCampos left enabled, CPF or
        ' CNPJ.
        If mskCPF.Enabled Then
            If ValidaCPF(mskCPF.Text) = False Then
                vSQLerro.Append("Informe um CPF válido")
                vSQLerro.Append(vbCr)
            End If

        Else
            If ValidaCNPJ(mskCNPJ.Text) = False Then
                vSQLerro.Append("Informe um CNPJ válido")
                vSQLerro.Append(vbCr)
            End If

        End If

        ' At least one of the general or mobile phones must be filled.
        If Trim(txtTelefoneGeral.Text) + Trim(txttelefonecelular.Text) = "" Then
            vSQLerro.Append("Informe um telefone para contato")
            vSQLerro.Append(vbCr)
        End If

        If Not IsNumeric(Mid(cboStatus.Text, 1, 1)) Then
            vSQLerro.Append("Informe o status do cadastro de Fornecedor")
            vSQLerro.Append(vbCr)
        End If
        ' The empty mobile mask has six spaces before the dash and the fixed mask five, so each
        ' field is only validated once digits are typed.
        If txttelefonecelular.Text <> "" And txttelefonecelular.Text <> "(  )      -" Then
            If Not isValidTelefoneCelular(txttelefonecelular.Text) Then
                vSQLerro.Append("O número de celular informado não é válido!")
                vSQLerro.Append(vbCr)
            End If
        End If

        If txtTelefoneGeral.Text <> "" And txtTelefoneGeral.Text <> "(  )     -" Then
            If Not isValidTelefone(txtTelefoneGeral.Text) Then
                vSQLerro.Append("O número de telefone fixo informado não é válido!")
                vSQLerro.Append(vbCr)
            End If
        End If

        If vSQLerro.ToString <> "" Then
            MsgBox(vSQLerro.ToString, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' Only in this case does the method assign idfornecedor, taking it from buscarcod on a
        ' separate instance.
        If txtcodigo.Text = "<AUT>" And vGerarCodigo Then
            Dim clnFor As New clnFornecedores
            vFornecedor.idfornecedor = clnFor.buscarcod()
        End If
        vFornecedor.nomerazao = txtNomeRazao.Text
        vFornecedor.nomefantasia = txtNomeFantasia.Text
        ' The nature keeps the whole combo text, while status below keeps only its first
        ' character.
        vFornecedor.naturezajuridica = cboNaturezaJuridica.Text
        vFornecedor.cpf = mskCPF.Text
        vFornecedor.cnpj = mskCNPJ.Text
        vFornecedor.inscricaoestadual = txtInscricaoEstadual.Text
        vFornecedor.cep = mskCEPC.Text
        vFornecedor.logradouro = txtLogradouroC.Text
        vFornecedor.bairro = txtBairroC.Text
        vFornecedor.numero = txtNumeroC.Text
        vFornecedor.complemento = txtComplementoC.Text
        vFornecedor.uf = cboUFC.Text
        vFornecedor.cidade = cboCidadeC.Text
        vFornecedor.telefonegeral = txtTelefoneGeral.Text
        vFornecedor.telefonefax = txtTelefoneFax.Text
        vFornecedor.telefonecelular = txttelefonecelular.Text
        ' Val turns an empty label into 0.
        vFornecedor.idramoatuacao = Val(lblCodRamoAtuacao.Text)
        vFornecedor.codtransportadorapref = Val(lblCodTransportadoraPref.Text)
        ' Prefixing "0" turns an empty mask into "0" and "5" into "05".
        vFornecedor.multamediaatraso = "0" + mskMultaMediaAtraso.Text
        vFornecedor.jurosmedioatraso = "0" + mskJurosMedioAtraso.Text
        vFornecedor.prazomedioentrega = "0" + mskPrazoMedioEntrega.Text
        vFornecedor.comissaomediaconsig = "0" + mskComissaoMediaConsig.Text
        vFornecedor.enderecoweb = txtEnderecoWeb.Text
        vFornecedor.emailgeral = txtEmailGeral.Text
        vFornecedor.status = Mid(cboStatus.Text, 1, 1)
        vFornecedor.motivobloqueio = txtMotivoBloqueio.Text
        vFornecedor.inscricaomunicipal = txtInscricaoMunicipal.Text
        vFornecedor.observacoes = txtObservacao.Text
        vFornecedor.transportadora = chkTransportadora.Checked
        ' Dates are copied only when they parse; otherwise the object's fields keep their initial
        ' values.
        If IsDate(mskDataBloqueio.Text) Then vFornecedor.databloqueio = FormatDateTime(CDate(mskDataBloqueio.Text), DateFormat.ShortDate)
        If IsDate(mskDataAtuCadastral.Text) Then vFornecedor.dataatucadastral = FormatDateTime(CDate(mskDataAtuCadastral.Text), DateFormat.ShortDate)
        vFornecedor.usuarioinclusao = varCodUsuario
        DataInclusao = Date.Today
        vFornecedor.datainclusao = FormatDateTime(DataInclusao, DateFormat.ShortDate)
        vFornecedor.suframa = msksuframa.Text
        vFornecedor.codmunibge = lblcodibge.Text
        Try


            vFornecedor.gravar()
            ' The id written to the log is buscarcod, the supplier just written.
            Dim identf As Integer = vFornecedor.buscarcod
            ' A buscarcod result of 0 is logged as id 1.
            If identf = 0 Then identf = 1

            ' Records operation 2 with the load-time snapshot and the current data for table
            ' tbfornecedores.
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "", identf, vdadosoriginais, vdadosatuais, "tbfornecedores", varCodUsuario)
        Catch ex As Exception
            ' On failure the form is cleared and the method returns without the success message or
            ' the reset below.
            MsgBox("Ocorreu o erro: " & ex.Message)
            LimparForm(GroupBox1)

            Exit Sub
        End Try
        MsgBox("Fornecedor Cadastrado com sucesso", MsgBoxStyle.Information, "Sucesso")
        ' The cancel handler is reused to return the form to its initial state after a successful
        ' insert.
        cmdCancelar_Click(sender, e)

    End Sub

End Class
