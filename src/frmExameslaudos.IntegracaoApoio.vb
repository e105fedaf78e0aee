Partial Public Class frmExameslaudos
    Inherits System.Windows.Forms.Form

    '---- integration properties: where each result of an equipment/integration file lands in the layout

    Private Sub carregaGridIntegracao()
        ' Rows are cleared before the guard below, so an unsaved layout shows an empty grid
        ' instead of the previous layout's rows.
        dgvtbintegracaoresultadospropriedades.Rows.Clear()
        ' The layout id label must hold a number, which also keeps the CInt call in the query
        ' below from failing.
        If Not IsNumeric(lblIdexamelaudo.Text) Then Exit Sub
        ' The integration list is filled only the first time, while the combo is still empty, and
        ' is then kept for later reloads.
        If cboidintegracaoresultado.Items.Count = 0 Then EncheComboDesc(cboidintegracaoresultado, "tbintegracaoresultados", "descricao", "idintegracaoresultado", "descricao")
        Dim cDados As New clsDados
        ' Only properties of tipo 1 are offered as targets, in print order. The same query fills
        ' cboidexamelaudopropriedade in carregaApoio for the support-laboratory tab.
        cboidexamelaudopropriedade2.DataSource = cDados.RetornarDataSet("select idexamelaudopropriedade, descricao from tbexameslaudospropriedades where idexamelaudo = @id and tipo = 1 order by ordemimpressao",
                                                                         New MySql.Data.MySqlClient.MySqlParameter("@id", CInt(lblIdexamelaudo.Text))).Tables(0)
        cboidexamelaudopropriedade2.DisplayMember = "descricao"
        cboidexamelaudopropriedade2.ValueMember = "idexamelaudopropriedade"
        Dim p As New clnIntegracaoresultadospropriedades
        ' Each row is added in a fixed column order. mostraIntegracao reads the cells back by
        ' position (0 id, 1 integration id, 2 property id, 3 integration text, 4 source name, 5
        ' and 7 orientations, 8 to 15 the numeric fields), so the grid's columns must stay in this
        ' order.
        For Each r As DataRow In p.PesquisarExameLaudo(lblIdexamelaudo.Text).Tables(0).Rows
            dgvtbintegracaoresultadospropriedades.Rows.Add(r("idintegracaoresultadopropriedade"), r("idintegracaoresultado"), r("idexamelaudopropriedade"), r("integracao"),
                r("nomeorigem"), r("orientacaoorigem"), r("propriedadedestino"), r("orientacaodado"), r("localdado"), r("fatormultiplicacao"), r("relacao"),
                r("campoidentificacaoexame"), r("incremcolunaposnome_resultado"), r("incremcolunaposnome_unidade"), r("incremcolunaposnome_referencia"), r("incremcolunaposnome_metodo"))
        Next
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        ' The grid is reloaded each time TabPage3 is shown, so it reflects edits made on the other
        ' tabs.
        If TabControl1.SelectedTab Is TabPage3 Then carregaGridIntegracao()
    End Sub

    Private Sub mostraIntegracao(pLinha As Integer)
        ' Header clicks report RowIndex -1, which would fail the Rows lookup.
        If pLinha < 0 Then Exit Sub
        Dim r As DataGridViewRow = dgvtbintegracaoresultadospropriedades.Rows(pLinha)
        lblidintegracaoresultadopropriedade.Text = Convert.ToString(r.Cells(0).Value)
        ' The integration id is copied straight from the row, so it is right even when the
        ' description set below matches no combo item.
        lblidintegracaoresultado.Text = Convert.ToString(r.Cells(1).Value)
        cboidintegracaoresultado.Text = Convert.ToString(r.Cells(3).Value)
        ' Selecting by value lets cboidexamelaudopropriedade2_SelectedIndexChanged copy the
        ' property id into lblidexamelaudopropriedade2 when the selection changes, and Save reads
        ' that label.
        cboidexamelaudopropriedade2.SelectedValue = r.Cells(2).Value
        txtnomeorigem.Text = Convert.ToString(r.Cells(4).Value)
        ' Stored orientation text maps to combo indexes: "Linha" gives 0 and any other text,
        ' including an empty cell, gives 1.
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
        ' CellClick and CurrentCellChanged both feed mostraIntegracao, so the fields follow the
        ' mouse and the keyboard alike.
        mostraIntegracao(e.RowIndex)
    End Sub

    Private Sub dgvtbintegracaoresultadospropriedades_CurrentCellChanged(sender As Object, e As EventArgs) Handles dgvtbintegracaoresultadospropriedades.CurrentCellChanged
        ' CurrentRow is Nothing while the grid is empty or being cleared, for example during
        ' carregaGridIntegracao.
        If dgvtbintegracaoresultadospropriedades.CurrentRow IsNot Nothing Then mostraIntegracao(dgvtbintegracaoresultadospropriedades.CurrentRow.Index)
    End Sub

    Private Sub cboidintegracaoresultado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidintegracaoresultado.SelectedIndexChanged
        ' A blank text skips the lookup, and lblidintegracaoresultado keeps its last id.
        If cboidintegracaoresultado.Text.Trim <> "" Then BuscaCodigoLabel(lblidintegracaoresultado, "tbintegracaoresultados", "descricao", cboidintegracaoresultado.Text, "idintegracaoresultado", 0)
    End Sub

    Private Sub cboidexamelaudopropriedade2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidexamelaudopropriedade2.SelectedIndexChanged
        ' With no selection, Convert.ToString(Nothing) gives an empty string, and Save's IsNumeric
        ' check then rejects the entry.
        lblidexamelaudopropriedade2.Text = Convert.ToString(cboidexamelaudopropriedade2.SelectedValue)
    End Sub

    Private Sub btnAddtbintegracaoresultadospropriedades_Click(sender As Object, e As EventArgs) Handles btnAddtbintegracaoresultadospropriedades.Click
        ' An empty id label makes the next Save insert a new row rather than edit the one last
        ' shown.
        lblidintegracaoresultadopropriedade.Text = ""
        ' Only the text and masked fields are reset. The integration, target property and
        ' orientation combos keep their current selection as defaults for the new row.
        For Each c As Control In New Control() {txtnomeorigem, msklocaldado, mskfatormultiplicacao, txtcampoidentificacaoexame, mskincremcolunaposnome_resultado, mskincremcolunaposnome_unidade, mskincremcolunaposnome_referencia, mskincremcolunaposnome_metodo}
            c.Text = ""
        Next
        ' The multiplication factor starts at 1, which Save also uses when the box holds no
        ' number.
        mskfatormultiplicacao.Text = "1"
        txtnomeorigem.Focus()
    End Sub

    Private Sub btnSavetbintegracaoresultadospropriedades_Click(sender As Object, e As EventArgs) Handles btnSavetbintegracaoresultadospropriedades.Click
        ' All three inputs are required: a numeric integration id, a numeric target property id
        ' and a non-blank source name.
        If Not IsNumeric(lblidintegracaoresultado.Text) Or Not IsNumeric(lblidexamelaudopropriedade2.Text) Or txtnomeorigem.Text.Trim = "" Then
            MsgBox("Informe a integração, o nome de origem e a propriedade de destino", vbInformation, Me.Text)
            Exit Sub
        End If
        Dim p As New clnIntegracaoresultadospropriedades
        p.idintegracaoresultado = lblidintegracaoresultado.Text
        p.idexamelaudopropriedade = lblidexamelaudopropriedade2.Text
        p.nomeorigem = txtnomeorigem.Text.Trim
        ' An unselected combo reports -1, which is stored as 0, the index mostraIntegracao uses
        ' for "Linha".
        p.orientacaoorigem = Math.Max(cboorientacaoorigem.SelectedIndex, 0)
        p.orientacaodado = Math.Max(cboorientacaodado.SelectedIndex, 0)
        ' Val reads the leading number and gives 0 for an empty mask. For example, "12" gives 12
        ' and "" gives 0.
        p.localdado = Val(msklocaldado.Text)
        ' Any non-numeric factor falls back to 1. For example, "" gives 1 and "2,5" is kept as
        ' typed.
        p.fatormultiplicacao = IIf(IsNumeric(mskfatormultiplicacao.Text), mskfatormultiplicacao.Text, 1)
        p.campoidentificacaoexame = txtcampoidentificacaoexame.Text
        p.incremcolunaposnome_resultado = Val(mskincremcolunaposnome_resultado.Text)
        p.incremcolunaposnome_unidade = Val(mskincremcolunaposnome_unidade.Text)
        p.incremcolunaposnome_referencia = Val(mskincremcolunaposnome_referencia.Text)
        p.incremcolunaposnome_metodo = Val(mskincremcolunaposnome_metodo.Text)
        Try
            ' A numeric id means the row already exists and is updated. Otherwise a new row is
            ' inserted.
            If IsNumeric(lblidintegracaoresultadopropriedade.Text) Then
                p.idintegracaoresultadopropriedade = lblidintegracaoresultadopropriedade.Text
                p.Editar()
            Else
                p.Gravar()
            End If
        Catch ex As Exception
            ' On a failed save the grid is not reloaded, so the typed values stay on screen for
            ' correction.
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        ' Reloading shows the saved row, including the id it received on insert.
        carregaGridIntegracao()
    End Sub

    Private Sub btnRemovetbintegracaoresultadospropriedades_Click(sender As Object, e As EventArgs) Handles btnRemovetbintegracaoresultadospropriedades.Click
        ' Nothing is deleted until a row has been picked, because its id label must be numeric.
        If Not IsNumeric(lblidintegracaoresultadopropriedade.Text) Then Exit Sub
        If MsgBox("Confirma a exclusão da propriedade de integração?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim p As New clnIntegracaoresultadospropriedades
        p.idintegracaoresultadopropriedade = lblidintegracaoresultadopropriedade.Text
        p.Excluir()
        ' The grid is reloaded to drop the deleted row.
        carregaGridIntegracao()
    End Sub

    '---- small field rules

    Private Sub cbotipoleiaute_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbotipoleiaute.SelectedIndexChanged
        ' Changes made while the form is not yet visible, such as while its combos are being
        ' filled, do not rebuild the property grid.
        If Me.Visible Then carregaGridPropriedades()
    End Sub

    Private Sub chkusaformula_CheckedChanged(sender As Object, e As EventArgs) Handles chkusaformula.CheckedChanged
        ' The formula box and its button are usable only while "uses formula" is checked.
        txtformula.Enabled = chkusaformula.Checked
        btnFormula.Enabled = chkusaformula.Checked
    End Sub

    Private Sub chkGrafico_CheckedChanged(sender As Object, e As EventArgs) Handles chkGrafico.CheckedChanged
        ' The chart preview is shown or hidden directly with the check box.
        Chart1.Visible = chkGrafico.Checked
    End Sub

    Private Sub Posicao_KeyUp(sender As Object, e As KeyEventArgs) Handles mskcoluna.KeyUp, mskcolunavlreferencia.KeyUp
        ' Tab only moves focus, so it must not reformat the position text.
        If e.KeyCode = Keys.Tab Then Exit Sub
        ' Both position boxes share this handler, so sender is used to format whichever one raised
        ' the key.
        sender.Text = FormataNum(sender, 5, e, 2).ToString
    End Sub

    '---- medications that interfere with the exam, line moves, edit options

    Private Sub carregaMedicamentos()
        ' The medication list is filled once and then reused.
        If cboidmedicamento.Items.Count = 0 Then EncheComboDesc(cboidmedicamento, "tbmedicamentos", "descricao", "idmedicamento", "descricao")
        ' The old binding is dropped first, so the list is empty when the layout has no saved id.
        lstmedicamentos.DataSource = Nothing
        If Not IsNumeric(lblIdexamelaudo.Text) Then Exit Sub
        Dim m As New clnExamemedicamento
        ' Only the medications recorded for this layout are listed. Each list entry shows the
        ' medication text and carries its link id as the value.
        lstmedicamentos.DataSource = m.Pesquisar("idexamelaudo", "=", lblIdexamelaudo.Text, "System.Integer").Tables(0)
        lstmedicamentos.DisplayMember = "medicamento"
        lstmedicamentos.ValueMember = "idexamemedicamento"
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' The medication is stored by its typed or selected text, not by a combo id, and a saved
        ' layout is required.
        If Not IsNumeric(lblIdexamelaudo.Text) Or cboidmedicamento.Text.Trim = "" Then Exit Sub
        Dim m As New clnExamemedicamento
        m.idexamelaudo = lblIdexamelaudo.Text
        m.medicamento = cboidmedicamento.Text.Trim
        m.Gravar()
        carregaMedicamentos()
    End Sub

    Private Sub cmdRemove_Click(sender As Object, e As EventArgs) Handles cmdRemove.Click
        ' SelectedValue is Nothing when the list is empty or has no selection.
        If lstmedicamentos.SelectedValue Is Nothing Then Exit Sub
        Dim m As New clnExamemedicamento
        m.idexamemedicamento = lstmedicamentos.SelectedValue
        m.Excluir()
        carregaMedicamentos()
    End Sub

    ''' <summary>Pushes the lines below the current property one line down (the opposite of Subir).</summary>
    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        ' Both the layout and the current property must be saved, because the blank line is
        ' inserted relative to that property.
        If Not IsNumeric(lblIdexamelaudo.Text) Or Not IsNumeric(lblidexamelaudopropriedade.Text) Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        p.inserirLinhaEmBranco(lblIdexamelaudo.Text, lblidexamelaudopropriedade.Text)
        ' The grid is reloaded so the shifted line numbers appear.
        carregaGridPropriedades()
    End Sub

    ''' <summary>The options the result screen (frmComboResultado) offers for this property, separated by ";".</summary>
    Private Sub btnOpcoesEdicao_Click(sender As Object, e As EventArgs) Handles btnOpcoesEdicao.Click
        If Not IsNumeric(lblidexamelaudopropriedade.Text) Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        ' The current options are loaded first so the prompt opens with them filled in.
        p.Buscar("idexamelaudopropriedade", lblidexamelaudopropriedade.Text)
        ' InputBox returns an empty string when cancelled, and that empty string is stored as the
        ' options.
        Dim vOpcoes As String = InputBox("Opções do resultado, separadas por ;", Me.Text, Convert.ToString(p.opcoesedicao))
        p.idexamelaudopropriedade = lblidexamelaudopropriedade.Text
        p.opcoesedicao = vOpcoes
        p.EditarOpcoesedicao()
    End Sub

    ''' <summary>Gives a generic layout the standard labels (Exame:, Material:, Resultado...).</summary>
    Private Sub btnGenerico_Click(sender As Object, e As EventArgs) Handles btnGenerico.Click
        If Not IsNumeric(lblIdexamelaudo.Text) Then Exit Sub
        ' The labels are rewritten only after the user confirms.
        If MsgBox("Acertar os rótulos genéricos deste leiaute?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        p.acertaRotulosGenericos(lblIdexamelaudo.Text)
        carregaGridPropriedades()
    End Sub

    Private Sub cboidlaboratorioapoio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidlaboratorioapoio.SelectedIndexChanged
        ' The lookup must fill lblidlaboratorioapoio before carregaApoio runs, because
        ' carregaApoio reads that label to find the record.
        If cboidlaboratorioapoio.Text.Trim <> "" Then BuscaCodigoLabel(lblidlaboratorioapoio, "tblaboratoriosapoio", "nome", cboidlaboratorioapoio.Text, "idlaboratorioapoio", 0)
        carregaApoio()
    End Sub

    '---- the layout's exam at a support laboratory (tbexamesapoio) and the parameter of it that fills each property (tbexamesapoioparam)

    ''' <summary>Shows what the layout has recorded at the chosen support laboratory, if anything.</summary>
    Private Sub carregaApoio()
        ' The id, the selected parameter and the grid are cleared before the guard. A laboratory
        ' with no record therefore never shows another laboratory's parameters.
        txtidexamesapoio.Text = ""
        lblidexamesapoioparam.Text = ""
        dgvtbexamesapoioparam.Rows.Clear()
        ' Both the layout and the support laboratory must have numeric ids before anything is
        ' queried.
        If Not IsNumeric(lblIdexamelaudo.Text) Or Not IsNumeric(lblidlaboratorioapoio.Text) Then Exit Sub
        Dim cDados As New clsDados
        ' The property combo offers the same tipo 1 properties, in print order, as the integration
        ' tab.
        cboidexamelaudopropriedade.DataSource = cDados.RetornarDataSet("select idexamelaudopropriedade, descricao from tbexameslaudospropriedades where idexamelaudo = @id and tipo = 1 order by ordemimpressao",
                                                                        New MySql.Data.MySqlClient.MySqlParameter("@id", CInt(lblIdexamelaudo.Text))).Tables(0)
        cboidexamelaudopropriedade.DisplayMember = "descricao"
        cboidexamelaudopropriedade.ValueMember = "idexamelaudopropriedade"
        Dim a As New clnExamesapoio
        ' The record is searched by laboratory together with layout, so each layout keeps one
        ' record per support laboratory.
        a.Buscar2("idlaboratorioapoio", CInt(lblidlaboratorioapoio.Text), lblIdexamelaudo.Text)
        ' When nothing is recorded, only the id box and the grid were reset above. The code,
        ' material and check boxes keep what they showed.
        If a.NumRegistros = 0 Then Exit Sub
        txtidexamesapoio.Text = a.idexamesapoio
        txtcodigoapoio.Text = a.codigoapoio
        txtmaterialapoio.Text = a.materialapoio
        chksexoobrigatorio.Checked = a.sexoobrigatorio
        chkcpfobrigatorio.Checked = a.cpfobrigatorio
        chkpesoobrigatorio.Checked = a.pesoobrigatorio
        chkalturaobrigatoria.Checked = a.alturaobrigatoria
        chkvolumeamostraobrigatorio.Checked = a.volumeamostraobrigatorio
        chkareacoletaobrigatoria.Checked = a.areacoletaobrigatoria
        chkhematocritoobrigatorio.Checked = a.hematocritoobrigatorio
        chkdumobrigatorio.Checked = a.dumobrigatorio
        chkexamecomposto.Checked = a.examecomposto
        chkexamedescritivo.Checked = a.examedescritivo
        chkexamecurva.Checked = a.examecurva
        ' The parameter grid is filtered by txtidexamesapoio, so it must be loaded after that box
        ' is filled.
        carregaGridApoio()
    End Sub

    Private Sub carregaGridApoio()
        dgvtbexamesapoioparam.Rows.Clear()
        ' Null flag columns read as unchecked, and any other value goes through CBool.
        Dim marcado As Func(Of Object, Boolean) = Function(v) Not IsDBNull(v) AndAlso CBool(v)
        Dim p As New clnExamesapoioparam
        For Each r As DataRow In p.Pesquisar("a.idexamesapoio", "=", txtidexamesapoio.Text, "System.Integer").Tables(0).Rows
            ' The grid holds plain Booleans, so the CellClick handler can assign the flag cells
            ' straight to the check boxes.
            dgvtbexamesapoioparam.Rows.Add(r("idexamesapoioparam"), r("idexamesapoio"), r("idexamelaudopropriedade"), r("descpropriedade"), r("descricao"),
                marcado(r("usarvlrrefdoapoio")), marcado(r("usarunidadeapoio")), marcado(r("converterparanumerico")), marcado(r("converterparastring")))
        Next
    End Sub

    ''' <summary>
    ''' Records the layout's exam at the chosen support laboratory: its code and material there and what the laboratory asks
    ''' for. At the DB and Álvaro laboratories the layout's properties are then made from that laboratory's table of exams.
    ''' </summary>
    Private Sub btnCriarApoio_Click(sender As Object, e As EventArgs) Handles btnCriarApoio.Click
        ' A saved layout, a chosen laboratory and a non-blank code at that laboratory are all
        ' required.
        If Not IsNumeric(lblIdexamelaudo.Text) Or Not IsNumeric(lblidlaboratorioapoio.Text) Or txtcodigoapoio.Text.Trim = "" Then
            MsgBox("Grave o leiaute e informe o laboratório de apoio e o código do exame nele", vbInformation, Me.Text)
            Exit Sub
        End If
        Dim a As New clnExamesapoio
        a.idexame = lblidexame.Text
        a.idlaboratorioapoio = lblidlaboratorioapoio.Text
        a.idexamelaudo = lblIdexamelaudo.Text
        a.codigoapoio = txtcodigoapoio.Text.Trim
        a.materialapoio = txtmaterialapoio.Text
        a.sexoobrigatorio = chksexoobrigatorio.Checked
        a.cpfobrigatorio = chkcpfobrigatorio.Checked
        a.pesoobrigatorio = chkpesoobrigatorio.Checked
        a.alturaobrigatoria = chkalturaobrigatoria.Checked
        a.volumeamostraobrigatorio = chkvolumeamostraobrigatorio.Checked
        a.areacoletaobrigatoria = chkareacoletaobrigatoria.Checked
        a.hematocritoobrigatorio = chkhematocritoobrigatorio.Checked
        a.dumobrigatorio = chkdumobrigatorio.Checked
        a.examecomposto = chkexamecomposto.Checked
        a.examedescritivo = chkexamedescritivo.Checked
        a.examecurva = chkexamecurva.Checked
        Try
            ' A numeric id edits the existing record. Otherwise Gravar inserts one and returns its
            ' new id.
            If IsNumeric(txtidexamesapoio.Text) Then
                a.idexamesapoio = txtidexamesapoio.Text
                a.Editar()
            Else
                ' The returned id is kept on the object because the parameter creation below needs
                ' it.
                a.idexamesapoio = a.Gravar()
            End If
        Catch ex As Exception
            ' On failure no parameters are created and the screen is not reloaded.
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        ' These calls run after the save, so a.idexamesapoio holds a valid id for both new and
        ' edited records.
        If a.idlaboratorioapoio = vCodApoioDB Then CriarParametrosJalnenexDBf(a.codigoapoio, lblIdexamelaudo.Text, a.idexamesapoio)
        If a.idlaboratorioapoio = vCodApoioAlvaro Then CriarParametrosJalnenexAlvarof(a.codigoapoio, lblIdexamelaudo.Text, a.idexamesapoio)
        ' Properties are reloaded first because the calls above may have created some, and then
        ' carregaApoio refreshes the record and its parameter grid.
        carregaGridPropriedades()
        carregaApoio()
    End Sub

    Private Sub btnAddtbexamesapoioparam_Click(sender As Object, e As EventArgs) Handles btnAddtbexamesapoioparam.Click
        ' An empty parameter id makes the next Save insert instead of update.
        lblidexamesapoioparam.Text = ""
        cbodescricaola.Text = ""
        For Each c As CheckBox In New CheckBox() {chkusarvlrrefdoapoio, chkusarunidadeapoio, chkconverterparanumerico, chkconverterparastring}
            c.Checked = False
        Next
        ' The property combo keeps its selection, and focus moves there to start the new entry.
        cboidexamelaudopropriedade.Focus()
    End Sub

    ''' <summary>Saves which parameter of the support laboratory (by its description there) fills the chosen property.</summary>
    Private Sub btnSavetbexamesapoioparam_Click(sender As Object, e As EventArgs) Handles btnSavetbexamesapoioparam.Click
        ' Parameters belong to a saved exam at the laboratory, so its id must exist first.
        If Not IsNumeric(txtidexamesapoio.Text) Then
            MsgBox("Grave o exame no laboratório de apoio antes dos parâmetros", vbInformation, Me.Text)
            Exit Sub
        End If
        ' Both a target property and a non-blank parameter description are required.
        If cboidexamelaudopropriedade.SelectedValue Is Nothing Or cbodescricaola.Text.Trim = "" Then
            MsgBox("Informe a propriedade do leiaute e o parâmetro no laboratório de apoio", vbInformation, Me.Text)
            Exit Sub
        End If
        Dim p As New clnExamesapoioparam
        p.idexamesapoio = txtidexamesapoio.Text
        p.idexame = lblidexame.Text
        p.idexamelaudopropriedade = cboidexamelaudopropriedade.SelectedValue
        p.descricao = cbodescricaola.Text.Trim
        p.usarvlrrefdoapoio = chkusarvlrrefdoapoio.Checked
        p.usarunidadeapoio = chkusarunidadeapoio.Checked
        p.converterparanumerico = chkconverterparanumerico.Checked
        p.converterparastring = chkconverterparastring.Checked
        Try
            If IsNumeric(lblidexamesapoioparam.Text) Then
                p.idexamesapoioparam = lblidexamesapoioparam.Text
                p.Editar()
            Else
                ' The new id is kept in the label, so a second Save updates this parameter instead
                ' of inserting a duplicate.
                lblidexamesapoioparam.Text = p.Gravar()
            End If
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        carregaGridApoio()
    End Sub

    ''' <summary>The picked parameter goes to the fields, where Save changes it and Remove deletes it.</summary>
    Private Sub dgvtbexamesapoioparam_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvtbexamesapoioparam.CellClick
        ' Header clicks report RowIndex -1.
        If e.RowIndex < 0 Then Exit Sub
        Dim r As DataGridViewRow = dgvtbexamesapoioparam.Rows(e.RowIndex)
        ' Cells are read by column name. Two names differ from the data fields
        ' ("idexamelaudopropriedadeDG" and "descricaola"), so the grid's column names must match
        ' these strings.
        lblidexamesapoioparam.Text = r.Cells("idexamesapoioparam").Value
        cboidexamelaudopropriedade.SelectedValue = r.Cells("idexamelaudopropriedadeDG").Value
        cbodescricaola.Text = r.Cells("descricaola").Value
        chkusarvlrrefdoapoio.Checked = r.Cells("usarvlrrefdoapoio").Value
        chkusarunidadeapoio.Checked = r.Cells("usarunidadeapoio").Value
        chkconverterparanumerico.Checked = r.Cells("converterparanumerico").Value
        chkconverterparastring.Checked = r.Cells("converterparastring").Value
    End Sub

    Private Sub btnRemovetbexamesapoioparam_Click(sender As Object, e As EventArgs) Handles btnRemovetbexamesapoioparam.Click
        If Not IsNumeric(lblidexamesapoioparam.Text) Then Exit Sub
        If MsgBox("Confirma a exclusão do parâmetro do laboratório de apoio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim p As New clnExamesapoioparam
        p.idexamesapoioparam = lblidexamesapoioparam.Text
        p.Excluir()
        ' The Add handler is reused to clear the fields, so a later Save cannot target the deleted
        ' id.
        btnAddtbexamesapoioparam_Click(sender, e)
        ' Reloading drops the deleted parameter from the grid.
        carregaGridApoio()
    End Sub

    ''' <summary>Lists, from a spreadsheet of the support laboratory, the parameter descriptions of the exam whose code is in txtcodigoapoio.</summary>
    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        Dim f As New frmImportarExcel
        ' Setting Owner ties the dialog to this form while it is open.
        f.Owner = Me
        ' The description list changes only when the dialog closes with OK.
        If f.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Earlier suggestions are replaced, not merged, with the filtered descriptions.
        cbodescricaola.Items.Clear()
        cbodescricaola.Items.AddRange(f.ListaDescricoesFiltradas.ToArray)
    End Sub

    ''' <summary>Designer events the program gives no work to.</summary>
    Private Sub SemTarefa(sender As Object, e As EventArgs) Handles TabPage1.Click, lblIdexamelaudo.Click, lblIdexamelaudo.TextChanged, lblidintegracaoresultadopropriedade.TextChanged, mskcoluna.MaskInputRejected, mskcolunavlreferencia.MaskInputRejected, mskfatormultiplicacao.MaskInputRejected, msklinha.MaskInputRejected, msktamanho.MaskInputRejected, txtcodigoapoio.TextChanged, txtdescricao.TextChanged, txtdescricaoProp.TextChanged, txtnotaderodape.TextChanged, txtobservacaocoleta.TextChanged, txtresultadofolha.TextChanged, txtvolumelaboratorial.TextChanged, dgvtbintegracaoresultadospropriedades.CellContentClick, cbotipo.SelectedIndexChanged, cboorientacaodado.SelectedIndexChanged, chknaoincrementarlinharef.CheckedChanged, chkpermitetextocodificado.CheckedChanged
    End Sub
End Class
