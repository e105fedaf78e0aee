' Draws one page of the instructions sheet for collecting biological material, using the rows of
' dsPrint.Tables(0) and starting at the shared row index registroAtual. The page is meant to be
' called once per page as a PrintPage handler. Each call prints the lab header through
' CabecalhoLab. It then prints the patient and order block taken from the current row, and under
' it one entry per row: the exam, the collection date and time, and the collection notes wrapped
' by JustificaTexto. RodapeLab prints the footer. Because registroAtual and paginaAtual persist
' between calls, a page that runs out of room sets HasMorePages, and the next call resumes at the
' first row not yet printed.
Partial Public Class frmImpPedido
    Inherits System.Windows.Forms.Form


#Region "Variáveis Relatório"
#End Region


#Region "Instruções"

    Private Sub rptInstrucoes(ByVal sender As Object, ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs)
        Dim MarginLeft As Single
        Dim MarginTop As Single
        Dim MarginRight As Single
        Dim MarginBottom As Single
        ' The printable area is widened past the printer margins: 50 units further left and 30
        ' units further right.
        MarginLeft = Relatorio.MarginBounds.Left - 50
        MarginTop = Relatorio.MarginBounds.Top
        MarginRight = Relatorio.MarginBounds.Right + 30
        MarginBottom = Relatorio.MarginBounds.Bottom

        Dim sfRigth As New StringFormat
        sfRigth.FormatFlags = StringFormatFlags.DirectionRightToLeft
        Dim font1, font2, font3, font4 As Font
        Dim drawPen As New Pen(Color.Black, 1.0F)
        Dim qtdLinhas As Integer = 1
        Dim coluna As Integer = 0
        Dim linha As Integer = 0

        Dim FontName As String
        FontName = "Verdana"

        Dim FontDrawText As String
        FontDrawText = "Arial"
        font1 = New Font(FontName, 8)
        font2 = New Font(FontName, 10)
        font3 = New Font(FontName, 8)
        font4 = New Font(FontName, 10, FontStyle.Bold)

        ' If an earlier job left the index past the last row, printing restarts from the first row
        ' so the next print does not fail on an out-of-range row.
        If registroAtual >= dsPrint.Tables(0).Rows.Count Then
            registroAtual = 0
        End If
        Dim vPaciente As String = Mid(dsPrint.Tables(0).Rows(registroAtual)("nomecliente"), 1, 40)
        Dim vIdade As String = ""
        Dim vCodigo As String = dsPrint.Tables(0).Rows(registroAtual)("idpedido")
        Dim vSexo As String = dsPrint.Tables(0).Rows(registroAtual)("sexostr")
        Dim vSolicitado As String = Mid(dsPrint.Tables(0).Rows(registroAtual)("nomerequisitante"), 1, 40)
        Dim vData As String = dsPrint.Tables(0).Rows(registroAtual)("datapedido")
        Dim vConvenio As String = dsPrint.Tables(0).Rows(registroAtual)("nomeconvenio")
        Dim vPlano As String = dsPrint.Tables(0).Rows(registroAtual)("descricaoplano")
        Dim vProtocolo As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("protocolo")), dsPrint.Tables(0).Rows(registroAtual)("protocolo"), "")
        Dim vNrGuia As String = ""
        Dim vDataGuia As String = ""
        ' These shared totals are zeroed at the start of every page.
        vValorACobrar = 0
        vTotalCliente = 0 : vTotalConvenio = 0 : vTotalGCliente = 0 : vTotalGConvenio = 0 : vTotalAdiantamento = 0

        Dim vDescricao As String = ""
        Dim vHodasr As String = ""
        Dim VHorario As String = ""
        Dim vPendente As String = ""

        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("idadestr")) Then
            vIdade = dsPrint.Tables(0).Rows(registroAtual)("idadestr")
        Else
            If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("datanascimento")) Then
                ' Birth dates in or before 1900 count as unknown, and the age stays empty.
                If CDate(dsPrint.Tables(0).Rows(registroAtual)("datanascimento")).Year > 1900 Then
                    vIdade = CalcularIdade(CDate(dsPrint.Tables(0).Rows(registroAtual)("datanascimento")), Date.Today)
                End If
            End If
        End If
        ' When vNascimento is set, the birth date replaces whatever age text was worked out above.
        If vNascimento = True And Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("datanascimento")) Then vIdade = FormatDateTime(dsPrint.Tables(0).Rows(registroAtual)("datanascimento"), vbGeneralDate)

        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("dataemissaoguia")) Then
            If CDate(dsPrint.Tables(0).Rows(registroAtual)("dataemissaoguia")).Year > 1900 Then
                vDataGuia = dsPrint.Tables(0).Rows(registroAtual)("dataemissaoguia")
            End If
        End If
        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("numeroguiaautorizacao")) Then
            vNrGuia = dsPrint.Tables(0).Rows(registroAtual)("numeroguiaautorizacao")
        End If

        ' CabecalhoLab returns the vertical position where the body starts. Every row below is
        ' placed at that base plus coluna times the font2 line height, so coluna counts rows, not
        ' columns.
        Dim vCabecalho As Object = CabecalhoLab(Relatorio, "INSTRUÇÕES PARA COLETA DE MATERIAIS BIOLÓGICOS")

        Dim vPostoColeta As String = ""
        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("postocoleta")) Then vPostoColeta = dsPrint.Tables(0).Rows(registroAtual)("postocoleta")
        ' The collection-site label sits 18 units above the body start, inside the header area.
        Relatorio.Graphics.DrawString("Posto Coleta: ", font3, Brushes.Black, MarginLeft + 400, vCabecalho - 18, New StringFormat)
        Relatorio.Graphics.DrawString(vPostoColeta, font3, Brushes.Black, MarginLeft + 500, vCabecalho - 18, New StringFormat)

        linha = vCabecalho + (coluna * font2.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawString("Paciente: " & vPaciente, font4, Brushes.Black, MarginLeft, linha, New StringFormat)
        Relatorio.Graphics.DrawString(vIdade, font2, Brushes.Black, MarginRight - 215, linha, New StringFormat)
        Relatorio.Graphics.DrawString("Número: " & vCodigo, font2, Brushes.Black, MarginRight - 125, linha, New StringFormat)
        coluna += 1

        ' The protocol row appears only when the row has a protocol and vUsarProtocolo is on;
        ' otherwise the rows below move up by one.
        If vProtocolo <> "" And vUsarProtocolo = True Then
            linha = vCabecalho + (coluna * font2.GetHeight(Relatorio.Graphics))
            Relatorio.Graphics.DrawString("Protocolo: " & vProtocolo, font2, Brushes.Black, MarginLeft, linha, New StringFormat)
            coluna += 1
            linha = vCabecalho + (coluna * font2.GetHeight(Relatorio.Graphics))
        End If

        linha = vCabecalho + (coluna * font2.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawString("Dr.(a)  : " & vSolicitado, font2, Brushes.Black, MarginLeft, linha, New StringFormat)
        Relatorio.Graphics.DrawString(vSexo, font2, Brushes.Black, MarginRight - 215, linha, New StringFormat)
        Relatorio.Graphics.DrawString("Data: " & vData, font2, Brushes.Black, MarginRight - 125, linha, New StringFormat)
        coluna += 1

        linha = vCabecalho + (coluna * font2.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawLine(drawPen, MarginLeft, linha, MarginRight, linha)
        ' The column headings share the y of the rule just drawn, so they print just below it.
        linha = vCabecalho + (coluna * font2.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawString("EXAME(S)", font2, Brushes.Black, MarginLeft, linha, New StringFormat)
        Relatorio.Graphics.DrawString("COLETA", font2, Brushes.Black, MarginLeft + 340, linha, New StringFormat)
        Relatorio.Graphics.DrawString("INSTRUÇÕES", font2, Brushes.Black, MarginLeft + 470, linha, New StringFormat)

        coluna += 1
        ' The requesting institution row is added only when razaosocial is not null.
        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual)("razaosocial")) Then
            linha = vCabecalho + (coluna * font2.GetHeight(Relatorio.Graphics))
            Relatorio.Graphics.DrawString("Instituição requisitante: " & dsPrint.Tables(0).Rows(registroAtual)("razaosocial"), font4, Brushes.Black, MarginLeft, linha, New StringFormat)
            coluna += 1
        End If
        linha = vCabecalho + (coluna * font2.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawLine(drawPen, MarginLeft, linha, MarginRight, linha)

        ' The row budget is the margin height divided by the font2 line height, minus 10. For
        ' example, a height of 1000 with a 16-unit line gives 62.5 − 10 = 52.5, and CInt rounds
        ' this to 52 (round-half-to-even).
        qtdLinhas = CInt((Relatorio.MarginBounds.Height / font2.GetHeight(Relatorio.Graphics)) - 10)

        qtdRegistros = dsPrint.Tables(0).Rows.Count
        Dim foiPendente As Boolean = False
        ' Rows are added until the row budget is used up or every record has been printed; rows
        ' already used by the header count toward the budget.
        Do Until coluna >= qtdLinhas OrElse registroAtual > (qtdRegistros - 1)
            linha = vCabecalho + (coluna * font2.GetHeight(Relatorio.Graphics))
            VHorario = dsPrint.Tables(0).Rows(registroAtual)("datacoleta") & " " & dsPrint.Tables(0).Rows(registroAtual)("horariocoleta")
            vDescricao = dsPrint.Tables(0).Rows(registroAtual)("descricaoexame")
            vDescricao = Mid(vDescricao, 1, 45)
            ' Any nonzero materialpendente puts an asterisk in front of the collection time.
            If dsPrint.Tables(0).Rows(registroAtual)("materialpendente") = 0 Then
                vPendente = " "
            Else
                vPendente = "*"
                foiPendente = True
            End If

            Relatorio.Graphics.DrawString(vDescricao, font3, Brushes.Black, MarginLeft, linha, New StringFormat)
            Relatorio.Graphics.DrawString(vPendente & VHorario, font3, Brushes.Black, MarginLeft + 340, linha, New StringFormat)
            Dim vLinhaText As Integer = linha
            ' The collection notes are split into lines of about 40 characters. Each line is drawn
            ' one font3 height below the previous one, starting level with the exam.
            Dim vArray As List(Of String) = JustificaTexto(dsPrint.Tables(0).Rows(registroAtual)("observacaocoleta"), 40)

            Dim sf As New StringFormat
            sf.Alignment = StringAlignment.Near
            Dim qtdLinhasTexto As Integer = 0

            qtdLinhasTexto = vArray.Count

            For i As Integer = 0 To vArray.Count - 1

                ' The rectangle is vMargemDireita wide and as tall as the page, so text is cut off
                ' only at its width.
                Dim rect As Rectangle = New Rectangle(MarginLeft + 470, vLinhaText, vMargemDireita, Relatorio.PageBounds.Height)
                Relatorio.Graphics.DrawString(vArray.Item(i), font3, Brushes.Black, rect, sf)

                vLinhaText += font3.GetHeight(Relatorio.Graphics)

            Next

            ' The row counter grows by the number of note lines, so an exam with three note lines
            ' uses three rows of the budget.
            coluna += qtdLinhasTexto


            ' The index moves forward after each exam, so the next page or call continues from the
            ' next record.
            registroAtual += 1
            sf.Dispose()
        Loop
        linha = vCabecalho + (coluna * font2.GetHeight(Relatorio.Graphics))
        RodapeLab(Relatorio, linha)

        ' More pages are asked for only when the budget ran out while records remain; paginaAtual
        ' counts the extra pages.
        If coluna >= qtdLinhas And registroAtual <= (qtdRegistros - 1) Then
            Relatorio.HasMorePages = True
            paginaAtual += 1
        Else
            Relatorio.HasMorePages = False
        End If

        ' The fonts, pen and string format are made anew on each page, so they are disposed here
        ' at the end of each call.
        font1.Dispose()
        font2.Dispose()
        font3.Dispose()
        font4.Dispose()
        drawPen.Dispose()
        sfRigth.Dispose()
    End Sub


#End Region

End Class
