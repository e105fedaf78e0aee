Partial Public Class frmPedidoExamesLaudoResulados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the results grid, one row per field of the layout. "tipodado" 0 shows the number (or
    ''' the formula result), 1 the short text and 2 the date. Rows are editable only in edit mode
    ''' and when the field allows editing.
    ''' </summary>
    Private Sub mostraGridResultados(pds As DataSet, pEditar As Boolean)
        ' The grid is cleared first, so each call rebuilds it from the DataSet instead of adding
        ' rows after the old ones.
        Dgv2.Rows.Clear()
        For Each r As DataRow In pds.Tables(0).Rows
            ' Starting from an empty string means a null number, a null date, a date in 1900 or
            ' earlier, or any tipodado other than 0, 1 or 2 all show as a blank cell rather than
            ' DBNull.
            Dim vresultado As Object = ""
            ' Val of the text turns null or empty into 0, so a missing flag counts as false; the
            ' same holds for imprimir, editar and obrigatorio below.
            Dim vusaformula As Boolean = Val(r("usaformula").ToString) <> 0
            Select Case Val(r("tipodado").ToString)
                Case 0
                    If vusaformula Then
                        If Not IsDBNull(r("resultadoformula")) Then vresultado = r("resultadoformula")
                    ElseIf Not IsDBNull(r("resultadonumerico")) Then
                        vresultado = r("resultadonumerico")
                    End If
                Case 1
                    vresultado = r("resultadotextopequeno").ToString
                Case 2
                    If Not IsDBNull(r("resultadodata")) Then
                        ' A date with year 1900 or earlier is shown blank; for example, 01/01/1900
                        ' shows nothing, while 02/01/1901 shows as a short date.
                        If CDate(r("resultadodata")).Year > 1900 Then vresultado = CDate(r("resultadodata")).ToShortDateString
                    End If
            End Select
            Dim vdescricao As String = r("rotuloedicao").ToString
            ' The edit label takes priority when it is not blank. The raw descricao is still kept
            ' in descricaoreal because calculaFormula matches formulas against that text.
            If vdescricao.Trim = "" Then vdescricao = r("descricao").ToString

            Dim i As Integer = Dgv2.Rows.Add()
            With Dgv2.Rows(i)
                .Cells("idpedidoexamelaudoresultado").Value = r("idpedidoexamelaudoresultado")
                .Cells("idpedidoexamelaudo").Value = r("idpedidoexamelaudo")
                .Cells("idexamelaudopropriedade").Value = r("idexamelaudopropriedade")
                .Cells("descricao").Value = vdescricao
                .Cells("resultado").Value = vresultado
                .Cells("unidade").Value = r("sigla").ToString
                .Cells("fracionado").Value = r("fracionado")
                .Cells("imprimir").Value = Val(r("imprimir").ToString) <> 0
                .Cells("editar").Value = Val(r("editar").ToString) <> 0
                .Cells("obrigatorio").Value = Val(r("obrigatorio").ToString) <> 0
                .Cells("tipo").Value = r("tipo").ToString
                .Cells("tipodado").Value = Val(r("tipodado").ToString)
                .Cells("tamanho").Value = r("tamanho")
                .Cells("formula").Value = r("formula").ToString
                .Cells("usaformula").Value = vusaformula
                .Cells("descricaoreal").Value = r("descricao").ToString
                .Cells("validacao").Value = r("textovalidacao").ToString
                .Cells("idimagem").Value = r("idimagem")
                ' VB's And evaluates both sides, so a row is editable only when pEditar is True
                ' and the field's own editar flag is True.
                .ReadOnly = Not (pEditar And CBool(.Cells("editar").Value))
            End With
        Next
        ' Setting ReadOnly on the column keeps the label locked even in rows left editable above.
        Dgv2.Columns("descricao").ReadOnly = True
    End Sub

    Private Sub btnEditar_Click(sender As Object, e As EventArgs) Handles btnEditar.Click
        ' The grid is reloaded in edit mode, so rows whose editar flag is set become editable.
        carregaGridResultados(True)
    End Sub

    ''' <summary>
    ''' Saves every field of the grid (and the sheet text of a FOLHA layout) and marks the layout
    ''' as typed: the first typing date stays, the last one is updated.
    ''' </summary>
    Private Sub btnGravar_Click(sender As Object, e As EventArgs) Handles btnGravar.Click
        ' EndEdit commits the cell still being typed, so the checks below read its final value.
        Dgv2.EndEdit()
        ' Every row is validated before anything is written, so the first failing row stops the
        ' save with nothing stored.
        For Each row As DataGridViewRow In Dgv2.Rows
            If CBool(row.Cells("obrigatorio").Value) And row.Cells("resultado").Value.ToString.Trim = "" Then
                MsgBox("Informe o resultado de " & row.Cells("descricao").Value.ToString, MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            ' An empty numeric result passes. Only non-empty text that IsNumeric rejects blocks
            ' the save.
            If row.Cells("tipodado").Value = 0 And row.Cells("resultado").Value.ToString.Trim <> "" And Not IsNumeric(row.Cells("resultado").Value) Then
                MsgBox("O resultado de " & row.Cells("descricao").Value.ToString & " deve ser numérico", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
            If row.Cells("tipodado").Value = 2 And row.Cells("resultado").Value.ToString.Trim <> "" And Not IsDate(row.Cells("resultado").Value) Then
                MsgBox("O resultado de " & row.Cells("descricao").Value.ToString & " deve ser uma data", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
        Next
        ' Formulas run only after validation. Rows are handled in grid order, so a formula that
        ' uses another formula row reads the value that row holds at that moment.
        For Each row As DataGridViewRow In Dgv2.Rows
            If CBool(row.Cells("usaformula").Value) Then
                Try
                    row.Cells("resultado").Value = calculaFormula(row)
                Catch ex As Exception
                    MsgBox("Erro na fórmula de " & row.Cells("descricao").Value.ToString & ": " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Me.Text)
                    Exit Sub
                End Try
            End If
        Next
        Try
            For Each row As DataGridViewRow In Dgv2.Rows
                Dim c As New clnPedidosexameslaudosresultados
                c.Buscar("idpedidoexamelaudoresultado", CInt(row.Cells("idpedidoexamelaudoresultado").Value))
                ' A row whose record is no longer found is skipped without a message.
                If c.NumRegistros = 0 Then Continue For
                c.idpedidoexamelaudoresultado = CInt(row.Cells("idpedidoexamelaudoresultado").Value)
                Dim vres As String = row.Cells("resultado").Value.ToString.Trim
                Select Case row.Cells("tipodado").Value
                    Case 0
                        ' The reports print resultadonumerico, also for a formula field.
                        c.resultadonumerico = Val(FormatoDecimalSql(vres))
                        ' A formula field stores the same number in both resultadonumerico and
                        ' resultadoformula.
                        If CBool(row.Cells("usaformula").Value) Then c.resultadoformula = c.resultadonumerico
                    Case 1
                        c.resultadotextopequeno = vres
                    Case 2
                        ' An empty or unparseable date is stored as Nothing, which is the Date
                        ' default value.
                        If IsDate(vres) Then c.resultadodata = CDate(vres) Else c.resultadodata = Nothing
                End Select
                ' Now is read for each row, so the saved rows can carry slightly different
                ' timestamps.
                c.datadigitacao = Now
                c.Editar()
            Next
            ' The sheet text is saved only when the FOLHA group box is enabled and the label holds
            ' a numeric id. Both the plain text and the RTF are stored.
            If gbFolha.Enabled And IsNumeric(lblidpedidoexamelaudoresultado.Text) Then
                Dim c As New clnPedidosexameslaudosresultados
                c.Buscar("idpedidoexamelaudoresultado", CInt(lblidpedidoexamelaudoresultado.Text))
                If c.NumRegistros > 0 Then
                    c.idpedidoexamelaudoresultado = CInt(lblidpedidoexamelaudoresultado.Text)
                    c.resultadotextogrande = txtresultadofolha.Text
                    c.resultadotextograndertf = txtresultadofolha.Rtf
                    c.datadigitacao = Now
                    c.Editar()
                End If
            End If

            Dim l As New clnPedidosexameslaudos
            l.Buscar("idpedidoexamelaudo", CInt(lblidpedidoexamelaudo.Text))
            ' A year of 1900 or earlier marks the laudo as never typed. The first date and user
            ' are set only then, while later saves change only the last-typing fields.
            If l.datadigitacao.Year <= 1900 Then
                l.datadigitacao = Now
                l.usuariodigitacao = varCodUsuario
            End If
            l.dataultimadigitacao = Now
            l.usuarioultimadigitacao = varCodUsuario
            l.AtualizaStatus("D", CInt(lblidpedidoexamelaudo.Text), "")
        Catch ex As Exception
            MsgBox("Erro gravando o resultado: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        ' The log entry is written only after every save above has succeeded.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 5, "Digitação de resultado. Exame: " & lblDescExame.Text, Val(lblIdPedidoExame.Text), Nothing, Nothing, "tbpedidosexameslaudosresultados", varCodUsuario)
        ' The grid is reloaded read-only before the form closes.
        carregaGridResultados(False)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Computes a formula field: in its formula each other numeric field, written by its description, is replaced by
    ''' the value typed for it (longest descriptions first), and the expression is evaluated.
    ''' </summary>
    Private Function calculaFormula(pLinha As DataGridViewRow) As Double
        Dim vformula As String = pLinha.Cells("formula").Value.ToString
        ' Longest descriptions are replaced first, so a name containing a shorter one is replaced
        ' whole. For example, with "HB" and "HB TOTAL", "HB TOTAL" is replaced before "HB" could
        ' break it into "<value> TOTAL".
        For Each row As DataGridViewRow In Dgv2.Rows.Cast(Of DataGridViewRow).OrderByDescending(Function(r) r.Cells("descricaoreal").Value.ToString.Length)
            ' The formula's own row and any non-numeric field are never substituted. Replace
            ' compares text case-sensitively by default, so the formula must use the exact
            ' spelling of each description.
            If row IsNot pLinha And row.Cells("tipodado").Value = 0 Then vformula = Replace(vformula, row.Cells("descricaoreal").Value.ToString, FormatoDecimalSql(row.Cells("resultado").Value))
        Next
        ' Any error from the evaluator propagates to btnGravar_Click, which shows it and cancels
        ' the save.
        Return EvalExpression.Avaliador.avalia(vformula)
    End Function

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmPedidoExamesLaudoResulados_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The question is asked only in edit mode while the save button is enabled. Any answer
        ' other than Yes cancels the close.
        If vEdita And btnGravar.Enabled Then
            If MsgBox("Sair sem gravar o resultado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) <> MsgBoxResult.Yes Then e.Cancel = True
        End If
    End Sub

    Private Sub tsImage_Click(sender As Object, e As EventArgs) Handles tsImage.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Imagens|*.bmp;*.jpg;*.jpeg;*.png;*.gif"
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The image is inserted by way of the clipboard, so whatever the clipboard held before is
        ' replaced.
        Clipboard.SetImage(Image.FromFile(dlg.FileName))
        txtresultadofolha.Paste()
    End Sub

    ''' <summary>
    ''' These toolbar handlers act only on the sheet text box, never on the grid.
    ''' </summary>
    Private Sub tsUndo_Click(sender As Object, e As EventArgs) Handles tsUndo.Click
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

End Class
