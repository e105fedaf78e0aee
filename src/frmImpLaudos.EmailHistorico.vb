' Builds and sends result e-mails and draws one exam's result history onto a printed report page
' for the laudos form. enviaEmail reads the SMTP settings from parameter record 1. It then fills
' the form's reused Mailmsg with the client's address, an HTML body and up to three file
' attachments, sends the message and logs it. historicoResultados walks every order of a client
' and collects the released results of one exam, reserving or giving back print lines as it goes.
' It prints them as wrapped text or, when the caller asks for a chart and every result is numeric,
' in small type beside a line chart. imprimeGrafico fills the form's Chart1 with the collected
' points and paints it into the page's Graphics, and its return value tells historicoResultados
' whether a chart was drawn.
Imports MySql.Data.MySqlClient
Imports System.Math
Imports System.Text
Imports System.Drawing.Printing

Imports BarcodeLib

Imports System.Net
Imports System.Net.Mail
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmImpLaudos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only after the SMTP send goes through. A missing server or sender address, or a
    ''' failed send, shows a message box and returns False. An empty path argument is skipped, so
    ''' callers may pass one, two or three files.
    ''' </summary>
    Private Function enviaEmail(ByVal pAnexo1 As String, ByVal pAnexo2 As String, ByVal pAnexo3 As String) As Boolean
        Dim vRetorno As Boolean
        Dim vCorpo As New StringBuilder
        Dim vServidor, vEmail, vSenha, vPorta As String
        Dim objParametros As New clnParametros
        Dim vUsarSSL As Boolean = True

        ' All mail settings come from the parameter row whose idparametro is 1. The server,
        ' sender, password, port and SSL flag are all read before any check is made.
        objParametros.Buscar("idparametro", 1)
        vServidor = objParametros.smtpserver
        vEmail = objParametros.email
        vSenha = objParametros.senhaemail
        vPorta = objParametros.portasmtp
        vUsarSSL = objParametros.usarssl

        vCorpo.Append("")

        ' A blank server name, or one still holding the placeholder host, is refused before any
        ' connection is tried, and the user is sent to the system parameters screen.
        If vServidor = "" Or vServidor = "smtp.seuservidor.com" Then
            MsgBox("Não foi informado o nome do servidor SMTP ...!!!" & vbCr & "Faça a configuração em Parâmetros do Sistema", MsgBoxStyle.Information, "Envia Email")
            vRetorno = False
        Else
            If vEmail.Trim() = "" Then
                MsgBox("Não existe Email cadastrado para a empresa." & vbCr & "Solicite ao administrador do sistema que informe-o na tela de Parâmetros do Sistema", MsgBoxStyle.Information, "Envia Email")
                vRetorno = False
            Else
                Mailmsg.From = New MailAddress(vEmail.Trim())
                ' The principal address falls back to the sender's own address when the parameter
                ' is DBNull. It is used below only as a possible copy recipient.
                Dim vEmailPrincipal As String = CStr(IIf(Not IsDBNull(objParametros.emailprincipal), objParametros.emailprincipal, vEmail.Trim()))

                ' Mailmsg is a member of the form that is reused on every send, so recipients,
                ' copies and attachments are reset here instead of piling up from the previous
                ' message.
                Mailmsg.To.Clear()
                Mailmsg.CC.Clear()
                Mailmsg.Attachments.Clear()

                ' The recipient is whatever address the form shows in lblemail, and it is also
                ' kept in vEmailCliente. MailAddress requires it to be non-blank and well formed.
                vEmailCliente = lblemail.Text
                Mailmsg.To.Add(New MailAddress(vEmailCliente.Trim()))

                Dim objSmtp As New SmtpClient(vServidor)
                objSmtp.EnableSsl = True

                ' When the server name contains the mailhost.example domain after its first
                ' character, SSL is switched off. The principal address is then copied in only if
                ' it lies outside that domain and passes validEmail.
                If InStr(vServidor, "mailhost.example") > 1 Then
                    objSmtp.EnableSsl = False
                    If InStr(vEmailPrincipal, "mailhost.example") = 0 Then
                        If validEmail(vEmailPrincipal) Then
                            Mailmsg.CC.Add(New MailAddress(vEmailPrincipal))
                        End If
                    End If
                End If

                If InStr(vServidor, "gmail.com") > 1 Then
                    objSmtp.EnableSsl = True
                End If

                ' The stored usarssl flag is assigned last, so it is the SSL setting the send
                ' actually uses, whatever the host checks above chose.
                objSmtp.EnableSsl = vUsarSSL
                objSmtp.Host = vServidor
                ' The port is stored as text, so it must hold digits for CInt to succeed.
                objSmtp.Port = CInt(vPorta)
                ' The sender address doubles as the SMTP login name.
                objSmtp.Credentials = New NetworkCredential(vEmail, vSenha)

                Mailmsg.IsBodyHtml = True

                ' vAssunto is a form member, and the log entry after a successful send reuses it.
                vAssunto = "Resultado de Exame - "
                Mailmsg.Subject = vAssunto & " " & vNomeRazao

                vCorpo.Append("Prezado(a) " & FirstName(lblidcliente.Text) & ", <br><br>")
                ' The order number is zero-padded to five digits, so order 42 reads 00042, while
                ' 123456 stays unchanged.
                vCorpo.Append("Segue anexo resultado(s) de exame(s) conforme Pedido Nº <b>" & CInt(lblidpedido.Text).ToString("D5") & " </b> enviado conforme solicitação.<br><br>")
                vCorpo.Append("Colocamo-nos à sua disposição para quaisquer esclarecimentos.<br><br>")
                vCorpo.Append("Cordialmente,<br><br>")
                vCorpo.Append(vNomeRazao & "<br><br><br>")
                vCorpo.Append("<b>IMPORTANTE:</b> SOMENTE SEU MÉDICO PODE INTERPRETAR CORRETAMENTE SEUS RESULTADOS, MESMO SE ESTIVEREM DENTRO DOS LIMITES NORMAIS<br><br><br><br>")
                vCorpo.Append("<FONT SIZE="" 2"" COLOR=""#000099"">(by) Jalnenex - Sistema para Laboratórios de Análises Clínicas - Versão:  <b>" & vVersao & " </b></FONT><br>")
                vCorpo.Append("<br>Este e-mail é automático.<br><br><br><br><br>")

                Mailmsg.Body = vCorpo.ToString()

                ' Attachments are opened inside the Try, so a missing or locked file is reported
                ' through the same message as a failed send.
                Try
                    If pAnexo1 <> "" Then Mailmsg.Attachments.Add(New Attachment(pAnexo1))
                    If pAnexo2 <> "" Then Mailmsg.Attachments.Add(New Attachment(pAnexo2))
                    If pAnexo3 <> "" Then Mailmsg.Attachments.Add(New Attachment(pAnexo3))

                    objSmtp.Send(Mailmsg)
                    ' Disposing each attachment releases the file stream opened on its path, and
                    ' clearing the list keeps those files out of the next message built on
                    ' Mailmsg.
                    For Each vAnexo As Attachment In Mailmsg.Attachments
                        vAnexo.Dispose()
                    Next
                    Mailmsg.Attachments.Clear()
                    objSmtp.Dispose()

                    MsgBox("E-mail enviado com sucesso!", MsgBoxStyle.Information, Text)

                    ' The log entry is written only after a successful send and is keyed to the
                    ' order number shown on the form.
                    gravaLog(vUsuario, vOperador, Me.Name, Text, 6, "Envio de e-mail " & vAssunto, CInt(lblidpedido.Text), vdadosoriginais, vdadosatuais, "tbpedidos", varCodUsuario)

                    vRetorno = True
                Catch ex As Exception
                    ' The same cleanup runs on failure, so the attachment files and the SMTP
                    ' client are released before the error text is shown.
                    For Each vAnexo As Attachment In Mailmsg.Attachments
                        vAnexo.Dispose()
                    Next
                    Mailmsg.Attachments.Clear()
                    objSmtp.Dispose()
                    MsgBox("Não foi possível enviar o e-mail" & vbCr & ex.Message, MsgBoxStyle.Information, Text)
                    vRetorno = False
                End Try
            End If
        End If

        Return vRetorno
    End Function

    ''' <summary>
    ''' Returns the report line index at which the caller should continue. That is pLinhaAtual plus
    ''' one line for each history result kept, up to vqtdhistorico, or that value plus three when a
    ''' chart was painted. Every vertical position is pposicaoLinhaCab plus a line index times the
    ''' normal font height, which ties line numbers and pixel positions together.
    ''' </summary>
    Private Function historicoResultados(ByVal pIdcliente As Integer, ByVal pColuna As Integer, ByVal pPosicaoDalinha As Integer, ByVal pposicaoLinhaCab As Integer, ByVal pLinhaAtual As Integer, ByVal pmargemesq As Integer, ByVal pNumPedido As Integer, ByVal vTipoLeiaute As String, ByVal pExameAtual As Integer, ByVal pimprimirGrafico As Boolean, ByVal Relatorio As PrintPageEventArgs) As Integer
        Dim vLinhaGrafico As Integer = pLinhaAtual
        Dim vRetorno As Integer = pLinhaAtual
        Dim vQtdPontos As Integer = 0
        ' These arrays start with one slot so ReDim Preserve can grow them. vValores, vDatasOA and
        ' vDatas stay parallel and are indexed by vQtdPontos.
        Dim vValores(0) As Double
        Dim vTextos() As String = {""}
        Dim vDatasOA(0) As Double
        Dim vDatas() As Date = {Date.Today}

        Dim fonteNormal, fontePequena As Font
        Dim vNomeFonte As String = "Verdana"
        fonteNormal = New Font(vNomeFonte, 10)
        fontePequena = New Font(vNomeFonte, 6)

        ' The height of 10-point Verdana on the page's Graphics turns each line index into a pixel
        ' position.
        Dim vAlturaLinha As Object = fonteNormal.GetHeight(Relatorio.Graphics)
        Dim vResultado As String = ""
        Dim vUnidade As String = ""
        Dim sbComplemento As New StringBuilder
        Dim sbHistorico As New StringBuilder
        Dim vPosicaoTexto As Integer = pPosicaoDalinha

        Dim objPedidos As New clnPedidos
        Dim dsPedidos As DataSet
        ' The starting position is kept because it is both the chart's top edge and the reference
        ' for the first text row.
        Dim vPosicaoInicial As Integer = pPosicaoDalinha
        Dim vContHistorico As Integer = 1

        ' The history spans every order of the client, in the order the query returns them.
        dsPedidos = objPedidos.Pesquisar("idcliente", "=", CStr(pIdcliente), "System.Integer")

        Dim vCabecalhoImpresso As Boolean = False
        Dim objLaudos As clnPedidosexameslaudos
        Dim dsLaudos As DataSet
        Dim dsPropriedades As DataSet
        Dim vDataDigitacao As String
        Dim dtDigitacao As Date = Nothing
        Dim objPropriedades As clnExameslaudospropriedades
        Dim objResultados As clnPedidosexameslaudosresultados
        Dim objUnidades As clnUnidades
        Dim vCasasDecimais As Decimal
        Dim vIncluir As Boolean

        For i As Integer = 0 To dsPedidos.Tables(0).Rows.Count - 1
            objLaudos = New clnPedidosexameslaudos
            ' For each order, the laudos released for history printing are loaded and then
            ' narrowed below to the exam being printed.
            dsLaudos = objLaudos.PesquisarLaudosLiberadosImpressaoHist("tbpedidosexames.idpedido", "=", CStr(dsPedidos.Tables(0).Rows(i)("idpedido")), "System.Integer", 99, CInt(dsPedidos.Tables(0).Rows(i)("idpedido")), pExameAtual)

            For j As Integer = 0 To dsLaudos.Tables(0).Rows.Count - 1
                ' Only laudos of pExameAtual contribute, so results of other exams in the same
                ' order are ignored.
                If dsLaudos.Tables(0).Rows(j)("idexame") = pExameAtual Then
                    vDataDigitacao = ""
                    objPropriedades = New clnExameslaudospropriedades

                    ' A null digitação date leaves vDataDigitacao empty and dtDigitacao at the
                    ' last date read, or at Date's default when none has been read yet.
                    If Not IsDBNull(dsLaudos.Tables(0).Rows(j)("datadigitacao")) Then
                        vDataDigitacao = CStr(dsLaudos.Tables(0).Rows(j)("datadigitacao"))
                        dtDigitacao = CDate(dsLaudos.Tables(0).Rows(j)("datadigitacao"))
                    End If

                    ' The properties are read for the layout given in vTipoLeiaute, and each one
                    ' may yield a single result line.
                    dsPropriedades = objPropriedades.PesquisarT("idexamelaudo", "=", CStr(dsLaudos.Tables(0).Rows(j)("idexamelaudo")), "System.String", vTipoLeiaute, 1)

                    For k As Integer = 0 To dsPropriedades.Tables(0).Rows.Count - 1
                        ' vContHistorico stays 1, so this gate passes only when vqtdhistorico is
                        ' at least 1.
                        If Not (vContHistorico > vqtdhistorico) Then
                            ' Only properties of tipo "1" enter the history.
                            If dsPropriedades.Tables(0).Rows(k)("tipo").ToString() = "1" Then
                                ' The heading is drawn once, at the position the caller passed in,
                                ' and vPosicaoTexto remembers that point as the top of the text
                                ' block.
                                If Not vCabecalhoImpresso Then
                                    Relatorio.Graphics.DrawString("Histórico:", fonteNormal, Brushes.Black, pColuna, pPosicaoDalinha, New StringFormat)
                                    vPosicaoTexto = pPosicaoDalinha
                                    vCabecalhoImpresso = True
                                End If

                                pLinhaAtual += 1
                                pPosicaoDalinha = CInt(pposicaoLinhaCab + pLinhaAtual * vAlturaLinha)
                                vRetorno = pLinhaAtual

                                objResultados = New clnPedidosexameslaudosresultados
                                ' A result counts only when exactly one row matches this laudo and
                                ' property.
                                objResultados.Buscar2("idpedidoexamelaudo", dsLaudos.Tables(0).Rows(j)("idpedidoexamelaudo"), "idexamelaudopropriedade", dsPropriedades.Tables(0).Rows(k)("idexamelaudopropriedade"))

                                vResultado = ""
                                If objResultados.NumRegistros = 1 Then
                                    If dsPropriedades.Tables(0).Rows(k)("tipodado") = 0 Then
                                        If Not IsDBNull(objResultados.resultadonumerico) Then
                                            vCasasDecimais = 2
                                            ' The fraction of tamanho times ten gives the number
                                            ' of decimals, so a tamanho of 8.2 shows two places. A
                                            ' whole tamanho, or one giving more than six, shows
                                            ' none.
                                            vCasasDecimais = CDec((dsPropriedades.Tables(0).Rows(k)("tamanho") - Int(dsPropriedades.Tables(0).Rows(k)("tamanho"))) * 10)
                                            If vCasasDecimais > 0 And vCasasDecimais <= 6 Then
                                                vResultado = FormatNumber(objResultados.resultadonumerico, CInt(vCasasDecimais))
                                            Else
                                                vResultado = FormatNumber(objResultados.resultadonumerico, 0)
                                            End If
                                        End If
                                    ElseIf dsPropriedades.Tables(0).Rows(k)("tipodado") = 1 Then
                                        If Not IsDBNull(objResultados.resultadotextopequeno) Then
                                            vResultado = objResultados.resultadotextopequeno.ToString()
                                        End If
                                    ElseIf dsPropriedades.Tables(0).Rows(k)("tipodado") = 2 Then
                                        If Not IsDBNull(objResultados.resultadodata) Then
                                            vResultado = objResultados.resultadodata.ToString()
                                        End If
                                    End If
                                End If

                                ' When no unit row matches, vUnidade keeps the sigla it held
                                ' before.
                                objUnidades = New clnUnidades
                                objUnidades.Buscar("idunidade", dsPropriedades.Tables(0).Rows(k)("idunidade").ToString())
                                If objUnidades.NumRegistros = 1 Then
                                    vUnidade = objUnidades.sigla
                                End If

                                If vResultado <> "" Then
                                    If pimprimirGrafico Then
                                        sbHistorico.Append(vDataDigitacao & " - " & vResultado & " " & vUnidade)
                                        If Not (i > dsPedidos.Tables(0).Rows.Count - 1) Then
                                            sbHistorico.Append(vbLf)
                                        End If
                                    Else
                                        sbHistorico.Append(vDataDigitacao & " - " & vResultado & " " & vUnidade)
                                        If Not (i > dsPedidos.Tables(0).Rows.Count - 1) Then
                                            sbHistorico.Append(", ")
                                        End If
                                    End If

                                    ' Numeric results also feed the chart arrays, each paired with
                                    ' the digitação date as an OLE Automation date for the X axis.
                                    If IsNumeric(vResultado) Then
                                        ' vTextos holds one entry per result, in the order found,
                                        ' and the text mode reads from it.
                                        If vTextos(vTextos.Length - 1) <> "" Then ReDim Preserve vTextos(vTextos.Length)
                                        If vResultado <> "" Then
                                            vTextos(vTextos.Length - 1) = vDataDigitacao & " - " & vResultado & " " & vUnidade
                                        End If

                                        vIncluir = True

                                        If vIncluir Then
                                            ReDim Preserve vValores(vQtdPontos)
                                            ReDim Preserve vDatasOA(vQtdPontos)
                                            ReDim Preserve vDatas(vQtdPontos)
                                            vValores(vQtdPontos) = CDbl(vResultado)
                                            vDatasOA(vQtdPontos) = dtDigitacao.ToOADate()
                                            vDatas(vQtdPontos) = dtDigitacao
                                            vQtdPontos += 1
                                        End If
                                    Else
                                        ' A single non-numeric result switches the whole call to
                                        ' text mode, since such a value cannot be plotted.
                                        If vTextos(vTextos.Length - 1) <> "" Then ReDim Preserve vTextos(vTextos.Length)
                                        vTextos(vTextos.Length - 1) = vDataDigitacao & " - " & vResultado & " " & vUnidade
                                        pimprimirGrafico = False
                                    End If
                                    ' Every result is kept, as only the last vqtdhistorico print, so a
                                    ' result past that count gives back the line reserved for it.
                                    If vTextos.Length > vqtdhistorico Then
                                        pLinhaAtual -= 1
                                        pPosicaoDalinha = CInt(pposicaoLinhaCab + pLinhaAtual * vAlturaLinha)
                                        vRetorno = pLinhaAtual
                                    End If
                                Else
                                    ' An empty result gives back the line reserved for it.
                                    pLinhaAtual -= 1
                                    pPosicaoDalinha = CInt(pposicaoLinhaCab + pLinhaAtual * vAlturaLinha)
                                    vRetorno = pLinhaAtual
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        Next

        ' Points are read from the last one collected backwards, and at most vqtdhistorico of them
        ' are used. With five points and a limit of three, indices 4, 3 and 2 print.
        For m As Integer = 0 To vQtdPontos - 1
            If m < vqtdhistorico Then
                Dim vPosicao As Integer = vPosicaoInicial
                If pimprimirGrafico Then
                    vLinhaGrafico += 1
                    vPosicao = CInt(pposicaoLinhaCab + vLinhaGrafico * vAlturaLinha)
                    ' In chart mode each kept value is printed in small type on its own line,
                    ' starting one line below where the history began.
                    Relatorio.Graphics.DrawString(vDatas(vQtdPontos - 1 - m).ToShortDateString() & " - " & CStr(vValores(vQtdPontos - 1 - m)) & " " & vUnidade & sbComplemento.ToString(), fontePequena, Brushes.Black, pColuna, vPosicao, New StringFormat)
                Else
                    sbHistorico.Append(CStr(vDatas(vQtdPontos - 1 - m)) & " - " & CStr(vValores(vQtdPontos - 1 - m)) & " " & vUnidade & ", ")
                End If
            End If
        Next

        If pimprimirGrafico Then
            ' imprimeGrafico returns the position it was given, unchanged, when it draws nothing.
            ' Any other value means a chart was painted, so three extra lines are returned and
            ' also stored in vultimaLinhaGrafico.
            Dim vPosicaoGrafico As Integer = imprimeGrafico(vQtdPontos, pPosicaoDalinha, pmargemesq, vPosicaoInicial, "Histórico", vUnidade, " ", vDatasOA, vValores, Relatorio)
            If Not (vPosicaoGrafico = pPosicaoDalinha) Then
                vRetorno = pLinhaAtual + 3
                vultimaLinhaGrafico = vRetorno
            End If
        Else
            Dim vTexto As String = sbHistorico.ToString()
            vTexto = ""
            ' When there are more texts than vqtdhistorico, only the last ones show. With five
            ' texts and a limit of three, m must exceed 1, so entries 2, 3 and 4 are printed.
            Dim vMostrar As Boolean = True

            For m As Integer = 0 To vTextos.Length - 1
                If vTextos.Length > vqtdhistorico Then
                    vMostrar = m > vTextos.Length - vqtdhistorico - 1
                End If
                If vMostrar Then
                    vTexto &= vTextos(m)
                    If Not (m > vTextos.Length - 1) Then
                        If pimprimirGrafico Then
                            vTexto &= vbLf
                        Else
                            vTexto &= ", "
                        End If
                    End If
                End If
            Next

            If vTexto <> "" Then
                ' Mid is 1-based, so this reads the last two characters. A trailing separator
                ' becomes a full stop, as in "01/02 - 5 mg, 03/04 - 6 mg, " becoming "01/02 - 5
                ' mg, 03/04 - 6 mg.".
                If Mid(vTexto, vTexto.Length - 1, 2) = ", " Then
                    vTexto = Mid(vTexto, 1, vTexto.Length - 2) & "."
                End If

                ' JustificaTexto receives a width of 80 times twice the small font's height and
                ' returns the lines drawn one per row below.
                Dim vLinhas As List(Of String) = JustificaTexto(vTexto, CInt(80 * (fontePequena.GetHeight(Relatorio.Graphics) * 2)))
                Dim formato As New StringFormat
                formato.Alignment = StringAlignment.Near

                For m As Integer = 0 To vLinhas.Count - 1
                    ' Each wrapped row moves down one small-font height from the heading, plus a
                    ' fixed 10-pixel offset inside a rectangle spanning the page margins.
                    vPosicaoTexto = CInt(vPosicaoTexto + fontePequena.GetHeight(Relatorio.Graphics))
                    Dim retangulo As New Rectangle(CInt(vMargemEsquerda), vPosicaoTexto + 10, CInt(vMargemDireita), Relatorio.PageBounds.Height)
                    Relatorio.Graphics.DrawString(vLinhas(m), fontePequena, Brushes.Black, retangulo, formato)
                Next
            End If
        End If

        ' Both fonts are created on every call, so they are disposed here.
        fonteNormal.Dispose()
        fontePequena.Dispose()

        Return vRetorno
    End Function

    ''' <summary>
    ''' Paints a line chart of the paired pDadosX and pDadosY arrays into a 480 by 160 area that
    ''' starts 220 pixels right of pmargemEsq at height plinhaGrafico. It returns pposicaoDaLinha
    ''' plus one when it draws, or pposicaoDaLinha unchanged otherwise.
    ''' </summary>
    Private Function imprimeGrafico(ByVal pqtdHistorico As Integer, ByVal pposicaoDaLinha As Integer, ByVal pmargemEsq As Integer, ByVal plinhaGrafico As Integer, ByVal pLegenda As String, ByVal pTituloY As String, ByVal pTituloX As String, ByVal pDadosX As Array, ByVal pDadosY As Array, ByVal Relatorio As PrintPageEventArgs) As Integer
        Dim vRetorno As Integer = pposicaoDaLinha

        ' A chart needs at least two points; with one or none, nothing is drawn and the position
        ' comes back unchanged.
        If pqtdHistorico > 1 Then
            Dim areaGrafico As New Rectangle(pmargemEsq + 220, plinhaGrafico, 480, 160)
            Dim vEixoX(0) As Double
            Dim vEixoY(0) As Double
            Dim vPontosX(0) As Double
            Dim vPontosY(0) As Double
            Dim vPonto As Integer = 0
            Dim vQtdEixo As Integer = 0
            Dim vTotal As Integer = pDadosX.Length
            Dim vMostrar As Boolean = True

            ' Slot 0 is seeded with the first pair, then each pair whose X and Y are both non-zero
            ' is copied from slot 0 upward, overwriting the seed. With X values a, 0, c and Y
            ' values 1, 2, 3, the result is (a,1) and (c,3). If no pair qualifies, the seed stays.
            For x As Integer = 0 To vTotal
                If x > 0 Then
                    If pDadosX(x - 1) <> 0 And pDadosY(x - 1) <> 0 Then
                        ReDim Preserve vEixoX(vQtdEixo)
                        ReDim Preserve vEixoY(vQtdEixo)
                        vEixoX(vQtdEixo) = CDbl(pDadosX(x - 1))
                        vEixoY(vQtdEixo) = CDbl(pDadosY(x - 1))
                        vQtdEixo += 1
                    End If
                Else
                    ReDim Preserve vEixoX(0)
                    ReDim Preserve vEixoY(0)
                    vEixoX(0) = CDbl(pDadosX(0))
                    vEixoY(0) = CDbl(pDadosY(0))
                End If
            Next

            For k As Integer = 0 To vEixoX.Length - 1
                ' This limit uses the form's vqtdhistorico, so only the last vqtdhistorico
                ' filtered pairs are plotted. With six pairs and a limit of four, k runs from 2 to
                ' 5.
                If vEixoX.Length > vqtdhistorico Then
                    vMostrar = k > vEixoX.Length - vqtdhistorico - 1
                End If
                If vMostrar Then
                    ReDim Preserve vPontosX(vPonto)
                    ReDim Preserve vPontosY(vPonto)
                    vPontosX(vPonto) = vEixoX(k)
                    vPontosY(vPonto) = vEixoY(k)
                    vPonto += 1
                End If
            Next

            ' Chart1 is a control of the form, so every setting below stays on it between calls,
            ' and each call sets the axis formats again.
            With Chart1
                .Series(0).ChartType = SeriesChartType.Line

                ' The "Histórico" legend treats X as dates labelled by month and year. Other
                ' legends use numbers, and a "MIN" title gives whole-number ticks every 30 units
                ' starting from zero.
                If pLegenda.ToUpper() = "HISTÓRICO" Then
                    .Series(0).XValueType = ChartValueType.Date
                    .ChartAreas(0).AxisX.LabelStyle.Format = "MM-yyyy"
                Else
                    .Series(0).XValueType = ChartValueType.Double
                    If pTituloY.ToUpper() = "MIN" Then
                        .ChartAreas(0).AxisX.LabelStyle.Format = "N0"
                        .ChartAreas(0).AxisX.Interval = 30
                        .ChartAreas(0).AxisX.IsStartedFromZero = True
                    Else
                        .ChartAreas(0).AxisX.LabelStyle.Format = "N2"
                    End If
                    .ChartAreas(0).AxisX.LabelStyle.Font = New Font("Arial Narrow", 8, FontStyle.Regular)
                End If

                .Series(0).LegendText = pLegenda
                .ChartAreas(0).Area3DStyle.LightStyle = LightStyle.Realistic

                ' Outside the history chart, the two title arguments go to the opposite axes.
                If pLegenda.ToUpper() = "HISTÓRICO" Then
                    .ChartAreas(0).AxisY.Title = " " & pTituloY
                    .ChartAreas(0).AxisX.Title = " " & pTituloX
                Else
                    .ChartAreas(0).AxisX.Title = " " & pTituloY
                    .ChartAreas(0).AxisY.Title = " " & pTituloX
                End If

                .ChartAreas(0).AxisY.TitleFont = New Font("Arial", 8, FontStyle.Bold)
                .ChartAreas(0).AxisY.TitleForeColor = Color.Blue
                .ChartAreas(0).AxisY.LabelStyle.Font = New Font("Arial Narrow", 8, FontStyle.Regular)
                .ChartAreas(0).AxisX.TitleFont = New Font("Arial", 8, FontStyle.Bold)
                .ChartAreas(0).AxisX.TitleForeColor = Color.Blue

                .Palette = ChartColorPalette.Chocolate
                ' The plotted points come from the filtered arrays, and each point shows its value
                ' as a label.
                .Series(0).Points.DataBindXY(vPontosX, vPontosY)
                .Series(0).IsValueShownAsLabel = True
                .ChartAreas(0).Area3DStyle.Enable3D = False
                .Series(0).Points(0).Font = New Font("Arial", 8, FontStyle.Bold)

                ' PrintPaint renders the chart straight onto the page's Graphics inside
                ' areaGrafico, so the chart is never shown on screen for this.
                .Printing.PrintPaint(Relatorio.Graphics, areaGrafico)
                vRetorno += 1
            End With
        End If

        Return vRetorno
    End Function

End Class
