' Renders the application's printed outputs through the WinForms ReportViewer in local mode:
' client card, order history, order reports 01 to 15, chart reports 01 to 05, price table, exam
' quotes and the individual map. The form caption picks the routine, and hidden labels such as
' lblCod1, lbldata1 and lblcriterio carry the filters, so the caller must fill them before the
' form loads. Each routine queries a DataSet through a cln* class, points the viewer at an .rdlc
' file, binds the first table, sets header parameters through buscaDadosEmpresa, then prints
' directly or shows the preview, optionally exporting a PDF.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports Microsoft.Reporting.WinForms    '*** Importar biblioteca para relatórios standard ***

''' <summary>
''' The form holds no fields of its own. All input comes from its labels and check boxes, and some
''' routines also read controls on the default instances of frmClientes, frmImpClientes and
''' frmImpPedidosR, so those forms must hold the intended record when this one loads.
''' </summary>
Public Class frmImp

    ''' <summary>
    ''' The whole report is built inside Load, so the wait cursor covers the database queries and
    ''' rendering. Cursors.Default is only restored if carregaDados returns normally.
    ''' </summary>
    Private Sub frmImp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ConfigForm(Me)

        Me.Cursor = Cursors.WaitCursor

        ' Reset and Clear run before any ReportPath or data source is set, so nothing from an
        ' earlier report definition or its rendered output carries into the one chosen now.
        ReportViewer1.Reset()
        ReportViewer1.Clear()

        carregaDados()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Picks the report routine by exact match on the form caption. A caption that matches none of
    ''' the Case strings, including one differing only in accents or letter case, falls to Case Else
    ''' and leaves the viewer empty.
    ''' </summary>
    Private Sub carregaDados()

        Select Case Me.Text
            Case "Carteirinha do Cliente"
                impCarteirinha()
            Case "Histórico de Pedidos de Exames"
                impHistoricoExames()
            Case "Impressão de Relatórios de Pedidos"
                ' The code must be two digits with a leading zero. For example "07" reaches
                ' imprimePedidos, but "7" matches no Case and nothing is printed, with no message
                ' shown.
                Select Case lblCod1.Text
                    Case "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15"
                        imprimePedidos(lblCod1.Text)
                End Select

            Case "TABELA DE PREÇOS DE EXAMES"
                impTabelaDePrecos()
            Case "Impressão de Gráficos"
                Select Case lblCod1.Text
                    Case "01", "02", "03", "04", "05"
                        imprimePedidosGraficos(lblCod1.Text)
                End Select
            Case "Orçamento de Exames"
                impOrcamentoDeExames()
            Case "Mapa Individual"
                impMapaIndividualExames()
            Case Else
                Exit Sub

        End Select

    End Sub

    ''' <summary>
    ''' Chart version of the order reports. All five codes share the same eight filter arguments and
    ''' differ only in the clnPedidos query called and in the .rdlc file, rel_pedidog plus the code.
    ''' </summary>
    Private Sub imprimePedidosGraficos(ByVal pRelatorio As String)

        Dim dsPedidos As DataSet = Nothing
        Dim vTitulo As String = ""
        Dim vpagina As Boolean
        Dim param As ReportParameter

        vpagina = (lblStatus.Text.ToUpper = "TODOS" Or lblStatus.Text = "True")       '*** Se for 'todos' o status então imprime a praça ***
        vTitulo = lbltitulo.Text

        Dim clnPedidoG As New clnPedidos
        ' Case Else returns before any viewer setup, so an unknown code leaves the viewer in the
        ' cleared state set in Load.
        Select Case pRelatorio
            Case "01"
                dsPedidos = clnPedidoG.PesquisarPedidoGraficoPedidosPeriodo(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblidpostodecoleta.Text)
            Case "02"
                dsPedidos = clnPedidoG.PesquisarPedidoGraficoPedidosPeriodoDia(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblidpostodecoleta.Text)
            Case "03"
                dsPedidos = clnPedidoG.PesquisarPedidoGraficoPedidosPeriodoHorario(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblidpostodecoleta.Text)
            Case "04"
                dsPedidos = clnPedidoG.PesquisarPedidoGraficoPedidosPeriodoDiaStatus(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblidpostodecoleta.Text)
            Case "05"
                dsPedidos = clnPedidoG.PesquisarPedidoGraficoExamesPeriodo(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblidpostodecoleta.Text)
            Case Else
                Exit Sub
        End Select

        ' A query returning Nothing ends the routine silently. An empty first table shows the "no
        ' records" message instead. Only this routine checks for Nothing; the others index
        ' Tables(0) directly.
        If IsNothing(dsPedidos) Then
            Exit Sub
        Else

            If dsPedidos.Tables(0).Rows.Count = 0 Then
                MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                dsPedidos.Dispose()
            Else

                ReportViewer1.ProcessingMode = ProcessingMode.Local
                ' The path is resolved against the process's current directory, not the
                ' executable's folder. For code "03" it becomes CurrentDirectory +
                ' "\Relatorios\rel_pedidog03.rdlc".
                ReportViewer1.LocalReport.ReportPath = Environment.CurrentDirectory + "\Relatorios\rel_pedidog" + pRelatorio + ".rdlc"
                ReportViewer1.LocalReport.EnableExternalImages = True

                ' Data sources are cleared before adding, so the report sees exactly one source.
                ' The name "dsPedidos" must match the dataset name declared inside the .rdlc file.
                ReportViewer1.LocalReport.DataSources.Clear()
                ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsPedidos", dsPedidos.Tables(0)))
                ReportViewer1.DocumentMapCollapsed = True

                '*** Define os dados da empresa ***
                buscaDadosEmpresa(vTitulo, ReportViewer1)
                ' Set after buscaDadosEmpresa, and the report definition must declare a pCriterios
                ' parameter. The label text is appended to the fixed "Critérios: " prefix.
                param = New ReportParameter("pCriterios", "Critérios: " + lblcriterio.Text, True)
                ReportViewer1.LocalReport.SetParameters(param)
                ' Only chart 01 is portrait with zero margins; codes 02 to 05 are landscape with
                ' margins of one hundredth of an inch on each side.
                If pRelatorio = "01" Then '*** Só este não é paisagem a maioria é como não imprimir ***
                    configuraPaginaRpt(False, 0, 0, 0, 0, ReportViewer1)
                Else
                    Call configuraPaginaRpt(True, 1, 1, 1, 1, ReportViewer1)
                End If

                ' Me.Close inside the Using does not stop this method. The dataset is still
                ' disposed and the PDF step below still runs against the same LocalReport after
                ' the direct print.
                If chkDiretoImpressora.Checked = True Then
                    Using printDoc As New PrintReportSample.ReportPrintDocument(ReportViewer1.LocalReport)
                        printDoc.Print()
                        Me.Close()
                    End Using
                Else
                    ReportViewer1.RefreshReport()
                End If

                ' The DataSet is disposed once the report has been printed or refreshed, while the
                ' PDF export below renders from the LocalReport already configured.
                dsPedidos.Dispose()

                '*** Se foi escolhido 'mandar para arquivo PDF' então abre o arquivo recem criado ***
                If chkPDF.Checked = True Then
                    ' An empty path means the export failed and the helper already showed a
                    ' message. With a path, the file opens in the program the system associates
                    ' with .pdf.
                    Dim vCaminhoArquivoPDF As String = retornaCaminhoArquivoPDF(ReportViewer1, pRelatorio)
                    If vCaminhoArquivoPDF <> "" Then
                        Try
                            System.Diagnostics.Process.Start(vCaminhoArquivoPDF)
                        Catch ex As Exception
                            MsgBox("Erro na visualização do arquivo. Certifique-se que você tenha um leitor de PDF padrão instalado em seu computador", MsgBoxStyle.Critical, "Visualizar em PDF")
                            Me.Close()
                        End Try
                    End If
                    ' Whenever the PDF option is checked the form closes here, whether or not
                    ' export or opening succeeded, so the preview is not left open next to the
                    ' PDF.
                    Me.Close()
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Builds one of fifteen order reports. Each Case runs its own clnPedidos query, stops with a
    ''' message when the first table is empty, and sets page orientation and margins; the shared
    ''' tail then loads rel_pedido plus the code, binds the data and prints or previews.
    ''' </summary>
    Private Sub imprimePedidos(ByVal pRelatorio As String)           '*** Rotina que imprime Pedidos ***

        Dim dsPedidos As DataSet
        Dim param As ReportParameter
        Dim vTitulo As String = ""
        Dim vpagina As Boolean

        vpagina = (lblStatus.Text.ToUpper = "TODOS" Or lblStatus.Text = "True")       '*** Se for 'todos' o status então imprime a praça ***

        ' ToUpper has no effect on the two-digit codes but is harmless. Cases 01, 05 and 11 run
        ' the same PesquisarPedidoCompleto query and differ only in their .rdlc file and margins.
        Select Case pRelatorio.ToUpper
            Case "01"
                vTitulo = lbltitulo.Text
                Dim clnPedido As New clnPedidos
                dsPedidos = clnPedido.PesquisarPedidoCompleto(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblidpostodecoleta.Text, lblListaExames.Text)

                ' Every Case repeats this empty check before touching the viewer, so an empty
                ' result leaves the form with a blank viewer and the message.
                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                '*** Aquela matefaka maluca que tem de ser 2 páginas, e outra que tem de ser 1. '***
                Call configuraPaginaRpt(True, 1, 1, 1, 1, ReportViewer1)

            ' The SUS query takes no insurer argument, so lblidconvenio is ignored for report 02.
            Case "02"
                vTitulo = lbltitulo.Text
                Dim clnPedidoSUS As New clnPedidos
                dsPedidos = clnPedidoSUS.PesquisarPedidoCompletoSUS(lbldata1.Text, lbldata2.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblidpostodecoleta.Text, lblListaExames.Text)

                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                '*** Aquela matefaka maluca que tem de ser 2 páginas, e outra que tem de ser 1. '***
                Call configuraPaginaRpt(True, 1, 1, 1, 1, ReportViewer1)

            ' Report 03 filters only by dates, parameter, status flag, collection post and exam
            ' list; requester and institution labels are not passed.
            Case "03"
                vTitulo = lbltitulo.Text
                Dim clnPedidoBPASUS01 As New clnPedidos
                dsPedidos = clnPedidoBPASUS01.PesquisarPedidoBPASUS01(lbldata1.Text, lbldata2.Text, lblparametro.Text, vpagina, lblidpostodecoleta.Text, lblListaExames.Text)

                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                '*** Aquela matefaka maluca que tem de ser 2 páginas, e outra que tem de ser 1. '***
                Call configuraPaginaRpt(False, 1, 0, 1, 1, ReportViewer1)

            ' Cases 04 and 13 share the PesquisarPedidoCompletoMapa query and the same page setup;
            ' only the report file, rel_pedido04 or rel_pedido13, differs.
            Case "04"
                vTitulo = lbltitulo.Text
                Dim clnPedidoMapa As New clnPedidos
                dsPedidos = clnPedidoMapa.PesquisarPedidoCompletoMapa(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblidpostodecoleta.Text, lblListaExames.Text)

                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                '*** Aquela matefaka maluca que tem de ser 2 páginas, e outra que tem de ser 1. '***
                Call configuraPaginaRpt(False, 1, 0, 1, 1, ReportViewer1)

            ' Same data as report 01 but with landscape margins of left 1, right 1, top 1 and
            ' bottom 0, in hundredths of an inch.
            Case "05"
                vTitulo = lbltitulo.Text
                Dim clnPedido As New clnPedidos
                dsPedidos = clnPedido.PesquisarPedidoCompleto(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblidpostodecoleta.Text, lblListaExames.Text)

                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                '*** Aquela matefaka maluca que tem de ser 2 páginas, e outra que tem de ser 1. '***
                Call configuraPaginaRpt(True, 1, 1, 1, 0, ReportViewer1)

            Case "06"
                vTitulo = lbltitulo.Text
                Dim clnPedidoMes As New clnPedidos
                ' Here lblListaExames comes before lblidpostodecoleta, the reverse of case 01.
                ' Cases 06, 08, 09, 10, 12 and 14 use this order, so arguments must not be copied
                ' between cases without checking the called method.
                dsPedidos = clnPedidoMes.PesquisarProcedimentosMes(lbldata1.Text, lbldata2.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblListaExames.Text, lblidpostodecoleta.Text)

                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                '*** Aquela matefaka maluca que tem de ser 2 páginas, e outra que tem de ser 1. '***
                Call configuraPaginaRpt(False, 1, 0, 1, 1, ReportViewer1)

            Case "07"
                vTitulo = lbltitulo.Text
                Dim clnMapa As New clnPedidos
                ' The last argument 0 is the order id slot that impMapaIndividualExames fills with
                ' a real id; here the dates and filters select the orders instead. Only this
                ' report gets the subreport handlers below.
                dsPedidos = clnMapa.PesquisarControleMapa(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblListaExames.Text, lblidpostodecoleta.Text, 0)

                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                Call configuraPaginaRpt(False, 0, 0, 0, 0, ReportViewer1)

            Case "08"   '*** Fatura, mas da para ajustar para trabalhar com a carta/modelo ***
                vTitulo = lbltitulo.Text
                Dim clnPedidoFatura As New clnPedidos
                dsPedidos = clnPedidoFatura.PesquisarPedidoFatura(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblListaExames.Text, lblidpostodecoleta.Text)

                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                '*** Aquela matefaka maluca que tem de ser 2 páginas, e outra que tem de ser 1. '***
                Call configuraPaginaRpt(False, 1, 0, 1, 1, ReportViewer1)

            Case "09"  '*** Fatura por Cliente e Pedido, mas da para ajustar para trabalhar com a carta/modelo ***
                vTitulo = lbltitulo.Text
                Dim clnPedidoFaturaCliente As New clnPedidos
                dsPedidos = clnPedidoFaturaCliente.PesquisarPedidoFaturaClientes(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblListaExames.Text, lblidpostodecoleta.Text)

                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                '*** Aquela matefaka maluca que tem de ser 2 páginas, e outra que tem de ser 1. '***
                Call configuraPaginaRpt(False, 1, 0, 1, 1, ReportViewer1)

            Case "10"  '*** Fatura por Cliente e Pedido, mas da para ajustar para trabalhar com a carta/modelo ***
                vTitulo = lbltitulo.Text
                Dim clnPedidoFaturaDadosClie As New clnPedidos
                dsPedidos = clnPedidoFaturaDadosClie.PesquisarPedidoFaturaDadosClie(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblListaExames.Text, lblidpostodecoleta.Text)

                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                '*** Aquela matefaka maluca que tem de ser 2 páginas, e outra que tem de ser 1. '***
                Call configuraPaginaRpt(False, 1, 0, 1, 1, ReportViewer1)

            Case "11"
                vTitulo = lbltitulo.Text
                Dim clnPedidoCompletoFF As New clnPedidos
                dsPedidos = clnPedidoCompletoFF.PesquisarPedidoCompleto(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblidpostodecoleta.Text, lblListaExames.Text)
                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                Call configuraPaginaRpt(True, 1, 1, 1, 1, ReportViewer1)

            Case "12"
                vTitulo = lbltitulo.Text
                Dim clnPedidoDADOSACESSO As New clnPedidos
                dsPedidos = clnPedidoDADOSACESSO.PesquisarPedidoDadosAcessoInternet(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblListaExames.Text, lblidpostodecoleta.Text)
                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                Call configuraPaginaRpt(False, 1, 0, 1, 1, ReportViewer1)
            Case "13"     'Neste caso o "MAPA" relatorio 08 é igual ao pedido completo, com mais duas colunas (qtd e valor), e a totalização por exame, e um campo para observações no final, para anotações quando era feito manualmente/mão

                vTitulo = lbltitulo.Text
                Dim clnPedidoMapa As New clnPedidos
                dsPedidos = clnPedidoMapa.PesquisarPedidoCompletoMapa(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblidpostodecoleta.Text, lblListaExames.Text)

                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                Call configuraPaginaRpt(False, 1, 0, 1, 1, ReportViewer1)

            Case "14"

                vTitulo = lbltitulo.Text
                Dim clnPedidoFatura As New clnPedidos
                dsPedidos = clnPedidoFatura.PesquisarPedidoFaturaTempo(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblListaExames.Text, lblidpostodecoleta.Text)

                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If

                Call configuraPaginaRpt(False, 1, 0, 1, 1, ReportViewer1)
            Case "15"
                ' The only report with a fixed title instead of lbltitulo. Its extra filter comes
                ' from the combo on the default frmImpPedidosR instance, which must still hold the
                ' user's choice.
                vTitulo = "IMPRESSÃO DE ESTATÍSTICAS"
                Dim clnPedidoEstatistica As New clnPedidos
                dsPedidos = clnPedidoEstatistica.PesquisarPedidoEstatistica(lbldata1.Text, lbldata2.Text, lblidconvenio.Text, lblparametro.Text, vpagina, lblidrequisitante.Text, lblidinstituicao.Text, lblidpostodecoleta.Text, frmImpPedidosR.cboidestatistica.Text)

                If dsPedidos.Tables(0).Rows.Count = 0 Then
                    MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
                    dsPedidos.Dispose()
                    Exit Sub
                End If
                Call configuraPaginaRpt(False, 1, 0, 1, 1, ReportViewer1)

            ' Returning here leaves dsPedidos unassigned, which is why the shared code below is
            ' never reached for an unknown code.
            Case Else
                Exit Sub
        End Select

        '*** configuraPagina(vPaisagem) - true = paisagem/false = retrato ***
        ReportViewer1.ProcessingMode = ProcessingMode.Local
        ' The file name uses the raw code, for example "14" gives rel_pedido14.rdlc, so each code
        ' needs a matching file in the Relatorios folder.
        ReportViewer1.LocalReport.ReportPath = Environment.CurrentDirectory + "\Relatorios\rel_pedido" + pRelatorio + ".rdlc"

        ' Both handlers are attached to the same SubreportProcessing event, so every subreport
        ' instance receives both the "dsPedidos" and "dsMedicamentos" sources and uses the one its
        ' definition names.
        If pRelatorio = "07" Then  '*** Só faz sentido para o relatório 'mapa', verifica se há registros para serem impressos ***
            AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessingMapa
            AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessingMedicamentos
        End If

        ReportViewer1.LocalReport.EnableExternalImages = True

        ReportViewer1.LocalReport.DataSources.Clear()
        ' The main report reads dataset "dsPedidos"; the subreport handlers add their own sources
        ' per instance rather than through this list.
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsPedidos", dsPedidos.Tables(0)))
        ReportViewer1.DocumentMapCollapsed = True

        '*** Define os dados da empresa ***
        buscaDadosEmpresa(vTitulo, ReportViewer1)
        param = New ReportParameter("pCriterios", "Critérios: " + lblcriterio.Text, True)
        ReportViewer1.LocalReport.SetParameters(param)

        ' Same flow as the chart routine: direct print then close, or refresh the preview,
        ' followed by disposal and the optional PDF export.
        If chkDiretoImpressora.Checked = True Then
            Using printDoc As New PrintReportSample.ReportPrintDocument(ReportViewer1.LocalReport)
                printDoc.Print()
                Me.Close()
            End Using
        Else
            ReportViewer1.RefreshReport()
        End If

        dsPedidos.Dispose()

        '*** Se foi escolhido 'mandar para arquivo PDF' então abre o arquivo recem criado ***
        If chkPDF.Checked = True Then
            ' The report code becomes the PDF file name prefix, for example "12_<hash>.pdf" in the
            ' temp folder.
            Dim vCaminhoArquivoPDF As String = retornaCaminhoArquivoPDF(ReportViewer1, pRelatorio)
            If vCaminhoArquivoPDF <> "" Then
                Try
                    System.Diagnostics.Process.Start(vCaminhoArquivoPDF)
                Catch ex As Exception
                    MsgBox("Erro na visualização do arquivo. Certifique-se que você tenha um leitor de PDF padrão instalado em seu computador", MsgBoxStyle.Critical, "Visualizar em PDF")
                    Me.Close()
                End Try
            End If
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Runs once for each subreport instance the report engine processes. It reads the exam and
    ''' order ids the main report passes as subreport parameters and loads that pair's map rows.
    ''' </summary>
    Private Sub LocalReport_SubreportProcessingMapa(ByVal Sender As Object, ByVal e As Microsoft.Reporting.WinForms.SubreportProcessingEventArgs)

        Dim clnControleMapa As New clnPedidos
        Dim dsctrl As DataSet
        Dim dsPeds As Object
        Dim pIdpedido As Object
        Dim pIdExameLaudo As Object
        dsPeds = CType(Sender, LocalReport).DataSources.Item("dsPedidos")
        ' Values.First is the parameter's first string value; Int32.Parse throws if the subreport
        ' does not pass "pidexamelaudo" or passes a non-numeric value, which aborts the render.
        pIdExameLaudo = Int32.Parse(e.Parameters("pidexamelaudo").Values.First)
        pIdpedido = Int32.Parse(e.Parameters("pidpedido").Values.First)

        '*** Passar os parâmetros obtidos acima ***
        dsctrl = clnControleMapa.PesquisarControleMapaSub(pIdExameLaudo, pIdpedido)
        ' The subreport's dataset must also be named "dsPedidos"; the name is scoped to the
        ' subreport, so it does not clash with the main report's source.
        e.DataSources.Add(New ReportDataSource("dsPedidos", dsctrl.Tables(0)))

    End Sub

    ''' <summary>
    ''' Second handler on the same event. For each subreport it loads the medication rows of the
    ''' order given by the "pidpedido" parameter and exposes them as "dsMedicamentos".
    ''' </summary>
    Private Sub LocalReport_SubreportProcessingMedicamentos(ByVal Sender As Object, ByVal e As Microsoft.Reporting.WinForms.SubreportProcessingEventArgs)
        Dim clnPedidos As New clnPedidosmedicamento
        Dim dsCons As DataSet
        Dim dsPeds As Object
        Dim pidpedido As Object
        dsPeds = CType(Sender, LocalReport).DataSources.Item("dsPedidos")
        ' Parsed as Int32 before the search, so a missing or non-numeric "pidpedido" parameter
        ' throws here.
        pidpedido = Int32.Parse(e.Parameters("pidpedido").Values.First)

        '*** Pesquisa idpedido (dsConsulta)***
        dsCons = clnPedidos.Pesquisar("idpedido", "=", pidpedido, "System.Integer")

        '*** Passar os parâmetros obtidos acima ***
        e.DataSources.Add(New ReportDataSource("dsMedicamentos", dsCons.Tables(0)))
    End Sub

    ''' <summary>
    ''' Builds the client card from the client whose id is in lblCod1, plus photo, barcode, blood
    ''' group and insurer taken from the open client forms. It always shows the preview; there is no
    ''' empty check, direct print or PDF path.
    ''' </summary>
    Private Sub impCarteirinha()
        Dim da As New MySqlDataAdapter

        ReportViewer1.ProcessingMode = ProcessingMode.Local
        ReportViewer1.LocalReport.ReportPath = Environment.CurrentDirectory + "\Relatorios\rpt_carteirinha.rdlc"

        '*** Permitir imagens externas no relatório ***
        ReportViewer1.LocalReport.EnableExternalImages = True

        ReportViewer1.LocalReport.DataSources.Clear()

        Dim dsClientes As DataSet
        Dim clnClientes As New clnClientes
        ' The id is passed as text with the "System.Integer" type name to the generic Pesquisar
        ' search, and the card reads the returned table as "dsClientes".
        dsClientes = clnClientes.Pesquisar("idcliente", "=", lblCod1.Text, "System.Integer")

        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsClientes", dsClientes.Tables(0)))

        ReportViewer1.DocumentMapCollapsed = True

        '*** Define os dados da empresa ***
        buscaDadosEmpresa(Me.Text, ReportViewer1)

        '***Se o mesmo form estiver aberto, então pgga a imagem de jpeg e grava em disco, caso contrário usa o default***
        If IsNothing(frmClientes.picFoto01.Image) = True Then
            ' Without a photo in frmClientes the card still gets an image file, the resource
            ' "noimage", so pLocalFoto always points at a saved picture.
            PictureBox2.Image = My.Resources.noimage  '*** Como default usar a imgem do My.Resouces "noimage.jpg" ***
        Else
            PictureBox2.Image = frmClientes.picFoto01.Image
        End If

        ' The barcode image is taken from frmImpClientes, a different form from the photo's, with
        ' the same fallback to the "noimage" resource.
        If IsNothing(frmImpClientes.picBarras.Image) = True Then
            PictureBox3.Image = My.Resources.noimage  '*** Como default usar a imgem do My.Resouces "noimage.jpg" ***
        Else
            PictureBox3.Image = frmImpClientes.picBarras.Image
        End If

        Dim vgrupo As String = ""
        Dim vfator As String = ""

        ' The group is wrapped in literal double quotes. An empty combo leaves vgrupo empty, which
        ' later suppresses the whole blood group line.
        If frmClientes.cbogruposanguineo.Text <> "" Then
            vgrupo = """" + frmClientes.cbogruposanguineo.Text + """"
        End If

        ' Only the exact texts "-" and "+" are mapped; any other text leaves vfator empty, so only
        ' the quoted group is printed.
        If frmClientes.cbofatorrh.Text <> "" Then
            If frmClientes.cbofatorrh.Text = "-" Then
                vfator = "NEGATIVO(-)"
            ElseIf frmClientes.cbofatorrh.Text = "+" Then
                vfator = "POSITIVO(+)"
            End If

        End If

        Dim vGrupoSanguineo As String = ""
        ' For example group A with factor "-" gives: Grupo Sanguíneo/Fator RH: "A" NEGATIVO(-). A
        ' factor without a group yields an empty string.
        vGrupoSanguineo = IIf(vgrupo <> "", "Grupo Sanguíneo/Fator RH: " + vgrupo + " " + vfator, "")

        '*** Gravar imagem no disco e pegar o caminho ***
        Dim vLocalFoto As String = gravaImagemEmDisco(PictureBox2, "fotocliente_" + frmClientes.txtCodigo.Text + ".jpg")
        ' The barcode goes through the PNG writer, whose file name gets a date and time prefix,
        ' while the photo keeps a fixed name per client code and is overwritten on each run.
        Dim vLocalCodBarras As String = gravaImagemEmDiscoPng(PictureBox3, "codbarrascliente_" + frmClientes.txtCodigo.Text + ".png")
        ' All card parameters are set after buscaDadosEmpresa. The image parameters carry file
        ' URIs, which the report can load because EnableExternalImages was turned on above.
        Dim paramConv As New ReportParameter("pConvenioPadrao", frmClientes.cboidconvenio.Text, True)
        ReportViewer1.LocalReport.SetParameters(paramConv)

        Dim paramGrp As New ReportParameter("pGrupoSanguineo", vGrupoSanguineo, True)
        ReportViewer1.LocalReport.SetParameters(paramGrp)

        Dim paramFoto As New ReportParameter("pLocalFoto", vLocalFoto, True)
        ReportViewer1.LocalReport.SetParameters(paramFoto)

        Dim paramBarra As New ReportParameter("pLocalCodBarras", vLocalCodBarras, True)
        ReportViewer1.LocalReport.SetParameters(paramBarra)

        Dim paramSITE As New ReportParameter("pSiteResultados", vNomeWebSiteResultados, True)
        ReportViewer1.LocalReport.SetParameters(paramSITE)

        ' Portrait with margins of one hundredth of an inch on each side.
        configuraPaginaRpt(False, 1, 1, 1, 1, ReportViewer1)

        Dim vLocalQRCode As String = gravaImagemEmDisco(PictureBox2, "qrcode_recibo_" + Replace(TirarAcento(frmClientes.txtnome.Text), " ", "_", 1) + ".jpg")
        Dim paramQRCode As New ReportParameter("pLocalQRCode", vLocalQRCode, True)

        ' RefreshReport renders with every data source and parameter set so far, so any new
        ' parameter must be set above this call.
        ReportViewer1.RefreshReport()

    End Sub

    ''' <summary>
    ''' Prints the order history of the client whose id is in lblCod1, using the fixed layout
    ''' rel_pedido08 with the same print, preview and PDF flow as the order reports.
    ''' </summary>
    Private Sub impHistoricoExames()

        '*** Preparação dos dados para o cabeçalho ***

        Dim dsPedidos As DataSet
        Dim vTitulo As String = ""
        Dim vpagina As Boolean

        vpagina = (lblStatus.Text.ToUpper = "TODOS" Or lblStatus.Text = "True")       '*** Se for 'todos' o status então imprime a praça ***

        vTitulo = lbltitulo.Text

        Dim clnPedido As New clnPedidos
        ' The client id goes to the query as label text without conversion.
        dsPedidos = clnPedido.PesquisarHistoricoPedidoCliente(lblCod1.Text)
        '-----------------------------------------------------------------------------

        If dsPedidos.Tables(0).Rows.Count = 0 Then
            MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
            dsPedidos.Dispose()
        Else
            '*** configuraPagina(vPaisagem) - true = paisagem/false = retrato ***
            ReportViewer1.ProcessingMode = ProcessingMode.Local
            ' No configuraPaginaRpt call here, so page settings are those left by the
            ' ReportViewer1.Reset in Load.
            ReportViewer1.LocalReport.ReportPath = Environment.CurrentDirectory + "\Relatorios\rel_pedido08.rdlc"

            '*** Permitir imagens externas no relatório ***
            ReportViewer1.LocalReport.EnableExternalImages = True

            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsPedidos", dsPedidos.Tables(0)))
            ReportViewer1.DocumentMapCollapsed = True

            '*** Define os dados da empresa ***
            buscaDadosEmpresa(vTitulo, ReportViewer1)

            ' Replaces the usual filter description with the client code, for example " Código
            ' Cliente: 42".
            Dim param As New ReportParameter("pCriterios", " Código Cliente: " + lblCod1.Text, True)
            ReportViewer1.LocalReport.SetParameters(param)

            If chkDiretoImpressora.Checked = True Then
                Using printDoc As New PrintReportSample.ReportPrintDocument(ReportViewer1.LocalReport)
                    printDoc.Print()
                    Me.Close()
                End Using
            Else
                ReportViewer1.RefreshReport()
            End If

            dsPedidos.Dispose()

            '*** Se foi escolhido 'mandar para arquivo PDF' então abre o arquivo recem criado ***
            If chkPDF.Checked = True Then
                ' The PDF prefix is the fixed "08", matching the layout used, not a report code
                ' from lblCod1.
                Dim vCaminhoArquivoPDF As String = retornaCaminhoArquivoPDF(ReportViewer1, "08")
                If vCaminhoArquivoPDF <> "" Then
                    Try
                        System.Diagnostics.Process.Start(vCaminhoArquivoPDF)
                    Catch ex As Exception
                        MsgBox("Erro na visualização do arquivo. Certifique-se que você tenha um leitor de PDF padrão instalado em seu computador", MsgBoxStyle.Critical, "Visualizar em PDF")
                        Me.Close()
                    End Try
                End If
                Me.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Prints the map for the single order whose id is in lblCod1, reusing the map query with empty
    ''' filters and the two subreport handlers used by order report 07.
    ''' </summary>
    Private Sub impMapaIndividualExames()

        '*** Preparação dos dados para o cabeçalho ***

        Dim dsPedidos As DataSet
        Dim vTitulo As String = ""

        vTitulo = lbltitulo.Text

        Dim clnPedidoLaudo As New clnPedidos
        ' CInt throws on a non-numeric lblCod1, before any message or viewer setup. Empty dates
        ' and filters leave the order id as the only selection criterion.
        dsPedidos = clnPedidoLaudo.PesquisarControleMapa("", "", "", "tbpedidos.idpedido", False, "", "", CInt(lblCod1.Text))

        '-----------------------------------------------------------------------------

        If dsPedidos.Tables(0).Rows.Count = 0 Then
            MsgBox("Não existem registros para impressão", MsgBoxStyle.Exclamation, Me.Text)
            dsPedidos.Dispose()
        Else
            '*** configuraPagina(vPaisagem) - true = paisagem/false = retrato ***
            ReportViewer1.ProcessingMode = ProcessingMode.Local
            '*** Executa o relatório usando como base o modelo do Mapa sempre teremos 2 relactórios no visual studio pois o vb.net não aceita sub-relatório no visual basic ***
            ReportViewer1.LocalReport.ReportPath = Environment.CurrentDirectory + "\Relatorios\rel_pedido07b.rdlc"

            ' Attached before the report renders so the subreport events of rel_pedido07b find
            ' their data. The handlers read the ids from the subreport parameters, not from
            ' lblCod1.
            AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessingMapa
            AddHandler ReportViewer1.LocalReport.SubreportProcessing, AddressOf LocalReport_SubreportProcessingMedicamentos

            '*** Permitir imagens externas no relatório ***
            ReportViewer1.LocalReport.EnableExternalImages = True

            ReportViewer1.LocalReport.DataSources.Clear()
            ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsPedidos", dsPedidos.Tables(0)))
            ReportViewer1.DocumentMapCollapsed = True

            '*** Define os dados da empresa ***
            buscaDadosEmpresa(vTitulo, ReportViewer1)

            Dim param As New ReportParameter("pCriterios", " Pedido: " + lblCod1.Text, True)
            ReportViewer1.LocalReport.SetParameters(param)
            ' pMostrarProtocolo takes its value from the global vUsarProtocolo, so the report
            ' definition must declare this parameter.
            Dim paramUsarProtocolo As New ReportParameter("pMostrarProtocolo", vUsarProtocolo, True)
            ReportViewer1.LocalReport.SetParameters(paramUsarProtocolo)


            If chkDiretoImpressora.Checked = True Then
                Using printDoc As New PrintReportSample.ReportPrintDocument(ReportViewer1.LocalReport)
                    printDoc.Print()
                    Me.Close()
                End Using
            Else
                ReportViewer1.RefreshReport()
            End If

            dsPedidos.Dispose()

            '*** Se foi escolhido 'mandar para arquivo PDF' então abre o arquivo recem criado ***
            If chkPDF.Checked = True Then
                Dim vCaminhoArquivoPDF As String = retornaCaminhoArquivoPDF(ReportViewer1, "08")
                If vCaminhoArquivoPDF <> "" Then
                    Try
                        System.Diagnostics.Process.Start(vCaminhoArquivoPDF)
                    Catch ex As Exception
                        MsgBox("Erro na visualização do arquivo. Certifique-se que você tenha um leitor de PDF padrão instalado em seu computador", MsgBoxStyle.Critical, "Visualizar em PDF")
                        Me.Close()
                    End Try
                End If
                Me.Close()
            End If
        End If

    End Sub

    Private Sub impTabelaDePrecos()

        Dim da As New MySqlDataAdapter

        ReportViewer1.ProcessingMode = ProcessingMode.Local
        ReportViewer1.LocalReport.ReportPath = Environment.CurrentDirectory + "\Relatorios\rel_tabprecos.rdlc"

        '*** Permitir imagens externas no relatório ***
        ReportViewer1.LocalReport.EnableExternalImages = True

        ReportViewer1.LocalReport.DataSources.Clear()

        Dim dsPrecos As DataSet
        Dim clnExames As New clnExames
        If lblCod1.Text = "TODOS" Then
            dsPrecos = clnExames.PesquisarTabelaDePrecos("preco.descricao", "<>", "''", "System.Integer")
        Else
            dsPrecos = clnExames.PesquisarTabelaDePrecos("preco.descricao", "=", "'" + MySqlHelper.EscapeString(lblCod1.Text) + "'", "System.Integer")
        End If

        ' There is no empty check here; an empty result still renders the layout without rows.
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsPrecos", dsPrecos.Tables(0)))
        ReportViewer1.DocumentMapCollapsed = True

        '*** Define os dados da empresa ***
        buscaDadosEmpresa(Me.Text, ReportViewer1)
        Call configuraPaginaRpt(False, 1, 0, 1, 1, ReportViewer1)

        If chkDiretoImpressora.Checked = True Then
            Using printDoc As New PrintReportSample.ReportPrintDocument(ReportViewer1.LocalReport)
                printDoc.Print()
                Me.Close()
            End Using
        Else
            ReportViewer1.RefreshReport()
        End If

        dsPrecos.Dispose()

        '*** Se foi escolhido 'mandar para arquivo PDF' então abre o arquivo recem criado ***
        If chkPDF.Checked = True Then
            ' The fixed prefix "precos" names the PDF regardless of which table was printed.
            Dim vCaminhoArquivoPDF As String = retornaCaminhoArquivoPDF(ReportViewer1, "precos")
            If vCaminhoArquivoPDF <> "" Then
                Try
                    System.Diagnostics.Process.Start(vCaminhoArquivoPDF)
                Catch ex As Exception
                    MsgBox("Erro na visualização do arquivo. Certifique-se que você tenha um leitor de PDF padrão instalado em seu computador", MsgBoxStyle.Critical, "Visualizar em PDF")
                    Me.Close()
                End Try
            End If
            Me.Close()
        End If


    End Sub

    Private Sub impOrcamentoDeExames()

        '*** Não pode estar vazio, se estiver não faça nada ***

        Dim dsOrcamento As DataSet
        Dim clnOrcamento As New clnOrcamentos
        If lblCod1.Text = "TODOS" Then
            dsOrcamento = clnOrcamento.PesquisarRPTOrcamemento("b.idorcamento", "<>", "''", "System.Integer")
        Else
            dsOrcamento = clnOrcamento.PesquisarRPTOrcamemento("b.idorcamento", "=", "'" + MySqlHelper.EscapeString(lblCod1.Text) + "'", "System.Integer")
        End If

        ' Checks for rows before touching the viewer, so an empty result returns with the viewer
        ' still cleared from Load.
        If dsOrcamento.Tables(0).Rows.Count = 0 Then
            MsgBox("Não há registros para imprimir", MsgBoxStyle.Exclamation, Me.Text)
            dsOrcamento.Dispose()
            Exit Sub
        End If

        Dim da As New MySqlDataAdapter

        ReportViewer1.ProcessingMode = ProcessingMode.Local
        ReportViewer1.LocalReport.ReportPath = Environment.CurrentDirectory + "\Relatorios\rel_orcamento.rdlc"

        '*** Permitir imagens externas no relatório ***
        ReportViewer1.LocalReport.EnableExternalImages = True

        ReportViewer1.LocalReport.DataSources.Clear()
        ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource("dsOrcamento", dsOrcamento.Tables(0)))
        ReportViewer1.DocumentMapCollapsed = True

        '*** Define os dados da empresa ***
        buscaDadosEmpresa(Me.Text, ReportViewer1)
        Call configuraPaginaRpt(False, 1, 0, 1, 1, ReportViewer1)

        If chkDiretoImpressora.Checked = True Then
            Using printDoc As New PrintReportSample.ReportPrintDocument(ReportViewer1.LocalReport)
                printDoc.Print()
                Me.Close()
            End Using
        Else
            ReportViewer1.RefreshReport()
        End If

        dsOrcamento.Dispose()

        '*** Se foi escolhido 'mandar para arquivo PDF' então abre o arquivo recem criado ***
        If chkPDF.Checked = True Then
            ' The quote PDF also uses the prefix "precos", so quote and price table exports share
            ' the same naming pattern in the temp folder.
            Dim vCaminhoArquivoPDF As String = retornaCaminhoArquivoPDF(ReportViewer1, "precos")
            If vCaminhoArquivoPDF <> "" Then
                Try
                    System.Diagnostics.Process.Start(vCaminhoArquivoPDF)
                Catch ex As Exception
                    MsgBox("Erro na visualização do arquivo. Certifique-se que você tenha um leitor de PDF padrão instalado em seu computador", MsgBoxStyle.Critical, "Visualizar em PDF")
                    Me.Close()
                End Try
            End If
            Me.Close()
        End If


    End Sub

    ''' <summary>
    ''' Loads the company settings row and sets the header parameters every report here uses: title,
    ''' company, address, contacts, logo file, footer and version. Callers set their own parameters
    ''' after this one, and each report definition must declare all seven.
    ''' </summary>
    Private Sub buscaDadosEmpresa(ByVal pTitulo As String, ByVal pReport As ReportViewer)

        Dim clnParametro As New clnParametros
        ' Settings always come from the row with id 1; the values are read from the public members
        ' the Buscar call fills.
        clnParametro.Buscar("idparametro", 1)
        Dim vEndereco As String = clnParametro.endereco
        Dim vfone As String = ""
        ' The compared texts are the empty masked-input patterns, so a phone left blank in the
        ' mask is treated as no phone rather than printed as punctuation.
        If clnParametro.telefone <> "(  )     -" Then
            vfone = clnParametro.telefone
        End If

        ' The mobile is appended with a slash. For phone T and mobile C the result is "T/C"; with
        ' only C it is "C".
        If IsDBNull(clnParametro.celular) = False Then
            If clnParametro.celular <> "(  )      -" Then
                vfone = If(vfone <> "", vfone + "/", "") + clnParametro.celular
            End If
        End If
        Dim vNomeEmpresa As String = ""
        vNomeEmpresa = clnParametro.nomefantasia
        Dim vsite As String = clnParametro.siteweb

        '*******
        Dim vCNPj As String = ""
        If clnParametro.cnpj <> "" Then
            vCNPj = "CNPJ: " + clnParametro.cnpj
        End If

        Dim vIM As String = ""
        If clnParametro.inscmunicipal <> "" Then
            vIM = " IM: " + clnParametro.inscmunicipal
        End If

        Dim vContatos As String = ""
        ' For phone text P the contacts line is "Fone: P - " followed by the site; without phones
        ' it holds only the site.
        vContatos = IIf(vfone <> "", "Fone: " + vfone + " - ", "") & vsite

        Dim vIE As String = ""
        If clnParametro.inscestadual <> "" Then
            vIE = " IE: " + clnParametro.inscestadual
        End If

        Dim msgRodape As String = ""
        Dim msgTermoResp As String = ""

        ' The footer text is filled only for the caption "XXX"; for every other caption pMsgRodape
        ' is sent empty.
        Select Case Me.Text
            Case "XXX"
                msgRodape = clnParametro.msgrodapelaudos
                Dim paramTermo As New ReportParameter("pTermoResp", msgTermoResp, True)
                pReport.LocalReport.SetParameters(paramTermo)
            Case "XXX2"
                msgTermoResp = clnParametro.msgrodaperecibopedido
        End Select

        Dim factory As New clsDados
        ' Loads the "logo" blob of settings row 1 into PictureBox1, which then serves as the image
        ' source for the file written below.
        factory.retornaBlobDeArquivoMy("tbparametros", "idparametro", 1, "logo", "", PictureBox1)

        If IsNothing(PictureBox1.Image) = True Then
            '*** My.resources da classe frmImp "Resources.Designer.vb"
            PictureBox1.Image = My.Resources.noimage  '*** Como default usar a imgem do My.Resouces "noimage.jpg" ***
        End If

        ' The logo is written as logo.jpg and the parameter receives its file URI, overwriting the
        ' previous logo file each time a report runs.
        Dim vLogo As String = gravaImagemEmDisco(PictureBox1, "logo.jpg")

        Dim paramTitulo As New ReportParameter("pTitulo", pTitulo, True)
        Dim paramEmpresa As New ReportParameter("pEmpresa", vNomeEmpresa, True)
        Dim paramEndereco As New ReportParameter("pEndereco", vEndereco, True)
        Dim paramContatos As New ReportParameter("pContatos", vContatos, True)
        Dim paramLogo As New ReportParameter("pLocalLogo", vLogo, True)
        Dim paramMsgRodape As New ReportParameter("pMsgRodape", msgRodape, True)
        ' The version text combines a fixed prefix with the global vVersao.
        Dim paramVersao As New ReportParameter("pVersao", "Jalnenex - " + vVersao, True)

        pReport.LocalReport.SetParameters(paramTitulo)
        pReport.LocalReport.SetParameters(paramEmpresa)
        pReport.LocalReport.SetParameters(paramEndereco)
        pReport.LocalReport.SetParameters(paramContatos)
        pReport.LocalReport.SetParameters(paramLogo)
        pReport.LocalReport.SetParameters(paramMsgRodape)
        pReport.LocalReport.SetParameters(paramVersao)

        '*** Define os dados da empresa ***
        clnParametro = Nothing
    End Sub

    ''' <summary>
    ''' Writes a picture as JPEG and returns its location as a file URI for the report's external
    ''' image. It tries the temp folder, then the global vPathImagens, then "c:\temp\", and judges
    ''' success only by whether the file exists afterwards.
    ''' </summary>
    Private Function gravaImagemEmDisco(ByVal pBox As PictureBox, ByVal pnomeLogo As String) As String

        Dim vLogo As Image = pBox.Image

        '*** Abre o LOGOTIPO e grava no disco ***
        Dim vlocal As String = New Uri(IO.Path.GetTempPath + pnomeLogo).AbsoluteUri
        Dim vlocal2 As String = New Uri(IO.Path.GetTempPath + pnomeLogo).LocalPath

        '***-----------------------------------------------------------

        If IO.File.Exists(vlocal2) Then
            ' Deleting the old file first makes the later File.Exists test reflect this save, not
            ' a file left by an earlier run.
            IO.File.Delete(vlocal2)
        End If

        '***************************************************************************

        Try
            ' Save errors, including a PictureBox with no image, are swallowed; the File.Exists
            ' test below decides whether the next folder is tried.
            vLogo.Save(vlocal2, System.Drawing.Imaging.ImageFormat.Jpeg)
        Catch ex As Exception

        End Try

        ' The fallback folder is used only when vPathImagens is not empty, and the last fallback
        ' runs if that also leaves no file.
        If Not IO.File.Exists(vlocal2) Then

            If vPathImagens <> "" Then

                vlocal = New Uri(vPathImagens + pnomeLogo).AbsoluteUri
                vlocal2 = New Uri(vPathImagens + pnomeLogo).LocalPath

                '***-----------------------------------------------------------
                If IO.File.Exists(vlocal2) Then
                    IO.File.Delete(vlocal2)
                End If

                '***************************************************************************
                Try
                    vLogo.Save(vlocal2, System.Drawing.Imaging.ImageFormat.Jpeg)
                Catch ex As Exception

                End Try

            End If

            If Not IO.File.Exists(vlocal2) Then

                ' Assigning the global changes vPathImagens for the rest of the process, so later
                ' calls try "c:\temp\" directly as their second location.
                vPathImagens = "c:\temp\"
                If IO.Directory.Exists(vPathImagens) = False Then

                    Try
                        IO.Directory.CreateDirectory(vPathImagens)
                    Catch ex As Exception
                        MsgBox("Erro durante a tentativa de criação da pasta " + vPathImagens + ". Cheque se você possui as permissões necessárias.", MsgBoxStyle.Information, Me.Text)
                    End Try

                End If

                vlocal = New Uri(vPathImagens + pnomeLogo).AbsoluteUri
                vlocal2 = New Uri(vPathImagens + pnomeLogo).LocalPath

                '***-----------------------------------------------------------
                If IO.File.Exists(vlocal2) Then
                    IO.File.Delete(vlocal2)
                End If

                '***************************************************************************
                Try
                    vLogo.Save(vlocal2, System.Drawing.Imaging.ImageFormat.Jpeg)
                Catch ex As Exception

                End Try

            End If

        End If

        ' The URI of the last location tried is returned even if its save also failed, so the
        ' report then looks for an image that may not exist.
        gravaImagemEmDisco = vlocal

    End Function

    ''' <summary>
    ''' Writes a picture as PNG under the temp folder with a date and time prefix and returns its
    ''' file URI, or an empty string if the save fails. There is no fallback folder here.
    ''' </summary>
    Private Function gravaImagemEmDiscoPng(ByVal pBox As PictureBox, ByVal pNomeImagem As String) As String

        Dim vLogo As Image = pBox.Image
        ' Slashes from the date and colons from the time are removed, so a file name can be built
        ' from them. The spaces in the date text remain and become %20 in the URI.
        pNomeImagem = Replace(Date.Today.ToString, "/", "") + Replace(TimeOfDay.ToShortTimeString(), ":", "") + "_" + pNomeImagem
        pNomeImagem = Replace(Replace(pNomeImagem, ":", ""), "%", "")    '*** Para Evitar que contenha o caracter % na url que será gerada no CODQR ***

        '*** Abre o LOGOTIPO e grava no disco ***
        Dim vlocal As String = New Uri(IO.Path.GetTempPath + pNomeImagem).AbsoluteUri
        Dim vlocal2 As String = New Uri(IO.Path.GetTempPath + pNomeImagem).LocalPath
        ' The disk path is the unescaped local path and the URI keeps its escapes (such as %20),
        ' so both keep naming the same file.

        If IO.File.Exists(vlocal2) Then
            IO.File.Delete(vlocal2)
        End If

        Try
            ' A failed save returns "" at once; callers pass that empty string as the image
            ' parameter.
            vLogo.Save(vlocal2, System.Drawing.Imaging.ImageFormat.Png)  '*** Salva como Png, com a finalidade de não aparecer o problema de contados validando um jpg preto ***
        Catch ex As Exception
            gravaImagemEmDiscoPng = ""
            Exit Function   '*** Evitar tentar fazer outras inumeras gravações.
        End Try

        gravaImagemEmDiscoPng = vlocal

    End Function

    Private Sub configuraPagina(ByVal pPaisagem As Boolean)

        Dim settings As New Drawing.Printing.PageSettings

        '*** Parameter - Boolean - configura em Landscape/Paisagem ou Retrato ***
        settings.Landscape = pPaisagem

        '*** Define as margens TOP, RIGHT, BOTTOM e LEFT ***
        settings.Margins = New Drawing.Printing.Margins(100, 100, 100, 100)

        '*** Define o tamanho da página ***
        settings.PaperSize = New Drawing.Printing.PaperSize("A4", 824, 1169)

    End Sub

    ''' <summary>
    ''' Resets the viewer's page settings and applies orientation, margins and A4 size to the
    ''' viewer's default printer page settings. Margins takes left, right, top and bottom in that
    ''' order, in hundredths of an inch, so 1 means 0.01 inch.
    ''' </summary>
    Private Sub configuraPaginaRpt(ByVal pPaisagem As Boolean, ByVal pMargemEsquerda As Integer, ByVal pMargemDireita As Integer, ByVal pMargemSuperior As Integer, ByVal pMargemInferior As Integer, ByVal pRpt As ReportViewer)
        pRpt.ResetPageSettings()
        pRpt.ResumeLayout()

        Dim settings As New Drawing.Printing.PageSettings

        '*** Parameter - Boolean - configura em Landscape/Paisagem ou Retrato ***
        settings.Landscape = pPaisagem

        '*** Define as margens TOP, RIGHT, BOTTOM e LEFT ***
        settings.Margins = New Drawing.Printing.Margins(pMargemEsquerda, pMargemDireita, pMargemSuperior, pMargemInferior)

        '*** Define o tamanho da página ***
        settings.PaperSize = New Drawing.Printing.PaperSize("A4", 827, 1169)

        ' papel receives the A4 size but is not passed on; the three assignments below are what
        ' change the viewer.
        Dim papel As New Drawing.Printing.PaperSize
        papel = settings.PaperSize
        ' These settings go to the viewer's PrinterSettings, which holds the page setup the viewer
        ' uses when printing.
        pRpt.PrinterSettings.DefaultPageSettings.Margins = settings.Margins
        pRpt.PrinterSettings.DefaultPageSettings.PaperSize = settings.PaperSize
        pRpt.PrinterSettings.DefaultPageSettings.Landscape = settings.Landscape

    End Sub

    ''' <summary>
    ''' Renders the current LocalReport to PDF bytes and writes them to a temp file named from the
    ''' prefix and a generated hash. It returns the file path, or "" after showing a message when
    ''' rendering or writing throws.
    ''' </summary>
    Private Function retornaCaminhoArquivoPDF(ByVal pRpt As ReportViewer, ByVal pTipoImpressao As String) As String    'Para estes casos não foi considerado a configuração para folha paisagem

        Dim vretorno As String = ""

        '*** Se foi escolhido 'mandar para arquivo PDF' então abre o arquivo recem criado ***

        '**************************************************************************************************************************************************************
        '*** Problema apresentado ao imprimir arquivo PDF com ReportViewer - esse trecho de código relativo a impressão com 1 página foi incluido todos os relatórios ***
        '*** de pedidos e relatórios  ***
        '**************************************************************************************************************************************************************

        Try


            '*** Exportação para PDF *********************************************************************************************************
            '*** Variables 
            Dim warnings() As Microsoft.Reporting.WinForms.Warning = Nothing
            Dim streamids() As String = Nothing
            Dim mimeType As String = Nothing
            Dim encoding As String = Nothing
            Dim extension As String = Nothing

            '*** Setup the report viewer object and get the array of bytes 
            Dim bytes() As Byte = pRpt.LocalReport.Render("PDF", Nothing, mimeType, encoding, extension, streamids, warnings)

            ' The hash comes from today's date, the current time of day and the prefix, so
            ' separate exports are meant to get separate names.
            Dim vNomeArquivoPDF As String = GeraNomeHash(Date.Today.ToShortDateString, Date.Now.TimeOfDay.ToString, pTipoImpressao)
            Dim vArquivoPDF As String = System.IO.Path.GetTempPath() & pTipoImpressao & "_" & vNomeArquivoPDF & ".pdf"

            '*** Now that you have all the bytes representing the PDF report, build a file stream and write it out 
            Dim newFile As New System.IO.FileStream(vArquivoPDF, System.IO.FileMode.Create)
            ' FileMode.Create overwrites a file of the same name; all bytes are written in one
            ' call before the stream is closed.
            newFile.Write(bytes, 0, bytes.Length)
            newFile.Close()

            vretorno = vArquivoPDF

        Catch ex As Exception
            ' Any failure, including a render error inside the report, ends up here, so callers
            ' only see the empty return value.
            MsgBox("Não foi possível abrir o arquivo PDF para enviá-lo." + vbCr + "Certifique-se que ele esteja fechado e tente novamente", MsgBoxStyle.Exclamation, Me.Text)
            vretorno = ""
        End Try

        ' An empty return tells callers to skip opening the file.
        Return vretorno

    End Function

End Class
