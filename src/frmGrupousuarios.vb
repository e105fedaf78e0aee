Imports MySql.Data.MySqlClient

Public Class frmGrupousuarios

    ''' <summary>
    ''' vdadosoriginais is the snapshot taken in MostrarGrupo, and vdadosatuais is filled only in
    ''' cmdAlterar_Click. The include and delete logs pass whatever these hold at that moment.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array

    Private Sub frmGrupousuarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The Tag must be set before gravaLog, because every log call here uses it in lower case,
        ' "tbgrupousuarios", as the table name.
        Me.Tag = "TBGRUPOUSUARIOS"
        ConfigForm(Me)
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        LimparForm()
        cmdPesquisar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' This puts the form in the new-group state: the code field is editable and, of the record
    ''' buttons, only Incluir is enabled.
    ''' </summary>
    Private Sub LimparForm()
        txtCodigo.Text = ""
        txtCodigo.Enabled = True
        txtdescricao.Text = ""
        txtobservacoes.Text = ""
        dgvAlcadas.DataSource = Nothing
        cmdAlterar.Enabled = False
        cmdExcluir.Enabled = False
        cmdIncluir.Enabled = True
        cmdIncluirTelas.Enabled = False
    End Sub

    ''' <summary>
    ''' If the group is not found, a message is shown and the fields and buttons keep their previous
    ''' state. On success the code is locked and the edit, delete and screen buttons are enabled.
    ''' </summary>
    Private Sub MostrarGrupo(ByVal pId As Integer)
        Dim vGrupo As New clnGrupousuarios
        vGrupo.Buscar("idgrupousuario", pId)
        If vGrupo.NumRegistros = 0 Then
            MsgBox("Grupo não encontrado", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        txtCodigo.Text = vGrupo.idgrupousuario
        txtCodigo.Enabled = False
        txtdescricao.Text = vGrupo.descricao
        txtobservacoes.Text = vGrupo.observacoes
        CarregaAlcadas()
        cmdAlterar.Enabled = True
        cmdExcluir.Enabled = True
        cmdIncluir.Enabled = False
        cmdIncluirTelas.Enabled = True
        ' The snapshot is taken after the permissions grid loads, so the log of a later change
        ' compares against fully loaded values.
        vdadosoriginais = dadosatuais(Me)
    End Sub

    Private Sub CarregaAlcadas()
        Dim vAlc As New clnAlcadasgrupo
        ' CInt then ToString normalises the typed code, so " 07" is searched as "7".
        dgvAlcadas.DataSource = vAlc.PesquisarGridAlcadaGrupo("tbalcadasgrupo.idgrupousuario", "=", CInt(txtCodigo.Text).ToString, "").Tables(0)
        For Each c As DataGridViewColumn In dgvAlcadas.Columns
            ' Only the six permission columns stay editable. The id columns and descricao are
            ' hidden.
            c.ReadOnly = Not (c.Name = "acessar" Or c.Name = "incluir" Or c.Name = "alterar" Or c.Name = "excluir" Or c.Name = "imprimir" Or c.Name = "outro")
            c.Visible = Not (c.Name = "idalcadagrupo" Or c.Name = "idgrupousuario" Or c.Name = "idformulario" Or c.Name = "descricao")
        Next
    End Sub

    Private Sub GravaAlcadas()
        ' EndEdit commits a checkbox still being edited, so the last click is included in the
        ' save.
        dgvAlcadas.EndEdit()
        For Each r As DataGridViewRow In dgvAlcadas.Rows
            Dim vAlc As New clnAlcadasgrupo
            ' A checked box is stored as 1 and an unchecked one as 0. Every row is written back by
            ' its idalcadagrupo, whether it changed or not.
            vAlc.acessar = IIf(CBool(r.Cells("acessar").Value), 1, 0)
            vAlc.incluir = IIf(CBool(r.Cells("incluir").Value), 1, 0)
            vAlc.alterar = IIf(CBool(r.Cells("alterar").Value), 1, 0)
            vAlc.excluir = IIf(CBool(r.Cells("excluir").Value), 1, 0)
            vAlc.imprimir = IIf(CBool(r.Cells("imprimir").Value), 1, 0)
            vAlc.outro = IIf(CBool(r.Cells("outro").Value), 1, 0)
            vAlc.Editar(r.Cells("idalcadagrupo").Value.ToString)
        Next
    End Sub

    ''' <summary>
    ''' After the insert, BuscarCod gives the id used for the log and the message. The group is then
    ''' shown and cmdIncluirTelas_Click creates its permission rows, so a new group starts with one
    ''' row per form.
    ''' </summary>
    Private Sub cmdIncluir_Click(sender As Object, e As EventArgs) Handles cmdIncluir.Click
        If PodeIncluir(Me.Name) = False Then
            MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        If txtdescricao.Text.Trim = "" Then
            MsgBox("Informe a descrição do grupo", MsgBoxStyle.Critical, "Erro")
            txtdescricao.Focus()
            Exit Sub
        End If
        Dim vGrupo As New clnGrupousuarios
        vGrupo.descricao = txtdescricao.Text.Trim
        vGrupo.observacoes = txtobservacoes.Text.Trim
        vGrupo.Gravar()
        Dim vId As Integer = vGrupo.BuscarCod
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "", vId, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        MsgBox("Grupo incluído com o código " & vId, MsgBoxStyle.Information, Me.Text)
        cmdPesquisar_Click(sender, e)
        MostrarGrupo(vId)
        cmdIncluirTelas_Click(sender, e)
    End Sub

    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If PodeAlterar(Me.Name) = False Then
            MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
            Exit Sub
        End If
        If txtdescricao.Text.Trim = "" Then
            MsgBox("Informe a descrição do grupo", MsgBoxStyle.Critical, "Erro")
            txtdescricao.Focus()
            Exit Sub
        End If
        Dim vGrupo As New clnGrupousuarios
        vGrupo.idgrupousuario = CInt(txtCodigo.Text)
        vGrupo.descricao = txtdescricao.Text.Trim
        vGrupo.observacoes = txtobservacoes.Text.Trim
        ' The group row is saved before GravaAlcadas writes the grid. Only then is vdadosatuais
        ' captured, so the log compares it with the snapshot from the last load.
        vGrupo.Editar()
        GravaAlcadas()
        vdadosatuais = dadosatuais(Me)
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "", vGrupo.idgrupousuario, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        MsgBox("Grupo alterado", MsgBoxStyle.Information, Me.Text)
        cmdPesquisar_Click(sender, e)
        ' Reloading the group also refreshes vdadosoriginais for the next change.
        MostrarGrupo(vGrupo.idgrupousuario)
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If PodeExcluir(Me.Name) = False Then
            MsgBox("Você não tem alçada para excluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        Dim vGrupo As New clnGrupousuarios
        ' Deletion stops when PesquisarGridGrupo returns any row for this group id.
        If vGrupo.PesquisarGridGrupo("tbgrupousuarios.idgrupousuario", "=", CInt(txtCodigo.Text).ToString, "").Tables(0).Rows.Count > 0 Then
            MsgBox("Há usuários neste grupo; ele não pode ser excluído", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If MsgBox("Confirma a exclusão do grupo " & txtdescricao.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
        Dim vId As Integer = CInt(txtCodigo.Text)
        Dim vDados As New clsDados
        ' The permission rows that reference the group are removed before the group row itself.
        vDados.ExecutarComando("delete from tbalcadasgrupo where idgrupousuario = @id", New MySqlParameter("@id", vId))
        vGrupo.idgrupousuario = vId
        vGrupo.Excluir()
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 4, "", vId, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        MsgBox("Grupo excluído", MsgBoxStyle.Information, Me.Text)
        LimparForm()
        cmdPesquisar_Click(sender, e)
    End Sub

    Private Sub cmdPesquisar_Click(sender As Object, e As EventArgs) Handles cmdPesquisar.Click
        Dim vGrupo As New clnGrupousuarios
        ' The filter "> 0" lists every group with a positive id.
        dgvPesquisa.DataSource = vGrupo.Pesquisar("idgrupousuario", ">", "0", "").Tables(0)
    End Sub

    Private Sub dgvPesquisa_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvPesquisa.CellClick
        ' A click on the header row gives RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        MostrarGrupo(CInt(dgvPesquisa.Rows(e.RowIndex).Cells("idgrupousuario").Value))
    End Sub

    ''' <summary>Cria, sem acesso, as linhas de tbalcadasgrupo das telas que o grupo ainda não tem.</summary>
    Private Sub cmdIncluirTelas_Click(sender As Object, e As EventArgs) Handles cmdIncluirTelas.Click
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim vForms As New clnFormularios
        Dim ds As DataSet = vForms.Pesquisar("idformulario", ">", "0", "")
        Dim vDados As New clsDados
        For Each r As DataRow In ds.Tables(0).Rows
            ' Each form is checked for this group separately, and a row is inserted only where
            ' none exists. Running the button again therefore adds no duplicates.
            Dim dsTem As DataSet = vDados.RetornarDataSet("select idalcadagrupo from tbalcadasgrupo where idgrupousuario = @g and idformulario = @f", New MySqlParameter("@g", CInt(txtCodigo.Text)), New MySqlParameter("@f", CInt(r("idformulario"))))
            If dsTem.Tables(0).Rows.Count = 0 Then
                Dim vAlc As New clnAlcadasgrupo
                vAlc.idgrupousuario = CInt(txtCodigo.Text)
                vAlc.idformulario = CInt(r("idformulario"))
                ' Only the group and form ids are set before Gravar.
                vAlc.Gravar()
            End If
        Next
        ' The grid is reloaded so the new rows can be edited at once.
        CarregaAlcadas()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        LimparForm()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtCodigo.BackColor = vCorPadraoCampo
        ' Leaving the field with a numeric code loads that group. Any other text leaves the form
        ' as it is.
        If IsNumeric(txtCodigo.Text) Then MostrarGrupo(CInt(txtCodigo.Text))
    End Sub

    ''' <summary>
    ''' The code field shares this highlight, but its LostFocus is handled separately because it
    ''' also loads the group.
    ''' </summary>
    Private Sub Campos_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus, txtdescricao.GotFocus, txtobservacoes.GotFocus
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campos_LostFocus(sender As Object, e As EventArgs) Handles txtdescricao.LostFocus, txtobservacoes.LostFocus
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

End Class
