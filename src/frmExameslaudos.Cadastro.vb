Partial Public Class frmExameslaudos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the screen in a fixed order: the table name goes into Tag, the lookup combos are
    ''' filled, the opening is logged, and then the form either loads an existing layout or sets
    ''' defaults for a new one.
    ''' </summary>
    Private Sub frmExameslaudos_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The table name kept in Tag is passed, lowercased, to every gravaLog call in this form.
        Me.Tag = "TBEXAMESLAUDOS"
        ConfigForm(Me)
        ' The combos are filled here, before carregaLeiaute hands them to BuscaDescricao. The
        ' three unit combos all read the same table and sigla column, but each one feeds its own
        ' id label.
        EncheComboDesc(cboidmaterial, "tbmateriais", "descricao", "idmaterial", "descricao")
        EncheComboDesc(cboidmetodologia, "tbmetodologias", "descricao", "idmetodologia", "descricao")
        EncheComboDesc(cboidunidade, "tbunidades", "sigla", "idunidade", "sigla")
        EncheComboDesc(cboidunidadedadopadrao, "tbunidades", "sigla", "idunidade", "sigla")
        EncheComboDesc(cboidunidaderesultformula, "tbunidades", "sigla", "idunidade", "sigla")
        EncheComboDesc(cboidlaboratorioapoio, "tblaboratoriosapoio", "nome", "idlaboratorioapoio", "nome")
        ' Logs the opening with operation code 1. The handlers below log an insert with 2, an edit
        ' with 3 and a delete with 4.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        ' A numeric id in lblIdexamelaudo means an existing layout, which is loaded from the
        ' database. Any other text means a new layout, which starts on the first model, the first
        ' layout type and marked active.
        If IsNumeric(lblIdexamelaudo.Text) Then
            carregaLeiaute()
        Else
            cbomodelo.SelectedIndex = 0
            cbotipoleiaute.SelectedIndex = 0
            chkativo.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Enter acts like Tab and moves to the next field. Rich text boxes and txtformula are excluded
    ''' because there Enter must insert a line break.
    ''' </summary>
    Private Sub frmExameslaudos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) And Not TypeOf Me.ActiveControl Is RichTextBox And Not Me.ActiveControl Is txtformula Then
            ' Marking the key handled stops the Enter character from reaching the control, so only
            ' the simulated Tab takes effect.
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub frmExameslaudos_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form at once without saving. Unsaved edits in either the layout or the
        ' property editor are lost.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>Shows the layout whose id is in lblIdexamelaudo and its properties.</summary>
    Private Sub carregaLeiaute()
        Dim v As New clnExameslaudos
        ' When the search finds no record, the method leaves early and every field keeps whatever
        ' it showed before.
        v.Buscar("Idexamelaudo", CInt(lblIdexamelaudo.Text))
        If v.NumRegistros = 0 Then Exit Sub
        lblidexame.Text = v.idexame
        txtdescricao.Text = v.descricao
        ' modelo and tipoleiaute are stored as combo positions. A value outside the list is
        ' skipped and the combo keeps its current selection; for example, modelo 5 against a
        ' 3-item list leaves the combo unchanged.
        If v.modelo >= 0 And v.modelo < cbomodelo.Items.Count Then cbomodelo.SelectedIndex = v.modelo
        If v.tipoleiaute >= 0 And v.tipoleiaute < cbotipoleiaute.Items.Count Then cbotipoleiaute.SelectedIndex = v.tipoleiaute
        ' The id label is written only when BuscaDescricao reports success. Otherwise the label
        ' keeps its old text, and LeiauteDaTela will refuse to save while it is not numeric.
        If BuscaDescricao(cboidmaterial, "tbmateriais", "idmaterial", v.idmaterial, "descricao") Then lblidmaterial.Text = v.idmaterial
        If BuscaDescricao(cboidmetodologia, "tbmetodologias", "idmetodologia", v.idmetodologia, "descricao") Then lblidmetodologia.Text = v.idmetodologia
        txtnotaderodape.Text = v.notaderodape
        txtobservacaocoleta.Text = v.observacaocoleta
        ' Flags are stored as integers, and only the value 1 ticks the box. A 0, a 2 or any other
        ' value leaves it unticked.
        chkagrupar.Checked = (v.agrupar = 1)
        chkativo.Checked = (v.ativo = 1)
        chknaoincrementarlinharef.Checked = (v.naoincrementarlinharef = 1)
        txtvolumelaboratorial.Text = v.volumelaboratorial
        txtarmazenamento.Text = v.armazenamento
        txtinterferentes.Text = v.interferentes
        ' The snapshot is taken only after every field is filled, so it is the before-image.
        ' cmdAlterar logs it beside the after-image, and cmdExcluir logs it when the layout is
        ' deleted.
        vdadosoriginais = dadosatuais(GroupBox1)
        ' This must come after cbotipoleiaute is set, because the grid query passes that combo's
        ' text.
        carregaGridPropriedades()
        carregaMedicamentos()
    End Sub

    ''' <summary>Fills Dgv1 with the properties of the layout, in print order.</summary>
    Private Sub carregaGridPropriedades()
        ' The grid is emptied even when the layout has no id yet. cmdAdd relies on an empty grid
        ' to propose the first print order and line.
        Dgv1.Rows.Clear()
        If Not IsNumeric(lblIdexamelaudo.Text) Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        ' The layout id goes in both as the search value and as a separate argument, together with
        ' the layout type text. Changing the type therefore changes which rows come back.
        Dim ds As DataSet = p.PesquisarGrid("idexamelaudo", "=", lblIdexamelaudo.Text, "System.Integer", lblIdexamelaudo.Text, cbotipoleiaute.Text)
        For Each r As DataRow In ds.Tables(0).Rows
            ' The argument order must match the grid's column order: property id, layout id, print
            ' order, line, column, description and reference column.
            Dgv1.Rows.Add(r("idexamelaudopropriedade"), r("idexamelaudo"), r("ordemimpressao"), r("linha"), r("coluna"), r("descricao"), r("colunavlreferencia"))
        Next
    End Sub

    ''' <summary>Clears the property editor, leaving the layout itself as it is.</summary>
    Private Sub limpaexameslaudospropriedades()
        ' Only the direct children of GroupBox3 are visited. Controls inside a nested container
        ' are not cleared by this loop.
        For Each c As Control In GroupBox3.Controls
            If TypeOf c Is ComboBox Then CType(c, ComboBox).SelectedIndex = -1
            ' A combo's Text is cleared as well as its index, because an editable combo can still
            ' show typed text when no item is selected.
            If TypeOf c Is TextBox Or TypeOf c Is MaskedTextBox Or TypeOf c Is ComboBox Then c.Text = ""
            If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = False
        Next
        ' Labels are not matched by the loop, so the id labels are cleared here. An empty property
        ' id makes the next btnGravar insert a new row instead of editing, and empty unit labels
        ' are skipped on save.
        lblidexamelaudopropriedade.Text = ""
        lblidunidade.Text = ""
        lblidunidadedadopadrao.Text = ""
        lblidunidaderesultformula.Text = ""
        ' Printing is re-ticked after the loop unticked every checkbox, so a new property prints
        ' by default.
        chkimprimir.Checked = True
        For Each b As Button In New Button() {btnfontedescricaocor, btnfontedadocor, btnfonteformulacor, btnfontereferenciacor}
            ' Color.Empty makes each colour button take its parent's background again. CorDoBotao
            ' reads that background as no colour chosen and saves black.
            b.BackColor = Color.Empty
        Next
        For Each b As Button In New Button() {btnfontedescricao, btnfontedado, btnfonteformula, btnfontereferencia}
            ' Setting the font buttons' ForeColor to Color.Empty returns their caption to the
            ' default text colour, undoing the preview left by EscolheCor.
            b.ForeColor = Color.Empty
        Next
        txtdescricaoProp.Enabled = True
    End Sub

    ''' <summary>
    ''' Validates the layout fields and copies them into v. On failure it returns one line per
    ''' missing item, joined by carriage returns, and leaves v untouched; for example, no exam and
    ''' no material gives two lines. It returns an empty string on success, and both the insert and
    ''' the edit stop on any other result.
    ''' </summary>
    Private Function LeiauteDaTela(v As clnExameslaudos) As String
        Dim vmsg As New System.Text.StringBuilder
        If Not IsNumeric(lblidexame.Text) Then vmsg.Append(" Escolha o exame" & Chr(13))
        If txtdescricao.Text.Trim = "" Then vmsg.Append(" A Descrição é obrigatória" & Chr(13))
        If Not IsNumeric(lblidmaterial.Text) Then vmsg.Append(" Material é obrigatório" & Chr(13))
        If Not IsNumeric(lblidmetodologia.Text) Then vmsg.Append(" Informe a metodologia" & Chr(13))
        If vmsg.ToString <> "" Then Return vmsg.ToString
        v.idexame = lblidexame.Text
        v.descricao = txtdescricao.Text.Trim
        ' A combo with nothing selected reports -1, which is stored as 0, the first entry.
        v.modelo = IIf(cbomodelo.SelectedIndex < 0, 0, cbomodelo.SelectedIndex)
        v.tipoleiaute = IIf(cbotipoleiaute.SelectedIndex < 0, 0, cbotipoleiaute.SelectedIndex)
        v.idmaterial = lblidmaterial.Text
        v.idmetodologia = lblidmetodologia.Text
        v.notaderodape = txtnotaderodape.Text
        v.observacaocoleta = txtobservacaocoleta.Text
        v.agrupar = IIf(chkagrupar.Checked, 1, 0)
        v.ativo = IIf(chkativo.Checked, 1, 0)
        v.naoincrementarlinharef = IIf(chknaoincrementarlinharef.Checked, 1, 0)
        v.volumelaboratorial = txtvolumelaboratorial.Text
        v.armazenamento = txtarmazenamento.Text
        v.interferentes = txtinterferentes.Text
        Return ""
    End Function

    Private Sub cmdIncluir_Click(sender As Object, e As EventArgs) Handles cmdIncluir.Click
        ' The permission is checked against "frmexames", so the rights set for the exam screen
        ' govern layouts too.
        If PodeIncluir("frmexames") = False Then
            MsgBox("Você não tem alçada para incluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        Dim v As New clnExameslaudos
        Dim vmsg As String = LeiauteDaTela(v)
        If vmsg <> "" Then
            MsgBox(vmsg, vbInformation, Me.Text)
            Exit Sub
        End If
        Try
            v.Gravar()
            ' The value from BuscarCod becomes the layout id. From here on, the IsNumeric checks
            ' across the form treat the screen as an existing layout.
            lblIdexamelaudo.Text = v.BuscarCod()
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "", lblIdexamelaudo.Text, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        ' The success message sits outside the Try block, so it appears only when both Gravar and
        ' the log succeeded.
        MsgBox("Leiaute cadastrado com sucesso" & Chr(13) & "Agora, cadastre as propriedades.", vbInformation, "Sucesso")
        carregaLeiaute()
        TabControl1.SelectedTab = TabPage2
        cmdAdd_Click(sender, e)
    End Sub

    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        If PodeAlterar("frmexames") = False Then
            MsgBox("Você não tem alçada para alterar", vbExclamation, Me.Text)
            Exit Sub
        End If
        ' Without a saved id there is nothing to edit, and the click is ignored silently.
        If Not IsNumeric(lblIdexamelaudo.Text) Then Exit Sub
        Dim v As New clnExameslaudos
        Dim vmsg As String = LeiauteDaTela(v)
        If vmsg <> "" Then
            MsgBox(vmsg, vbInformation, Me.Text)
            Exit Sub
        End If
        ' LeiauteDaTela fills every field except the key, so the id is copied from the label here.
        v.Idexamelaudo = lblIdexamelaudo.Text
        Try
            v.Editar()
            ' The after-image is taken only once Editar has returned without an error.
            vdadosatuais = dadosatuais(GroupBox1)
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "", v.Idexamelaudo, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        MsgBox("Leiaute alterado com sucesso", vbInformation, "Sucesso")
        ' The grid is reloaded because its query depends on the layout type, which this edit may
        ' have changed.
        carregaGridPropriedades()
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        If PodeExcluir("frmexames") = False Then
            MsgBox("Você não tem alçada para excluir", vbExclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(lblIdexamelaudo.Text) Then Exit Sub
        ' Any answer other than Yes cancels the delete.
        If MsgBox("Confirma a exclusão do leiaute?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim v As New clnExameslaudos
        v.Idexamelaudo = lblIdexamelaudo.Text
        Try
            v.Excluir()
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 4, "", v.Idexamelaudo, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        ' The form closes only after a successful delete. An error keeps it open on the same
        ' record.
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Discards the property editor. For a saved layout it also reloads the layout fields and
        ' the grid from the database, which overwrites unsaved layout edits. For a new layout only
        ' the editor is cleared.
        limpaexameslaudospropriedades()
        If IsNumeric(lblIdexamelaudo.Text) Then carregaLeiaute()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub btnlog_Click(sender As Object, e As EventArgs) Handles btnlog.Click
        ' The log viewer opens only for a saved layout. Owner and Tag are set before ShowDialog,
        ' and Tag carries this form's name.
        If IsNumeric(lblIdexamelaudo.Text) Then
            frmConsultaLog.Owner = Me
            frmConsultaLog.Tag = Me.Name
            frmConsultaLog.ShowDialog()
        End If
    End Sub

    ''' <summary>Starts a new property on the next free line and print order; the first on line 3, the first row that the result page draws under its header.</summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        If Not IsNumeric(lblIdexamelaudo.Text) Then Exit Sub
        limpaexameslaudospropriedades()
        Dim p As New clnExameslaudospropriedades
        If Dgv1.Rows.Count = 0 Then
            mskordemimpressao.Text = 1
            msklinha.Text = 3
        Else
            mskordemimpressao.Text = p.RetornaUltimaOrdem(lblIdexamelaudo.Text) + 1
            msklinha.Text = p.RetornaUltimaLinha(lblIdexamelaudo.Text) + 1
        End If
        mskcoluna.Text = FormatNumber(0, 2)
        cbotipo.SelectedIndex = TipoProprieadeLaudo.Campo
        txtdescricaoProp.Focus()
    End Sub

    ''' <summary>The colour loaded or picked on the button; one still showing the screen's background holds none, and the text is black.</summary>
    Private Function CorDoBotao(b As Button) As String
        ' Colours are saved as ARGB integers in text form; black is saved as "-16777216". A colour
        ' picked to match the screen background exactly is indistinguishable from no choice, and
        ' it is saved as black too.
        Return If(b.BackColor = b.Parent.BackColor, Color.Black, b.BackColor).ToArgb().ToString
    End Function

    ''' <summary>Saves the property in the editor: a new one when it has no id yet.</summary>
    Private Sub btnGravar_Click(sender As Object, e As EventArgs) Handles btnGravar.Click
        If Not IsNumeric(lblIdexamelaudo.Text) Then Exit Sub
        ' Description, type and a numeric line are required. The other numeric fields fall back to
        ' 0 below, because Val of empty text returns 0 and the IIf calls replace non-numeric text
        ' with 0.
        If txtdescricaoProp.Text.Trim = "" Or cbotipo.SelectedIndex < 0 Or Not IsNumeric(msklinha.Text) Then
            MsgBox("Informe a descrição, o tipo e a linha da propriedade", vbInformation, Me.Text)
            Exit Sub
        End If
        Dim p As New clnExameslaudospropriedades
        p.idexamelaudo = lblIdexamelaudo.Text
        p.ordemimpressao = Val(mskordemimpressao.Text)
        p.coluna = IIf(IsNumeric(mskcoluna.Text), mskcoluna.Text, 0)
        p.linha = msklinha.Text
        p.colunavlreferencia = IIf(IsNumeric(mskcolunavlreferencia.Text), mskcolunavlreferencia.Text, 0)
        p.imprimir = IIf(chkimprimir.Checked, 1, 0)
        p.editar = IIf(chkeditar.Checked, 1, 0)
        p.obrigatorio = IIf(chkobrigatorio.Checked, 1, 0)
        p.grafico = IIf(chkGrafico.Checked, 1, 0)
        p.descricao = txtdescricaoProp.Text
        p.abrev = txtAbrev.Text
        p.tipo = cbotipo.SelectedIndex
        ' As with the alignment combos below, an unselected combo reports -1, which is stored as
        ' 0.
        p.tipodado = IIf(cbotipodado.SelectedIndex < 0, 0, cbotipodado.SelectedIndex)
        p.tamanho = Val(msktamanho.Text)
        p.dadopadrao = txtdadopadrao.Text
        p.fontedescricaonegrito = IIf(chkfontedescricaonegrito.Checked, 1, 0)
        p.fontedescricaoitalico = IIf(chkfontedescricaoitalico.Checked, 1, 0)
        p.fontedescricaosublinhado = IIf(chkfontedescricaosublinhado.Checked, 1, 0)
        p.fontedadonegrito = IIf(chkfontedadonegrito.Checked, 1, 0)
        p.fontedadoitalico = IIf(chkfontedadoitalico.Checked, 1, 0)
        p.fontedadosublinhado = IIf(chkfontedadosublinhado.Checked, 1, 0)
        p.fontereferencianegrito = IIf(chkfontereferencianegrito.Checked, 1, 0)
        p.fontereferenciaitalico = IIf(chkfontereferenciaitalico.Checked, 1, 0)
        p.fontereferenciasublinhado = IIf(chkfontereferenciasublinhado.Checked, 1, 0)
        p.fonteformulanegrito = IIf(chkfonteformulanegrito.Checked, 1, 0)
        p.fonteformulaitalico = IIf(chkfonteformulaitalico.Checked, 1, 0)
        p.fonteformulasublinhado = IIf(chkfonteformulasublinhado.Checked, 1, 0)
        p.alinhamentodescricao = IIf(cboalinhamentodescricao.SelectedIndex < 0, 0, cboalinhamentodescricao.SelectedIndex)
        p.alinhamentodado = IIf(cboalinhamentodado.SelectedIndex < 0, 0, cboalinhamentodado.SelectedIndex)
        p.alinhamentoref = IIf(cboalinhamentoref.SelectedIndex < 0, 0, cboalinhamentoref.SelectedIndex)
        p.alinhamentoformula = IIf(cboalinhamentoformula.SelectedIndex < 0, 0, cboalinhamentoformula.SelectedIndex)
        p.usaformula = IIf(chkusaformula.Checked, 1, 0)
        p.formula = txtformula.Text
        p.mostraredicao = IIf(chkmostraredicao.Checked, 1, 0)
        p.rotuloedicao = txtrotuloedicao.Text
        p.msgerrodadoembranco = txtmsgerrodadoembranco.Text
        p.msgerroformatoerrado = txtmsgerroformatoerrado.Text
        p.permitetextocodificado = IIf(chkpermitetextocodificado.Checked, "1", "0")
        ' A unit is assigned only when its label holds an id. When a label is empty, that field on
        ' p is left as it was created.
        If IsNumeric(lblidunidade.Text) Then p.idunidade = lblidunidade.Text
        If IsNumeric(lblidunidadedadopadrao.Text) Then p.idunidadedadopadrao = lblidunidadedadopadrao.Text
        If IsNumeric(lblidunidaderesultformula.Text) Then p.idunidaderesultformula = lblidunidaderesultformula.Text
        ' Font names come from the buttons' Font, which EscolheFonte sets. The sizes come from the
        ' masked boxes, not from the buttons.
        p.fontedescricao = btnfontedescricao.Font.Name
        p.fontedado = btnfontedado.Font.Name
        p.fonteformula = btnfonteformula.Font.Name
        p.fontereferencia = btnfontereferencia.Font.Name
        p.tamanhofontedescricao = Val(msktamanhofontedescricao.Text)
        p.tamanhofontedado = Val(msktamanhofontedado.Text)
        p.tamanhofonteref = Val(msktamanhofonteref.Text)
        p.fontedescricaocor = CorDoBotao(btnfontedescricaocor)
        p.fontedadocor = CorDoBotao(btnfontedadocor)
        p.fonteformulacor = CorDoBotao(btnfonteformulacor)
        p.fontereferenciacor = CorDoBotao(btnfontereferenciacor)
        Try
            ' The property id label decides the action: a number edits that property, anything
            ' else inserts a new one. limpaexameslaudospropriedades and cmdAdd clear the label, so
            ' a save after either of them inserts.
            If IsNumeric(lblidexamelaudopropriedade.Text) Then
                p.idexamelaudopropriedade = lblidexamelaudopropriedade.Text
                p.EditarReg()
            Else
                p.Gravar()
            End If
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message)
            Exit Sub
        End Try
        ' The grid is refreshed only after a successful save, so on an error it still shows the
        ' stored state.
        carregaGridPropriedades()
        MsgBox("Propriedade gravada", vbInformation, Me.Text)
    End Sub

    Private Sub btnRemover_Click(sender As Object, e As EventArgs) Handles btnRemover.Click
        If Not IsNumeric(lblidexamelaudopropriedade.Text) Then Exit Sub
        If MsgBox("Confirma a exclusão da propriedade " & txtdescricaoProp.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> MsgBoxResult.Yes Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        p.idexamelaudopropriedade = lblidexamelaudopropriedade.Text
        p.Excluir()
        ' The editor is cleared so that a later save cannot edit the removed id.
        limpaexameslaudospropriedades()
        carregaGridPropriedades()
    End Sub

    Private Sub btnClonar_Click(sender As Object, e As EventArgs) Handles btnClonar.Click
        If Not IsNumeric(lblIdexamelaudo.Text) Or Not IsNumeric(lblidexamelaudopropriedade.Text) Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        ' Clone, line insert and removal, and the moves left, right and up are carried out by
        ' clnExameslaudospropriedades. The form only reloads the grid afterwards. The editor keeps
        ' its old values until a row is clicked again.
        p.clonarPropriedade(lblIdexamelaudo.Text, lblidexamelaudopropriedade.Text)
        carregaGridPropriedades()
    End Sub

    Private Sub btnInsert_Click(sender As Object, e As EventArgs) Handles btnInsert.Click
        If Not IsNumeric(lblidexamelaudopropriedade.Text) Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        ' Only the property id is passed, unlike SubirLinhas below, which also receives the layout
        ' id.
        p.inserirLinha(lblidexamelaudopropriedade.Text)
        carregaGridPropriedades()
    End Sub

    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        If Not IsNumeric(lblidexamelaudopropriedade.Text) Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        p.removerLinha(lblidexamelaudopropriedade.Text)
        carregaGridPropriedades()
    End Sub

    Private Sub btnDireita_Click(sender As Object, e As EventArgs) Handles btnDireita.Click
        If Not IsNumeric(lblidexamelaudopropriedade.Text) Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        p.moverParaDireita(lblidexamelaudopropriedade.Text)
        carregaGridPropriedades()
    End Sub

    Private Sub BtnEsquerda_Click(sender As Object, e As EventArgs) Handles BtnEsquerda.Click
        If Not IsNumeric(lblidexamelaudopropriedade.Text) Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        p.moverParaEsquerda(lblidexamelaudopropriedade.Text)
        carregaGridPropriedades()
    End Sub

    Private Sub btnUp_Click(sender As Object, e As EventArgs) Handles btnUp.Click
        If Not IsNumeric(lblIdexamelaudo.Text) Or Not IsNumeric(lblidexamelaudopropriedade.Text) Then Exit Sub
        Dim p As New clnExameslaudospropriedades
        p.SubirLinhas(lblIdexamelaudo.Text, lblidexamelaudopropriedade.Text)
        carregaGridPropriedades()
    End Sub

    Private Sub Dgv1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv1.CellClick
        ' A click on the header row reports index -1 and is ignored.
        If e.RowIndex >= 0 Then mostraItem(e.RowIndex)
    End Sub

    ''' <summary>
    ''' The dialog opens on the button's current font. The button then shows the chosen face at a
    ''' fixed 8 points, with its name as caption. The real size goes to the masked box through CInt,
    ''' which rounds halves to even: 10.5 becomes 10 and 11.5 becomes 12.
    ''' </summary>
    Private Sub EscolheFonte(b As Button, pTamanho As MaskedTextBox)
        FontDialogX.Font = b.Font
        If FontDialogX.ShowDialog() <> DialogResult.OK Then Exit Sub
        b.Font = New Font(FontDialogX.Font.Name, 8)
        b.Text = FontDialogX.Font.Name
        pTamanho.Text = CInt(FontDialogX.Font.Size)
    End Sub

    Private Sub btnfontedescricao_Click(sender As Object, e As EventArgs) Handles btnfontedescricao.Click
        EscolheFonte(btnfontedescricao, msktamanhofontedescricao)
    End Sub

    Private Sub btnfontedado_Click(sender As Object, e As EventArgs) Handles btnfontedado.Click
        EscolheFonte(btnfontedado, msktamanhofontedado)
    End Sub

    Private Sub btnfonteformula_Click(sender As Object, e As EventArgs) Handles btnfonteformula.Click
        EscolheFonte(btnfonteformula, msktamanhofontedado)
    End Sub

    Private Sub btnfontereferencia_Click(sender As Object, e As EventArgs) Handles btnfontereferencia.Click
        EscolheFonte(btnfontereferencia, msktamanhofonteref)
    End Sub

    ''' <summary>The colour button keeps the colour; its font button shows the text in it.</summary>
    Private Sub EscolheCor(bCor As Button, bFonte As Button)
        ' The dialog opens on the current colour, and Cancel leaves both buttons unchanged. The
        ' colour button's background is what CorDoBotao saves; the font button's text colour is
        ' only a preview.
        ColorDialog1.Color = bCor.BackColor
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        bCor.BackColor = ColorDialog1.Color
        bFonte.ForeColor = ColorDialog1.Color
    End Sub

    Private Sub btnfontedescricaocor_Click(sender As Object, e As EventArgs) Handles btnfontedescricaocor.Click
        EscolheCor(btnfontedescricaocor, btnfontedescricao)
    End Sub

    Private Sub btnfontedadocor_Click(sender As Object, e As EventArgs) Handles btnfontedadocor.Click
        EscolheCor(btnfontedadocor, btnfontedado)
    End Sub

    Private Sub btnfonteformulacor_Click(sender As Object, e As EventArgs) Handles btnfonteformulacor.Click
        EscolheCor(btnfonteformulacor, btnfonteformula)
    End Sub

    Private Sub btnfontereferenciacor_Click(sender As Object, e As EventArgs) Handles btnfontereferenciacor.Click
        EscolheCor(btnfontereferenciacor, btnfontereferencia)
    End Sub

    Private Sub cboidmaterial_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidmaterial.SelectedIndexChanged
        ' Empty text is skipped, so clearing the combo in limpaexameslaudospropriedades triggers
        ' no lookup. The label, not the combo, is what LeiauteDaTela and btnGravar read.
        If cboidmaterial.Text.Trim <> "" Then BuscaCodigoLabel(lblidmaterial, "tbmateriais", "descricao", cboidmaterial.Text, "idmaterial", 0)
    End Sub

    Private Sub cboidmetodologia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidmetodologia.SelectedIndexChanged
        If cboidmetodologia.Text.Trim <> "" Then BuscaCodigoLabel(lblidmetodologia, "tbmetodologias", "descricao", cboidmetodologia.Text, "idmetodologia", 0)
    End Sub

    Private Sub cboidunidade_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidunidade.SelectedIndexChanged
        ' This combo and the next two all look units up by sigla, and each writes only its own
        ' label.
        If cboidunidade.Text.Trim <> "" Then BuscaCodigoLabel(lblidunidade, "tbunidades", "sigla", cboidunidade.Text, "idunidade", 0)
    End Sub

    Private Sub cboidunidadedadopadrao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidunidadedadopadrao.SelectedIndexChanged
        If cboidunidadedadopadrao.Text.Trim <> "" Then BuscaCodigoLabel(lblidunidadedadopadrao, "tbunidades", "sigla", cboidunidadedadopadrao.Text, "idunidade", 0)
    End Sub

    Private Sub cboidunidaderesultformula_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidunidaderesultformula.SelectedIndexChanged
        If cboidunidaderesultformula.Text.Trim <> "" Then BuscaCodigoLabel(lblidunidaderesultformula, "tbunidades", "sigla", cboidunidaderesultformula.Text, "idunidade", 0)
    End Sub

    Private Sub tsUndo_Click(sender As Object, e As EventArgs) Handles tsUndo.Click
        ' The toolbar from here on edits txtresultadofolha only.
        txtresultadofolha.Undo()
    End Sub

    Private Sub tsRedo_Click(sender As Object, e As EventArgs) Handles tsRedo.Click
        txtresultadofolha.Redo()
    End Sub

    Private Sub tsCut_Click(sender As Object, e As EventArgs) Handles tsCut.Click
        txtresultadofolha.Cut()
    End Sub

    Private Sub tsCopy_Click(sender As Object, e As EventArgs) Handles tsCopy.Click
        txtresultadofolha.Copy()
    End Sub

    Private Sub tsPaste_Click(sender As Object, e As EventArgs) Handles tsPaste.Click
        txtresultadofolha.Paste()
    End Sub

    Private Sub tsFontSelected_Click(sender As Object, e As EventArgs) Handles tsFontSelected.Click
        ' A Cancel in the dialog leaves the text as it was.
        If FontDialogX.ShowDialog() = DialogResult.OK Then txtresultadofolha.SelectionFont = FontDialogX.Font
    End Sub

    Private Sub tsFontEntireDocument_Click(sender As Object, e As EventArgs) Handles tsFontEntireDocument.Click
        If FontDialogX.ShowDialog() = DialogResult.OK Then
            ' Selecting all makes the font apply to the whole text, and the whole text is left
            ' selected afterwards.
            txtresultadofolha.SelectAll()
            txtresultadofolha.SelectionFont = FontDialogX.Font
        End If
    End Sub

    Private Sub tsBackcolorSelected_Click(sender As Object, e As EventArgs) Handles tsBackcolorSelected.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then txtresultadofolha.SelectionBackColor = ColorDialog1.Color
    End Sub

    Private Sub tsBackcolorEntire_Click(sender As Object, e As EventArgs) Handles tsBackcolorEntire.Click
        ' This sets the box's own background, not the highlight behind the text as the
        ' selected-text version does.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then txtresultadofolha.BackColor = ColorDialog1.Color
    End Sub

    Private Sub tsForecolorSelected_Click(sender As Object, e As EventArgs) Handles tsForecolorSelected.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then txtresultadofolha.SelectionColor = ColorDialog1.Color
    End Sub

    Private Sub tsForecolorEntire_Click(sender As Object, e As EventArgs) Handles tsForecolorEntire.Click
        If ColorDialog1.ShowDialog() = DialogResult.OK Then
            txtresultadofolha.SelectAll()
            txtresultadofolha.SelectionColor = ColorDialog1.Color
        End If
    End Sub

    Private Sub tsImage_Click(sender As Object, e As EventArgs) Handles tsImage.Click
        ' The filter limits the dialog to the listed image types.
        OpenFileDialog1.Filter = "Imagens|*.bmp;*.jpg;*.jpeg;*.png;*.gif"
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The image passes through the clipboard, which replaces whatever the clipboard held.
        ' Paste then puts the image at the caret or over the current selection.
        Clipboard.SetImage(Image.FromFile(OpenFileDialog1.FileName))
        txtresultadofolha.Paste()
    End Sub

    Private Sub Campo_GotFocus(sender As Object, e As EventArgs) Handles cboidintegracaoresultado.GotFocus, cboorientacaodado.GotFocus, cboorientacaoorigem.GotFocus, mskcolunavlreferencia.GotFocus, mskfatormultiplicacao.GotFocus, mskincremcolunaposnome_metodo.GotFocus, mskincremcolunaposnome_referencia.GotFocus, mskincremcolunaposnome_resultado.GotFocus, mskincremcolunaposnome_unidade.GotFocus, msklocaldado.GotFocus, msktamanhofontedado.GotFocus, msktamanhofontedescricao.GotFocus, msktamanhofonteref.GotFocus, txtarmazenamento.GotFocus, txtcampoidentificacaoexame.GotFocus, txtdescricao.GotFocus, txtinterferentes.GotFocus, txtnomeorigem.GotFocus, txtnotaderodape.GotFocus, txtobservacaocoleta.GotFocus, txtvolumelaboratorial.GotFocus
        ' sender is typed as Object, so BackColor is resolved at run time. The highlight colour
        ' comes from the shared vCorDestaqueCampo.
        sender.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campo_LostFocus(sender As Object, e As EventArgs) Handles cboidexamelaudopropriedade2.LostFocus, cboidintegracaoresultado.LostFocus, cboidlaboratorioapoio.LostFocus, cboidleiaute.LostFocus, cboidmaterial.LostFocus, cboidmetodologia.LostFocus, cboidunidade.LostFocus, cboidunidadedadopadrao.LostFocus, cboidunidaderesultformula.LostFocus, cboorientacaodado.LostFocus, cboorientacaoorigem.LostFocus, cbotipoleiaute.LostFocus, mskcolunavlreferencia.LostFocus, mskfatormultiplicacao.LostFocus, mskincremcolunaposnome_metodo.LostFocus, mskincremcolunaposnome_referencia.LostFocus, mskincremcolunaposnome_resultado.LostFocus, mskincremcolunaposnome_unidade.LostFocus, msklinha.LostFocus, msklocaldado.LostFocus, msktamanhofontedado.LostFocus, msktamanhofontedescricao.LostFocus, msktamanhofonteref.LostFocus, txtarmazenamento.LostFocus, txtcampoidentificacaoexame.LostFocus, txtcodigoapoio.LostFocus, txtdescricao.LostFocus, txtinterferentes.LostFocus, txtnomeorigem.LostFocus, txtnotaderodape.LostFocus, txtobservacaocoleta.LostFocus, txtvolumelaboratorial.LostFocus
        ' Leaving a field restores the shared default colour held in vCorPadraoCampo.
        sender.BackColor = vCorPadraoCampo
    End Sub
End Class
