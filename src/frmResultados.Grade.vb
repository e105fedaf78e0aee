' Fills the results form's exam grid from a dataset, one grid row per dataset row, and colours
' each grid row by the first workflow step it still lacks: collection, typing, release, printing
' or delivery. The action buttons for those steps become visible as matching rows are found. The
' Load handler hides those buttons first and then shows them by the form's Tag, which is also
' copied into vAcao and steers which rows the grid shows. vPrimeiro is set when the code box gets
' focus and cleared at the end of each grid fill, so only later refreshes move the selection back
' near the last row. The key handlers turn Enter into Tab and keep the code box numeric.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.IO.Directory
Imports ClosedXML.Excel


Partial Public Class frmResultados
    Inherits Form

    'MostraGridExames
    Private Sub mostragridexames(ByVal pds As DataSet)
        ' Most of these locals are reset at the top of each loop pass, but vTotalGeral,
        ' vValorRealGeral, vValorACobrarAjustadoGeral and vTotalDebitoGeral add up over every
        ' dataset row, including rows that vMostar keeps out of the grid.
        Dim b As Integer
        Dim vValorReal As Double = 0
        Dim vqtdCh As Double = 0
        Dim vAcrescimo As Double = 0
        Dim vVlconvenio As Double = 0
        Dim vdebito As Double = 0
        Dim vValorACobrarAjustado As Double = 0
        Dim vTotalGeral As Double = 0
        Dim vValorRealGeral As Double = 0
        Dim vValorACobrarAjustadoGeral As Double = 0
        Dim vTotalDebitoGeral As Double = 0
        Dim vleiaute As String = ""
        Dim vdatadigitacao As String = ""
        Dim vdataultimadigitacao As String = ""
        Dim vdataliberacao As String = ""
        Dim vdataimpressao As String = ""
        Dim vdataultimaimpressao As String = ""
        Dim vhorarioentrega As String = ""
        Dim vhorarioliberacao As String = ""
        Dim vpermiteliberacaoeletronica As Boolean = True
        Dim vmaterialpendente As Boolean = False
        Dim vresultado As String = ""
        Dim vCultura As Boolean = False
        Dim vMultiCulturas As Boolean = False

        Try
            ' Rows.Add fills cells by position, so columns 26 and 27 get the internet send date
            ' and the send status text; they follow the internet button's visibility, and any
            ' error (e.g. too few columns) is ignored.
            Dgv2.Columns(26).Visible = btnInternet.Visible
            Dgv2.Columns(27).Visible = btnInternet.Visible
        Catch
        End Try

        ' Saves the index of the selected row before the grid is cleared, so the cursor can go
        ' back there later; if several rows are selected the last one wins, and with none it stays
        ' 0.
        Dim vLinha As Integer = 0
        For b = 0 To Dgv2.RowCount - 1
            If Dgv2.Rows(b).Selected = True Then
                vLinha = b
            End If
        Next
        Dgv2.Rows.Clear()

        Dim vDataAssinatura As String
        Dim vDataEntrega As String = ""

        ' A non-numeric code leaves the grid empty and the exam counter unchanged.
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub

        ' Counts every dataset row, including rows that are not added to the grid in print mode.
        mskqtdexames.Text = pds.Tables(0).Rows.Count

        Dim vColunaDestaque As String = "selecao"

        ' The selection checkbox column appears only for print, review and typing; otherwise the
        ' exam name column gets the current-cell highlight.
        Dgv2.Columns("selecao").Visible = vAcao = "IMPRESSAO" Or vAcao = "CONFERENCIA" Or vAcao = "DIGITACAO"

        If Not Dgv2.Columns("selecao").Visible Then
            vColunaDestaque = "exame"
        End If

        ' vMostar is declared outside the loop; only in print mode is it set False for each row,
        ' and it turns True again only when the row has a release date after 1900, so print mode
        ' lists only released exams.
        Dim vMostar As Boolean = True
        For b = 0 To pds.Tables(0).Rows.Count - 1
            Dim vvlracobrar As Double = 0
            Dim vprevisaoentrega As String = ""
            Dim vDataColeta As String = ""
            Dim vDataAutorizacao As String = ""
            vValorReal = 0
            vqtdCh = 0
            ' A null company percentage counts as 100, so the whole adjusted amount goes to the
            ' debit total and nothing to the amount-to-charge total.
            vVlconvenio = 100
            vValorACobrarAjustado = 0
            vleiaute = ""
            vdatadigitacao = ""
            vdataultimadigitacao = ""
            vdataliberacao = ""
            vdataimpressao = ""
            vdataultimaimpressao = ""
            vDataEntrega = ""
            vhorarioentrega = ""
            vhorarioliberacao = ""
            vresultado = ""
            vDataAssinatura = ""
            Dim dStatusEnvio As String = ""
            vMultiCulturas = False
            vCultura = False

            ' The multi-culture flag is True only when "cultura" is non-null and "qtdparciais" is
            ' non-null and greater than zero; it fills the last grid column.
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("cultura")) Then
                vCultura = pds.Tables(0).Rows(b).Item("cultura")
                If Not IsDBNull(pds.Tables(0).Rows(b).Item("qtdparciais")) Then vMultiCulturas = pds.Tables(0).Rows(b).Item("qtdparciais") > 0
            End If

            If Not IsDBNull(pds.Tables(0).Rows(b).Item("dataenviointernet")) Then
                If IsDate(pds.Tables(0).Rows(b).Item("dataenviointernet")) Then
                    ' Only values that parse as dates are used, shown in short date format;
                    ' anything else leaves the column empty.
                    vDataAssinatura = CDate(pds.Tables(0).Rows(b).Item("dataenviointernet")).ToShortDateString
                End If
            End If
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("statusenviointernet")) Then
                ' Codes 0 to 3 map to the status texts; any other code leaves the status cell
                ' empty.
                Select Case (pds.Tables(0).Rows(b).Item("statusenviointernet"))
                    Case 0
                        dStatusEnvio = "Sem informação"
                    Case 1
                        dStatusEnvio = "Enviado: Sem confirmação de sucesso"
                    Case 2
                        dStatusEnvio = "Enviado: Sucesso no envio"
                    Case 3
                        dStatusEnvio = "Falha no envio"
                End Select
            End If

            If Not IsDBNull(pds.Tables(0).Rows(b).Item("valorreal")) Then vValorReal = pds.Tables(0).Rows(b).Item("valorreal")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("qtdCh")) Then vqtdCh = pds.Tables(0).Rows(b).Item("qtdCh")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("percentualpagoconvenio")) Then vVlconvenio = pds.Tables(0).Rows(b).Item("percentualpagoconvenio")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("valoracobrar")) Then vvlracobrar = pds.Tables(0).Rows(b).Item("valoracobrar")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("leiaute")) Then vleiaute = pds.Tables(0).Rows(b).Item("leiaute")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("datadigitacao")) Then
                vdatadigitacao = pds.Tables(0).Rows(b).Item("datadigitacao")
                ' The result text is fetched only for exams that have a typing date and two
                ' numeric report ids; otherwise the result column stays empty.
                If IsNumeric(pds.Tables(0).Rows(b).Item("idpedidoexamelaudo").ToString) And IsNumeric(pds.Tables(0).Rows(b).Item("idexamelaudo").ToString) Then
                    vresultado = retornaResultado(CInt(pds.Tables(0).Rows(b).Item("idpedidoexamelaudo").ToString), CInt(pds.Tables(0).Rows(b).Item("idexamelaudo").ToString))
                End If
            End If

            If Not IsDBNull(pds.Tables(0).Rows(b).Item("dataultimadigitacao")) Then vdataultimadigitacao = pds.Tables(0).Rows(b).Item("dataultimadigitacao")
            If vAcao = "IMPRESSAO" Then vMostar = False
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("dataliberacao")) Then
                ' A release date with a year of 1900 or earlier counts as not released: the date
                ' stays empty and, in print mode, the row stays hidden.
                If Year(CDate(pds.Tables(0).Rows(b).Item("dataliberacao"))) > 1900 Then
                    vdataliberacao = pds.Tables(0).Rows(b).Item("dataliberacao")
                    vMostar = True
                End If
            End If
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("dataimpressao")) Then vdataimpressao = pds.Tables(0).Rows(b).Item("dataimpressao")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("dataultimaimpressao")) Then vdataultimaimpressao = pds.Tables(0).Rows(b).Item("dataultimaimpressao")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("dataentrega")) Then
                ' The same cutoff applies to the delivery date, so rows with an early year are
                ' still coloured as awaiting delivery.
                If Year(CDate(pds.Tables(0).Rows(b).Item("dataentrega"))) > 1900 Then
                    vDataEntrega = pds.Tables(0).Rows(b).Item("dataentrega")
                End If
            End If
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("horarioentrega")) Then
                vhorarioentrega = pds.Tables(0).Rows(b).Item("horarioentrega")
            End If
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("horarioliberacao")) Then
                vhorarioliberacao = pds.Tables(0).Rows(b).Item("horarioliberacao")
            End If

            ' These two flags are not reset for each row, so a null in a later row keeps the
            ' previous row's value; only vmaterialpendente goes into the grid, while the
            ' permission cell takes the raw column value.
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("permiteliberacaoeletronica")) Then vpermiteliberacaoeletronica = pds.Tables(0).Rows(b).Item("permiteliberacaoeletronica")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("materialpendente")) Then vmaterialpendente = pds.Tables(0).Rows(b).Item("materialpendente")

            vAcrescimo = 0
            vdebito = 0
            ' With the surcharge and debit both zero, the adjusted amount is simply
            ' "valoracobrar".
            vValorACobrarAjustado = vvlracobrar
            vValorACobrarAjustado = vValorACobrarAjustado + vAcrescimo - vdebito
            vTotalGeral += vqtdCh
            vValorRealGeral += vValorReal
            ' Splits the adjusted amount by the company percentage: with 80 and 25%, 60 is added
            ' to the charge total and 20 to the debit total.
            vValorACobrarAjustadoGeral += vValorACobrarAjustado - ((vValorACobrarAjustado * vVlconvenio) / 100)
            vTotalDebitoGeral += (vValorACobrarAjustado - (vValorACobrarAjustado - ((vValorACobrarAjustado * vVlconvenio) / 100)))

            ' The column name "dataprevistaentreda" must match the query exactly as written.
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("dataprevistaentreda")) Then vprevisaoentrega = FormatDateTime(pds.Tables(0).Rows(b).Item("dataprevistaentreda"), DateFormat.ShortDate)
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("datacoleta")) Then vDataColeta = FormatDateTime(pds.Tables(0).Rows(b).Item("datacoleta"), DateFormat.ShortDate)
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("dataautorizacao")) Then vDataAutorizacao = FormatDateTime(pds.Tables(0).Rows(b).Item("dataautorizacao"), DateFormat.ShortDate)


            Dim vNomeAnalistaRetorno As String = ""
            Dim vLabApoio As String = ""
            Dim vNumerApoio As String = ""
            Dim vDataEnvioApoio As String = ""
            Dim vHorarioEnvioApoio As String = ""
            Dim vDataRetornoApoio As String = ""
            Dim vHorarioRetornoApoio As String = ""
            Dim vArquivoApoio As String = ""
            Dim vResponsavelApoio As String = ""
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("arquivoapoio")) Then vArquivoApoio = pds.Tables(0).Rows(b).Item("arquivoapoio")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("labapoio")) Then vLabApoio = pds.Tables(0).Rows(b).Item("labapoio")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("responsavelapoio")) Then vResponsavelApoio = pds.Tables(0).Rows(b).Item("responsavelapoio")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("numeroapoio")) Then vNumerApoio = pds.Tables(0).Rows(b).Item("numeroapoio")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("horarioenvioapoio")) Then vHorarioEnvioApoio = pds.Tables(0).Rows(b).Item("horarioenvioapoio")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("horarioretornoapoio")) Then vHorarioRetornoApoio = pds.Tables(0).Rows(b).Item("horarioretornoapoio")
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("dataenvioapoio")) Then vDataEnvioApoio = FormatDateTime(pds.Tables(0).Rows(b).Item("dataenvioapoio"), DateFormat.ShortDate)
            If Not IsDBNull(pds.Tables(0).Rows(b).Item("dataretornoapoio")) Then vDataRetornoApoio = FormatDateTime(pds.Tables(0).Rows(b).Item("dataretornoapoio"), DateFormat.ShortDate)

            Try
                vNomeAnalistaRetorno = ""
                If Not IsDBNull(pds.Tables(0).Rows(b).Item("nomeusuarioliberacao")) Then vNomeAnalistaRetorno = pds.Tables(0).Rows(b).Item("nomeusuarioliberacao")
                ' If adding a row fails, a message box shows the error and the method returns at
                ' once. The grid is left partly filled, rows are not coloured, and vPrimeiro is
                ' not cleared.
                If vMostar Then

                    Dgv2.Rows.Add(pds.Tables(0).Rows(b).Item("selecionado"),
                                            pds.Tables(0).Rows(b).Item("idpedidoexame").ToString,
                                            pds.Tables(0).Rows(b).Item("idpedido").ToString,
                                            pds.Tables(0).Rows(b).Item("idexame").ToString,
                                            pds.Tables(0).Rows(b).Item("exame").ToString,
                                            pds.Tables(0).Rows(b).Item("material").ToString,
                                            vDataColeta,
                                            FormatNumber(vValorReal, 2),
                                            FormatNumber(vqtdCh, 2),
                                            FormatNumber(vvlracobrar, 2),
                                            pds.Tables(0).Rows(b).Item("senhaautorizacaoconvenio").ToString,
                                            vDataAutorizacao,
                                            vprevisaoentrega,
                                            vresultado,
                                            pds.Tables(0).Rows(b).Item("enviaremail"),
                                            pds.Tables(0).Rows(b).Item("idpedidoexamelaudo"),
                                            vleiaute,
                                            vLabApoio,
                                            vNumerApoio,
                                            vDataEnvioApoio,
                                            vHorarioEnvioApoio,
                                            vDataRetornoApoio,
                                            vHorarioRetornoApoio,
                                            vdatadigitacao,
                                            vdataliberacao,
                                            vdataimpressao,
                                            vDataAssinatura,
                                            dStatusEnvio,
                                            vDataEntrega,
                                            pds.Tables(0).Rows(b).Item("idexamelaudo").ToString,
                                            pds.Tables(0).Rows(b).Item("idmaterial").ToString,
                                            pds.Tables(0).Rows(b).Item("permiteliberacaoeletronica"),
                                            pds.Tables(0).Rows(b).Item("deveguia"),
                                            vNomeAnalistaRetorno,
                                            vmaterialpendente,
                                            vMultiCulturas)

                End If

            Catch et As Exception
                MsgBox("Erro: " & et.Message, 16, Me.Text)
                Return
            End Try
        Next

        ' The ElseIf chain gives each row the colour of its first missing step, in order: pending
        ' material, typing, release, printing, delivery; fully delivered rows keep the default
        ' colour. This loop only shows buttons and never hides them.
        For Each wRow As DataGridViewRow In Dgv2.Rows

            If Not wRow.IsNewRow Then
                If Dgv2.Rows(wRow.Index).Cells("materialpendente").Value = True Then
                    Dgv2.Rows(wRow.Index).DefaultCellStyle.BackColor = vCorColeta
                    btnColeta.Visible = True
                ElseIf Dgv2.Rows(wRow.Index).Cells("datadigitacao").Value.ToString = "" Then
                    Dgv2.Rows(wRow.Index).DefaultCellStyle.BackColor = vCorDigitacao
                    btDigitar.Visible = True
                ElseIf Dgv2.Rows(wRow.Index).Cells("dataliberacao").Value.ToString = "" Then
                    Dgv2.Rows(wRow.Index).DefaultCellStyle.BackColor = vCorLiberacao
                    btnLiberar.Visible = True
                    chkLiberarTodos.Visible = True
                ElseIf Dgv2.Rows(wRow.Index).Cells("dataimpressao").Value.ToString = "" Then
                    Dgv2.Rows(wRow.Index).DefaultCellStyle.BackColor = vCorImpressao
                    btnImprimir.Visible = True
                ElseIf Dgv2.Rows(wRow.Index).Cells("dataentrega").Value.ToString = "" Then
                    Dgv2.Rows(wRow.Index).DefaultCellStyle.BackColor = vCorEntrega
                    btnEntregar.Visible = True
                End If
            End If
        Next

        ' The cursor is moved only when a report id is loaded and this is not the first fill after
        ' the code box got focus; any error while moving it is ignored.
        If IsNumeric(lblidexamelaudo.Text) And Not vPrimeiro Then
            Try
                If Dgv2.Rows.Count > vLinha Then
                    Dim vcoluna As String = ""
                    ' For a workflow tag the cursor goes to the first row after the previous one
                    ' whose step column is empty. With vLinha 2 and 5 rows, rows 3 and 4 are
                    ' checked. If the previous row is the last one, the loop does not run and the
                    ' cursor is not moved.
                    If Me.Tag = "DIGITACAO" Then
                        vcoluna = "datadigitacao"
                    ElseIf Me.Tag = "LIBERAÇÃO" Then
                        vcoluna = "dataliberacao"
                    ElseIf Me.Tag = "COLETA" Then
                        vcoluna = "coleta"
                    ElseIf Me.Tag = "IMPRESSAO" Then
                        vcoluna = "dataimpressao"
                    ElseIf Me.Tag = "ENTREGA" Then
                        vcoluna = "dataentrega"
                    Else
                        ' Tags with no step column simply return the cursor to the previously
                        ' selected row.
                        Dgv2.CurrentCell = Dgv2.Rows(vLinha).Cells(vColunaDestaque)
                    End If

                    If vcoluna <> "" Then
                        For I As Integer = 1 To Dgv2.Rows.Count - (vLinha + 1)
                            If Dgv2.Rows(vLinha + I).Cells(vcoluna).Value.ToString = "" Then
                                Dgv2.CurrentCell = Dgv2.Rows(vLinha + I).Cells(vColunaDestaque)
                                Exit For
                            Else
                                ' Each filled row found puts the cursor back on the previous row,
                                ' so if no empty row follows, the cursor ends there.
                                Dgv2.CurrentCell = Dgv2.Rows(vLinha).Cells(vColunaDestaque)
                            End If
                        Next
                    End If

                End If

            Catch ex As Exception

            End Try

        End If
        ' Mono raises CurrentCellChanged for the first row before its values are in (mostraItem then fails there), so the
        ' current row is shown here once the grid is filled.
        If Dgv2.CurrentRow IsNot Nothing Then mostraItem(Dgv2.CurrentRow.Index)
        ' Cleared so that the next refresh without a new code lookup puts the cursor back near the
        ' previous row.
        vPrimeiro = False

    End Sub
    Private Sub frmResultados_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter (char 13) is consumed and sent as Tab to move focus forward; the apostrophe (char
        ' 39) is consumed and sent as End.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyChar = Convert.ToChar(39) Then
            e.Handled = True
            SendKeys.Send("{END}")
        End If
    End Sub

    Private Sub frmResultados_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' All step buttons are hidden first, so only the branches below and the grid fill can show
        ' them.
        ConfigForm(Me)

        Dgv2.ForeColor = Color.Black


        btnLiberar.Visible = False
        chkLiberarTodos.Visible = False
        btnColeta.Visible = False
        btDigitar.Visible = False
        btnImprimir.Visible = False
        btnEntregar.Visible = False
        Label3.Visible = False
        txtIdExame.Visible = False
        chkTodos.Visible = True
        Label5.Visible = False

        vConsiderarNaoLiberados = False
        btnApoio.Visible = vInteracaoApoio
        ' vAcao takes the Tag here; mostragridexames reads it to decide row visibility and the
        ' selection column.
        vAcao = Me.Tag
        ' And binds tighter than Or, so internet results are on when FTP server and user are both
        ' set, or when the storage method is Versao2 with the web enabled. With FTP set and the
        ' web off this is True, while the button below stays hidden.
        vResultadoInternet = vftpserver.Trim <> "" And vusuarioftp.Trim <> "" Or vMetodoArmazenamento = EnmMetodosArmazenamento.Versao2 And vHabilitarWeb
        vAbortarDigitacao = False
        btnInternet.Visible = (vftpserver.Trim <> "" And vusuarioftp.Trim <> "" Or vMetodoArmazenamento = EnmMetodosArmazenamento.Versao2) And vHabilitarWeb

        chkSolicitaImpressora.Visible = Me.Tag = "IMPRESSAO"

        ' In normal mode the tag decides which buttons show; in simplified mode every step button
        ' shows, and the tag only sets the title and whether the exam id box can be edited.
        If Not vModoSimplificado Then
            If Me.Tag = "DIGITACAO" Then
                Me.Text = "Digitação de Resultados de Exames"
                btnColeta.Visible = True
                btDigitar.Visible = True
                btnLiberar.Visible = True
                chkLiberarTodos.Visible = True
                labelvLiberar.Visible = True
                btnImprimir.Visible = False
                Label3.Visible = True
                txtIdExame.Visible = True
                chkTodos.Visible = False
                Label5.Visible = True
            ElseIf Me.Tag = "CONFERENCIA" Then
                Me.Text = "Status dos Exames"
                btnLiberar.Visible = True
                chkLiberarTodos.Visible = True
                btnImprimir.Visible = True
                btnEntregar.Visible = True
            ElseIf Me.Tag = "IMPRESSAO" Then
                Me.Text = "Impressão de Resultados Exames"
                btnImprimir.Visible = True
                Try
                    ' The saved printer-confirmation choice is loaded into the checkbox; if
                    ' reading the setting fails, the checkbox keeps its designer value.
                    chkSolicitaImpressora.Checked = My.Settings.confirmarimpressora
                Catch ex As Exception

                End Try
            End If
        Else
            If Me.Tag = "DIGITACAO" Then
                txtIdExame.Enabled = True
                Me.Text = "Digitação de Resultados de Exames"
                Label5.Visible = True
            ElseIf Me.Tag = "IMPRESSAO" Then
                Me.Text = "Impressão de Resultados Exames"
                txtIdExame.Enabled = False
            Else
                txtIdExame.Enabled = False
                Me.Text = "Status dos Exames"
            End If
            btnColeta.Visible = True
            btDigitar.Visible = True
            btnLiberar.Visible = True
            chkLiberarTodos.Visible = True
            btnImprimir.Visible = True
            Label3.Visible = True
            txtIdExame.Visible = True
            btnEntregar.Visible = True
        End If

        ' The legend labels use the same colours that mostragridexames gives the grid rows.
        labelvColetar.BackColor = vCorColeta
        labelvDigitar.BackColor = vCorDigitacao

        labelvEntregar.BackColor = vCorEntrega
        labelvImprimir.BackColor = vCorImpressao
        labelvLiberar.BackColor = vCorLiberacao
        labelvEntregue.BackColor = Color.White

        ' When internet results are enabled, the release controls show even if the tag did not
        ' show them.
        If Not btnLiberar.Visible Then btnLiberar.Visible = vResultadoInternet
        If Not chkLiberarTodos.Visible Then chkLiberarTodos.Visible = vResultadoInternet

    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus
        ' Marks the next grid fill as the first, so looking up a new code does not move the cursor
        ' to an old row index.
        vPrimeiro = True
        txtCodigo.BackColor = vCorDestaqueCampo

    End Sub

    Private Sub txtCodigo_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtCodigo.KeyUp

        ' Escape closes the form; navigation keys, Backspace, Shift and Space return at once, so
        ' the digit filter below never runs for them.
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            Case Keys.Tab, Keys.Left, Keys.Right, Keys.Up, Keys.Down, Keys.Back, Keys.ShiftKey, Keys.Space
                Exit Sub
        End Select

        ' Key codes 48–57 are the top-row digits and 96–105 the keypad. For any other key, every
        ' non-digit character is removed from the text and the caret moved to the end.
        If ((e.KeyValue < 48) Or (e.KeyValue > 57)) And ((e.KeyValue < 96) Or (e.KeyValue > 105)) And (e.KeyValue <> 8) Then
            txtCodigo.Text = System.Text.RegularExpressions.Regex.Replace(txtCodigo.Text, "[^0-9]", "")
            txtCodigo.SelectionStart = Len(txtCodigo.Text)
        End If

    End Sub

End Class
