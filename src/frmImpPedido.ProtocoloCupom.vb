' Draws one page of an exam-order receipt on a narrow coupon: patient and order data, one two-line
' entry per exam with its split between health plan and client, then grand totals, a QR image or
' barcode, an advance-payment receipt, the delivery date and a footer message. The data comes from
' the first table of dsPrint. The form-level cursor registroAtual and the grand totals
' vTotalGCliente and vTotalGConvenio carry over between calls, so a multi-page order resumes where
' the previous page stopped. Every vertical position is the value CabecalhoCupom returns plus
' contLinha line heights. The last step sets HasMorePages while rows remain.
Imports Jalnenex.modJalnenex
Imports System.Drawing.Printing
Imports Npgsql

Partial Public Class frmImpPedido
    Inherits Form

#Region "rptProtocoloCupom"
    ''' <summary>
    ''' Has the shape of a PrintPage handler and is called once per page. The header fields are read
    ''' from the row at registroAtual, which is the first exam row of the current page. The exam
    ''' loop advances that shared cursor, and the closing block runs only on the page where the
    ''' cursor passes the last row.
    ''' </summary>
    Private Sub rptProtocoloCupom(ByVal sender As [Object], ByVal Relatorio As PrintPageEventArgs)
        Dim left As Single = 0
        Dim Top As Single = 0

        ' Right and Bottom are read here, but every element below is placed from left = 0 by fixed
        ' horizontal offsets and by the running line counter.
        Dim Right As Single = Relatorio.MarginBounds.Right
        Dim Bottom As Single = Relatorio.MarginBounds.Bottom

        ' Right-to-left layout is used for every money column. Each amount is drawn at a fixed x
        ' such as left + 130 or left + 190, so figures of different widths line up on the same
        ' edge instead of starting at the same point.
        Dim strTeste As New StringFormat
        strTeste.FormatFlags = StringFormatFlags.DirectionRightToLeft
        ' The grand totals are reset only when a print starts at the first row, so the grand totals
        ' below add up every exam row of the order across pages.
        vValorACobrar = 0
        ' The per-row values are cleared on every page, because the loop below overwrites them
        ' with each exam row it draws.
        vTotalCliente = 0
        vTotalConvenio = 0
        ' This uses the same test as the cursor wrap further down, so the grand totals are cleared
        ' exactly when printing starts over from row 0.
        If registroAtual = 0 OrElse registroAtual >= dsPrint.Tables(0).Rows.Count Then
            vTotalGCliente = 0
            vTotalGConvenio = 0
        End If
        vTotalAdiantamento = 0

        Dim fontExame As Font
        Dim fontExamePrecoAdicional As Font
        Dim fontExameTotais As Font
        Dim fontTotal As Font
        Dim linha As New Pen(Color.Black, 1)

        Const FONTNAME = "Arial Narrow"
        Const FONTNAME2 = "Arial"


        Dim fontExameCodigoBarra As Font


        Dim fontTotalQtd As Integer = 1
        Dim contLinha As Integer = 0
        Dim topExame As Integer = 0



        Dim alturalinha As Integer = 0
        Dim vFonteCodigoBarra = "BARCOD39"

        fontExamePrecoAdicional = New Font(FONTNAME, 6)
        fontExame = New Font(FONTNAME, 7)
        fontExameTotais = New Font(FONTNAME, 6)
        fontTotal = New Font(FONTNAME, 6, FontStyle.Bold)

        ' codigo de barra
        fontExameCodigoBarra = New Font(vFonteCodigoBarra, 30)
        ' When a previous print run has left the cursor past the last row, it is moved back to 0
        ' so the header reads a valid row and the order prints again from the start.
        If registroAtual >= dsPrint.Tables(0).Rows.Count Then
            registroAtual = 0
        End If
        ' The name is cut to 40 characters here and cut again to 30 when it is drawn on the
        ' patient line.
        Dim vNome As String = Mid(dsPrint.Tables(0).Rows(registroAtual).Item("nomecliente"), 1, 40)
        Dim vCPF As String = ""
        Dim vRG As String = ""
        Dim VTelCelular As String = ""
        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("CPF")) Then
            ' The CPF is masked by MascaraCpfCnpj with the "F" flag only when the column is not
            ' null. An empty vCPF later removes the whole CPF/RG line.
            vCPF = modJalnenex.MascaraCpfCnpj(dsPrint.Tables(0).Rows(registroAtual).Item("CPF"), "F")
        End If
        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("rg")) Then
            vRG = dsPrint.Tables(0).Rows(registroAtual).Item("rg")
        End If

        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("telefonecelular")) Then
            VTelCelular = dsPrint.Tables(0).Rows(registroAtual).Item("telefonecelular")
        End If

        Dim vIdade As String = ""
        Dim vNumeroPedido As String = dsPrint.Tables(0).Rows(registroAtual).Item("idpedido")
        Dim vSexoPedido As String = dsPrint.Tables(0).Rows(registroAtual).Item("sexostr")
        Dim vNomeMedico As String = Mid(dsPrint.Tables(0).Rows(registroAtual).Item("nomerequisitante"), 1, 40)
        Dim vDataPEdido As String = dsPrint.Tables(0).Rows(registroAtual).Item("datapedido")
        Dim vNomeConvenio As String = dsPrint.Tables(0).Rows(registroAtual).Item("nomeconvenio")
        Dim vNomePlano As String = dsPrint.Tables(0).Rows(registroAtual).Item("descricaoplano")

        ' The room number and patient location default to empty strings when the column is null,
        ' and an empty location removes its line from the coupon.
        Dim vQuarto As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("numeroquarto")), dsPrint.Tables(0).Rows(registroAtual).Item("numeroquarto"), "")
        Dim vLocalPaciente As String = IIf(Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("localizacaopaciente")), dsPrint.Tables(0).Rows(registroAtual).Item("localizacaopaciente"), "")
        Dim vNumeroGuia As String = ""
        Dim vDataGuia As String = ""
        Dim vExameDescricao As String = ""
        Dim vExamePagoConvenio As Double = 0
        Dim vExameDataColeta As String = ""
        Dim vExameMatPend As String = ""
        Dim vDtUrgencia As String = ""
        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("previstaentrega")) Then
            ' The delivery text joins the long-date form of previstaentrega, the literal " às ",
            ' the global vHorarioEntrega and "h". It stays empty when the column is null, and the
            ' empty string is then printed as it is near the end.
            vDtUrgencia = FormatDateTime(dsPrint.Tables(0).Rows(registroAtual).Item("previstaentrega"), DateFormat.LongDate) & " às " & modJalnenex.vHorarioEntrega & "h"
        End If
        ' A stored age string takes priority. Otherwise the age is computed from the birth date up
        ' to today, and only when that year is after 1900. If neither applies, the age stays
        ' empty.
        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("idadestr")) Then
            vIdade = dsPrint.Tables(0).Rows(registroAtual).Item("idadestr")
        Else
            If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("datanascimento")) Then
                If dsPrint.Tables(0).Rows(registroAtual).Item("datanascimento").Year > 1900 Then
                    vIdade = CalcularIdade(dsPrint.Tables(0).Rows(registroAtual).Item("datanascimento"), Date.Today)
                End If
            End If
        End If

        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("dataemissaoguia")) Then
            ' The guide date is kept only when its year is after 1900, so the guide line shows an
            ' empty date otherwise.
            If dsPrint.Tables(0).Rows(registroAtual).Item("dataemissaoguia").Year > 1900 Then vDataGuia = dsPrint.Tables(0).Rows(registroAtual).Item("dataemissaoguia")
        End If

        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("numeroguiaautorizacao")) Then vNumeroGuia = dsPrint.Tables(0).Rows(registroAtual).Item("numeroguiaautorizacao")

        Dim vPostoColeta As String = ""
        If Not IsDBNull(dsPrint.Tables(0).Rows(registroAtual).Item("postocoleta")) Then vPostoColeta = dsPrint.Tables(0).Rows(registroAtual).Item("postocoleta")

        ' contLinha is still 0 here, so this first line sits right at the offset CabecalhoCupom
        ' returns. The fixed x offsets 35, 70 and 130 lay out number, date and collection point on
        ' one row.
        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawString("Número.: ", fontExameTotais, Brushes.Black, left, topExame, New StringFormat)
        Relatorio.Graphics.DrawString(vNumeroPedido, fontTotal, Brushes.Black, left + 35, topExame, New StringFormat)

        Relatorio.Graphics.DrawString("Data: " & vDataPEdido, fontExameTotais, Brushes.Black, left + 70, topExame, New StringFormat)
        Relatorio.Graphics.DrawString("Posto: " & Mid(vPostoColeta, 1, 17), fontExameTotais, Brushes.Black, left + 130, topExame, New StringFormat)


        contLinha = contLinha + 1
        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawString("Paciente: ", fontExameTotais, Brushes.Black, left, topExame, New StringFormat)
        Relatorio.Graphics.DrawString(Mid(vNome, 1, 30), fontTotal, Brushes.Black, left + 35, topExame, New StringFormat)

        Relatorio.Graphics.DrawString(Mid(vSexoPedido, 1, 3), fontExameTotais, Brushes.Black, left + 170, topExame, New StringFormat)


        ' When a CPF exists it uses one line, and the RG shares that line at x + 170. An extra
        ' line is then skipped. Without a CPF, the RG is not printed at all.
        If vCPF <> "" Then
            contLinha = contLinha + 1
            ' These steps multiply by the fontExame height while most others use fontExameTotais.
            ' The same contLinha value can therefore map to a different y depending on which font
            ' height the step uses.
            topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExame.GetHeight(Relatorio.Graphics))
            Relatorio.Graphics.DrawString("CPF: " & vCPF, fontExame, Brushes.Black, left, topExame, New StringFormat)
            If vRG <> "" Then
                Relatorio.Graphics.DrawString("RG: " & vRG, fontExame, Brushes.Black, left + 170, topExame, New StringFormat)
            End If
            contLinha = contLinha + 1
        End If
        If vLocalPaciente <> "" Then
            contLinha = contLinha + 1
            topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExame.GetHeight(Relatorio.Graphics))
            Relatorio.Graphics.DrawString("Localização Paciente: " & vLocalPaciente & IIf(vQuarto <> "", "   Nº Quarto/Enfermaria: " & vQuarto, ""), fontExame, Brushes.Black, left, topExame, New StringFormat)
            contLinha = contLinha + 1
        End If
        contLinha = contLinha + 1

        ' The phone is printed only when the value is non-empty, is not the bare mask "(  )
        ' -", and the global vLinhaCelular is above zero. The "Telefone: " label depends on
        ' vRotuloCelular. Two lines are used after it.
        If VTelCelular <> "" And VTelCelular <> "(  )      -" And modJalnenex.vLinhaCelular > 0 Then
            topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExame.GetHeight(Relatorio.Graphics))
            Relatorio.Graphics.DrawString((IIf(modJalnenex.vRotuloCelular, "Telefone: ", "")) & VTelCelular, fontExame, Brushes.Black, left, topExame, New StringFormat)
            contLinha = contLinha + 2
        End If

        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawString("Dr(a)....:   " & vNomeMedico, fontExameTotais, Brushes.Black, left, topExame, New StringFormat)
        contLinha = contLinha + 1
        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
        ' A run of 100 dashes is wider than the coupon, so it acts as a full-width separator.
        Relatorio.Graphics.DrawString(StrDup(100, "-"), fontExameTotais, Brushes.Black, left, topExame, New StringFormat)
        contLinha = contLinha + 1
        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))

        ' This is True when the default plan id vidconveniopadrao differs from vidSUS. Only then
        ' are the value column headers and the per-exam and total amounts drawn.
        Dim vConvenioSUS = (vidconveniopadrao <> vidSUS)
        'cabecalho
        Relatorio.Graphics.DrawString("EXAME(S)", fontExameTotais, Brushes.Black, left, topExame, New StringFormat)
        Relatorio.Graphics.DrawString("COLETA", fontExameTotais, Brushes.Black, left + 160, topExame, New StringFormat)
        If vConvenioSUS Then
            contLinha = contLinha + 1
            topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
            ' The CONVÊNIO column header, with its own line, is added only when the plan name,
            ' trimmed, is not "PARTICULAR". The CLIENTE and TOTAL headers then go on the next
            ' line.
            If vNomeConvenio.Trim <> "PARTICULAR" Then
                Relatorio.Graphics.DrawString("CONVÊNIO", fontExameTotais, Brushes.Black, left + 85, topExame, New StringFormat)
                contLinha = contLinha + 1
                topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
            End If

            Relatorio.Graphics.DrawString("CLIENTE", fontExameTotais, Brushes.Black, left + 125, topExame, New StringFormat)
            Relatorio.Graphics.DrawString("TOTAL", fontExameTotais, Brushes.Black, left + 165, topExame, New StringFormat)
        End If
        contLinha = contLinha + 1
        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawString(StrDup(100, "-"), fontExameTotais, Brushes.Black, left, topExame, New StringFormat)
        contLinha = contLinha + 1

        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))

        ' Integer division of the printable height by the exam font's line height, minus 10 lines
        ' kept for totals and footer, gives the line budget. For example, a 1000-unit margin
        ' height with a 12.5-unit line gives 80 - 10 = 70. A fractional result is rounded when it
        ' is assigned to the Integer.
        fontTotalQtd = Relatorio.MarginBounds.Height / (fontExame.GetHeight(Relatorio.Graphics)) - 10
        qtdRegistros = dsPrint.Tables(0).Rows.Count
        Dim vTemMatPend As Boolean = False
        ' The loop ends when the page's line budget is used up or the cursor passes the last row.
        ' Each exam takes two lines, so a loop that starts just under the budget can go one line
        ' past it.
        Do While (contLinha < fontTotalQtd And registroAtual <= qtdRegistros - 1)
            topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
            vExameDescricao = dsPrint.Tables(0).Rows(registroAtual).Item("descricaoexame")
            vExameDataColeta = dsPrint.Tables(0).Rows(registroAtual).Item("datacoleta")

            ' The advance amount is overwritten by each row and is not summed. The order-level
            ' advance printed later is read from row 0 instead.
            vTotalAdiantamento = dsPrint.Tables(0).Rows(registroAtual).Item("totaladiantamento")
            vValorACobrar = dsPrint.Tables(0).Rows(registroAtual).Item("valoracobrar")
            vExamePagoConvenio = dsPrint.Tables(0).Rows(registroAtual).Item("percentualpagoconvenio")
            ' A non-zero materialpendente marks the collection date with "*". It also sets the
            ' flag that adds the "(*) Materiais Pendentes." legend under the totals.
            If dsPrint.Tables(0).Rows(registroAtual).Item("materialpendente") = 0 Then
                vExameMatPend = " "
            Else
                vExameMatPend = "*"
                vTemMatPend = True
            End If
            ' The plan covers the percentage percentualpagoconvenio of valoracobrar, and the
            ' client pays the rest. For example, 100.00 at 80% gives cliente 100 - 80 = 20.00 and
            ' convênio 100 - (100 - 80) = 80.00. Both amounts are added to the grand totals that
            ' carry over across pages.
            vTotalCliente = vValorACobrar - ((vValorACobrar * vExamePagoConvenio) / 100)
            vTotalConvenio = vValorACobrar - (vValorACobrar - ((vValorACobrar * vExamePagoConvenio) / 100))
            vTotalGConvenio = vTotalGConvenio + vTotalConvenio
            vTotalGCliente = vTotalGCliente + vTotalCliente

            'descricao
            Relatorio.Graphics.DrawString(Mid(vExameDescricao, 1, 36), fontExameTotais, Brushes.Black, left, topExame, New StringFormat)
            Relatorio.Graphics.DrawString(vExameMatPend & vExameDataColeta, fontExameTotais, Brushes.Black, left + 150, topExame, New StringFormat)
            contLinha = contLinha + 1
            topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
            Relatorio.Graphics.DrawString(Mid(vExameDescricao, 37, 24), fontExameTotais, Brushes.Black, left, topExame, New StringFormat)
            If vConvenioSUS Then
                If vNomeConvenio.Trim <> "PARTICULAR" Then
                    ' The plan share is left out when the plan is "PARTICULAR", matching the
                    ' header that omits the CONVÊNIO column. The client share and the full amount
                    ' are always drawn when vConvenioSUS is True.
                    Relatorio.Graphics.DrawString(FormatNumber(vTotalConvenio, 2), fontExameTotais, Brushes.Black, left + 130, topExame, strTeste)
                End If
                Relatorio.Graphics.DrawString(FormatNumber(vTotalCliente, 2), fontExameTotais, Brushes.Black, left + 150 + 10, topExame, strTeste)

                Relatorio.Graphics.DrawString(FormatNumber(vValorACobrar, 2), fontExameTotais, Brushes.Black, left + 150 + 40, topExame, strTeste)
            End If
            contLinha = contLinha + 1

            ' Moving the shared cursor here is what lets the next page, or the closing block
            ' below, know which rows are already printed.
            registroAtual += 1
        Loop
        'total guia
        If vNomeConvenio.Trim <> "PARTICULAR" And vNomeConvenio <> "SUS" Then
            ' The guide number and date are printed on every page, but only when the trimmed plan
            ' name is not "PARTICULAR" and the untrimmed name is not exactly "SUS".
            contLinha = contLinha + 1

            topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))

            Relatorio.Graphics.DrawString("Nº da Guia: " & vNumeroGuia, fontExameTotais, Brushes.Black, left, topExame, New StringFormat)
            Relatorio.Graphics.DrawString("Data: " & vDataGuia, fontExameTotais, Brushes.Black, left + 150, topExame, New StringFormat)
            contLinha = contLinha + 1
            topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
        End If
        contLinha = contLinha + 1
        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
        ' This is True once the cursor has gone past the last row. Otherwise the
        ' page ends after the exam lines and only the footer is drawn.
        If registroAtual > qtdRegistros - 1 Then
            ' The grand totals are printed in the same right-aligned columns as the per-exam
            ' amounts, and the overall total is in bold. The plan and insurance-plan names follow
            ' on two further lines.
            If vConvenioSUS Then
                If vNomeConvenio.Trim <> "PARTICULAR" Then
                    Relatorio.Graphics.DrawString(FormatNumber(vTotalGConvenio, 2), fontExameTotais, Brushes.Black, left + 130, topExame, strTeste)
                End If
                Relatorio.Graphics.DrawString(FormatNumber(vTotalGCliente, 2), fontExameTotais, Brushes.Black, left + 150 + 10, topExame, strTeste)

                Relatorio.Graphics.DrawString(FormatNumber(vTotalGConvenio + vTotalGCliente, 2), fontTotal, Brushes.Black, left + 150 + 40, topExame, strTeste)
                contLinha = contLinha + 1
                topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                Relatorio.Graphics.DrawString("Tipo Faturamento/Convênio: ", fontExameTotais, Brushes.Black, left, topExame, New StringFormat)
                contLinha = contLinha + 1
                'totais
                topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                Relatorio.Graphics.DrawString(vNomeConvenio & " / " & vNomePlano, fontTotal, Brushes.Black, left, topExame, New StringFormat)

                Dim PosTotalDesc As Integer = 90

                ' A true vQrCode means the image already shown in frmPedidos.picImagem is drawn at
                ' its control size minus 30 in each dimension. Otherwise, when vMostrarCB is set,
                ' lblNumero.Text is drawn in the barcode font and repeated 8 units higher on the
                ' next line in the readable font.
                If vQrCode Then
                    contLinha = contLinha + 2
                    topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                    Dim TamanhoCodigoBarra As New Rectangle(left, topExame, frmPedidos.picImagem.Width - 30, frmPedidos.picImagem.Height - 30)
                    Relatorio.Graphics.DrawImage(frmPedidos.picImagem.Image, TamanhoCodigoBarra)

                Else

                    If vMostrarCB Then
                        contLinha = contLinha + 2
                        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                        ' carregaFonte is called with the font file name just before the order
                        ' number is drawn in fontExameCodigoBarra, which was built from
                        ' vFonteCodigoBarra.
                        carregaFonte("BARCOD39.TTF")
                        Relatorio.Graphics.DrawString(lblNumero.Text, fontExameCodigoBarra, Brushes.Black, left + 5, topExame, New StringFormat)


                        contLinha = contLinha + 1
                        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                        Relatorio.Graphics.DrawString(lblNumero.Text, fontExame, Brushes.Black, left + 45, topExame - 8, New StringFormat)
                        ' Four lines are skipped after the barcode so the taller barcode glyphs do
                        ' not overlap the totals block that follows.
                        contLinha = contLinha + 4


                        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontTotal.GetHeight(Relatorio.Graphics))
                    End If
                End If
                Relatorio.Graphics.DrawString("Total Adicional: ", fontExameTotais, Brushes.Black, left + PosTotalDesc, topExame, New StringFormat)
                ' Additional charges, discounts and advance are taken from row 0 of the table, not
                ' summed over the rows, and are right-aligned 100 units after the label column at
                ' x = 90.
                Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(0).Item("totaladicional"), 2), fontExameTotais, Brushes.Black, left + PosTotalDesc + 100, topExame, strTeste)
                contLinha = contLinha + 1
                topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                Relatorio.Graphics.DrawString("Total Descontos: ", fontExameTotais, Brushes.Black, left + PosTotalDesc, topExame, New StringFormat)
                Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(0).Item("totaldesconto"), 2), fontExameTotais, Brushes.Black, left + PosTotalDesc + 100, topExame, strTeste)
                contLinha = contLinha + 1
                topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                Relatorio.Graphics.DrawString("Adiantamento: ", fontExameTotais, Brushes.Black, left + PosTotalDesc, topExame, New StringFormat)
                Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(0).Item("totaladiantamento"), 2), fontExameTotais, Brushes.Black, left + PosTotalDesc + 100, topExame, strTeste)
                contLinha = contLinha + 1
                topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                Relatorio.Graphics.DrawString("A pagar (cliente): ", fontExameTotais, Brushes.Black, left + PosTotalDesc, topExame, New StringFormat)
                ' The amount due is the client total for the order minus the advance, and it goes
                ' negative when the advance is larger.
                Relatorio.Graphics.DrawString(FormatNumber(vTotalGCliente - dsPrint.Tables(0).Rows(0).Item("totaladiantamento"), 2), fontExameTotais, Brushes.Black, left + PosTotalDesc + 100, topExame, strTeste)
                contLinha = contLinha + 1

                topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExame.GetHeight(Relatorio.Graphics))

            Else
                If vQrCode Then
                    ' When vConvenioSUS is False no amounts are shown, and the QR image or barcode
                    ' is drawn right after the exam lines. The image here is shifted 50 units to
                    ' the right.
                    Dim TamanhoCodigoBarra As New Rectangle(left + 50, topExame, frmPedidos.picImagem.Width - 30, frmPedidos.picImagem.Height - 30)
                    Relatorio.Graphics.DrawImage(frmPedidos.picImagem.Image, TamanhoCodigoBarra)
                    contLinha = contLinha + 2
                Else
                    If vMostrarCB Then

                        carregaFonte("BARCOD39.TTF")
                        Relatorio.Graphics.DrawString(lblNumero.Text, fontExameCodigoBarra, Brushes.Black, left + 5, topExame, New StringFormat)


                        contLinha = contLinha + 1
                        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExame.GetHeight(Relatorio.Graphics))
                        Relatorio.Graphics.DrawString(lblNumero.Text, fontExameTotais, Brushes.Black, left + 45, topExame - 8, New StringFormat)

                        contLinha = contLinha + 1
                        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))


                    End If
                End If

                ' Three lines are skipped after the code block before the common closing section.
                contLinha = contLinha + 3
                topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))

            End If
            ' Five lines are reserved after a QR image and one line otherwise. This keeps the
            ' following separator below the drawn image, whose height is not otherwise added to
            ' contLinha.
            If vQrCode Then contLinha = contLinha + 5 Else contLinha = contLinha + 1
            topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
            Relatorio.Graphics.DrawString(StrDup(100, "-"), fontExameTotais, Brushes.Black, left, topExame, New StringFormat)
            contLinha = contLinha + 1
            topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
            If vTemMatPend Then
                Relatorio.Graphics.DrawString("(*) Materiais Pendentes.", fontExameTotais, Brushes.Black, left + 100, topExame, New StringFormat)
                contLinha = contLinha + 1
            End If
            ' The receipt block appears only when the order has a positive advance and the plan
            ' name is not "SUS". It shows the amount in figures and, through modJalnenex.Extenso,
            ' in words.
            If dsPrint.Tables(0).Rows(0).Item("totaladiantamento") > 0 And vNomeConvenio <> "SUS" Then
                topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                Relatorio.Graphics.DrawString("RECIBO", fontTotal, Brushes.Black, left, topExame, New StringFormat)
                contLinha = contLinha + 1
                topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                Relatorio.Graphics.DrawString("Recebemos a quantia de R$ " & FormatNumber(dsPrint.Tables(0).Rows(0).Item("totaladiantamento"), 2), FontExame, Brushes.Black, left, topExame, New StringFormat)
                contLinha = contLinha + 1
                topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                ' The advance is turned into text and lower-cased before it is passed to Extenso,
                ' so that function receives the formatted number as a string.
                Relatorio.Graphics.DrawString("(" & modJalnenex.Extenso(dsPrint.Tables(0).Rows(0).Item("totaladiantamento").ToString.ToLower) & ") .", fontExame, Brushes.Black, left, topExame, New StringFormat)
                ' The remainder note and its separator are added only when the client grand total
                ' is larger than the advance. For example, a client total of 150.00 with a 50.00
                ' advance prints the note, while a 150.00 advance does not.
                If vTotalGCliente > dsPrint.Tables(0).Rows(0).Item("totaladiantamento") Then
                    contLinha = contLinha + 1
                    topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                    Relatorio.Graphics.DrawString("Ficando o restante para pgto na retirada dos resultados.", FontExame, Brushes.Black, left, topExame, New StringFormat)
                    contLinha = contLinha + 1
                    topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                    Relatorio.Graphics.DrawString(StrDup(100, "-"), fontExameTotais, Brushes.Black, left, topExame, New StringFormat)
                    contLinha = contLinha + 1
                    topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))

                End If

            End If
            contLinha = contLinha + 1
            topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
            Relatorio.Graphics.DrawString("Data/Horário previsto para entrega:  ", fontExameTotais, Brushes.Black, left, topExame, New StringFormat)
            contLinha = contLinha + 1
            topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
            Relatorio.Graphics.DrawString(vDtUrgencia, fontTotal, Brushes.Black, left, topExame, New StringFormat)

            ' The footer message comes from the parameter record with idparametro 1. It is drawn
            ' two lines down only when exactly one record is found and the message is neither null
            ' nor empty.
            Dim vParametro As New clnParametros
            vParametro.Buscar("idparametro", 1)
            If vParametro.NumRegistros = 1 Then
                If Not IsDBNull(vParametro.msgrodaperecibopedido) Then
                    If vParametro.msgrodaperecibopedido <> "" Then
                        contLinha = contLinha + 2
                        topExame = CabecalhoCupom(Relatorio, "COMPROVANTE DE PEDIDO DE EXAMES") + (contLinha * fontExameTotais.GetHeight(Relatorio.Graphics))
                        Relatorio.Graphics.DrawString(vParametro.msgrodaperecibopedido, FontExame, Brushes.Black, left, topExame, New StringFormat)
                    End If
                End If
            End If
            'Rodapé
        End If
        ' The footer is drawn on every page, including pages that end after the exam lines, at the
        ' last computed vertical position.
        RodapeCupom(Relatorio, topExame)
        ' Another page is requested only when the line budget was exceeded and rows remain. For
        ' example, with 70 lines of budget and rows left over, the loop stops at 70 or 71 lines
        ' and the extra line added afterwards pushes contLinha past 70. Once the last row is drawn
        ' the cursor equals the row count, so printing stops.
        If contLinha > fontTotalQtd And registroAtual <= qtdRegistros - 1 Then
            Relatorio.HasMorePages = True
            paginaAtual += 1
        Else
            Relatorio.HasMorePages = False
        End If
        ' The fonts and pen are created again on every call, so they are disposed at the end of
        ' each page.
        fontExame.Dispose()
        fontExamePrecoAdicional.Dispose()
        fontExameTotais.Dispose()
        fontTotal.Dispose()
        fontExameCodigoBarra.Dispose()
        linha.Dispose()
    End Sub
#End Region

End Class
