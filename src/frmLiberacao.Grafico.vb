' Prints one lab exam's results as text rows on a print page and, when enough numeric values
' exist, draws them as a line chart on the form's Chart1 control. resultadoGrafico and
' resultadoGraficoold look up the order, its released reports for the current exam and each
' report's properties of tipo 11 and 12. For each property they fetch the stored result, format it
' by data type, draw it with its unit and collect numeric values into two arrays that are passed
' to imprimeGrafico. Rows share one placement rule: a row's y is the header position plus the line
' count times the height of the 10-point font. The returned line count tells the caller where to
' continue. imprimeGrafico signals whether it drew by returning its position unchanged or one
' higher, and the callers then reserve five extra lines for the chart.
Partial Public Class frmLiberacao
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws the chart only when more than one value was collected. The return value is the
    ''' incoming row position, or that position plus one after drawing, so a caller can compare it
    ''' with what it passed to learn whether a chart was printed. The chart's top edge comes from
    ''' plinhaGrafico, not from pposicaoDaLinha.
    ''' </summary>
    Private Function imprimeGrafico(ByVal pqtdHistorico As Integer, ByVal pposicaoDaLinha As Integer, ByVal pmargemEsq As Integer, ByVal plinhaGrafico As Integer, ByVal pLegenda As String, ByVal pTituloY As String, ByVal pTituloX As String, ByVal pDadosX As Array, ByVal pDadosY As Array, ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs) As Integer

        Dim vposicaoDaLinha As Integer = pposicaoDaLinha


        ' A count of 0 or 1 prints nothing and returns the position untouched, because a single
        ' point gives no line.
        If pqtdHistorico > 1 Then

            Dim fonte As New Font("Arial", 10)
            ' Chart area on the page: 180 units right of the left margin, top at plinhaGrafico,
            ' 480 wide and 160 tall, in the page's Graphics units.
            Dim vRetangulo As New Rectangle(pmargemEsq + 180, plinhaGrafico, 480, 160)

            ' Series(0) and ChartAreas(0) must already exist on Chart1, since they are indexed
            ' directly. Every call reconfigures them, so settings left from an earlier exam are
            ' overwritten before printing.
            With Chart1

                'arrumando titulos
                .Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                ' X values are typed as dates, and the axis labels below use month-year form.
                .Series(0).XValueType = DataVisualization.Charting.ChartValueType.Date
                .Series(0).LegendText = "Histórico"

                .ChartAreas(0).Area3DStyle.LightStyle = DataVisualization.Charting.LightStyle.Realistic

                ' Titles get a leading space, so even an empty unit passed in yields a non-empty
                ' title string.
                .ChartAreas(0).AxisY.Title = " " & pTituloY
                .ChartAreas(0).AxisY.TitleFont = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
                .ChartAreas(0).AxisY.TitleForeColor = Color.Blue

                .ChartAreas(0).AxisX.Title = " " & pTituloX
                .ChartAreas(0).AxisX.TitleFont = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
                .ChartAreas(0).AxisX.LabelStyle.Format = "MM-yyyy"
                .ChartAreas(0).AxisX.TitleForeColor = Color.Blue


                .Palette = DataVisualization.Charting.ChartColorPalette.Chocolate

                ''preenchendo
                .Series(0).Points.DataBindXY(pDadosX, pDadosY)

                ' Each point shows its value as a label. The DataBindXY call just above pairs
                ' pDadosX and pDadosY element by element.
                .Series(0).IsValueShownAsLabel = True
                .ChartAreas(0).Area3DStyle.Enable3D = False

                ' Renders the chart straight into the page's Graphics inside vRetangulo, so it
                ' appears on the printed page and not on screen.
                .Printing.PrintPaint(Relatorio.Graphics, vRetangulo)

                ' The position grows by one only as a drawn flag for the caller; no text row is
                ' printed here.
                vposicaoDaLinha += 1

            End With
        End If


        Return vposicaoDaLinha

    End Function


    Private Sub frmLiberacao_MaximumSizeChanged(sender As Object, e As EventArgs) Handles Me.MaximumSizeChanged

    End Sub

    ''tipoLeiaute - 0= Sem historico
    ''tipoLeiaute - 1= Com historico
    ''tipoLeiaute - 2= 1 tabela para os pacientes; não imprime maisd e um pedido

    Private Function resultadoGrafico(ByVal pIdcliente As Integer, ByVal pColuna As Integer, ByVal pPosicaoDalinha As Integer, ByVal pposicaoLinhaCab As Integer, ByVal pLinhaAtual As Integer, ByVal pmargemesq As Integer, ByVal pNumPedido As Integer, ByVal vTipoLeiaute As String, ByVal pExameAtual As Integer, ByVal pIdadePacienteInt As Integer, ByVal pSexoPacienteInt As Integer, ByVal pimprimirGrafico As Boolean, ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, Optional ByVal pidEspecie As Integer = 0) As Integer


        ' Line index returned to the caller. It changes only when a row is finished or when space
        ' is reserved for the chart.
        Dim vLinhaAtual As Integer = pLinhaAtual

        Dim vColeta As Boolean

        Dim vcontLinha As Integer

        Dim vqtd4 = 0
        ' Both arrays start with one element of 0, so they are never empty. ReDim Preserve below
        ' resizes them to the number of numeric values seen.
        Dim vArr4() As Double = New Double(0) {}

        Dim vqtd5 = 0
        Dim vArr5() As Double = New Double(0) {}

        Dim vObservacao As String

        'QUADRO Observacao 

        Dim fnt, fait, fntMiudo As Font
        Dim vCorFunda As System.Drawing.Color
        Dim forcolor As System.Drawing.Color


        Dim vfont1 As String
        Dim vfont2 As String

        vfont1 = "Verdana"
        vfont2 = "Arial"


        fnt = New Font(vfont1, 10)
        fntMiudo = New Font(vfont1, 6)
        fait = New Font(vfont1, 10, FontStyle.Bold)
        ' Row height in page units of the 10-point font. Every row position below is
        ' pposicaoLinhaCab plus a line count times this height.
        Dim quadroAltura = fnt.GetHeight(Relatorio.Graphics)

        Dim vValor As String
        Dim v1, v2, v3, vvalorReferencia, vObsPedido As String

        vValor = ""
        v1 = ""
        v2 = ""
        v3 = ""
        vvalorReferencia = ""
        vObservacao = ""
        vObsPedido = ""

        Dim vObservacaoResultado As New Text.StringBuilder



        Dim cPedido As New clnPedidos

        Dim dPedido As DataSet


        Dim vposicaoDaLinhaAnterior As Integer


        ' Saved before any row moves the position, so the chart's top lines up with the first
        ' result row.
        vposicaoDaLinhaAnterior = pPosicaoDalinha
        ' Loads the order by its id. Every returned row is processed, although the outputs of all
        ' rows share the same counters and arrays.
        dPedido = cPedido.Pesquisar("idpedido", "=", pNumPedido, "System.Integer")

        For vposPedido As Integer = 0 To dPedido.Tables(0).Rows.Count - 1

            'pesquisando pedidos do histórico 

            Dim cPedidoHistoricoExames As New clnPedidosexameslaudos
            Dim dPedidoExamesHistorico As DataSet
            ' Released reports of this order for the current exam. The rows are still filtered by
            ' idexame just below.
            dPedidoExamesHistorico = cPedidoHistoricoExames.PesquisarLaudosLiberadosImpressaoHist("tbpedidosexames.idpedido", "=", dPedido.Tables(0).Rows(vposPedido)("idpedido"), "System.Integer", 99, dPedido.Tables(0).Rows(vposPedido)("idpedido"), pExameAtual)

            For vpos As Integer = 0 To dPedidoExamesHistorico.Tables(0).Rows.Count - 1

                ' Rows for other exams are skipped, so only the current exam's reports produce
                ' output.
                If dPedidoExamesHistorico.Tables(0).Rows(vpos)("idexame") = pExameAtual Then


                    'criando objeto
                    Dim cPedidoExamesLaudosPropriedades As New clnExameslaudospropriedades
                    Dim dPedidoExamesLaudosPropriedades As DataSet
                    Dim vDataDigitacaoHist As String = ""
                    Dim vDataDigitacao As Date
                    Dim classeEL As New clnExameslaudospropriedades

                    ' The typing date is read only when it is not null; otherwise both variables
                    ' keep their defaults.
                    If Not IsDBNull(dPedidoExamesHistorico.Tables(0).Rows(vpos)("datadigitacao")) Then
                        vDataDigitacaoHist = dPedidoExamesHistorico.Tables(0).Rows(vpos)("datadigitacao")
                        vDataDigitacao = dPedidoExamesHistorico.Tables(0).Rows(vpos)("datadigitacao")
                    End If

                    ' Properties of the report's template, filtered by the layout type passed in.
                    dPedidoExamesLaudosPropriedades = classeEL.PesquisarG("idexamelaudo", "=", dPedidoExamesHistorico.Tables(0).Rows(vpos)("idexamelaudo"), "System.String", vTipoLeiaute)

                    ' vqtdAbaxo counts numeric tipo 12 values and vqtdAcima counts numeric tipo 11
                    ' values, and both restart at zero for each report. vLinhaUsada records that a
                    ' tipo 11 value was drawn on the current row and that no tipo 12 row has
                    ' closed it yet.
                    Dim vqtdAbaxo As Integer = 0
                    Dim vqtdAcima As Integer = 0
                    Dim vLinhaUsada As Boolean = False
                    ''itens referente ao laudo
                    For vpos1 As Integer = 0 To dPedidoExamesLaudosPropriedades.Tables(0).Rows.Count - 1

                        'pesquisa resultado 

                        If dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipo").ToString = "11" Or dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipo").ToString = "12" Then

                            Dim cResultado As New clnPedidosexameslaudosresultados

                            ' Finds the stored result for this report and property; only a single
                            ' match is read below.
                            cResultado.Buscar2("idpedidoexamelaudo", dPedidoExamesHistorico.Tables(0).Rows(vpos)("idpedidoexamelaudo"), "idexamelaudopropriedade", dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("idexamelaudopropriedade"))
                            ' Reset here, so a property with no result prints as empty and counts
                            ' as non-numeric for the chart.
                            vValor = ""

                            If cResultado.NumRegistros = 1 Then

                                If dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipodado") = 0 Then 'se for numerico
                                    If Not IsDBNull(cResultado.resultadonumerico) Then
                                        Dim vDecimal As Decimal = 2

                                        ' Decimal places come from the first digit after the point
                                        ' in tamanho. For example, a tamanho of 10.3 gives (10.3 -
                                        ' 10) * 10 = 3, so the value prints with 3 decimals, while
                                        ' 0 or anything above 6 prints none.
                                        vDecimal = (dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tamanho") - (Int(dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tamanho")))) * 10

                                        If vDecimal > 0 And vDecimal <= 6 Then
                                            vValor = FormatNumber(cResultado.resultadonumerico, vDecimal)
                                        Else
                                            vValor = FormatNumber(cResultado.resultadonumerico, 0)
                                        End If


                                    End If


                                ElseIf dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipodado") = 1 Then 'se for alfa


                                    If Not IsDBNull(cResultado.resultadotextopequeno) Then
                                        vValor = cResultado.resultadotextopequeno.ToString
                                    End If

                                ElseIf dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipodado") = 2 Then 'se for data
                                    If Not IsDBNull(cResultado.resultadodata) Then
                                        vValor = cResultado.resultadodata.ToString
                                    End If

                                End If

                            End If


                            '''''''''''buscando unidades
                            Dim cUnidades As New clnUnidades
                            ''buscando reultado
                            If dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipo").ToString = "11" Then

                                ' v1 keeps the last unit abbreviation found, even across rows, and
                                ' later becomes the chart's Y-axis title.
                                cUnidades.Buscar("idunidade", (dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("idunidade").ToString))
                                If cUnidades.NumRegistros = 1 Then v1 = cUnidades.sigla

                                ' A numeric zero is left off once a tipo 12 value has been
                                ' collected in this report. Otherwise the value is drawn in the
                                ' left column of the current row, without moving to a new row.
                                If vqtdAbaxo > 0 AndAlso IsNumeric(vValor) AndAlso CDbl(vValor) = 0 Then
                                Else
                                    Relatorio.Graphics.DrawString(vValor & " " & v1 & vObservacaoResultado.ToString, fntMiudo, Brushes.Black, pColuna, pPosicaoDalinha)
                                    ' Marks the row as holding a tipo 11 value, which keeps a
                                    ' following zero tipo 12 value from being skipped.
                                    vLinhaUsada = True

                                End If

                            Else

                                cUnidades.Buscar("idunidade", (dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("idunidade").ToString))
                                ' v2 keeps the last unit abbreviation found and becomes the
                                ' chart's X-axis title.
                                If cUnidades.NumRegistros = 1 Then v2 = cUnidades.sigla

                                ' A zero in a tipo 12 row whose tipo 11 partner was left out is not
                                ' drawn once at least one tipo 11 value has been collected in this
                                ' laudo. In that case the row does not advance either.
                                If Not vLinhaUsada AndAlso vqtdAcima > 0 AndAlso IsNumeric(vValor) AndAlso CDbl(vValor) = 0 Then

                                Else
                                    ' The flag is cleared because this tipo 12 row finishes the
                                    ' current line below.
                                    vLinhaUsada = False
                                    ' The tipo 12 value is drawn 60 units right of the tipo 11
                                    ' column, on the same row.
                                    Relatorio.Graphics.DrawString(vValor & " " & v2 & vObservacaoResultado.ToString, fntMiudo, Brushes.Black, pColuna + 60, pPosicaoDalinha)

                                    ''Valor Referencia 
                                    Dim cExames As New clnExameslaudospropriedadesvlref
                                    vvalorReferencia = ""
                                    ' Reference is matched on property, patient age, sex and
                                    ' species. Each '#' in the text becomes a line break, so one
                                    ' reference can print over several lines while the row counter
                                    ' still advances by one.
                                    cExames.BuscarValorDeReferencia(dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("idexamelaudopropriedade"), pIdadePacienteInt, pSexoPacienteInt, pidEspecie)
                                    If cExames.NumRegistros >= 1 Then
                                        vvalorReferencia = cExames.textocomplementar.Replace("#", vbLf)
                                    End If
                                    cExames = Nothing

                                    ' Reference text is drawn 140 units right of the column, and
                                    ' it is empty when no record was found.
                                    Relatorio.Graphics.DrawString(vvalorReferencia, fntMiudo, Brushes.Black, pColuna + 140, pPosicaoDalinha)

                                    'próxima linha
                                    pLinhaAtual = pLinhaAtual + 1
                                    pPosicaoDalinha = pposicaoLinhaCab + (pLinhaAtual * quadroAltura)
                                    vLinhaAtual = pLinhaAtual


                                End If

                            End If
                            cUnidades = Nothing


                            ''Criando GRAFICO

                            If pimprimirGrafico Then

                                ' Once any tipo 11 or 12 value is not numeric, including an empty
                                ' one, the chart is switched off for the rest of the call and
                                ' cannot be turned back on.
                                pimprimirGrafico = IsNumeric(vValor)
                            End If

                            If IsNumeric(vValor) Then

                                ' Tipo 12 values fill vArr5 and tipo 11 values fill vArr4. Each
                                ' ReDim Preserve grows the array to the current count, so the
                                ' first value overwrites the initial 0.
                                If dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipo").ToString = "12" Then

                                    vqtdAbaxo += 1

                                    ReDim Preserve vArr5(vqtdAbaxo - 1)
                                    vArr5(vqtdAbaxo - 1) = CDbl(vValor)

                                Else

                                    vqtdAcima += 1

                                    ReDim Preserve vArr4(vqtdAcima - 1)
                                    vArr4(vqtdAcima - 1) = CDbl(vValor)

                                End If

                                ' Counts numeric values of both tipos, and imprimeGrafico needs
                                ' more than one to draw.
                                vcontLinha += 1

                            End If

                        End If

                    Next

                End If

            Next

        Next

        ''GRAFICO
        If pimprimirGrafico = True Then


            ' The chart takes the saved starting position as its top, v1 and v2 as its Y and X
            ' titles, vArr4 as X data and vArr5 as Y data. A return equal to the current position
            ' means nothing was drawn; any other return reserves five more lines below the
            ' results.
            If imprimeGrafico(vcontLinha, pPosicaoDalinha, pmargemesq, vposicaoDaLinhaAnterior, "Resultado", v1, v2, vArr4, vArr5, Relatorio) = pPosicaoDalinha Then
            Else

                pLinhaAtual = pLinhaAtual + 5
                pPosicaoDalinha = pposicaoLinhaCab + (pLinhaAtual * quadroAltura)
                vLinhaAtual = pLinhaAtual

            End If
        End If

        ' The three fonts are created on every call and released here, after all drawing is done.
        fnt.Dispose()
        fntMiudo.Dispose()
        fait.Dispose()
        ' Returns a line index, not a page position; the caller derives the next position from it.
        Return vLinhaAtual

    End Function
 




    'tipoLeiaute - 0= Sem historico
    'tipoLeiaute - 1= Com historico
    'tipoLeiaute - 2= 1 tabela para os pacientes; não imprime maisd e um pedido
    Private Function resultadoGraficoold(ByVal pIdcliente As Integer, ByVal pColuna As Integer, ByVal pPosicaoDalinha As Integer, ByVal pposicaoLinhaCab As Integer, ByVal pLinhaAtual As Integer, ByVal pmargemesq As Integer, ByVal pNumPedido As Integer, ByVal vTipoLeiaute As String, ByVal pExameAtual As Integer, ByVal pIdadePacienteInt As Integer, ByVal pSexoPacienteInt As Integer, ByVal pimprimirGrafico As Boolean, ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs) As Integer


        ' Same lookup chain as resultadoGrafico, but with four differences. Each tipo 11 or 12
        ' property starts a new line before it is drawn, the tipo 12 value is drawn 15 units above
        ' that line, no reference value is printed and the species filter is absent.
        Dim vLinhaAtual As Integer = pLinhaAtual

        Dim vColeta As Boolean

        Dim vcontLinha As Integer

        ' Both arrays start with a single 0 element, and ReDim Preserve below resizes them to the
        ' count of numeric values.
        Dim vArr4() As Double = New Double(0) {}

        Dim vArr5() As Double = New Double(0) {}

        Dim vObservacao As String

        'QUADRO Observacao 

        Dim fnt, fait, fntMiudo As Font
        Dim vCorFunda As System.Drawing.Color
        Dim forcolor As System.Drawing.Color

        Dim vfont1 As String
        Dim vfont2 As String

        vfont1 = "Verdana"
        vfont2 = "Arial"


        fnt = New Font(vfont1, 10)
        fntMiudo = New Font(vfont1, 6)
        fait = New Font(vfont1, 10, FontStyle.Bold)
        ' Row height of the 10-point font, used as pposicaoLinhaCab plus a line count times this
        ' height.
        Dim quadroAltura = fnt.GetHeight(Relatorio.Graphics)

        Dim vValor As String
        Dim v1, v2, v3, vvalorReferencia, vObsPedido As String

        vValor = ""
        v1 = ""
        v2 = ""
        v3 = ""
        vvalorReferencia = ""
        vObservacao = ""
        vObsPedido = ""

        Dim vObservacaoResultado As New Text.StringBuilder



        Dim cPedido As New clnPedidos

        Dim dPedido As DataSet


        Dim vposicaoDaLinhaAnterior As Integer

        ' Kept as the chart's top edge before any row moves the position.
        vposicaoDaLinhaAnterior = pPosicaoDalinha
        dPedido = cPedido.Pesquisar("idpedido", "=", pNumPedido, "System.Integer")

        For vposPedido As Integer = 0 To dPedido.Tables(0).Rows.Count - 1

            'pesquisando pedidos do histórico 

            Dim cPedidoHistoricoExames As New clnPedidosexameslaudos
            Dim dPedidoExamesHistorico As DataSet
            dPedidoExamesHistorico = cPedidoHistoricoExames.PesquisarLaudosLiberadosImpressaoHist("tbpedidosexames.idpedido", "=", dPedido.Tables(0).Rows(vposPedido)("idpedido"), "System.Integer", 99, dPedido.Tables(0).Rows(vposPedido)("idpedido"), pExameAtual)

            For vpos As Integer = 0 To dPedidoExamesHistorico.Tables(0).Rows.Count - 1

                ' Reports of other exams are skipped.
                If dPedidoExamesHistorico.Tables(0).Rows(vpos)("idexame") = pExameAtual Then


                    'criando objeto
                    Dim cPedidoExamesLaudosPropriedades As New clnExameslaudospropriedades
                    Dim dPedidoExamesLaudosPropriedades As DataSet
                    Dim vDataDigitacaoHist As String = ""
                    Dim vDataDigitacao As Date
                    Dim classeEL As New clnExameslaudospropriedades

                    If Not IsDBNull(dPedidoExamesHistorico.Tables(0).Rows(vpos)("datadigitacao")) Then
                        vDataDigitacaoHist = dPedidoExamesHistorico.Tables(0).Rows(vpos)("datadigitacao")
                        vDataDigitacao = dPedidoExamesHistorico.Tables(0).Rows(vpos)("datadigitacao")
                    End If

                    dPedidoExamesLaudosPropriedades = classeEL.PesquisarG("idexamelaudo", "=", dPedidoExamesHistorico.Tables(0).Rows(vpos)("idexamelaudo"), "System.String", vTipoLeiaute)

                    ' Per-report counts of numeric tipo 11 values (vqtd4) and other values
                    ' (vqtd5). They control the zero skipping below.
                    Dim vqtd4 As Integer = 0
                    Dim vqtd5 As Integer = 0

                    ''itens referente ao laudo
                    For vpos1 As Integer = 0 To dPedidoExamesLaudosPropriedades.Tables(0).Rows.Count - 1

                        'pesquisa resultado 

                        If dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipo").ToString = "11" Or dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipo").ToString = "12" Then

                            ' Advances before drawing, so the first property lands one line below
                            ' the starting line and each property gets its own line.
                            pLinhaAtual += 1
                            pPosicaoDalinha = pposicaoLinhaCab + (pLinhaAtual * quadroAltura)
                            vLinhaAtual = pLinhaAtual

                            Dim cResultado As New clnPedidosexameslaudosresultados

                            cResultado.Buscar2("idpedidoexamelaudo", dPedidoExamesHistorico.Tables(0).Rows(vpos)("idpedidoexamelaudo"), "idexamelaudopropriedade", dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("idexamelaudopropriedade"))
                            vValor = ""

                            If cResultado.NumRegistros = 1 Then

                                If dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipodado") = 0 Then 'se for numerico
                                    If Not IsDBNull(cResultado.resultadonumerico) Then
                                        Dim vDecimal As Decimal = 2

                                        ' Decimals come from the digit after the point in tamanho;
                                        ' for example, 5.2 gives 2 decimals, and 0 or above 6
                                        ' gives none.
                                        vDecimal = (dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tamanho") - (Int(dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tamanho")))) * 10

                                        If vDecimal > 0 And vDecimal <= 6 Then
                                            vValor = FormatNumber(cResultado.resultadonumerico, vDecimal)
                                        Else
                                            vValor = FormatNumber(cResultado.resultadonumerico, 0)
                                        End If


                                    End If


                                ElseIf dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipodado") = 1 Then 'se for alfa


                                    If Not IsDBNull(cResultado.resultadotextopequeno) Then
                                        vValor = cResultado.resultadotextopequeno.ToString
                                    End If

                                ElseIf dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipodado") = 2 Then 'se for data
                                    If Not IsDBNull(cResultado.resultadodata) Then
                                        vValor = cResultado.resultadodata.ToString
                                    End If

                                End If

                            End If


                            '''''''''''buscando unidades
                            Dim cUnidades As New clnUnidades
                            ''buscando reultado
                            If dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipo").ToString = "11" Then

                                cUnidades.Buscar("idunidade", (dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("idunidade").ToString))
                                If cUnidades.NumRegistros = 1 Then v1 = cUnidades.sigla

                                ' A zero tipo 11 value is skipped once an earlier numeric tipo 11
                                ' value was seen in this report.
                                If vqtd4 > 0 AndAlso IsNumeric(vValor) AndAlso CDbl(vValor) = 0 Then
                                Else
                                    Relatorio.Graphics.DrawString(vValor & " " & v1 & vObservacaoResultado.ToString, fntMiudo, Brushes.Black, pColuna, pPosicaoDalinha, New StringFormat())

                                End If

                            Else

                                cUnidades.Buscar("idunidade", (dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("idunidade").ToString))
                                If cUnidades.NumRegistros = 1 Then v2 = cUnidades.sigla

                                ' A zero tipo 12 value is skipped once an earlier numeric tipo 12
                                ' value was seen in this report.
                                If vqtd5 > 0 AndAlso IsNumeric(vValor) AndAlso CDbl(vValor) = 0 Then

                                Else
                                    ' Drawn 15 page units above the current line, toward the row
                                    ' of the preceding property, because every property has
                                    ' already moved down one line.
                                    Relatorio.Graphics.DrawString(vValor & " " & v2 & vObservacaoResultado.ToString, fntMiudo, Brushes.Black, pColuna + 60, pPosicaoDalinha - 15, New StringFormat())

                                End If

                            End If
                            cUnidades = Nothing


                            ''Criando GRAFICO

                            If pimprimirGrafico Then

                                ' Any non-numeric value, including an empty one, disables the
                                ' chart for the rest of the call.
                                pimprimirGrafico = IsNumeric(vValor)
                            End If

                            If IsNumeric(vValor) Then

                                ' Here tipo 11 goes to vArr4 and every other tipo goes to vArr5.
                                If dPedidoExamesLaudosPropriedades.Tables(0).Rows(vpos1)("tipo").ToString = "11" Then

                                    vqtd4 += 1

                                    ReDim Preserve vArr4(vqtd4 - 1)
                                    vArr4(vqtd4 - 1) = CDbl(vValor)

                                Else

                                    vqtd5 += 1

                                    ReDim Preserve vArr5(vqtd5 - 1)
                                    vArr5(vqtd5 - 1) = CDbl(vValor)

                                End If

                                vcontLinha += 1

                            End If

                        End If

                    Next

                End If

            Next

        Next

        ''GRAFICO
        If pimprimirGrafico = True Then


            ' The arrays are passed in the opposite order from resultadoGrafico, so vArr5 becomes
            ' the X data and vArr4 the Y data. A changed return reserves five lines.
            If imprimeGrafico(vcontLinha, pPosicaoDalinha, pmargemesq, vposicaoDaLinhaAnterior, "Resultado", v1, v2, vArr5, vArr4, Relatorio) = pPosicaoDalinha Then
            Else

                pLinhaAtual = pLinhaAtual + 5
                pPosicaoDalinha = pposicaoLinhaCab + (pLinhaAtual * quadroAltura)
                vLinhaAtual = pLinhaAtual

            End If
        End If

        ' Returns the line index reached, which includes the five chart lines when the chart was
        ' drawn.
        Return vLinhaAtual

    End Function


End Class
