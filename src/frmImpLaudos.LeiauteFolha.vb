' Prints, previews or exports to PDF the released laudos of the order shown in lblidpedido, in one
' of two modes: ImprimeLeiaute searches with flag 0 and draws pages through rptLaudoLeiaute, while
' ImprimeFolha searches with flag 1 and draws through rptLaudoFolha. Both fill form-level state
' before output starts, because PrintDocument raises its PrintPage events while Print or the
' preview runs. That state includes dslaudo, the row and page counters, vexameatual, vModelo and
' the file names. After output, each fetched row is stamped "I" with its first-print date and
' user. When the internet box is checked, the file is then published according to
' vMetodoArmazenamento and the outcome is written back as a status. ImprimeLeiaute also has a
' partial-culture path that only syncs texts with the jalnenex monitor and closes the form without
' printing.
Partial Public Class frmImpLaudos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Layout mode. vMostrarMsg is not used here directly; it is only passed on to
    ''' enviaResultadoFTP and enviaResultadoWEB.
    ''' </summary>
    Private Sub ImprimeLeiaute(Optional ByVal vMostrarMsg As Boolean = True)

        'Imprime LEIAUTE de LAUDOs liberados

        If Not IsNumeric(lblidpedido.Text) Then
            Exit Sub
        End If

        'Obtém o número de registros do pedido
        Dim cnxPE As New clnPedidosexames
        ' dspedidosexames and qtdRegPedido are not local; this procedure only fills them and never
        ' reads them again.
        dspedidosexames = cnxPE.Pesquisar("idpedido", "=", lblidpedido.Text, "System.Integer")
        qtdRegPedido = dspedidosexames.Tables(0).Rows.Count
        ' The row counters and paginaAtual are form-level and are reset on every call, so a
        ' repeated call on the same form starts again from the first row and page 1.
        registroAtualPedido = 0

        'Loop para as lâminas de cada pedido
        registroAtualLaudo = 0

        'Loop para as páginas
        paginaAtual = 1

        'Obtém o número de registros dos laudos
        Dim cnx As New clnPedidosexameslaudos
        ' Which search runs depends on the owner form: the results forms search by order id, the
        ' monitoring form by a single idexamelaudo. Any other owner name skips both searches, so
        ' dslaudo keeps whatever value it already had.
        If Owner.Name = "frmResultados" Or Owner.Name = "frmResultadosInternet" Then
            dslaudo = cnx.PesquisarLaudosLiberadosImpressao("tbpedidosexames.idpedido", "=", lblidpedido.Text, "System.Integer", 0, lblidpedido.Text, chkNaoLiberados.Checked, chkSomenteParciais.Checked)
        ElseIf Owner.Name = "frmMonitoramento" Then
            ' The numeric test is made on this form's own label, but the value searched is read
            ' from the label on frmMonitoramento.
            If Not IsNumeric(lblidexamelaudo.Text) Then
                cnx = Nothing
                cnxPE = Nothing
                Me.Close()
                Exit Sub
            Else
                ' The fourth-from-last argument, 0, is the layout flag; ImprimeFolha passes 1 in
                ' the same position.
                dslaudo = cnx.PesquisarLaudosLiberadosImpressao("tbpedidosexameslaudos.idexamelaudo", "=", frmMonitoramento.lblidexamelaudo.Text, "System.Integer", 0, lblidpedido.Text, chkNaoLiberados.Checked, chkSomenteParciais.Checked)
            End If
        End If

        If Not (IsDBNull(dslaudo.Tables(0).Rows.Count)) Then
            ' qtdRegLaudos is only assigned inside this test and feeds the empty check below.
            qtdRegLaudos = dslaudo.Tables(0).Rows.Count
        End If

        ' With no matching laudos the form closes and nothing is printed, filed or marked.
        If qtdRegLaudos = 0 Then
            cnx = Nothing
            cnxPE = Nothing
            Me.Close()
            Exit Sub
        Else

            'É PARCIAL?
            If chkSomenteParciais.Checked And dslaudo.Tables(0).Rows(registroAtualLaudo).Item("cultura") And dslaudo.Tables(0).Rows(registroAtualLaudo).Item("qtdparciais") > 0 Then

                'Pode existir um senão mais de um antibiograma no exame
                'A propriedade ANTIBIOGRAMA é de liberação imediata, mas pode estar acompanhada das parciais que já devem ter sido liberadas ou não
                'Se excluir uma parcial, ela é apaga da base e a outra sobe para ocupar o lugar dla
                Dim clnEPL As New clnExameslaudospropriedades
                ' One instance is reused for every property: each Buscar2 call overwrites
                ' NumRegistros and resultadotextopequeno, which are read right after it.
                Dim clnPELR As New clnPedidosexameslaudosresultados
                ' Only the first laudo row is examined here, because registroAtualLaudo is still
                ' 0, and its properties are listed by idexamelaudo.
                Dim dslaudoPropriedade_PARCIAL As DataSet = clnEPL.Pesquisar2("a.idexamelaudo", "=", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexamelaudo"), "System.String", 0)
                ' Each recognised property description has one text slot. A slot stays "" when no
                ' single result exists, and a later property with the same description overwrites
                ' an earlier one.
                Dim vtextoP24 As String = ""
                Dim vtextoP48 As String = ""
                Dim vtextoP72 As String = ""
                Dim vtextoP96 As String = ""
                Dim vtextoPF As String = ""
                Dim vtextoG As String = ""
                Dim vtextoM As String = ""

                ' Example: if the exam has properties "Parcial 24h", "Gram" and one with another
                ' description, and each has exactly one result, then vtextoP24 and vtextoG are
                ' filled and the other property is ignored.
                For i = 0 To dslaudoPropriedade_PARCIAL.Tables(0).Rows.Count - 1
                    Dim vexame As Boolean = False
                    Dim vqtdparciais As Integer = 0
                    Dim vexamerefinar As Object = False
                    ' Each pass reads these values from the same row, so they never change inside
                    ' the loop; entering this branch already made cultura true and qtdparciais
                    ' above zero.
                    vexame = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("cultura")
                    vqtdparciais = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("qtdparciais")
                    If chkSomenteParciais.Checked And vexame And vqtdparciais > 0 Then
                        vexamerefinar = True
                    End If
                    If vexame And vqtdparciais > 0 Then
                        If vqtdparciais > 0 Then
                            'Buscar o resultado PARCIAL
                            clnPELR.Buscar2("idpedidoexamelaudo", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idpedidoexamelaudo"), "idexamelaudopropriedade", dslaudoPropriedade_PARCIAL.Tables(0).Rows(i).Item("idexamelaudopropriedade"))
                            ' No result, or more than one, for the pair leaves the slot unchanged.
                            If clnPELR.NumRegistros = 1 Then
                                If dslaudoPropriedade_PARCIAL.Tables(0).Rows(i).Item("descricao") = "Parcial 24h" Then
                                    vtextoP24 = clnPELR.resultadotextopequeno
                                End If
                                If dslaudoPropriedade_PARCIAL.Tables(0).Rows(i).Item("descricao") = "Parcial 48h" Then
                                    vtextoP48 = clnPELR.resultadotextopequeno
                                End If
                                If dslaudoPropriedade_PARCIAL.Tables(0).Rows(i).Item("descricao") = "Parcial 72h" Then
                                    vtextoP72 = clnPELR.resultadotextopequeno
                                End If
                                If dslaudoPropriedade_PARCIAL.Tables(0).Rows(i).Item("descricao") = "Parcial 96h" Then
                                    vtextoP96 = clnPELR.resultadotextopequeno
                                End If
                                If dslaudoPropriedade_PARCIAL.Tables(0).Rows(i).Item("descricao") = "Resultado Final" Then
                                    vtextoPF = clnPELR.resultadotextopequeno
                                End If
                                If dslaudoPropriedade_PARCIAL.Tables(0).Rows(i).Item("descricao") = "Gram" Then
                                    vtextoG = clnPELR.resultadotextopequeno
                                End If
                                If dslaudoPropriedade_PARCIAL.Tables(0).Rows(i).Item("descricao") = "Microrganismo" Then
                                    vtextoM = clnPELR.resultadotextopequeno
                                End If
                            End If
                        End If
                    End If
                Next

                'Aqui chama jalnenex monitor
                vProtocoloLM = sincronizarPedidosJalnenexMonitor(lblidpedido.Text, Me, True, vtextoP24, vtextoP48, vtextoP72, vtextoP96, vtextoPF, vtextoG, vtextoM, True)

                ' A protocol above zero means the order sync succeeded. The results of this row's
                ' idpedidoexame are then sent with the collected texts, and status W is written
                ' with code 2 on success or 3 on failure. A protocol of zero or less writes no
                ' status at all.
                If vProtocoloLM > 0 Then
                    If sincronizarResultadosJalnenexMonitor(lblidpedido.Text, vProtocoloLM, dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idpedidoexame"), Me, True, vtextoP24, vtextoP48, vtextoP72, vtextoP96, vtextoPF, vtextoG, vtextoM, True) Then
                        'Status de Integração na tabela PedidosExamesLaudos para ;W do laudo no jalnenex monitor sem FTP
                        cnx.AtualizaStatus("W", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idpedidoexamelaudo"), "", "L", 2, False)
                    Else
                        'Status de Integração na tabela PedidosExamesLaudos para ;O de erro de integração com o laboratorio - 
                        cnx.AtualizaStatus("W", dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idpedidoexamelaudo"), "", "L", 3, False)
                    End If
                End If
                ' The partial path always ends here: no PrintDocument is created and no row gets
                ' the "I" status.
                cnx = Nothing
                cnxPE = Nothing
                Me.Close()
                Exit Sub
            End If

            ' The PrintPage handler is wired before any Print or ShowDialog call, and vexameatual
            ' and vModelo are set before them too, because these calls raise the page events
            ' synchronously.
            Dim e As New System.Drawing.Printing.PrintDocument        'PRINT A4 ou PDF 
            'Inicio PDF
            Dim cfg As Boolean = vSolicitaImpressora
            ' Any of internet, email or archive switches output to print-to-file through the PDF
            ' driver. In that case cfg, the printer prompt, is never consulted.
            Dim gpdf As Boolean = (chkInternet.Checked Or chkEmail.Checked Or chkArquivar.Checked)
            ' These are cleared so that a printer or preview run records "" as the file name in
            ' the status update below.
            vNomeArquivoPDF = ""
            vCaminhoFPT = ""
            AddHandler e.PrintPage, AddressOf Me.rptLaudoLeiaute

            ' The convenio of the first row names the archive subfolder, with spaces turned into
            ' underscores; for example "Plano Ouro" becomes "Plano_Ouro".
            Dim vConvenio As String = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("convenio")
            vConvenio = vConvenio.Replace(" ", "_")
            vexameatual = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexame")
            vModelo = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("modelo")
            Dim ppvImprimir As New PrintPreviewDialog
            ppvImprimir.Document = e

            ' There are three outputs: prompt and print, an on-screen preview, or a file.
            If Not gpdf Then
                If cfg = True Then
                    Dim PrintDialog1 As New PrintDialog
                    PrintDialog1.Document = e

                    'escolher impressora
                    Dim retorno As DialogResult = PrintDialog1.ShowDialog
                    ' vJaEscolheuImpressora is set after the first dialog whatever its result.
                    ' Only that first time does its answer count: a cancel ends the call, so nothing
                    ' is printed or marked printed. From then on the dialog is still shown, but the
                    ' document prints without checking its answer.
                    If vSolicitaImpressora = True Then
                        If Not vJaEscolheuImpressora Then
                            vJaEscolheuImpressora = True
                            If retorno <> Windows.Forms.DialogResult.OK Then
                                PrintDialog1.Dispose()
                                ppvImprimir.Dispose()
                                e.Dispose()
                                Exit Sub
                            End If
                            e.Print()
                        Else
                            e.Print()
                        End If
                    Else
                        e.Print()
                    End If
                    PrintDialog1.Dispose()
                Else
                    ' The preview opens maximized at 100% zoom. The rows below are stamped printed
                    ' whether or not the user prints from the preview.
                    ppvImprimir.PrintPreviewControl.Zoom = 1
                    ppvImprimir.WindowState = FormWindowState.Maximized
                    ppvImprimir.ShowInTaskbar = True
                    ppvImprimir.Text = "Resultados de Exames"
                    ppvImprimir.ShowDialog()
                End If
                e.Dispose()
            Else
                ' The client text is cleaned and only its first name goes into the file name.
                Dim vCliet As String = textosemsujeira(lblidcliente.Text)

                ' This runs before the archive path that contains the convenio folder is built.
                checaPastaConvenio(vConvenio)

                If chkArquivar.Checked Then
                    ' Name pattern: lab id in 5 digits, first name, order id in 5 digits,
                    ' idexamelaudo in 7 digits, vhashStrG, then "_l" and vextensao. For example,
                    ' lab 12, order 345 and laudo 6789 give "00012_<first
                    ' name>_00345_0006789_<hash>_l" plus the extension.
                    vNomeArquivoPDFImpressao = vPastaexportacao + vPastaArquivoPDF + "\" + vConvenio + "\" + vidLaboratorio.ToString("00000") + "_" + FirstName(vCliet) + "_" + CInt(lblidpedido.Text).ToString("D5") + "_" + CInt(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexamelaudo")).ToString("0000000") + "_" + vhashStrG + "_l" + vextensao
                Else
                    ' When the file is not archived it goes to the TEMP folder under the same
                    ' name, still available to the upload below.
                    vNomeArquivoPDFImpressao = Environ("TEMP") + "\" + vidLaboratorio.ToString("00000") + "_" + FirstName(vCliet) + "_" + CInt(lblidpedido.Text).ToString("D5") + "_" + CInt(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexamelaudo")).ToString("0000000") + "_" + vhashStrG + "_l" + vextensao
                End If
                ' vNomeArquivoPDF and vCaminhoFPT hold the bare name without any folder;
                ' vNomeArquivoPDF is what the status updates store.
                vNomeArquivoPDF = vidLaboratorio.ToString("00000") + "_" + FirstName(vCliet) + "_" + CInt(lblidpedido.Text).ToString("D5") + "_" + CInt(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexamelaudo")).ToString("0000000") + "_" + vhashStrG + "_l" + vextensao
                vCaminhoFPT = vidLaboratorio.ToString("00000") + "_" + FirstName(vCliet) + "_" + CInt(lblidpedido.Text).ToString("D5") + "_" + CInt(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexamelaudo")).ToString("0000000") + "_" + vhashStrG + "_l" + vextensao
                ' The output goes through the printer named vDriverPdf into PrintFileName; the
                ' Replace maps "\" to the platform separator, which on Windows is the same
                ' character.
                e.PrinterSettings.PrinterName = vDriverPdf
                e.PrinterSettings.PrintFileName = vNomeArquivoPDFImpressao.Replace("\", IO.Path.DirectorySeparatorChar)
                e.PrinterSettings.PrintToFile = True
                e.Print()
                e.Dispose()
            End If
            ppvImprimir.Dispose()

            ' The counter moves past the first row; the stamping loop below does not use it and
            ' walks every row by x instead.
            registroAtualLaudo += 1

            Dim vDataImpressao As Boolean = False

            ' The last-print date and user are the same for every row. The first-print date and
            ' user are kept only when a row already has one.
            cnx.dataultimaimpressao = Date.Today
            cnx.usuarioultimaimpressao = varCodUsuario

            For x = 0 To dslaudo.Tables(0).Rows.Count - 1

                ' A null dataimpressao, or one whose year is 1900 or earlier, counts as never
                ' printed, so today's date and the current user are stored for that row.
                If Not IsDBNull(dslaudo.Tables(0).Rows(x).Item("dataimpressao")) Then
                    vDataImpressao = (Year(dslaudo.Tables(0).Rows(x).Item("dataimpressao")) > 1900)
                Else
                    vDataImpressao = False
                End If

                If vDataImpressao Then
                    cnx.dataimpressao = dslaudo.Tables(0).Rows(x).Item("dataimpressao")
                    cnx.usuarioimpressao = dslaudo.Tables(0).Rows(x).Item("usuarioimpressao")
                Else
                    cnx.dataimpressao = Date.Today
                    cnx.usuarioimpressao = varCodUsuario
                End If

                'Status do laudo na tabela PedidosExamesLaudos indicando impresso ;I
                cnx.AtualizaStatus("I", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), vNomeArquivoPDF, "", 0, False)

                'INICIO Envia arquivo PDF para FTP ou WEB
                If chkInternet.Checked Then
                    If vMetodoArmazenamento = EnmMetodosArmazenamento.PastaWeb Then
                        ' The same file is uploaded once per row, with that row's
                        ' idpedidoexamelaudo and mode 0. On failure the row gets "WF" and a
                        ' WScript popup that closes itself after 5 seconds.
                        If enviaResultadoFTP(vNomeArquivoPDFImpressao, vMostrarMsg, dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), 0) Then
                            'Status do laudo na tabela PedidosExamesLaudos com W tipo de envio como laudo sem FITHA
                            cnx.AtualizaStatus("W", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), vNomeArquivoPDF, "", 0, False)
                        Else
                            'Status de integração na tabela PedidosExamesLaudos com WF de falha 
                            cnx.AtualizaStatus("WF", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), "", "", 0, False)
                            Dim oShell = CreateObject("WScript.Shell")
                            oShell.Popup("O arquivo PDF com o(s) resultado(s) não chegou ao destino. Repita a operação!", 5, Me.Text)
                        End If

                    ElseIf vMetodoArmazenamento = EnmMetodosArmazenamento.BaseWeb Then
                        Dim vlocalimagem As Integer = 0
                        ' A positive return value is written, as text, in place of the file name
                        ' together with "L"; zero or less counts as failure.
                        vlocalimagem = enviaResultadoWEB(vNomeArquivoPDFImpressao, vMostrarMsg, dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), 0)
                        If vlocalimagem > 0 Then
                            'Status do laudo na tabela PedidosExamesLaudos com W tipo de envio como laudo com FTP
                            cnx.AtualizaStatus("W", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), vlocalimagem.ToString, "L", 0, False)
                        Else
                            'Status de integração na tabela PedidosExamesLaudos com WF de falha 
                            cnx.AtualizaStatus("WF", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), "", "", 0, False)
                            Dim oShell = CreateObject("WScript.Shell")
                            oShell.Popup("O arquivo PDF com o(s) resultado(s) não chegou ao destino. Repita a operação!", 5, Me.Text)
                        End If
                    Else
                        'Aqui chama jalnenex monitor
                        If vProtocoloLM = 0 Then
                            ' vProtocoloLM is not local: once it holds a positive protocol, every
                            ' later row, and later calls, reuse it without syncing the order
                            ' again. While it stays 0, each row retries.
                            vProtocoloLM = sincronizarPedidosJalnenexMonitor(lblidpedido.Text, Me, True, "", "", "", "", "", "", "", False)
                        End If
                        If vProtocoloLM > 0 Then
                            ' Unlike the partial path, no texts are passed and the last argument
                            ' is False.
                            If sincronizarResultadosJalnenexMonitor(lblidpedido.Text, vProtocoloLM, dslaudo.Tables(0).Rows(x).Item("idpedidoexame"), Me, True, "", "", "", "", "", "", "", False) Then
                                'Status de Integração na tabela PedidosExamesLaudos para ;W do laudo no jalnenex monitor sem FTP
                                cnx.AtualizaStatus("W", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), "", "L", 2, False)
                            Else
                                'Status de Integração na tabela PedidosExamesLaudos para ;O de erro de integração com o laboratorio - 
                                cnx.AtualizaStatus("W", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), "", "L", 3, False)
                            End If
                        End If
                    End If
                End If
                'FIM Envia arquivo PDF para FTP ou WEB
            Next
            ' The references are dropped here; unlike the empty and partial paths, the form stays
            ' open.
            cnx = Nothing
            cnxPE = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Sheet mode. It follows the same flow as ImprimeLeiaute with search flag 1 and rptLaudoFolha,
    ''' but it has no IsNumeric guard on the order id and no partial-culture path, and its file
    ''' names use a timestamp and "_f".
    ''' </summary>
    Private Sub ImprimeFolha(Optional ByVal vMostrarMsg As Boolean = True)

        Dim cnxPE As New clnPedidosexames
        'Obtém o número de registros do pedido
        dspedidosexames = cnxPE.Pesquisar("idpedido", "=", lblidpedido.Text, "System.Integer")
        qtdRegPedido = dspedidosexames.Tables(0).Rows.Count
        registroAtualPedido = 0

        'Loop para as lâminas de cada pedido
        registroAtualLaudo = 0

        'Loop para as páginas
        paginaAtual = 1

        'Obtém o número de registros dos laudos
        Dim cnx As New clnPedidosexameslaudos
        ' The owner-based choice of search is the same as in ImprimeLeiaute, with flag 1.
        If Owner.Name = "frmResultados" Or Owner.Name = "frmResultadosInternet" Then
            dslaudo = cnx.PesquisarLaudosLiberadosImpressao("tbpedidosexames.idpedido", "=", lblidpedido.Text, "System.Integer", 1, lblidpedido.Text, chkNaoLiberados.Checked, chkSomenteParciais.Checked)
        ElseIf Owner.Name = "frmMonitoramento" Then
            If Not IsNumeric(lblidexamelaudo.Text) Then
                cnx = Nothing
                cnxPE = Nothing
                Me.Close()
                Exit Sub
            Else
                dslaudo = cnx.PesquisarLaudosLiberadosImpressao("tbpedidosexameslaudos.idexamelaudo", "=", frmMonitoramento.lblidexamelaudo.Text, "System.Integer", 1, lblidpedido.Text, chkNaoLiberados.Checked, chkSomenteParciais.Checked)
            End If
        End If

        ' The count is taken directly from the result and drives the empty check below.
        qtdRegLaudos = dslaudo.Tables(0).Rows.Count

        ' An empty result closes the form without any output or status change.
        If qtdRegLaudos = 0 Then
            cnx = Nothing
            cnxPE = Nothing
            Me.Close()
            Exit Sub
        Else
            Dim e As New System.Drawing.Printing.PrintDocument        'PRINT A4 ou PDF 
            'Inicio PDF
            Dim cfg As Boolean = vSolicitaImpressora
            ' Any of internet, email or archive selects file output; cfg only matters when gpdf is
            ' false.
            Dim gpdf As Boolean = (chkInternet.Checked Or chkEmail.Checked Or chkArquivar.Checked)
            Dim vConvenio As String = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("convenio")
            vConvenio = vConvenio.Replace(" ", "_")
            ' The pages are drawn by rptLaudoFolha. vexameatual and vModelo come from the first
            ' row and are set before output starts.
            AddHandler e.PrintPage, AddressOf Me.rptLaudoFolha
            vexameatual = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexame")
            vModelo = dslaudo.Tables(0).Rows(registroAtualLaudo).Item("modelo")
            Dim ppvImprimir As New PrintPreviewDialog
            ppvImprimir.Document = e

            If Not gpdf Then
                If cfg = True Then
                    Dim PrintDialog1 As New PrintDialog
                    PrintDialog1.Document = e

                    'escolher impressora
                    Dim retorno As DialogResult = PrintDialog1.ShowDialog
                    ' The same first-choice rule as in ImprimeLeiaute applies: only the first
                    ' dialog's cancel stops the call.
                    If vSolicitaImpressora = True Then
                        If Not vJaEscolheuImpressora Then
                            vJaEscolheuImpressora = True
                            If retorno <> Windows.Forms.DialogResult.OK Then
                                PrintDialog1.Dispose()
                                ppvImprimir.Dispose()
                                e.Dispose()
                                Exit Sub
                            End If
                            e.Print()
                        Else
                            e.Print()
                        End If
                    Else
                        e.Print()
                    End If
                    PrintDialog1.Dispose()
                Else
                    ' The preview settings match the layout mode; the rows are stamped printed
                    ' regardless of what the user does in it.
                    ppvImprimir.PrintPreviewControl.Zoom = 1
                    ppvImprimir.WindowState = FormWindowState.Maximized
                    ppvImprimir.ShowInTaskbar = True
                    ppvImprimir.Text = "Resultados de Exames"
                    ppvImprimir.ShowDialog()
                End If
                e.Dispose()
            Else
                Dim vCliet As String = textosemsujeira(lblidcliente.Text)
                ' The timestamp is the year, month and day followed by the short time with colons
                ' removed, so "14:05" gives "1405" and a 12-hour culture keeps its AM/PM suffix.
                ' Two runs in the same minute produce the same name.
                Dim vdata As String = Year(Date.Today).ToString("0000") + Month(Date.Today).ToString("00") + Date.Today.Day.ToString("00") + Replace(TimeOfDay.ToShortTimeString, ":", "")
                checaPastaConvenio(vConvenio)
                If chkArquivar.Checked Then
                    ' The name pattern is the same as in layout mode, with vdata instead of
                    ' vhashStrG and "_f" instead of "_l".
                    vNomeArquivoPDFImpressao = vPastaexportacao + vPastaArquivoPDF + "\" + vConvenio + "\" + vidLaboratorio.ToString("00000") + "_" + FirstName(vCliet) + "_" + CInt(lblidpedido.Text).ToString("D5") + "_" + CInt(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexamelaudo")).ToString("0000000") + "_" + vdata + "_f" + vextensao
                Else
                    vNomeArquivoPDFImpressao = Environ("TEMP") + "\" + vidLaboratorio.ToString("00000") + "_" + FirstName(vCliet) + "_" + CInt(lblidpedido.Text).ToString("D5") + "_" + CInt(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexamelaudo")).ToString("0000000") + "_" + vdata + "_f" + vextensao
                End If
                vNomeArquivoPDF = vidLaboratorio.ToString("00000") + "_" + FirstName(vCliet) + "_" + CInt(lblidpedido.Text).ToString("D5") + "_" + CInt(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexamelaudo")).ToString("0000000") + "_" + vdata + "_f" + vextensao
                vCaminhoFPT = vidLaboratorio.ToString("00000") + "_" + FirstName(vCliet) + "_" + CInt(lblidpedido.Text).ToString("D5") + "_" + CInt(dslaudo.Tables(0).Rows(registroAtualLaudo).Item("idexamelaudo")).ToString("0000000") + "_" + vdata + "_f" + vextensao
                e.PrinterSettings.PrinterName = vDriverPdf
                ' The file is printed through the PDF driver to this path, with separators mapped
                ' as in layout mode.
                e.PrinterSettings.PrintFileName = vNomeArquivoPDFImpressao.Replace("\", IO.Path.DirectorySeparatorChar)
                e.PrinterSettings.PrintToFile = True
                e.Print()
                e.Dispose()
            End If
            ppvImprimir.Dispose()


            ' The counter moves past the first row; the loop below walks every row by x instead.
            registroAtualLaudo += 1

            Dim vDataImpressao As Boolean = False

            ' The last-print date and user are shared by all rows; the first-print values are kept
            ' only when valid.
            cnx.dataultimaimpressao = Date.Today
            cnx.usuarioultimaimpressao = varCodUsuario

            For x = 0 To dslaudo.Tables(0).Rows.Count - 1

                ' A null dataimpressao, or a year of 1900 or earlier, is replaced by today's date
                ' and the current user.
                If Not IsDBNull(dslaudo.Tables(0).Rows(x).Item("dataimpressao")) Then
                    vDataImpressao = (Year(dslaudo.Tables(0).Rows(x).Item("dataimpressao")) > 1900)
                Else
                    vDataImpressao = False
                End If

                If vDataImpressao Then
                    cnx.dataimpressao = dslaudo.Tables(0).Rows(x).Item("dataimpressao")
                    cnx.usuarioimpressao = dslaudo.Tables(0).Rows(x).Item("usuarioimpressao")
                Else
                    cnx.dataimpressao = Date.Today
                    cnx.usuarioimpressao = varCodUsuario
                End If

                'Status do laudo na tabela PedidosExamesLaudos indicando impresso ;I
                cnx.AtualizaStatus("I", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), vNomeArquivoPDF, "", 0, False)

                'INICIO Envia arquivo PDF para FTP ou WEB
                If chkInternet.Checked Then
                    If vMetodoArmazenamento = EnmMetodosArmazenamento.PastaWeb Then
                        ' The upload here passes mode 1, where layout mode passes 0; success
                        ' stores the bare file name with "W".
                        If enviaResultadoFTP(vNomeArquivoPDFImpressao, vMostrarMsg, dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), 1) Then                      'Status do laudo na tabela PedidosExamesLaudos com W tipo de envio como laudo sem FITHA
                            cnx.AtualizaStatus("W", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), vNomeArquivoPDF, "", 0, False)
                        Else
                            'Status de integração na tabela PedidosExamesLaudos com WF de falha 
                            cnx.AtualizaStatus("WF", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), "", "", 0, False)
                            ' On failure the row gets "WF" and a popup that closes itself after 5
                            ' seconds.
                            Dim oShell = CreateObject("WScript.Shell")
                            oShell.Popup("O arquivo PDF com o(s) resultado(s) não chegou ao destino. Repita a operação!", 5, Me.Text)
                        End If

                    ElseIf vMetodoArmazenamento = EnmMetodosArmazenamento.BaseWeb Then
                        Dim vlocalimagem As Integer = 0
                        ' A positive id from the web store is kept with "F"; zero or less counts
                        ' as failure.
                        vlocalimagem = enviaResultadoWEB(vNomeArquivoPDFImpressao, vMostrarMsg, dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), 0)
                        If vlocalimagem > 0 Then
                            'Status do laudo na tabela PedidosExamesLaudos com W tipo de envio como laudo com FTP
                            cnx.AtualizaStatus("W", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), vlocalimagem.ToString, "F", 0, False)
                        Else
                            'Status de integração na tabela PedidosExamesLaudos com WF de falha 
                            cnx.AtualizaStatus("WF", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), "", "", 0, False)
                            Dim oShell = CreateObject("WScript.Shell")
                            oShell.Popup("O arquivo PDF com o(s) resultado(s) não chegou ao destino. Repita a operação!", 5, Me.Text)
                        End If
                    Else
                        'Aqui chama jalnenex monitor
                        If vProtocoloLM = 0 Then
                            ' The order is synced only while no positive protocol is held. In this
                            ' mode the last argument is True, while layout mode passes False here.
                            vProtocoloLM = sincronizarPedidosJalnenexMonitor(lblidpedido.Text, Me, True, "", "", "", "", "", "", "", True)
                        End If
                        If vProtocoloLM > 0 Then
                            ' Success writes W with "F" and code 2; failure writes W with "L" and
                            ' code 3.
                            If sincronizarResultadosJalnenexMonitor(lblidpedido.Text, vProtocoloLM, dslaudo.Tables(0).Rows(x).Item("idpedidoexame"), Me, True, "", "", "", "", "", "", "", True) Then
                                'Status de Integração na tabela PedidosExamesLaudos para ;W do laudo no jalnenex monitor sem FTP
                                cnx.AtualizaStatus("W", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), "", "F", 2, False)
                            Else
                                'Status de Integração na tabela PedidosExamesLaudos para ;O de erro de integração com o laboratorio - 
                                cnx.AtualizaStatus("W", dslaudo.Tables(0).Rows(x).Item("idpedidoexamelaudo"), "", "L", 3, False)
                            End If
                        End If
                    End If
                End If
                'FIM Envia arquivo PDF para FTP ou WEB
            Next
            ' The references are released; the form stays open after a completed run.
            cnx = Nothing
            cnxPE = Nothing
        End If
    End Sub

End Class
