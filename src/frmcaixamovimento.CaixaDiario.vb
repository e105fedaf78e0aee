' Prints a daily cash movement report page by page, and checks the collection point combo box on
' the form. rptCaixaDiario is the PrintPage handler. It draws the header and column titles, calls
' detalhe once per row of the first table in dsPrint, and after the last row calls totalizadores
' for the day's totals and the opening and closing balances. State shared across pages lives in
' form fields: registroAtualLaudo is the next row to print, vTotalEntradas and vTotalSaidas
' accumulate in detalhe and are read by totalizadores, and fonteNormal, set by both helpers, gives
' the line height. The combo box handlers switch its highlight colour and clear it when the typed
' collection point is not found.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class frmcaixamovimento
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the closing block starting at y pLinha: day totals, the day's net, previous balance,
    ''' current balance, then opening and closing amounts per payment kind and who opened and
    ''' closed. Opening figures, closing figures and names all come from row 0 of dsPrint.
    ''' pRegistroAtual is not read, and the return value is pLinhaAtual plus a fixed 7, whatever was
    ''' drawn.
    ''' </summary>
    Private Function totalizadores(ByVal Relatorio As PrintPageEventArgs, ByVal pLinha As Integer, ByVal pRegistroAtual As Integer, ByVal pLinhaAtual As Integer) As Integer

        Dim leftMargin As Single = Relatorio.MarginBounds.Left
        Dim topMargin As Single = Relatorio.MarginBounds.Top
        Dim rightMargin As Single = Relatorio.MarginBounds.Right + 30
        Dim bottomMargin As Single = Relatorio.MarginBounds.Bottom
        Dim printPen As New Pen(Color.Black, 1)
        Dim nfontname As String = "Verdana"
        Dim nFontNormal As New Font(nfontname, 8)
        ' Publishes this font through the field fonteNormal, whose height rptCaixaDiario uses to
        ' space rows.
        fonteNormal = nFontNormal
        Dim nFontBoladoPequeno As New Font(nfontname, 8, FontStyle.Bold)
        Dim linhas As Integer = 0
        Dim format As New StringFormat
        ' Right-to-left direction makes each amount end at its x coordinate, so figures at +580
        ' (entries) and +660 (exits) line up on the right edge.
        format.FormatFlags = StringFormatFlags.DirectionRightToLeft
        ' linhas is still 0, so this step and the next two leave pLinha unchanged: the rule and
        ' the "Totais do dia" line share the starting y.
        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawLine(printPen, leftMargin, pLinha, rightMargin, pLinha)

        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))
        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))

        Relatorio.Graphics.DrawString("Totais do dia: ", fonteNormal, Brushes.Black, leftMargin + 400, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(FormatNumber(vTotalEntradas, 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 580, pLinha, format)
        Relatorio.Graphics.DrawString(FormatNumber(vTotalSaidas, 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 660, pLinha, format)

        ' From here each step moves down one line height. pLinha is an Integer, so each fractional
        ' height is rounded on assignment; for example, 12.8 adds 13.
        linhas = linhas + 1

        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))
        ' The day's net goes under the exits column: entries of 500.00 and exits of 120.00 give
        ' 380.00.
        Relatorio.Graphics.DrawString(FormatNumber(vTotalEntradas - vTotalSaidas, 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 660, pLinha, format)

        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))

        Relatorio.Graphics.DrawString("Saldo anterior: ", fonteNormal, Brushes.Black, leftMargin + 400, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(0)("saldoinicialtotal"), 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 580, pLinha, format)
        ' Previous balance plus the day's net: with an opening total of 1,000.00 and the net
        ' above, this gives 1,380.00, and the same figure is printed again as the current balance.
        ' Opening fields are read without a DBNull check, unlike the closing fields below.
        Relatorio.Graphics.DrawString(FormatNumber(vTotalEntradas - vTotalSaidas + dsPrint.Tables(0).Rows(0)("saldoinicialtotal"), 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 660, pLinha, format)

        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))

        Relatorio.Graphics.DrawString("Saldo atual: ", fonteNormal, Brushes.Black, leftMargin + 400, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(FormatNumber(vTotalEntradas - vTotalSaidas + dsPrint.Tables(0).Rows(0)("saldoinicialtotal"), 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 660, pLinha, format)

        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))

        ' Closing fields that are DBNull become 0, and closing names become an empty string. IIf
        ' evaluates both branches, but only the chosen value is converted to Double or String.
        Dim vSaldoFinalDinheiro As Double = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(0)("saldofinaldinheiro")), dsPrint.Tables(0).Rows(0)("saldofinaldinheiro"), 0)
        Dim vSaldoFinalCheque As Double = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(0)("saldofinalcheque")), dsPrint.Tables(0).Rows(0)("saldofinalcheque"), 0)
        Dim vSaldoFinalOutros As Double = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(0)("saldofinaloutros")), dsPrint.Tables(0).Rows(0)("saldofinaloutros"), 0)
        Dim vSaldoFinalTotal As Double = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(0)("saldofinaltotal")), dsPrint.Tables(0).Rows(0)("saldofinaltotal"), 0)

        Dim vFechadoPor As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(0)("usuariofechamento")), dsPrint.Tables(0).Rows(0)("usuariofechamento"), "")
        Dim vSupervisorFech As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(0)("supervisorfechamento")), dsPrint.Tables(0).Rows(0)("supervisorfechamento"), "")

        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))


        ' Two side-by-side columns follow: opening at the left margin and closing 400 units to the
        ' right. Labels start at each column's x, and amounts end 160 units in.
        Relatorio.Graphics.DrawString("Abertura do Caixa ", nFontBoladoPequeno, Brushes.Black, leftMargin, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString("Fechamento do Caixa ", nFontBoladoPequeno, Brushes.Black, leftMargin + 400, pLinha, New StringFormat())

        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))

        Relatorio.Graphics.DrawString("Dinheiro: ", fonteNormal, Brushes.Black, leftMargin, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString("Dinheiro: ", fonteNormal, Brushes.Black, leftMargin + 400, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(0)("saldoinicialdinheiro"), 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 160, pLinha, format)
        Relatorio.Graphics.DrawString(FormatNumber(vSaldoFinalDinheiro, 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 160 + 400, pLinha, format)

        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))

        Relatorio.Graphics.DrawString("Cheque: ", fonteNormal, Brushes.Black, leftMargin, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString("Cheque: ", fonteNormal, Brushes.Black, leftMargin + 400, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(0)("saldoinicialcheque"), 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 160, pLinha, format)
        Relatorio.Graphics.DrawString(FormatNumber(vSaldoFinalCheque, 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 160 + 400, pLinha, format)

        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))

        Relatorio.Graphics.DrawString("Outro: ", fonteNormal, Brushes.Black, leftMargin, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString("Outro: ", fonteNormal, Brushes.Black, leftMargin + 400, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(0)("saldoinicialoutros"), 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 160, pLinha, format)
        Relatorio.Graphics.DrawString(FormatNumber(vSaldoFinalOutros, 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 160 + 400, pLinha, format)

        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))

        Relatorio.Graphics.DrawString("Saldo Inicial: ", fonteNormal, Brushes.Black, leftMargin, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString("Saldo Inicial: ", fonteNormal, Brushes.Black, leftMargin + 400, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(0)("saldoinicialtotal"), 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 160, pLinha, format)
        Relatorio.Graphics.DrawString(FormatNumber(vSaldoFinalTotal, 2), nFontBoladoPequeno, Brushes.Black, leftMargin + 160 + 400, pLinha, format)

        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))

        Relatorio.Graphics.DrawString("Aberto por: ", fonteNormal, Brushes.Black, leftMargin, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString("Fechado por: ", fonteNormal, Brushes.Black, leftMargin + 400, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(0)("usuarioabertura"), fonteNormal, Brushes.Black, leftMargin + 100, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(vFechadoPor, fonteNormal, Brushes.Black, leftMargin + 100 + 400, pLinha, New StringFormat())

        pLinha = pLinha + (linhas * nFontNormal.GetHeight(Relatorio.Graphics))

        Relatorio.Graphics.DrawString("Supervisor: ", fonteNormal, Brushes.Black, leftMargin, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString("Supervisor: ", fonteNormal, Brushes.Black, leftMargin + 400, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(0)("supervisorabertura"), fonteNormal, Brushes.Black, leftMargin + 100, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(vSupervisorFech, fonteNormal, Brushes.Black, leftMargin + 100 + 400, pLinha, New StringFormat())

        ' A fixed count is returned to the caller, independent of the 11 line advances made above.
        linhas = 7
        Return linhas + pLinhaAtual

    End Function

    ''' <summary>
    ''' Draws one movement row, row pRegistroAtual of dsPrint's first table, at y pLinha and adds
    ''' its amounts to the running totals. It returns pLinhaAtual plus the extra lines it used: 0
    ''' for a normal row, or 1 when the row is reversed and a second line is drawn. The caller adds
    ''' 1 for the row itself.
    ''' </summary>
    Private Function detalhe(ByVal Relatorio As PrintPageEventArgs, ByVal pLinha As Integer, ByVal pRegistroAtual As Integer, ByVal pLinhaAtual As Integer) As Integer
        Dim leftMargin As Single = Relatorio.MarginBounds.Left
        Dim topMargin As Single = Relatorio.MarginBounds.Top
        Dim rightMargin As Single = Relatorio.MarginBounds.Right + 30
        Dim bottomMargin As Single = Relatorio.MarginBounds.Bottom
        Dim printPen As New Pen(Color.Black, 1)
        Dim nfontname As String = "Verdana"
        Dim nFontNormal As New Font(nfontname, 8)
        ' The shared font is replaced on every row, so fonteNormal always matches the font drawn
        ' here.
        fonteNormal = nFontNormal
        Dim nFontBoladoPequeno As New Font(nfontname, 8, FontStyle.Bold)
        Dim linhas As Integer = 0
        Dim format As New StringFormat
        format.FormatFlags = StringFormatFlags.DirectionRightToLeft
        Dim vEntradaEstorno As Double
        Dim vSaidaEstorno As Double

        vEntradaEstorno = 0
        vSaidaEstorno = 0

        ' The id is right-aligned, ending at +35; text columns start at their x, and optional
        ' fields that are DBNull are simply not drawn.
        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual)("idcaixamovimento"), fonteNormal, Brushes.Black, leftMargin + 35, pLinha, format)
        If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual)("tipodocumento")) Then Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual)("tipodocumento"), fonteNormal, Brushes.Black, leftMargin + 45, pLinha, New StringFormat())
        If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual)("numerodoc")) Then Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual)("numerodoc"), fonteNormal, Brushes.Black, leftMargin + 120, pLinha, New StringFormat())
        ' History is cut to 35 characters and the kind description to 9, keeping each inside the
        ' space before the next column.
        If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual)("historico")) Then Relatorio.Graphics.DrawString(Mid(dsPrint.Tables(0).Rows(pRegistroAtual)("historico"), 1, 35), fonteNormal, Brushes.Black, leftMargin + 185, pLinha, New StringFormat())
        If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual)("especiedescricao2")) Then Relatorio.Graphics.DrawString(Mid(dsPrint.Tables(0).Rows(pRegistroAtual)("especiedescricao2"), 1, 9), fonteNormal, Brushes.Black, leftMargin + 445, pLinha, New StringFormat())
        If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual)("vlentrada")) Then Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(pRegistroAtual)("vlentrada"), 2), fonteNormal, Brushes.Black, leftMargin + 580, pLinha, format)
        If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual)("vlsaida")) Then Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(pRegistroAtual)("vlsaida"), 2), fonteNormal, Brushes.Black, leftMargin + 660, pLinha, format)

        ' A non-zero estornado marks a reversed movement. A second line shows the reason, cut to
        ' 80 characters, and repeats the amounts in red.
        If dsPrint.Tables(0).Rows(pRegistroAtual)("estornado") <> 0 Then

            vSaidaEstorno = dsPrint.Tables(0).Rows(pRegistroAtual)("vlsaida")
            vEntradaEstorno = dsPrint.Tables(0).Rows(pRegistroAtual)("vlentrada")

            pLinha = pLinha + (fonteNormal.GetHeight(Relatorio.Graphics))
            linhas = linhas + 1
            Relatorio.Graphics.DrawString("** ESTORNO **", fonteNormal, Brushes.Black, leftMargin + 20, pLinha, New StringFormat())
            Relatorio.Graphics.DrawString(Mid(dsPrint.Tables(0).Rows(pRegistroAtual)("motivoestorno"), 1, 80), fonteNormal, Brushes.Black, leftMargin + 150, pLinha, New StringFormat())

            Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(pRegistroAtual)("vlentrada"), 2), fonteNormal, Brushes.Red, leftMargin + 580, pLinha, format)
            Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(pRegistroAtual)("vlsaida"), 2), fonteNormal, Brushes.Red, leftMargin + 660, pLinha, format)

        End If

        ' Reversed amounts are added and then subtracted back, so they count as zero: an
        ' unreversed vlentrada of 50 adds 50, while a reversed one adds 50 - 50 = 0. These sums
        ' read vlentrada and vlsaida without a DBNull check, so both columns must hold numbers.
        ' The totals persist between pages until totalizadores reads them.
        vTotalEntradas = vTotalEntradas + dsPrint.Tables(0).Rows(pRegistroAtual)("vlentrada") - vEntradaEstorno
        vTotalSaidas = vTotalSaidas + dsPrint.Tables(0).Rows(pRegistroAtual)("vlsaida") - vSaidaEstorno

        ' nFontNormal stays open because fonteNormal still refers to it after this method returns.
        printPen.Dispose()
        nFontBoladoPequeno.Dispose()
        format.Dispose()

        Return linhas + pLinhaAtual

    End Function

    ''' <summary>
    ''' PrintPage handler, called once per page until HasMorePages is left False. Each call resumes
    ''' at row registroAtualLaudo and fills the page until the row position reaches the bottom
    ''' margin or the rows run out.
    ''' </summary>
    Private Sub rptCaixaDiario(ByVal sender As Object, ByVal Relatorio As Drawing.Printing.PrintPageEventArgs)

        Dim leftMargin As Single = Relatorio.MarginBounds.Left
        Dim topMargin As Single = Relatorio.MarginBounds.Top
        Dim rightMargin As Single = Relatorio.MarginBounds.Right + 30
        Dim bottomMargin As Single = Relatorio.MarginBounds.Bottom
        Dim printPen As New Pen(Color.Black, 1)
        Dim linhasPorPagina As Integer = 1
        Dim Espaco As Integer = 0
        Dim contador As Integer = 0
        Dim nfontname As String = "Verdana"
        Dim nfontname2 As String = "Arial"
        Dim Posicao As Integer = 0
        Dim nFontXPequeno As New Font(nfontname, 8)
        Dim nFontNormal As New Font(nfontname, 8)
        Dim nFontBoladoPequeno As New Font(nfontname, 10, FontStyle.Bold)
        Dim Valor As Object

        ' Valor receives the y below the header and column titles; every row on this page is
        ' placed relative to it.
        Valor = Cabecalho(Relatorio, vTitulo)
        Valor = titulosColunas(Relatorio, Valor)

        linhasPorPagina = (Relatorio.MarginBounds.Height / fonteNormal.GetHeight(Relatorio.Graphics) - 10)

        qtdRegistros = dsPrint.Tables(0).Rows.Count

        Dim imprimeCabecalho As Boolean = False
        Dim linhaAtual As Integer = 0

        ' Row index 0 means a new print job, so the running totals restart; on later pages they
        ' carry over.
        If registroAtualLaudo = 0 Then
            vTotalEntradas = 0
            vTotalSaidas = 0
        End If

        ' If the row index is already past the last row on entry, the previous page ended after
        ' the final record without room for totals. They are drawn at the top of this page and the
        ' index is reset. With no rows at all, both this branch and the loop are skipped, so only
        ' the header and titles print.
        If qtdRegistros > 0 And registroAtualLaudo > qtdRegistros - 1 Then
            Espaco = totalizadores(Relatorio, Valor, registroAtualLaudo, Espaco)
            registroAtualLaudo = 0
            Rodape(Relatorio)
            Exit Sub
        End If

        ' contador caps the loop at the row count. The usual stops are Posicao reaching the bottom
        ' margin or the last-row exit inside the loop.
        While contador <= dsPrint.Tables(0).Rows.Count - 1 And Posicao < bottomMargin

            ' Espaco counts the lines used on this page: with Valor 150, Espaco 3 and a line
            ' height of 13, the row goes at y 189.
            Posicao = Valor + Espaco * fonteNormal.GetHeight(Relatorio.Graphics)

            Espaco = detalhe(Relatorio, Posicao, registroAtualLaudo, Espaco)

            ' Adds one line for the row itself on top of the extra line detalhe returns for a
            ' reversal. A normal row moves Espaco from 3 to 4; a reversed one moves it from 3 to
            ' 5.
            Espaco = Espaco + 1

            registroAtualLaudo += 1

            ' After the last record the totals go on this same page when they fit, else on the next
            ' one. HasMorePages is False at this
            ' point, so leaving here ends the print job. The reset lets a reprint start from the
            ' first row.
            If registroAtualLaudo > qtdRegistros - 1 Then
                Posicao = Valor + Espaco * fonteNormal.GetHeight(Relatorio.Graphics)
                ' totalizadores moves down 11 line heights, so 12 reserves its block plus one
                ' line. With a height of 13, that needs 156 units clear above the bottom margin.
                If Posicao + 12 * fonteNormal.GetHeight(Relatorio.Graphics) > bottomMargin Then
                    Relatorio.HasMorePages = True
                    Rodape(Relatorio)
                    paginaAtual += 1
                    Exit Sub
                End If
                Espaco = totalizadores(Relatorio, Posicao, registroAtualLaudo, Espaco)
                registroAtualLaudo = 0
                Rodape(Relatorio)
                Exit Sub
            End If

            ' Posicao is the y of the row just drawn. Once it reaches the bottom margin, the page
            ' is closed with a footer and the loop condition ends it. registroAtualLaudo then
            ' already points at the next row for the next call.
            If Posicao >= bottomMargin Then
                Relatorio.HasMorePages = True
                Rodape(Relatorio)
                paginaAtual += 1
            Else
                Relatorio.HasMorePages = False
            End If

            contador = contador + 1

        End While

    End Sub

    ''' <summary>
    ''' Highlights the box while it has focus; LostFocus restores the default colour.
    ''' </summary>
    Private Sub cboidpostodecoleta_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboidpostodecoleta.GotFocus
        cboidpostodecoleta.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub cboidpostodecoleta_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidpostodecoleta.SelectedIndexChanged
        ' Blank text is ignored, which also stops a repeat call if clearing the text below raises
        ' this event again.
        If Trim(cboidpostodecoleta.Text) = "" Then Exit Sub
        ' When the lookup reports False, the user is told the collection point is not registered
        ' and the typed text is cleared.
        If BuscaCodigoLabel(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta", 0) = False Then
            MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidpostodecoleta.Text = ""
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' On leaving, any non-blank entry is checked again with BuscaDescricao. On failure the box and
    ''' its label are both cleared and focus is sent back, so the user stays on the field until the
    ''' entry is found or left blank.
    ''' </summary>
    Private Sub cboidpostodecoleta_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidpostodecoleta.LostFocus
        cboidpostodecoleta.BackColor = vCorPadraoCampo
        If Not cboidpostodecoleta.Text.Trim = "" Then
            If BuscaDescricao(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta") = False Then
                MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
                cboidpostodecoleta.Text = ""
                lblidpostodecoleta.Text = ""
                cboidpostodecoleta.Focus()
                Exit Sub
            End If
        End If

    End Sub

End Class
