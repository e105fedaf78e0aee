Partial Public Class frmConvenios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tag is set to the table name before anything else because every gravaLog call in this form
    ''' logs Me.Tag.ToString.ToLower, here "tbconvenios", as the table name.
    ''' </summary>
    Private Sub frmConvenios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Tag = "TBCONVENIOS"
        ConfigForm(Me)
        ' Choosing a UF later refills the municipality combo through cbouf_SelectedIndexChanged,
        ' so the UF list must be filled first.
        MontaUf(cbouf)
        ' Picking a price table fills lblidtabeladeprecos through
        ' cboidtabeladeprecos_SelectedIndexChanged. That label, not the combo text, is what saving
        ' and the price grid read.
        EncheComboDesc(cboidtabeladeprecos, "tbtabeladeprecos", "descricao", "idtabeladeprecos", "descricao")
        ' The operation codes passed to gravaLog in this form are 1 on opening, 2 on insert, 3 on
        ' update and 4 on delete.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
    End Sub

    Private Sub frmConvenios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter acts as Tab everywhere except in txtobservacao, where the key is left to the
        ' control.
        If e.KeyChar = Convert.ToChar(Keys.Enter) And Not Me.ActiveControl Is txtobservacao Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCodigo_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyUp
        ' Escape closes the form, and the navigation keys return early so moving the caret never
        ' triggers the stripping below.
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Delete, Keys.Home, Keys.End
                Exit Sub
        End Select
        ' Digits from the top row (48-57) and keypad (96-105) and Backspace (8) are kept as typed.
        ' Any other key strips every non-digit, e.g. typing "12a" leaves "12", and the caret is
        ' put back at the end because setting Text moves it.
        If (e.KeyValue < 48 Or e.KeyValue > 57) And (e.KeyValue < 96 Or e.KeyValue > 105) And Not (e.KeyValue = 8) Then
            txtCodigo.Text = System.Text.RegularExpressions.Regex.Replace(txtCodigo.Text, "[^0-9]", "")
            txtCodigo.SelectionStart = Len(txtCodigo.Text)
        End If
    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtCodigo.BackColor = vCorPadraoCampo
        ' A blank or non-numeric code, including the "<AUT>" placeholder, loads nothing and leaves
        ' the box enabled.
        If txtCodigo.Text.Trim = "" Or Not IsNumeric(txtCodigo.Text) Then Exit Sub
        ' The code box stays disabled while a record is on screen. Only cmdCancelar_Click enables
        ' it again.
        txtCodigo.Enabled = False
        Dim v As New clnConvenios
        v.Buscar("idconvenio", CInt(txtCodigo.Text))
        ' The group is cleared after the search and before filling, so no value from a previous
        ' record survives in a field the new record leaves unset.
        LimparForm(GroupBox1)
        If v.NumRegistros > 0 Then
            txtCodigo.Text = v.idconvenio
            txtnome.Text = v.nome
            mskcnpj.Text = v.cnpj
            txtim.Text = v.im
            txtie.Text = v.ie
            mskcep.Text = v.cep
            txtlogradouro.Text = v.logradouro
            txtbairro.Text = v.bairro
            txtnumero.Text = v.numero
            txtcomplemento.Text = v.complemento
            cbouf.Text = v.uf
            lblcodmunibge.Text = v.codmunibge
            ' A municipality code of 0 means none, so its description is looked up only for
            ' positive codes.
            If v.codmunibge > 0 Then BuscaDescricao(cbocodmunibge, "tbmunicipio", "codmunibge", v.codmunibge, "descricao")
            txtnomecontato.Text = v.nomecontato
            txttelefonefixo1.Text = v.telefonefixo1
            txttelefonefixo2.Text = v.telefonefixo2
            txttelefonefax.Text = v.telefonefax
            txtemail.Text = v.email
            txtsite.Text = v.site
            ' The flags are stored as 1 or 0, and any value other than 1 shows as unchecked.
            chksepararfaturas.Checked = (v.separarfaturas = 1)
            chkfaturarnaoautorizados.Checked = (v.faturarnaoautorizados = 1)
            chksolicitarautorizacao.Checked = (v.solicitarautorizacao = 1)
            CheckBox1.Checked = (v.solicitarnumcartao = 1)
            mskprazovenctoaposemissaofatura.Text = v.prazovenctoaposemissaofatura
            mskdiaemissaofatura.Text = v.diaemissaofatura
            ' Assigning SelectedIndex outside 0 to Count-1 throws, so a stored index beyond the
            ' combo's items is skipped.
            If v.schematiss >= 0 And v.schematiss < cboschematiss.Items.Count Then cboschematiss.SelectedIndex = v.schematiss
            txtcodigonoconvenio.Text = v.codigonoconvenio
            ' Date.MinValue marks an unset date, so only later dates are written, in dd/MM/yyyy.
            If v.iniciovigencia > Date.MinValue Then mskiniciovigencia.Text = Format(v.iniciovigencia, "dd/MM/yyyy")
            If v.finalvigencia > Date.MinValue Then mskfinalvigencia.Text = Format(v.finalvigencia, "dd/MM/yyyy")
            txtnumerocontrato.Text = v.numerocontrato
            mskretinss.Text = FormatNumber(v.retinss, 2)
            mskretcofins.Text = FormatNumber(v.retcofins, 2)
            mskretcsll.Text = FormatNumber(v.retcsll, 2)
            mskretpis.Text = FormatNumber(v.retpis, 2)
            mskretissqn.Text = FormatNumber(v.retissqn, 2)
            ' AndAlso skips the lookup for id 0. The label is filled only when the description is
            ' found, so otherwise it stays empty, and saving (which requires a numeric label) and
            ' the price grid are blocked until a table is picked.
            If v.idtabeladeprecos > 0 AndAlso BuscaDescricao(cboidtabeladeprecos, "tbtabeladeprecos", "idtabeladeprecos", v.idtabeladeprecos, "descricao") Then
                lblidtabeladeprecos.Text = v.idtabeladeprecos
            End If
            If v.tipovalor >= 0 And v.tipovalor < cbotipovalor.Items.Count Then cbotipovalor.SelectedIndex = v.tipovalor
            mskvalordoch.Text = FormatNumber(v.valordoch, 2)
            mskqtdexamesmes.Text = v.qtdexamesmes
            txtregistroans.Text = v.registroans
            chkObrigarCPF.Checked = v.obrigarcpf
            chkObrigarEndereco.Checked = v.obrigarendereco
            ' The snapshot is taken after every field is filled, so the update log compares the
            ' saved values against what was loaded.
            vdadosoriginais = dadosatuais(GroupBox1)
            ParaAlterar(GroupBox2)
        Else
            ' "<AUT>" is not numeric, so cmdAlterar_Click, cmdExcluir_Click, btnGravar_Click and
            ' the price grid all refuse to act until cmdIncluir_Click gives the record a real
            ' code.
            txtCodigo.Text = "<AUT>"
            cboschematiss.SelectedIndex = 0
            cbotipovalor.SelectedIndex = 0
            ParaGravar(GroupBox2)
        End If
        ' Both grids reload on either branch. For "<AUT>" they are only cleared, because each
        ' loader needs a numeric code.
        carregaGridPlanos()
        carregaGridPrecos()
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        txtCodigo.Enabled = True
        ' 99999999 is sent through the lost-focus load. When no insurer has that code, the
        ' not-found branch resets the screen for a new record.
        txtCodigo.Text = "99999999"
        txtCodigo_LostFocus(sender, e)
        txtnome.Focus()
    End Sub

    ''' <summary>
    ''' Any non-numeric text, e.g. "" or "abc", gives 0. Numeric text is converted to Decimal on
    ''' return.
    ''' </summary>
    Private Function Decimal0(pTexto As String) As Decimal
        Return IIf(IsNumeric(pTexto), pTexto, 0)
    End Function

    ''' <summary>Reads the screen into v; returns the missing or wrong fields.</summary>
    Private Function ConvenioDaTela(v As clnConvenios) As String
        ' All checks run before v is touched, so the user sees every problem at once and a failed
        ' check assigns nothing to v.
        Dim vmsg As New System.Text.StringBuilder
        If txtnome.Text.Trim = "" Then vmsg.Append(" O Nome é obrigatório" & Chr(13))
        If Not IsNumeric(lblidtabeladeprecos.Text) Then vmsg.Append(" Informe a tabela de preços" & Chr(13))
        ' A partly typed date is not reported here. Because only valid dates are assigned further
        ' down, an incomplete date simply leaves the property unassigned.
        If mskiniciovigencia.MaskCompleted And Not IsDate(mskiniciovigencia.Text) Then vmsg.Append(" Início de vigência inválido" & Chr(13))
        If mskfinalvigencia.MaskCompleted And Not IsDate(mskfinalvigencia.Text) Then vmsg.Append(" Final de vigência inválido" & Chr(13))
        If vmsg.ToString <> "" Then Return vmsg.ToString
        v.nome = txtnome.Text.Trim
        v.cnpj = mskcnpj.Text
        v.im = txtim.Text
        v.ie = txtie.Text
        v.cep = mskcep.Text
        v.logradouro = txtlogradouro.Text
        v.bairro = txtbairro.Text
        v.numero = txtnumero.Text
        v.complemento = txtcomplemento.Text
        v.uf = cbouf.Text
        ' The municipality code is assigned only when the label holds a number, so a blank label
        ' leaves the property unassigned.
        If IsNumeric(lblcodmunibge.Text) Then v.codmunibge = lblcodmunibge.Text
        v.nomecontato = txtnomecontato.Text
        v.telefonefixo1 = txttelefonefixo1.Text
        v.telefonefixo2 = txttelefonefixo2.Text
        v.telefonefax = txttelefonefax.Text
        v.email = txtemail.Text
        v.site = txtsite.Text
        v.separarfaturas = IIf(chksepararfaturas.Checked, 1, 0)
        v.faturarnaoautorizados = IIf(chkfaturarnaoautorizados.Checked, 1, 0)
        v.solicitarautorizacao = IIf(chksolicitarautorizacao.Checked, 1, 0)
        v.solicitarnumcartao = IIf(CheckBox1.Checked, 1, 0)
        ' Val reads the leading number and gives 0 for empty text, e.g. "15" gives 15 and "" gives
        ' 0.
        v.prazovenctoaposemissaofatura = Val(mskprazovenctoaposemissaofatura.Text)
        v.diaemissaofatura = Val(mskdiaemissaofatura.Text)
        ' Math.Max turns -1 (nothing selected) into 0, the first item.
        v.schematiss = Math.Max(cboschematiss.SelectedIndex, 0)
        v.codigonoconvenio = txtcodigonoconvenio.Text
        If IsDate(mskiniciovigencia.Text) Then v.iniciovigencia = mskiniciovigencia.Text
        If IsDate(mskfinalvigencia.Text) Then v.finalvigencia = mskfinalvigencia.Text
        v.numerocontrato = txtnumerocontrato.Text
        v.retinss = Decimal0(mskretinss.Text)
        v.retcofins = Decimal0(mskretcofins.Text)
        v.retcsll = Decimal0(mskretcsll.Text)
        v.retpis = Decimal0(mskretpis.Text)
        v.retissqn = Decimal0(mskretissqn.Text)
        ' Direct assignment is reached only after the numeric check on this label above has
        ' passed.
        v.idtabeladeprecos = lblidtabeladeprecos.Text
        v.tipovalor = Math.Max(cbotipovalor.SelectedIndex, 0)
        v.valordoch = Decimal0(mskvalordoch.Text)
        v.qtdexamesmes = Val(mskqtdexamesmes.Text)
        v.registroans = txtregistroans.Text
        v.obrigarcpf = chkObrigarCPF.Checked
        v.obrigarendereco = chkObrigarEndereco.Checked
        Return ""
    End Function

    Private Sub cmdIncluir_Click(sender As Object, e As EventArgs) Handles cmdIncluir.Click
        ' Permission is checked before validation, so a user without rights gets no field
        ' messages.
        If PodeIncluir("frmconvenios") = False Then
            MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        Dim v As New clnConvenios
        Dim vmsg As String = ConvenioDaTela(v)
        If vmsg <> "" Then
            MsgBox(vmsg, vbInformation, Me.Text)
            Exit Sub
        End If
        Try
            v.Gravar()
            ' The code used for the log and the reload is whatever BuscarCod returns right after
            ' Gravar.
            v.idconvenio = v.BuscarCod()
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "", v.idconvenio, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro cadastrado com sucesso", vbInformation, "Sucesso")
        txtCodigo.Text = v.idconvenio
        ' Reloading through the lost-focus handler shows the stored record, takes the
        ' original-values snapshot and switches GroupBox2 to ParaAlterar.
        txtCodigo_LostFocus(sender, e)
    End Sub

    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        If PodeAlterar("frmconvenios") = False Then
            MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
            Exit Sub
        End If
        ' Returns silently while the screen holds a new, unsaved record.
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim v As New clnConvenios
        Dim vmsg As String = ConvenioDaTela(v)
        If vmsg <> "" Then
            MsgBox(vmsg, vbInformation, Me.Text)
            Exit Sub
        End If
        v.idconvenio = txtCodigo.Text
        Try
            v.Editar()
            vdadosatuais = dadosatuais(GroupBox1)
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "", v.idconvenio, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
            ' After logging, the current values become the originals, so a second update logs only
            ' the changes made after the first.
            vdadosoriginais = vdadosatuais
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro alterado com sucesso", vbInformation, "Sucesso")
        ' Only the price grid is reloaded, because an update may have changed the price table it
        ' is filtered by.
        carregaGridPrecos()
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        If PodeExcluir("frmconvenios") = False Then
            MsgBox("Você não tem alçada para excluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim cDados As New clsDados
        ' Any order referencing the insurer blocks deletion, and limit 1 is enough because only
        ' existence matters.
        If cDados.RetornarDataSet("select idpedido from tbpedidos where idconvenio = @id limit 1", New MySql.Data.MySqlClient.MySqlParameter("@id", CInt(txtCodigo.Text))).Tables(0).Rows.Count > 0 Then
            MsgBox("Esse convênio já possui pedidos e não pode ser excluído", vbExclamation, Me.Text)
            Exit Sub
        End If
        If MsgBox("Confirma a exclusão do convênio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim v As New clnConvenios
        v.idconvenio = txtCodigo.Text
        Try
            ' Exam prices and plans are deleted before the insurer itself, so the insurer row goes
            ' last.
            cDados.ExecutarComando("delete from tbconveioexamepreco where idconvenio = @id", New MySql.Data.MySqlClient.MySqlParameter("@id", v.idconvenio))
            cDados.ExecutarComando("delete from tbconvenioplanos where idconvenio = @id", New MySql.Data.MySqlClient.MySqlParameter("@id", v.idconvenio))
            v.Excluir()
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 4, "", v.idconvenio, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro excluído com sucesso", vbInformation, "Sucesso")
        ' Resetting through cancel clears the fields and both grids and re-enables the code box
        ' for the next record.
        cmdCancelar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Besides clearing, this re-enables txtCodigo, which the lost-focus load disables.
        LimparForm(GroupBox1)
        Dgv1.Rows.Clear()
        Dgv2.Rows.Clear()
        txtCodigo.Text = ""
        txtCodigo.Enabled = True
        ParaGravar(GroupBox2)
        txtCodigo.Focus()
    End Sub

    ''' <summary>Asks for part of the name and loads the insurer found (or lists the ones found).</summary>
    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        Dim vTexto As String = InputBox("Nome do convênio (ou parte dele):", Me.Text)
        ' An empty answer, which InputBox also returns on cancel, ends the search.
        If vTexto.Trim = "" Then Exit Sub
        Dim cDados As New clsDados
        ' The text is matched anywhere in the name, and at most 30 matches are returned in name
        ' order.
        Dim ds As DataSet = cDados.RetornarDataSet("select idconvenio, nome from tbconvenios where nome like @nome order by nome limit 30",
                                                   New MySql.Data.MySqlClient.MySqlParameter("@nome", "%" & vTexto.Trim & "%"))
        If ds.Tables(0).Rows.Count = 0 Then
            MsgBox("Nenhum convênio encontrado", vbInformation, Me.Text)
            Exit Sub
        End If
        Dim vCodigo As String = ds.Tables(0).Rows(0)("idconvenio").ToString
        ' A single match loads at once. With several, they are listed and the first code is
        ' offered as the default answer.
        If ds.Tables(0).Rows.Count > 1 Then
            Dim lista As New System.Text.StringBuilder
            For Each r As DataRow In ds.Tables(0).Rows
                lista.Append(r("idconvenio") & " - " & r("nome") & Chr(13))
            Next
            vCodigo = InputBox(lista.ToString & Chr(13) & "Código do convênio:", Me.Text, vCodigo)
            ' Cancelling the second prompt returns "" and stops here. A typed code outside the
            ' list is still loaded, and an unknown one opens the new-record screen.
            If Not IsNumeric(vCodigo) Then Exit Sub
        End If
        ' Cancelling first re-enables the code box and clears the grids before the chosen record
        ' loads.
        cmdCancelar_Click(sender, e)
        txtCodigo.Text = vCodigo
        txtCodigo_LostFocus(sender, e)
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnlog_Click(sender As Object, e As EventArgs) Handles btnlog.Click
        If IsNumeric(txtCodigo.Text) Then
            frmConsultaLog.Owner = Me
            frmConsultaLog.Tag = Me.Name
            frmConsultaLog.ShowDialog()
        End If
    End Sub

    Private Sub cbouf_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbouf.SelectedIndexChanged
        If cbouf.Text.Trim = "" Then Exit Sub
        ' Refills the municipality list with the cities of the chosen UF.
        EncheComboCondicao(cbocodmunibge, "tbmunicipio", "descricao", 0, 2, "siglauf", "=", cbouf.Text)
    End Sub

    Private Sub cbocodmunibge_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbocodmunibge.SelectedIndexChanged
        If cbocodmunibge.Text.Trim = "" Then Exit Sub
        Dim mun As New clnMunicipio
        mun.buscarMunicipio("descricao", cbocodmunibge.Text, cbouf.Text)
        ' The IBGE code label changes only on a match. Otherwise it keeps its previous value.
        If mun.NumRegistros > 0 Then lblcodmunibge.Text = mun.codmunibge
    End Sub

    Private Sub cboidtabeladeprecos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidtabeladeprecos.SelectedIndexChanged
        ' The lookup's result is not used. Only the id label it fills matters to saving and the
        ' price grid.
        If cboidtabeladeprecos.Text.Trim <> "" Then BuscaCodigoLabel(lblidtabeladeprecos, "tbtabeladeprecos", "descricao", cboidtabeladeprecos.Text, "idtabeladeprecos", 0)
    End Sub

    Private Sub chksepararfaturas_CheckedChanged(sender As Object, e As EventArgs) Handles chksepararfaturas.CheckedChanged
        ' Separate invoices disable the invoice-day field.
        mskdiaemissaofatura.Enabled = Not chksepararfaturas.Checked
    End Sub

    '---- plans

    Private Sub carregaGridPlanos()
        Dgv1.Rows.Clear()
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim p As New clnConvenioplanos
        Dim ds As DataSet = p.Pesquisar("idconvenio", "=", txtCodigo.Text, "System.Integer")
        For Each r As DataRow In ds.Tables(0).Rows
            ' The column order here is what mostraPlano reads by position: 0 id, 2 description, 3
            ' note, 4 percentage.
            Dgv1.Rows.Add(r("idconvenioplano"), r("idconvenio"), r("descricao"), r("observacao"), r("percentualpagoconvenio"))
        Next
    End Sub

    Private Sub mostraPlano(pLinha As Integer)
        ' A negative index, as given by a header click, shows nothing.
        If pLinha < 0 Then Exit Sub
        lblidconvenioplano.Text = Convert.ToString(Dgv1.Rows(pLinha).Cells(0).Value)
        txtdescricao.Text = Convert.ToString(Dgv1.Rows(pLinha).Cells(2).Value)
        txtobservacao.Text = Convert.ToString(Dgv1.Rows(pLinha).Cells(3).Value)
        mskpercentualpagoconvenio.Text = FormatNumber(Dgv1.Rows(pLinha).Cells(4).Value, 2)
    End Sub

    Private Sub Dgv1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv1.CellClick
        mostraPlano(e.RowIndex)
    End Sub

    Private Sub Dgv1_CurrentCellChanged(sender As Object, e As EventArgs) Handles Dgv1.CurrentCellChanged
        ' CurrentRow is Nothing after the grid is cleared, so it is checked before use.
        If Dgv1.CurrentRow IsNot Nothing Then mostraPlano(Dgv1.CurrentRow.Index)
    End Sub

    Private Sub btnaddplano_Click(sender As Object, e As EventArgs) Handles btnaddplano.Click
        ' Clearing the plan id is what makes btnGravar_Click insert instead of update. A new plan
        ' starts at 100%.
        lblidconvenioplano.Text = ""
        txtdescricao.Text = ""
        txtobservacao.Text = ""
        mskpercentualpagoconvenio.Text = FormatNumber(100, 2)
        txtdescricao.Focus()
    End Sub

    Private Sub btnGravar_Click(sender As Object, e As EventArgs) Handles btnGravar.Click
        If Not IsNumeric(txtCodigo.Text) Then
            MsgBox("Grave o convênio antes dos planos", vbInformation, Me.Text)
            Exit Sub
        End If
        If txtdescricao.Text.Trim = "" Then
            MsgBox("Informe a descrição do plano", vbInformation, Me.Text)
            Exit Sub
        End If
        Dim p As New clnConvenioplanos
        p.idconvenio = txtCodigo.Text
        p.descricao = txtdescricao.Text.Trim
        p.observacao = txtobservacao.Text
        p.percentualpagoconvenio = Decimal0(mskpercentualpagoconvenio.Text)
        Try
            ' A numeric plan id updates that plan. An empty one inserts a new plan.
            If IsNumeric(lblidconvenioplano.Text) Then
                p.idconvenioplano = lblidconvenioplano.Text
                p.Editar()
            Else
                p.Gravar()
            End If
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        carregaGridPlanos()
    End Sub

    Private Sub btnRemover_Click(sender As Object, e As EventArgs) Handles btnRemover.Click
        If Not IsNumeric(lblidconvenioplano.Text) Then Exit Sub
        If MsgBox("Confirma a exclusão do plano " & txtdescricao.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim p As New clnConvenioplanos
        p.idconvenioplano = lblidconvenioplano.Text
        p.Excluir()
        ' After removal the plan fields are reset to a new plan, so the deleted id cannot be saved
        ' again.
        btnaddplano_Click(sender, e)
        carregaGridPlanos()
    End Sub

    '---- price table of the insurer

    Private Sub carregaGridPrecos()
        Dgv2.Rows.Clear()
        ' Both the insurer code and the price table id must be numeric, because prices are listed
        ' for that pair.
        If Not IsNumeric(txtCodigo.Text) Or Not IsNumeric(lblidtabeladeprecos.Text) Then Exit Sub
        Dim p As New clnConveioexamepreco
        Dim ds As DataSet = p.PesquisarGridPrecos("tbconveioexamepreco.idconvenio", "=", txtCodigo.Text, "System.Integer", lblidtabeladeprecos.Text)
        For Each r As DataRow In ds.Tables(0).Rows
            ' Columns 7 and 9 become checkboxes from 1/0 values. Dgv2_CellEndEdit reads columns 0,
            ' 1, 2, 7, 8 and 9 by position, so this order must be kept.
            Dgv2.Rows.Add(r("idconveioexamepreco"), r("idconvenio"), r("idexamepreco"), r("exame"), r("valorreal"), r("qtdch"), r("acobrar"),
                          Val(r("necessitaautorizacao").ToString) = 1, r("codigonoconvenio"), Val(r("naocobre").ToString) = 1, r("codamb"))
        Next
    End Sub

    ''' <summary>Gives the insurer a row for every exam price of its table that it does not have yet.</summary>
    Private Sub btnaplicarpreco_Click(sender As Object, e As EventArgs) Handles btnaplicarpreco.Click
        If Not IsNumeric(txtCodigo.Text) Or Not IsNumeric(lblidtabeladeprecos.Text) Then Exit Sub
        Dim cDados As New clsDados
        ' The NOT IN subquery skips exams the insurer already has, so repeating the action adds no
        ' duplicates. For example, with table exams 10, 11 and 12 and the insurer holding 11, only
        ' 10 and 12 are added.
        Dim ds As DataSet = cDados.RetornarDataSet("select idexamepreco from tbexamepreco where idtabeladeprecos = @tabela and idexamepreco not in (select idexamepreco from tbconveioexamepreco where idconvenio = @convenio)",
                                                   New MySql.Data.MySqlClient.MySqlParameter("@tabela", CInt(lblidtabeladeprecos.Text)),
                                                   New MySql.Data.MySqlClient.MySqlParameter("@convenio", CInt(txtCodigo.Text)))
        For Each r As DataRow In ds.Tables(0).Rows
            Dim p As New clnConveioexamepreco
            p.idconvenio = txtCodigo.Text
            p.idexamepreco = r("idexamepreco")
            p.codigonoconvenio = ""
            p.Gravar()
        Next
        carregaGridPrecos()
    End Sub

    ''' <summary>Saves the insurer's code, authorisation and not-covered marks of the edited row.</summary>
    Private Sub Dgv2_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv2.CellEndEdit
        ' Each finished cell edit saves its row at once. Only the ids, the authorisation and
        ' not-covered marks and the insurer's code are assigned before Editar.
        Dim r As DataGridViewRow = Dgv2.Rows(e.RowIndex)
        Dim p As New clnConveioexamepreco
        p.idconveioexamepreco = r.Cells(0).Value
        p.idconvenio = r.Cells(1).Value
        p.idexamepreco = r.Cells(2).Value
        p.necessitaautorizacao = IIf(r.Cells(7).Value = True, 1, 0)
        ' An empty code cell holds Nothing and is saved as "".
        p.codigonoconvenio = IIf(r.Cells(8).Value Is Nothing, "", r.Cells(8).Value)
        p.naocobre = IIf(r.Cells(9).Value = True, 1, 0)
        p.Editar()
    End Sub

    Private Sub Percentual_KeyUp(sender As Object, e As KeyEventArgs) Handles mskpercentualpagoconvenio.KeyUp, mskretcofins.KeyUp, mskretcsll.KeyUp, mskretinss.KeyUp, mskretissqn.KeyUp, mskretpis.KeyUp
        ' Tab is skipped so moving through the fields does not reformat the value.
        If e.KeyCode = Keys.Tab Then Exit Sub
        sender.Text = FormataNum(sender, 6, e, 2).ToString
    End Sub

    Private Sub Campo_GotFocus(sender As Object, e As EventArgs) Handles cbocodmunibge.GotFocus, cboidtabeladeprecos.GotFocus, cboschematiss.GotFocus, cbouf.GotFocus, mskcep.GotFocus, mskcnpj.GotFocus, mskdiaemissaofatura.GotFocus, mskfinalvigencia.GotFocus, mskiniciovigencia.GotFocus, mskpercentualpagoconvenio.GotFocus, mskprazovenctoaposemissaofatura.GotFocus, mskretcofins.GotFocus, mskretcsll.GotFocus, mskretinss.GotFocus, mskretissqn.GotFocus, mskretpis.GotFocus, txtCodigo.GotFocus, txtbairro.GotFocus, txtcodigonoconvenio.GotFocus, txtcomplemento.GotFocus, txtdescricao.GotFocus, txtemail.GotFocus, txtie.GotFocus, txtim.GotFocus, txtlogradouro.GotFocus, txtnome.GotFocus, txtnumero.GotFocus, txtnumerocontrato.GotFocus, txtobservacao.GotFocus, txtsite.GotFocus, txttelefonefax.GotFocus, txttelefonefixo1.GotFocus, txttelefonefixo2.GotFocus
        ' txtCodigo is in this list but not in Campo_LostFocus, because txtCodigo_LostFocus resets
        ' its own colour.
        sender.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campo_LostFocus(sender As Object, e As EventArgs) Handles cbocodmunibge.LostFocus, cboidtabeladeprecos.LostFocus, cboschematiss.LostFocus, cbouf.LostFocus, mskcep.LostFocus, mskcnpj.LostFocus, mskdiaemissaofatura.LostFocus, mskfinalvigencia.LostFocus, mskiniciovigencia.LostFocus, mskpercentualpagoconvenio.LostFocus, mskprazovenctoaposemissaofatura.LostFocus, mskretcofins.LostFocus, mskretcsll.LostFocus, mskretinss.LostFocus, mskretissqn.LostFocus, mskretpis.LostFocus, txtbairro.LostFocus, txtcodigonoconvenio.LostFocus, txtcomplemento.LostFocus, txtdescricao.LostFocus, txtemail.LostFocus, txtie.LostFocus, txtim.LostFocus, txtlogradouro.LostFocus, txtnome.LostFocus, txtnumero.LostFocus, txtnumerocontrato.LostFocus, txtobservacao.LostFocus, txtsite.LostFocus, txttelefonefax.LostFocus, txttelefonefixo1.LostFocus, txttelefonefixo2.LostFocus
        sender.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>Designer events the program gives no work to.</summary>
    Private Sub SemTarefa(sender As Object, e As EventArgs) Handles Dgv1.CellContentClick, GroupBox1.Enter, GroupBox2.Enter, TabPage3.Click, mskcep.MaskInputRejected, mskdiaemissaofatura.MaskInputRejected, mskpercentualpagoconvenio.MaskInputRejected, mskprazovenctoaposemissaofatura.MaskInputRejected, mskretcofins.MaskInputRejected, mskretinss.MaskInputRejected, txtCodigo.TextChanged
    End Sub
End Class
