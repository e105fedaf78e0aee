Imports MySql.Data.MySqlClient

Partial Public Class frmExames
    Inherits System.Windows.Forms.Form

    ''' <summary>Prices of the exam in each price table.</summary>
    Private Sub carregaGridPrecos()
        ' The grid is cleared before the check, so with no exam loaded it stays empty.
        Dgv1.Rows.Clear()
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim p As New clnExamepreco
        Dim ds As DataSet = p.PesquisarGrid("tbexamepreco.idexame", "=", txtCodigo.Text, "System.Integer")
        For Each r As DataRow In ds.Tables(0).Rows
            ' mostraPreco reads these cells by position (0 price id, 2 table id, 5 and 6 dates, 7
            ' and 8 amounts), so the order of the values here has to match it. Null dates show as
            ' empty text.
            Dgv1.Rows.Add(r("idexamepreco"), r("idexame"), r("idtabeladeprecos"), r("idconvenio"), r("preco"),
                          If(IsDBNull(r("iniciovigencia")), "", Format(r("iniciovigencia"), "dd/MM/yyyy")),
                          If(IsDBNull(r("finalvigencia")), "", Format(r("finalvigencia"), "dd/MM/yyyy")),
                          r("qtdch"), r("valorreal"), r("convenio"))
        Next
    End Sub

    ''' <summary>Report layouts of the exam.</summary>
    Private Sub carregaGridLeiautes()
        dgv2.Rows.Clear()
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim l As New clnExameslaudos
        Dim ds As DataSet = l.PesquisarGrid("tbexameslaudos.idexame", "=", txtCodigo.Text, "System.Integer")
        For Each r As DataRow In ds.Tables(0).Rows
            ' ativo and agrupar become booleans. Null gives Val("") = 0, which shows unchecked.
            ' Cell 0 is the check handled by dgv2_CellContentClick. Cell 1 holds the layout id
            ' read by editing, clicking and export, and cell 4 holds the description passed to
            ' export.
            dgv2.Rows.Add(Val(r("ativo").ToString) = 1, r("Idexamelaudo"), r("idmetodologia"), r("idmaterial"), r("descricao"), r("metodologia"), r("material"),
                          r("modelo"), r("tipoleiaute"), r("notaderodape"), r("observacaocoleta"), Val(r("agrupar").ToString) = 1)
        Next
    End Sub

    ''' <summary>Saves the exam on screen: pWeb 0 in the local database, 1 in the web database.</summary>
    Private Sub alterarExame(pWeb As Integer)
        Dim v As New clnExames
        v.idexame = txtCodigo.Text
        v.descricao = txtdescricao.Text
        ' Dots and dashes are stripped, so "40.30.100-1" is stored as "40301001". sinominia below
        ' is treated the same way.
        v.codamb = Replace(Replace(txtcodamb.Text, ".", ""), "-", "")
        v.codsus = txtcodsus.Text
        v.sinominia = Replace(Replace(txtsinominia.Text, ".", ""), "-", "")
        v.cbhpm = txtcbhpm.Text
        v.pgpelosus = chkpgpelosus.Checked
        ' Optional fields are set only when filled, so blank text is never converted and the value
        ' already in the object stays.
        If mskprazominentrega.Text.Trim <> "" Then v.prazominentrega = mskprazominentrega.Text
        ' The index of the chosen item is stored. Nothing chosen gives -1.
        v.tipoprazoentrega = cbotipoprazoentrega.SelectedIndex
        v.sexoaqueseaplica = cbosexoaqueseaplica.SelectedIndex
        v.permiteagrupar = chkpermiteagrupar.Checked
        v.permiteliberacaoeletronica = chkpermiteliberacaoeletronica.Checked
        v.ativo = chkativo.Checked
        v.cultura = chkCultura.Checked
        v.vet = chkvet.Checked
        v.descprocedimento = txtdescprocedimento.Text
        v.porte = txtporte.Text
        v.abreviacao = txtabreviacao.Text
        If mskcustooperacional.Text.Trim <> "" Then v.custooperacional = mskcustooperacional.Text
        If IsNumeric(mskqtdparciais.Text) Then v.qtdparciais = mskqtdparciais.Text
        If IsNumeric(lblidmaterial.Text) Then v.idmaterial = lblidmaterial.Text.Trim
        If IsNumeric(lblidmetodologia.Text) Then v.idmetodologia = lblidmetodologia.Text.Trim
        If IsNumeric(lblidsecao.Text) Then v.idsecao = lblidsecao.Text.Trim
        If IsNumeric(lblidaparelho.Text) Then v.idaparelho = lblidaparelho.Text.Trim
        v.rotina = cborotina.SelectedIndex
        v.tabela = cbotabela.SelectedIndex

        ' The shared connection string is switched for the web save. Finally puts
        ' strConexaoOriginal back even when Editar fails, so later calls use the local database
        ' again.
        If pWeb = 1 Then strConexao = strConexaoResultadoWeb
        Try
            v.Editar()
            ' Only local saves are logged. The current snapshot becomes the new original, so the
            ' next log compares against what was just saved.
            If pWeb = 0 Then
                vdadosatuais = dadosatuais(GroupBox1)
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "", v.idexame, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
                vdadosoriginais = vdadosatuais
            End If
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        Finally
            strConexao = strConexaoOriginal
        End Try
        If pWeb = 0 Then MsgBox("Registro alterado com sucesso", vbInformation, "Sucesso")
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        ' Permission is checked before anything is read.
        If PodeExcluir("frmexames") = False Then
            MsgBox("Você não tem alçada para excluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim pe As New clnPedidosexames
        ' An exam that any order refers to is not deleted.
        pe.Buscar("idexame", txtCodigo.Text)
        If pe.NumRegistros > 0 Then
            MsgBox("Esse exame já possui pedidos e não pode ser excluído", vbExclamation, Me.Text)
            Exit Sub
        End If
        If MsgBox("Confirma a exclusão do exame?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim v As New clnExames
        v.idexame = txtCodigo.Text
        Try
            v.Excluir()
            ' The log is written only after Excluir returns without error.
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 4, "", v.idexame, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Registro excluído com sucesso", vbInformation, "Sucesso")
        ' Reuses the cancel handler to empty the form after the delete.
        cmdCancelar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        LimparForm(GroupBox1)
        Dgv1.Rows.Clear()
        dgv2.Rows.Clear()
        txtCodigo.Text = ""
        ' The code box is enabled again so a new exam can be typed or searched.
        txtCodigo.Enabled = True
        ParaGravar(GroupBox2)
        txtCodigo.Focus()
    End Sub

    ''' <summary>Asks for part of the description and loads the exam found (or lists the ones found).</summary>
    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        ' InputBox returns "" when cancelled, so cancelling ends here.
        Dim vTexto As String = InputBox("Descrição do exame (ou parte dela):", Me.Text)
        If vTexto.Trim = "" Then Exit Sub
        Dim cDados As New clsDados
        ' The text is matched anywhere in the description. At most 30 exams are returned, in
        ' description order.
        Dim ds As DataSet = cDados.RetornarDataSet("select idexame, descricao from tbexames where descricao like @descricao order by descricao limit 30",
                                                   New MySqlParameter("@descricao", "%" & vTexto.Trim & "%"))
        If ds.Tables(0).Rows.Count = 0 Then
            MsgBox("Nenhum exame encontrado", vbInformation, Me.Text)
            Exit Sub
        End If
        ' With a single match this code is used as is. With more, it is offered as the default
        ' answer.
        Dim vCodigo As String = ds.Tables(0).Rows(0)("idexame").ToString
        If ds.Tables(0).Rows.Count > 1 Then
            Dim lista As New System.Text.StringBuilder
            For Each r As DataRow In ds.Tables(0).Rows
                lista.Append(r("idexame") & " - " & r("descricao") & Chr(13))
            Next
            ' The matches are listed one per line. A non-numeric answer, including an empty one
            ' from cancel, stops the load.
            vCodigo = InputBox(lista.ToString & Chr(13) & "Código do exame:", Me.Text, vCodigo)
            If Not IsNumeric(vCodigo) Then Exit Sub
        End If
        ' The form is cleared first. Loading is then left to txtCodigo_LostFocus, which is called
        ' directly because focus does not move.
        cmdCancelar_Click(sender, e)
        txtCodigo.Text = vCodigo
        txtCodigo_LostFocus(sender, e)
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnlog_Click(sender As Object, e As EventArgs) Handles btnlog.Click
        ' The log viewer opens only for a loaded exam. Its Tag carries this form's name.
        If IsNumeric(txtCodigo.Text) Then
            frmConsultaLog.Owner = Me
            frmConsultaLog.Tag = Me.Name
            frmConsultaLog.ShowDialog()
        End If
    End Sub

    '---- prices per table

    Private Sub mostraPreco(pLinha As Integer)
        ' A click on the header row gives -1.
        If pLinha < 0 Then Exit Sub
        Dim r As DataGridViewRow = Dgv1.Rows(pLinha)
        lblidexamepreco.Text = Convert.ToString(r.Cells(0).Value)
        lblidtabeladeprecos.Text = Convert.ToString(r.Cells(2).Value)
        cboidtabeladeprecos.Text = Convert.ToString(r.Cells(4).Value)
        mskiniciovigencia.Text = Convert.ToString(r.Cells(5).Value)
        mskfinalvigencia.Text = Convert.ToString(r.Cells(6).Value)
        ' FormatNumber shows the amount with 2 decimals.
        mskqtdch.Text = FormatNumber(r.Cells(7).Value, 2)
        mskvalorreal.Text = FormatNumber(r.Cells(8).Value, 2)
    End Sub

    Private Sub Dgv1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv1.CellClick
        mostraPreco(e.RowIndex)
    End Sub

    Private Sub Dgv1_CurrentCellChanged(sender As Object, e As EventArgs) Handles Dgv1.CurrentCellChanged
        ' CurrentRow can be Nothing, for example after the grid is cleared, so it is checked
        ' first.
        If Dgv1.CurrentRow IsNot Nothing Then mostraPreco(Dgv1.CurrentRow.Index)
    End Sub

    Private Sub btnaddplano_Click(sender As Object, e As EventArgs) Handles btnaddplano.Click
        ' An empty price id makes btnGravar insert, unless the exam already has a row for the
        ' chosen table.
        lblidexamepreco.Text = ""
        lblidtabeladeprecos.Text = ""
        cboidtabeladeprecos.Text = ""
        ' A new price starts its validity today.
        mskiniciovigencia.Text = Format(Date.Today, "dd/MM/yyyy")
        mskfinalvigencia.Text = ""
        mskqtdch.Text = ""
        mskvalorreal.Text = ""
        cboidtabeladeprecos.Focus()
    End Sub

    Private Sub btnGravar_Click(sender As Object, e As EventArgs) Handles btnGravar.Click
        If Not IsNumeric(txtCodigo.Text) Then
            MsgBox("Grave o exame antes dos preços", vbInformation, Me.Text)
            Exit Sub
        End If
        ' The table id label is filled by cboidtabeladeprecos_SelectedIndexChanged when a table is
        ' picked.
        If Not IsNumeric(lblidtabeladeprecos.Text) Then
            MsgBox("Informe a tabela de preços", vbInformation, Me.Text)
            Exit Sub
        End If
        Dim p As New clnExamepreco
        p.idexame = txtCodigo.Text
        p.idtabeladeprecos = lblidtabeladeprecos.Text
        ' Dates that don't parse are left unset.
        If IsDate(mskiniciovigencia.Text) Then p.iniciovigencia = mskiniciovigencia.Text
        If IsDate(mskfinalvigencia.Text) Then p.finalvigencia = mskfinalvigencia.Text
        ' Text that is not numeric, including empty text, is saved as 0. IIf evaluates both
        ' branches, which is harmless here.
        p.qtdch = IIf(IsNumeric(mskqtdch.Text), mskqtdch.Text, 0)
        p.valorreal = IIf(IsNumeric(mskvalorreal.Text), mskvalorreal.Text, 0)
        ' The exam already has a row for this table (saving the exam made one at 0,00): that row is the one changed.
        Dim vExistente As New clnExamepreco
        vExistente.BuscarConvenioPreco(0, p.idtabeladeprecos, p.idexame)
        If vExistente.NumRegistros > 0 Then lblidexamepreco.Text = vExistente.idexamepreco
        Try
            ' The id found just above takes precedence over the one from the grid. An id present
            ' means Editar; otherwise Gravar adds a new row.
            If IsNumeric(lblidexamepreco.Text) Then
                p.idexamepreco = lblidexamepreco.Text
                p.Editar(False)
            Else
                p.Gravar(False)
            End If
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        carregaGridPrecos()
    End Sub

    Private Sub btnRemover_Click(sender As Object, e As EventArgs) Handles btnRemover.Click
        ' A price must be selected in the grid first.
        If Not IsNumeric(lblidexamepreco.Text) Then Exit Sub
        If MsgBox("Confirma a exclusão do preço?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim p As New clnExamepreco
        p.idexamepreco = lblidexamepreco.Text
        p.Excluir()
        ' The editor is reset so the removed id can't be edited or saved again.
        btnaddplano_Click(sender, e)
        carregaGridPrecos()
    End Sub

    Private Sub cboidtabeladeprecos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidtabeladeprecos.SelectedIndexChanged
        ' The chosen description is turned into its id in the label. Clearing the combo keeps the
        ' previous id. The handlers below do the same for material, methodology, section and
        ' device.
        If cboidtabeladeprecos.Text.Trim <> "" Then BuscaCodigoLabel(lblidtabeladeprecos, "tbtabeladeprecos", "descricao", cboidtabeladeprecos.Text, "idtabeladeprecos", 0)
    End Sub

    Private Sub cboidmaterial_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidmaterial.SelectedIndexChanged
        If cboidmaterial.Text.Trim <> "" Then BuscaCodigoLabel(lblidmaterial, "tbmateriais", "descricao", cboidmaterial.Text, "idmaterial", 0)
    End Sub

    Private Sub cboidmetodologia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidmetodologia.SelectedIndexChanged
        If cboidmetodologia.Text.Trim <> "" Then BuscaCodigoLabel(lblidmetodologia, "tbmetodologias", "descricao", cboidmetodologia.Text, "idmetodologia", 0)
    End Sub

    Private Sub cboidsecao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidsecao.SelectedIndexChanged
        If cboidsecao.Text.Trim <> "" Then BuscaCodigoLabel(lblidsecao, "tbsecoes", "descricao", cboidsecao.Text, "idsecao", 0)
    End Sub

    Private Sub cboidaparelho_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidaparelho.SelectedIndexChanged
        ' For "NÃO SE APLICA" the label is emptied, and alterarExame then skips idaparelho because
        ' the label is not numeric.
        If cboidaparelho.Text = "NÃO SE APLICA" Or cboidaparelho.Text.Trim = "" Then
            lblidaparelho.Text = ""
        Else
            BuscaCodigoLabel(lblidaparelho, "tbaparelhos", "descricao", cboidaparelho.Text, "idaparelho", 0)
        End If
    End Sub

    '---- report layouts

    ''' <summary>Opens the layout editor for a new layout of this exam.</summary>
    Private Sub cmdaddLeiaute_Click(sender As Object, e As EventArgs) Handles cmdaddLeiaute.Click
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        ' The editor gets this exam's material, methodology and description as starting values. No
        ' layout id is set for a new layout.
        Dim f As New frmExameslaudos
        f.lblidexame.Text = txtCodigo.Text
        f.lbldescricaoexame.Text = txtdescricao.Text
        f.cboidmaterial.Text = cboidmaterial.Text
        f.lblidmaterial.Text = lblidmaterial.Text
        f.cboidmetodologia.Text = cboidmetodologia.Text
        f.lblidmetodologia.Text = lblidmetodologia.Text
        f.txtdescricao.Text = txtdescricao.Text
        f.Owner = Me
        ' Modal, so the grid is reloaded only after the editor closes.
        f.ShowDialog()
        carregaGridLeiautes()
    End Sub

    Private Sub cmdEditaLeiaute_Click(sender As Object, e As EventArgs) Handles cmdEditaLeiaute.Click
        If dgv2.CurrentRow Is Nothing Then Exit Sub
        Dim f As New frmExameslaudos
        f.lblidexame.Text = txtCodigo.Text
        f.lbldescricaoexame.Text = txtdescricao.Text
        ' The layout id from cell 1 tells the editor which layout to load.
        f.lblIdexamelaudo.Text = dgv2.CurrentRow.Cells(1).Value.ToString
        f.Owner = Me
        f.ShowDialog()
        carregaGridLeiautes()
    End Sub

    Private Sub dgv2_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv2.CellClick
        ' Keeps the id of the clicked layout.
        If e.RowIndex >= 0 Then lblidExamesLaudo.Text = dgv2.Rows(e.RowIndex).Cells(1).Value.ToString
    End Sub

    ''' <summary>The active check of the grid makes that layout the active one of the exam.</summary>
    Private Sub dgv2_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv2.CellContentClick
        ' Only the check in column 0 triggers the update. Header clicks (row -1) are ignored.
        If e.RowIndex < 0 Or e.ColumnIndex <> 0 Then Exit Sub
        Dim l As New clnExameslaudos
        ' The grid is reloaded afterwards so the checks show the stored state.
        l.AtualizaAtivo(txtCodigo.Text, dgv2.Rows(e.RowIndex).Cells(1).Value)
        carregaGridLeiautes()
    End Sub

    Private Sub cmdExportar_Click(sender As Object, e As EventArgs) Handles cmdExportar.Click
        If dgv2.CurrentRow Is Nothing Then
            MsgBox("Escolha o leiaute a exportar", vbInformation, Me.Text)
            Exit Sub
        End If
        ' The layout id and its description are passed to the export. The progress bar is hidden
        ' whether or not it succeeded.
        If exportaDadosLeiaute2(dgv2.CurrentRow.Cells(1).Value, dgv2.CurrentRow.Cells(4).Value.ToString) Then
            MsgBox("Leiaute exportado", vbInformation, Me.Text)
        End If
        ProgressBar1.Visible = False
    End Sub

    Private Sub mskcustooperacional_KeyUp(sender As Object, e As KeyEventArgs) Handles mskcustooperacional.KeyUp
        ' Tab is ignored so that leaving the field doesn't reformat its text.
        If e.KeyCode = Keys.Tab Then Exit Sub
        ' The text is reformatted after each key is released. The two price fields below work the
        ' same way.
        mskcustooperacional.Text = FormataNum(mskcustooperacional, 9, e, 3).ToString
    End Sub

    Private Sub mskqtdch_KeyUp(sender As Object, e As KeyEventArgs) Handles mskqtdch.KeyUp
        If e.KeyCode = Keys.Tab Then Exit Sub
        mskqtdch.Text = FormataNum(mskqtdch, 9, e, 2).ToString
    End Sub

    Private Sub mskvalorreal_KeyUp(sender As Object, e As KeyEventArgs) Handles mskvalorreal.KeyUp
        If e.KeyCode = Keys.Tab Then Exit Sub
        mskvalorreal.Text = FormataNum(mskvalorreal, 9, e, 2).ToString
    End Sub

    Private Sub Campo_GotFocus(sender As Object, e As EventArgs) Handles cboidaparelho.GotFocus, cboidmaterial.GotFocus, cboidmetodologia.GotFocus, cboidsecao.GotFocus, cboidtabeladeprecos.GotFocus, cbosexoaqueseaplica.GotFocus, cbotipoprazoentrega.GotFocus, mskcustooperacional.GotFocus, mskfinalvigencia.GotFocus, mskiniciovigencia.GotFocus, mskprazominentrega.GotFocus, mskqtdch.GotFocus, mskvalorreal.GotFocus, txtabreviacao.GotFocus, txtcbhpm.GotFocus, txtcodamb.GotFocus, txtcodsus.GotFocus, txtdescprocedimento.GotFocus, txtdescricao.GotFocus, txtporte.GotFocus, txtsinominia.GotFocus, txtCodigo.GotFocus
        ' BackColor is set late-bound on sender, so each control listed needs that property.
        sender.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campo_LostFocus(sender As Object, e As EventArgs) Handles cboidaparelho.LostFocus, cboidmaterial.LostFocus, cboidmetodologia.LostFocus, cboidsecao.LostFocus, cboidtabeladeprecos.LostFocus, cbosexoaqueseaplica.LostFocus, cbotipoprazoentrega.LostFocus, mskcustooperacional.LostFocus, mskfinalvigencia.LostFocus, mskiniciovigencia.LostFocus, mskprazominentrega.LostFocus, mskqtdch.LostFocus, mskvalorreal.LostFocus, txtabreviacao.LostFocus, txtcbhpm.LostFocus, txtcodamb.LostFocus, txtcodsus.LostFocus, txtdescprocedimento.LostFocus, txtdescricao.LostFocus, txtporte.LostFocus, txtsinominia.LostFocus
        ' Puts back the normal color set when the field took focus.
        sender.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>Designer events the program gives no work to.</summary>
    Private Sub SemTarefa(sender As Object, e As EventArgs) Handles Dgv1.CellContentClick, mskcustooperacional.MaskInputRejected, mskvalorreal.MaskInputRejected, txtCodigo.TextChanged, txtdescricao.TextChanged
    End Sub
End Class
