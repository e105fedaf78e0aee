Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

#Region " Botões "

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a new order: the screen is cleared and the code shows "&lt;AUT&gt;" until it is saved.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        ' The permission check runs before limpaPedido, so a user without insert permission keeps
        ' whatever order is already on screen.
        If PodeIncluir("frmPedidos") = False Then
            MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        limpaPedido()
        ' "<AUT>" is not numeric. The save, item and print routines all use
        ' IsNumeric(txtCodigo.Text) to tell an unsaved order from a saved one, so the next
        ' cmdIncluir_Click inserts instead of updating.
        txtCodigo.Text = "<AUT>"
        ' The disabled box keeps the placeholder from being typed over. txtCodigo_LostFocus also
        ' loads an order only while the box is enabled.
        txtCodigo.Enabled = False
        dtpdata.Value = Date.Today
        mskhorario.Text = Format(Now, "HH:mm")
        dtpdataprevistaentreda.Value = Date.Today
        mskdatacoleta.Value = Date.Today
        ' The inclusion moment is stamped when the blank order is started, not when it is first
        ' saved.
        DataInclusao = Now
        checaEdicaovalores()
        cboidcliente.Focus()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        limpaPedido()
        ' Re-enabling the code box puts the screen back where a typed code loads an order when the
        ' box loses focus.
        txtCodigo.Enabled = True
        txtCodigo.Focus()
    End Sub

    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        ' The box is enabled before the search dialog opens. Afterwards, only a numeric code in
        ' txtCodigo triggers a load; otherwise the current screen is left as it was.
        txtCodigo.Enabled = True
        frmConsultaPedidos.Owner = Me
        frmConsultaPedidos.ShowDialog()
        If IsNumeric(txtCodigo.Text) Then mostraPedido()
    End Sub

    ''' <summary>
    ''' Saves the order: a new one ("&lt;AUT&gt;") is inserted and gets its code back; a loaded one is
    ''' updated. The medicines list is written again after either.
    ''' </summary>
    Private Sub cmdIncluir_Click(sender As Object, e As EventArgs) Handles cmdIncluir.Click
        ' Any non-numeric code, such as "<AUT>" or an empty box, counts as a new order. That
        ' decides both which permission is checked and whether the record is inserted or updated.
        Dim vNovo As Boolean = Not IsNumeric(txtCodigo.Text)
        If vNovo Then
            If PodeIncluir("frmPedidos") = False Then
                MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
                Exit Sub
            End If
        Else
            If PodeAlterar("frmPedidos") = False Then
                MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
                Exit Sub
            End If
        End If
        ' When critica returns True, the save stops before any screen value is read or any record
        ' is touched.
        If critica() Then Exit Sub

        Dim fPedido As New clnPedidos
        ' Val turns an empty or non-numeric id label into 0, so links that were never chosen are
        ' stored as 0 and raise no error.
        fPedido.idpostodecoleta = Val(lblidpostodecoleta.Text)
        fPedido.idcliente = Val(lblidcliente.Text)
        fPedido.data = dtpdata.Value.Date
        fPedido.horario = mskhorario.Text
        fPedido.idrequisitante = Val(lblidrequisitante.Text)
        fPedido.idinstituicao = Val(lblidinstituicao.Text)
        fPedido.idconvenio = Val(lblidconvenio.Text)
        fPedido.idconvenioplano = Val(lblidconvenioplano.Text)
        fPedido.idpedido_p = Val(lblidpedido_p.Text)
        fPedido.idusuario = varCodUsuario
        ' Val reads only a period as the decimal point and stops at any other character, so
        ' Val("12,50") alone would give 12. Each total is passed through FormatoDecimalSql before
        ' Val reads it.
        fPedido.totalchs = Val(FormatoDecimalSql(msktotalchs.Text))
        fPedido.totalreal = Val(FormatoDecimalSql(msktotalreal.Text))
        fPedido.qtdexames = Val(mskqtdexames.Text)
        fPedido.totaladicional = Val(FormatoDecimalSql(msktotaladicional.Text))
        fPedido.totaladiantamento = Val(FormatoDecimalSql(mskadiantamento.Text))
        fPedido.totaldesconto = Val(FormatoDecimalSql(msktotaldesconto.Text))
        fPedido.totalconvenio = Val(FormatoDecimalSql(msktotalconvenio.Text))
        fPedido.totaladicionalclie = Val(FormatoDecimalSql(msktotaladicionalclie.Text))
        fPedido.totaladicionalconv = Val(FormatoDecimalSql(msktotaladicionalconv.Text))
        fPedido.totaldescontoclie = Val(FormatoDecimalSql(msktotaldescontoclie.Text))
        fPedido.totaldescontoconv = Val(FormatoDecimalSql(msktotaldescontoconv.Text))
        fPedido.totalcliente = Val(FormatoDecimalSql(msktotalcliente.Text))
        fPedido.numeroguiaautorizacao = txtnumeroguiaautorizacao.Text
        ' The flag is stored as 1 or 0. mostraPedido treats any nonzero value as checked.
        fPedido.pacienteinternado = IIf(chkpacienteinternado.Checked, 1, 0)
        fPedido.numeroguiaprincipal = txtnumeroguiaprincipal.Text
        ' Optional dates are assigned only when the masked text parses as a date. Otherwise the
        ' property is left unassigned, and on load dataOuVazio shows a date in year 1900 or
        ' earlier as an empty box.
        If IsDate(mskdataautorizacao.Text) Then fPedido.dataautorizacao = CDate(mskdataautorizacao.Text)
        fPedido.horaautorizacao = mskhoraautorizacao.Text
        fPedido.previstaentrega = dtpdataprevistaentreda.Value.Date
        fPedido.horarioentrega = mskhorarioentrega.Text
        fPedido.senhautorizacao = txtsenhautorizacao.Text
        If IsDate(mskvalidadesenha.Text) Then fPedido.validadesenha = CDate(mskvalidadesenha.Text)
        If IsDate(mskdum.Text) Then fPedido.dum = CDate(mskdum.Text)
        If IsDate(mskdataemissaoguia.Text) Then fPedido.dataemissaoguia = CDate(mskdataemissaoguia.Text)
        fPedido.caratersolicitacao = cbocaratersolicitacao.Text
        fPedido.cid10 = txtcid10.Text
        ' These codes are read from the combo text with Val. A text of "3" gives 3, and an empty
        ' combo gives 0.
        fPedido.tipoatendimento = Val(cbotipoatendimento.Text)
        fPedido.nivelprioridade = Val(cbonivelprioridade.Text)
        fPedido.indicacaoacidente = Val(cboindicacaoacidente.Text)
        fPedido.tipodesaida = Val(cbotipodesaida.Text)
        fPedido.tipodedoenca = cbotipodedoenca.Text
        fPedido.tempodedoenca = Val(msktempodedoenca.Text)
        fPedido.undtempodoenca = txtundtempodoenca.Text
        fPedido.indicacaoclinica = txtindicacaoclinica.Text
        fPedido.observacoes = txtobservacoes.Text
        fPedido.numeroquarto = txtnumeroquarto.Text
        fPedido.protocolo = txtprotocolo.Text
        fPedido.localizacaopaciente = cbolocalizacaopaciente.Text
        ' The age text comes from lblIdade, which buscacliente fills from the client record.
        fPedido.idadestr = lblIdade.Text

        Try
            ' Gravar inserts the order, and BuscarCod is read right after to put the new code on
            ' screen. From then on txtCodigo is numeric, so later saves take the Editar path.
            If vNovo Then
                fPedido.Gravar()
                txtCodigo.Text = fPedido.BuscarCod()
            Else
                ' The update path needs the code of the order being edited, taken from the box.
                fPedido.idpedido = CInt(txtCodigo.Text)
                fPedido.Editar()
            End If
        Catch ex As Exception
            MsgBox("Erro gravando o pedido: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Me.Text)
            ' On failure the method leaves before the medicines and the log are written, and
            ' txtCodigo keeps its previous text; for a new order that is still "<AUT>".
            Exit Sub
        End Try
        txtCodigo.Enabled = False

        ' Medicines are written only after a successful save, when txtCodigo holds the order code
        ' that gravaMedicamentos converts with CInt.
        gravaMedicamentos()

        ' The log receives the snapshot taken when the order was loaded and the one taken now. The
        ' current snapshot then becomes the baseline for the next save.
        vdadosatuais = dadosatuais(GroupBox1)
        ' Operation code 2 is logged for an insert and 3 for an update. cmdExcluir_Click logs 4
        ' and Button7_Click logs 5.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, IIf(vNovo, 2, 3), "", CInt(txtCodigo.Text), vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        vdadosoriginais = vdadosatuais
        ' The remembered convenio and plan are moved to the values just saved, the same fields
        ' mostraPedido sets when it loads an order.
        vIdConvenioOriginal = Val(lblidconvenio.Text)
        vIdPlanoIoriginal = Val(lblidconvenioplano.Text)
    End Sub

    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        ' Only a saved order can be altered. The shared save routine then takes its update path
        ' and checks the alter permission.
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        cmdIncluir_Click(sender, e)
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If PodeExcluir("frmPedidos") = False Then
            MsgBox("Você não tem alçada para excluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        ' Nothing is deleted unless the user answers Yes.
        If MsgBox("Confirma a exclusão do pedido " & txtCodigo.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Try
            ' Deletion runs in order: each grid item with its layout records through
            ' excluiPedidoExame, then the medicines, then the order itself. An exception stops the
            ' sequence at that step and skips both the log and the screen reset.
            For Each r As DataGridViewRow In Dgv2.Rows
                excluiPedidoExame(CInt(r.Cells("idpedidoexame").Value))
            Next
            Dim fMed As New clnPedidosmedicamento
            fMed.ExcluirPedido(CInt(txtCodigo.Text))
            Dim fPedido As New clnPedidos
            fPedido.idpedido = CInt(txtCodigo.Text)
            fPedido.Excluir()
        Catch ex As Exception
            MsgBox("Erro excluindo o pedido: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        ' The delete is logged as operation 4 with the snapshots currently held, before
        ' cmdCancelar_Click clears them.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 4, "", CInt(txtCodigo.Text), vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        ' Clearing through cmdCancelar_Click empties the screen and reopens the code box for the
        ' next order.
        cmdCancelar_Click(sender, e)
    End Sub

    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        ' Only a saved order is printed. Its code is passed in the print form's lblidpedidoexame
        ' label, together with the client id and the printer choice.
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        frmImpPedido.Owner = Me
        frmImpPedido.lblidpedidoexame.Text = txtCodigo.Text
        frmImpPedido.lblidcliente.Text = lblidcliente.Text
        frmImpPedido.chkImpressora.Checked = chkImpressora.Checked
        frmImpPedido.ShowDialog()
        ' Owner is cleared once the modal print dialog returns.
        frmImpPedido.Owner = Nothing
    End Sub

    ''' <summary>
    ''' Adds the exam in cboidexame with its material to the order. A new order is saved first, so
    ''' the item has an order to belong to. The price comes from the convenio's table and the item
    ''' gets the layout (leiaute) available for its exam and material.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' Both the exam and the material must resolve to numeric ids in their labels. Text typed
        ' into the combos alone is not enough.
        If Not IsNumeric(lblidexame.Text) Then
            MsgBox("Selecione um Exame válido!", MsgBoxStyle.Information, Me.Text)
            cboidexame.Focus()
            Exit Sub
        End If
        If Not IsNumeric(lblidmaterial.Text) Then
            MsgBox("Selecione o material biológico", MsgBoxStyle.Information, Me.Text)
            cboidmaterial.Focus()
            Exit Sub
        End If
        ' An unsaved order is saved first through cmdIncluir_Click. If that save is refused or
        ' fails, txtCodigo stays non-numeric and no item is added.
        If Not IsNumeric(txtCodigo.Text) Then
            cmdIncluir_Click(sender, e)
            If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        End If

        Dim fLeiaute As New clnExameslaudos
        ' A returned 0 means no layout exists for this exam and material, and nothing is written.
        Dim vIdExameLaudo As Integer = fLeiaute.RetornaLeiautesDisponivel(CInt(lblidexame.Text), lblidmaterial.Text)
        If vIdExameLaudo = 0 Then
            MsgBox("Não existem leiautes cadastrados para este exame e material", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If

        ' The existing item is looked up by order and exam only, not by material. Adding the same
        ' exam again, even with another material, therefore updates that item instead of creating
        ' a second one.
        Dim fItem As New clnPedidosexames
        fItem.BuscarExame(txtCodigo.Text, lblidexame.Text)
        Dim vExisteItem As Boolean = fItem.NumRegistros > 0
        Dim vIdItem As Integer = fItem.idpedidoexame

        Dim vConv As Integer = Val(lblidconvenio.Text)
        Dim vPlano As Integer = Val(lblidconvenioplano.Text)
        ' A fresh object is used for the save so that nothing from the lookup carries over. Only
        ' the found id is kept, in vIdItem.
        fItem = New clnPedidosexames
        fItem.idpedido = CInt(txtCodigo.Text)
        fItem.idexame = CInt(lblidexame.Text)
        fItem.idpostodecoleta = Val(lblidpostodecoleta.Text)
        fItem.idmaterial = CInt(lblidmaterial.Text)
        fItem.datacoleta = mskdatacoleta.Value.Date
        fItem.horariocoleta = mskhorariocoleta.Text
        fItem.areacoleta = ""
        fItem.materialpendente = IIf(chkmaterialpendente.Checked, 1, 0)
        fItem.dataprevistaentreda = dtpdataprevistaentreda.Value.Date
        ' PrecoDoExame is called with kinds 1, 2 and 3, filling the amount to charge, the real
        ' value and the CH quantity for the order's convenio and plan.
        fItem.valoracobrar = fItem.PrecoDoExame(fItem.idexame, vConv, vPlano, 1)
        fItem.valorreal = fItem.PrecoDoExame(fItem.idexame, vConv, vPlano, 2)
        fItem.qtdch = fItem.PrecoDoExame(fItem.idexame, vConv, vPlano, 3)
        Dim fPlano As New clnConvenioplanos
        fPlano.Buscar("idconvenioplano", vPlano)
        fItem.percentualpagoconvenio = fPlano.percentualpagoconvenio
        ' The client pays whatever the plan does not cover. For example, a charge of 100 with 80
        ' percent paid by the convenio gives 100 - 80 = 20 for the client.
        fItem.valoracobrarcliente = fItem.valoracobrar - (fItem.valoracobrar * fItem.percentualpagoconvenio / 100)
        fItem.idfuncionariocoleta = Val(lblidfuncionariocoleta.Text)
        fItem.idusuarioinfocoleta = varCodUsuario
        fItem.senhaautorizacaoconvenio = ""
        Try
            ' An existing item is only re-priced and updated, and its layout record is left as it
            ' was. Only a newly inserted item gets a layout record.
            If vExisteItem Then
                fItem.idpedidoexame = vIdItem
                fItem.Editar()
            Else
                fItem.Gravar()
                ' The item is read back to learn the id that Gravar assigned, because the layout
                ' record needs it.
                fItem.BuscarExame(txtCodigo.Text, lblidexame.Text)
                Dim fLaudo As New clnPedidosexameslaudos
                fLaudo.idpedidoexame = fItem.idpedidoexame
                fLaudo.Idexamelaudo = vIdExameLaudo
                fLaudo.GravarBasico()
            End If
        Catch ex As Exception
            MsgBox("Erro gravando o exame do pedido: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try

        ' The grid is reloaded, the totals are recalculated and then written to the order, in that
        ' order, so gravaTotais saves the freshly computed values. btnRemover_Click and
        ' btmGrupoExames_Click use the same sequence.
        carregaGridExames()
        calculaValores()
        gravaTotais()
        limpaexames()
        cboidexame.Focus()
    End Sub

    Private Sub btnRemover_Click(sender As Object, e As EventArgs) Handles btnRemover.Click
        ' limpaexames empties lblidpedidoexame and disables this button, so removal needs an item
        ' chosen again after each add or remove.
        If Not IsNumeric(lblidpedidoexame.Text) Then Exit Sub
        If MsgBox("Confirma a exclusão do exame " & cboidexame.Text & " deste pedido?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Try
            ' excluiPedidoExame deletes the item's layout records before the item. Any exception
            ' it raises is caught here and shown.
            excluiPedidoExame(CInt(lblidpedidoexame.Text))
        Catch ex As Exception
            MsgBox("Erro excluindo o exame do pedido: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        carregaGridExames()
        calculaValores()
        gravaTotais()
        limpaexames()
    End Sub

    Private Sub btmGrupoExames_Click(sender As Object, e As EventArgs) Handles btmGrupoExames.Click
        ' Like adding a single exam, a group needs a saved order, so an unsaved one is saved first
        ' and the step stops if that fails.
        If Not IsNumeric(txtCodigo.Text) Then
            cmdIncluir_Click(sender, e)
            If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        End If
        frmConsultaGrupoExames.Owner = Me
        ' Whatever the group dialog adds is picked up afterwards by reloading the grid and
        ' recalculating and saving the totals.
        frmConsultaGrupoExames.ShowDialog()
        carregaGridExames()
        calculaValores()
        gravaTotais()
    End Sub

    Private Sub btnlog_Click(sender As Object, e As EventArgs) Handles btnlog.Click
        frmConsultaLog.Owner = Me
        ' The log dialog receives this form's name in its Tag.
        frmConsultaLog.Tag = Me.Name
        frmConsultaLog.ShowDialog()
    End Sub

    Private Sub cmdReceber_Click(sender As Object, e As EventArgs) Handles cmdReceber.Click
        ' Only a saved order opens the cash movement form. It is shown non-modally as a child of
        ' the main MDI window.
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        frmcaixamovimento.MdiParent = mdiMenuPrinJalnenex
        frmcaixamovimento.Show()
    End Sub

    ''' <summary>
    ''' Moves a saved order to the collection point now chosen in cboidpostodecoleta.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Or evaluates both sides, and both the order code and the collection point id must be
        ' numeric.
        If Not IsNumeric(txtCodigo.Text) Or Not IsNumeric(lblidpostodecoleta.Text) Then Exit Sub
        If PodeAlterar("frmPedidos") = False Then
            MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
            Exit Sub
        End If
        Dim fPedido As New clnPedidos
        fPedido.idpedido = CInt(txtCodigo.Text)
        fPedido.idpostodecoleta = CInt(lblidpostodecoleta.Text)
        fPedido.EditarPosto()
        ' The change is logged as operation 5 with the new point's description in the message.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 5, "Posto de coleta do pedido alterado para " & cboidpostodecoleta.Text, txtCodigo.Text, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
    End Sub

    Private Sub btnSMS_Click(sender As Object, e As EventArgs) Handles btnSMS.Click
        frmEnvioSMS.MdiParent = mdiMenuPrinJalnenex
        frmEnvioSMS.Show()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If cboidmedicamento.Text.Trim = "" Then Exit Sub
        ' A name already in the list is not added twice. The list reaches the database only when
        ' the order is saved, through gravaMedicamentos.
        If Not lstmedicamentos.Items.Contains(cboidmedicamento.Text) Then lstmedicamentos.Items.Add(cboidmedicamento.Text)
        cboidmedicamento.Text = ""
    End Sub

    Private Sub cmdRemove_Click(sender As Object, e As EventArgs) Handles cmdRemove.Click
        ' Removal changes only the screen list until the next save rewrites the order's medicines.
        If lstmedicamentos.SelectedIndex >= 0 Then lstmedicamentos.Items.RemoveAt(lstmedicamentos.SelectedIndex)
    End Sub

    Private Sub cboletra_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboletra.SelectedIndexChanged
        ' Choosing a letter refills the medicine combo with descriptions matching the LIKE pattern
        ' letter plus "%", for example "A%".
        EncheComboCondicao(cboidmedicamento, "tbmedicamentos", "descricao", 0, 1, "descricao", "like", cboletra.Text & "%")
    End Sub

#End Region

#Region " Pedido "

    ''' <summary>
    ''' Loads the order whose code is in txtCodigo, with its items and medicines.
    ''' </summary>
    Private Sub mostraPedido()
        Dim fPedido As New clnPedidos
        ' CInt needs a numeric code here. Both callers, cmdPesquisar_Click and
        ' txtCodigo_LostFocus, check IsNumeric before calling.
        fPedido.Buscar("idpedido", CInt(txtCodigo.Text))
        If fPedido.NumRegistros = 0 Then
            ' An unknown code is cleared and the box is reopened so another code can be tried.
            MsgBox("Pedido não cadastrado", MsgBoxStyle.Information, Me.Text)
            txtCodigo.Text = ""
            txtCodigo.Enabled = True
            Exit Sub
        End If
        ' The disabled box marks a loaded order and keeps txtCodigo_LostFocus from loading it
        ' again.
        txtCodigo.Enabled = False
        lblidpostodecoleta.Text = fPedido.idpostodecoleta
        BuscaDescricao(cboidpostodecoleta, "tbpostosdecoleta", "idpostodecoleta", fPedido.idpostodecoleta, "descricao")
        lblidpedido_p.Text = fPedido.idpedido_p
        dtpdata.Value = fPedido.data
        mskhorario.Text = fPedido.horario
        lblidcliente.Text = fPedido.idcliente
        ' Because txtCodigo is numeric at this point, buscacliente does not replace the convenio
        ' with the client's own, so the order's saved convenio stays.
        buscacliente()
        lblidrequisitante.Text = fPedido.idrequisitante
        BuscaDescricao(cboidrequisitante, "tbrequisitantes", "idrequisitante", fPedido.idrequisitante, "nome")
        lblidinstituicao.Text = fPedido.idinstituicao
        BuscaDescricao(cboidinstituicao, "tbinstituicoes", "idinstituicao", fPedido.idinstituicao, "razaosocial")
        ' Setting lblidconvenio fires lblidconvenio_TextChanged, which rebuilds the plan list.
        ' That is why the plan id and plan combo are set only after it.
        lblidconvenio.Text = fPedido.idconvenio
        BuscaDescricao(cboidconvenio, "tbconvenios", "idconvenio", fPedido.idconvenio, "nome")
        lblidconvenioplano.Text = fPedido.idconvenioplano
        BuscaDescricao(cboidconvenioplano, "tbconvenioplanos", "idconvenioplano", fPedido.idconvenioplano, "descricao")
        ' The convenio and plan as loaded are remembered separately from the labels, which the
        ' user may change afterwards.
        vIdConvenioOriginal = fPedido.idconvenio
        vIdPlanoIoriginal = fPedido.idconvenioplano
        lblidusuario.Text = fPedido.idusuario
        msktotaladicional.Text = FormatNumber(fPedido.totaladicional, 2)
        msktotaldesconto.Text = FormatNumber(fPedido.totaldesconto, 2)
        txtnumeroguiaautorizacao.Text = fPedido.numeroguiaautorizacao
        chkpacienteinternado.Checked = fPedido.pacienteinternado <> 0
        txtnumeroguiaprincipal.Text = fPedido.numeroguiaprincipal
        mskdataautorizacao.Text = dataOuVazio(fPedido.dataautorizacao)
        mskhoraautorizacao.Text = fPedido.horaautorizacao
        ' A delivery date in year 1900 or earlier counts as unset, and the picker keeps its
        ' current value.
        If fPedido.previstaentrega.Year > 1900 Then dtpdataprevistaentreda.Value = fPedido.previstaentrega
        mskhorarioentrega.Text = fPedido.horarioentrega
        txtsenhautorizacao.Text = fPedido.senhautorizacao
        mskvalidadesenha.Text = dataOuVazio(fPedido.validadesenha)
        mskdum.Text = dataOuVazio(fPedido.dum)
        mskdataemissaoguia.Text = dataOuVazio(fPedido.dataemissaoguia)
        cbocaratersolicitacao.Text = fPedido.caratersolicitacao
        txtcid10.Text = fPedido.cid10
        cbotipoatendimento.Text = fPedido.tipoatendimento
        cbonivelprioridade.Text = fPedido.nivelprioridade
        cboindicacaoacidente.Text = fPedido.indicacaoacidente
        cbotipodesaida.Text = fPedido.tipodesaida
        cbotipodedoenca.Text = fPedido.tipodedoenca
        msktempodedoenca.Text = fPedido.tempodedoenca
        txtundtempodoenca.Text = fPedido.undtempodoenca
        txtindicacaoclinica.Text = fPedido.indicacaoclinica
        txtobservacoes.Text = fPedido.observacoes
        txtnumeroquarto.Text = fPedido.numeroquarto
        txtprotocolo.Text = fPedido.protocolo
        cbolocalizacaopaciente.Text = fPedido.localizacaopaciente

        ' The medicines list is rebuilt from the stored rows, one entry per row's medicamento
        ' value.
        Dim fMed As New clnPedidosmedicamento
        Dim ds As DataSet = fMed.Pesquisar("idpedido", "=", txtCodigo.Text, "System.Integer")
        lstmedicamentos.Items.Clear()
        For Each r As DataRow In ds.Tables(0).Rows
            lstmedicamentos.Items.Add(r("medicamento").ToString)
        Next

        checaEdicaovalores()
        carregaGridExames()
        calculaValores()
        ' The baseline snapshot for the log is taken last, after every field above has been set.
        vdadosoriginais = dadosatuais(GroupBox1)
    End Sub

    Private Function dataOuVazio(pData As Date) As String
        ' A date in year 1900 or earlier is treated as unset and shown as an empty string. Any
        ' later date gives its short date text in the current culture.
        If pData.Year <= 1900 Then Return ""
        Return pData.ToShortDateString
    End Function

    ''' <summary>
    ''' Loads the client whose id is in lblidcliente, or, without an id, the one named in
    ''' cboidcliente.
    ''' </summary>
    Private Sub buscacliente()
        Dim fCliente As New clnClientes
        ' A numeric id label takes priority over the name. The client combo handlers clear the
        ' label first to force a search by name.
        If IsNumeric(lblidcliente.Text) Then
            fCliente.Buscar("idcliente", CInt(lblidcliente.Text))
        ElseIf cboidcliente.Text.Trim <> "" Then
            fCliente.Buscar("nome", cboidcliente.Text)
        Else
            Exit Sub
        End If
        ' With no match, the id, name, age and sex labels are cleared. cboidcliente_LostFocus uses
        ' the empty id to warn the user.
        If fCliente.NumRegistros = 0 Then
            lblidcliente.Text = ""
            lblNomeCliente.Text = ""
            lblIdade.Text = ""
            lblSexo.Text = ""
            Exit Sub
        End If
        lblidcliente.Text = fCliente.idcliente
        cboidcliente.Text = fCliente.nome
        lblNomeCliente.Text = fCliente.nome
        lblIdade.Text = fCliente.idadestr
        lblSexo.Text = fCliente.sexostr
        vvet = fCliente.vet <> 0
        ' A new order takes the client's own convenio.
        If Not IsNumeric(txtCodigo.Text) And fCliente.idconvenio > 0 Then
            ' The convenio id label is set only when BuscaDescricao returns True, and setting it
            ' fires lblidconvenio_TextChanged.
            If BuscaDescricao(cboidconvenio, "tbconvenios", "idconvenio", fCliente.idconvenio, "nome") Then
                lblidconvenio.Text = fCliente.idconvenio
            End If
        End If
    End Sub

    Private Sub limpaPedido()
        For Each c As Control In New Control() {lblidpostodecoleta, lblidcliente, lblidrequisitante, lblidinstituicao,
                                                 lblidconvenio, lblidconvenioplano, lblidusuario, lblidpedido_p,
                                                 lblNomeCliente, lblIdade, lblSexo, cboidpostodecoleta, cboidcliente,
                                                 cboidrequisitante, cboidinstituicao, cboidconvenio, cboidconvenioplano,
                                                 mskhorario, mskhorarioentrega, mskdum, txtprotocolo, cbonivelprioridade,
                                                 txtnumeroguiaprincipal, txtnumeroguiaautorizacao, mskdataemissaoguia,
                                                 mskdataautorizacao, mskhoraautorizacao, txtsenhautorizacao, mskvalidadesenha,
                                                 cbotipoatendimento, cboindicacaoacidente, cbocaratersolicitacao, txtcid10,
                                                 cbotipodedoenca, cbotipodesaida, msktempodedoenca, txtundtempodoenca,
                                                 txtindicacaoclinica, txtobservacoes, txtnumeroquarto, cbolocalizacaopaciente,
                                                 lblqtdexames, lblrealizadosmes}
            ' Combos lose their selection before their text is blanked.
            If TypeOf c Is ComboBox Then CType(c, ComboBox).SelectedIndex = -1
            c.Text = ""
        Next
        chkpacienteinternado.Checked = False
        lstmedicamentos.Items.Clear()
        For Each m As MaskedTextBox In New MaskedTextBox() {msktotalchs, msktotalreal, msktotaladicional, msktotaldesconto,
                                                             msktotalconvenio, msktotalcliente, mskadiantamento, mskqtdexames,
                                                             msktotaladicionalclie, msktotaladicionalconv, msktotaldescontoclie, msktotaldescontoconv}
            m.Text = ""
        Next
        txtCodigo.Text = ""
        ' limpaexames also resets the item fields. Then the grid rows go, and both log snapshots
        ' are dropped, so the next log entry for a new order has no original data.
        limpaexames()
        Dgv2.Rows.Clear()
        vdadosoriginais = Nothing
        vdadosatuais = Nothing
    End Sub

    Private Sub limpaexames()
        cboidexame.SelectedIndex = -1
        cboidexame.Text = ""
        lblidexame.Text = ""
        cboidmaterial.Items.Clear()
        cboidmaterial.Text = ""
        lblidmaterial.Text = ""
        lblidpedidoexame.Text = ""
        lblidfuncionariocoleta.Text = ""
        chkmaterialpendente.Checked = False
        ' The collection time defaults to the current time, as hours and minutes.
        mskhorariocoleta.Text = Format(Now, "HH:mm")
        btnRemover.Enabled = False
    End Sub

    Private Sub excluiPedidoExame(pIdPedidoExame As Integer)
        ' Each layout record of the item is deleted through its own object before the item itself.
        ' Exceptions are not caught here; the callers catch them.
        Dim fLaudo As New clnPedidosexameslaudos
        Dim ds As DataSet = fLaudo.Pesquisar("idpedidoexame", "=", CStr(pIdPedidoExame))
        For Each r As DataRow In ds.Tables(0).Rows
            fLaudo = New clnPedidosexameslaudos
            fLaudo.idpedidoexamelaudo = r("idpedidoexamelaudo")
            fLaudo.Excluir()
        Next
        Dim fItem As New clnPedidosexames
        fItem.idpedidoexame = pIdPedidoExame
        fItem.Excluir()
    End Sub

    Private Sub gravaMedicamentos()
        Dim fMed As New clnPedidosmedicamento
        ' Medicines are replaced, not merged: every row of the order is deleted and each list
        ' entry is written again. An empty list leaves the order with none.
        fMed.ExcluirPedido(CInt(txtCodigo.Text))
        For Each vMed As String In lstmedicamentos.Items
            fMed = New clnPedidosmedicamento
            fMed.idpedido = CInt(txtCodigo.Text)
            fMed.medicamento = vMed
            fMed.Gravar()
        Next
    End Sub

    ''' <summary>
    ''' Writes the totals on screen to the saved order.
    ''' </summary>
    Private Sub gravaTotais()
        ' Unsaved orders are skipped. Only the order id and the totals are set on this object
        ' before EditarValores.
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim fPedido As New clnPedidos
        fPedido.idpedido = CInt(txtCodigo.Text)
        fPedido.totalchs = Val(FormatoDecimalSql(msktotalchs.Text))
        fPedido.totalreal = Val(FormatoDecimalSql(msktotalreal.Text))
        fPedido.qtdexames = Val(mskqtdexames.Text)
        fPedido.totaladicional = Val(FormatoDecimalSql(msktotaladicional.Text))
        fPedido.totaladiantamento = Val(FormatoDecimalSql(mskadiantamento.Text))
        fPedido.totaldesconto = Val(FormatoDecimalSql(msktotaldesconto.Text))
        fPedido.totalconvenio = Val(FormatoDecimalSql(msktotalconvenio.Text))
        fPedido.totaladicionalclie = Val(FormatoDecimalSql(msktotaladicionalclie.Text))
        fPedido.totaladicionalconv = Val(FormatoDecimalSql(msktotaladicionalconv.Text))
        fPedido.totaldescontoclie = Val(FormatoDecimalSql(msktotaldescontoclie.Text))
        fPedido.totaldescontoconv = Val(FormatoDecimalSql(msktotaldescontoconv.Text))
        fPedido.totalcliente = Val(FormatoDecimalSql(msktotalcliente.Text))
        fPedido.EditarValores()
    End Sub

    ''' <summary>
    ''' Without a saved order there are no items yet, so the totals come from the grid lines.
    ''' </summary>
    Private Sub atualizaValores()
        Dim vreal, vch, vcobrar As Decimal
        ' The valor, ch and acobrar columns are summed over every grid row. The row count becomes
        ' the exam quantity, and the acobrar sum goes to msktotalcliente.
        For Each r As DataGridViewRow In Dgv2.Rows
            vreal += Val(FormatoDecimalSql(r.Cells("valor").Value))
            vch += Val(FormatoDecimalSql(r.Cells("ch").Value))
            vcobrar += Val(FormatoDecimalSql(r.Cells("acobrar").Value))
        Next
        mskqtdexames.Text = Dgv2.Rows.Count
        msktotalreal.Text = FormatNumber(vreal, 2)
        msktotalchs.Text = FormatNumber(vch, 2)
        msktotalcliente.Text = FormatNumber(vcobrar, 2)
    End Sub

    Private Function lancadoCaixa() As Double
        ' An unsaved order cannot have payments, so 0 is returned without a query.
        If Not IsNumeric(txtCodigo.Text) Then Return 0
        Dim crec As New clnCaixamovimento
        Return crec.TotalPago(txtCodigo.Text)
    End Function

    ''' <summary>
    ''' True when the cash register of the collection point is open on that date.
    ''' </summary>
    Private Function cxAberto(pData As String, pIdPosto As Integer, pAvisar As Boolean) As Boolean
        Dim fCaixa As New clnCaixaAbertura
        ' The result comes from CaixaAberto. The warning appears only when pAvisar is True and the
        ' register is closed.
        cxAberto = fCaixa.CaixaAberto(pData, pIdPosto)
        If Not cxAberto And pAvisar Then
            MsgBox("O caixa deste posto de coleta está fechado nesta data", MsgBoxStyle.Information, Me.Text)
        End If
    End Function

    ''' <summary>
    ''' Shows how many exams the convenio allows a month and how many it has had, and warns when
    ''' the limit is reached.
    ''' </summary>
    Private Sub checaQtdExamesConv()
        If Not IsNumeric(lblidconvenio.Text) Then Exit Sub
        Dim fConv As New clnConvenios
        fConv.Buscar("idconvenio", CInt(lblidconvenio.Text))
        If fConv.NumRegistros = 0 Then Exit Sub
        lblqtdexames.Text = fConv.qtdexamesmes
        lblrealizadosmes.Text = fConv.realizadosmes
        ' A monthly limit of 0 means no limit and no warning. With a limit of 30, 30 exams done
        ' warns and 29 does not.
        If fConv.qtdexamesmes > 0 And fConv.realizadosmes >= fConv.qtdexamesmes Then
            MsgBox("O convênio atingiu a quantidade de exames do mês", MsgBoxStyle.Information, Me.Text)
        End If
    End Sub

#End Region

#Region " Campos "

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtCodigo.BackColor = vCorPadraoCampo
        ' The order loads only while the box is enabled, so leaving the code box of a loaded or
        ' new order does not reload it.
        If IsNumeric(txtCodigo.Text) And txtCodigo.Enabled Then mostraPedido()
    End Sub

    Private Sub frmPedidos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtCodigo.Focus()
    End Sub

    Private Sub Dgv2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv2.CellClick
        ' Clicks on the header row, index -1, are ignored.
        If e.RowIndex >= 0 Then mostraItem(e.RowIndex)
    End Sub

    Private Sub Dgv2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv2.CellContentClick
        ' A check box cell commits at once so CellEndEdit saves it.
        If e.RowIndex >= 0 AndAlso Dgv2.Columns(e.ColumnIndex).Name = "enviaremail" Then Dgv2.CommitEdit(DataGridViewDataErrorContexts.Commit)
    End Sub

    Private Sub cboidcliente_LostFocus(sender As Object, e As EventArgs) Handles cboidcliente.LostFocus
        cboidcliente.BackColor = vCorPadraoCampo
        If cboidcliente.Text.Trim = "" Then Exit Sub
        ' When the typed name already matches the loaded client, no search runs.
        If lblNomeCliente.Text = cboidcliente.Text Then Exit Sub
        ' Clearing the id forces buscacliente to search by the typed name.
        lblidcliente.Text = ""
        buscacliente()
        If Not IsNumeric(lblidcliente.Text) Then
            MsgBox("Cliente não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidcliente.Text = ""
        End If
    End Sub

    Private Sub cboidcliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidcliente.SelectedIndexChanged
        If cboidcliente.Text.Trim = "" Then Exit Sub
        ' The id is cleared for the same reason as on losing focus, so the selected name is the
        ' one searched.
        lblidcliente.Text = ""
        buscacliente()
    End Sub

    Private Sub cboidpostodecoleta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidpostodecoleta.SelectedIndexChanged
        If cboidpostodecoleta.Text.Trim = "" Then Exit Sub
        ' checaEdicaovalores runs only when the chosen description resolves to a collection point
        ' id.
        If BuscaDescricao(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta") Then checaEdicaovalores()
    End Sub

    Private Sub cboidpostodecoleta_LostFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.LostFocus
        cboidpostodecoleta.BackColor = vCorPadraoCampo
        If cboidpostodecoleta.Text.Trim = "" Then Exit Sub
        ' A description that matches no collection point clears both the combo and its id.
        If BuscaDescricao(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta") = False Then
            MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidpostodecoleta.Text = ""
            lblidpostodecoleta.Text = ""
        End If
    End Sub

    Private Sub cboidrequisitante_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidrequisitante.SelectedIndexChanged
        If cboidrequisitante.Text.Trim = "" Then Exit Sub
        ' The requisitante id label is filled from the chosen name when it matches.
        BuscaDescricao(lblidrequisitante, "tbrequisitantes", "nome", cboidrequisitante.Text, "idrequisitante")
    End Sub

    Private Sub cboidrequisitante_LostFocus(sender As Object, e As EventArgs) Handles cboidrequisitante.LostFocus
        cboidrequisitante.BackColor = vCorPadraoCampo
        If cboidrequisitante.Text.Trim = "" Then Exit Sub
        ' A name that matches no requisitante clears both the combo and its id.
        If BuscaDescricao(lblidrequisitante, "tbrequisitantes", "nome", cboidrequisitante.Text, "idrequisitante") = False Then
            MsgBox("Requisitante não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidrequisitante.Text = ""
            lblidrequisitante.Text = ""
        End If
    End Sub

    Private Sub cboidinstituicao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidinstituicao.SelectedIndexChanged
        If cboidinstituicao.Text.Trim = "" Then Exit Sub
        BuscaDescricao(lblidinstituicao, "tbinstituicoes", "razaosocial", cboidinstituicao.Text, "idinstituicao")
    End Sub

    Private Sub cboidinstituicao_LostFocus(sender As Object, e As EventArgs) Handles cboidinstituicao.LostFocus
        cboidinstituicao.BackColor = vCorPadraoCampo
        ' Unlike the other lookups, an empty institution text also clears its id, so the link can
        ' be removed from the order.
        If cboidinstituicao.Text.Trim = "" Then
            lblidinstituicao.Text = ""
            Exit Sub
        End If
        If BuscaDescricao(lblidinstituicao, "tbinstituicoes", "razaosocial", cboidinstituicao.Text, "idinstituicao") = False Then
            MsgBox("Instituição não cadastrada", MsgBoxStyle.Information, Me.Text)
            cboidinstituicao.Text = ""
            lblidinstituicao.Text = ""
        End If
    End Sub

    Private Sub cboidconvenio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidconvenio.SelectedIndexChanged
        If cboidconvenio.Text.Trim = "" Then Exit Sub
        ' The convenio id label is filled from the chosen name, which in turn fires
        ' lblidconvenio_TextChanged.
        BuscaDescricao(lblidconvenio, "tbconvenios", "nome", cboidconvenio.Text, "idconvenio")
    End Sub

    Private Sub cboidconvenio_LostFocus(sender As Object, e As EventArgs) Handles cboidconvenio.LostFocus
        cboidconvenio.BackColor = vCorPadraoCampo
        If cboidconvenio.Text.Trim = "" Then Exit Sub
        ' A name that matches no convenio clears the combo and its id.
        If BuscaDescricao(lblidconvenio, "tbconvenios", "nome", cboidconvenio.Text, "idconvenio") = False Then
            MsgBox("Convênio não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidconvenio.Text = ""
            lblidconvenio.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' A new convenio fills the plan list with its own plans and sets whether its orders ask for
    ''' an authorization guide and TISS data.
    ''' </summary>
    Private Sub lblidconvenio_TextChanged(sender As Object, e As EventArgs) Handles lblidconvenio.TextChanged
        ' The plan list is cleared on every change, even when the new text is not a valid id.
        cboidconvenioplano.Items.Clear()
        If Not IsNumeric(lblidconvenio.Text) Then Exit Sub
        EncheComboCondicao(cboidconvenioplano, "tbconvenioplanos", "descricao", 0, 1, "idconvenio", "=", CInt(lblidconvenio.Text))
        Dim fConv As New clnConvenios
        fConv.Buscar("idconvenio", CInt(lblidconvenio.Text))
        ' The flags come from the convenio record: any nonzero solicitarautorizacao asks for an
        ' authorization guide.
        vPedirAutorizacao = fConv.solicitarautorizacao <> 0
        ' schematiss 0 is "Não se aplica"; the others are TISS versions.
        vPedirDadosTiss = fConv.schematiss > 0
        ' A single plan is selected on its own only for new orders, so a loaded order keeps its
        ' saved plan.
        If cboidconvenioplano.Items.Count = 1 And Not IsNumeric(txtCodigo.Text) Then cboidconvenioplano.SelectedIndex = 0
    End Sub

    Private Sub cboidconvenioplano_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidconvenioplano.SelectedIndexChanged
        If cboidconvenioplano.Text.Trim = "" Then Exit Sub
        ' vAlterouPlano records that the plan text differs from the last one seen, and vPlanoAtual
        ' keeps that text for the next comparison.
        If vPlanoAtual <> cboidconvenioplano.Text Then vAlterouPlano = True
        vPlanoAtual = cboidconvenioplano.Text
        planoOk()
    End Sub

    Private Sub lblidcliente_TextChanged(sender As Object, e As EventArgs) Handles lblidcliente.TextChanged
        ' A non-numeric client id also blanks the displayed client name.
        If Not IsNumeric(lblidcliente.Text) Then lblNomeCliente.Text = ""
    End Sub

    Private Sub chkmaterialpendente_CheckedChanged(sender As Object, e As EventArgs) Handles chkmaterialpendente.CheckedChanged
        ' A pending material has no collection time yet.
        mskhorariocoleta.Enabled = Not chkmaterialpendente.Checked
    End Sub

    Private Sub totais_KeyUp(sender As Object, e As KeyEventArgs) Handles msktotaladicional.KeyUp, msktotaldesconto.KeyUp,
            mskadiantamento.KeyUp, msktotalchs.KeyUp, msktotalcliente.KeyUp, msktotalconvenio.KeyUp, msktotalreal.KeyUp
        ' Pressing Enter in a total box recalculates the totals and writes them to a saved order.
        If e.KeyCode = Keys.Enter Then
            calculaValores()
            gravaTotais()
        End If
    End Sub

    Private Sub totais_LostFocus(sender As Object, e As EventArgs) Handles msktotaladicional.LostFocus, msktotaldesconto.LostFocus
        ' Only the adicional and desconto boxes recalculate and save on losing focus; the other
        ' total boxes do so on Enter.
        CType(sender, Control).BackColor = vCorPadraoCampo
        calculaValores()
        gravaTotais()
    End Sub

    Private Sub campo_GotFocus(sender As Object, e As EventArgs) Handles cbocaratersolicitacao.GotFocus, cboidconvenio.GotFocus,
            cboidconvenioplano.GotFocus, cboidinstituicao.GotFocus, cboidpostodecoleta.GotFocus, cboidrequisitante.GotFocus,
            cboindicacaoacidente.GotFocus, cbolocalizacaopaciente.GotFocus, cbotipoatendimento.GotFocus, cbotipodedoenca.GotFocus,
            cbotipodesaida.GotFocus, mskadiantamento.GotFocus, mskdataautorizacao.GotFocus, mskdataemissaoguia.GotFocus,
            mskdum.GotFocus, mskhoraautorizacao.GotFocus, mskhorario.GotFocus, mskqtdexames.GotFocus, msktempodedoenca.GotFocus,
            msktotaladicional.GotFocus, msktotalchs.GotFocus, msktotalcliente.GotFocus, msktotalconvenio.GotFocus,
            msktotaldesconto.GotFocus, msktotalreal.GotFocus, mskvalidadesenha.GotFocus, txtcid10.GotFocus,
            txtindicacaoclinica.GotFocus, txtnumeroguiaautorizacao.GotFocus, txtnumeroguiaprincipal.GotFocus,
            txtnumeroquarto.GotFocus, txtobservacoes.GotFocus, txtprotocolo.GotFocus, txtsenhautorizacao.GotFocus,
            txtundtempodoenca.GotFocus
        ' The focused field is highlighted in the form's highlight colour.
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    Private Sub campo_LostFocus(sender As Object, e As EventArgs) Handles cbocaratersolicitacao.LostFocus,
            cboindicacaoacidente.LostFocus, cbolocalizacaopaciente.LostFocus, cbotipoatendimento.LostFocus, cbotipodedoenca.LostFocus,
            cbotipodesaida.LostFocus, mskadiantamento.LostFocus, mskdataautorizacao.LostFocus, mskdataemissaoguia.LostFocus,
            mskdum.LostFocus, mskhoraautorizacao.LostFocus, mskhorario.LostFocus, mskqtdexames.LostFocus, msktempodedoenca.LostFocus,
            msktotalchs.LostFocus, msktotalcliente.LostFocus, msktotalconvenio.LostFocus,
            msktotalreal.LostFocus, mskvalidadesenha.LostFocus, txtcid10.LostFocus,
            txtindicacaoclinica.LostFocus, txtnumeroguiaautorizacao.LostFocus, txtnumeroguiaprincipal.LostFocus,
            txtnumeroquarto.LostFocus, txtobservacoes.LostFocus, txtprotocolo.LostFocus, txtsenhautorizacao.LostFocus,
            txtundtempodoenca.LostFocus
        ' The lookup combos for collection point, requisitante, institution and convenio, and the
        ' adicional and desconto boxes, are left out here because their own LostFocus handlers
        ' reset the colour.
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

#End Region

End Class
