' Draws the paired type 11 and type 12 results of one exam in an order onto a print page and, when
' every result is numeric, passes them to imprimeGrafico to draw a chart. resultadoGrafico walks
' the order's rows, then the laudos that match the current exam, then those laudos' properties. A
' type 11 value is drawn in the first column and does not move the line down; the following type
' 12 value, its reference text and the line advance complete the row. Each new vertical position
' is worked out as the header position plus the line count times the line height. The function
' returns the line count so the caller can continue from it.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Data
Imports System.Text
Imports System.Drawing.Drawing2D

Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports MessagingToolkit.QRCode.Codec
Imports MessagingToolkit.QRCode.Codec.Data
Imports System.Security.Cryptography
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports PdfSharp.Fonts
Imports System.Web
Imports System.ServiceModel
Imports System.Xml.Linq
Imports System.ServiceModel.Description
Imports Jalnenex.CollectionUtil
Imports Jalnenex.StringFunctions
Imports System.Net.Mail


Partial Public Class frmImpLaudos
    Inherits System.Windows.Forms.Form

    Private Function resultadoGrafico(pIdcliente As Integer, pColuna As Integer, pPosicaoDalinha As Integer,
                                      pposicaoLinhaCab As Integer, pLinhaAtual As Integer, pmargemesq As Integer, pNumPedido As Integer,
                                      vTipoLeiaute As String, pExameAtual As Integer, pIdadePacienteInt As Integer, pSexoPacienteInt As Integer,
                                      pimprimirGrafico As Boolean, Relatorio As System.Drawing.Printing.PrintPageEventArgs,
                                      Optional pidEspecie As Integer = 0) As Integer

        ' Line count returned to the caller; it is updated only when a row or the chart actually
        ' moves the line down.
        Dim vLinhaAtual1 As Integer
        vLinhaAtual1 = pLinhaAtual
        Dim vNumPontos As Integer = 0
        ' These start with one element and are grown with ReDim Preserve as numeric values arrive,
        ' so with no points each still holds a single zero.
        Dim ResultadosAxisY(0) As Double
        Dim ResultadosAxisX(0) As Double
        Dim fontdado As Font
        Dim fontobs As Font
        Dim fontbold As Font
        Dim vFonte As String = "Verdana"
        Dim vFonte2 As String = "Arial"
        fontdado = New Font(vFonte, 10)
        fontobs = New Font(vFonte, 6)
        fontbold = New Font(vFonte, 10, FontStyle.Bold)
        Dim vFormato As New StringFormat
        ' Height of one line of the 10-point font on this page's Graphics; every position is
        ' derived from it.
        Dim vAlturaLinha As Object = fontdado.GetHeight(Relatorio.Graphics)
        Dim vTexto1 As String = ""
        Dim vUnidadeExame1 As String = ""
        Dim vUnidadeExame2 As String = ""
        Dim vTextoObs As New StringBuilder

        Dim cln As New clnPedidos
        Dim dts As DataSet
        Dim pPosicaoDalinhaInicio As Integer = pPosicaoDalinha
        dts = cln.Pesquisar("idpedido", "=", CStr(pNumPedido), "System.Integer")
        For y As Integer = 0 To dts.Tables(0).Rows.Count - 1
            Dim clnExames As New clnPedidosexameslaudos
            Dim dtsExames As DataSet
            ' The query can return laudos for other exams too, so the loop below keeps only those
            ' whose idexame equals pExameAtual.
            dtsExames = clnExames.PesquisarLaudosLiberadosImpressaoHist("tbpedidosexames.idpedido", "=", CStr(dts.Tables(0).Rows(y).Item("idpedido")), "System.Integer", 99, dts.Tables(0).Rows(y).Item("idpedido"), pExameAtual)
            For t As Integer = 0 To dtsExames.Tables(0).Rows.Count - 1
                If dtsExames.Tables(0).Rows(t).Item("idexame") = pExameAtual Then
                    Dim clnPropExames As New clnExameslaudospropriedades
                    Dim dtsPropExames As DataSet
                    Dim dataDigitacao As String = ""
                    Dim vDataDigitacaoAux As DateTime
                    Dim clnPropEx As New clnExameslaudospropriedades

                    If Not IsDBNull(dtsExames.Tables(0).Rows(t).Item("datadigitacao")) Then
                        dataDigitacao = dtsExames.Tables(0).Rows(t).Item("datadigitacao")
                        vDataDigitacaoAux = dtsExames.Tables(0).Rows(t).Item("datadigitacao")
                    End If

                    dtsPropExames = clnPropEx.PesquisarG("idexamelaudo", "=", dtsExames.Tables(0).Rows(t).Item("idexamelaudo"), "System.String", vTipoLeiaute)

                    Dim AxisX As Integer = 0
                    Dim AxisY As Integer = 0
                    Dim vLinhaUsada As Boolean = False
                    For x As Integer = 0 To dtsPropExames.Tables(0).Rows.Count - 1
                        ' Only properties of tipo 11 (Y value, left column) and tipo 12 (X value,
                        ' second column) take part; all others are ignored.
                        If dtsPropExames.Tables(0).Rows(x).Item("tipo").ToString = "11" Or dtsPropExames.Tables(0).Rows(x).Item("tipo").ToString = "12" Then
                            Dim clnLaudo As New clnPedidosexameslaudosresultados
                            clnLaudo.Buscar2("idpedidoexamelaudo", dtsExames.Tables(0).Rows(t).Item("idpedidoexamelaudo"), "idexamelaudopropriedade", dtsPropExames.Tables(0).Rows(x).Item("idexamelaudopropriedade"))
                            vTexto1 = ""
                            ' With no single matching result record, vTexto1 stays empty. This
                            ' later blocks the chart, because an empty string is not numeric.
                            If clnLaudo.NumRegistros = 1 Then
                                If dtsPropExames.Tables(0).Rows(x).Item("tipodado") = 0 Then
                                    If Not IsDBNull(clnLaudo.resultadonumerico) Then
                                        Dim qtddecimal As Decimal = 2
                                        ' The decimal count is taken from the fractional digit of
                                        ' tamanho, e.g. 5.2 gives (5.2 - 5) * 10 = 2 decimals. A
                                        ' fraction of 0, or a count above 6, formats the value as
                                        ' a whole number.
                                        qtddecimal = (dtsPropExames.Tables(0).Rows(x).Item("tamanho") - Int(dtsPropExames.Tables(0).Rows(x).Item("tamanho"))) * 10
                                        If qtddecimal > 0 And qtddecimal <= 6 Then
                                            vTexto1 = FormatNumber(clnLaudo.resultadonumerico, qtddecimal)
                                        Else
                                            vTexto1 = FormatNumber(clnLaudo.resultadonumerico, 0)
                                        End If

                                    End If
                                ElseIf dtsPropExames.Tables(0).Rows(x).Item("tipodado") = 1 Then
                                    If Not IsDBNull(clnLaudo.resultadotextopequeno) Then
                                        vTexto1 = clnLaudo.resultadotextopequeno.ToString
                                    End If
                                ElseIf dtsPropExames.Tables(0).Rows(x).Item("tipodado") = 2 Then
                                    If Not IsDBNull(clnLaudo.resultadodata) Then
                                        vTexto1 = clnLaudo.resultadodata.ToString
                                    End If
                                End If
                            End If
                            Dim clnUnidade As New clnUnidades
                            If dtsPropExames.Tables(0).Rows(x).Item("tipo").ToString = "11" Then
                                clnUnidade.Buscar("idunidade", dtsPropExames.Tables(0).Rows(x).Item("idunidade").ToString)
                                If clnUnidade.NumRegistros = 1 Then
                                    vUnidadeExame1 = clnUnidade.sigla
                                End If
                                ' Once a Y value has been collected, a later numeric zero is not
                                ' drawn, and vLinhaUsada stays False so its partner can be skipped
                                ' too.
                                If Not (AxisY > 0 AndAlso IsNumeric(vTexto1) AndAlso vTexto1 = 0) Then
                                    Relatorio.Graphics.DrawString(vTexto1 & " " & vUnidadeExame1 & vTextoObs.ToString, fontobs, Brushes.Black, pColuna, pPosicaoDalinha, vFormato)
                                    vLinhaUsada = True
                                End If
                            Else
                                clnUnidade.Buscar("idunidade", dtsPropExames.Tables(0).Rows(x).Item("idunidade").ToString)
                                If clnUnidade.NumRegistros = 1 Then
                                    vUnidadeExame2 = clnUnidade.sigla
                                End If
                                ' A zero is left out only when its type 11 partner was too; otherwise
                                ' the row is printed and the line advances.
                                If vLinhaUsada OrElse Not (AxisX > 0 AndAlso IsNumeric(vTexto1) AndAlso vTexto1 = 0) Then
                                    ' Reset here so the next type 11 property starts a fresh
                                    ' pairing on the new line.
                                    vLinhaUsada = False
                                    Relatorio.Graphics.DrawString(vTexto1 & " " & vUnidadeExame2 & vTextoObs.ToString, fontobs, Brushes.Black, pColuna + 60, pPosicaoDalinha, vFormato)
                                    Dim clnValRef As New clnExameslaudospropriedadesvlref
                                    Dim vTextoVlRef As String = ""

                                    clnValRef.BuscarValorDeReferencia(dtsPropExames.Tables(0).Rows(x).Item("idexamelaudopropriedade"), pIdadePacienteInt, pSexoPacienteInt, pidEspecie)

                                    If clnValRef.NumRegistros >= 1 Then
                                        ' Both # and | act as line breaks in the reference text.
                                        ' For "a#b|c" the split gives three parts, UBound is 2,
                                        ' and with the +1 below the line count advances by 3.
                                        vTextoVlRef = clnValRef.textocomplementar.Replace("#", vbLf).Replace("|", vbLf)
                                        Dim vdado As String() = Split(vTextoVlRef, vbLf)
                                        pLinhaAtual += UBound(vdado)
                                    End If
                                    clnValRef = Nothing
                                    Relatorio.Graphics.DrawString(vTextoVlRef, fontobs, Brushes.Black, pColuna + 140, pPosicaoDalinha, vFormato)
                                    pLinhaAtual += 1
                                    ' The position is recomputed from the header, not incremented,
                                    ' so extra reference lines added above are included.
                                    pPosicaoDalinha = pposicaoLinhaCab + (pLinhaAtual * vAlturaLinha)
                                    vLinhaAtual1 = pLinhaAtual
                                End If
                            End If
                            clnUnidade = Nothing

                            If pimprimirGrafico Then
                                ' The flag can only go from True to False: one non-numeric or
                                ' empty result anywhere cancels the chart.
                                pimprimirGrafico = IsNumeric(vTexto1)
                            End If
                            ' Numeric texts are stored into the Double arrays by implicit
                            ' conversion. vNumPontos counts values from both axes together.
                            If IsNumeric(vTexto1) Then
                                If dtsPropExames.Tables(0).Rows(x).Item("tipo").ToString = "12" Then
                                    AxisX += 1
                                    ReDim Preserve ResultadosAxisX(AxisX - 1)
                                    ResultadosAxisX(AxisX - 1) = vTexto1
                                Else
                                    AxisY += 1
                                    ReDim Preserve ResultadosAxisY(AxisY - 1)
                                    ResultadosAxisY(AxisY - 1) = vTexto1
                                End If
                                vNumPontos += 1
                            End If
                        End If
                    Next
                End If
            Next
        Next

        If pimprimirGrafico Then
            ' The units passed are whichever sigla was found last for each axis.
            Dim novaLinha As Integer = imprimeGrafico(vNumPontos, pPosicaoDalinha, pmargemesq, pPosicaoDalinhaInicio, "Resultado", vUnidadeExame1, vUnidadeExame2, ResultadosAxisY, ResultadosAxisX, Relatorio)
            ' Five extra lines are reserved only when imprimeGrafico returns a position different
            ' from the current one.
            If Not (novaLinha = pPosicaoDalinha) Then
                pLinhaAtual += 5
                pPosicaoDalinha = pposicaoLinhaCab + (pLinhaAtual * vAlturaLinha)
                vLinhaAtual1 = pLinhaAtual
            End If
        End If
        ' The fonts and StringFormat were created in this call, so they are released before
        ' returning.
        vFormato.Dispose()
        fontdado.Dispose()
        fontobs.Dispose()
        fontbold.Dispose()
        Return vLinhaAtual1
    End Function

    ''' <summary>
    ''' Keeps the form-level vSolicitaImpressora in step with the checkbox whenever it changes.
    ''' </summary>
    Private Sub chkSolicitaImpressora_CheckedChanged(sender As Object, e As EventArgs) Handles chkSolicitaImpressora.CheckedChanged
        vSolicitaImpressora = Me.chkSolicitaImpressora.Checked
    End Sub

End Class
