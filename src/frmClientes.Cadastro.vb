Imports MySql.Data.MySqlClient

Partial Public Class frmClientes
    Inherits System.Windows.Forms.Form

    Private Sub frmClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Tag holds the table name that every gravaLog call in this form passes, lowercased, as
        ' its next-to-last argument.
        Me.Tag = "TBCLIENTES"
        ConfigForm(Me)
        MontaUf(cbouf)
        EncheComboDesc(cboidconvenio, "tbconvenios", "nome", "idconvenio", "nome")
        EncheCombo(cboidespecie, "tbespecie", "descricao", 0, 1)
        chkvet.Visible = vHabilitarVet
        ' Setting Checked to the value it already has raises no CheckedChanged, so the handler is
        ' called by hand to bring the dependent controls in line with the default.
        chkvet.Checked = My.Settings.padraovet
        chkvet_CheckedChanged(sender, e)
        ' Nothing is loaded yet, so the record id passed to the log is 0.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
    End Sub

    Private Sub frmClientes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter acts as Tab: marking it handled keeps the key from the focused control, then focus
        ' moves to the next control in tab order.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCodigo_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyUp
        ' Escape closes the form, and navigation and Delete keys return at once, so the caret can
        ' move without the digit filter below resetting it.
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Delete, Keys.Home, Keys.End
                Exit Sub
        End Select
        ' Keys.D0 to D9 are 48 to 57, NumPad0 to 9 are 96 to 105 and 8 is Backspace; any other key
        ' strips every non-digit and puts the caret at the end, e.g. typing 'a' after '12' leaves
        ' '12' with the caret at 2.
        If (e.KeyValue < 48 Or e.KeyValue > 57) And (e.KeyValue < 96 Or e.KeyValue > 105) And Not (e.KeyValue = 8) Then
            txtCodigo.Text = System.Text.RegularExpressions.Regex.Replace(txtCodigo.Text, "[^0-9]", "")
            txtCodigo.SelectionStart = Len(txtCodigo.Text)
        End If
    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtCodigo.BackColor = vCorPadraoCampo
        ' Blank or non-numeric codes, such as the '<AUT>' placeholder set below, do nothing, so
        ' leaving the field in insert mode starts no second lookup.
        If txtCodigo.Text.Trim = "" Or Not IsNumeric(txtCodigo.Text) Then Exit Sub

        ' The code box is locked once a lookup runs; cmdCancelar_Click, cmdAdd_Click and
        ' cmdIncluir_Click enable it again.
        txtCodigo.Enabled = False
        Dim v As New clnClientes
        v.Buscar("idcliente", txtCodigo.Text)
        ' The screen is cleared after the search and before either branch fills it, so no value of
        ' the previous client survives; this also empties the exam grid.
        LimparCampos()
        If v.NumRegistros > 0 Then
            txtnome.Text = v.nome
            mskcpf.Text = v.cpf
            txtrg.Text = v.rg
            txtnumcartaonacional.Text = v.numcartaonacional
            txtnomeresponsavel.Text = v.nomeresponsavel
            txtparentesco.Text = v.parentesco
            ' Date.MinValue marks an unset date, and the mask then stays empty instead of showing
            ' 01/01/0001; the same rule applies to the other dates below.
            If v.datanascimento > Date.MinValue Then mskdatanascimento.Text = Format(v.datanascimento, "dd/MM/yyyy")
            lblidade.Text = v.idadestr
            txttelefonefixo.Text = v.telefonefixo
            txttelefonecelular.Text = v.telefonecelular
            txtemail.Text = v.email
            chkvet.Checked = (v.vet = 1)
            ' Sexo is stored as the combo position (see PreencheCliente), so the order of cboSexo
            ' items must not change; an out-of-range value, e.g. 3 with two items, leaves the
            ' combo blank instead of throwing.
            If v.sexo >= 0 And v.sexo < cboSexo.Items.Count Then cboSexo.SelectedIndex = v.sexo
            ' vCepAtual keeps the stored CEP so that mskcep_LostFocus only looks the address up
            ' when the user types a different one.
            vCepAtual = v.cep
            mskcep.Text = v.cep
            txtbairro.Text = v.bairro
            txtlogradouro.Text = v.logradouro
            txtnumero.Text = v.numero
            txtcomplemento.Text = v.complemento
            ' The UF goes in before the city because its SelectedIndexChanged handler refills the
            ' city list for that state, which the city text is then set against.
            cbouf.Text = v.uf
            lblcodmunibge.Text = v.codmunibge
            cbocodmunibge.Text = v.cidade
            If v.datacadastro > Date.MinValue Then mskdatacadastro.Text = Format(v.datacadastro, "dd/MM/yyyy")
            chkfumante.Checked = (v.fumante = 1)
            chkHipertenso.Checked = (v.hipertenso = 1)
            chkdiabetico.Checked = (v.diabetico = 1)
            ' Each id label is filled only when BuscaDescricao succeeds; otherwise it stays blank
            ' and PreencheCliente, which reads the labels rather than the combos, leaves that id
            ' as the new object has it.
            If v.idconvenio > 0 AndAlso BuscaDescricao(cboidconvenio, "tbconvenios", "idconvenio", v.idconvenio, "nome") Then
                lblidconvenio.Text = v.idconvenio
            End If
            If v.idespecie > 0 AndAlso BuscaDescricao(cboidespecie, "tbespecie", "idespecie", v.idespecie, "descricao") Then
                lblidespecie.Text = v.idespecie
            End If
            If v.idraca > 0 AndAlso BuscaDescricao(cboidraca, "tbracas", "idraca", v.idraca, "descricao") Then
                lblidraca.Text = v.idraca
            End If
            mskidade.Text = v.idadevet
            ' Weight keeps three decimals and height two, the same counts given to FormataNum in
            ' their KeyUp handlers.
            mskpeso.Text = FormatNumber(v.peso, 3)
            mskaltura.Text = FormatNumber(v.altura, 2)
            If v.relacaoconvenio >= 0 And v.relacaoconvenio < cborelacaoconvenio.Items.Count Then cborelacaoconvenio.SelectedIndex = v.relacaoconvenio
            txtmatriculaconvenio.Text = v.matriculaconvenio
            txtsenhaweb.Text = v.senhaweb
            lblSenhaWeb.Text = v.senhaweb
            If v.validadecartao > Date.MinValue Then mskvalidadecartao.Text = Format(v.validadecartao, "dd/MM/yyyy")
            cbogruposanguineo.Text = v.gruposanguineo
            cbofatorrh.Text = v.fatorrh
            txtnomemae.Text = v.nomemae
            txtnomesocial.Text = v.nomesocial

            Dim cDados As New clsDados
            cDados.retornaBlobDeArquivoMy("tbclientes", "idcliente", v.idcliente, "foto", "", picFoto01)
            ' The stored photo goes straight into picFoto01 and txtFoto01 stays empty; the flag is
            ' reset so loading alone never makes GravaFoto rewrite the column.
            vHouveAlteracaoFoto = False

            ' This snapshot, taken after filling, is the before data that cmdAlterar_Click logs
            ' against its after-save snapshot.
            vdadosoriginais = dadosatuais(GroupBox1)
            ' A found record can be changed or deleted but not inserted again.
            cmdIncluir.Enabled = False
            cmdAlterar.Enabled = True
            cmdExcluir.Enabled = True
        Else
            ' Not found: the code shows the placeholder, and the form switches to insert mode with
            ' today's registration date and the default vet setting.
            txtCodigo.Text = "<AUT>"
            mskdatacadastro.Text = Format(Date.Today, "dd/MM/yyyy")
            chkvet.Checked = My.Settings.padraovet
            cmdIncluir.Enabled = True
            cmdAlterar.Enabled = False
            cmdExcluir.Enabled = False
        End If
        ' The exam grid is filled only for a real code, by orders whose tbpedidos.idcliente
        ' matches; with '<AUT>' it stays empty after LimparCampos.
        If IsNumeric(txtCodigo.Text) Then
            Dim n As New clnPedidos
            mostragridexames(n.PesquisarGridExames("tbpedidos.idcliente", "=", txtCodigo.Text, "System.Integer"))
        End If
    End Sub

    ''' <summary>Clears every field of the record except the code.</summary>
    Private Sub LimparCampos()
        ' Combos get SelectedIndex -1 so the selection itself is dropped and not only the text;
        ' clearing txtFoto01 is ignored by its TextChanged handler, so it raises no photo flag.
        For Each c As Control In New Control() {txtnome, mskcpf, txtrg, txtnumcartaonacional, txtnomeresponsavel, txtparentesco, mskdatanascimento, txttelefonefixo, txttelefonecelular, txtemail, cboSexo, mskcep, txtbairro, txtlogradouro, txtnumero, txtcomplemento, cbouf, cbocodmunibge, mskdatacadastro, cboidconvenio, cboidespecie, cboidraca, mskidade, mskpeso, mskaltura, cborelacaoconvenio, txtmatriculaconvenio, txtsenhaweb, mskvalidadecartao, cbogruposanguineo, cbofatorrh, txtnomemae, txtnomesocial, txtFoto01}
            If TypeOf c Is ComboBox Then CType(c, ComboBox).SelectedIndex = -1
            c.Text = ""
        Next
        lblidade.Text = ""
        lblSenhaWeb.Text = ""
        lblcodmunibge.Text = ""
        lblidconvenio.Text = ""
        lblidespecie.Text = ""
        lblidraca.Text = ""
        chkfumante.Checked = False
        chkHipertenso.Checked = False
        chkdiabetico.Checked = False
        picFoto01.Image = Nothing
        ' The photo flag and stored CEP are reset, so the next record starts with no pending photo
        ' write and any typed CEP counts as new.
        vHouveAlteracaoFoto = False
        vCepAtual = ""
        Dgv2.Rows.Clear()
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        txtCodigo.Enabled = True
        ' A code taken to be free sends txtCodigo_LostFocus into its not-found branch and insert
        ' mode; if a client with this code existed, it would be loaded instead.
        txtCodigo.Text = "99999999"
        txtCodigo_LostFocus(sender, e)
        txtnome.Focus()
    End Sub

    ''' <summary>Reads the screen into v; returns the list of missing required fields.</summary>
    Private Function PreencheCliente(v As clnClientes) As String
        Dim vmsg As New System.Text.StringBuilder
        ' All three checks run before anything is returned, so one dialog lists every missing
        ' field, e.g. ' O Nome é obrigatório' and ' Informe o sexo' on separate lines.
        If txtnome.Text.Trim = "" Then vmsg.Append(" O Nome é obrigatório" & Chr(13))
        If cboSexo.SelectedIndex < 0 Then vmsg.Append(" Informe o sexo" & Chr(13))
        If Not IsDate(mskdatanascimento.Text) Then vmsg.Append(" Informe a data de nascimento" & Chr(13))
        ' Returning here leaves v untouched; callers save only when the result is empty.
        If vmsg.ToString <> "" Then Return vmsg.ToString

        v.nome = txtnome.Text.Trim
        v.cpf = mskcpf.Text
        v.rg = txtrg.Text
        v.numcartaonacional = txtnumcartaonacional.Text
        v.nomeresponsavel = txtnomeresponsavel.Text
        v.parentesco = txtparentesco.Text
        ' CDate converts with the current culture, the same one IsDate just checked the text
        ' against.
        v.datanascimento = CDate(mskdatanascimento.Text)
        v.telefonefixo = txttelefonefixo.Text
        v.telefonecelular = txttelefonecelular.Text
        v.email = txtemail.Text
        ' The combo position is stored, and the check above ensures it is 0 or more; the load side
        ' maps it back by index.
        v.sexo = cboSexo.SelectedIndex
        v.cep = mskcep.Text
        v.bairro = txtbairro.Text
        v.logradouro = txtlogradouro.Text
        v.numero = txtnumero.Text
        v.complemento = txtcomplemento.Text
        v.uf = cbouf.Text
        v.cidade = cbocodmunibge.Text
        ' Labels and numeric fields are copied only when they parse; otherwise the property keeps
        ' whatever the new clnClientes holds.
        If IsNumeric(lblcodmunibge.Text) Then v.codmunibge = lblcodmunibge.Text
        ' An invalid registration date falls back to today; IIf returns Object, so the mask text
        ' is converted to a date on assignment.
        v.datacadastro = IIf(IsDate(mskdatacadastro.Text), mskdatacadastro.Text, Date.Today)
        v.fumante = IIf(chkfumante.Checked, 1, 0)
        v.hipertenso = IIf(chkHipertenso.Checked, 1, 0)
        v.diabetico = IIf(chkdiabetico.Checked, 1, 0)
        If IsNumeric(lblidconvenio.Text) Then v.idconvenio = lblidconvenio.Text
        v.vet = IIf(chkvet.Checked, 1, 0)
        If IsNumeric(lblidespecie.Text) Then v.idespecie = lblidespecie.Text
        If IsNumeric(lblidraca.Text) Then v.idraca = lblidraca.Text
        If IsNumeric(mskidade.Text) Then v.idadevet = mskidade.Text
        If IsNumeric(mskpeso.Text) Then v.peso = mskpeso.Text
        If IsNumeric(mskaltura.Text) Then v.altura = mskaltura.Text
        ' Unlike sexo this index is not validated, and it is -1 when nothing is chosen.
        v.relacaoconvenio = cborelacaoconvenio.SelectedIndex
        v.matriculaconvenio = txtmatriculaconvenio.Text
        v.senhaweb = txtsenhaweb.Text
        If IsDate(mskvalidadecartao.Text) Then v.validadecartao = mskvalidadecartao.Text
        v.gruposanguineo = cbogruposanguineo.Text
        v.fatorrh = cbofatorrh.Text
        v.nomemae = txtnomemae.Text
        v.nomesocial = txtnomesocial.Text
        Return ""
    End Function

    ''' <summary>Stores the chosen photo file in the patient's foto column.</summary>
    Private Sub GravaFoto(pIdCliente As Integer)
        ' This runs only when a photo was chosen, captured or removed since the last load or save.
        If Not vHouveAlteracaoFoto Then Exit Sub
        Dim cDados As New clsDados
        ' The file bytes go in as a parameter; an empty path sets the column to null, while a
        ' non-empty path to a missing file writes nothing but still clears the flag.
        If txtFoto01.Text <> "" AndAlso IO.File.Exists(txtFoto01.Text) Then
            cDados.ExecutarComando("update tbclientes set foto = @foto where idcliente = @id",
                                   New MySqlParameter("@foto", IO.File.ReadAllBytes(txtFoto01.Text)), New MySqlParameter("@id", pIdCliente))
        ElseIf txtFoto01.Text = "" Then
            cDados.ExecutarComando("update tbclientes set foto = null where idcliente = @id", New MySqlParameter("@id", pIdCliente))
        End If
        vHouveAlteracaoFoto = False
    End Sub

    Private Sub cmdIncluir_Click(sender As Object, e As EventArgs) Handles cmdIncluir.Click
        ' Permission is checked for the 'frmclientes' key before any validation.
        If PodeIncluir("frmclientes") = False Then
            MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        Dim v As New clnClientes
        Dim vmsg As String = PreencheCliente(v)
        If vmsg <> "" Then
            MsgBox(vmsg, vbInformation, Me.Text)
            Exit Sub
        End If
        Try
            ' The photo update needs the id, so it runs after Gravar; BuscarCod supplies the id
            ' used for the photo, the log and the reload.
            v.Gravar()
            v.idcliente = v.BuscarCod()
            GravaFoto(v.idcliente)
            vdadosatuais = dadosatuais(GroupBox1)
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "", v.idcliente, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro cadastrado com sucesso", vbInformation, "Sucesso")
        txtCodigo.Enabled = True
        ' Reloading by the new id puts the form in edit mode and refreshes the exam grid.
        txtCodigo.Text = v.idcliente
        txtCodigo_LostFocus(sender, e)
    End Sub

    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        If PodeAlterar("frmclientes") = False Then
            MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then
            MsgBox("Informe o Codigo a pesquisar", vbCritical, "Erro")
            Exit Sub
        End If
        Dim v As New clnClientes
        Dim vmsg As String = PreencheCliente(v)
        If vmsg <> "" Then
            MsgBox(vmsg, vbInformation, Me.Text)
            Exit Sub
        End If
        ' The id comes from the screen, because PreencheCliente never sets it.
        v.idcliente = txtCodigo.Text
        Try
            v.Editar()
            GravaFoto(v.idcliente)
            vdadosatuais = dadosatuais(GroupBox1)
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "", v.idcliente, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
            ' The saved state becomes the new before data, so a second change in the same session
            ' logs only what differs from the first.
            vdadosoriginais = vdadosatuais
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro alterado com sucesso", vbInformation, "Sucesso")
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        If PodeExcluir("frmclientes") = False Then
            MsgBox("Você não tem alçada para excluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then
            MsgBox("Informe o Codigo a pesquisar", vbCritical, "Erro")
            Exit Sub
        End If
        ' The prompt mentions the client's orders too; any answer but Yes cancels.
        If MsgBox("Confirma a exclusão do cliente e de seus pedidos?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim v As New clnClientes
        v.idcliente = txtCodigo.Text
        Try
            v.Excluir()
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 4, "", v.idcliente, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro excluído com sucesso", vbInformation, "Sucesso")
        ' After deletion the screen is cleared and the buttons reset through the cancel handler.
        cmdCancelar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        LimparCampos()
        txtCodigo.Text = ""
        txtCodigo.Enabled = True
        cmdIncluir.Enabled = True
        cmdAlterar.Enabled = True
        cmdExcluir.Enabled = True
        txtCodigo.Focus()
    End Sub

    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        ' Clearing first means a numeric code present after the dialog closes was placed during
        ' the search, and it then drives the lookup.
        cmdCancelar_Click(sender, e)
        frmConsultaPessoas.Owner = Me
        frmConsultaPessoas.Text = "Pesquisa"
        frmConsultaPessoas.lblTabela.Text = "tbclientes"
        frmConsultaPessoas.ShowDialog()
        If IsNumeric(txtCodigo.Text) Then txtCodigo_LostFocus(sender, e)
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnHoje_Click(sender As Object, e As EventArgs) Handles btnHoje.Click
        mskdatacadastro.Text = Format(Date.Today, "dd/MM/yyyy")
    End Sub

    Private Sub btnlog_Click(sender As Object, e As EventArgs) Handles btnlog.Click
        If IsNumeric(txtCodigo.Text) Then
            ' frmConsultaLog takes the screen name from Tag and the code from this form's
            ' txtCodigo through Owner, so both are set before ShowDialog.
            frmConsultaLog.Owner = Me
            frmConsultaLog.Tag = Me.Name
            frmConsultaLog.ShowDialog()
        End If
    End Sub

    Private Sub cmdAdicionaFoto01_Click(sender As Object, e As EventArgs) Handles cmdAdicionaFoto01.Click
        If SelecionarImagem(picFoto01, txtFoto01) = False Then
            MsgBox("Não foi possível carregar a imagem", MsgBoxStyle.Critical, Me.Text)
        End If
    End Sub

    Private Sub cmdRemoveFoto01_Click(sender As Object, e As EventArgs) Handles cmdRemoveFoto01.Click
        picFoto01.Image = Nothing
        txtFoto01.Text = ""
        ' Removal flags the photo as changed with an empty path, which GravaFoto turns into a null
        ' foto column.
        vHouveAlteracaoFoto = True
    End Sub

    Private Sub txtFoto01_TextChanged(sender As Object, e As EventArgs) Handles txtFoto01.TextChanged
        If txtFoto01.Text = "" Then Exit Sub
        ' Any new path flags the photo; the file is read only when the picture box is empty, so
        ' btnSalvar, which sets the image first, is not read back from disk.
        vHouveAlteracaoFoto = True
        If picFoto01.Image Is Nothing AndAlso IO.File.Exists(txtFoto01.Text) Then picFoto01.Image = Image.FromFile(txtFoto01.Text)
    End Sub

    ''' <summary>Opens the camera screen; it sends the captured file back to txtFoto01 and picFoto01.</summary>
    Private Sub btnCapturar_Click(sender As Object, e As EventArgs) Handles btnCapturar.Click
        frmFoto.Owner = Me
        frmFoto.ShowDialog()
    End Sub

    ''' <summary>Lists the cameras and starts the first (or the chosen) one in picCaptura.</summary>
    Private Sub btnIniciar_Click(sender As Object, e As EventArgs) Handles btnIniciar.Click
        videoDevices = New AForge.Video.DirectShow.FilterInfoCollection(AForge.Video.DirectShow.FilterCategory.VideoInputDevice)
        If videoDevices.Count = 0 Then
            MsgBox("Nenhuma câmera encontrada", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        lstDispositivos.Items.Clear()
        For Each d As AForge.Video.DirectShow.FilterInfo In videoDevices
            ' The list shows the device monikers, and the same moniker string opens the device
            ' below.
            lstDispositivos.Items.Add(d.MonikerString)
        Next
        Dim i As Integer = IIf(lstDispositivos.SelectedIndex >= 0, lstDispositivos.SelectedIndex, 0)
        lblDevice.Text = videoDevices(i).MonikerString
        videoSource = New AForge.Video.DirectShow.VideoCaptureDevice(videoDevices(i).MonikerString)
        ' The NewFrame handler is attached to the new source before Start, so no frame arrives
        ' unhandled.
        AddHandler videoSource.NewFrame, AddressOf VideoSource_NewFrame
        videoSource.Start()
    End Sub

    Private Sub btnParar_Click(sender As Object, e As EventArgs) Handles btnParar.Click
        If videoSource IsNot Nothing AndAlso videoSource.IsRunning Then
            ' SignalToStop followed by WaitForStop blocks until capture ends, so picCaptura no
            ' longer changes when the frame is cloned below.
            videoSource.SignalToStop()
            videoSource.WaitForStop()
        End If
        ' The clone keeps the frozen frame apart from the picture box image.
        If picCaptura.Image IsNot Nothing Then fotoCongelada = CType(picCaptura.Image.Clone(), Bitmap)
    End Sub

    ''' <summary>Keeps the current camera frame as the patient's photo, through a temporary JPEG file.</summary>
    Private Sub btnSalvar_Click(sender As Object, e As EventArgs) Handles btnSalvar.Click
        ' A frame frozen by btnParar takes precedence over the live image.
        Dim foto As Image = IIf(fotoCongelada IsNot Nothing, fotoCongelada, picCaptura.Image)
        If foto Is Nothing Then Exit Sub
        ' A GUID name in the temp folder keeps captures from overwriting one another; GravaFoto
        ' later reads the bytes from this file.
        Dim arquivo As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".jpg")
        foto.Save(arquivo, System.Drawing.Imaging.ImageFormat.Jpeg)
        ' The picture is set before the path, so the TextChanged handler finds an image and does
        ' not reopen the file, yet still flags the photo.
        picFoto01.Image = CType(foto.Clone(), Bitmap)
        txtFoto01.Text = arquivo
        ' Stopping refreezes the current frame into fotoCongelada, so it is cleared afterwards and
        ' the next save starts from the live image.
        btnParar_Click(sender, e)
        fotoCongelada = Nothing
    End Sub

    Private Sub mskcep_LostFocus(sender As Object, e As EventArgs) Handles mskcep.LostFocus
        If mskcep.Text <> vCepAtual Then ceprepublica()
    End Sub

    Private Sub cbouf_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbouf.SelectedIndexChanged
        If cbouf.Text.Trim = "" Then Exit Sub
        ' The city list is refilled with tbmunicipio rows whose siglauf equals the chosen state.
        EncheComboCondicao(cbocodmunibge, "tbmunicipio", "descricao", 0, 2, "siglauf", "=", cbouf.Text)
    End Sub

    Private Sub cbocodmunibge_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbocodmunibge.SelectedIndexChanged
        If cbocodmunibge.Text.Trim = "" Then Exit Sub
        Dim mun As New clnMunicipio
        ' The IBGE code is looked up by city name within the chosen UF; with no match the label
        ' keeps its previous value.
        mun.buscarMunicipio("descricao", cbocodmunibge.Text, cbouf.Text)
        If mun.NumRegistros > 0 Then lblcodmunibge.Text = mun.codmunibge
    End Sub

    Private Sub cboidconvenio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidconvenio.SelectedIndexChanged
        If cboidconvenio.Text.Trim = "" Then Exit Sub
        ' PreencheCliente saves the id in this label, not the combo text.
        BuscaCodigoLabel(lblidconvenio, "tbconvenios", "nome", cboidconvenio.Text, "idconvenio", 0)
    End Sub

    Private Sub mskpeso_KeyUp(sender As Object, e As KeyEventArgs) Handles mskpeso.KeyUp
        If e.KeyCode = Keys.Tab Then Exit Sub
        ' The 3 matches the three decimals used when the weight is loaded.
        mskpeso.Text = FormataNum(mskpeso, 7, e, 3).ToString
    End Sub

    Private Sub mskaltura_KeyUp(sender As Object, e As KeyEventArgs) Handles mskaltura.KeyUp
        If e.KeyCode = Keys.Tab Then Exit Sub
        mskaltura.Text = FormataNum(mskaltura, 4, e, 2).ToString
    End Sub

    Private Sub Campo_GotFocus(sender As Object, e As EventArgs) Handles cbofatorrh.GotFocus, cbogruposanguineo.GotFocus, cboidconvenio.GotFocus, cborelacaoconvenio.GotFocus, mskaltura.GotFocus, mskdatacadastro.GotFocus, mskpeso.GotFocus, mskvalidadecartao.GotFocus, txtmatriculaconvenio.GotFocus, txtsenhaweb.GotFocus, txtCodigo.GotFocus
        ' sender is Object, so BackColor is reached by late binding, which compiles only with
        ' Option Strict off.
        sender.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campo_LostFocus(sender As Object, e As EventArgs) Handles cbofatorrh.LostFocus, cbogruposanguineo.LostFocus, cboidconvenio.LostFocus, cborelacaoconvenio.LostFocus, mskaltura.LostFocus, mskdatacadastro.LostFocus, mskpeso.LostFocus, mskvalidadecartao.LostFocus, txtmatriculaconvenio.LostFocus, txtsenhaweb.LostFocus
        sender.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>Designer events the program gives no work to.</summary>
    Private Sub SemTarefa(sender As Object, e As EventArgs) Handles mskvalidadecartao.MaskInputRejected
    End Sub
End Class
