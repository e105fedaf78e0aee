Imports MySql.Data.MySqlClient

''' <summary>
''' Maintains system users and their per-screen permissions in tbalcadas. Picking a user in the grid
''' or typing a code calls MostrarUsuario. It fills the fields, loads the permission grid and
''' snapshots the form into vdadosoriginais; Alterar takes a second snapshot into vdadosatuais so
''' gravaLog receives before and after. A new user receives the permissions of the chosen group,
''' Alterar also writes back every grid row, and Excluir deletes the user's permission rows before
''' the user. The buttons switch between new mode (only Incluir) and edit mode (Alterar, Excluir,
''' group and screen buttons).
''' </summary>
Public Class frmUsuarios

    ''' <summary>
    ''' Form snapshot taken by dadosatuais(Me) when a user is shown. It is Nothing until then and is
    ''' passed to gravaLog as it stands.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array

    ''' <summary>
    ''' Tag gives the table name passed, lower-cased, to gravaLog. The action codes used in this
    ''' form are 1 on open, 2 after an insert, 3 after an update and 4 after a delete.
    ''' </summary>
    Private Sub frmUsuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Tag = "TBUSUARIOS"
        ConfigForm(Me)
        ' An item's position equals the stored perfilsistema, because PreencheClasse saves
        ' SelectedIndex and MostrarUsuario restores it, so the order of these items must not
        ' change.
        cboperfilsistema.Items.Clear()
        cboperfilsistema.Items.Add("0 - Usuário")
        cboperfilsistema.Items.Add("1 - Supervisor")
        cboperfilsistema.Items.Add("2 - Gerente")
        cboperfilsistema.Items.Add("3 - Administrador")
        cboperfilsistema.DropDownStyle = ComboBoxStyle.DropDownList
        EncheComboDesc(cboidgrupousuario, "tbgrupousuarios", "descricao", "idgrupousuario", "descricao")
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        LimparForm()
        cmdPesquisar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Returns to new-user mode: the code box is editable, the profile is Usuário, activation is
    ''' today, the permission grid is empty, and only Incluir is enabled.
    ''' </summary>
    Private Sub LimparForm()
        txtCodigo.Text = ""
        txtCodigo.Enabled = True
        txtusuario.Text = ""
        txtnome.Text = ""
        cboperfilsistema.SelectedIndex = 0
        cboidgrupousuario.SelectedIndex = -1
        lblidgrupousuario.Text = ""
        txtsenhausuario.Text = ""
        txtconfirmasenha.Text = ""
        mskdataexpiracaosenha.Text = ""
        mskdataativacao.Text = Date.Today.ToShortDateString
        mskdatabloqueio.Text = ""
        txtmotivobloqueio.Text = ""
        dgvAlcadas.DataSource = Nothing
        cmdAlterar.Enabled = False
        cmdExcluir.Enabled = False
        cmdIncluir.Enabled = True
        cmdAtribuirGrupo.Enabled = False
        cmdIncluirTelas.Enabled = False
    End Sub

    ''' <summary>
    ''' A blank or invalid mask gives Nothing, which is a Date of year 1; MostrarUsuario turns that
    ''' back into an empty field through its Year &gt; 1 test.
    ''' </summary>
    Private Function DataCampo(ByVal pCampo As MaskedTextBox) As Date
        If IsDate(pCampo.Text) Then Return CDate(pCampo.Text)
        Return Nothing
    End Function

    Private Sub MostrarUsuario(ByVal pId As Integer)
        Dim vUsu As New clnUsuarios
        vUsu.Buscar("idusuario", pId)
        ' On an unknown code the message is shown and the fields keep their previous contents.
        If vUsu.NumRegistros = 0 Then
            MsgBox("Usuário não encontrado", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        txtCodigo.Text = vUsu.idusuario
        txtCodigo.Enabled = False
        txtusuario.Text = vUsu.usuario
        txtnome.Text = vUsu.nome
        ' The stored profile is used directly as the combo index, so it must lie between 0 and 3.
        cboperfilsistema.SelectedIndex = vUsu.perfilsistema
        lblidgrupousuario.Text = ""
        cboidgrupousuario.Text = ""
        ' The group label is filled only when BuscaDescricao finds the group; otherwise it stays
        ' blank and Validar will require a group before saving.
        If BuscaDescricao(cboidgrupousuario, "tbgrupousuarios", "idgrupousuario", vUsu.idgrupousuario, "descricao") Then lblidgrupousuario.Text = vUsu.idgrupousuario
        ' The stored password goes into both boxes, so an unchanged password passes Validar's
        ' confirmation check.
        txtsenhausuario.Text = vUsu.senhausuario
        txtconfirmasenha.Text = vUsu.senhausuario
        ' Year 1 marks an unset date; for example, a user with no expiry shows an empty field.
        mskdataexpiracaosenha.Text = If(vUsu.dataexpiracaosenha.Year > 1, vUsu.dataexpiracaosenha.ToShortDateString, "")
        mskdataativacao.Text = If(vUsu.dataativacao.Year > 1, vUsu.dataativacao.ToShortDateString, "")
        mskdatabloqueio.Text = If(vUsu.databloqueio.Year > 1, vUsu.databloqueio.ToShortDateString, "")
        txtmotivobloqueio.Text = vUsu.motivobloqueio
        CarregaAlcadas()
        cmdAlterar.Enabled = True
        cmdExcluir.Enabled = True
        cmdIncluir.Enabled = False
        cmdAtribuirGrupo.Enabled = True
        cmdIncluirTelas.Enabled = True
        ' The snapshot is taken after every field is filled, so it is the before state for the
        ' next Alterar log.
        vdadosoriginais = dadosatuais(Me)
    End Sub

    Private Sub CarregaAlcadas()
        Dim vAlc As New clnAlcadas
        ' CInt then ToString normalises the typed code; for example, " 007" becomes "7".
        dgvAlcadas.DataSource = vAlc.PesquisarGridAlcada("tbalcadas.idusuario", "=", CInt(txtCodigo.Text).ToString, "").Tables(0)
        For Each c As DataGridViewColumn In dgvAlcadas.Columns
            ' Only the six permission flags are editable. The id and form-name columns are hidden,
            ' but GravaAlcadas still reads idalcada and nomeform from them.
            c.ReadOnly = Not (c.Name = "acessar" Or c.Name = "incluir" Or c.Name = "alterar" Or c.Name = "excluir" Or c.Name = "imprimir" Or c.Name = "outro")
            c.Visible = Not (c.Name = "idalcada" Or c.Name = "idusuario" Or c.Name = "idformulario" Or c.Name = "nome" Or c.Name = "nomeform")
        Next
    End Sub

    ''' <summary>Confere os campos obrigatórios; devolve o texto dos erros (vazio quando tudo certo).</summary>
    Private Function Validar() As String
        Dim vErro As New System.Text.StringBuilder
        If txtusuario.Text.Trim = "" Then vErro.Append("Informe o usuário (login)").Append(vbCr)
        If txtnome.Text.Trim = "" Then vErro.Append("Informe o nome").Append(vbCr)
        ' The password is not trimmed and must match the confirmation exactly.
        If txtsenhausuario.Text = "" Then vErro.Append("Informe a senha").Append(vbCr)
        If txtsenhausuario.Text <> txtconfirmasenha.Text Then vErro.Append("A confirmação não confere com a senha").Append(vbCr)
        If lblidgrupousuario.Text.Trim = "" Then vErro.Append("Informe o grupo do usuário").Append(vbCr)
        ' Only the activation date is required; the blocking and expiry dates may stay blank.
        If Not IsDate(mskdataativacao.Text) Then vErro.Append("Informe uma data de ativação válida").Append(vbCr)
        Return vErro.ToString
    End Function

    Private Sub PreencheClasse(ByVal vUsu As clnUsuarios)
        vUsu.usuario = txtusuario.Text.Trim
        vUsu.nome = txtnome.Text.Trim
        vUsu.perfilsistema = cboperfilsistema.SelectedIndex
        ' Val of a blank label would give 0, but Validar has already required a group.
        vUsu.idgrupousuario = Val(lblidgrupousuario.Text)
        vUsu.senhausuario = txtsenhausuario.Text
        vUsu.dataativacao = DataCampo(mskdataativacao)
        vUsu.databloqueio = DataCampo(mskdatabloqueio)
        vUsu.motivobloqueio = txtmotivobloqueio.Text.Trim
        vUsu.dataexpiracaosenha = DataCampo(mskdataexpiracaosenha)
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
        Dim vUsu As New clnUsuarios
        ' Login uniqueness is checked with the same trimmed text that PreencheClasse stores.
        vUsu.Buscar("usuario", txtusuario.Text.Trim)
        If vUsu.NumRegistros > 0 Then
            MsgBox("Já existe um usuário com esse login", MsgBoxStyle.Critical, "Erro")
            Exit Sub
        End If
        ' A fresh instance is filled, so nothing loaded by the search above goes into the new
        ' record.
        vUsu = New clnUsuarios
        PreencheClasse(vUsu)
        vUsu.Gravar()
        ' The id from BuscarCod is used for the group permissions, the log and reloading the form.
        Dim vId As Integer = vUsu.BuscarCod
        ' O novo usuário recebe as permissões do grupo escolhido.
        Dim vGrupo As New clnGrupousuarios
        vGrupo.atribuiPermissoes(vId, Val(lblidgrupousuario.Text))
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "", vId, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        MsgBox("Usuário incluído com o código " & vId, MsgBoxStyle.Information, Me.Text)
        cmdPesquisar_Click(sender, e)
        ' Reloading switches the form to edit mode with the new user's permission grid.
        MostrarUsuario(vId)
    End Sub

    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        ' Nothing happens unless a user is loaded, since only then is the code numeric.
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
        Dim vUsu As New clnUsuarios
        PreencheClasse(vUsu)
        ' The id is set after PreencheClasse because that method does not fill it.
        vUsu.idusuario = CInt(txtCodigo.Text)
        vUsu.Editar()
        ' Every grid row is written back after the user record is updated, each by its own
        ' idalcada.
        GravaAlcadas()
        ' Taken after saving, so it pairs with the vdadosoriginais snapshot from MostrarUsuario.
        vdadosatuais = dadosatuais(Me)
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "", vUsu.idusuario, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        MsgBox("Usuário alterado", MsgBoxStyle.Information, Me.Text)
        cmdPesquisar_Click(sender, e)
        MostrarUsuario(vUsu.idusuario)
    End Sub

    ''' <summary>Grava as marcações da grade de permissões (tbalcadas) do usuário.</summary>
    Private Sub GravaAlcadas()
        dgvAlcadas.EndEdit()
        For Each r As DataGridViewRow In dgvAlcadas.Rows
            Dim vAlc As New clnAlcadas
            ' Each flag is stored as 1 or 0 from the check box value.
            vAlc.acessar = IIf(CBool(r.Cells("acessar").Value), 1, 0)
            vAlc.incluir = IIf(CBool(r.Cells("incluir").Value), 1, 0)
            vAlc.alterar = IIf(CBool(r.Cells("alterar").Value), 1, 0)
            vAlc.excluir = IIf(CBool(r.Cells("excluir").Value), 1, 0)
            vAlc.imprimir = IIf(CBool(r.Cells("imprimir").Value), 1, 0)
            vAlc.outro = IIf(CBool(r.Cells("outro").Value), 1, 0)
            vAlc.nomeform = r.Cells("nomeform").Value.ToString
            vAlc.EditarGrid(r.Cells("idalcada").Value.ToString)
        Next
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If PodeExcluir(Me.Name) = False Then
            MsgBox("Você não tem alçada para excluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        ' varCodUsuario is the code of the logged-in user, so users cannot delete themselves.
        If CInt(txtCodigo.Text) = varCodUsuario Then
            MsgBox("Não é possível excluir o usuário conectado", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If MsgBox("Confirma a exclusão do usuário " & txtusuario.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
        Dim vId As Integer = CInt(txtCodigo.Text)
        Dim vDados As New clsDados
        ' Permission rows are removed before the user, so none are left referring to a deleted id.
        vDados.ExecutarComando("delete from tbalcadas where idusuario = @id", New MySqlParameter("@id", vId))
        Dim vUsu As New clnUsuarios
        vUsu.idusuario = vId
        vUsu.Excluir()
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 4, "", vId, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        MsgBox("Usuário excluído", MsgBoxStyle.Information, Me.Text)
        LimparForm()
        cmdPesquisar_Click(sender, e)
    End Sub

    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        Dim vUsu As New clnUsuarios
        dgvPesquisa.DataSource = vUsu.PesquisarResumido("idusuario", ">", "0", "").Tables(0)
    End Sub

    ''' <summary>
    ''' Handles both single and double clicks; row index -1 (the header) is ignored.
    ''' </summary>
    Private Sub dgvPesquisa_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPesquisa.CellDoubleClick, dgvPesquisa.CellClick
        If e.RowIndex < 0 Then Exit Sub
        MostrarUsuario(CInt(dgvPesquisa.Rows(e.RowIndex).Cells("idusuario").Value))
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        LimparForm()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Typing a code and leaving the box loads that user. The colour is restored here because
    ''' Campos_LostFocus does not handle txtCodigo.
    ''' </summary>
    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtCodigo.BackColor = vCorPadraoCampo
        If IsNumeric(txtCodigo.Text) Then MostrarUsuario(CInt(txtCodigo.Text))
    End Sub

    Private Sub cboidgrupousuario_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidgrupousuario.SelectedIndexChanged
        ' Blank text is ignored, as after LimparForm sets the index to -1; otherwise the matching
        ' id goes into lblidgrupousuario.
        If Trim(cboidgrupousuario.Text) = "" Then Exit Sub
        BuscaCodigoLabel(lblidgrupousuario, "tbgrupousuarios", "descricao", cboidgrupousuario.Text, "idgrupousuario", 0)
    End Sub

    Private Sub cmdAtribuirGrupo_Click(sender As Object, e As EventArgs) Handles cmdAtribuirGrupo.Click
        ' Needs both a loaded user and a resolved group.
        If Not IsNumeric(txtCodigo.Text) Or lblidgrupousuario.Text.Trim = "" Then Exit Sub
        If MsgBox("As permissões atuais do usuário serão substituídas pelas do grupo " & cboidgrupousuario.Text & vbCr & "Confirma?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
        Dim vGrupo As New clnGrupousuarios
        ' The grid is reloaded only when atribuiPermissoes reports success.
        If vGrupo.atribuiPermissoes(txtCodigo.Text, lblidgrupousuario.Text) Then
            CarregaAlcadas()
        Else
            MsgBox("Não foi possível copiar as permissões do grupo", MsgBoxStyle.Critical, Me.Text)
        End If
    End Sub

    ''' <summary>Cria, sem acesso, as linhas de tbalcadas das telas que o usuário ainda não tem.</summary>
    Private Sub cmdIncluirTelas_Click(sender As Object, e As EventArgs) Handles cmdIncluirTelas.Click
        ' Runs one query per form; forms that already have a row are left as they are. New rows
        ' get only the user, form and form name.
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim vForms As New clnFormularios
        Dim ds As DataSet = vForms.Pesquisar("idformulario", ">", "0", "")
        Dim vDados As New clsDados
        For Each r As DataRow In ds.Tables(0).Rows
            Dim dsTem As DataSet = vDados.RetornarDataSet("select idalcada from tbalcadas where idusuario = @u and idformulario = @f", New MySqlParameter("@u", CInt(txtCodigo.Text)), New MySqlParameter("@f", CInt(r("idformulario"))))
            If dsTem.Tables(0).Rows.Count = 0 Then
                Dim vAlc As New clnAlcadas
                vAlc.idusuario = CInt(txtCodigo.Text)
                vAlc.idformulario = CInt(r("idformulario"))
                vAlc.nomeform = r("nomeform").ToString
                vAlc.Gravar()
            End If
        Next
        CarregaAlcadas()
    End Sub

    Private Sub Campos_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus, txtusuario.GotFocus, txtnome.GotFocus, cboperfilsistema.GotFocus, cboidgrupousuario.GotFocus, txtsenhausuario.GotFocus, txtconfirmasenha.GotFocus, mskdataexpiracaosenha.GotFocus, mskdataativacao.GotFocus, mskdatabloqueio.GotFocus, txtmotivobloqueio.GotFocus
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    ''' <summary>
    ''' txtCodigo is handled by its own LostFocus handler.
    ''' </summary>
    Private Sub Campos_LostFocus(sender As Object, e As EventArgs) Handles txtusuario.LostFocus, txtnome.LostFocus, cboperfilsistema.LostFocus, cboidgrupousuario.LostFocus, txtsenhausuario.LostFocus, txtconfirmasenha.LostFocus, mskdataexpiracaosenha.LostFocus, mskdataativacao.LostFocus, mskdatabloqueio.LostFocus, txtmotivobloqueio.LostFocus
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

End Class
