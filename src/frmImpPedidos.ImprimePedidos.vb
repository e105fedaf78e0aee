' Prints or previews a set of order and exam reports for a chosen period, insurer, requester and
' institution. The Load handler fills the filter combos and sets the default period.
' imprimePedidos then takes a report code, resets the shared counters and totals, builds the title
' and loads dsPrint through a clnPedidos query chosen by that code. Only after the query does it
' create a PrintDocument with rptPedidos as its PrintPage handler and send it either to the print
' dialog or to a maximized preview. Page counters, totals, title, orientation and the dataset live
' in variables outside these methods, so the reset steps must run before printing begins.
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class frmImpPedidos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the three filter combos, appends an "all" entry to each and sets the default period
    ''' from the first day of the current month up to today.
    ''' </summary>
    Private Sub frmImpPedidos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ConfigForm(Me)
        EncheComboDesc(cboidconvenio, "tbconvenios", "nome", "idconvenio", "nome")
        cboidconvenio.Items.Add("TODOS OS CONVÊNIOS")
        EncheComboDesc(cboidinstituicao, "tbinstituicoes", "razaosocial", "idinstituicao", "razaosocial")
        cboidinstituicao.Items.Add("TODAS")
        EncheComboDesc(cboidrequisitante, "tbrequisitantes", "nome", "idrequisitante", "nome")
        cboidrequisitante.Items.Add("TODOS")
        ' CDate parses with the current culture. In month 7 the string "01/7/" plus the year is
        ' read as the first day of the month only where the culture puts the day first.
        mskdata1.Text = CStr(CDate("01/" & Month(Date.Today()) & "/" & Year(Date.Today())))
        mskdata2.Text = Date.Today().ToShortDateString
        cboidconvenio.SelectedText = "TODOS OS CONVÊNIOS"
        ' The label gets a numeric value here so the IsNumeric check that guards the insurer-bound
        ' reports passes while the "all" entry is the default.
        lblidconvenio.Text = "9999"
        cboidinstituicao.SelectedText = "TODAS"
        cboidrequisitante.SelectedText = "TODOS"

    End Sub
    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Zeroes the running exam count and the client, insurer, discount and advance totals. The
    ''' Final totals are not touched here; only reports 08 and 10 clear them.
    ''' </summary>
    Private Sub zeraValores()
        qtdExames = 0
        vValorACobrar = 0
        vTotalCliente = 0
        vTotalConvenio = 0

        vTotalGCliente = 0
        vTotalGDesconto = 0
        vTotalGConvenio = 0

        vTotalAdiantamento = 0

        vTotalDesconto = 0
    End Sub

    ''' <summary>
    ''' Reports are chosen by a two-character code. Any code other than 01, 02, 04, 05, 06, 08, 09
    ''' or 10 returns before a document is created, as does a failed insurer check.
    ''' </summary>
    Private Sub imprimePedidos(ByVal pRelatorio As String)

        ' These counters are not locals, so they keep their values between calls; each run starts
        ' them again at 1 and 0.
        paginaAtual = 1
        registroAtualLaudo = 0

        vreg = 0
        vNomeCliente = ""
        vNomePosto = ""
        vMesAno = ""
        vSecao = ""
        vPedido = ""

        zeraValores()

        ' vEscolha is set only when the box is checked. When it is unchecked, vEscolha keeps
        ' whatever value it already held, and that value goes into the title.
        If chktodos.Checked = True Then
            vEscolha = "Todos "
        End If

        ' Landscape is the default; reports 04, 08, 09 and 10 switch to portrait below.
        pLandscape = True
        Select Case pRelatorio.ToUpper
            Case Is = "01"
                '01 = "Relação de Pedidos de Exame"
                If Not IsNumeric(lblidconvenio.Text) Then
                    MsgBox("Selecione um convênio", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
                ' Requester and institution names are appended only when they are not the "all"
                ' entries. Mid cuts them to 20 characters, so a 32-character name contributes only
                ' its first 20.
                vTitulo = "RELAÇÃO DE PEDIDOS DE EXAME POR PERÍODO - " & cboidconvenio.Text & " - Status: " & vEscolha & " - (" & mskdata1.Text & " à " & mskdata2.Text & ")" & IIf(cboidrequisitante.Text <> "TODOS", " Req.: " & Mid(cboidrequisitante.Text, 1, 20), "") & IIf(cboidinstituicao.Text <> "TODAS", " Inst.: " & Mid(cboidinstituicao.Text, 1, 20), "")

                ' Reports 01 and 05 run this same query with the same arguments and differ only in
                ' title.
                dsPrint = New clnPedidos().PesquisarPedidoCompleto(mskdata1.Text, mskdata2.Text, lblidconvenio.Text, vCampoParametro, chktodos.Checked, lblidrequisitante.Text, lblidinstituicao.Text, "", "")

                ' Only the first table of the dataset is counted, and an empty result still goes
                ' on to printing.
                qtdRegistros = dsPrint.Tables(0).Rows.Count

            Case Is = "02"
                '02 = "SUS - Relação de Exames Realizados"

                vTitulo = "SUS - RELAÇÃO DE EXAMES REALIZADOS - MOD. 01 - Status: " & vEscolha & " - (" & mskdata1.Text & " à " & mskdata2.Text & ")" & IIf(cboidrequisitante.Text <> "TODOS", " Req.: " & Mid(cboidrequisitante.Text, 1, 20), "") & IIf(cboidinstituicao.Text <> "TODAS", " Inst.: " & Mid(cboidinstituicao.Text, 1, 20), "")

                ' Reports 02 and 06 skip the insurer check and do not pass the insurer id to their
                ' queries.
                dsPrint = New clnPedidos().PesquisarPedidoCompletoSUS(mskdata1.Text, mskdata2.Text, vCampoParametro, chktodos.Checked, lblidrequisitante.Text, lblidinstituicao.Text, "", "")
                qtdRegistros = dsPrint.Tables(0).Rows.Count

            Case Is = "04"
                '04 = "Relação de Exames por Período Mapa de mês (Novo Layout)"
                If Not IsNumeric(lblidconvenio.Text) Then
                    MsgBox("Selecione um convênio", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If

                vTitulo = "RELAÇÃO DE EXAME POR PERÍODO - " & cboidconvenio.Text & " - Status: " & vEscolha & " - (" & mskdata1.Text & " à " & mskdata2.Text & ")" & IIf(cboidrequisitante.Text <> "TODOS", " Req.: " & Mid(cboidrequisitante.Text, 1, 20), "") & IIf(cboidinstituicao.Text <> "TODAS", " Inst.: " & Mid(cboidinstituicao.Text, 1, 20), "")
                ' Report 04 is the only one that uses the Mapa query, and it prints in portrait.
                dsPrint = New clnPedidos().PesquisarPedidoCompletoMapa(mskdata1.Text, mskdata2.Text, lblidconvenio.Text, vCampoParametro, chktodos.Checked, lblidrequisitante.Text, lblidinstituicao.Text, "", "")

                qtdRegistros = dsPrint.Tables(0).Rows.Count

                pLandscape = False

            Case Is = "05"
                '05 = "Relação de Pedidos de Exame Mod01"
                If Not IsNumeric(lblidconvenio.Text) Then
                    MsgBox("Selecione um convênio", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
                vTitulo = "RELAÇÃO DE PEDIDOS DE EXAME POR PERÍODO - Mod. 02 - " & cboidconvenio.Text & " - Status: " & vEscolha & "- (" & mskdata1.Text & " à " & mskdata2.Text & ")" & IIf(cboidrequisitante.Text <> "TODOS", " Req.: " & Mid(cboidrequisitante.Text, 1, 20), "") & IIf(cboidinstituicao.Text <> "TODAS", " Inst.: " & Mid(cboidinstituicao.Text, 1, 20), "")
                dsPrint = New clnPedidos().PesquisarPedidoCompleto(mskdata1.Text, mskdata2.Text, lblidconvenio.Text, vCampoParametro, chktodos.Checked, lblidrequisitante.Text, lblidinstituicao.Text, "", "")

                qtdRegistros = dsPrint.Tables(0).Rows.Count

            Case Is = "06"

                vTitulo = "RELAÇÃO MENSAL DE PROCEDIMENTOS POR POSTO DE COLETA - (" & mskdata1.Text & " à " & mskdata2.Text & ")" & IIf(cboidrequisitante.Text <> "TODOS", " Req.: " & Mid(cboidrequisitante.Text, 1, 20), "") & IIf(cboidinstituicao.Text <> "TODAS", " Inst.: " & Mid(cboidinstituicao.Text, 1, 20), "")

                dsPrint = New clnPedidos().PesquisarProcedimentosMes(mskdata1.Text, mskdata2.Text, vCampoParametro, chktodos.Checked, lblidrequisitante.Text, lblidinstituicao.Text, "", "")
                qtdRegistros = dsPrint.Tables(0).Rows.Count

            Case Is = "08"

                If Not IsNumeric(lblidconvenio.Text) Then
                    MsgBox("Selecione um convênio", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If

                vTitulo = "RELAÇÃO DE EXAME POR PERÍODO - FATURA - " & cboidconvenio.Text & " - Status: " & vEscolha & " - (" & mskdata1.Text & " à " & mskdata2.Text & ")" & IIf(cboidrequisitante.Text <> "TODOS", " Req.: " & Mid(cboidrequisitante.Text, 1, 20), "") & IIf(cboidinstituicao.Text <> "TODAS", " Inst.: " & Mid(cboidinstituicao.Text, 1, 20), "")
                dsPrint = New clnPedidos().PesquisarPedidoFatura(mskdata1.Text, mskdata2.Text, lblidconvenio.Text, vCampoParametro, chktodos.Checked, lblidrequisitante.Text, lblidinstituicao.Text, "", "")

                qtdRegistros = dsPrint.Tables(0).Rows.Count

                pLandscape = False
                ' These final totals are cleared here by report 08 and below by report 10,
                ' separately from zeraValores; the other reports leave them as they were.
                vTotalGClienteFinal = 0
                vTotalGConvenioFinal = 0
                vTotalGDescontoFinal = 0

            Case Is = "09"
                '09 = Relação de Pacientes com Exames por Período
                If Not IsNumeric(lblidconvenio.Text) Then
                    MsgBox("Selecione um convênio", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If
                vTitulo = "RELAÇÃO DE PACIENTES POR PERÍODO - " & cboidconvenio.Text & " - Status: " & vEscolha & " - (" & mskdata1.Text & " à " & mskdata2.Text & ")" & IIf(cboidrequisitante.Text <> "TODOS", " Req.: " & Mid(cboidrequisitante.Text, 1, 20), "") & IIf(cboidinstituicao.Text <> "TODAS", " Inst.: " & Mid(cboidinstituicao.Text, 1, 20), "")
                ' CDbl cannot fail on format here because IsNumeric passed above. When the id
                ' equals vidSUS, the title is replaced with the FAA wording.
                If CDbl(lblidconvenio.Text) = vidSUS Then
                    vTitulo = "RELAÇÃO DE PACIENTES COM Nº DE FICHA DE ATENDIMENTO AMBULATORIAL - FAA " & cboidconvenio.Text & " - Status: " & vEscolha & " - (" & mskdata1.Text & " à " & mskdata2.Text & ")" & IIf(cboidrequisitante.Text <> "TODOS", " Req.: " & Mid(cboidrequisitante.Text, 1, 20), "") & IIf(cboidinstituicao.Text <> "TODAS", " Inst.: " & Mid(cboidinstituicao.Text, 1, 20), "")
                End If

                dsPrint = New clnPedidos().PesquisarPedidoFaturaClientes(mskdata1.Text, mskdata2.Text, lblidconvenio.Text, vCampoParametro, chktodos.Checked, lblidrequisitante.Text, lblidinstituicao.Text, "", "")

                qtdRegistros = dsPrint.Tables(0).Rows.Count

                pLandscape = False

            Case Is = "10"
                '10 = "Fatura por período dados do cliente (Novo Layout)"
                If Not IsNumeric(lblidconvenio.Text) Then
                    MsgBox("Selecione um convênio", MsgBoxStyle.Exclamation, Me.Text)
                    Exit Sub
                End If

                vTitulo = "RELAÇÃO DE EXAME POR PERÍODO - FATURA Mod. 2 - " & cboidconvenio.Text & " - Status: " & vEscolha & " - (" & mskdata1.Text & " à " & mskdata2.Text & ")" & IIf(cboidrequisitante.Text <> "TODOS", " Req.: " & Mid(cboidrequisitante.Text, 1, 20), "") & IIf(cboidinstituicao.Text <> "TODAS", " Inst.: " & Mid(cboidinstituicao.Text, 1, 20), "")
                ' Report 10 uses the client-data fatura query, while report 08 uses the plain
                ' fatura query. Both print in portrait and clear the final totals.
                dsPrint = New clnPedidos().PesquisarPedidoFaturaDadosClie(mskdata1.Text, mskdata2.Text, lblidconvenio.Text, vCampoParametro, chktodos.Checked, lblidrequisitante.Text, lblidinstituicao.Text, "", "")

                qtdRegistros = dsPrint.Tables(0).Rows.Count

                pLandscape = False
                vTotalGClienteFinal = 0
                vTotalGConvenioFinal = 0
                vTotalGDescontoFinal = 0

            Case Else
                Exit Sub

        End Select


        Try

            ' Declara e configura o PrintDocument ATRIBUIÇÃO DE VARIAVEIS DE FORMULÁRIO PARA A IMPRESSÃO
            Dim pdocPrint As New Printing.PrintDocument
            ' Orientation comes from pLandscape, which the chosen report branch has already set.
            pdocPrint.DefaultPageSettings.Landscape = pLandscape

            ' Monta a função que irá imprimir o relatório
            AddHandler pdocPrint.PrintPage, AddressOf rptPedidos

            ' ibPreview is fixed to True, so when the printer box is checked the print dialog path
            ' is taken.
            Dim ibPreview As Boolean = True

            'PRINCIPAL
            If chkImpressora.Checked = True Then

                If ibPreview = True Then
                    ' Mostra a tela de configuração da impressão
                    Dim pd As New PrintDialog
                    pd.Document = pdocPrint
                    ' Print runs only when the user confirms with OK. Cancel leaves nothing
                    ' printed, and the dialog is disposed either way.
                    Dim result As DialogResult = pd.ShowDialog()

                    ' Caso o usuário clique em Imprimir
                    If (result = DialogResult.OK) Then
                        ' A partir de agora a impressão já começou a ser processada
                        ' e as formatações definidas em relatorio.PrintPage são chamadas
                        ' para cada página. Como não queremos fazer nada ao terminar a
                        ' impressão, não precisamos de nenhum evento do objeto
                        ' Printing.PrintDocument
                        pdocPrint.Print()
                    End If
                    pd.Dispose()

                Else

                    pdocPrint.PrinterSettings.PrinterName = "Microsoft Print to PDF"
                    pdocPrint.PrinterSettings.PrintFileName = "c:\backup\mapa3.oxps"
                    pdocPrint.PrinterSettings.PrintFileName = "c:\backup\mapa3.pdf"
                    pdocPrint.PrinterSettings.PrintToFile = True
                    pdocPrint.Print()

                End If

            Else

                ' Configura o PrintPreviewDialog
                Dim popDialog As New PrintPreviewDialog

                ' Impressão na tela.
                popDialog.Document = pdocPrint
                ' A zoom of 1 shows the pages at 100 percent.
                popDialog.PrintPreviewControl.Zoom = 1
                ' The preview window takes the report title built in the chosen branch.
                popDialog.Text = vTitulo
                popDialog.ShowIcon = False
                popDialog.WindowState = FormWindowState.Maximized
                popDialog.ShowInTaskbar = True

                ' Mostra o popDialog
                popDialog.ShowDialog()
                ' ShowDialog is modal, so the preview is disposed only after the user closes it.
                popDialog.Dispose()

            End If
            ' The document is disposed after both the printer and the preview paths finish.
            pdocPrint.Dispose()


        Catch ex As Exception
            ' Se algo der errado, mete a boca!
            MsgBox(ex.Message & vbCrLf & ex.StackTrace, MsgBoxStyle.Critical)
        End Try


    End Sub

End Class
