' Runs the field-level behaviour of the supplier form. Each field's GotFocus paints it with the
' shared highlight colour, and its LostFocus restores the default colour, so only the field with
' focus stands out; most masked and phone fields also select their whole text on entry. Leaving
' some fields triggers a lookup: the CEP refills the address, the city is checked to fill
' lblcodibge, the sector is found or added, the carrier is found, and the e-mail is validated.
' Key-up handlers reformat the numeric fields through FormataNum. The public ceprepublica method
' reads the address from a CEP web service and writes the municipality and CEP records back.
Partial Public Class frmFornecedores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every GotFocus/LostFocus pair in this class follows this pattern: the highlight colour goes
    ''' on when the field gains focus and the default colour when it loses it, so a new field needs
    ''' both handlers or it will stay highlighted.
    ''' </summary>
    Private Sub txtinscricaoestadual_GotFocus(sender As Object, e As EventArgs) Handles txtInscricaoEstadual.GotFocus
        txtInscricaoEstadual.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtinscricaoestadual_LostFocus(sender As Object, e As EventArgs) Handles txtInscricaoEstadual.LostFocus
        txtInscricaoEstadual.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub

    Private Sub txtinscricaomunicipal_GotFocus(sender As Object, e As EventArgs) Handles txtInscricaoMunicipal.GotFocus
        txtInscricaoMunicipal.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtinscricaomunicipal_LostFocus(sender As Object, e As EventArgs) Handles txtInscricaoMunicipal.LostFocus
        txtInscricaoMunicipal.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub

    Private Sub txtnomerazao_GotFocus(sender As Object, e As EventArgs) Handles txtNomeRazao.GotFocus
        txtNomeRazao.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtnomerazao_LostFocus(sender As Object, e As EventArgs) Handles txtNomeRazao.LostFocus
        txtNomeRazao.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub

    ''' <summary>
    ''' Selecting the whole masked text on entry makes the first keystroke replace the old CPF
    ''' instead of being inserted into the mask.
    ''' </summary>
    Private Sub mskcpf_GotFocus(sender As Object, e As EventArgs) Handles mskCPF.GotFocus
        mskCPF.SelectAll()
        mskCPF.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub mskcpf_LostFocus(sender As Object, e As EventArgs) Handles mskCPF.LostFocus
        mskCPF.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub

    Private Sub mskcnpj_GotFocus(sender As Object, e As EventArgs) Handles mskCNPJ.GotFocus
        mskCNPJ.SelectAll()
        mskCNPJ.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub mskcnpj_LostFocus(sender As Object, e As EventArgs) Handles mskCNPJ.LostFocus
        mskCNPJ.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub

    Private Sub cboNaturezaJuridica_GotFocus(sender As Object, e As EventArgs) Handles cboNaturezaJuridica.GotFocus
        cboNaturezaJuridica.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub cboNaturezaJuridica_LostFocus(sender As Object, e As EventArgs) Handles cboNaturezaJuridica.LostFocus
        cboNaturezaJuridica.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub

    Private Sub txtnomefantasia_GotFocus(sender As Object, e As EventArgs) Handles txtNomeFantasia.GotFocus
        txtNomeFantasia.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtnomefantasia_LostFocus(sender As Object, e As EventArgs) Handles txtNomeFantasia.LostFocus
        txtNomeFantasia.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub mskcepC_GotFocus(sender As Object, e As EventArgs) Handles mskCEPC.GotFocus
        mskCEPC.SelectAll()
        mskCEPC.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub
    ''' <summary>
    ''' The colour is restored before anything else, so an empty CEP still loses its highlight when
    ''' it exits early.
    ''' </summary>
    Private Sub mskcepC_LostFocus(sender As Object, e As EventArgs) Handles mskCEPC.LostFocus
        Dim vResposta As Boolean

        mskCEPC.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo

        If mskCEPC.Text.Trim = "" Then Exit Sub

        vResposta = True
        ' Not (a Or b Or c) is True only when street, district and city all hold text; a complete
        ' address asks before being replaced. A partial one, e.g. street "Rua A" with an empty
        ' district, skips the prompt and vResposta stays True, so it is overwritten without
        ' asking.
        If Not (txtLogradouroC.Text.Trim = "" Or txtBairroC.Text.Trim = "" Or cboCidadeC.Text.Trim = "") Then
            vResposta = (MsgBox("Deseja que o sistema atualize o endereço com base no CEP?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = vbYes)
        End If

        If vResposta = True Then
            ' Clearing the street first turns it into the marker of success: if
            ' BuscaEnderecoPeloCEP leaves it empty, retornaCEP is tried as a second source.
            txtLogradouroC.Text = ""
            BuscaEnderecoPeloCEP(txtLogradouroC, txtBairroC, cboUFC, cboCidadeC, mskCEPC)
            If txtLogradouroC.Text = "" Then
                Dim arrCep As Array
                arrCep = Array.CreateInstance(GetType(String), 5)

                ' The returned array is read by position: 0 to the state, 1 to the city, 2 to the
                ' district, 3 to the complement and 5 to the street; position 4 is not read.
                arrCep = retornaCEP(mskCEPC.Text)
                txtLogradouroC.Text = arrCep(5)
                txtBairroC.Text = arrCep(2)
                cboUFC.Text = arrCep(0)
                cboUFC.SelectedText = arrCep(0)
                cboCidadeC.Text = arrCep(1)
                txtComplementoC.Text = arrCep(3)
            End If
        End If

    End Sub

    Private Sub txtlogradouroC_GotFocus(sender As Object, e As EventArgs) Handles txtLogradouroC.GotFocus
        txtLogradouroC.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtlogradouroC_LostFocus(sender As Object, e As EventArgs) Handles txtLogradouroC.LostFocus
        txtLogradouroC.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub txtBairroC_GotFocus(sender As Object, e As EventArgs) Handles txtBairroC.GotFocus
        txtBairroC.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtBairroC_LostFocus(sender As Object, e As EventArgs) Handles txtBairroC.LostFocus
        txtBairroC.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub txtnumeroC_GotFocus(sender As Object, e As EventArgs) Handles txtNumeroC.GotFocus
        txtNumeroC.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtnumeroC_LostFocus(sender As Object, e As EventArgs) Handles txtNumeroC.LostFocus
        txtNumeroC.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub txtcomplementoC_GotFocus(sender As Object, e As EventArgs) Handles txtComplementoC.GotFocus
        txtComplementoC.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtcomplementoC_LostFocus(sender As Object, e As EventArgs) Handles txtComplementoC.LostFocus
        txtComplementoC.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    ''' <summary>
    ''' Picking the state shows its name and lists its municipalities in cboCidadeC; the city
    ''' already typed is kept.
    ''' </summary>
    Private Sub cboUFC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboUFC.SelectedIndexChanged
        ' A state code has two characters, so any other length, such as a half-typed "S", changes
        ' neither the state label nor the city list.
        If Len(Trim(cboUFC.Text)) <> 2 Then Exit Sub
        MontaUfLbl(cboUFC.Text, lblEstadoC)
        Dim vCidade As String = cboCidadeC.Text
        ' Cities come from tbmunicipio rows whose siglauf equals the chosen state, so after a
        ' state change only that state's municipalities are offered.
        EncheComboCondicao(cboCidadeC, "tbmunicipio", "descricao", 0, 1, "siglauf", "=", cboUFC.Text)
        cboCidadeC.Text = vCidade
    End Sub

    Private Sub cboUFC_GotFocus(sender As Object, e As EventArgs) Handles cboUFC.GotFocus
        cboUFC.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub cboUFC_LostFocus(sender As Object, e As EventArgs) Handles cboUFC.LostFocus
        cboUFC.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub cboCidadeC_GotFocus(sender As Object, e As EventArgs) Handles cboCidadeC.GotFocus
        cboCidadeC.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub cboCidadeC_LostFocus(sender As Object, e As EventArgs) Handles cboCidadeC.LostFocus
        cboCidadeC.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
        ' An empty city is accepted here and leaves lblcodibge unchanged.
        If cboCidadeC.Text = "" Then Exit Sub

        Dim cMunicipio As New clnMunicipio

        cMunicipio.buscarMunicipio("descricao", cboCidadeC.Text, cboUFC.Text)
        ' Only exactly one match by name within the chosen state is accepted. An ambiguous name
        ' with two matches is rejected like an unknown one: the code label and the city are both
        ' cleared.
        If cMunicipio.NumRegistros = 1 Then
            lblcodibge.Text = cMunicipio.codmunibge
        Else
            lblcodibge.Text = ""
            MsgBox("Selecione uma cidade válida", vbInformation, Me.Text)
            cboCidadeC.Text = ""
        End If
    End Sub
    Private Sub txttelefonegeral_GotFocus(sender As Object, e As EventArgs) Handles txtTelefoneGeral.GotFocus
        txtTelefoneGeral.SelectAll()
        txtTelefoneGeral.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txttelefonegeral_LostFocus(sender As Object, e As EventArgs) Handles txtTelefoneGeral.LostFocus
        txtTelefoneGeral.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    ''' <summary>
    ''' Same as the other phone fields, with the colour set before the selection; the order makes no
    ''' visible difference.
    ''' </summary>
    Private Sub txttelefonefax_GotFocus(sender As Object, e As EventArgs) Handles txtTelefoneFax.GotFocus
        txtTelefoneFax.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
        txtTelefoneFax.SelectAll()
    End Sub
    Private Sub txttelefonefax_LostFocus(sender As Object, e As EventArgs) Handles txtTelefoneFax.LostFocus
        txtTelefoneFax.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub txttelefonecelular_GotFocus(sender As Object, e As EventArgs) Handles txttelefonecelular.GotFocus
        txttelefonecelular.SelectAll()
        txttelefonecelular.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub
    Private Sub txttelefonecelular_LostFocus(sender As Object, e As EventArgs) Handles txttelefonecelular.LostFocus
        txttelefonecelular.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub mskprazomedioentrega_GotFocus(sender As Object, e As EventArgs) Handles mskPrazoMedioEntrega.GotFocus
        mskPrazoMedioEntrega.SelectAll()
        mskPrazoMedioEntrega.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub
    Private Sub mskprazomedioentrega_LostFocus(sender As Object, e As EventArgs) Handles mskPrazoMedioEntrega.LostFocus
        mskPrazoMedioEntrega.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub mskcomissaomediaconsig_GotFocus(sender As Object, e As EventArgs) Handles mskComissaoMediaConsig.GotFocus
        mskComissaoMediaConsig.SelectAll()
        mskComissaoMediaConsig.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub
    Private Sub mskcomissaomediaconsig_LostFocus(sender As Object, e As EventArgs) Handles mskComissaoMediaConsig.LostFocus
        mskComissaoMediaConsig.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub mskmultamediaatraso_GotFocus(sender As Object, e As EventArgs) Handles mskMultaMediaAtraso.GotFocus
        mskMultaMediaAtraso.SelectAll()
        mskMultaMediaAtraso.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub mskmultamediaatraso_LostFocus(sender As Object, e As EventArgs) Handles mskMultaMediaAtraso.LostFocus
        mskMultaMediaAtraso.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub mskjurosmedioatraso_GotFocus(sender As Object, e As EventArgs) Handles mskJurosMedioAtraso.GotFocus
        mskJurosMedioAtraso.SelectAll()
        mskJurosMedioAtraso.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub
    Private Sub mskjurosmedioatraso_LostFocus(sender As Object, e As EventArgs) Handles mskJurosMedioAtraso.LostFocus
        mskJurosMedioAtraso.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    ''' <summary>
    ''' Typed amounts fill from the right with two decimals (percentages); the delivery time is
    ''' a whole number of days.
    ''' </summary>
    Private Sub Percentual_KeyUp(sender As Object, e As KeyEventArgs) Handles mskMultaMediaAtraso.KeyUp, mskJurosMedioAtraso.KeyUp, mskComissaoMediaConsig.KeyUp
        ' The Tab that moves focus into a field sends its KeyUp to that field, so skipping Tab
        ' keeps the value from being reformatted just by arriving.
        If e.KeyCode = Keys.Tab Then Exit Sub
        ' sender is typed Object, so Text and SelectionStart are reached by late binding; this one
        ' handler serves all three percentage fields.
        sender.Text = FormataNum(sender, 6, e, 2).ToString
        ' The caret goes after the last character so the next digit is typed at the right end,
        ' where the formatting adds it.
        sender.SelectionStart = Len(sender.Text)
    End Sub

    Private Sub mskprazomedioentrega_KeyUp(sender As Object, e As KeyEventArgs) Handles mskPrazoMedioEntrega.KeyUp
        If e.KeyCode = Keys.Tab Then Exit Sub
        ' Same Tab rule and caret placement as Percentual_KeyUp, with zero decimals instead of
        ' two.
        mskPrazoMedioEntrega.Text = FormataNum(mskPrazoMedioEntrega, 3, e, 0).ToString
        mskPrazoMedioEntrega.SelectionStart = Len(mskPrazoMedioEntrega.Text)
    End Sub

    Private Sub cboCodRamoAtuacao_GotFocus(sender As Object, e As EventArgs) Handles cboCodRamoAtuacao.GotFocus
        cboCodRamoAtuacao.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub cboCodRamoAtuacao_LostFocus(sender As Object, e As EventArgs) Handles cboCodRamoAtuacao.LostFocus
        Dim cRamoAtuacao As clnRamoatuacao

        ' The colour is reset before the empty check, so clearing the combo still removes the
        ' highlight.
        cboCodRamoAtuacao.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo

        If Trim(cboCodRamoAtuacao.Text) = "" Then Exit Sub

        ' BuscaCodigoLabel returns False when the description has no row in tbramoatuacao. When it
        ' returns True, nothing more is done here and the label keeps the code that call found.
        If Not (BuscaCodigoLabel(lblCodRamoAtuacao, "tbramoatuacao", "descricao", cboCodRamoAtuacao.Text, "idramoatuacao", 0)) Then
            ' Answering No clears both the code and the text, so an unknown sector never stays in
            ' the combo without a code.
            If MsgBox("Ramo de atividade não cadastrado" & vbCr & "Deseja incluir?", MsgBoxStyle.YesNo, Me.Text) = vbNo Then
                lblCodRamoAtuacao.Text = ""
                cboCodRamoAtuacao.Text = ""
                Exit Sub
            End If
            cRamoAtuacao = New clnRamoatuacao
            ' The new sector is stored in upper case, and the same upper-cased text is added to
            ' the list; typing "varejo" yields "VAREJO" in both.
            cRamoAtuacao.descricao = cboCodRamoAtuacao.Text.ToUpper

            Try
                cRamoAtuacao.Gravar()
                ' The label gets the last sector id, the one just written.
                lblCodRamoAtuacao.Text = cRamoAtuacao.BuscarCod()
                ' The list is extended only after Gravar and BuscarCod both succeed, so the new
                ' sector can be picked later without reloading the combo.
                cboCodRamoAtuacao.Items.Add(cRamoAtuacao.descricao)
            Catch ex As Exception
                ' Any failure while writing or reading back clears both fields and returns focus
                ' to the combo, so the user has to choose again.
                MsgBox("Ocorreu um erro ao tentar incluir o ramo: " & ex.Message, vbCritical, Me.Text)
                lblCodRamoAtuacao.Text = ""
                cboCodRamoAtuacao.Text = ""
                cboCodRamoAtuacao.Focus()
                Exit Sub
            End Try
            cRamoAtuacao = Nothing
        End If

    End Sub
    Private Sub txtenderecoweb_GotFocus(sender As Object, e As EventArgs) Handles txtEnderecoWeb.GotFocus
        txtEnderecoWeb.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtenderecoweb_LostFocus(sender As Object, e As EventArgs) Handles txtEnderecoWeb.LostFocus
        txtEnderecoWeb.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub txtemailgeral_GotFocus(sender As Object, e As EventArgs) Handles txtEmailGeral.GotFocus
        txtEmailGeral.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtemailgeral_LostFocus(sender As Object, e As EventArgs) Handles txtEmailGeral.LostFocus
        txtEmailGeral.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
        ' An empty e-mail is accepted. A non-empty one that validEmail rejects is cleared, and
        ' focus is sent back to the field.
        If txtEmailGeral.Text.Trim <> "" Then
            If Not (validEmail(txtEmailGeral.Text)) Then
                MsgBox("E-mail inválido", MsgBoxStyle.Information, Me.Text)
                txtEmailGeral.Text = ""
                txtEmailGeral.Focus()
            End If
        End If
    End Sub
    Private Sub txtObservacao_GotFocus(sender As Object, e As EventArgs) Handles txtObservacao.GotFocus
        txtObservacao.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtObservacao_LostFocus(sender As Object, e As EventArgs) Handles txtObservacao.LostFocus
        ' TabPage2 is brought forward whenever focus leaves the notes field, whether by keyboard
        ' or mouse.
        TabControl1.SelectedTab = TabPage2
        txtObservacao.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub cboStatus_GotFocus(sender As Object, e As EventArgs) Handles cboStatus.GotFocus
        cboStatus.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub cboStatus_LostFocus(sender As Object, e As EventArgs) Handles cboStatus.LostFocus
        cboStatus.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub txtmotivobloqueio_GotFocus(sender As Object, e As EventArgs) Handles txtMotivoBloqueio.GotFocus
        txtMotivoBloqueio.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtmotivobloqueio_LostFocus(sender As Object, e As EventArgs) Handles txtMotivoBloqueio.LostFocus
        txtMotivoBloqueio.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub mskdatabloqueio_GotFocus(sender As Object, e As EventArgs) Handles mskDataBloqueio.GotFocus
        mskDataBloqueio.SelectAll()
        mskDataBloqueio.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub
    Private Sub mskdatabloqueio_LostFocus(sender As Object, e As EventArgs) Handles mskDataBloqueio.LostFocus
        mskDataBloqueio.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub mskdataatucadastral_GotFocus(sender As Object, e As EventArgs) Handles mskDataAtuCadastral.GotFocus
        mskDataAtuCadastral.SelectAll()
        mskDataAtuCadastral.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub mskdataatucadastral_LostFocus(sender As Object, e As EventArgs) Handles mskDataAtuCadastral.LostFocus
        mskDataAtuCadastral.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub txtNomeContatoTbCont_LostFocus(sender As Object, e As EventArgs) Handles txtNomeContatoTbCont.LostFocus
        txtNomeContatoTbCont.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub TxtDepartamentoTbCont_GotFocus(sender As Object, e As EventArgs) Handles TxtDepartamentoTbCont.GotFocus
        TxtDepartamentoTbCont.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub TxtDepartamentoTbCont_LostFocus(sender As Object, e As EventArgs) Handles TxtDepartamentoTbCont.LostFocus
        TxtDepartamentoTbCont.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub txtTelefoneTbCont_GotFocus(sender As Object, e As EventArgs) Handles txtTelefoneTbCont.GotFocus
        txtTelefoneTbCont.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtTelefoneTbCont_LostFocus(sender As Object, e As EventArgs) Handles txtTelefoneTbCont.LostFocus
        txtTelefoneTbCont.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub txtCargoTbCont_GotFocus(sender As Object, e As EventArgs) Handles txtCargoTbCont.GotFocus
        txtCargoTbCont.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtCargoTbCont_LostFocus(sender As Object, e As EventArgs) Handles txtCargoTbCont.LostFocus
        txtCargoTbCont.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub txtEmailTbCont_GotFocus(sender As Object, e As EventArgs) Handles txtEmailTbCont.GotFocus
        txtEmailTbCont.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub

    Private Sub txtEmailTbCont_LostFocus(sender As Object, e As EventArgs) Handles txtEmailTbCont.LostFocus
        txtEmailTbCont.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub txtapelido_GotFocus(sender As Object, e As EventArgs) Handles txtApelido.GotFocus
        txtApelido.BackColor = Jalnenex.modJalnenex.vCorDestaqueCampo
    End Sub
    Private Sub txtapelido_LostFocus(sender As Object, e As EventArgs) Handles txtApelido.LostFocus
        txtApelido.BackColor = Jalnenex.modJalnenex.vCorPadraoCampo
    End Sub
    Private Sub txtcodigo_TextChanged(sender As Object, e As EventArgs) Handles txtcodigo.TextChanged

    End Sub
    Private Sub btnHoje_Click(sender As Object, e As EventArgs) Handles btnHoje.Click
        ' Date.Today is converted to text implicitly, in the current culture's short-date format,
        ' before the mask receives it.
        mskDataAtuCadastral.Text = Date.Today
    End Sub


    Private Sub mskCNPJ_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskCNPJ.MaskInputRejected

    End Sub

    Private Sub mskCEPC_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskCEPC.MaskInputRejected

    End Sub

    Private Sub txtEmailGeral_TextChanged(sender As Object, e As EventArgs) Handles txtEmailGeral.TextChanged

    End Sub

    Private Sub btnLog_Click(sender As Object, e As EventArgs) Handles btnlog.Click
        ' The log dialog opens only when txtcodigo holds a number. It gets this form as Owner and
        ' this form's Name in Tag, and runs modally.
        If IsNumeric(txtcodigo.Text) Then
            frmConsultaLog.Owner = Me
            frmConsultaLog.Tag = Me.Name
            frmConsultaLog.ShowDialog()
        End If
    End Sub
    Private Sub cboCidadeC_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCidadeC.SelectedIndexChanged

    End Sub

    Private Sub cboCodRamoAtuacao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCodRamoAtuacao.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' A sector picked from the list puts its code in lblCodRamoAtuacao; a new sector typed in is
    ''' offered for inclusion when the field is left.
    ''' </summary>
    Private Sub cboCodRamoAtuacao_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCodRamoAtuacao.SelectedValueChanged
        If Trim(cboCodRamoAtuacao.Text) = "" Then Exit Sub
        ' The Boolean result is ignored here: a match fills the label, and no match does nothing
        ' until the LostFocus handler asks about adding the sector.
        BuscaCodigoLabel(lblCodRamoAtuacao, "tbramoatuacao", "descricao", cboCodRamoAtuacao.Text, "idramoatuacao", 0)
    End Sub

    Private Sub cboCodTransportadoraPref_LostFocus(sender As Object, e As EventArgs) Handles cboCodTransportadoraPref.LostFocus
        If Trim(cboCodTransportadoraPref.Text) = "" Then Exit Sub

        ' Carriers are looked up in tbfornecedores by nomerazao, so a carrier is itself a supplier
        ' record. An unknown name only triggers a warning and stays in the combo.
        If Not (BuscaCodigoLabel(lblCodTransportadoraPref, "tbfornecedores", "nomerazao", cboCodTransportadoraPref.Text, "idfornecedor", 0)) Then
            MsgBox("Transportadora não cadastrada", MsgBoxStyle.Information, Me.Text)
        Else

        End If

    End Sub
    Private Sub cboCodTransportadoraPref_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboCodTransportadoraPref.SelectedIndexChanged

    End Sub

    Private Sub cboCodTransportadoraPref_SelectedValueChanged(sender As Object, e As EventArgs) Handles cboCodTransportadoraPref.SelectedValueChanged
        If Trim(cboCodTransportadoraPref.Text) = "" Then Exit Sub

        ' Same lookup as on LostFocus, run on every value change, including selections made from
        ' the list.
        If Not (BuscaCodigoLabel(lblCodTransportadoraPref, "tbfornecedores", "nomerazao", cboCodTransportadoraPref.Text, "idfornecedor", 0)) Then
            MsgBox("Transportadora não cadastrada", MsgBoxStyle.Information, Me.Text)
        Else

        End If

    End Sub

    Private Sub btnNovoContato_Click(sender As Object, e As EventArgs) Handles btnNovoContato.Click
        ' Limpar runs on GroupBox3 before focus is put on the contact name, so typing starts at
        ' that field.
        Limpar(GroupBox3)
        txtNomeContatoTbCont.Focus()
    End Sub
    Public Sub ceprepublica()
        ' An empty CEP does nothing. Otherwise BuscaEnderecoPeloCEP runs first, and the web
        ' service reply, when there is a connection, then overwrites the street, district, state
        ' and city it may have filled.
        If mskCEPC.Text.Trim <> "" Then
            BuscaEnderecoPeloCEP(txtLogradouroC, txtBairroC, cboUFC, cboCidadeC, mskCEPC)
            If Not (mskCEPC.Text = "") Then
                If conectadoInternet() Then
                    Try
                        Dim ds As New DataSet
                        Dim url As String
                        ' The CEP goes into the URL exactly as mskCEPC.Text gives it.
                        ' DataSet.ReadXml downloads and parses the reply, and every value below is
                        ' taken from the first row of the first table.
                        url = "http://viacep.com.br/ws/@cep/xml/".Replace("@cep", mskCEPC.Text)
                        ds.ReadXml(url)

                        ' Everything here is inside the Try, so an exception at any step ends the
                        ' lookup with no message, and the fields written so far keep their values.
                        ' A reply with no "logradouro" column is one example.
                        txtLogradouroC.Text = ds.Tables(0).Rows(0)("logradouro").ToString
                        txtBairroC.Text = ds.Tables(0).Rows(0)("bairro").ToString
                        cboUFC.Text = ds.Tables(0).Rows(0)("uf").ToString
                        cboUFC.SelectedText = ds.Tables(0).Rows(0)("uf").ToString
                        cboCidadeC.Text = ds.Tables(0).Rows(0)("localidade").ToString
                        If Not (cboCidadeC.Text = "") Then
                            Dim cMun As New clnMunicipio
                            ' The municipality is matched by the reply's city name and state, not
                            ' by the combo's state, so a stale cboUFC cannot change the match.
                            cMun.buscarMunicipio("descricao", cboCidadeC.Text, ds.Tables(0).Rows(0)("uf").ToString)
                            If cMun.NumRegistros = 1 Then
                                lblcodibge.Text = cMun.codmunibge
                            Else
                                Dim coduf, codmunicipio As String

                                ' When the name does not give exactly one match, the seven-digit
                                ' IBGE code in the reply is split: the first two digits become
                                ' coduf and the next five codmunicipio, e.g. "1234567" gives "12"
                                ' and "34567".
                                coduf = Mid(ds.Tables(0).Rows(0)("ibge").ToString, 1, 2)
                                codmunicipio = Mid(ds.Tables(0).Rows(0)("ibge").ToString, 3, 5)

                                ' Buscar by codmunibge decides between insert and update. The
                                ' fields are assigned after it, so they hold the reply's values
                                ' when Gravar or Editar runs.
                                cMun.Buscar("codmunibge", codmunicipio)
                                cMun.coduf = coduf
                                cMun.codmunibge = codmunicipio
                                cMun.descricao = ds.Tables(0).Rows(0)("localidade").ToString
                                cMun.siglauf = ds.Tables(0).Rows(0)("uf").ToString
                                cMun.nomeuf = retornaEstado(ds.Tables(0).Rows(0)("uf").ToString)
                                ' With no row for that code, Gravar adds the municipality.
                                ' Otherwise Editar is called. Either way, lblcodibge then shows
                                ' the five-digit municipality part.
                                If cMun.NumRegistros = 0 Then
                                    cMun.Gravar()
                                Else
                                    cMun.idmunicipio = cMun.idmunicipio
                                    cMun.Editar()
                                End If
                                lblcodibge.Text = cMun.codmunibge
                            End If
                        End If
                        '    aqui deve ter o script para atualizar o CEP
                        If Not (txtLogradouroC.Text = "") Then
                            ' A CEP row is written only when the street came back filled and
                            ' clncep.buscar finds nothing for this CEP, which shows as descricao
                            ' still being Nothing. An existing row is left unchanged.
                            Dim cCep As New clncep
                            cCep.cep = mskCEPC.Text
                            cCep.buscar()
                            If IsNothing(cCep.descricao) Then
                                cCep.uf = ds.Tables(0).Rows(0)("uf").ToString
                                cCep.municipio = ds.Tables(0).Rows(0)("localidade").ToString
                                cCep.bairrosetor = ds.Tables(0).Rows(0)("bairro").ToString
                                ' The street type is stored empty, because the reply's street name
                                ' goes into descricao whole.
                                cCep.tipologra = ""
                                cCep.descricao = ds.Tables(0).Rows(0)("logradouro").ToString
                                cCep.gravar()
                            End If
                        End If
                    Catch ex As Exception

                    End Try
                End If
            End If
        End If

    End Sub
End Class
