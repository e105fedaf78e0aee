Partial Public Class frmFornecedores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' "1" (legal person) takes the CNPJ, "2" (natural person) the CPF; only the first character
    ''' of the nature counts.
    ''' </summary>
    Private Sub HabilitaCampos(pNatureza As String)
        ' Text starting with "2" enables CPF. Anything else, including empty text, enables CNPJ,
        ' so exactly one of the two boxes is enabled.
        mskCPF.Enabled = (Mid(pNatureza, 1, 1) = "2")
        mskCNPJ.Enabled = Not mskCPF.Enabled
    End Sub

    ''' <summary>
    ''' Fills the state, line-of-business and preferred-carrier combos, resets the screen through
    ''' cmdCancelar_Click, then logs operation 1.
    ''' </summary>
    Private Sub frmFornecedores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        MontaUf(cboUFC)
        EncheComboDesc(cboCodRamoAtuacao, "tbramoatuacao", "descricao", "idramoatuacao", "descricao")
        ' The filter transportadora = 1 limits the preferred-carrier choices to suppliers flagged
        ' as carriers.
        EncheComboCondicao(cboCodTransportadoraPref, "tbfornecedores", "nomerazao", 0, 1, "transportadora", "=", "1")
        cmdCancelar_Click(sender, e)
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, "tbfornecedores", varCodUsuario)
    End Sub

    Private Sub frmFornecedores_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter moves to the next field.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            ' Marking the key handled keeps the Enter character out of the focused control before
            ' the Tab is sent.
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' Handling KeyUp as well as the selection events updates the boxes when the nature is typed,
    ''' not only when it is picked.
    ''' </summary>
    Private Sub cboNaturezaJuridica_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboNaturezaJuridica.SelectedIndexChanged, cboNaturezaJuridica.SelectedValueChanged, cboNaturezaJuridica.KeyUp
        HabilitaCampos(cboNaturezaJuridica.Text)
    End Sub

    ''' <summary>Clears the contact being typed, leaving the contact grid as it is.</summary>
    Private Sub Limpar(pGrupo As Control)
        For Each c As Control In pGrupo.Controls
            ' Labels named "lbl..." are cleared too, including lblidfornecedorContato. This
            ' returns Button4 to new-contact mode. Only direct children of pGrupo are visited.
            If TypeOf c Is TextBox Or TypeOf c Is MaskedTextBox Or (TypeOf c Is Label And c.Name.StartsWith("lbl")) Then c.Text = ""
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the contact grid from the database; with no numeric supplier code it stays empty.
    ''' The column order of Rows.Add fixes the cell indexes read in dgvContatos_CellClick.
    ''' </summary>
    Private Sub AtualizaGridContatos()
        dgvContatos.Rows.Clear()
        If Not IsNumeric(txtcodigo.Text) Then Exit Sub
        Dim ds As DataSet = New clnFornecedorContatos().pesquisar("idfornecedor", "=", CInt(txtcodigo.Text), "")
        For Each r As DataRow In ds.Tables(0).Rows
            dgvContatos.Rows.Add(r("idfornecedorcontato"), r("nomecontato"), r("departamento"), r("telefone"), r("cargo"), r("email"), r("apelido"))
        Next
    End Sub

    Private Sub dgvContatos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvContatos.CellClick, dgvContatos.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        Dim r As DataGridViewRow = dgvContatos.Rows(e.RowIndex)
        ' Cell 0 holds the contact id. Putting it in the label decides whether Button4 edits or
        ' inserts, and which contact Button3 deletes.
        lblidfornecedorContato.Text = r.Cells(0).Value.ToString
        txtNomeContatoTbCont.Text = r.Cells(1).Value.ToString
        TxtDepartamentoTbCont.Text = r.Cells(2).Value.ToString
        txtTelefoneTbCont.Text = r.Cells(3).Value.ToString
        txtCargoTbCont.Text = r.Cells(4).Value.ToString
        txtEmailTbCont.Text = r.Cells(5).Value.ToString
        txtApelido.Text = r.Cells(6).Value.ToString
    End Sub

    ''' <summary>Saves the contact on screen: a new one when no contact is selected.</summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' One message covers both a missing supplier code and an empty contact name.
        If Not IsNumeric(txtcodigo.Text) Or txtNomeContatoTbCont.Text.Trim = "" Then
            MsgBox("Informe o nome do contato", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Dim vContato As New clnFornecedorContatos
        vContato.idfornecedor = CInt(txtcodigo.Text)
        vContato.nomecontato = txtNomeContatoTbCont.Text
        vContato.departamento = TxtDepartamentoTbCont.Text
        vContato.telefone = txtTelefoneTbCont.Text
        vContato.cargo = txtCargoTbCont.Text
        vContato.email = txtEmailTbCont.Text
        vContato.apelido = txtApelido.Text
        ' A numeric id in the label means the contact is already stored, so it is edited instead
        ' of inserted.
        If IsNumeric(lblidfornecedorContato.Text) Then
            vContato.idfornecedorcontato = CInt(lblidfornecedorContato.Text)
            vContato.editar()
        Else
            ' When vGerarCodigo is set, the new id is buscarcod() + 1; for example, 41 gives 42.
            ' Otherwise the id is left unset for gravar.
            If vGerarCodigo Then vContato.idfornecedorcontato = vContato.buscarcod() + 1
            vContato.gravar()
        End If
        ' Clearing the group also clears the id label, so the next save creates a new contact; the
        ' grid is then reloaded.
        Limpar(GroupBox3)
        AtualizaGridContatos()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Deleting needs a selected contact, that is, a numeric id in the label.
        If Not IsNumeric(lblidfornecedorContato.Text) Then Exit Sub
        If MsgBox("Deseja remover o contato " & txtNomeContatoTbCont.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
        Dim vContato As New clnFornecedorContatos
        vContato.idfornecedorcontato = CInt(lblidfornecedorContato.Text)
        vContato.excluir()
        Limpar(GroupBox3)
        AtualizaGridContatos()
    End Sub

    ''' <summary>
    ''' Shared reset used after load, add, alter and delete. The contact group stays disabled until
    ''' another path enables it, and focus returns to the code.
    ''' </summary>
    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        LimparForm(GroupBox1)
        dgvContatos.Rows.Clear()
        Liberar(GroupBox2)
        cmdCancelar.Enabled = True
        GroupBox3.Enabled = False
        txtcodigo.Enabled = True
        txtcodigo.Focus()
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        cmdCancelar_Click(sender, e)
        ' Código que não existe: a busca cai no registro novo ("<AUT>").
        txtcodigo.Text = "0"
        ' Runs the same lookup as leaving the code field, with the code set to "0".
        txtcodigo_LostFocus(sender, e)
        txtNomeRazao.Focus()
    End Sub

    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        ' Permission is checked against the literal "frmfornecedores" rather than Me.Name.
        If Not PodeAlterar("frmfornecedores") Then
            MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
            Exit Sub
        End If
        ' Exits without a message when there is no numeric code or the company name is blank.
        If Not IsNumeric(txtcodigo.Text) Or txtNomeRazao.Text.Trim = "" Then Exit Sub

        Dim vFornecedor As New clnFornecedores()
        vFornecedor.idfornecedor = CInt(txtcodigo.Text)
        ' buscar loads the stored record first, so any property not assigned below, such as a date
        ' left blank, keeps its stored value in editar.
        vFornecedor.buscar()
        vFornecedor.nomerazao = txtNomeRazao.Text
        vFornecedor.nomefantasia = txtNomeFantasia.Text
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
        vFornecedor.idramoatuacao = Val(lblCodRamoAtuacao.Text)
        vFornecedor.codtransportadorapref = Val(lblCodTransportadoraPref.Text)
        ' The leading "0" turns an empty mask into "0" instead of "". For example, "" becomes "0"
        ' and "2,5" becomes "02,5".
        vFornecedor.multamediaatraso = "0" + mskMultaMediaAtraso.Text
        vFornecedor.jurosmedioatraso = "0" + mskJurosMedioAtraso.Text
        vFornecedor.prazomedioentrega = "0" + mskPrazoMedioEntrega.Text
        vFornecedor.comissaomediaconsig = "0" + mskComissaoMediaConsig.Text
        vFornecedor.enderecoweb = txtEnderecoWeb.Text
        vFornecedor.emailgeral = txtEmailGeral.Text
        ' Only the first character of the status text is stored; for example, "B - ..." saves "B".
        vFornecedor.status = Mid(cboStatus.Text, 1, 1)
        vFornecedor.motivobloqueio = txtMotivoBloqueio.Text
        vFornecedor.inscricaomunicipal = txtInscricaoMunicipal.Text
        vFornecedor.observacoes = txtObservacao.Text
        vFornecedor.transportadora = chkTransportadora.Checked
        ' A date is assigned only when the mask parses as a date, and is then reformatted to the
        ' short date format.
        If IsDate(mskDataBloqueio.Text) Then vFornecedor.databloqueio = FormatDateTime(CDate(mskDataBloqueio.Text), DateFormat.ShortDate)
        If IsDate(mskDataAtuCadastral.Text) Then vFornecedor.dataatucadastral = FormatDateTime(CDate(mskDataAtuCadastral.Text), DateFormat.ShortDate)
        vFornecedor.usuarioultimaalteracao = varCodUsuario
        vFornecedor.suframa = msksuframa.Text
        vFornecedor.codmunibge = lblcodibge.Text
        ' The snapshot and the log happen only after editar succeeds. On an exception, the message
        ' is shown and the screen is kept as typed.
        Try
            vFornecedor.editar()
            vdadosatuais = dadosatuais(GroupBox1)
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "", vFornecedor.idfornecedor, vdadosoriginais, vdadosatuais, "tbfornecedores", varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Fornecedor alterado com sucesso", MsgBoxStyle.Information, "Sucesso")
        cmdCancelar_Click(sender, e)
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        If Not PodeExcluir("frmfornecedores") Then
            MsgBox("Você não tem alçada para excluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(txtcodigo.Text) Then Exit Sub
        If MsgBox("Deseja excluir o fornecedor " & txtNomeRazao.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
        Dim vFornecedor As New clnFornecedores()
        vFornecedor.idfornecedor = CInt(txtcodigo.Text)
        ' Only the supplier record is deleted here. The log is written only if excluir does not
        ' throw, and the screen is reset only on success.
        Try
            vFornecedor.excluir()
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 4, "", vFornecedor.idfornecedor, vdadosoriginais, vdadosatuais, "tbfornecedores", varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        cmdCancelar_Click(sender, e)
    End Sub

    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        ' Opens the shared lookup dialog for TbFornecedores with this form as owner. After it
        ' closes, the code lookup runs on whatever txtcodigo then holds.
        frmConsultaPessoas.Owner = Me
        frmConsultaPessoas.Text = "Pesquisa Fornecedores"
        frmConsultaPessoas.lblTabela.Text = "TbFornecedores"
        frmConsultaPessoas.Tag = ""
        frmConsultaPessoas.ShowDialog()
        txtcodigo_LostFocus(sender, e)
    End Sub

End Class
