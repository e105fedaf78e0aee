' Draws one detail row of a printed order report onto the page it is given. The layout comes from
' the report code in vRelatorio, and the data comes from row pRegistroAtual of the first table in
' dsPrint. Form-level fields such as vPedido, vNomeCliente, vSecao and vMesAno remember the group
' of the row drawn before, so order, client, section or month headings appear only when that value
' changes. This relies on the caller passing rows in sequence, with grouped rows next to each
' other. Each extra line a layout needs increments the shared counter linhaAtual and recomputes
' the position from posicaoLinhaCab. Layouts "08" and "10" also keep per-client and report-wide
' running totals in form fields, and print and clear them at client breaks and at the last row.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Text
Imports Npgsql


Partial Public Class frmImpPedidos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the vertical position the caller continues from: pLinha as received, or as moved
    ''' down by extra lines this row drew, plus one. A report code matching no Case draws nothing
    ''' and returns pLinha + 1. pRegistroAtual must be a valid row index. The lookahead to
    ''' pRegistroAtual + 1 in the financial layouts is guarded by the row count, so the last row
    ''' never reads past the table.
    ''' </summary>
    Private Function detalhe(Relatorio As PrintPageEventArgs, pLinha As Integer, pRegistroAtual As Integer) As Integer

        ' Every column is a fixed offset from this left edge, which sits 60 units outside the
        ' printer's left margin. vDireita extends 60 units past the right margin, so the grey
        ' separator rules span both widened edges.
        Dim vEsquerda As Single = Relatorio.MarginBounds.Left - 60
        Dim vTopo As Single = Relatorio.MarginBounds.Top - 60
        Dim vDireita As Single = Relatorio.MarginBounds.Right + 60
        Dim vBase As Single = Relatorio.MarginBounds.Bottom
        ' A thin grey pen used only for the horizontal rules drawn above new orders, new months
        ' and after each closed client.
        Dim penCabecalho As New Pen(Color.Gray, 0.5)
        Dim vPercentualPagoConvenio As Double = 0
        Dim vFonte As String = "Liberation Sans Narrow"
        ' fonteNormal is a form field, so it is reset to size 10 here on every call, and most
        ' layouts then replace it. Layout "09" sets no font of its own and draws with this size-10
        ' font.
        fonteNormal = New Font(vFonte, 10)
        Dim vNumero As String = ""
        Dim vSigla As String = ""
        Dim vEstado As String = ""
        Dim vCodigo As String = ""
        Dim vEdereco As String = ""
        Dim vCRM As String = ""
        Dim vCRO As String = ""

        Dim fonteExames As System.Drawing.Font
        Dim Arial As String = "Arial Narrow"
        fonteExames = New System.Drawing.Font(Arial, 8)

        ' ToUpper does not change these numeric codes. The match is on the exact two-character
        ' text, so a code such as "1" without the leading zero falls through every Case.
        Select Case vRelatorio.ToUpper
            Case "01"
                ' Layouts "01" and "02" use size 8 because they fit more columns across the
                ' widened page, reaching offsets of +930 and +1035.
                fonteNormal = New Font(vFonte, 8)
                ' Each optional column is read only when it is not DBNull, then trimmed. Otherwise
                ' the local keeps its empty default, so the requester text built below just has
                ' blank gaps instead of failing.
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("codamb")) Then
                    vCodigo = dsPrint.Tables(0).Rows(pRegistroAtual).Item("codamb").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("ufconselhodeclasse")) Then
                    vEstado = dsPrint.Tables(0).Rows(pRegistroAtual).Item("ufconselhodeclasse").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("numeronoconselho")) Then
                    vNumero = dsPrint.Tables(0).Rows(pRegistroAtual).Item("numeronoconselho").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("sigla")) Then
                    vSigla = dsPrint.Tables(0).Rows(pRegistroAtual).Item("sigla").ToString.Trim
                End If
                ' The order columns (id, client, enrolment, requester, date) print only on the
                ' first row of each order. Later rows of the same order print only the procedure
                ' code and exam on their own line. vPedido is updated inside this block so the
                ' next call sees the same order and skips the heading.
                If vPedido <> dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString Then
                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido"), fonteNormal, Brushes.Black, vEsquerda, pLinha, New StringFormat())
                    ' When an enrolment number is present, the client name is cut to 30 characters
                    ' so it does not run into the enrolment column at +215. With no enrolment, the
                    ' full name is printed.
                    If dsPrint.Tables(0).Rows(pRegistroAtual).Item("matriculaconvenio") <> "" Then
                        Relatorio.Graphics.DrawString(Mid(dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente"), 1, 30), fonteNormal, Brushes.Black, vEsquerda + 42, pLinha, New StringFormat())
                    Else
                        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente"), fonteNormal, Brushes.Black, vEsquerda + 42, pLinha, New StringFormat())
                    End If
                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("matriculaconvenio"), fonteNormal, Brushes.Black, vEsquerda + 215, pLinha, New StringFormat())
                    vNomeCliente = Mid(dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente"), 1, 28)
                    vPedido = dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString

                    ' The requester text is the name cut to 35 characters, a hyphen, then the
                    ' council acronym, number and state. For example, "NAME- CRM 12345 SP".
                    ' Missing parts leave extra spaces at the end.
                    Relatorio.Graphics.DrawString(Mid((dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomerequisitante")), 1, 35) & "- " & vSigla & " " & vNumero & " " & vEstado, fonteNormal, Brushes.Black, vEsquerda + 700, pLinha, New StringFormat())
                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("datapedido"), fonteNormal, Brushes.Black, vEsquerda + 930, pLinha, New StringFormat())

                End If

                ' The procedure code and the exam (up to 40 characters) are drawn on every row,
                ' whether or not the order heading was drawn on the same line.
                Relatorio.Graphics.DrawString(vCodigo, fonteNormal, Brushes.Black, vEsquerda + 305, pLinha, New StringFormat())

                Relatorio.Graphics.DrawString(Mid((dsPrint.Tables(0).Rows(pRegistroAtual).Item("exame")), 1, 40), fonteNormal, Brushes.Black, vEsquerda + 355, pLinha, New StringFormat())

            Case "02"
                fonteNormal = New Font(vFonte, 8)
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("codamb")) Then
                    vCodigo = dsPrint.Tables(0).Rows(pRegistroAtual).Item("codamb").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("ufconselhodeclasse")) Then
                    vEstado = dsPrint.Tables(0).Rows(pRegistroAtual).Item("ufconselhodeclasse").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("numeronoconselho")) Then
                    vNumero = dsPrint.Tables(0).Rows(pRegistroAtual).Item("numeronoconselho").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("sigla")) Then
                    vSigla = dsPrint.Tables(0).Rows(pRegistroAtual).Item("sigla").ToString.Trim
                End If

                ' vreg is drawn in the first column of every row. Its value comes from the form,
                ' not from the data row.
                Relatorio.Graphics.DrawString(vreg, fonteNormal, Brushes.Black, vEsquerda, pLinha, New StringFormat())
                ' The client name (28 characters) and the national card number print only when the
                ' name differs from the previous row's. Consecutive exams of the same client show
                ' only the code, exam, requester and authorization columns.
                If vNomeCliente <> dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente") Then
                    Relatorio.Graphics.DrawString(Mid(dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente"), 1, 28), fonteNormal, Brushes.Black, vEsquerda + 20, pLinha, New StringFormat())
                    vNomeCliente = dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente")
                    'Trocado numero matricula por cartao nacional
                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("numcartaonacional"), fonteNormal, Brushes.Black, vEsquerda + 200, pLinha, New StringFormat())

                End If
                Relatorio.Graphics.DrawString(vCodigo, fonteNormal, Brushes.Black, vEsquerda + 300, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString(Mid((dsPrint.Tables(0).Rows(pRegistroAtual).Item("exame")), 1, 40), fonteNormal, Brushes.Black, vEsquerda + 345, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString(Mid((dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomerequisitante")), 1, 35) & "- " & vSigla & " " & vNumero & " " & vEstado, fonteNormal, Brushes.Black, vEsquerda + 690, pLinha, New StringFormat())
                ' Mid keeps codsus to 35 characters and senhautorizacao to 8, so each fits its
                ' narrow column at +950 and +1035. A shorter value is drawn unchanged.
                Relatorio.Graphics.DrawString(Mid(dsPrint.Tables(0).Rows(pRegistroAtual).Item("codsus"), 1, 35), fonteNormal, Brushes.Black, vEsquerda + 950, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString(Mid(dsPrint.Tables(0).Rows(pRegistroAtual).Item("senhautorizacao"), 1, 8), fonteNormal, Brushes.Black, vEsquerda + 1035, pLinha, New StringFormat())

            Case "04"
                ' Layouts "04" and "05" use size 10, so their heading advances are measured with a
                ' taller line than layouts "01" and "02".
                fonteNormal = New Font(vFonte, 10)

                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("codamb")) Then
                    vCodigo = dsPrint.Tables(0).Rows(pRegistroAtual).Item("codamb").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("ufconselhodeclasse")) Then
                    vEstado = dsPrint.Tables(0).Rows(pRegistroAtual).Item("ufconselhodeclasse").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("numeronoconselho")) Then
                    vNumero = dsPrint.Tables(0).Rows(pRegistroAtual).Item("numeronoconselho").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("sigla")) Then
                    vSigla = dsPrint.Tables(0).Rows(pRegistroAtual).Item("sigla").ToString.Trim
                End If

                ' Section heading: when the section value differs from the last one printed, it is
                ' read from row registroAtualLaudo and drawn in bold at the shared posicaoDaLinha.
                ' One line is then added so what follows starts below it.
                If vSecao <> dsPrint.Tables(0).Rows(registroAtualLaudo).Item("secao") Then
                    'Incluido a secao
                    fonteNormal = New Font(vFonte, 10, FontStyle.Bold)
                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(registroAtualLaudo).Item("secao"), fonteNormal, Brushes.Black, vEsquerda, posicaoDaLinha, New StringFormat())
                    ' The font switches back to regular before the next position is computed, so
                    ' line heights are measured with the regular size-10 font.
                    fonteNormal = New Font(vFonte, 10, FontStyle.Regular)
                    vSecao = dsPrint.Tables(0).Rows(registroAtualLaudo).Item("secao")

                    'É pra incluir uma linha apenas se uma secao tiver varios itens.
                    'Senão não precisa das linhas de +1
                    linhaAtual += 1
                    ' For example, with posicaoLinhaCab 100, linhaAtual now 4 and a font height of
                    ' 16, the position is 100 + 4 × 16 = 164. pLinha is an Integer, so a
                    ' fractional position is rounded when stored there.
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                    pLinha = posicaoDaLinha
                End If



                ' A new order first moves down one line and draws a grey rule 5 units above the
                ' text, separating it from the previous order. It then prints the id, name (34
                ' characters), age text at +295 and date at +690.
                If vPedido <> dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString Then
                    linhaAtual += 1
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                    pLinha = posicaoDaLinha
                    Relatorio.Graphics.DrawLine(penCabecalho, vEsquerda, pLinha - 5, vDireita, pLinha - 5)
                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido"), fonteNormal, Brushes.Black, vEsquerda, pLinha, New StringFormat())
                    Relatorio.Graphics.DrawString(Mid(dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente"), 1, 34), fonteNormal, Brushes.Black, vEsquerda + 42, pLinha, New StringFormat())
                    vNomeCliente = dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente")
                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("idadestr"), fonteNormal, Brushes.Black, vEsquerda + 295, pLinha, New StringFormat())

                    vPedido = dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString
                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("datapedido"), fonteNormal, Brushes.Black, vEsquerda + 690, pLinha, New StringFormat())

                    ' This second advance puts the exams of an order on the line below its
                    ' heading. Layout "05" instead prints the first exam beside the heading.
                    linhaAtual += 1
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                    pLinha = posicaoDaLinha
                End If

                ' The exam is drawn at pLinha: the line below the heading for an order's first
                ' exam, or the incoming position for the ones after it.
                Relatorio.Graphics.DrawString(Mid((dsPrint.Tables(0).Rows(pRegistroAtual).Item("exame")), 1, 40), fonteNormal, Brushes.Black, vEsquerda + 420, pLinha, New StringFormat())

            Case "05"
                fonteNormal = New Font(vFonte, 10)

                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("codamb")) Then
                    vCodigo = dsPrint.Tables(0).Rows(pRegistroAtual).Item("codamb").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("ufconselhodeclasse")) Then
                    vEstado = dsPrint.Tables(0).Rows(pRegistroAtual).Item("ufconselhodeclasse").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("numeronoconselho")) Then
                    vNumero = dsPrint.Tables(0).Rows(pRegistroAtual).Item("numeronoconselho").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("sigla")) Then
                    vSigla = dsPrint.Tables(0).Rows(pRegistroAtual).Item("sigla").ToString.Trim
                End If

                ' Same grouping as layout "04", but with no sections and no second advance. The
                ' first exam therefore shares the heading line, at column +320 between the age and
                ' the insurer.
                If vPedido <> dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString Then
                    linhaAtual += 1
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                    pLinha = posicaoDaLinha
                    Relatorio.Graphics.DrawLine(penCabecalho, vEsquerda, pLinha - 5, vDireita, pLinha - 5)
                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido"), fonteNormal, Brushes.Black, vEsquerda, pLinha, New StringFormat())
                    ' Here vNomeCliente holds the name cut to 30 characters, and that same cut
                    ' text is what is drawn.
                    vNomeCliente = Mid(dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente"), 1, 30)
                    Relatorio.Graphics.DrawString(vNomeCliente, fonteNormal, Brushes.Black, vEsquerda + 40, pLinha, New StringFormat())
                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("idadestr"), fonteNormal, Brushes.Black, vEsquerda + 255, pLinha, New StringFormat())

                    vPedido = dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString
                    Relatorio.Graphics.DrawString(Mid(dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomeconvenio"), 1, 30), fonteNormal, Brushes.Black, vEsquerda + 575, pLinha, New StringFormat())
                    Relatorio.Graphics.DrawString(Mid((dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomerequisitante")), 1, 30) & "- " & vSigla & " " & vNumero & " " & vEstado, fonteNormal, Brushes.Black, vEsquerda + 740, pLinha, New StringFormat())
                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("datapedido"), fonteNormal, Brushes.Black, vEsquerda + 1020, pLinha, New StringFormat())
                End If

                Relatorio.Graphics.DrawString(Mid((dsPrint.Tables(0).Rows(pRegistroAtual).Item("exame")), 1, 35), fonteNormal, Brushes.Black, vEsquerda + 320, pLinha, New StringFormat())

            Case "06"
                'entra na primeira passagem pelo registro da consulta
                fonteNormal = New Font(vFonte, 10)

                ' Rows are grouped by the mes and ano values joined with a slash. When that text
                ' changes, a line is added, a grey rule is drawn, the month/year label appears in
                ' the first column, and qtdExames restarts at zero.
                If vMesAno <> dsPrint.Tables(0).Rows(pRegistroAtual).Item("mes").ToString & "/" & dsPrint.Tables(0).Rows(pRegistroAtual).Item("ano").ToString Then
                    linhaAtual += 1
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                    pLinha = posicaoDaLinha
                    Relatorio.Graphics.DrawLine(penCabecalho, vEsquerda, pLinha - 5, vDireita, pLinha - 5)

                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("mes").ToString & "/" & dsPrint.Tables(0).Rows(pRegistroAtual).Item("ano").ToString, fonteNormal, Brushes.Black, vEsquerda, pLinha, New StringFormat())
                    vMesAno = dsPrint.Tables(0).Rows(pRegistroAtual).Item("mes").ToString & "/" & dsPrint.Tables(0).Rows(pRegistroAtual).Item("ano").ToString
                    ' vNomePosto records the station of the month's first row. Later rows of the
                    ' month do not update it.
                    vNomePosto = dsPrint.Tables(0).Rows(pRegistroAtual).Item("posto")
                    ' qtdExames is reset only at month breaks, so it holds the quantities summed
                    ' over the current month's rows. This method never draws it.
                    qtdExames = 0
                End If

                ' Station, exam and quantity print on every row. Within a month, only the first
                ' row also carries the month/year label.
                Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("posto"), fonteNormal, Brushes.Black, vEsquerda + 50, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("exame"), fonteNormal, Brushes.Black, vEsquerda + 255, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("qtd"), fonteNormal, Brushes.Black, vEsquerda + 675, pLinha, New StringFormat())
                qtdExames += dsPrint.Tables(0).Rows(pRegistroAtual).Item("qtd")


            Case "08"
                ' Layouts "08" and "10" switch to the Arial Narrow family at size 9. They also
                ' build a bold variant used for client names, subtotals and grand totals.
                fonteNormal = New Font(Arial, 9)
                Dim fontenormalb As Object = New Font(Arial, 9, FontStyle.Bold)
                Dim formatocusto = New StringFormat
                ' DirectionRightToLeft makes each amount end at the given x instead of starting
                ' there. Values of different widths therefore line up on their right edge under
                ' the "Vl. Cliente" and "VL.Convênio" headings.
                formatocusto.FormatFlags = StringFormatFlags.DirectionRightToLeft

                vTotalAdiantamento = dsPrint.Tables(0).Rows(pRegistroAtual).Item("totaladiantamento")
                vValorACobrar = dsPrint.Tables(0).Rows(pRegistroAtual).Item("valoracobrar")
                vPercentualPagoConvenio = dsPrint.Tables(0).Rows(pRegistroAtual).Item("percentualpagoconvenio")
                ' The client pays the share not covered by the insurer, and the insurer pays the
                ' rest. With valoracobrar 200 and percentualpagoconvenio 30, vTotalCliente = 200 −
                ' 60 = 140 and vTotalConvenio = 200 − 140 = 60. The two shares add back to
                ' valoracobrar.
                vTotalCliente = vValorACobrar - ((vValorACobrar * vPercentualPagoConvenio) / 100)
                vTotalConvenio = vValorACobrar - (vValorACobrar - ((vValorACobrar * vPercentualPagoConvenio) / 100))
                ' Each row's shares go into two pairs of totals. The G pair is cleared at every
                ' client break; the GFinal pair is cleared only after the last row. This gives
                ' per-client subtotals and a report-wide total.
                vTotalGConvenio += vTotalConvenio
                vTotalGCliente += vTotalCliente
                vTotalGClienteFinal += vTotalCliente  'Sem quebras. Apenas total Geral
                vTotalGConvenioFinal += vTotalConvenio
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("codamb")) Then
                    vCodigo = dsPrint.Tables(0).Rows(pRegistroAtual).Item("codamb").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("ufconselhodeclasse")) Then
                    vEstado = dsPrint.Tables(0).Rows(pRegistroAtual).Item("ufconselhodeclasse").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("numeronoconselho")) Then
                    vNumero = dsPrint.Tables(0).Rows(pRegistroAtual).Item("numeronoconselho").ToString.Trim
                End If
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("sigla")) Then
                    vSigla = dsPrint.Tables(0).Rows(pRegistroAtual).Item("sigla").ToString.Trim
                End If

                ' On a client's first row, the name is drawn in bold and column headings follow
                ' one line lower. Two more lines leave a blank line before the first item. vPedido
                ' is set to this row's order so the discount lookahead starts from it.
                If vNomeCliente <> dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente").ToString Then
                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente"), fontenormalb, Brushes.Black, vEsquerda, pLinha, New StringFormat())
                    vNomeCliente = dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente")
                    vPedido = dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString

                    linhaAtual = linhaAtual + 1
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                    pLinha = posicaoDaLinha

                    Relatorio.Graphics.DrawString("Cód.", fonteNormal, Brushes.Black, vEsquerda, pLinha, New StringFormat())
                    Relatorio.Graphics.DrawString("Data", fonteNormal, Brushes.Black, vEsquerda + 175, pLinha, New StringFormat())
                    Relatorio.Graphics.DrawString("Exames", fonteNormal, Brushes.Black, vEsquerda + 245, pLinha, New StringFormat())
                    Relatorio.Graphics.DrawString("Vl. Cliente", fonteNormal, Brushes.Black, vEsquerda + 612, pLinha, New StringFormat())
                    Relatorio.Graphics.DrawString("VL.Convênio", fonteNormal, Brushes.Black, vEsquerda + 681, pLinha, New StringFormat())

                    linhaAtual = linhaAtual + 2
                    ' This advance measures with the bold font's height, while the other advances
                    ' use fonteNormal. Both fonts are Arial Narrow at size 9.
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fontenormalb.GetHeight(Relatorio.Graphics))
                    pLinha = posicaoDaLinha

                End If
                ' vTotalDesconto is not declared in this method. When totaldesconto is DBNull, it
                ' is set to zero.
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("totaldesconto")) Then
                    vTotalDesconto = dsPrint.Tables(0).Rows(pRegistroAtual).Item("totaldesconto").ToString.Trim
                Else
                    vTotalDesconto = 0
                End If

                ' Every row prints its order id, date, exam and its client and insurer shares on
                ' the current line. Orders with several exams therefore repeat the id.
                Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido"), fonteNormal, Brushes.Black, vEsquerda, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("datapedido"), fonteNormal, Brushes.Black, vEsquerda + 175, pLinha, New StringFormat())

                Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("exame"), fonteNormal, Brushes.Black, vEsquerda + 245, pLinha, New StringFormat())

                'Aqui formato para exibir valores monetarios formatado
                Relatorio.Graphics.DrawString(FormatNumber(vTotalCliente, 2), fonteNormal, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)
                Relatorio.Graphics.DrawString(FormatNumber(vTotalConvenio, 2), fonteNormal, Brushes.Black, vEsquerda + 745, pLinha, formatocusto)

                ' Keeps vPedido on the current row's order so the lookahead below compares it with
                ' the next row.
                If vPedido <> dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString Then
                    vPedido = dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString
                End If
                ' The discount is counted once per order, not once per row. It is added to both
                ' discount totals only on an order's last row, which is detected by the next row
                ' having a different idpedido. For example, three rows of one order each carrying
                ' totaldesconto 5 add 5, not 15, and print one "Desconto (-)" line after the last
                ' item.
                If pRegistroAtual < dsPrint.Tables(0).Rows.Count - 1 Then
                    If vPedido <> dsPrint.Tables(0).Rows(pRegistroAtual + 1).Item("idpedido").ToString Then
                        vTotalGDesconto = vTotalGDesconto + vTotalDesconto 'Quebra por cliente
                        vTotalGDescontoFinal = vTotalGDescontoFinal + vTotalDesconto 'Quebra somente por registro

                        ' A zero discount is still added, which leaves the totals unchanged, but
                        ' it prints no line and takes no vertical space.
                        If vTotalDesconto > 0 Then
                            linhaAtual += 1
                            posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                            pLinha = posicaoDaLinha

                            Relatorio.Graphics.DrawString("Desconto (-)", fonteNormal, Brushes.Black, vEsquerda + 500, pLinha, New StringFormat())
                            'Aqui formato para exibir valores monetarios formatado
                            Relatorio.Graphics.DrawString(FormatNumber(vTotalDesconto, 2), fonteNormal, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)
                        End If

                    End If

                End If
                'Exceção: Quando o registro for o ultimo fica a primeira condição negativada
                'Quando há mais de um item negativo: se todos forem iguais se é o ultimo
                'e descontinua o else para não somar mais de uma vez : não sei está maneira 
                'de diferencia-los e o ultimo não pode ficar sem valor
                If pRegistroAtual = dsPrint.Tables(0).Rows.Count - 1 Then
                    vTotalGDesconto = vTotalGDesconto + vTotalDesconto 'Quebra por cliente
                    vTotalGDescontoFinal = vTotalGDescontoFinal + vTotalDesconto 'Quebra somente por registro

                    If vTotalDesconto > 0 Then
                        linhaAtual += 1
                        posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                        pLinha = posicaoDaLinha

                        Relatorio.Graphics.DrawString("Desconto (-)", fonteNormal, Brushes.Black, vEsquerda + 500, pLinha, New StringFormat())
                        Relatorio.Graphics.DrawString(FormatNumber(vTotalDesconto, 2), fonteNormal, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)
                    End If

                End If

                ' vFechar marks the end of a client: either the next row has another client name,
                ' or this is the last row. finalizarapurarlaboratorio is set only on the last row
                ' and triggers the report-wide totals after the client block.
                Dim vFechar As Boolean = False
                Dim finalizarapurarlaboratorio As Boolean = False
                If pRegistroAtual < dsPrint.Tables(0).Rows.Count - 1 Then
                    If vNomeCliente <> dsPrint.Tables(0).Rows(pRegistroAtual + 1).Item("nomecliente").ToString Then
                        vFechar = True
                    End If
                End If

                If pRegistroAtual = dsPrint.Tables(0).Rows.Count - 1 Then
                    vFechar = True
                    finalizarapurarlaboratorio = True
                End If


                ' Closing a client prints its subtotal two lines down, in bold, right-aligned
                ' under both value columns.
                If vFechar = True Then
                    linhaAtual = linhaAtual + 2
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                    pLinha = posicaoDaLinha

                    Relatorio.Graphics.DrawString("Subtotal", fonteNormal, Brushes.Black, vEsquerda + 500, pLinha, New StringFormat())
                    Relatorio.Graphics.DrawString(FormatNumber(vTotalGCliente, 2), fontenormalb, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)
                    Relatorio.Graphics.DrawString(FormatNumber(vTotalGConvenio, 2), fontenormalb, Brushes.Black, vEsquerda + 745, pLinha, formatocusto)
                    ' Discount lines appear only when the client had a positive discount total.
                    ' For example, a subtotal of 140.00 with 5.00 discount shows "Descontos (-)"
                    ' 5.00, then a "Total Geral" of 135.00 for the client and 60.00 unchanged for
                    ' the insurer.
                    If vTotalGDesconto > 0 Then
                        linhaAtual = linhaAtual + 1
                        posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                        pLinha = posicaoDaLinha

                        Relatorio.Graphics.DrawString("Descontos (-)", fonteNormal, Brushes.Black, vEsquerda + 500, pLinha, New StringFormat())
                        Relatorio.Graphics.DrawString(FormatNumber(vTotalGDesconto, 2), fontenormalb, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)


                        linhaAtual = linhaAtual + 1
                        posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                        pLinha = posicaoDaLinha

                        ' The per-client client total is reduced here only for printing. It is
                        ' cleared right after, so the report-wide figure is handled separately
                        ' through vTotalGDescontoFinal.
                        vTotalGCliente = vTotalGCliente - vTotalGDesconto
                        Relatorio.Graphics.DrawString("Total Geral", fonteNormal, Brushes.Black, vEsquerda + 500, pLinha, New StringFormat())
                        Relatorio.Graphics.DrawString(FormatNumber(vTotalGCliente, 2), fontenormalb, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)
                        Relatorio.Graphics.DrawString(FormatNumber(vTotalGConvenio, 2), fontenormalb, Brushes.Black, vEsquerda + 745, pLinha, formatocusto)
                        vTotalGDesconto = 0
                    End If

                    ' Per-client totals are cleared so the next client starts from zero.
                    ' vTotalGDesconto was already cleared in the block above when it was positive.
                    vTotalGConvenio = 0
                    vTotalGCliente = 0

                    'Limpar a variavel para evitar duplicidade apos atingir a primeira quebra

                    linhaAtual = linhaAtual + 2
                    ' Two more lines and a grey rule separate this client's block from the next
                    ' client's heading.
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                    pLinha = posicaoDaLinha
                    Relatorio.Graphics.DrawLine(penCabecalho, vEsquerda, pLinha - 5, vDireita, pLinha - 5)

                End If
                ' On the last row, the report totals follow the last client's block. The client
                ' column total is reduced by all discounts counted over the whole report, and a
                ' "Total Descontos (-)" line appears only when that sum is positive.
                If finalizarapurarlaboratorio = True Then

                    vTotalGClienteFinal -= vTotalGDescontoFinal
                    If vTotalGDescontoFinal > 0 Then
                        linhaAtual = linhaAtual + 1
                        posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                        pLinha = posicaoDaLinha
                        Relatorio.Graphics.DrawString("Total Descontos (-) ", fontenormalb, Brushes.Black, vEsquerda + 450, pLinha, New StringFormat())

                        Relatorio.Graphics.DrawString(FormatNumber(vTotalGDescontoFinal, 2), fontenormalb, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)
                    End If

                    linhaAtual = linhaAtual + 1
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                    pLinha = posicaoDaLinha


                    ' The report-wide labels start at +450 rather than +500, and are drawn in
                    ' bold, so they stand apart from the per-client subtotal lines above.
                    Relatorio.Graphics.DrawString("Total Geral", fontenormalb, Brushes.Black, vEsquerda + 450, pLinha, New StringFormat())
                    Relatorio.Graphics.DrawString(FormatNumber(vTotalGClienteFinal, 2), fontenormalb, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)
                    Relatorio.Graphics.DrawString(FormatNumber(vTotalGConvenioFinal, 2), fontenormalb, Brushes.Black, vEsquerda + 745, pLinha, formatocusto)

                    ' Report totals are cleared after printing so a later print pass starts from
                    ' zero. The per-client fields were already cleared in the closing block.
                    vTotalGClienteFinal = 0
                    vTotalGConvenioFinal = 0
                    vTotalGDescontoFinal = 0
                End If

            Case "09"
                ' Layout "09" is a flat list with no grouping or totals: order id, client,
                ' senhautorizacao and, when present, the authorization date, all on the incoming
                ' line.
                Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido"), fonteNormal, Brushes.Black, vEsquerda, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente"), fonteNormal, Brushes.Black, vEsquerda + 50, pLinha, New StringFormat())
                Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("senhautorizacao"), fonteNormal, Brushes.Black, vEsquerda +
                                                                                                        400, pLinha, New StringFormat())

                ' DBNull dates are skipped, leaving that column blank. FormatDateTime with
                ' ShortDate follows the machine's regional date format.
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("dataautorizacao_pedido")) Then
                    Relatorio.Graphics.DrawString(FormatDateTime(dsPrint.Tables(0).Rows(pRegistroAtual).Item("dataautorizacao_pedido"), DateFormat.ShortDate), fonteNormal, Brushes.Black, vEsquerda + 470, pLinha, New StringFormat())
                End If

            Case "10"
                'quando clientespf
                fonteNormal = New Font(Arial, 9)
                ' Shares and running totals below are computed by the same formulas as layout
                ' "08". This layout differs in the client heading, which shows documents and an
                ' address instead of column headings, and it draws no per-row item line.
                Dim fontenormalb As Object = New Font(Arial, 9, FontStyle.Bold)
                Dim formatocusto = New StringFormat
                formatocusto.FormatFlags = StringFormatFlags.DirectionRightToLeft

                vTotalAdiantamento = dsPrint.Tables(0).Rows(pRegistroAtual).Item("totaladiantamento")
                vValorACobrar = dsPrint.Tables(0).Rows(pRegistroAtual).Item("valoracobrar")
                vPercentualPagoConvenio = dsPrint.Tables(0).Rows(pRegistroAtual).Item("percentualpagoconvenio")
                vTotalCliente = vValorACobrar - ((vValorACobrar * vPercentualPagoConvenio) / 100)
                vTotalConvenio = vValorACobrar - (vValorACobrar - ((vValorACobrar * vPercentualPagoConvenio) / 100))
                vTotalGConvenio += vTotalConvenio
                vTotalGCliente += vTotalCliente
                vTotalGClienteFinal += vTotalCliente  'Sem quebras. Apenas total Geral
                vTotalGConvenioFinal += vTotalConvenio


                ' On a client change, the name is drawn and one line is added. The next line
                ' carries the cpf (passed through MascaraCpfCnpj with "F"), the rg value at +115
                ' and the address at +245. Each part is skipped when DBNull.
                If vNomeCliente <> dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente").ToString Then
                    Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente"), fonteNormal, Brushes.Black, vEsquerda, pLinha, New StringFormat())
                    vNomeCliente = dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente")
                    vPedido = dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString
                    linhaAtual = linhaAtual + 1
                    ' Only one line is added after the name. The document and address line is
                    ' where the client's subtotal lands when the client has no discount lines.
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fontenormalb.GetHeight(Relatorio.Graphics))
                    pLinha = posicaoDaLinha
                    If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("cpf")) Then
                        Relatorio.Graphics.DrawString(MascaraCpfCnpj(dsPrint.Tables(0).Rows(pRegistroAtual).Item("cpf"), "F"), fonteNormal, Brushes.Black, vEsquerda, pLinha, New StringFormat())
                    End If

                    If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("rg")) Then
                        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("rg"), fonteNormal, Brushes.Black, vEsquerda + 115, pLinha, New StringFormat())
                    End If
                    ' The address is built from the non-null parts only, with spaces between them
                    ' and a slash before uf. For example, logradouro, numero, bairro, cidade and
                    ' uf give "logradouro numero bairro cidade/uf". A missing middle part leaves
                    ' no double space, but a missing logradouro leaves a leading space.
                    Dim vEndereco As New StringBuilder
                    If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("logradouro")) Then
                        vEndereco.Append(dsPrint.Tables(0).Rows(pRegistroAtual).Item("logradouro"))
                    End If
                    If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("numero")) Then
                        vEndereco.Append(" " & dsPrint.Tables(0).Rows(pRegistroAtual).Item("numero"))
                    End If
                    If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("complemento")) Then
                        vEndereco.Append(" " & dsPrint.Tables(0).Rows(pRegistroAtual).Item("complemento"))
                    End If
                    If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("bairro")) Then
                        vEndereco.Append(" " & dsPrint.Tables(0).Rows(pRegistroAtual).Item("bairro"))
                    End If
                    If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("cidade")) Then
                        vEndereco.Append(" " & dsPrint.Tables(0).Rows(pRegistroAtual).Item("cidade"))
                    End If
                    If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("uf")) Then
                        vEndereco.Append("/" & dsPrint.Tables(0).Rows(pRegistroAtual).Item("uf"))
                    End If

                    If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("cep")) Then
                        vEndereco.Append(" " & dsPrint.Tables(0).Rows(pRegistroAtual).Item("cep"))
                    End If
                    Relatorio.Graphics.DrawString(vEndereco.ToString, fonteNormal, Brushes.Black, vEsquerda + 245, pLinha, New StringFormat())


                End If

                ' Rows in this layout draw nothing of their own. They feed the totals and the
                ' discount handling below, which follows the same once-per-order rule as layout
                ' "08".
                If vPedido <> dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString Then
                    vPedido = dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString
                End If
                If pRegistroAtual < dsPrint.Tables(0).Rows.Count - 1 Then
                    If vPedido <> dsPrint.Tables(0).Rows(pRegistroAtual + 1).Item("idpedido").ToString Then
                        vTotalGDesconto = vTotalGDesconto + vTotalDesconto 'Quebra por cliente
                        vTotalGDescontoFinal = vTotalGDescontoFinal + vTotalDesconto 'Quebra somente por registro

                        If vTotalDesconto > 0 Then
                            linhaAtual += 1
                            posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                            pLinha = posicaoDaLinha

                            Relatorio.Graphics.DrawString("Desconto (-)", fonteNormal, Brushes.Black, vEsquerda + 500, pLinha, New StringFormat())
                            'Aqui formato para exibir valores monetarios formatado
                            Relatorio.Graphics.DrawString(FormatNumber(vTotalDesconto, 2), fonteNormal, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)
                        End If

                    End If

                End If
                'Exceção: Quando o registro for o ultimo fica a primeira condição negativada
                'Quando há mais de um item negativo: se todos forem iguais se é o ultimo
                'e descontinua o else para não somar mais de uma vez : não sei está maneira 
                'de diferencia-los e o ultimo não pode ficar sem valor
                If pRegistroAtual = dsPrint.Tables(0).Rows.Count - 1 Then
                    vTotalGDesconto = vTotalGDesconto + vTotalDesconto 'Quebra por cliente
                    vTotalGDescontoFinal = vTotalGDescontoFinal + vTotalDesconto 'Quebra somente por registro

                    If vTotalDesconto > 0 Then
                        linhaAtual += 1
                        posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                        pLinha = posicaoDaLinha

                        Relatorio.Graphics.DrawString("Desconto (-)", fonteNormal, Brushes.Black, vEsquerda + 500, pLinha, New StringFormat())
                        Relatorio.Graphics.DrawString(FormatNumber(vTotalDesconto, 2), fonteNormal, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)
                    End If

                End If

                Dim vFechar As Boolean = False
                Dim finalizarapurarlaboratorio As Boolean = False
                If pRegistroAtual < dsPrint.Tables(0).Rows.Count - 1 Then
                    If vNomeCliente <> dsPrint.Tables(0).Rows(pRegistroAtual + 1).Item("nomecliente").ToString Then
                        vFechar = True
                    End If
                End If

                If pRegistroAtual = dsPrint.Tables(0).Rows.Count - 1 Then
                    vFechar = True
                    finalizarapurarlaboratorio = True
                End If


                ' Unlike layout "08", the client subtotal is drawn on the current line with no
                ' "Subtotal" label and no extra spacing. For a client without discount lines, that
                ' is the line holding the documents and address.
                If vFechar = True Then
                    Relatorio.Graphics.DrawString(FormatNumber(vTotalGCliente, 2), fonteNormal, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)
                    Relatorio.Graphics.DrawString(FormatNumber(vTotalGConvenio, 2), fonteNormal, Brushes.Black, vEsquerda + 745, pLinha, formatocusto)
                    ' As in layout "08", the discount and reduced client total are printed only
                    ' for a positive discount total, and vTotalGDesconto is cleared inside this
                    ' block.
                    If vTotalGDesconto > 0 Then

                        linhaAtual = linhaAtual + 1
                        posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                        pLinha = posicaoDaLinha

                        Relatorio.Graphics.DrawString("Descontos (-)", fonteNormal, Brushes.Black, vEsquerda + 500, pLinha, New StringFormat())
                        Relatorio.Graphics.DrawString(FormatNumber(vTotalGDesconto, 2), fontenormalb, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)


                        linhaAtual = linhaAtual + 1
                        posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                        pLinha = posicaoDaLinha

                        vTotalGCliente = vTotalGCliente - vTotalGDesconto
                        Relatorio.Graphics.DrawString("Total Geral", fonteNormal, Brushes.Black, vEsquerda + 500, pLinha, New StringFormat())
                        Relatorio.Graphics.DrawString(FormatNumber(vTotalGCliente, 2), fontenormalb, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)
                        Relatorio.Graphics.DrawString(FormatNumber(vTotalGConvenio, 2), fontenormalb, Brushes.Black, vEsquerda + 745, pLinha, formatocusto)
                        vTotalGDesconto = 0
                    End If

                    ' Per-client totals are cleared, then two lines and a grey rule close the
                    ' client block, matching layout "08".
                    vTotalGConvenio = 0
                    vTotalGCliente = 0

                    'Limpar a variavel para evitar duplicidade apos atingir a primeira quebra

                    linhaAtual = linhaAtual + 2
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                    pLinha = posicaoDaLinha
                    Relatorio.Graphics.DrawLine(penCabecalho, vEsquerda, pLinha - 5, vDireita, pLinha - 5)

                End If
                If finalizarapurarlaboratorio = True Then

                    ' Report-wide totals are printed and then cleared exactly as in layout "08",
                    ' after subtracting every order's counted discount from the client column.
                    vTotalGClienteFinal -= vTotalGDescontoFinal
                    If vTotalGDescontoFinal > 0 Then
                        linhaAtual = linhaAtual + 1
                        posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                        pLinha = posicaoDaLinha
                        Relatorio.Graphics.DrawString("Total Descontos (-) ", fontenormalb, Brushes.Black, vEsquerda + 450, pLinha, New StringFormat())

                        Relatorio.Graphics.DrawString(FormatNumber(vTotalGDescontoFinal, 2), fontenormalb, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)
                    End If

                    linhaAtual = linhaAtual + 1
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                    pLinha = posicaoDaLinha


                    Relatorio.Graphics.DrawString("Total Geral", fontenormalb, Brushes.Black, vEsquerda + 450, pLinha, New StringFormat())
                    Relatorio.Graphics.DrawString(FormatNumber(vTotalGClienteFinal, 2), fontenormalb, Brushes.Black, vEsquerda + 665, pLinha, formatocusto)
                    Relatorio.Graphics.DrawString(FormatNumber(vTotalGConvenioFinal, 2), fontenormalb, Brushes.Black, vEsquerda + 745, pLinha, formatocusto)

                    vTotalGClienteFinal = 0
                    vTotalGConvenioFinal = 0
                    vTotalGDescontoFinal = 0
                End If


        End Select

        ' Adds one unit to the position where this row ended, including any lines the layout
        ' added, before handing it back to the caller.
        pLinha += 1
        Return (pLinha)

    End Function

End Class
