Partial Public Class frmOrcamento
    Inherits System.Windows.Forms.Form

#Region " Botões "

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Starts a new quote: the screen is cleared and the code shows "&lt;AUT&gt;" until it is saved.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        ' The permission is checked here as well as on save, so a user who may not insert cannot
        ' even open a blank quote.
        If PodeIncluir("frmOrcamento") = False Then
            MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        ' The screen is cleared first so that no id left in the hidden labels from a loaded quote
        ' gets carried into the new one.
        limpaOrcamento()
        ' "<AUT>" is not numeric, so cmdIncluir_Click takes its insert branch, and every routine
        ' that needs a saved quote sees that none exists yet.
        txtCodigo.Text = "<AUT>"
        ' With the field disabled, txtCodigo_LostFocus will not try to load a quote from it.
        txtCodigo.Enabled = False
        dtpdata.Value = Date.Today
        dtpprevistaentrega.Value = Date.Today
        DataInclusao = Now
        ' The default collection point is filled in only when one is configured, that is, when the
        ' value is above zero; otherwise the user must pick one.
        If vidpostocoletapadrao > 0 Then
            lblidpostodecoleta.Text = vidpostocoletapadrao
            BuscaDescricao(cboidpostodecoleta, "tbpostosdecoleta", "idpostodecoleta", vidpostocoletapadrao, "descricao")
        End If
        cboidcliente.Focus()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        limpaOrcamento()
        ' Re-enabling the code field lets the user type a code, which txtCodigo_LostFocus then
        ' loads.
        txtCodigo.Enabled = True
        txtCodigo.Focus()
    End Sub

    ''' <summary>
    ''' Lists the quotes; the code picked is loaded.
    ''' </summary>
    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        Dim vCodigo As String = InputBox("Código do orçamento", Me.Text)
        ' Cancelling the prompt or typing anything that is not a number leaves the screen as it
        ' was.
        If Not IsNumeric(vCodigo) Then Exit Sub
        ' The field is enabled before loading; mostraOrcamento disables it again only when the
        ' quote is found.
        txtCodigo.Enabled = True
        txtCodigo.Text = vCodigo
        mostraOrcamento()
    End Sub

    Private Sub cmdPesquisa_Click(sender As Object, e As EventArgs) Handles cmdPesquisa.Click
        cmdPesquisar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Returns True when something is missing, so callers abort on True. Every missing item is
    ''' gathered into one message box.
    ''' </summary>
    Private Function critica() As Boolean
        Dim sb As New System.Text.StringBuilder
        ' The hidden id labels are checked rather than the combos. The labels are set only when a
        ' combo's text resolves to a record, so typed text that matches nothing still fails here.
        If Not IsNumeric(lblidpostodecoleta.Text) Then sb.Append(" Posto/Local de coleta é obrigatório").Append(Chr(13))
        If Not IsNumeric(lblidcliente.Text) Then sb.Append(" Necessário informar um cliente").Append(Chr(13))
        If Not IsNumeric(lblidconvenio.Text) Then sb.Append(" Convenio é obrigatório").Append(Chr(13))
        If Not IsNumeric(lblidconvenioplano.Text) Then sb.Append(" Plano do Convênio é obrigatório").Append(Chr(13))
        If sb.ToString <> "" Then
            MsgBox(sb.ToString, MsgBoxStyle.Information, Me.Text)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Saves the quote: a new one ("&lt;AUT&gt;") is inserted and gets its code back; a loaded one
    ''' is updated.
    ''' </summary>
    Private Sub cmdIncluir_Click(sender As Object, e As EventArgs) Handles cmdIncluir.Click
        ' Both an empty code and "<AUT>" count as a new quote; only a numeric code means an
        ' update.
        Dim vNovo As Boolean = Not IsNumeric(txtCodigo.Text)
        If vNovo Then
            If PodeIncluir("frmOrcamento") = False Then
                MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
                Exit Sub
            End If
        ElseIf PodeAlterar("frmOrcamento") = False Then
            MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
            Exit Sub
        End If
        ' Validation runs after the permission check and before any field is converted with CInt,
        ' which relies on these labels being numeric.
        If critica() Then Exit Sub
        Dim fOrc As New clnOrcamentos
        fOrc.idpostodecoleta = CInt(lblidpostodecoleta.Text)
        fOrc.idcliente = CInt(lblidcliente.Text)
        fOrc.data = dtpdata.Value.Date
        fOrc.idconvenio = CInt(lblidconvenio.Text)
        fOrc.idconvenioplano = CInt(lblidconvenioplano.Text)
        fOrc.idusuario = varCodUsuario
        fOrc.idadestr = lblidadestr.Text
        fOrc.previstaentrega = dtpprevistaentrega.Value.Date
        fOrc.horarioentrega = mskhorarioentrega.Text
        ' The totals are copied from the total fields as they stand on screen; carregaGridExames
        ' recomputes and rewrites them whenever the lines change.
        lerTotais(fOrc)
        Try
            If vNovo Then
                fOrc.Gravar()
                ' After the insert, the new code from BuscarCod replaces "<AUT>". From then on
                ' txtCodigo is numeric and the quote counts as saved.
                txtCodigo.Text = fOrc.BuscarCod()
            Else
                fOrc.idorcamento = CInt(txtCodigo.Text)
                fOrc.Editar()
            End If
        Catch ex As Exception
            ' On failure the routine stops before the log and the state changes below. A new quote
            ' then keeps "<AUT>", so callers that check IsNumeric afterwards also stop.
            MsgBox("Erro gravando o orçamento: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        lblidorcamento.Text = txtCodigo.Text
        txtCodigo.Enabled = False
        ' A snapshot of GroupBox1 is taken after the save. The log gets the earlier snapshot and
        ' this one, with operation 2 for an insert and 3 for an update.
        vdadosatuais = dadosatuais(GroupBox1)
        gravaLog(vUsuario, vOperador, Name, Text, IIf(vNovo, 2, 3), "", CInt(txtCodigo.Text), vdadosoriginais, vdadosatuais, Tag.ToString.ToLower, varCodUsuario)
        ' The saved state becomes the baseline, so the next log entry compares against it rather
        ' than against the state at load time.
        vdadosoriginais = vdadosatuais
    End Sub

    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        ' This runs only for a loaded quote, so the shared save routine always takes its update
        ' branch here.
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        cmdIncluir_Click(sender, e)
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If PodeExcluir("frmOrcamento") = False Then
            MsgBox("Você não tem alçada para excluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        If MsgBox("Confirma a exclusão do orçamento " & txtCodigo.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Try
            ' The exam lines are deleted one by one from the ids in the grid, then the quote
            ' itself. If an error occurs part way, the lines already deleted stay deleted.
            For Each r As DataGridViewRow In dgvtborcamentosexames.Rows
                Dim fItem As New clnOrcamentosexames
                fItem.idorcamentoexame = CInt(r.Cells("idorcamentoexame").Value)
                fItem.Excluir()
            Next
            Dim fOrc As New clnOrcamentos
            fOrc.idorcamento = CInt(txtCodigo.Text)
            fOrc.Excluir()
        Catch ex As Exception
            MsgBox("Erro excluindo o orçamento: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        ' The log is written with operation 4 while txtCodigo still holds the code;
        ' cmdCancelar_Click clears it afterwards.
        gravaLog(vUsuario, vOperador, Name, Text, 4, "", CInt(txtCodigo.Text), vdadosoriginais, vdadosatuais, Tag.ToString.ToLower, varCodUsuario)
        cmdCancelar_Click(sender, e)
    End Sub

    Private Sub CmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        ' The print form receives the quote code through its lblCod1 label and is shown modally.
        frmImp.Owner = Me
        frmImp.Text = "Orçamento de Exames"
        frmImp.lblCod1.Text = txtCodigo.Text
        frmImp.ShowDialog()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmConsultaPessoas.Owner = Me
        frmConsultaPessoas.Text = "Pesquisa"
        ' The text typed in the client combo goes to the search form in its Tag, and lblTabela
        ' names the table to search. After the dialog, buscacliente resolves whatever the client
        ' fields now hold.
        frmConsultaPessoas.Tag = cboidcliente.Text
        frmConsultaPessoas.lblTabela.Text = "tbclientes"
        frmConsultaPessoas.ShowDialog()
        buscacliente()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        frmClientes.Owner = Me
        frmClientes.txtCodigo.Text = "999999"
        frmClientes.ShowDialog()
        ' The owner is cleared after the modal form closes; then buscacliente picks up any client
        ' set in the fields.
        frmClientes.Owner = Nothing
        buscacliente()
    End Sub

    Private Sub btmGrupoExames_Click(sender As Object, e As EventArgs) Handles btmGrupoExames.Click
        ' Exam groups need a saved quote, so a new one is saved first. If validation or the save
        ' fails, the code is still not numeric and nothing opens.
        If Not IsNumeric(txtCodigo.Text) Then
            cmdIncluir_Click(sender, e)
            If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        End If
        frmConsultaGrupoExames.Owner = Me
        frmConsultaGrupoExames.ShowDialog()
        ' The grid is reloaded after the dialog. Once it has rows, carregaGridExames disables this
        ' button, so groups can only be added to a quote with no exams.
        carregaGridExames()
    End Sub

    Private Sub btnlog_Click(sender As Object, e As EventArgs) Handles btnlog.Click
        frmConsultaLog.Owner = Me
        frmConsultaLog.Tag = Me.Name
        frmConsultaLog.ShowDialog()
    End Sub

    Private Sub btnSMS_Click(sender As Object, e As EventArgs) Handles btnSMS.Click
        ' The SMS form opens without a dialog, as a child of the same MDI parent as this form.
        frmEnvioSMS.MdiParent = Me.MdiParent
        frmEnvioSMS.Show()
    End Sub

    ''' <summary>
    ''' Adds the exam with its material to the quote, priced by the convenio's table. A new quote
    ''' is saved first.
    ''' </summary>
    Friend Sub btnAddtborcamentosexames_Click(sender As Object, e As EventArgs) Handles btnAddtborcamentosexames.Click
        ' Clearing the line id makes the shared save routine insert a new line instead of editing
        ' the selected one. The label's TextChanged handler ignores the empty value.
        lblidorcamentoexame.Text = ""
        btnSavetborcamentosexames_Click(sender, e)
    End Sub

    Private Sub btnSavetborcamentosexames_Click(sender As Object, e As EventArgs) Handles btnSavetborcamentosexames.Click
        If Not IsNumeric(lblidexame.Text) Then
            MsgBox("Selecione um Exame válido!", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(lblidmaterial.Text) Then
            MsgBox("Selecione o material biológico", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        ' A quote that has not been saved is saved first, so the line has a quote id to attach to.
        If Not IsNumeric(txtCodigo.Text) Then
            cmdIncluir_Click(sender, e)
            If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        End If
        Dim vConv As Integer = CInt(lblidconvenio.Text)
        Dim vPlano As Integer = CInt(lblidconvenioplano.Text)
        Dim fItem As New clnOrcamentosexames
        fItem.idorcamento = CInt(txtCodigo.Text)
        fItem.idexame = CInt(lblidexame.Text)
        fItem.idmaterial = CInt(lblidmaterial.Text)
        fItem.idpostodecoleta = Val(lblidpostodecoleta.Text)
        fItem.dataprevistaentreda = dtpprevistaentrega.Value.Date
        ' PrecoDoExame is called once for each figure, with last argument 1, 2 and 3 for the three
        ' fields filled, all from the same exam, convenio and plan.
        fItem.valoracobrar = fItem.PrecoDoExame(fItem.idexame, vConv, vPlano, 1)
        fItem.valorreal = fItem.PrecoDoExame(fItem.idexame, vConv, vPlano, 2)
        fItem.qtdch = fItem.PrecoDoExame(fItem.idexame, vConv, vPlano, 3)
        Dim fPlano As New clnConvenioplanos
        fPlano.Buscar("idconvenioplano", vPlano)
        fItem.percentualpagoconvenio = fPlano.percentualpagoconvenio
        ' The client pays the share the plan does not cover. For example, valoracobrar 150 with a
        ' plan paying 40 percent gives 150 - 60 = 90 for the client.
        fItem.valoracobrarcliente = fItem.valoracobrar - (fItem.valoracobrar * fItem.percentualpagoconvenio / 100)
        Try
            ' A numeric line id, set by clicking a grid row, means the selected line is edited;
            ' otherwise a new line is inserted.
            If IsNumeric(lblidorcamentoexame.Text) Then
                fItem.idorcamentoexame = CInt(lblidorcamentoexame.Text)
                fItem.Editar()
            Else
                fItem.Gravar()
            End If
        Catch ex As Exception
            MsgBox("Erro gravando o exame do orçamento: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        ' Clearing the exam fields also empties the line id, so the next save inserts a new line.
        ' The grid reload then recomputes the totals and stores them.
        limpaexame()
        carregaGridExames()
        cboidexame.Focus()
    End Sub

    Private Sub btnRemovetborcamentosexames_Click(sender As Object, e As EventArgs) Handles btnRemovetborcamentosexames.Click
        ' This needs a line chosen in the grid, which sets lblidorcamentoexame.
        If Not IsNumeric(lblidorcamentoexame.Text) Then Exit Sub
        If MsgBox("Confirma a exclusão do exame " & cboidexame.Text & " deste orçamento?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim fItem As New clnOrcamentosexames
        fItem.idorcamentoexame = CInt(lblidorcamentoexame.Text)
        fItem.Excluir()
        ' The reload after the delete rewrites the quote totals without the removed line.
        limpaexame()
        carregaGridExames()
    End Sub

#End Region

#Region " Orçamento "

    Private Sub mostraOrcamento()
        Dim fOrc As New clnOrcamentos
        ' Callers reach this only with a numeric code in txtCodigo.
        fOrc.Buscar("idorcamento", CInt(txtCodigo.Text))
        ' When nothing is found, the code is cleared and the field stays enabled, so the user can
        ' try another.
        If fOrc.NumRegistros = 0 Then
            MsgBox("Orçamento não cadastrado", MsgBoxStyle.Information, Me.Text)
            txtCodigo.Text = ""
            Exit Sub
        End If
        ' Disabling the field stops txtCodigo_LostFocus from loading the same quote again.
        txtCodigo.Enabled = False
        lblidorcamento.Text = fOrc.idorcamento
        lblidpostodecoleta.Text = fOrc.idpostodecoleta
        BuscaDescricao(cboidpostodecoleta, "tbpostosdecoleta", "idpostodecoleta", fOrc.idpostodecoleta, "descricao")
        dtpdata.Value = fOrc.data
        lblidcliente.Text = fOrc.idcliente
        ' Because the code is now numeric, buscacliente looks the client up by id and does not
        ' overwrite the saved convenio with the client's default.
        buscacliente()
        lblidconvenio.Text = fOrc.idconvenio
        BuscaDescricao(cboidconvenio, "tbconvenios", "idconvenio", fOrc.idconvenio, "nome")
        lblidconvenioplano.Text = fOrc.idconvenioplano
        BuscaDescricao(cboidconvenioplano, "tbconvenioplanos", "idconvenioplano", fOrc.idconvenioplano, "descricao")
        lblidusuario.Text = fOrc.idusuario
        ' A stored delivery date is shown only when its year is after 1900; otherwise the picker
        ' keeps its current value.
        If fOrc.previstaentrega.Year > 1900 Then dtpprevistaentrega.Value = fOrc.previstaentrega
        mskhorarioentrega.Text = fOrc.horarioentrega
        ' The additional and discount amounts must be on screen before carregaGridExames, which
        ' reads them into the client total.
        msktotaladicional.Text = FormatNumber(fOrc.totaladicional, 2)
        msktotaldesconto.Text = FormatNumber(fOrc.totaldesconto, 2)
        carregaGridExames()
        ' This snapshot is the "before" state passed to gravaLog on the next save or delete.
        vdadosoriginais = dadosatuais(GroupBox1)
    End Sub

    Private Sub buscacliente()
        Dim fCliente As New clnClientes
        ' A known id wins; otherwise the combo text is searched as a name; with neither, nothing
        ' changes.
        If IsNumeric(lblidcliente.Text) Then
            fCliente.Buscar("idcliente", CInt(lblidcliente.Text))
        ElseIf cboidcliente.Text.Trim <> "" Then
            fCliente.Buscar("nome", cboidcliente.Text)
        Else
            Exit Sub
        End If
        ' When no client is found, every client field is cleared, so lblidcliente is no longer
        ' numeric and critica rejects the quote.
        If fCliente.NumRegistros = 0 Then
            lblidcliente.Text = ""
            lblNomeCliente.Text = ""
            lblidadestr.Text = ""
            lblSexo.Text = ""
            Exit Sub
        End If
        lblidcliente.Text = fCliente.idcliente
        cboidcliente.Text = fCliente.nome
        lblNomeCliente.Text = fCliente.nome
        lblidadestr.Text = fCliente.idadestr
        lblSexo.Text = fCliente.sexostr
        ' The client's default convenio is filled in only for an unsaved quote and only when the
        ' client has one (id above zero). The label changes only when that convenio's name is
        ' found.
        If Not IsNumeric(txtCodigo.Text) And fCliente.idconvenio > 0 Then
            If BuscaDescricao(cboidconvenio, "tbconvenios", "idconvenio", fCliente.idconvenio, "nome") Then
                lblidconvenio.Text = fCliente.idconvenio
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the grid with the quote's exams and works out the totals, which are written back to
    ''' the saved quote.
    ''' </summary>
    Private Sub carregaGridExames()
        ' The grid is emptied even when no quote is loaded, so lines from an earlier quote never
        ' stay on screen.
        dgvtborcamentosexames.Rows.Clear()
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim fOrc As New clnOrcamentos
        Dim ds As DataSet = fOrc.PesquisarGridExames("tborcamentosexames.idorcamento", "=", CInt(txtCodigo.Text), "System.Integer")
        Dim vreal, vch, vcobrar, vcliente, vperc As Decimal
        For Each r As DataRow In ds.Tables(0).Rows
            ' Null amounts count as zero in both the grid and the totals.
            Dim vvalorreal As Decimal = IIf(IsDBNull(r("valorreal")), 0, r("valorreal"))
            Dim vqtdch As Decimal = IIf(IsDBNull(r("qtdch")), 0, r("qtdch"))
            Dim vvaloracobrar As Decimal = IIf(IsDBNull(r("valoracobrar")), 0, r("valoracobrar"))
            ' A null percentage is taken as 100, so that line is wholly on the convenio and adds 0
            ' to the client share.
            vperc = IIf(IsDBNull(r("percentualpagoconvenio")), 100, r("percentualpagoconvenio"))
            vreal += vvalorreal
            vch += vqtdch
            vcobrar += vvaloracobrar
            ' This is the client share of each line, summed. For example, lines of 150 at 40
            ' percent and 100 at 70 percent give 90 + 30 = 120.
            vcliente += vvaloracobrar - (vvaloracobrar * vperc / 100)
            dgvtborcamentosexames.Rows.Add(New Object() {r("idorcamentoexame").ToString, r("idorcamento").ToString, r("idexame").ToString,
                                                         r("exame").ToString, r("material").ToString, FormatNumber(vvalorreal, 2),
                                                         FormatNumber(vqtdch, 2), FormatNumber(vvaloracobrar, 2)})
        Next
        ' Val reads only a period as the decimal point, so the displayed amounts go through
        ' FormatoDecimalSql first.
        Dim vadicional As Decimal = Val(FormatoDecimalSql(msktotaladicional.Text))
        Dim vdesconto As Decimal = Val(FormatoDecimalSql(msktotaldesconto.Text))
        mskqtdexames.Text = ds.Tables(0).Rows.Count
        msktotalreal.Text = FormatNumber(vreal, 2)
        msktotalchs.Text = FormatNumber(vch, 2)
        ' Additional amounts and discounts change only the client total. Continuing the example
        ' with an additional 10 and a discount of 5, the client total is 125 and the convenio
        ' total is 250 - 120 = 130.
        msktotalcliente.Text = FormatNumber(vcliente + vadicional - vdesconto, 2)
        msktotalconvenio.Text = FormatNumber(vcobrar - vcliente, 2)
        btmGrupoExames.Enabled = dgvtborcamentosexames.RowCount = 0
        ' Every reload writes the totals just shown back to the saved quote. This happens after
        ' adding, editing or removing lines, and on Enter in a total field.
        fOrc.idorcamento = CInt(txtCodigo.Text)
        lerTotais(fOrc)
        fOrc.EditarValores()
    End Sub

    Private Sub lerTotais(pOrc As clnOrcamentos)
        pOrc.totalchs = Val(FormatoDecimalSql(msktotalchs.Text))
        pOrc.totalreal = Val(FormatoDecimalSql(msktotalreal.Text))
        ' The count is an integer, so Val reads it without converting the decimal separator.
        pOrc.qtdexames = Val(mskqtdexames.Text)
        pOrc.totaladicional = Val(FormatoDecimalSql(msktotaladicional.Text))
        pOrc.totaldesconto = Val(FormatoDecimalSql(msktotaldesconto.Text))
        pOrc.totalconvenio = Val(FormatoDecimalSql(msktotalconvenio.Text))
        pOrc.totalcliente = Val(FormatoDecimalSql(msktotalcliente.Text))
    End Sub

    Private Sub limpaexame()
        ' The index is reset before the text so the combo drops its selection as well as what is
        ' displayed.
        cboidexame.SelectedIndex = -1
        cboidexame.Text = ""
        lblidexame.Text = ""
        cboidmaterial.Items.Clear()
        cboidmaterial.Text = ""
        lblidmaterial.Text = ""
        ' The line id is cleared last; its TextChanged handler exits on the empty value and
        ' reloads nothing.
        lblidorcamentoexame.Text = ""
    End Sub

    Private Sub limpaOrcamento()
        For Each c As Control In New Control() {lblidpostodecoleta, lblidcliente, lblidconvenio, lblidconvenioplano, lblidusuario,
                                                 lblidorcamento, lblNomeCliente, lblidadestr, lblSexo, cboidpostodecoleta, cboidcliente,
                                                 cboidconvenio, cboidconvenioplano, mskhorarioentrega, msktotalchs, msktotalreal,
                                                 msktotaladicional, msktotaldesconto, msktotalconvenio, msktotalcliente, mskqtdexames}
            ' For combos, the selection is reset before the text so that no item stays selected.
            If TypeOf c Is ComboBox Then CType(c, ComboBox).SelectedIndex = -1
            c.Text = ""
        Next
        txtCodigo.Text = ""
        limpaexame()
        dgvtborcamentosexames.Rows.Clear()
        ' Both snapshots are dropped, so a new quote starts with no "before" state for the log.
        vdadosoriginais = Nothing
        vdadosatuais = Nothing
    End Sub

#End Region

#Region " Campos "

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        ' The highlight is reset here because txtCodigo is not in campo_LostFocus's list of
        ' handled events.
        txtCodigo.BackColor = vCorPadraoCampo
        ' A quote is loaded only when the field is enabled; it is disabled for a loaded or new
        ' quote, so leaving it never reloads one.
        If IsNumeric(txtCodigo.Text) And txtCodigo.Enabled Then mostraOrcamento()
    End Sub

    Private Sub dgvtborcamentosexames_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvtborcamentosexames.CellClick, dgvtborcamentosexames.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        ' Setting the line id fires lblidorcamentoexame_TextChanged, which fills the exam and
        ' material fields from the stored line.
        lblidorcamentoexame.Text = dgvtborcamentosexames.Rows(e.RowIndex).Cells("idorcamentoexame").Value
    End Sub

    Private Sub dgvtborcamentosexames_CurrentCellChanged(sender As Object, e As EventArgs) Handles dgvtborcamentosexames.CurrentCellChanged
        ' CurrentRow is Nothing while the grid is empty or being cleared, and then nothing is
        ' selected.
        If dgvtborcamentosexames.CurrentRow Is Nothing Then Exit Sub
        lblidorcamentoexame.Text = dgvtborcamentosexames.CurrentRow.Cells("idorcamentoexame").Value
    End Sub

    ''' <summary>
    ''' Loads the exam line whose id is in lblidorcamentoexame into the exam and material fields.
    ''' </summary>
    Private Sub lblidorcamentoexame_TextChanged(sender As Object, e As EventArgs) Handles lblidorcamentoexame.TextChanged
        If Not IsNumeric(lblidorcamentoexame.Text) Then Exit Sub
        Dim fItem As New clnOrcamentosexames
        fItem.Buscar("idorcamentoexame", CInt(lblidorcamentoexame.Text))
        If fItem.NumRegistros = 0 Then Exit Sub
        lblidexame.Text = fItem.idexame
        BuscaDescricao(cboidexame, "tbexames", "idexame", fItem.idexame, "descricao")
        ' The material list must be rebuilt for this exam before the stored material is set. The
        ' list refill selects its first item, and the lines below then override that choice with
        ' the saved one.
        buscamateriaisexame()
        lblidmaterial.Text = fItem.idmaterial
        BuscaDescricao(cboidmaterial, "tbmateriais", "idmaterial", fItem.idmaterial, "descricao")
    End Sub

    Private Sub buscamateriaisexame()
        cboidmaterial.Items.Clear()
        If Not IsNumeric(lblidexame.Text) Then Exit Sub
        Dim fExames As New clnExames
        Dim ds As DataSet = fExames.PesquisarMateriais("tbexames.idexame", "=", lblidexame.Text, "System.Integer")
        For Each r As DataRow In ds.Tables(0).Rows
            cboidmaterial.Items.Add(r("descricao"))
        Next
        ' The first material is preselected, so an exam with a single material needs no further
        ' choice.
        If cboidmaterial.Items.Count > 0 Then cboidmaterial.SelectedIndex = 0
    End Sub

    Private Sub cboidcliente_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidcliente.SelectedIndexChanged
        If cboidcliente.Text.Trim = "" Then Exit Sub
        ' The old id is cleared so buscacliente searches by the chosen name instead of the
        ' previous client's id.
        lblidcliente.Text = ""
        buscacliente()
    End Sub

    Private Sub cboidcliente_LostFocus(sender As Object, e As EventArgs) Handles cboidcliente.LostFocus
        ' The highlight is reset here because cboidcliente is not in campo_LostFocus's list of
        ' handled events.
        cboidcliente.BackColor = vCorPadraoCampo
        ' The lookup is skipped when the text already matches the loaded client's name, so leaving
        ' the field unchanged does not query again.
        If cboidcliente.Text.Trim = "" Or lblNomeCliente.Text = cboidcliente.Text Then Exit Sub
        lblidcliente.Text = ""
        buscacliente()
        If Not IsNumeric(lblidcliente.Text) Then
            MsgBox("Cliente não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidcliente.Text = ""
        End If
    End Sub

    Private Sub cboidpostodecoleta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidpostodecoleta.SelectedIndexChanged, cboidpostodecoleta.LostFocus
        If cboidpostodecoleta.Text.Trim = "" Then Exit Sub
        ' This is a reverse lookup: the combo text is searched in descricao, and the matching
        ' idpostodecoleta goes into the label. If there is no match the label is emptied.
        If Not BuscaDescricao(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta") Then lblidpostodecoleta.Text = ""
    End Sub

    Private Sub cboidconvenio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidconvenio.SelectedIndexChanged, cboidconvenio.LostFocus
        If cboidconvenio.Text.Trim = "" Then Exit Sub
        If Not BuscaDescricao(lblidconvenio, "tbconvenios", "nome", cboidconvenio.Text, "idconvenio") Then
            lblidconvenio.Text = ""
            Exit Sub
        End If
        ' The plan list is rebuilt for the chosen convenio. When it has exactly one plan, that
        ' plan is selected, and its own handler then fills lblidconvenioplano.
        cboidconvenioplano.Items.Clear()
        EncheComboCondicao(cboidconvenioplano, "tbconvenioplanos", "descricao", 0, 1, "idconvenio", "=", CInt(lblidconvenio.Text))
        If cboidconvenioplano.Items.Count = 1 Then cboidconvenioplano.SelectedIndex = 0
    End Sub

    Private Sub cboidconvenioplano_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidconvenioplano.SelectedIndexChanged, cboidconvenioplano.LostFocus
        If cboidconvenioplano.Text.Trim = "" Or Not IsNumeric(lblidconvenio.Text) Then Exit Sub
        Dim fPlano As New clnConvenioplanos
        ' Plans are searched by description within the current convenio. Only a single match sets
        ' the id; none or several leave it empty.
        fPlano.BuscarPlano(cboidconvenioplano.Text, lblidconvenio.Text)
        If fPlano.NumRegistros = 1 Then lblidconvenioplano.Text = fPlano.idconvenioplano Else lblidconvenioplano.Text = ""
    End Sub

    Private Sub cboidexame_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidexame.SelectedIndexChanged, cboidexame.LostFocus
        If cboidexame.Text.Trim = "" Then Exit Sub
        If BuscaDescricao(lblidexame, "tbexames", "descricao", cboidexame.Text, "idexame") Then
            ' A valid exam refills the material list, which preselects the first material.
            buscamateriaisexame()
        Else
            lblidexame.Text = ""
        End If
    End Sub

    Private Sub cboidmaterial_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidmaterial.SelectedIndexChanged, cboidmaterial.LostFocus
        If cboidmaterial.Text.Trim = "" Then Exit Sub
        If Not BuscaDescricao(lblidmaterial, "tbmateriais", "descricao", cboidmaterial.Text, "idmaterial") Then lblidmaterial.Text = ""
    End Sub

    ''' <summary>The expected delivery never falls before the quote date, whichever of the two is changed.</summary>
    Private Sub dtpdata_ValueChanged(sender As Object, e As EventArgs) Handles dtpdata.ValueChanged, dtpprevistaentrega.ValueChanged
        ' The handler serves both pickers. With a quote date of the 10th, a delivery date changed
        ' to the 8th snaps back to the 10th, and moving the quote date to the 12th pulls delivery
        ' along.
        If dtpprevistaentrega.Value < dtpdata.Value Then dtpprevistaentrega.Value = dtpdata.Value
    End Sub

    Private Sub totais_KeyUp(sender As Object, e As KeyEventArgs) Handles msktotaladicional.KeyUp, msktotaldesconto.KeyUp,
            msktotalchs.KeyUp, msktotalcliente.KeyUp, msktotalconvenio.KeyUp, msktotalreal.KeyUp
        ' Enter recomputes every total from the lines and saves them. Only the typed additional
        ' and discount amounts survive; the other total fields are overwritten.
        If e.KeyCode = Keys.Enter Then carregaGridExames()
    End Sub

    Private Sub campo_GotFocus(sender As Object, e As EventArgs) Handles cboidcliente.GotFocus, cboidconvenio.GotFocus,
            cboidconvenioplano.GotFocus, cboidexame.GotFocus, cboidmaterial.GotFocus, cboidpostodecoleta.GotFocus,
            mskhorarioentrega.GotFocus, mskqtdexames.GotFocus, msktotaladicional.GotFocus, msktotalchs.GotFocus,
            msktotalcliente.GotFocus, msktotalconvenio.GotFocus, msktotaldesconto.GotFocus, msktotalreal.GotFocus, txtCodigo.GotFocus
        ' Any field in the list is highlighted while it has focus.
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    Private Sub campo_LostFocus(sender As Object, e As EventArgs) Handles cboidconvenio.LostFocus,
            cboidconvenioplano.LostFocus, cboidexame.LostFocus, cboidmaterial.LostFocus, cboidpostodecoleta.LostFocus,
            mskhorarioentrega.LostFocus, mskqtdexames.LostFocus, msktotaladicional.LostFocus, msktotalchs.LostFocus,
            msktotalcliente.LostFocus, msktotalconvenio.LostFocus, msktotaldesconto.LostFocus, msktotalreal.LostFocus
        ' txtCodigo and cboidcliente are left out here because their own LostFocus handlers
        ' restore the color.
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

#End Region

End Class
