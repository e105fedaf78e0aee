' Lets the user edit the properties of the exam report layout that is open on this form, and
' preview or export that layout. Selecting a row in the grid Dgv1 writes the row's id into the
' label lblidexamelaudopropriedade. That label's TextChanged handler then loads the record through
' clnExameslaudospropriedades and fills the editing controls. Editing line and column cells in the
' grid writes them straight back through EditarLinCol, and the focus handlers switch each field
' between vCorDestaqueCampo and vCorPadraoCampo. Button3_Click and ImprimeLeiaute2 render the
' layout with rptExamesLaudo, either in a preview dialog or as a PDF that is then uploaded over
' FTP.
Imports MySql.Data.MySqlClient
Imports Microsoft.VisualBasic.FileIO.FileSystem
Partial Public Class frmExameslaudos
    Inherits System.Windows.Forms.Form

    Private Sub Dgv1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv1.CellContentClick
        ' A click on the column header row gives a RowIndex of -1, which has no data row to read,
        ' so it is ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        mostraItem(e.RowIndex)
    End Sub
    ''' <summary>
    ''' Clears the editing fields and then puts the id from the row's first cell into the label. The
    ''' record is not loaded here: the label's TextChanged handler loads it, and that only happens
    ''' when the text actually changes.
    ''' </summary>
    Private Sub mostraItem(ByVal pLinha As Integer)
        limpaexameslaudospropriedades()
        lblidexamelaudopropriedade.Text = Dgv1.Rows.Item(pLinha).Cells(0).Value.ToString
    End Sub

    ''' <summary>
    ''' Saves the print order, line and column of the edited row, but only once a property is
    ''' selected and the line and column cells are both numeric. The save uses the id currently in
    ''' the label, which CurrentCellChanged keeps matched to the current row.
    ''' </summary>
    Private Sub Dgv1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv1.CellEndEdit
        If Not IsNumeric(lblidexamelaudopropriedade.Text) Then Exit Sub
        If IsNumeric(Dgv1.Rows(e.RowIndex).Cells(3).Value) And IsNumeric(Dgv1.Rows(e.RowIndex).Cells(4).Value) Then
            Dim objExameslaudospropriedades As New clnExameslaudospropriedades
            objExameslaudospropriedades.ordemimpressao = Dgv1.Rows(e.RowIndex).Cells(2).Value
            objExameslaudospropriedades.linha = Dgv1.Rows(e.RowIndex).Cells(3).Value
            ' Line numbers are capped at 49. The cap is also written back to the grid so the grid
            ' shows what is saved; for example, typing 60 stores and displays 49.
            If objExameslaudospropriedades.linha > 49 Then
                objExameslaudospropriedades.linha = 49
                Dgv1.Rows(e.RowIndex).Cells(3).Value = 49
            End If
            objExameslaudospropriedades.coluna = Dgv1.Rows(e.RowIndex).Cells(4).Value
            objExameslaudospropriedades.colunavlreferencia = Dgv1.Rows(e.RowIndex).Cells(6).Value
            Try
                ' When the update fails, the handler shows the error and leaves; the grid keeps
                ' the edited values.
                objExameslaudospropriedades.EditarLinCol(lblidexamelaudopropriedade.Text)
            Catch ex As Exception
                MsgBox("Erro atualizando lin, col" & vbCr & ex.Message, MsgBoxStyle.Critical, Me.Text)
                Exit Sub
            End Try
        End If
    End Sub

    Private Sub Dgv1_CurrentCellChanged(sender As Object, e As EventArgs) Handles Dgv1.CurrentCellChanged
        If Dgv1.CurrentRow Is Nothing Then Exit Sub
        Try
            ' A Nothing CurrentRow while the grid is being emptied is skipped above. A failure
            ' during the load the label triggers is shown in a message.
            mostraItem(Dgv1.CurrentRow.Index)
        Catch ex As Exception
            MsgBox("Erro carregando propriedade" & vbCr & ex.Message, MsgBoxStyle.Critical, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Loads a property only when its id and the layout id are both numeric, and never when the
    ''' layout type at index 1 is selected. The original name is reset to empty first, so it stays
    ''' empty when no record is found.
    ''' </summary>
    Private Sub lblidexamelaudopropriedade_TextChanged(sender As Object, e As EventArgs) Handles lblidexamelaudopropriedade.TextChanged
        If lblidexamelaudopropriedade.Text.Trim = Nothing Or Not IsNumeric(lblidexamelaudopropriedade.Text) Or Not IsNumeric(lblIdexamelaudo.Text) Then Exit Sub
        If cbotipoleiaute.SelectedIndex = 1 Then Exit Sub
        vNomeOriginalPropriedade = ""
        lblidexamelaudopropriedade.Enabled = False
        txtdescricaoProp.Enabled = True
        Dim objExameslaudospropriedades As New clnExameslaudospropriedades
        objExameslaudospropriedades.idexamelaudopropriedade = CInt(lblidexamelaudopropriedade.Text)
        ' Buscar looks the record up by column name and value, and NumRegistros tells whether
        ' anything was found. With no match, the controls keep whatever mostraItem's clear left in
        ' them.
        objExameslaudospropriedades.Buscar("idexamelaudopropriedade", lblidexamelaudopropriedade.Text)
        If objExameslaudospropriedades.NumRegistros > 0 Then
            lblIdexamelaudo.Text = objExameslaudospropriedades.idexamelaudo
            mskordemimpressao.Text = objExameslaudospropriedades.ordemimpressao
            ' The column can hold a fraction, so it is shown with two decimal places; for example,
            ' 2.5 becomes 2.50 under the current number format.
            mskcoluna.Text = FormatNumber(objExameslaudospropriedades.coluna, 2)
            msklinha.Text = objExameslaudospropriedades.linha
            chkimprimir.Checked = objExameslaudospropriedades.imprimir
            chkeditar.Checked = objExameslaudospropriedades.editar
            chkobrigatorio.Checked = objExameslaudospropriedades.obrigatorio
            txtdescricaoProp.Text = objExameslaudospropriedades.descricao
            chkfontedescricaonegrito.Checked = objExameslaudospropriedades.fontedescricaonegrito
            chkfontedescricaoitalico.Checked = objExameslaudospropriedades.fontedescricaoitalico
            chkfontedescricaosublinhado.Checked = objExameslaudospropriedades.fontedescricaosublinhado
            cboalinhamentodescricao.SelectedIndex = objExameslaudospropriedades.alinhamentodescricao
            msktamanhofontedado.Text = objExameslaudospropriedades.tamanhofontedado
            msktamanhofontedescricao.Text = objExameslaudospropriedades.tamanhofontedescricao
            msktamanhofonteref.Text = objExameslaudospropriedades.tamanhofonteref

            btnfontedescricaocor.BackColor = ColourFromData(objExameslaudospropriedades.fontedescricaocor)
            ' A stored font size of zero or less falls back to 8 points, so the Font constructor
            ' always gets a positive size.
            Dim fontedescricao As Font = New Font(objExameslaudospropriedades.fontedescricao, IIf(objExameslaudospropriedades.tamanhofontedescricao > 0, objExameslaudospropriedades.tamanhofontedescricao, 8))
            btnfontedescricao.Font = fontedescricao
            btnfontedescricao.Text = objExameslaudospropriedades.fontedescricao
            Dim fontedado As Font = New Font(objExameslaudospropriedades.fontedado, IIf(objExameslaudospropriedades.tamanhofontedado > 0, objExameslaudospropriedades.tamanhofontedado, 8))
            btnfontedadocor.BackColor = ColourFromData(objExameslaudospropriedades.fontedadocor)
            btnfontedado.Font = fontedado
            ' The formula font takes its size from the data font size.
            Dim fonteformula As Font = New Font(objExameslaudospropriedades.fonteformula, IIf(objExameslaudospropriedades.tamanhofontedado > 0, objExameslaudospropriedades.tamanhofontedado, 8))
            btnfonteformulacor.BackColor = ColourFromData(objExameslaudospropriedades.fonteformulacor)
            btnfonteformula.Font = fonteformula
            btnfontedado.Text = objExameslaudospropriedades.fontedado
            btnfonteformula.Text = objExameslaudospropriedades.fonteformula
            Dim fontefontereferencia As Font = New Font(objExameslaudospropriedades.fontereferencia, IIf(objExameslaudospropriedades.tamanhofonteref > 0, objExameslaudospropriedades.tamanhofonteref, 8))
            btnfontereferencia.Font = fontefontereferencia
            btnfontereferencia.Text = objExameslaudospropriedades.fontereferencia
            btnfontereferenciacor.BackColor = ColourFromData(objExameslaudospropriedades.fontereferenciacor)

            ' The colour buttons show each colour as their background, and the font buttons show
            ' the same colour as their text, so both preview the stored colour.
            btnfontedado.ForeColor = ColourFromData(objExameslaudospropriedades.fontedadocor)
            btnfonteformula.ForeColor = ColourFromData(objExameslaudospropriedades.fonteformulacor)
            btnfontedescricao.ForeColor = ColourFromData(objExameslaudospropriedades.fontedescricaocor)
            btnfontereferencia.ForeColor = ColourFromData(objExameslaudospropriedades.fontereferenciacor)

            cbotipo.SelectedIndex = objExameslaudospropriedades.tipo
            chkGrafico.Checked = objExameslaudospropriedades.grafico
            ' Only the types at indices 1, 11 and 12 carry data settings: data type, size, default
            ' value, data, reference and formula fonts, formula text, error messages and units.
            ' For any other type, those controls stay as they were cleared.
            If cbotipo.SelectedIndex = 1 Or cbotipo.SelectedIndex = 11 Or cbotipo.SelectedIndex = 12 Then
                cbotipodado.SelectedIndex = objExameslaudospropriedades.tipodado
                msktamanho.Text = objExameslaudospropriedades.tamanho
                txtdadopadrao.Text = objExameslaudospropriedades.dadopadrao
                chkfontedadonegrito.Checked = objExameslaudospropriedades.fontedadonegrito
                chkfontedadoitalico.Checked = objExameslaudospropriedades.fontedadoitalico
                chkfontedadosublinhado.Checked = objExameslaudospropriedades.fontedadosublinhado
                chkfontereferencianegrito.Checked = objExameslaudospropriedades.fontereferencianegrito
                chkfontereferenciaitalico.Checked = objExameslaudospropriedades.fontereferenciaitalico
                chkfontereferenciasublinhado.Checked = objExameslaudospropriedades.fontereferenciasublinhado
                cboalinhamentodado.SelectedIndex = objExameslaudospropriedades.alinhamentodado
                cboalinhamentoref.SelectedIndex = objExameslaudospropriedades.alinhamentoref
                chkusaformula.Checked = objExameslaudospropriedades.usaformula
                txtformula.Text = objExameslaudospropriedades.formula
                txtformula.Text = txtformula.Text.Trim
                chkfonteformulanegrito.Checked = objExameslaudospropriedades.fonteformulanegrito
                chkfonteformulaitalico.Checked = objExameslaudospropriedades.fonteformulaitalico
                chkfonteformulasublinhado.Checked = objExameslaudospropriedades.fonteformulasublinhado
                cboalinhamentoformula.SelectedIndex = objExameslaudospropriedades.alinhamentoformula
                txtmsgerrodadoembranco.Text = objExameslaudospropriedades.msgerrodadoembranco
                txtmsgerrodadoembranco.Text = txtmsgerrodadoembranco.Text.Trim
                txtmsgerroformatoerrado.Text = objExameslaudospropriedades.msgerroformatoerrado
                txtmsgerroformatoerrado.Text = txtmsgerroformatoerrado.Text.Trim
                ' A non-blank stored text is converted to a Boolean for the check box. A DBNull or
                ' blank value leaves the box unchecked.
                If Not IsDBNull(objExameslaudospropriedades.permitetextocodificado) Then
                    chkpermitetextocodificado.Checked = IIf(objExameslaudospropriedades.permitetextocodificado.Trim <> "", objExameslaudospropriedades.permitetextocodificado.Trim, False)
                Else
                    chkpermitetextocodificado.Checked = False
                End If
                mskcolunavlreferencia.Text = FormatNumber(objExameslaudospropriedades.colunavlreferencia, 2)
                ' BuscaDescricao reports whether the unit id was found. If it was, the id label
                ' shows the id; if not, it shows the marker XXX. The same pattern repeats for the
                ' three unit combos.
                If BuscaDescricao(cboidunidadedadopadrao, "tbunidades", "idunidade", objExameslaudospropriedades.idunidadedadopadrao, "sigla") Then
                    lblidunidadedadopadrao.Text = objExameslaudospropriedades.idunidadedadopadrao
                Else
                    lblidunidadedadopadrao.Text = "XXX"
                End If
                If BuscaDescricao(cboidunidade, "tbunidades", "idunidade", objExameslaudospropriedades.idunidade, "sigla") Then
                    lblidunidade.Text = objExameslaudospropriedades.idunidade
                Else
                    lblidunidade.Text = "XXX"
                End If
                If BuscaDescricao(cboidunidaderesultformula, "tbunidades", "idunidade", objExameslaudospropriedades.idunidaderesultformula, "sigla") Then
                    lblidunidaderesultformula.Text = objExameslaudospropriedades.idunidaderesultformula
                Else
                    lblidunidaderesultformula.Text = "XXX"
                End If
            End If
            chkmostraredicao.Checked = objExameslaudospropriedades.mostraredicao
            txtrotuloedicao.Text = objExameslaudospropriedades.rotuloedicao
            txtAbrev.Text = objExameslaudospropriedades.abrev
            ' Type 10 also uses the size field, even though it is outside the data-type block
            ' above.
            If cbotipo.SelectedIndex = 10 Then msktamanho.Text = objExameslaudospropriedades.tamanho
            ' Keeps the name as it was loaded, after all the fields are filled.
            vNomeOriginalPropriedade = txtdescricaoProp.Text
            ' When vQtdParciais is above zero, properties whose description contains "Parcial" or
            ' is exactly "Resultado Final", "Gram" or "Microrganismo" cannot be renamed. Any other
            ' name stays editable.
            If vQtdParciais > 0 Then
                If InStr(txtdescricaoProp.Text, "Parcial") > 0 Or txtdescricaoProp.Text = "Resultado Final" Or txtdescricaoProp.Text = "Gram" Or txtdescricaoProp.Text = "Microrganismo" Then
                    txtdescricaoProp.Enabled = False
                End If
            End If
            ' The snapshot of GroupBox3 is taken after every field is filled, so it reflects the
            ' loaded record and not the user's later edits.
            vdadosoriginaisP = dadosatuais(GroupBox3)
            ' With chkRevelar checked, each newly loaded property also refreshes the layout
            ' preview.
            If Me.chkRevelar.Checked Then Button3_Click(sender, e)
        End If
    End Sub

    Private Sub mskordemimpressao_GotFocus(sender As Object, e As EventArgs) Handles mskordemimpressao.GotFocus
        Call mskordemimpressao.SelectAll()
        mskordemimpressao.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub mskordemimpressao_LostFocus(sender As Object, e As EventArgs) Handles mskordemimpressao.LostFocus
        mskordemimpressao.BackColor = vCorPadraoCampo
    End Sub
    Private Sub mskcoluna_GotFocus(sender As Object, e As EventArgs) Handles mskcoluna.GotFocus
        ' apagaValorZero runs before SelectAll, so the selection covers whatever text is left.
        apagaValorZero(mskcoluna)
        Call mskcoluna.SelectAll()
        mskcoluna.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub mskcoluna_LostFocus(sender As Object, e As EventArgs) Handles mskcoluna.LostFocus
        mskcoluna.BackColor = vCorPadraoCampo
        ' Non-numeric text becomes 0, so the CDec below always gets a number.
        If Not IsNumeric(mskcoluna.Text) Then mskcoluna.Text = "0"
        Dim xcol As Decimal = CDec(mskcoluna.Text)
        ' Columns strictly between two whole numbers from 1 to 6 snap to the half step between
        ' them; for example, 3.8 and 3.2 both become 3.5. Whole numbers, values below 1 and values
        ' of 6 or more stay as typed.
        If xcol > 1 And xcol < 2 Then xcol = 1.5
        If xcol > 2 And xcol < 3 Then xcol = 2.5
        If xcol > 3 And xcol < 4 Then xcol = 3.5
        If xcol > 4 And xcol < 5 Then xcol = 4.5
        If xcol > 5 And xcol < 6 Then xcol = 5.5

        mskcoluna.Text = FormatNumber(xcol, 2)
    End Sub
    Private Sub txtdescricaoProp_GotFocus(sender As Object, e As EventArgs) Handles txtdescricaoProp.GotFocus
        txtdescricaoProp.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub txtdescricaoProp_LostFocus(sender As Object, e As EventArgs) Handles txtdescricaoProp.LostFocus
        txtdescricaoProp.BackColor = vCorPadraoCampo
        ' For type 1 only, a non-empty description fills an empty edit label with its first 45
        ' characters and an empty abbreviation with its first 12. For example, "Hemoglobina
        ' glicada" gives the abbreviation "Hemoglobina " with its trailing space. Fields that
        ' already have text are left alone.
        If txtdescricaoProp.Text <> "" And cbotipo.SelectedIndex = 1 Then
            If txtrotuloedicao.Text = "" Then txtrotuloedicao.Text = Mid(txtdescricaoProp.Text, 1, 45).ToString()
            If txtAbrev.Text = "" Then txtAbrev.Text = Mid(txtdescricaoProp.Text, 1, 12).ToString()
        End If
    End Sub
    Private Sub cboalinhamentodescricao_GotFocus(sender As Object, e As EventArgs) Handles cboalinhamentodescricao.GotFocus
        cboalinhamentodescricao.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub cboalinhamentodescricao_LostFocus(sender As Object, e As EventArgs) Handles cboalinhamentodescricao.LostFocus
        cboalinhamentodescricao.BackColor = vCorPadraoCampo
    End Sub
    Private Sub cbotipo_GotFocus(sender As Object, e As EventArgs) Handles cbotipo.GotFocus
        cbotipo.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub cbotipo_LostFocus(sender As Object, e As EventArgs) Handles cbotipo.LostFocus
        cbotipo.BackColor = vCorPadraoCampo
    End Sub
    Private Sub cbotipodado_GotFocus(sender As Object, e As EventArgs) Handles cbotipodado.GotFocus
        cbotipodado.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub cbotipodado_LostFocus(sender As Object, e As EventArgs) Handles cbotipodado.LostFocus
        cbotipodado.BackColor = vCorPadraoCampo
    End Sub
    Private Sub msktamanho_GotFocus(sender As Object, e As EventArgs) Handles msktamanho.GotFocus
        msktamanho.SelectAll()
        msktamanho.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub msktamanho_LostFocus(sender As Object, e As EventArgs) Handles msktamanho.LostFocus
        msktamanho.BackColor = vCorPadraoCampo
        ' When the data type at index 1 is selected, the size is capped at 80. For example, typing
        ' 120 shows the warning and sets 80. Non-numeric text and the other data types are not
        ' checked here.
        If cbotipodado.SelectedIndex = 1 Then
            If IsNumeric(msktamanho.Text) Then
                If CInt(msktamanho.Text) > 80 Then
                    MsgBox("O tamanho máximo para campo desse tipo é de 80 caracteres", MsgBoxStyle.Exclamation, Me.Text)
                    msktamanho.Text = "80"
                End If
            End If
        End If
    End Sub
    Private Sub txtdadopadrao_GotFocus(sender As Object, e As EventArgs) Handles txtdadopadrao.GotFocus
        txtdadopadrao.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub txtdadopadrao_LostFocus(sender As Object, e As EventArgs) Handles txtdadopadrao.LostFocus
        txtdadopadrao.BackColor = vCorPadraoCampo
    End Sub
    Private Sub cboidunidadedadopadrao_GotFocus(sender As Object, e As EventArgs) Handles cboidunidadedadopadrao.GotFocus
        cboidunidadedadopadrao.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub txtresultadofolha_GotFocus(sender As Object, e As EventArgs) Handles txtresultadofolha.GotFocus
        txtresultadofolha.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub txtresultadofolha_LostFocus(sender As Object, e As EventArgs) Handles txtresultadofolha.LostFocus
        txtresultadofolha.BackColor = vCorPadraoCampo
    End Sub
    Private Sub cboidunidade_GotFocus(sender As Object, e As EventArgs) Handles cboidunidade.GotFocus
        cboidunidade.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub cboalinhamentodado_GotFocus(sender As Object, e As EventArgs) Handles cboalinhamentodado.GotFocus
        cboalinhamentodado.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub cboalinhamentodado_LostFocus(sender As Object, e As EventArgs) Handles cboalinhamentodado.LostFocus
        cboalinhamentodado.BackColor = vCorPadraoCampo
    End Sub
    Private Sub cboalinhamentoref_GotFocus(sender As Object, e As EventArgs) Handles cboalinhamentoref.GotFocus
        cboalinhamentoref.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub cboalinhamentoref_LostFocus(sender As Object, e As EventArgs) Handles cboalinhamentoref.LostFocus
        cboalinhamentoref.BackColor = vCorPadraoCampo
    End Sub
    Private Sub txtformula_GotFocus(sender As Object, e As EventArgs) Handles txtformula.GotFocus
        txtformula.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub txtformula_LostFocus(sender As Object, e As EventArgs) Handles txtformula.LostFocus
        txtformula.BackColor = vCorPadraoCampo
    End Sub
    Private Sub cboidunidaderesultformula_GotFocus(sender As Object, e As EventArgs) Handles cboidunidaderesultformula.GotFocus
        cboidunidaderesultformula.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub cboalinhamentoformula_GotFocus(sender As Object, e As EventArgs) Handles cboalinhamentoformula.GotFocus
        cboalinhamentoformula.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub cboalinhamentoformula_LostFocus(sender As Object, e As EventArgs) Handles cboalinhamentoformula.LostFocus
        cboalinhamentoformula.BackColor = vCorPadraoCampo
    End Sub
    Private Sub txtmsgerrodadoembranco_GotFocus(sender As Object, e As EventArgs) Handles txtmsgerrodadoembranco.GotFocus
        txtmsgerrodadoembranco.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub txtmsgerrodadoembranco_LostFocus(sender As Object, e As EventArgs) Handles txtmsgerrodadoembranco.LostFocus
        txtmsgerrodadoembranco.BackColor = vCorPadraoCampo
    End Sub
    Private Sub txtmsgerroformatoerrado_GotFocus(sender As Object, e As EventArgs) Handles txtmsgerroformatoerrado.GotFocus
        txtmsgerroformatoerrado.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub txtmsgerroformatoerrado_LostFocus(sender As Object, e As EventArgs) Handles txtmsgerroformatoerrado.LostFocus
        txtmsgerroformatoerrado.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>
    ''' Clearing imprimePreview sends ImprimeLeiaute2 down the on-screen preview branch instead of
    ''' the PDF export.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        imprimePreview = False
        ImprimeLeiaute2(True)
    End Sub
    ''' <summary>
    ''' Renders the layout only when a layout id is loaded and the layout type is not "Folha". The
    ''' page and record counters and the largest unit size are set before any document is printed.
    ''' </summary>
    Private Sub ImprimeLeiaute2(ByVal pPreview As Boolean)
        If Not IsNumeric(lblIdexamelaudo.Text) Then Exit Sub
        If cbotipoleiaute.Text = "Folha" Then Exit Sub
        Dim objTecnologia As New clnExameslaudospropriedades
        paginaAtual = 1
        registroAtualPrint = 0

        vMaiorTamanhoUnd = objTecnologia.maiorTamanhoUnidade(lblIdexamelaudo.Text)

        ' Fetches the layout rows to print. The viewer control is shown only when at least one row
        ' comes back.
        dsPrint = objTecnologia.PesquisarPreview("idexamelaudo", "=", lblIdexamelaudo.Text, "System.String", lblIdexamelaudo.Text, cbotipoleiaute.Text)
        dlgVisualiza.Visible = (dsPrint.Tables(0).Rows.Count > 0)
        ' Builds one PrintDocument per returned row, and each one draws its pages through
        ' rptExamesLaudo.
        For registro = 0 To dsPrint.Tables(0).Rows.Count - 1
            Dim Documento1 As New System.Drawing.Printing.PrintDocument
            Dim pastapdf As String = vPastaExportacaoLeiautes
            ' The output name joins both ids; for example, exam 15 with layout 7 gives
            ' leiaute_15_7.pdf.
            Dim nomearquivo As String = "leiaute_" & lblidexame.Text & "_" & lblIdexamelaudo.Text

            AddHandler Documento1.PrintPage, AddressOf rptExamesLaudo

            With dlgVisualiza
                .Document = Documento1
                .Zoom = 1
                .Text = "Leiaute de Exames"
            End With

            ' The export runs only when a PDF driver is configured and the machine has one
            ' specific host name. If that test fails, the iteration prints nothing and the flag
            ' stays set.
            If imprimePreview Then
                If vDriverPdf <> "" And ObtemIP.ObtemHostName = "workstation.example" Then
                    Documento1.PrinterSettings.PrinterName = vDriverPdf
                    Documento1.PrinterSettings.PrintFileName = pastapdf & "\" & nomearquivo & ".pdf"
                    Documento1.PrinterSettings.PrintToFile = True
                    Documento1.Print()
                    Documento1.Dispose()
                    ' The flag is cleared after the first export, so any later iteration opens the
                    ' preview dialog instead.
                    imprimePreview = False
                    ' The upload is attempted only if the PDF file exists and an internet
                    ' connection is found. Otherwise the loop goes on to the next row.
                    If IO.File.Exists(pastapdf & "\" & nomearquivo & ".pdf") And ExisteConexaoInternetNew() Then
                        ' Waits one second after printing to file before the upload starts.
                        System.Threading.Thread.Sleep(1000)
                        Try
                            ' A failed upload, whether a false return or an exception, shows the
                            ' file path and stops the loop. A successful upload confirms, closes
                            ' the form and stops the loop, so no later row is processed.
                            If Not EnviarLeiauteFTP(nomearquivo & ".pdf", pastapdf & "\" & nomearquivo & ".pdf", "<FTP_USER>", "<FTP_PASSWORD>") Then
                                MsgBox("Não foi possível enviar o arquivo " & pastapdf & "\" & nomearquivo & ".pdf via FTP", MsgBoxStyle.Critical, Me.Text)
                                Exit For
                            End If
                        Catch ex As Exception
                            MsgBox("Não foi possível enviar o arquivo " & pastapdf & "\" & nomearquivo & ".pdf via FTP" & vbCr & ex.Message, MsgBoxStyle.Critical, Me.Text)
                            Exit For
                        End Try
                        MsgBox("Arquivo gerado e enviado para ftp", MsgBoxStyle.Information, Me.Text)
                        Me.Close()
                        Exit For
                    End If
                End If
            Else
                ' Shows the document modally in a maximized preview dialog at full zoom. The
                ' dialog is disposed once it closes, and the flag is cleared again.
                Dim pView As New PrintPreviewDialog
                pView.Document = Documento1
                pView.PrintPreviewControl.Zoom = 1
                pView.Text = "Modelo de Leiaute de Exame"
                pView.ShowIcon = False
                pView.WindowState = FormWindowState.Maximized
                pView.ShowInTaskbar = True
                pView.ShowDialog()
                pView.Dispose()
                imprimePreview = False
            End If
        Next

    End Sub

End Class
