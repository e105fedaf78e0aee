Imports MySql.Data.MySqlClient

''' <summary>
''' Cadastro das estatísticas de resultados (tbrestatisticas) e dos exames que cada uma reúne, com a
''' propriedade a imprimir e a condição sobre o resultado (tbestatisticaexames). O relatório de
''' estatísticas (frmImpPedidosR, relatório 15) usa o que aqui se cadastra.
''' </summary>
Public Class frmRestatisticas
    ''' <summary>
    ''' cEstatistica holds the statistic last loaded by Buscar and is reused by save and delete.
    ''' vIncluindo tells cmdAdd whether to insert (Gravar) or update (Editar).
    ''' </summary>
    Dim cEstatistica As New clnRestatisticas
    Dim vIncluindo As Boolean = False

    Private Sub frmRestatisticas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modJalnenex.ConfigForm(Me)
        Dim cDados As New clsDados
        cboidexame.DisplayMember = "descricao"
        cboidexame.ValueMember = "idexame"
        ' DisplayMember and ValueMember are set before DataSource, so binding raises
        ' SelectedIndexChanged with a numeric value, and that event loads the layouts of the first
        ' exam.
        cboidexame.DataSource = cDados.RetornarDataSet("Select idexame, descricao From tbexames order by descricao").Tables(0)
        ' "=" is the only operator offered, and it is preselected.
        cbooperador.Items.Add("=")
        cbooperador.SelectedIndex = 0
        ' Fills the list and then empties the editor, so the form opens with no statistic loaded
        ' and every button that needs a code disabled.
        PesquisarEstatisticas()
        LimparForm()
        HabilitaCampos(False)
    End Sub

    Private Sub frmRestatisticas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is replaced by Tab so it moves between fields. Keys typed in child controls reach
        ' this handler only when KeyPreview is on.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub Campo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdescricao.GotFocus, txtrotulo.GotFocus, txtcondicao.GotFocus, txtPesquisa.GotFocus,
            cboidexame.GotFocus, cboidexamelaudo.GotFocus, cboidexamelaudopropriedade_imprimir.GotFocus, cboidexamelaudopropriedade_condicao.GotFocus, cbooperador.GotFocus
        ' sender is late-bound, so every control listed in Handles must have a BackColor property.
        sender.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdescricao.LostFocus, txtrotulo.LostFocus, txtcondicao.LostFocus, txtPesquisa.LostFocus,
            cboidexame.LostFocus, cboidexamelaudo.LostFocus, cboidexamelaudopropriedade_imprimir.LostFocus, cboidexamelaudopropriedade_condicao.LostFocus, cbooperador.LostFocus
        sender.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>
    ''' Clears only the editor and the exam grid. The combos, the search text and cEstatistica keep
    ''' their values.
    ''' </summary>
    Private Sub LimparForm()
        txtCodigo.Text = ""
        txtdescricao.Text = ""
        txtrotulo.Text = ""
        txtcondicao.Text = ""
        dgvExames.DataSource = Nothing
    End Sub

    Private Sub HabilitaCampos(ByVal pEditando As Boolean)
        txtdescricao.ReadOnly = Not pEditando
        cmdAdd.Enabled = pEditando
        cmdCancelar.Enabled = pEditando
        cmdIncluir.Enabled = Not pEditando
        ' Actions on a saved statistic need both view mode and a code. While editing, or after
        ' Incluir cleared the code, they stay disabled.
        cmdAlterar.Enabled = Not pEditando And txtCodigo.Text <> ""
        cmdExcluir.Enabled = Not pEditando And txtCodigo.Text <> ""
        cmdImprimir.Enabled = Not pEditando And txtCodigo.Text <> ""
        ' Exams can only be added outside edit mode and to a statistic that has a code, so a new
        ' statistic must be saved first.
        btnAddExame.Enabled = Not pEditando And txtCodigo.Text <> ""
        btnRemoveExame.Enabled = btnAddExame.Enabled
        dgvEstatisticas.Enabled = Not pEditando
    End Sub

    Private Sub PesquisarEstatisticas()
        dgvEstatisticas.DataSource = cEstatistica.Pesquisar(txtPesquisa.Text.Trim).Tables(0)
    End Sub

    ''' <summary>
    ''' Loads one statistic into the editor and its exams into the lower grid. If no record is
    ''' found, the form is left empty.
    ''' </summary>
    Private Sub Buscar(ByVal pId As Integer)
        cEstatistica.Buscar("idestatistica", pId)
        If cEstatistica.NumRegistros = 0 Then LimparForm() : Exit Sub
        txtCodigo.Text = cEstatistica.idestatistica
        txtdescricao.Text = cEstatistica.descricao
        CarregaExames()
    End Sub

    Private Sub CarregaExames()
        Dim cExames As New clnEstatisticaexames
        ' CInt followed by ToString turns the code into plain digits, for example " 7" becomes
        ' "7". CInt throws if txtCodigo is not numeric, so callers reach this only after Buscar
        ' has filled it.
        dgvExames.DataSource = cExames.PesquisarGrid("a.idestatistica", "=", CInt(txtCodigo.Text).ToString, "").Tables(0)
        For Each coluna As DataGridViewColumn In dgvExames.Columns
            coluna.Visible = (coluna.Name = "exame" Or coluna.Name = "leiaute" Or coluna.Name = "rotulo" Or coluna.Name = "operador" Or coluna.Name = "condicao")
        Next
    End Sub

    Private Sub cmdPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPesquisar.Click
        PesquisarEstatisticas()
    End Sub

    Private Sub dgvEstatisticas_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvEstatisticas.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' Reads the statistic id from the grid's idestatisticaexame-free result; a click on the
        ' header row (index -1) returns early above.
        Buscar(CInt(dgvEstatisticas.Rows(e.RowIndex).Cells("idestatistica").Value))
        HabilitaCampos(False)
    End Sub

    Private Sub cmdIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIncluir.Click
        LimparForm()
        ' LimparForm emptied txtCodigo. The duplicate check in cmdAdd therefore treats any
        ' statistic with the same description as a conflict.
        vIncluindo = True
        HabilitaCampos(True)
        txtdescricao.Focus()
    End Sub

    Private Sub cmdAlterar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAlterar.Click
        If txtCodigo.Text = "" Then Exit Sub
        vIncluindo = False
        HabilitaCampos(True)
        txtdescricao.Focus()
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        If txtdescricao.Text.Trim = "" Then
            MsgBox("Informe a descrição da estatística", MsgBoxStyle.Exclamation, Me.Text)
            txtdescricao.Focus()
            Exit Sub
        End If
        Dim cExistente As New clnRestatisticas
        cExistente.Buscar("descricao", txtdescricao.Text.Trim)
        ' A match passes only if it is the record being edited. For example, while editing id 5,
        ' finding id 5 passes and finding id 8 blocks the save. While inserting, txtCodigo is "",
        ' so every match blocks.
        If cExistente.NumRegistros > 0 AndAlso cExistente.idestatistica.ToString <> txtCodigo.Text Then
            MsgBox("Já existe uma estatística com esta descrição", MsgBoxStyle.Exclamation, Me.Text)
            txtdescricao.Focus()
            Exit Sub
        End If
        cEstatistica.descricao = txtdescricao.Text.Trim
        If vIncluindo Then
            ' The value returned by Gravar becomes the new code, which Buscar below uses to reload
            ' the record.
            txtCodigo.Text = cEstatistica.Gravar()
        Else
            ' The id comes from the editor, so Editar updates the record shown on screen.
            cEstatistica.idestatistica = CInt(txtCodigo.Text)
            cEstatistica.Editar()
        End If
        vIncluindo = False
        MsgBox("Estatística gravada", MsgBoxStyle.Information, Me.Text)
        PesquisarEstatisticas()
        ' Reloads from the database, which also refreshes the exam grid. HabilitaCampos then
        ' re-enables the buttons that need a code.
        Buscar(CInt(txtCodigo.Text))
        HabilitaCampos(False)
    End Sub

    Private Sub cmdExcluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcluir.Click
        If txtCodigo.Text = "" Then Exit Sub
        If MsgBox("Excluir a estatística " & txtdescricao.Text & " e os exames dela?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        cEstatistica.idestatistica = CInt(txtCodigo.Text)
        cEstatistica.Excluir()
        LimparForm()
        PesquisarEstatisticas()
        HabilitaCampos(False)
    End Sub

    Private Sub cmdCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancelar.Click
        vIncluindo = False
        ' Cancelling an edit restores the saved values. Cancelling an insert, where there is no
        ' code yet, just clears the form.
        If IsNumeric(txtCodigo.Text) Then Buscar(CInt(txtCodigo.Text)) Else LimparForm()
        HabilitaCampos(False)
    End Sub

    Private Sub cboidexame_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidexame.SelectedIndexChanged
        ' Returns early while the list is empty or while SelectedValue is not yet a numeric id.
        If cboidexame.SelectedValue Is Nothing OrElse Not IsNumeric(cboidexame.SelectedValue) Then Exit Sub
        Dim cDados As New clsDados
        cboidexamelaudo.DisplayMember = "descricao"
        cboidexamelaudo.ValueMember = "idexamelaudo"
        cboidexamelaudo.DataSource = cDados.RetornarDataSet("Select idexamelaudo, descricao From tbexameslaudos Where idexame = @idexame order by descricao",
                                                            New MySqlParameter("@idexame", CInt(cboidexame.SelectedValue))).Tables(0)
    End Sub

    Private Sub cboidexamelaudo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidexamelaudo.SelectedIndexChanged
        If cboidexamelaudo.SelectedValue Is Nothing OrElse Not IsNumeric(cboidexamelaudo.SelectedValue) Then Exit Sub
        Dim cDados As New clsDados
        ' The properties come in print order (ordemimpressao) and feed both the print combo and
        ' the condition combo.
        Dim dt As DataTable = cDados.RetornarDataSet("Select idexamelaudopropriedade, descricao From tbexameslaudospropriedades Where idexamelaudo = @idexamelaudo order by ordemimpressao",
                                                     New MySqlParameter("@idexamelaudo", CInt(cboidexamelaudo.SelectedValue))).Tables(0)
        cboidexamelaudopropriedade_imprimir.DisplayMember = "descricao"
        cboidexamelaudopropriedade_imprimir.ValueMember = "idexamelaudopropriedade"
        cboidexamelaudopropriedade_imprimir.DataSource = dt
        ' A condição é opcional: 0 é "sem condição".
        Dim dtCondicao As DataTable = dt.Copy()
        Dim linha As DataRow = dtCondicao.NewRow()
        linha("idexamelaudopropriedade") = 0
        linha("descricao") = "(sem condição)"
        dtCondicao.Rows.InsertAt(linha, 0)
        cboidexamelaudopropriedade_condicao.DisplayMember = "descricao"
        cboidexamelaudopropriedade_condicao.ValueMember = "idexamelaudopropriedade"
        cboidexamelaudopropriedade_condicao.DataSource = dtCondicao
    End Sub

    Private Sub btnAddExame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddExame.Click
        ' Exams attach only to a saved statistic.
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If cboidexamelaudo.SelectedValue Is Nothing Or cboidexamelaudopropriedade_imprimir.SelectedValue Is Nothing Then
            MsgBox("Selecione o exame, o leiaute e a propriedade a imprimir", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim cExame As New clnEstatisticaexames
        cExame.idestatistica = CInt(txtCodigo.Text)
        cExame.idexame = CInt(cboidexame.SelectedValue)
        cExame.Idexamelaudo = CInt(cboidexamelaudo.SelectedValue)
        cExame.idexamelaudopropriedade_imprimir = CInt(cboidexamelaudopropriedade_imprimir.SelectedValue)
        ' A blank label falls back to the text shown for the printed property. For example, a
        ' blank txtrotulo with "Hemoglobina" selected stores "Hemoglobina".
        cExame.rotulo = IIf(txtrotulo.Text.Trim = "", cboidexamelaudopropriedade_imprimir.Text, txtrotulo.Text.Trim)
        cExame.idexamelaudopropriedade_condicao = CInt(cboidexamelaudopropriedade_condicao.SelectedValue)
        cExame.operador = cbooperador.Text
        cExame.condicao = txtcondicao.Text.Trim
        cExame.Gravar()
        ' Only the label and the condition are cleared. The exam, layout and property selections
        ' stay, ready for the next entry.
        txtrotulo.Text = ""
        txtcondicao.Text = ""
        CarregaExames()
    End Sub

    Private Sub btnRemoveExame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveExame.Click
        If dgvExames.CurrentRow Is Nothing Then
            MsgBox("Selecione na lista o exame a remover", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim cExame As New clnEstatisticaexames
        ' Removal goes by the hidden idestatisticaexame of the current row, then the grid is
        ' reloaded.
        cExame.idestatisticaexame = CInt(dgvExames.CurrentRow.Cells("idestatisticaexame").Value)
        cExame.Excluir()
        CarregaExames()
    End Sub

    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        ' Or evaluates both tests. A statistic without a code, or with no exam grid loaded, prints
        ' nothing.
        If Not IsNumeric(txtCodigo.Text) Or dgvExames.DataSource Is Nothing Then Exit Sub
        ' The three arrays match by position. For example, the third entries mean column rotulo,
        ' heading "Rótulo", width 150.
        Dim lista As New clsImpressaoLista("ESTATÍSTICA: " & txtdescricao.Text, "Exames reunidos e condições sobre o resultado", CType(dgvExames.DataSource, DataTable),
                                           New String() {"exame", "leiaute", "rotulo", "operador", "condicao"},
                                           New String() {"Exame", "Leiaute", "Rótulo", "Op.", "Condição"}, New Integer() {170, 150, 150, 40, 140})
        lista.Visualizar(Me)
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
