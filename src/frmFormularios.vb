Imports MySql.Data.MySqlClient

Public Class frmFormularios

    ''' <summary>
    ''' Snapshots of the screen, taken with dadosatuais, that every gravaLog call passes as the
    ''' before and after values. vdadosoriginais is set whenever MostrarFormulario loads a record,
    ''' and vdadosatuais is set after an edit. At load and insert they keep whatever they last held.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array

    ''' <summary>
    ''' Tag holds the table name, which is lowercased for every gravaLog call. The operation codes
    ''' used in this form are 1 at load, 2 insert, 3 alter and 4 delete. The list is then cleared
    ''' and the grid filled.
    ''' </summary>
    Private Sub frmFormularios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Tag = "TBFORMULARIOS"
        ConfigForm(Me)
        cbotipo.Items.Clear()
        ' The item order matters: the combo index is stored as tipo, so "0 - Cadastro" must stay
        ' at index 0, and so on.
        cbotipo.Items.Add("0 - Cadastro")
        cbotipo.Items.Add("1 - Movimento")
        cbotipo.Items.Add("2 - Relatório")
        cbotipo.Items.Add("3 - Outro")
        ' DropDownList keeps SelectedIndex on one of the four items, so PreencheClasse never saves
        ' -1 as tipo.
        cbotipo.DropDownStyle = ComboBoxStyle.DropDownList
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        LimparForm()
        cmdPesquisar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Resets the screen to new-record mode: the code is editable, sistema and tipo take their
    ''' defaults, the first three permission boxes are checked, and only Incluir is enabled.
    ''' </summary>
    Private Sub LimparForm()
        txtCodigo.Text = ""
        txtCodigo.Enabled = True
        txtnomeform.Text = ""
        txtdescricaoform.Text = ""
        txtsistema.Text = "JALNENEX"
        cbotipo.SelectedIndex = 0
        chkinclusao.Checked = True
        chkalteracao.Checked = True
        chkexclusao.Checked = True
        chkimpressao.Checked = False
        chkoutro.Checked = False
        txtdescricaooutro.Text = ""
        cmdAlterar.Enabled = False
        cmdExcluir.Enabled = False
        cmdIncluir.Enabled = True
    End Sub

    ''' <summary>
    ''' Loads one record by id. If none is found, it shows a message and leaves the screen
    ''' unchanged. Otherwise it locks the code, switches the buttons to edit mode and stores the
    ''' snapshot used as the "before" data in the alter log.
    ''' </summary>
    Private Sub MostrarFormulario(ByVal pId As Integer)
        Dim vForm As New clnFormularios
        vForm.Buscar("idformulario", pId)
        If vForm.NumRegistros = 0 Then
            MsgBox("Tela não encontrada", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        txtCodigo.Text = vForm.idformulario
        txtCodigo.Enabled = False
        txtnomeform.Text = vForm.nomeform
        txtdescricaoform.Text = vForm.descricaoform
        txtsistema.Text = vForm.sistema
        ' An out-of-range tipo falls back to the first item. For example, tipo 5 with four items
        ' gives index 0.
        cbotipo.SelectedIndex = IIf(vForm.tipo >= 0 And vForm.tipo < cbotipo.Items.Count, vForm.tipo, 0)
        ' Any nonzero stored flag checks its box; PreencheClasse writes the flags back as 1 or 0
        ' only.
        chkinclusao.Checked = (vForm.inclusao <> 0)
        chkalteracao.Checked = (vForm.alteracao <> 0)
        chkexclusao.Checked = (vForm.exclusao <> 0)
        chkimpressao.Checked = (vForm.impressao <> 0)
        chkoutro.Checked = (vForm.outro <> 0)
        txtdescricaooutro.Text = vForm.descricaooutro
        cmdAlterar.Enabled = True
        cmdExcluir.Enabled = True
        cmdIncluir.Enabled = False
        vdadosoriginais = dadosatuais(Me)
    End Sub

    ''' <summary>
    ''' Collects every missing-field message separated by vbCr; the callers treat an empty string as
    ''' valid.
    ''' </summary>
    Private Function Validar() As String
        Dim vErro As New System.Text.StringBuilder
        If txtnomeform.Text.Trim = "" Then vErro.Append("Informe o nome interno da tela (ex.: frmClientes)").Append(vbCr)
        If txtdescricaoform.Text.Trim = "" Then vErro.Append("Informe a descrição da tela").Append(vbCr)
        Return vErro.ToString
    End Function

    ''' <summary>
    ''' Copies the trimmed screen values into vForm but never sets idformulario; cmdAlterar sets the
    ''' id itself before Editar.
    ''' </summary>
    Private Sub PreencheClasse(ByVal vForm As clnFormularios)
        vForm.nomeform = txtnomeform.Text.Trim
        vForm.descricaoform = txtdescricaoform.Text.Trim
        vForm.sistema = txtsistema.Text.Trim
        vForm.tipo = cbotipo.SelectedIndex
        vForm.inclusao = IIf(chkinclusao.Checked, 1, 0)
        vForm.alteracao = IIf(chkalteracao.Checked, 1, 0)
        vForm.exclusao = IIf(chkexclusao.Checked, 1, 0)
        vForm.impressao = IIf(chkimpressao.Checked, 1, 0)
        vForm.outro = IIf(chkoutro.Checked, 1, 0)
        vForm.descricaooutro = txtdescricaooutro.Text.Trim
    End Sub

    Private Sub cmdIncluir_Click(sender As Object, e As EventArgs) Handles cmdIncluir.Click
        If PodeIncluir(Me.Name) = False Then
            MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        Dim vErro As String = Validar()
        If vErro <> "" Then
            MsgBox(vErro, MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        Dim vForm As New clnFormularios
        ' Rejects a second record with the same trimmed nomeform. The object is replaced before
        ' Gravar so fields of a found record cannot carry over.
        vForm.Buscar("nomeform", txtnomeform.Text.Trim)
        If vForm.NumRegistros > 0 Then
            MsgBox("Essa tela já está cadastrada (código " & vForm.idformulario & ")", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        vForm = New clnFormularios
        PreencheClasse(vForm)
        vForm.Gravar()
        ' The id that is logged, reported and reloaded is whatever BuscarCod returns after Gravar.
        Dim vId As Integer = vForm.BuscarCod
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "", vId, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        MsgBox("Tela incluída com o código " & vId, MsgBoxStyle.Information, Me.Text)
        cmdPesquisar_Click(sender, e)
        ' Refreshes the grid, then shows the saved record, which leaves the screen in edit mode.
        MostrarFormulario(vId)
    End Sub

    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        ' Without a numeric code, which is the state after LimparForm, the click does nothing.
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If PodeAlterar(Me.Name) = False Then
            MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
            Exit Sub
        End If
        Dim vErro As String = Validar()
        If vErro <> "" Then
            MsgBox(vErro, MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        Dim vForm As New clnFormularios
        PreencheClasse(vForm)
        vForm.idformulario = CInt(txtCodigo.Text)
        vForm.Editar()
        ' The after snapshot is taken from the screen, so the log pairs it with the one
        ' MostrarFormulario took when the record was opened.
        vdadosatuais = dadosatuais(Me)
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "", vForm.idformulario, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        MsgBox("Tela alterada", MsgBoxStyle.Information, Me.Text)
        cmdPesquisar_Click(sender, e)
        MostrarFormulario(vForm.idformulario)
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If PodeExcluir(Me.Name) = False Then
            MsgBox("Você não tem alçada para excluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        ' With YesNo, only the Yes answer gets past this line.
        If MsgBox("Confirma a exclusão da tela " & txtdescricaoform.Text & "?" & vbCr & "As permissões dadas a ela também serão excluídas", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
        Dim vId As Integer = CInt(txtCodigo.Text)
        Dim vDados As New clsDados
        ' The permission rows in tbalcadas and tbalcadasgrupo are deleted, by parameterized id,
        ' before the record they point to.
        vDados.ExecutarComando("delete from tbalcadas where idformulario = @id", New MySqlParameter("@id", vId))
        vDados.ExecutarComando("delete from tbalcadasgrupo where idformulario = @id", New MySqlParameter("@id", vId))
        Dim vForm As New clnFormularios
        vForm.idformulario = vId
        vForm.Excluir()
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 4, "", vId, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        MsgBox("Tela excluída", MsgBoxStyle.Information, Me.Text)
        LimparForm()
        cmdPesquisar_Click(sender, e)
    End Sub

    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        Dim vForm As New clnFormularios
        ' The filter idformulario > 0 lists every record with a positive id; the first table of
        ' the result is bound to the grid.
        dgvPesquisa.DataSource = vForm.Pesquisar("idformulario", ">", "0", "").Tables(0)
    End Sub

    Private Sub dgvPesquisa_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPesquisa.CellClick
        ' Clicking a header gives RowIndex -1, which is ignored.
        If e.RowIndex < 0 Then Exit Sub
        ' The grid must expose a column named idformulario for this lookup.
        MostrarFormulario(CInt(dgvPesquisa.Rows(e.RowIndex).Cells("idformulario").Value))
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        LimparForm()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' txtCodigo is missing from Campos_LostFocus, so its color is reset here. A numeric code loads
    ''' that record, or shows "not found".
    ''' </summary>
    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtCodigo.BackColor = vCorPadraoCampo
        If IsNumeric(txtCodigo.Text) Then MostrarFormulario(CInt(txtCodigo.Text))
    End Sub

    ''' <summary>
    ''' Highlights whichever of the listed controls takes focus; the LostFocus handlers restore the
    ''' default color.
    ''' </summary>
    Private Sub Campos_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus, txtnomeform.GotFocus, txtdescricaoform.GotFocus, txtsistema.GotFocus, cbotipo.GotFocus, txtdescricaooutro.GotFocus
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campos_LostFocus(sender As Object, e As EventArgs) Handles txtnomeform.LostFocus, txtdescricaoform.LostFocus, txtsistema.LostFocus, cbotipo.LostFocus, txtdescricaooutro.LostFocus
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

End Class
