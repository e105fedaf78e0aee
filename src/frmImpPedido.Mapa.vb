' Draws one page of an individual exam worksheet for an order in dsPrint, as a PrintPage handler:
' a patient and requester block, then the order's rows grouped by section and exam, each exam
' followed by its abbreviations and a grid of separators, and finally the order's medications and
' notes. CabecalhoLab draws the header and returns the y where the body starts, and RodapeLab
' draws the footer. Form fields carry the state between calls: registroAtual marks the next row to
' print and vMedicamentosRestantes counts the medications still owed. Together they let each call
' continue where the previous page stopped.
Imports System.Drawing.Printing

Partial Public Class frmImpPedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called once per printed page. Every y is worked out as linha2 plus the line counter times
    ''' the height of fonte, so advancing linha is the only way to move down the page.
    ''' </summary>
    Private Sub rptMapaIndividual(ByVal sender As System.Object, ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs)
        ' The drawing area is wider than the printer margins: 50 units further left and 30 units
        ' further right.
        Dim margemEsquerda As Single = Relatorio.MarginBounds.Left - 50
        Dim margemTopo As Single = Relatorio.MarginBounds.Top
        Dim margemDireita As Single = Relatorio.MarginBounds.Right + 30
        Dim margemRodape As Single = Relatorio.MarginBounds.Bottom
        Dim formatacao As StringFormat
        formatacao = New StringFormat()
        formatacao.FormatFlags = StringFormatFlags.DirectionRightToLeft
        Dim linha As Integer
        Dim qtdLinhasPorPagina As Integer
        Dim posicaoCorrente As Integer

        Dim fontePequena As Font
        Dim fonte As Font
        Dim fontePequenaNegrito As Font
        Dim fonteNegrito As Font
        Dim fonteSublinhada As Font

        Dim canetaFina As New Pen(Drawing.Color.Black, 1)

        qtdLinhasPorPagina = 1
        linha = 0
        posicaoCorrente = 0
        Dim fontName As String = "Verdana"
        Dim fontNameB As String = "Arial"
        Dim fontNameN As String = "Arial Narrow"
        fontePequena = New Font(fontName, 6)
        fonte = New Font(fontNameB, 8)
        fontePequenaNegrito = New Font(fontNameN, 8)
        fonteNegrito = New Font(fontNameB, 8, FontStyle.Bold)
        fonteSublinhada = New Font(fontNameB, 8, FontStyle.Underline)

        ' After a finished print job, or on a page that only continues the medications,
        ' registroAtual is past the last row. It is reset to 0 so the patient block is read from
        ' the first row.
        If registroAtual >= dsPrint.Tables(0).Rows.Count Then
            registroAtual = 0
        End If
        ' Mid keeps at most the first 40 characters of the name, so a long name cannot run into
        ' the age column.
        Dim paciente As String = Mid(dsPrint.Tables(0).Rows(registroAtual)("nomecliente"), 1, 40)
        Dim cpf As String = ""
        Dim rg As String = ""
        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("CPF")) Then
            cpf = MascaraCpfCnpj(dsPrint.Tables(0).Rows(registroAtual)("CPF"), "F")
        End If
        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("rg")) Then
            rg = dsPrint.Tables(0).Rows(registroAtual)("rg")
        End If
        Dim idade As String = ""
        Dim numeroPedido As String = dsPrint.Tables(0).Rows(registroAtual)("idpedido")
        Dim sexo As String = dsPrint.Tables(0).Rows(registroAtual)("sexostr")
        Dim medico As String = Mid(dsPrint.Tables(0).Rows(registroAtual)("nomerequisitante"), 1, 40)
        Dim dataPedido As String = dsPrint.Tables(0).Rows(registroAtual)("datapedido")
        Dim convenio As String = dsPrint.Tables(0).Rows(registroAtual)("nomeconvenio")
        Dim plano As String = dsPrint.Tables(0).Rows(registroAtual)("descricaoplano")
        Dim obs As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("observacoes")), dsPrint.Tables(0).Rows(registroAtual)("observacoes"), "")
        Dim numAutorizacao As String = ""
        Dim dataGuia As String = ""

        vValorACobrar = 0
        vTotalCliente = 0
        vTotalConvenio = 0
        vTotalGCliente = 0
        vTotalGConvenio = 0
        vTotalAdiantamento = 0
        Dim descMaterial As String = ""
        Dim dataHoraColeta As String = ""
        Dim descExame As String = ""
        Dim abrev As String = ""
        Dim i As String = ""

        ' The age text comes from idadestr when present. Otherwise it is computed from the birth
        ' date, and a year of 1900 or earlier is treated as no date.
        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("idadestr")) Then
            idade = dsPrint.Tables(0).Rows(registroAtual)("idadestr")
        Else
            If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("datanascimento")) Then
                If CDate(dsPrint.Tables(0).Rows(registroAtual)("datanascimento")).Year > 1900 Then
                    idade = CalcularIdade(CDate(dsPrint.Tables(0).Rows(registroAtual)("datanascimento")), Date.Today)
                End If
            End If
        End If
        ' When vNascimento is set, the birth date replaces any age found above.
        If vNascimento And Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("datanascimento")) Then
            idade = FormatDateTime(CDate(dsPrint.Tables(0).Rows(registroAtual)("datanascimento")), DateFormat.GeneralDate)
        End If

        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("dataemissaoguia")) Then
            If CDate(dsPrint.Tables(0).Rows(registroAtual)("dataemissaoguia")).Year > 1900 Then
                dataGuia = dsPrint.Tables(0).Rows(registroAtual)("dataemissaoguia")
            End If
        End If
        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("numeroguiaautorizacao")) Then
            numAutorizacao = dsPrint.Tables(0).Rows(registroAtual)("numeroguiaautorizacao")
        End If

        ' linha2 is the top of the body, and every later y is measured from it. "Posto Coleta" is
        ' drawn 18 units above it, inside the header band.
        Dim linha2 As Object = CabecalhoLab(Relatorio, "MAPA INDIVIDUAL")
        Dim posto As String = ""
        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("postocoleta")) Then
            posto = dsPrint.Tables(0).Rows(registroAtual)("postocoleta")
        End If

        Relatorio.Graphics.DrawString("Posto Coleta: ", fontePequenaNegrito, Brushes.Black, margemEsquerda + 400, linha2 - 18, New StringFormat())
        Relatorio.Graphics.DrawString(posto, fontePequenaNegrito, Brushes.Black, margemEsquerda + 500, linha2 - 18, New StringFormat())

        ' Worked example: if linha2 is 150 and fonte is 13 units high, linha 2 lands at 150 + 26 =
        ' 176. Assigning to the Integer posicaoCorrente rounds the result.
        posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawString("Paciente: " & paciente, fonteNegrito, Brushes.Black, margemEsquerda, posicaoCorrente, New StringFormat())
        Relatorio.Graphics.DrawString(idade, fonte, Brushes.Black, margemDireita - 215, posicaoCorrente, New StringFormat())
        Relatorio.Graphics.DrawString("Número: " & numeroPedido, fonte, Brushes.Black, margemDireita - 125, posicaoCorrente, New StringFormat())

        linha = linha + 1

        ' The CPF line and its extra line only appear when a CPF exists. The RG is printed only on
        ' that same line, so an RG with no CPF is not shown.
        If cpf <> "" Then
            posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
            Relatorio.Graphics.DrawString("CPF: " & cpf, fonte, Brushes.Black, margemEsquerda, posicaoCorrente, New StringFormat())
            If rg <> "" Then
                Relatorio.Graphics.DrawString("RG: " & rg, fonte, Brushes.Black, margemDireita - 215, posicaoCorrente, New StringFormat())
            End If
            linha = linha + 1
        End If

        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("razaosocial")) Then
            posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
            Relatorio.Graphics.DrawString("Instituição requisitante: " & dsPrint.Tables(0).Rows(registroAtual)("razaosocial"), fonteNegrito, Brushes.Black, margemEsquerda, posicaoCorrente, New StringFormat())
            linha = linha + 1
        End If

        posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(registroAtual)("internado"), fonte, Brushes.Black, margemEsquerda, posicaoCorrente, New StringFormat())
        ' The last-menstruation date is shown only for female patients and only when its year is
        ' after 1900.
        If dsPrint.Tables(0).Rows(registroAtual)("sexostr") = "Feminino" Then
            If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("dum")) Then
                If Year(CDate(dsPrint.Tables(0).Rows(registroAtual)("dum"))) > 1900 Then
                    Relatorio.Graphics.DrawString("D.U.M.: " & dsPrint.Tables(0).Rows(registroAtual)("dum"), fonte, Brushes.Black, margemDireita - 345, posicaoCorrente, New StringFormat())
                End If
            End If
        End If
        ' The smoker, diabetic and hypertensive texts are placed by offsets from the right margin,
        ' so they shift if margemDireita changes.
        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(registroAtual)("fumante"), fonte, Brushes.Black, margemDireita - 425, posicaoCorrente, New StringFormat())
        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(registroAtual)("diabetico"), fonte, Brushes.Black, margemDireita - 225, posicaoCorrente, New StringFormat())
        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(registroAtual)("hipertenso"), fonte, Brushes.Black, margemDireita - 90, posicaoCorrente, New StringFormat())

        linha = linha + 1
        posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawString("Dr.(a)  : " & medico, fonte, Brushes.Black, margemEsquerda, posicaoCorrente, New StringFormat())
        Relatorio.Graphics.DrawString(sexo, fonte, Brushes.Black, margemDireita - 215, posicaoCorrente, New StringFormat())
        Relatorio.Graphics.DrawString("Data: " & dataPedido, fonte, Brushes.Black, margemDireita - 125, posicaoCorrente, New StringFormat())

        linha = linha + 1
        posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
        ' A rule closes the patient block just below the current line.
        Relatorio.Graphics.DrawLine(canetaFina, margemEsquerda, posicaoCorrente + 2, margemDireita, posicaoCorrente + 2)
        posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))

        ' Ten lines are held back from the page capacity. Example: a margin height of 1000 and a
        ' font height of 13 give 76.9 − 10, which rounds to 67 lines.
        qtdLinhasPorPagina = (Relatorio.MarginBounds.Height / fonte.GetHeight(Relatorio.Graphics)) - 10
        qtdRegistros = dsPrint.Tables(0).Rows.Count
        ' A page that only continues the medications skips the exam rows, all printed already.
        If vMedicamentosRestantes > 0 Then registroAtual = qtdRegistros
        Dim colocarTitulo As Boolean = False
        ' Clearing the section and exam trackers makes each page reprint the section heading and
        ' exam title for its first row.
        vDescSecao = ""
        abrev = ""
        Dim achouPedido As Boolean = False
        ' The page limit is checked only here, before each exam group, so one exam's block is
        ' always drawn whole once it starts.
        While linha < qtdLinhasPorPagina AndAlso Not registroAtual > qtdRegistros - 1
            ' A section heading is drawn only when descsecao changes from the previous row. This
            ' relies on the rows being ordered by section, with a blank line left above the
            ' heading.
            If Not vDescSecao = dsPrint.Tables(0).Rows(registroAtual)("descsecao") Then
                vDescSecao = dsPrint.Tables(0).Rows(registroAtual)("descsecao")
                posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))

                linha = linha + 1
                posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
                Relatorio.Graphics.DrawString("[" & vDescSecao & "]", fonteNegrito, Brushes.Black, margemEsquerda, posicaoCorrente, New StringFormat())

                linha = linha + 1
            End If

            descMaterial = ""
            If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("descmaterial")) Then
                descMaterial = dsPrint.Tables(0).Rows(registroAtual)("descmaterial")
            End If
            dataHoraColeta = dsPrint.Tables(0).Rows(registroAtual)("datacoleta") & " " & dsPrint.Tables(0).Rows(registroAtual)("horariocoleta")
            ' fim is the count of abbreviations after which the row wraps. incr is the x offset of
            ' the next abbreviation, and posicao puts each "|" 65 units to the right of its
            ' abbreviation inside a 70-unit cell.
            Dim fim As Integer = 8
            Dim incr As Integer = 0
            Dim posicao As Integer = 65

            ' Rows of one exam are expected to be consecutive. The title and the inner loop below
            ' run only on the first row of a new exam, and the inner loop consumes all of that
            ' exam's rows.
            If Not abrev = dsPrint.Tables(0).Rows(registroAtual)("descricaoexame") Then
                abrev = dsPrint.Tables(0).Rows(registroAtual)("descricaoexame")
                posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
                linha = linha + 1

                Relatorio.Graphics.DrawString(abrev & " (" & descMaterial & ") - " & "Coleta: " & dataHoraColeta, fonte, Brushes.Black, margemEsquerda, posicaoCorrente, New StringFormat())
                linha = linha + 1
                posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))

                Dim vAbrev As String = ""
                Dim cont2 As Integer = 0
                ' Each row of the exam draws its abbreviation at incr. Trace: cont2 1 to 8 take
                ' the else branch at x = 0 to 490, each followed by a "|". The ninth is drawn at
                ' 560 and wraps, and fim becomes 16. So the first line holds 9 abbreviations and
                ' later lines hold 8.
                While abrev = dsPrint.Tables(0).Rows(registroAtual)("descricaoexame")
                    cont2 = cont2 + 1
                    If Not registroAtual > qtdRegistros - 1 Then
                        vAbrev = dsPrint.Tables(0).Rows(registroAtual)("abrev")
                        Relatorio.Graphics.DrawString(vAbrev, fontePequenaNegrito, Brushes.Black, margemEsquerda + incr, posicaoCorrente, New StringFormat())
                        If Not registroAtual + 1 > qtdRegistros - 1 Then
                            If Not vAbrev = dsPrint.Tables(0).Rows(registroAtual + 1)("abrev") Then
                                vAbrev = ""
                            End If
                        End If
                    End If
                    ' On wrap, a line of 8 separators is drawn under the full row. Another line is
                    ' then skipped before the next abbreviations start at incr 0.
                    If cont2 > fim Then
                        linha = linha + 1
                        posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
                        incr = 0
                        fim = fim + 8
                        Dim contLinha As Integer = 0
                        Dim contz As Integer = 0
                        Do
                            Relatorio.Graphics.DrawString("|", fontePequenaNegrito, Brushes.Black, margemEsquerda + contLinha + posicao, posicaoCorrente, New StringFormat())
                            contLinha = contLinha + 70
                            contz = contz + 1
                        Loop While contz < 8
                        linha = linha + 1
                        posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
                    Else
                        ' The rule is redrawn under the current row for every abbreviation, at the
                        ' same y.
                        Relatorio.Graphics.DrawLine(canetaFina, margemEsquerda, posicaoCorrente + 2, margemDireita, posicaoCorrente + 2)
                        Relatorio.Graphics.DrawString("|", fontePequenaNegrito, Brushes.Black, margemEsquerda + incr + posicao, posicaoCorrente, New StringFormat())
                        incr = incr + 70
                    End If

                    ' Advances to the next row and leaves at the end of the table, so the While
                    ' condition never indexes past the last row.
                    registroAtual += 1
                    If registroAtual > qtdRegistros - 1 Then
                        Exit While
                    End If
                End While
                ' The outer loop adds one at its end. Stepping back here keeps the first row of
                ' the next exam from being skipped; at the end of the table, the outer step brings
                ' registroAtual to the row count.
                registroAtual -= 1

                linha = linha + 1
                posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))

                ' Closes the exam block with a separator line at x offsets 65, 135 and so on up to
                ' 555, then a horizontal rule.
                Dim contLinha2 As Integer = 0
                Dim contz2 As Integer = 0
                Do
                    Relatorio.Graphics.DrawString("|", fontePequenaNegrito, Brushes.Black, margemEsquerda + contLinha2 + posicao, posicaoCorrente, New StringFormat())
                    contLinha2 = contLinha2 + 70
                    contz2 = contz2 + 1
                Loop While contz2 < 8
                linha = linha + 1
                posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))

                Relatorio.Graphics.DrawLine(canetaFina, margemEsquerda, posicaoCorrente + 2, margemDireita, posicaoCorrente + 2)
                linha = linha + 1
                posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
            End If

            registroAtual += 1
        End While

        '********************* CRIAR IMPRESSAO ********************************
        If registroAtual >= dsPrint.Tables(0).Rows.Count Then
            'medicamentos
            Dim clpm As New clnPedidosmedicamento
            ' Medications start on the page that reaches the last row, and the notes go on the page
            ' that prints the last medication. They are looked up by the idpedido of the first row.
            Dim rpm As DataSet = clpm.Pesquisar("idpedido", "=", dsPrint.Tables(0).Rows(0)("idpedido"), "System.Integer")
            ' A continuation page starts past the medications already printed. Example: with 12
            ' medications and 5 remaining, printing resumes at index 7; otherwise it starts at 0.
            Dim cont3 As Integer = IIf(vMedicamentosRestantes > 0, rpm.Tables(0).Rows.Count - vMedicamentosRestantes, 0)
            Dim cont4 As Integer = rpm.Tables(0).Rows.Count
            ' The title is drawn only if the order has medications, and it is repeated on each
            ' continuation page.
            If rpm.Tables(0).Rows.Count > 0 Then
                linha = linha + 1
                posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
                linha = linha + 1
                posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
                Relatorio.Graphics.DrawString("O PACIENTE ESTÁ TOMANDO O(S) SEGUINTE(S) MEDICAMENTO(S)", fonte, Brushes.Black, margemEsquerda, posicaoCorrente, New StringFormat())
                posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))

                linha = linha + 1
                ' The medication list is bounded by the same lines-per-page limit as the exams; the
                ' rest go on the next page.
                While linha < qtdLinhasPorPagina
                    If cont3 > cont4 - 1 Then
                        Exit While
                    Else
                        ' These lines are positioned with the height of fontePequenaNegrito rather
                        ' than fonte, so their spacing follows that font.
                        posicaoCorrente = linha2 + (linha * fontePequenaNegrito.GetHeight(Relatorio.Graphics))
                        Relatorio.Graphics.DrawString("- " & rpm.Tables(0).Rows(cont3)("medicamento"), fontePequenaNegrito, Brushes.Black, margemEsquerda + 10, posicaoCorrente, New StringFormat())
                        linha = linha + 1
                        cont3 = cont3 + 1
                    End If
                End While
            End If
            ' With no medications both counts are 0, so nothing remains. Any positive value makes
            ' the next page continue the list.
            vMedicamentosRestantes = cont4 - cont3
            ' Notes wait until the last medication is printed, so they appear once, at the end of
            ' the order.
            If Not obs = "" And vMedicamentosRestantes = 0 Then
                linha = linha + 2
                posicaoCorrente = linha2 + (linha * fonte.GetHeight(Relatorio.Graphics))
                Relatorio.Graphics.DrawString("Observações: " & obs, fontePequenaNegrito, Brushes.Black, margemEsquerda + 10, posicaoCorrente, New StringFormat())
                linha = linha + 1
            End If
        End If

        ' The footer is placed from the last y reached on this page.
        RodapeLab(Relatorio, posicaoCorrente)

        ' A new page is asked for when this one is full and rows remain, or when medications
        ' remain. Because registroAtual is kept, the next call resumes at the row where this page
        ' stopped.
        If linha >= qtdLinhasPorPagina And registroAtual <= qtdRegistros - 1 Or vMedicamentosRestantes > 0 Then
            Relatorio.HasMorePages = True
            paginaAtual += 1
        Else
            Relatorio.HasMorePages = False
        End If

        ' The fonts and the pen are created on every call, so they are disposed before the handler
        ' returns.
        fontePequena.Dispose()
        fonte.Dispose()
        fontePequenaNegrito.Dispose()
        fonteNegrito.Dispose()
        fonteSublinhada.Dispose()
        canetaFina.Dispose()

    End Sub

End Class
