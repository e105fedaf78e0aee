' Writes one exam layout and its related records to a text file named after the layout, with one
' record per line, and also handles several small events on the exam form. exportaDadosLeiaute2
' reads the layout rows, then the layout's properties, then each property's reference values. It
' writes them as "L", "P" and "V" lines between a header block and an end marker, and shows
' progress on ProgressBar1 while it runs. The remaining handlers change the sex options between
' human and animal wording, toggle the partial-count field, highlight and check that field on
' focus changes, and reset the shared strConexao when the form closes.
Imports System.IO

Partial Public Class frmExames
    Inherits System.Windows.Forms.Form

#Region "Variáveis"


#End Region

#Region "Métodos"


    ''' <summary>
    ''' Writes a header, an "=== INÍCIO LEIAUTE ===" marker, then for each layout row an "L" line
    ''' followed by "P" lines, each P line followed by its "V" lines, and finally "=== FINAL DE
    ''' ARQUIVO ===". Every value goes through MontString with a width and a kind code ("I", "C",
    ''' "T", "N", "B"). It returns True whenever it reaches the end, and an exception from a query
    ''' or a write leaves the method after the Finally closes the writer.
    ''' </summary>
    Private Function exportaDadosLeiaute2(ByVal pIdLeiaute As Integer, ByVal pNomeLeiaute As String) As Boolean

        Dim sFilename As String = ""
        Dim sbText As New System.Text.StringBuilder
        Dim lnLeft As Integer = 0
        Dim sValorTemp As String = ""
        Dim sNewRow As String = ""

        Dim iColumn As Integer = 0
        Dim iRow As Integer = 0
        Dim sValorTemp1 As String = ""
        Dim bLinhaPreenchida As Boolean = False
        Dim bPrimeira As Boolean = False

        ' Minimum 0 with Step 1 lets one PerformStep per layout row walk the bar to the Maximum
        ' set once the row count is known.
        ProgressBar1.Minimum = 0
        ProgressBar1.Visible = True
        ProgressBar1.Step = 1
        ProgressBar1.Refresh()

        Dim nomeArquivo As String = ""

        Dim obj As New clnExameslaudos
        Dim dst As DataSet
        ' The file name is the lower-cased layout name with spaces turned into underscores and "*"
        ' and "\" removed. For example, "Hemograma Completo*" becomes
        ' "leiaute_hemograma_completo.txt".
        nomeArquivo = "leiaute_" & Replace(Replace(Replace(pNomeLeiaute.ToLower(), " ", "_"), "*", ""), "\", "") & ".txt"
        ' Strips every character the platform rejects in file names, so the name built above can
        ' be opened even when the layout name holds characters such as "/" or "?".
        For Each cInvalido As Char In System.IO.Path.GetInvalidFileNameChars()
            nomeArquivo = nomeArquivo.Replace(cInvalido.ToString(), "")
        Next
        ' The layout rows are looked up by Idexamelaudo equal to pIdLeiaute. Table 0 of the result
        ' drives the outer loop and the progress bar maximum.
        dst = obj.PesquisaExport("Idexamelaudo", "=", pIdLeiaute, "System.Integer")

        ' The name has no directory, so the file is created relative to the current working
        ' directory, and FileMode.Create overwrites any existing file of the same name.
        Dim fs As New System.IO.FileStream(nomeArquivo, System.IO.FileMode.Create)
        ' ISO-8859-1 stores each Portuguese accented letter in the header and data, such as "Ó" or
        ' "ê", as a single byte.
        Dim enc As Text.Encoding = System.Text.Encoding.GetEncoding("ISO-8859-1")
        Dim sw As New System.IO.StreamWriter(fs, enc)
        ' The Finally closes the writer even when a query or a MontString call throws partway
        ' through, so the file handle is not left open.
        Try
        ' Header lines start with "#", which sets them apart from the data records that begin with
        ' "L", "P" or "V".
        sw.WriteLine("# Jalnenex versão " & vVersao)
        sw.WriteLine("# Todos os direitos sobre propriedade intelectual reservados para Pedro Almeida Exemplo")
        sw.WriteLine("# LABORATÓRIO: " & vNomeRazao)
        sw.WriteLine("# USUÁRIO    : " & vUsuario)
        sw.WriteLine("# DATA       : " & Date.Today)
        sw.WriteLine("# EXAME      : " & txtdescricao.Text)
        sw.WriteLine("# CÓDIGO     : " & txtCodigo.Text)
        sw.WriteLine("=== INÍCIO LEIAUTE ===")


        ' preenche com os dados das propriedadess

        ProgressBar1.Maximum = dst.Tables(0).Rows.Count
        ' Each pass writes one "L" record and then the property records beneath it.
        For iRow = 0 To dst.Tables(0).Rows.Count - 1
            ProgressBar1.PerformStep()
            ' The first character of each record names its kind: "L" here for the layout itself.
            sValorTemp1 = "L"
            sbText.Append(sValorTemp1)

            sValorTemp = MontString(dst.Tables(0).Rows(iRow)("modelo"), 10, "I")
            sbText.Append(sValorTemp)

            sValorTemp = MontString(dst.Tables(0).Rows(iRow)("descleiaute"), 70, "C")
            sbText.Append(sValorTemp)

            sValorTemp = MontString(dst.Tables(0).Rows(iRow)("tipoleiaute"), 10, "I")
            sbText.Append(sValorTemp)

            ' Line feeds and carriage returns become "|" one for one, so "a" CR LF "b" becomes
            ' "a||b". This keeps a multi-line note inside the single line that WriteLine ends.
            sValorTemp = MontString(Replace(dst.Tables(0).Rows(iRow)("notaderodape"), vbLf, "|").Replace(vbCr, "|"), 512, "T")
            sbText.Append(sValorTemp)


            sValorTemp = MontString(Replace(dst.Tables(0).Rows(iRow)("observacaocoleta"), vbLf, "|").Replace(vbCr, "|"), 512, "C")
            sbText.Append(sValorTemp)

            ' "B" is the kind code used for the one-character flag columns, such as agrupar and
            ' ativo.
            sValorTemp = MontString(dst.Tables(0).Rows(iRow)("agrupar"), 1, "B")
            sbText.Append(sValorTemp)

            sValorTemp = MontString(dst.Tables(0).Rows(iRow)("ativo"), 1, "B")
            sbText.Append(sValorTemp)

            ' A null column is replaced by a single space at the same width and kind, so that
            ' position in the record still receives a value.
            If Not IsDBNull(dst.Tables(0).Rows(iRow)("volumelaboratorial")) Then
                sValorTemp = MontString(dst.Tables(0).Rows(iRow)("volumelaboratorial"), 45, "C")
            Else
                sValorTemp = MontString(" ", 45, "C")
            End If
            sbText.Append(sValorTemp)

            If Not IsDBNull(dst.Tables(0).Rows(iRow)("armazenamento")) Then
                sValorTemp = MontString(Replace(dst.Tables(0).Rows(iRow)("armazenamento"), vbLf, "|").Replace(vbCr, "|"), 512, "C")
            Else
                sValorTemp = MontString(" ", 512, "C")
            End If
            sbText.Append(sValorTemp)

            If Not IsDBNull(dst.Tables(0).Rows(iRow)("interferentes")) Then
                sValorTemp = MontString(Replace(dst.Tables(0).Rows(iRow)("interferentes"), vbLf, "|").Replace(vbCr, "|"), 512, "C")
            Else
                sValorTemp = MontString(" ", 512, "C")
            End If
            sbText.Append(sValorTemp)

            If Not IsDBNull(dst.Tables(0).Rows(iRow)("descmetodologia")) Then
                sValorTemp = MontString(dst.Tables(0).Rows(iRow)("descmetodologia"), 70, "C")
            Else
                sValorTemp = MontString(" ", 70, "C")
            End If
            sbText.Append(sValorTemp)

            If Not IsDBNull(dst.Tables(0).Rows(iRow)("descequipamento")) Then
                sValorTemp = MontString(dst.Tables(0).Rows(iRow)("descequipamento"), 70, "C")
            Else
                sValorTemp = MontString(" ", 70, "C")
            End If
            sbText.Append(sValorTemp)

            If Not IsDBNull(dst.Tables(0).Rows(iRow)("descmaterial")) Then
                sValorTemp = MontString(dst.Tables(0).Rows(iRow)("descmaterial"), 70, "C")
            Else
                sValorTemp = MontString(" ", 70, "C")
            End If
            sbText.Append(sValorTemp)

            ' Add text and add line terminator
            sw.WriteLine(sbText.ToString)
            ' Empties the builder after each write. Without this, the next record would be
            ' appended to the text already written.
            sbText.Remove(0, sbText.ToString.Length)

            'agora grava as propriedades
            Dim objProp As New clnExameslaudospropriedades
            Dim dstProp As DataSet
            ' The property query uses pIdLeiaute, not a value from the current layout row. Every
            ' "L" line is therefore followed by the same set of "P" lines.
            dstProp = objProp.Pesquisar("idexamelaudo", "=", pIdLeiaute, "System.String", "")
            For iProp As Integer = 0 To dstProp.Tables(0).Rows.Count - 1

                ' A "P" record holds one property: its identifiers, its print and edit flags, its
                ' font and alignment settings, its default value, its formula and the three unit
                ' blocks.
                sValorTemp1 = "P"
                sbText.Append(sValorTemp1)

                ' Both the property id and its owning layout id are written, so a reader can tie
                ' each P line back to its layout.
                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("idexamelaudopropriedade"), 10, "I")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("idexamelaudo"), 10, "I")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("ordemimpressao"), 10, "I")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("coluna"), 10, "N")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("imprimir"), 1, "B")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("editar"), 1, "B")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("obrigatorio"), 1, "B")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("descricao"), 70, "C")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("fontedescricaonegrito"), 1, "B")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("fontedescricaoitalico"), 1, "B")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("fontedescricaosublinhado"), 1, "B")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("alinhamentodescricao"), 11, "I")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("tipo"), 10, "I")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("tipodado"), 10, "I")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("tamanho"), 8, "N")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("dadopadrao"), 70, "C")
                sbText.Append(sValorTemp)

                ' Each unit lookup searches by idunidade. When NumRegistros is exactly 1, it
                ' writes the description (70), sigla (40) and fracionado (1).
                Dim objUnidade As New clnUnidades
                objUnidade.Buscar("idunidade", dstProp.Tables(0).Rows(iProp)("idunidadedadopadrao"))
                If objUnidade.NumRegistros = 1 Then
                    sValorTemp = MontString(objUnidade.descricao, 70, "C")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(objUnidade.sigla, 40, "C")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(objUnidade.fracionado, 1, "I")
                    sbText.Append(sValorTemp)
                Else
                    ' For zero or several matches, three blank fields of the same widths and kinds
                    ' are written instead. A P line thus carries the same three unit fields
                    ' whether or not the unit is found.
                    sValorTemp = MontString(" ", 70, "C")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(" ", 40, "C")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(" ", 1, "I")
                    sbText.Append(sValorTemp)

                End If

                ' resultadofolha is written with kind "T", as are notaderodape and
                ' resultadofolhartf. Unlike the "C" text columns, it is passed without line-break
                ' replacement.
                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("resultadofolha"), 512, "T")
                sbText.Append(sValorTemp)

                ' The second unit block is keyed by the idunidade column. The first block is keyed
                ' by idunidadedadopadrao and the third by idunidaderesultformula.
                Dim objUnidade1 As New clnUnidades
                objUnidade1.Buscar("idunidade", dstProp.Tables(0).Rows(iProp)("idunidade"))
                If objUnidade1.NumRegistros = 1 Then
                    sValorTemp = MontString(objUnidade1.descricao, 70, "C")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(objUnidade1.sigla, 40, "C")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(objUnidade1.fracionado, 1, "I")
                    sbText.Append(sValorTemp)
                Else
                    sValorTemp = MontString(" ", 70, "C")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(" ", 40, "C")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(" ", 1, "I")
                    sbText.Append(sValorTemp)
                End If
                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("fontedadonegrito"), 1, "B")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("fontedadosublinhado"), 1, "B")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("alinhamentodado"), 10, "I")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("usaformula"), 1, "B")
                sbText.Append(sValorTemp)

                ' The formula gets the same CR/LF-to-"|" treatment at width 254, so a multi-line
                ' formula stays within its P line.
                sValorTemp = MontString(Replace(dstProp.Tables(0).Rows(iProp)("formula"), vbLf, "|").Replace(vbCr, "|"), 254, "C")
                sbText.Append(sValorTemp)

                Dim objUnidade2 As New clnUnidades
                objUnidade2.Buscar("idunidade", dstProp.Tables(0).Rows(iProp)("idunidaderesultformula"))
                If objUnidade2.NumRegistros = 1 Then
                    sValorTemp = MontString(objUnidade2.descricao, 70, "C")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(objUnidade2.sigla, 40, "C")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(objUnidade2.fracionado, 1, "I")
                    sbText.Append(sValorTemp)
                Else
                    sValorTemp = MontString(" ", 70, "C")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(" ", 40, "C")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(" ", 1, "I")
                    sbText.Append(sValorTemp)
                End If

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("fonteformulanegrito"), 1, "B")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("fonteformulaitalico"), 1, "B")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("fonteformulasublinhado"), 1, "B")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("alinhamentoformula"), 10, "I")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("msgerrodadoembranco"), 50, "C")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("msgerroformatoerrado"), 50, "C")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("permitetextocodificado"), 50, "C")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("linha"), 10, "I")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("colunavlreferencia"), 10, "I")
                sbText.Append(sValorTemp)

                ' rotuloedicao and resultadofolhartf are the only property columns checked for
                ' DBNull. A null value falls back to a space at the same width.
                If Not IsDBNull(dstProp.Tables(0).Rows(iProp)("rotuloedicao")) Then
                    sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("rotuloedicao"), 45, "C")
                Else
                    sValorTemp = MontString(" ", 45, "C")
                End If
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("mostraredicao"), 1, "B")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("tamanhofontedado"), 10, "I")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("tamanhofontedescricao"), 10, "I")
                sbText.Append(sValorTemp)

                sValorTemp = MontString(dstProp.Tables(0).Rows(iProp)("tamanhofonteref"), 10, "I")
                sbText.Append(sValorTemp)

                If Not IsDBNull(dstProp.Tables(0).Rows(iProp)("resultadofolhartf")) Then
                    sValorTemp = MontString(Replace(dstProp.Tables(0).Rows(iProp)("resultadofolhartf"), vbLf, "|").Replace(vbCr, "|"), 512, "T")
                Else
                    sValorTemp = MontString(" ", 512, "T")
                End If
                sbText.Append(sValorTemp)

                ' Add text and add line terminator
                sw.WriteLine(sbText.ToString)
                ' Cleared here so that the first "V" record for this property starts empty.
                sbText.Remove(0, sbText.ToString.Length)

                Dim objVlref As New clnExameslaudospropriedadesvlref
                Dim dsrVlref As DataSet
                ' Reference values are looked up by the current property's id, converted with
                ' CStr. Each set of V lines therefore follows the P line it belongs to.
                dsrVlref = objVlref.PesquisarGrid("idexamelaudopropriedade", "=", CStr(dstProp.Tables(0).Rows(iProp)("idexamelaudopropriedade")), "System.Integer")
                For iRow2 As Integer = 0 To dsrVlref.Tables(0).Rows.Count - 1

                    ' A "V" record holds one reference range: sex, minimum and maximum age with
                    ' their units, complementary text, minimum and maximum values, and the ages in
                    ' days.
                    sValorTemp1 = "V"
                    sbText.Append(sValorTemp1)

                    sValorTemp = MontString(dsrVlref.Tables(0).Rows(iRow2)("sexo"), 10, "I")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(dsrVlref.Tables(0).Rows(iRow2)("idademinima"), 10, "I")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(dsrVlref.Tables(0).Rows(iRow2)("undidademinima"), 10, "I")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(dsrVlref.Tables(0).Rows(iRow2)("idademaxima"), 10, "I")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(dsrVlref.Tables(0).Rows(iRow2)("undidademaxima"), 45, "C")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(Replace(dsrVlref.Tables(0).Rows(iRow2)("textocomplementar"), vbLf, "|").Replace(vbCr, "|"), 254, "C")
                    sbText.Append(sValorTemp)

                    ' The numeric range limits use kind "N" at width 14. The "N" columns on the P
                    ' line, coluna and tamanho, use widths 10 and 8.
                    sValorTemp = MontString(dsrVlref.Tables(0).Rows(iRow2)("valorminimo"), 14, "N")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(dsrVlref.Tables(0).Rows(iRow2)("valormaximo"), 14, "N")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(dsrVlref.Tables(0).Rows(iRow2)("idademinimadias"), 10, "I")
                    sbText.Append(sValorTemp)

                    sValorTemp = MontString(dsrVlref.Tables(0).Rows(iRow2)("idademaximadias"), 10, "I")
                    sbText.Append(sValorTemp)

                    ' Add text and add line terminator
                    sw.WriteLine(sbText.ToString)
                    sbText.Remove(0, sbText.ToString.Length)

                Next
            Next

        Next
        ' The end marker is written only after every layout, property and reference row, so a file
        ' without it was cut short.
        sw.WriteLine("=== FINAL DE ARQUIVO ===")

        obj = Nothing
        ' The dataset is disposed only on the normal path. The property and reference datasets are
        ' not disposed here.
        dst.Dispose()

        ' Flush pushes any buffered bytes to the FileStream before Close.
        sw.Flush()
        sw.Close()
        Finally
        ' Runs on both paths, so the writer is closed on success and on an exception.
        sw.Close()
        End Try

        ' Hiding the bar and setting Value back to 0 readies it for the next export. These steps
        ' and the message run only when the Try block finishes without an exception.
        ProgressBar1.Visible = False
        ProgressBar1.Value = 0
        cmdExportar.Enabled = True

        ' Chr(13) puts the generated file name on its own line in the message box.
        MsgBox("Procedimento concluído." & Chr(13) & " Arquivo Gerado: " & nomeArquivo, MsgBoxStyle.Exclamation, Me.Text)

        Return True
    End Function

#End Region


    Private Sub dgv2_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgv2.CellEndEdit

    End Sub

    ''' <summary>
    ''' Rebuilds the three sex options with human or animal wording and keeps the user's current
    ''' choice.
    ''' </summary>
    Private Sub chkvet_CheckedChanged(sender As Object, e As EventArgs) Handles chkvet.CheckedChanged
        ' 2 is the "A – Ambos" position, used if reading SelectedIndex throws.
        Dim siSelecao As Integer = 2
        Try
            ' The index is read before Items.Clear, which would otherwise lose the selection.
            siSelecao = cbosexoaqueseaplica.SelectedIndex
        Catch ex As Exception

        End Try

        ' Both branches add M, F and A in the same order, so index 0, 1 or 2 keeps its meaning.
        ' For example, "F – Feminino" at index 1 becomes "F – Fêmea" at index 1.
        If chkvet.Checked = False Then
            cbosexoaqueseaplica.Items.Clear()
            cbosexoaqueseaplica.Items.Add("M – Masculino")
            cbosexoaqueseaplica.Items.Add("F – Feminino")
            cbosexoaqueseaplica.Items.Add("A – Ambos")
        Else
            cbosexoaqueseaplica.Items.Clear()
            cbosexoaqueseaplica.Items.Add("M – Macho")
            cbosexoaqueseaplica.Items.Add("F – Fêmea")
            cbosexoaqueseaplica.Items.Add("A – Ambos")
        End If
        ' Restores the saved index. If nothing was selected, the saved value is -1 and the combo
        ' stays empty.
        cbosexoaqueseaplica.SelectedIndex = siSelecao
    End Sub

    Private Sub frmExames_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Puts the shared strConexao back to strConexaoOriginal, so code that runs after this form
        ' closes sees the original value.
        strConexao = strConexaoOriginal
    End Sub

    Private Sub mskprazominentrega_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskprazominentrega.MaskInputRejected

    End Sub

    Private Sub MaskedTextBox1_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskqtdparciais.MaskInputRejected

    End Sub

    Private Sub MaskedTextBox1_GotFocus(sender As Object, e As EventArgs) Handles mskqtdparciais.GotFocus
        ' Highlights the partial-count field while it has focus.
        mskqtdparciais.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub MaskedTextBox1_LostFocus(sender As Object, e As EventArgs) Handles mskqtdparciais.LostFocus
        ' Restores the normal colour when focus leaves, before the text is checked.
        mskqtdparciais.BackColor = vCorPadraoCampo
        ' IsNumeric is False for blank or partly typed mask text, so an empty field is stored as
        ' "0" rather than left blank.
        If Not IsNumeric(mskqtdparciais.Text) Then
            mskqtdparciais.Text = "0"
        End If

    End Sub

    Private Sub chkCultura_CheckedChanged(sender As Object, e As EventArgs) Handles chkCultura.CheckedChanged
        ' The label and the partial-count field are shown only while the culture box is checked.
        ' Hiding them leaves the field's value unchanged.
        Label20.Visible = chkCultura.Checked
        mskqtdparciais.Visible = chkCultura.Checked
    End Sub

    Private Sub txtabreviacao_TextChanged(sender As Object, e As EventArgs) Handles txtabreviacao.TextChanged

    End Sub

    Private Sub cbosexoaqueseaplica_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbosexoaqueseaplica.SelectedIndexChanged

    End Sub
End Class
