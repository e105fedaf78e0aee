Partial Public Class frmExameslaudos
    Inherits System.Windows.Forms.Form

    '---- integration properties: where each result of an equipment/integration file lands in the layout

    Private Sub carregaGridIntegracao()
        dgvtbintegracaoresultadospropriedades.Rows.Clear()
        If Not IsNumeric(lblIdexamelaudo.Text) Then Exit Sub
        If cboidintegracaoresultado.Items.Count = 0 Then EncheComboDesc(cboidintegracaoresultado, "tbintegracaoresultados", "descricao", "idintegracaoresultado", "descricao")
        Dim cDados As New clsDados
        cboidexamelaudopropriedade2.DataSource = cDados.RetornarDataSet("select idexamelaudopropriedade, descricao from tbexameslaudospropriedades where idexamelaudo = @id and tipo = 1 order by ordemimpressao",
                                                                         New MySql.Data.MySqlClient.MySqlParameter("@id", CInt(lblIdexamelaudo.Text))).Tables(0)
        cboidexamelaudopropriedade2.DisplayMember = "descricao"
        cboidexamelaudopropriedade2.ValueMember = "idexamelaudopropriedade"
        Dim p As New clnIntegracaoresultadospropriedades
        For Each r As DataRow In p.PesquisarExameLaudo(lblIdexamelaudo.Text).Tables(0).Rows
            dgvtbintegracaoresultadospropriedades.Rows.Add(r("idintegracaoresultadopropriedade"), r("idintegracaoresultado"), r("idexamelaudopropriedade"), r("integracao"),
                r("nomeorigem"), r("orientacaoorigem"), r("propriedadedestino"), r("orientacaodado"), r("localdado"), r("fatormultiplicacao"), r("relacao"),
                r("campoidentificacaoexame"), r("incremcolunaposnome_resultado"), r("incremcolunaposnome_unidade"), r("incremcolunaposnome_referencia"), r("incremcolunaposnome_metodo"))
        Next
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        If TabControl1.SelectedTab Is TabPage3 Then carregaGridIntegracao()
    End Sub

    Private Sub mostraIntegracao(pLinha As Integer)
        If pLinha < 0 Then Exit Sub
        Dim r As DataGridViewRow = dgvtbintegracaoresultadospropriedades.Rows(pLinha)
        lblidintegracaoresultadopropriedade.Text = Convert.ToString(r.Cells(0).Value)
        lblidintegracaoresultado.Text = Convert.ToString(r.Cells(1).Value)
        cboidintegracaoresultado.Text = Convert.ToString(r.Cells(3).Value)
        cboidexamelaudopropriedade2.SelectedValue = r.Cells(2).Value
        txtnomeorigem.Text = Convert.ToString(r.Cells(4).Value)
        cboorientacaoorigem.SelectedIndex = IIf(Convert.ToString(r.Cells(5).Value) = "Linha", 0, 1)
        cboorientacaodado.SelectedIndex = IIf(Convert.ToString(r.Cells(7).Value) = "Linha", 0, 1)
        msklocaldado.Text = Convert.ToString(r.Cells(8).Value)
        mskfatormultiplicacao.Text = Convert.ToString(r.Cells(9).Value)
        txtcampoidentificacaoexame.Text = Convert.ToString(r.Cells(11).Value)
        mskincremcolunaposnome_resultado.Text = Convert.ToString(r.Cells(12).Value)
        mskincremcolunaposnome_unidade.Text = Convert.ToString(r.Cells(13).Value)
        mskincremcolunaposnome_referencia.Text = Convert.ToString(r.Cells(14).Value)
        mskincremcolunaposnome_metodo.Text = Convert.ToString(r.Cells(15).Value)
    End Sub

    Private Sub dgvtbintegracaoresultadospropriedades_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvtbintegracaoresultadospropriedades.CellClick
        mostraIntegracao(e.RowIndex)
    End Sub

    Private Sub dgvtbintegracaoresultadospropriedades_CurrentCellChanged(sender As Object, e As EventArgs) Handles dgvtbintegracaoresultadospropriedades.CurrentCellChanged
        If dgvtbintegracaoresultadospropriedades.CurrentRow IsNot Nothing Then mostraIntegracao(dgvtbintegracaoresultadospropriedades.CurrentRow.Index)
    End Sub

    Private Sub cboidintegracaoresultado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidintegracaoresultado.SelectedIndexChanged
        If cboidintegracaoresultado.Text.Trim <> "" Then BuscaCodigoLabel(lblidintegracaoresultado, "tbintegracaoresultados", "descricao", cboidintegracaoresultado.Text, "idintegracaoresultado", 0)
    End Sub

    Private Sub cboidexamelaudopropriedade2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidexamelaudopropriedade2.SelectedIndexChanged
        lblidexamelaudopropriedade2.Text = Convert.ToString(cboidexamelaudopropriedade2.SelectedValue)
    End Sub

    Private Sub btnAddtbintegracaoresultadospropriedades_Click(sender As Object, e As EventArgs) Handles btnAddtbintegracaoresultadospropriedades.Click
        lblidintegracaoresultadopropriedade.Text = ""
        For Each c As Control In New Control() {txtnomeorigem, msklocaldado, mskfatormultiplicacao, txtcampoidentificacaoexame, mskincremcolunaposnome_resultado, mskincremcolunaposnome_unidade, mskincremcolunaposnome_referencia, mskincremcolunaposnome_metodo}
            c.Text = ""
        Next
        mskfatormultiplicacao.Text = "1"
        txtnomeorigem.Focus()
    End Sub

    Private Sub btnSavetbintegracaoresultadospropriedades_Click(sender As Object, e As EventArgs) Handles btnSavetbintegracaoresultadospropriedades.Click
        If Not IsNumeric(lblidintegracaoresultado.Text) Or Not IsNumeric(lblidexamelaudopropriedade2.Text) Or txtnomeorigem.Text.Trim = "" Then
            MsgBox("Informe a integração, o nome de origem e a propriedade de destino", vbInformation, Me.Text)
            Exit Sub
        End If
        Dim p As New clnIntegracaoresultadospropriedades
        p.idintegracaoresultado = lblidintegracaoresultado.Text
        p.idexamelaudopropriedade = lblidexamelaudopropriedade2.Text
        p.nomeorigem = txtnomeorigem.Text.Trim
        p.orientacaoorigem = Math.Max(cboorientacaoorigem.SelectedIndex, 0)
        p.orientacaodado = Math.Max(cboorientacaodado.SelectedIndex, 0)
        p.localdado = Val(msklocaldado.Text)
        p.fatormultiplicacao = IIf(IsNumeric(mskfatormultiplicacao.Text), mskfatormultiplicacao.Text, 1)
        p.campoidentificacaoexame = txtcampoidentificacaoexame.Text
        p.incremcolunaposnome_resultado = Val(mskincremcolunaposnome_resultado.Text)
        p.incremcolunaposnome_unidade = Val(mskincremcolunaposnome_unidade.Text)
        p.incremcolunaposnome_referencia = Val(mskincremcolunaposnome_referencia.Text)
        p.incremcolunaposnome_metodo = Val(mskincremcolunaposnome_metodo.Text)
        Try
            If IsNumeric(lblidintegracaoresultadopropriedade.Text) Then
                p.idintegracaoresultadopropriedade = lblidintegracaoresultadopropriedade.Text
                p.Editar()
            Else
                p.Gravar()
            End If
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        carregaGridIntegracao()
    End Sub

    Private Sub btnRemovetbintegracaoresultadospropriedades_Click(sender As Object, e As EventArgs) Handles btnRemovetbintegracaoresultadospropriedades.Click
        If Not IsNumeric(lblidintegracaoresultadopropriedade.Text) Then Exit Sub
        If MsgBox("Confirma a exclusão da propriedade de integração?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim p As New clnIntegracaoresultadospropriedades
        p.idintegracaoresultadopropriedade = lblidintegracaoresultadopropriedade.Text
        p.Excluir()
        carregaGridIntegracao()
    End Sub

    '---- small field rules

    Private Sub cbotipoleiaute_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbotipoleiaute.SelectedIndexChanged
        If Me.Visible Then carregaGridPropriedades()
    End Sub

    Private Sub chkusaformula_CheckedChanged(sender As Object, e As EventArgs) Handles chkusaformula.CheckedChanged
        txtformula.Enabled = chkusaformula.Checked
        btnFormula.Enabled = chkusaformula.Checked
    End Sub

    Private Sub chkGrafico_CheckedChanged(sender As Object, e As EventArgs) Handles chkGrafico.CheckedChanged
        Chart1.Visible = chkGrafico.Checked
    End Sub

    Private Sub Posicao_KeyUp(sender As Object, e As KeyEventArgs) Handles mskcoluna.KeyUp, mskcolunavlreferencia.KeyUp
        If e.KeyCode = Keys.Tab Then Exit Sub
        sender.Text = FormataNum(sender, 5, e, 2).ToString
    End Sub

    '---- medications that interfere with the exam, line moves, edit options

    Private Sub carregaMedicamentos()
        If cboidmedicamento.Items.Count = 0 Then EncheComboDesc(cboidmedicamento, "tbmedicamentos", "descricao", "idmedicamento", "descricao")
        lstmedicamentos.DataSource = Nothing
        If Not IsNumeric(lblIdexamelaudo.Text) Then Exit Sub
        Dim m As New clnExamemedicamento
        lstmedicamentos.DataSource = m.Pesquisar("idexamelaudo", "=", lblIdexamelaudo.Text, "System.Integer").Tables(0)
        lstmedicamentos.DisplayMember = "medicamento"
        lstmedicamentos.ValueMember = "idexamemedicamento"
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        If Not IsNumeric(lblIdexamelaudo.Text) Or cboidmedicamento.Text.Trim = "" Then Exit Sub
        Dim m As New clnExamemedicamento
        m.idexamelaudo = lblIdexamelaudo.Text
        m.medicamento = cboidmedicamento.Text.Trim
        m.Gravar()
        carregaMedicamentos()
    End Sub

    Private Sub cmdRemove_Click(sender As Object, e As EventArgs) Handles cmdRemove.Click
        If lstmedicamentos.SelectedValue Is Nothing Then Exit Sub
        Dim m As New clnExamemedicamento
        m.idexamemedicamento = lstmedicamentos.SelectedValue
        m.Excluir()
        carregaMedicamentos()
    End Sub

    ''' <summary>Pushes the lines below the current property one line down (the opposite of Subir).</summary>
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        If Not IsNumeric(lblIdexamelaudo.Text) Or Not IsNumeric(lblidexamelaudopropriedade.Text) Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        p.inserirLinhaEmBranco(lblIdexamelaudo.Text, lblidexamelaudopropriedade.Text)
        carregaGridPropriedades()
    End Sub

    ''' <summary>The options the result screen (frmComboResultado) offers for this property, separated by ";".</summary>
    Private Sub btnOpcoesEdicao_Click(sender As Object, e As EventArgs) Handles btnOpcoesEdicao.Click
        If Not IsNumeric(lblidexamelaudopropriedade.Text) Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        p.Buscar("idexamelaudopropriedade", lblidexamelaudopropriedade.Text)
        Dim vOpcoes As String = InputBox("Opções do resultado, separadas por ;", Me.Text, Convert.ToString(p.opcoesedicao))
        p.idexamelaudopropriedade = lblidexamelaudopropriedade.Text
        p.opcoesedicao = vOpcoes
        p.EditarOpcoesedicao()
    End Sub

    ''' <summary>Gives a generic layout the standard labels (Exame:, Material:, Resultado...).</summary>
    Private Sub btnGenerico_Click(sender As Object, e As EventArgs) Handles btnGenerico.Click
        If Not IsNumeric(lblIdexamelaudo.Text) Then Exit Sub
        If MsgBox("Acertar os rótulos genéricos deste leiaute?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        p.acertaRotulosGenericos(lblIdexamelaudo.Text)
        carregaGridPropriedades()
    End Sub

    Private Sub cboidlaboratorioapoio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidlaboratorioapoio.SelectedIndexChanged
        If cboidlaboratorioapoio.Text.Trim <> "" Then BuscaCodigoLabel(lblidlaboratorioapoio, "tblaboratoriosapoio", "nome", cboidlaboratorioapoio.Text, "idlaboratorioapoio", 0)
    End Sub

    ''' <summary>Designer events the program gives no work to.</summary>
    Private Sub SemTarefa(sender As Object, e As EventArgs) Handles TabPage1.Click, lblIdexamelaudo.Click, lblIdexamelaudo.TextChanged, lblidintegracaoresultadopropriedade.TextChanged, mskcoluna.MaskInputRejected, mskcolunavlreferencia.MaskInputRejected, mskfatormultiplicacao.MaskInputRejected, msklinha.MaskInputRejected, msktamanho.MaskInputRejected, txtcodigoapoio.TextChanged, txtdescricao.TextChanged, txtdescricaoProp.TextChanged, txtnotaderodape.TextChanged, txtobservacaocoleta.TextChanged, txtresultadofolha.TextChanged, txtvolumelaboratorial.TextChanged, dgvtbintegracaoresultadospropriedades.CellContentClick, cbotipo.SelectedIndexChanged, cboorientacaodado.SelectedIndexChanged, chknaoincrementarlinharef.CheckedChanged, chkpermitetextocodificado.CheckedChanged
    End Sub
End Class
