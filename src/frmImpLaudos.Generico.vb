' Prints, previews or saves as PDF the released reports of one request, using a PrintDocument
' whose PrintPage handler is rptLaudoGenerico. ImprimeGenerico loads the request's exams and
' reports into form-level datasets and resets the form-level counters. It sets vexameatual and
' vModelo from the first report row, then picks a printer dialog, a preview, or printing to a PDF
' file. Afterwards it marks every loaded report as printed and, when chkInternet is checked,
' publishes each one by the route chosen in vMetodoArmazenamento.
Imports System.Drawing.Printing
Imports MessagingToolkit.QRCode.Codec
Imports RichTextBoxPrintCtrl
Imports System.Deployment
Partial Public Class frmImpLaudos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' vMostrarMsg is only passed on to the FTP and web upload calls, which decide whether to show
    ''' messages.
    ''' </summary>
    Private Sub ImprimeGenerico(Optional ByVal vMostrarMsg As Boolean = True)

        Dim cPedidosExames As New clnPedidosexames
        ' The exams of the request are loaded first, and the counters are reset before any
        ' printing starts.
        dspedidosexames = cPedidosExames.Pesquisar("idpedido", "=", lblidpedido.Text, "System.Integer")
        qtdRegPedido = dspedidosexames.Tables(0).Rows.Count
        registroAtualPedido = 0
        registroAtualLaudo = 0
        paginaAtual = 1
        Dim cPedidosExameslaudos As New clnPedidosexameslaudos()

        ' The owner form sets the filter. Results forms fetch every report of the request, and the
        ' monitoring form fetches one report by its idexamelaudo.
        If Owner.Name = "frmResultados" Or Owner.Name = "frmResultadosInternet" Then
            dslaudo = cPedidosExameslaudos.PesquisarLaudosLiberadosImpressao("tbpedidosexames.idpedido", "=", lblidpedido.Text, "System.Integer", 2, lblidpedido.Text, chkNaoLiberados.Checked, chkSomenteParciais.Checked)
        ElseIf Owner.Name = "frmMonitoramento" Then
            ' A non-numeric report id closes the form and returns before any printing or status
            ' change.
            If Not IsNumeric(lblidexamelaudo.Text) Then
                cPedidosExameslaudos = Nothing
                cPedidosExames = Nothing
                Me.Close()
                Exit Sub
            Else
                dslaudo = cPedidosExameslaudos.PesquisarLaudosLiberadosImpressao("tbpedidosexameslaudos.idexamelaudo", "=", frmMonitoramento.lblidexamelaudo.Text, "System.Integer", 2, lblidpedido.Text, chkNaoLiberados.Checked, chkSomenteParciais.Checked)
            End If
        End If

        qtdRegLaudos = dslaudo.Tables(0).Rows.Count
        ' An empty result closes the form without printing and without updating any status.
        If qtdRegLaudos = 0 Then
            cPedidosExameslaudos = Nothing
            cPedidosExames = Nothing
            Me.Close()
            Exit Sub
        End If

        Dim objRptLaudo As New PrintDocument
        Dim printSel As Boolean = vSolicitaImpressora
        ' Any one of the three checkboxes sends the output to a PDF file instead of a printer or
        ' preview.
        Dim Internet As Boolean = chkInternet.Checked Or chkEmail.Checked Or chkArquivar.Checked

        ' Spaces become underscores so the plan name can serve as a folder name. For example,
        ' "PLANO SAUDE" becomes "PLANO_SAUDE".
        Dim vConvenio As String = dslaudo.Tables(0).Rows(registroAtualLaudo)("convenio")
        vConvenio = vConvenio.Replace(" ", "_")

        AddHandler objRptLaudo.PrintPage, AddressOf rptLaudoGenerico
        ' Only the first report row sets the exam and model used for this print job.
        vexameatual = dslaudo.Tables(0).Rows(registroAtualLaudo)("idexame")
        vModelo = dslaudo.Tables(0).Rows(registroAtualLaudo)("modelo")
        Dim dialogoimpressao As New PrintPreviewDialog
        dialogoimpressao.Document = objRptLaudo

        If Not Internet Then
            If printSel Then
                Dim dialogoprint As New PrintDialog
                dialogoprint.Document = objRptLaudo
                Dim result As DialogResult = dialogoprint.ShowDialog()

                ' The first time through, cancelling the dialog ends the method with no status
                ' updates. On later calls the dialog is still shown, but its result is ignored and
                ' printing goes ahead.
                If vSolicitaImpressora Then
                    If Not vJaEscolheuImpressora Then
                        vJaEscolheuImpressora = True
                        If result <> DialogResult.OK Then
                            dialogoprint.Dispose()
                            dialogoimpressao.Dispose()
                            objRptLaudo.Dispose()
                            Exit Sub
                        End If
                        objRptLaudo.Print()
                    Else
                        objRptLaudo.Print()
                    End If
                Else
                    objRptLaudo.Print()
                End If
                dialogoprint.Dispose()
            Else
                ' The preview opens maximized at 100% zoom and appears in the taskbar.
                dialogoimpressao.PrintPreviewControl.Zoom = 1
                dialogoimpressao.WindowState = FormWindowState.Maximized
                dialogoimpressao.ShowInTaskbar = True
                dialogoimpressao.Text = "Resultados de Exames"
                dialogoimpressao.ShowDialog()
            End If
            objRptLaudo.Dispose()
        Else
            Dim vtextosemsujeira As String = textosemsujeira(lblidcliente.Text)
            checaPastaConvenio(vConvenio)

            ' Archived PDFs go under the export folder in a subfolder named after the plan, and
            ' the others go to TEMP. With lab 12, request 345 and report 6789, the name reads
            ' "00012_<first name>_00345_0006789_<hash>_g<ext>".
            If chkArquivar.Checked Then
                'Arquivo PDF
                vNomeArquivoPDFImpressao = vPastaexportacao & vPastaArquivoPDF & "\" & vConvenio & "\" & vidLaboratorio.ToString("00000") & "_" & FirstName(vtextosemsujeira) & "_" & CInt(lblidpedido.Text).ToString("D5") & "_" & CInt(dslaudo.Tables(0).Rows(registroAtualLaudo)("idexamelaudo")).ToString("0000000") & "_" & vhashStrG & "_g" & vextensao
            Else
                'Arquivo PDF
                vNomeArquivoPDFImpressao = Environ("TEMP") & "\" & vidLaboratorio.ToString("00000") & "_" & FirstName(vtextosemsujeira) & "_" & CInt(lblidpedido.Text).ToString("D5") & "_" & CInt(dslaudo.Tables(0).Rows(registroAtualLaudo)("idexamelaudo")).ToString("0000000") & "_" & vhashStrG & "_g" & vextensao
            End If
            ' This bare file name, without a folder, is what the status update stores.
            vNomeArquivoPDF = vidLaboratorio.ToString("00000") & "_" & FirstName(vtextosemsujeira) & "_" & CInt(lblidpedido.Text).ToString("D5") & "_" & CInt(dslaudo.Tables(0).Rows(registroAtualLaudo)("idexamelaudo")).ToString("0000000") & "_" & vhashStrG & "_g" & vextensao
            vCaminhoFPT = vidLaboratorio.ToString("00000") & "_" & FirstName(vtextosemsujeira) & "_" & CInt(lblidpedido.Text).ToString("D5") & "_" & CInt(dslaudo.Tables(0).Rows(registroAtualLaudo)("idexamelaudo")).ToString("0000000") & "_" & vhashStrG & "_g" & vextensao
            'PDF
            objRptLaudo.PrinterSettings.PrinterName = vDriverPdf
            ' Backslashes are swapped for the platform separator before the PDF driver prints
            ' straight to that file.
            objRptLaudo.PrinterSettings.PrintFileName = vNomeArquivoPDFImpressao.Replace("\", IO.Path.DirectorySeparatorChar)
            objRptLaudo.PrinterSettings.PrintToFile = True
            objRptLaudo.Print()
            objRptLaudo.Dispose()
        End If
        dialogoimpressao.Dispose()
        ' The counter moves past the row that was just printed.
        registroAtualLaudo += 1

        Dim vencontroudatanaoNula As Boolean = False

        ' The last-print date and user are always set to today and the current user.
        cPedidosExameslaudos.dataultimaimpressao = DateTime.Today
        cPedidosExameslaudos.usuarioultimaimpressao = varCodUsuario
        For vCont As Integer = 0 To dslaudo.Tables(0).Rows.Count - 1
            ' An earlier print date is kept only if its year is after 1900. A null date, or a date
            ' such as 01/01/1900, counts as never printed and is replaced by today.
            If Not IsDBNull(dslaudo.Tables(0).Rows(vCont)("dataimpressao")) Then
                vencontroudatanaoNula = Year(CDate(dslaudo.Tables(0).Rows(vCont)("dataimpressao"))) > 1900
            Else
                vencontroudatanaoNula = False
            End If

            If vencontroudatanaoNula Then
                cPedidosExameslaudos.dataimpressao = dslaudo.Tables(0).Rows(vCont)("dataimpressao")
                cPedidosExameslaudos.usuarioimpressao = dslaudo.Tables(0).Rows(vCont)("usuarioimpressao")
            Else
                cPedidosExameslaudos.dataimpressao = DateTime.Today
                cPedidosExameslaudos.usuarioimpressao = varCodUsuario
            End If
            ' Every loaded row gets status "I", even when only the first row set the file name.
            cPedidosExameslaudos.AtualizaStatus("I", dslaudo.Tables(0).Rows(vCont)("idpedidoexamelaudo"), vNomeArquivoPDF, "", 0, False)
            If chkInternet.Checked Then
                If vMetodoArmazenamento = EnmMetodosArmazenamento.PastaWeb Then 'Interntet
                    ' A successful FTP upload sets status "W" with the file name. A failed upload
                    ' sets "WF" with no file name and shows a popup that closes after 5 seconds.
                    If enviaResultadoFTP(vNomeArquivoPDFImpressao, vMostrarMsg, dslaudo.Tables(0).Rows(vCont)("idpedidoexamelaudo"), 2) Then
                        cPedidosExameslaudos.AtualizaStatus("W", dslaudo.Tables(0).Rows(vCont)("idpedidoexamelaudo"), vNomeArquivoPDF, "", 0, False)
                    Else
                        cPedidosExameslaudos.AtualizaStatus("WF", dslaudo.Tables(0).Rows(vCont)("idpedidoexamelaudo"), "", "", 0, False)
                        CreateObject("WScript.Shell").Popup("O arquivo PDF com o(s) resultado(s) não chegou ao destino. Repita a operação!", 5, Text)
                    End If
                ElseIf vMetodoArmazenamento = EnmMetodosArmazenamento.BaseWeb Then 'WEB
                    Dim vlocal As Integer = 0
                    ' The web upload gets the same file path and report id, with 0 as its last
                    ' argument.
                    vlocal = enviaResultadoWEB(vNomeArquivoPDFImpressao, vMostrarMsg, dslaudo.Tables(0).Rows(vCont)("idpedidoexamelaudo"), 0)
                Else
                    'JALNENEX MONITOR
                    If vProtocoloLM = 0 Then
                        ' The protocol is requested only while vProtocoloLM is 0. Because it is
                        ' form-level, the value is reused for later rows and later calls.
                        vProtocoloLM = sincronizarPedidosJalnenexMonitor(lblidpedido.Text, Me, True, "", "", "", "", "", "", "", True)
                    End If
                    If vProtocoloLM > 0 Then
                        ' Both outcomes set status "W". Success records "G" with code 2, and
                        ' failure records "L" with code 3.
                        If sincronizarResultadosJalnenexMonitor(CInt(lblidpedido.Text), vProtocoloLM, dslaudo.Tables(0).Rows(vCont)("idpedidoexame"), Me, True, "", "", "", "", "", "", "", True) Then
                            cPedidosExameslaudos.AtualizaStatus("W", dslaudo.Tables(0).Rows(vCont)("idpedidoexamelaudo"), "", "G", 2, False)
                        Else
                            cPedidosExameslaudos.AtualizaStatus("W", dslaudo.Tables(0).Rows(vCont)("idpedidoexamelaudo"), "", "L", 3, False)
                        End If
                    End If
                End If
            End If
        Next
        ' The data-access objects are released once every row has been updated.
        cPedidosExameslaudos = Nothing
        cPedidosExames = Nothing

    End Sub
End Class
