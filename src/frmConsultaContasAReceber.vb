Option Explicit On
Imports System
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Text
Imports System.Data.SqlClient
Imports System.Data


''' <summary>
''' Form that lists accounts receivable in Dgv1 and filters them by status, due-date range,
''' collection point and one chosen column. It also prints a report grouped by due date through a
''' print preview, and sends charge or thank-you SMS messages to the clients whose rows are ticked.
''' </summary>
Public Class frmConsultaContasAReceber

    ''' <summary>
    ''' Row colors for each payment status. Load copies them onto the legend labels and
    ''' mostragridcontas paints the grid rows with them, so changing one here changes both.
    ''' </summary>
    Dim vCorPago As Color = Color.LightSeaGreen
    Dim vCorVencido As Color = Color.Red
    Dim vCorAVencer As Color = Color.SpringGreen
    Dim vCorVenceHoje As Color = Color.Gold
    Private WithEvents pdoc As New PrintDocument
    ''' <summary>
    ''' Result of the report query, filled by imprimeContasAReceber and read by every PrintPage call
    ''' in rptContasAReceber and detalhe, so it must stay set for as long as the preview is open.
    ''' </summary>
    Dim dsPrint As DataSet
    ''' <summary>
    ''' Row count of dsPrint; rptContasAReceber refreshes it on every page and compares
    ''' registroAtualConta against it to detect the last row.
    ''' </summary>
    Dim qtdRegistros As Integer
    ''' <summary>
    ''' Page number drawn by Rodape; reset to 1 before each rendering and incremented when a page
    ''' overflows.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    Dim RelatorioTitulo As String
    Dim vTabela As String
    Dim vTitulo As String
    Dim registroAtualTabela As Integer = 0
    ''' <summary>
    ''' Index of the next dsPrint row to print. It survives between PrintPage events so each page
    ''' resumes where the previous one stopped, and it goes back to 0 after the last row.
    ''' </summary>
    Dim registroAtualConta As Integer = 0
    ''' <summary>
    ''' Shared font reassigned by Cabecalho, titulosColunas, detalhe, subTotal and totalGeral.
    ''' rptContasAReceber measures its row spacing with whichever font was assigned last, which
    ''' after titulosColunas is Arial 8.
    ''' </summary>
    Dim fonteNormal As Font
    Dim vidatual As Integer
    ''' <summary>
    ''' Due date of the group being printed. The 1900 start value differs from the report's due
    ''' dates, so the first row always prints a group heading; iniciaImpressao restores it before
    ''' each rendering.
    ''' </summary>
    Dim vdataVencimento As Date = "01/01/1900"
    ''' <summary>
    ''' vTotal and vTotalPago accumulate over the whole report, while vTotalD and vTotalPagoD hold
    ''' only the current due-date group and are zeroed by subTotal.
    ''' </summary>
    Dim vTotal As Double = 0
    Dim vTotalPago As Double = 0
    Dim vTotalD As Double = 0
    Dim vTotalPagoD As Double = 0
    Dim vSaldo As Double = 0
    Dim vSaldoAtual As Double = 0
    Dim tipoCampo As System.Type
    ''' <summary>
    ''' Type name set by cmbCampo_SelectedIndexChanged; cmdFiltrar_Click reads it to decide whether
    ''' the search text is quoted and wildcarded, forced numeric or checked as a date.
    ''' </summary>
    Dim tipo As String
    Dim vTextoModem As String = ""
    ''' <summary>
    ''' Sending method read from the parameters: 0 goes through the serial modem, and 1 to 3 go
    ''' through enviarSMSCobViaAPI.
    ''' </summary>
    Dim vmetodoenviosms As Integer
    ''' <summary>
    ''' Key handed to the method-1 sender; BtnSMS_Click clears it for the other methods.
    ''' </summary>
    Dim pChave As String
    ''' <summary>
    ''' Passed unchanged to gravaLog with every SMS log entry.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array
    Dim vEnviarSMS As Boolean
    Dim vtelefonecelular As String
    Private strMsgSMS As New StringBuilder

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter behaves like Tab on every control except the grid; on the grid it opens the
    ''' highlighted account, but only once lblCodigo holds a number.
    ''' </summary>
    Private Sub frmConsultaContasAReceber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            If Not Me.ActiveControl.Name = "Dgv1" Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            Else
                If IsNumeric(lblCodigo.Text) Then cmdOk_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmConsultaContasAReceber_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        Me.BackColor = vcorFundoFormPesq
        Dgv1.ForeColor = Color.Black
        CarregaDados()
        ' Setting the pickers raises their ValueChanged handlers, each of which calls
        ' CarregaDados, so the grid is reloaded for a window of 365 days on either side of today.
        mskvencimentoinicial.Text = CStr(Date.Today.AddDays(-365))
        mskvencimentofinal.Text = CStr(Date.Today.AddDays(365))
        LabelvAvencer.BackColor = vCorAVencer
        labelvVencido.BackColor = vCorVencido
        LabelvVenceHoje.BackColor = vCorVenceHoje
        labelvPago.BackColor = vCorPago
        EncheComboDesc(cboidpostodecoleta, "tbpostosdecoleta", "descricao", "idpostodecoleta", "descricao")
        cboidpostodecoleta.Items.Add("TODOS")
        cboidpostodecoleta.Text = "TODOS"
        ' The SMS button appears only when the global SMS switch is on.
        btnSMS.Visible = vHabilitarSMS
    End Sub

    ''' <summary>
    ''' Opens the account editor for the id in lblCodigo and reloads afterwards so edits show;
    ''' nothing happens while lblCodigo is blank or not numeric, for example when no row is current.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If IsNumeric(lblCodigo.Text) Then
            If PodeAcessar("frmContasAReceber") Then
                With frmContasAReceber
                    .Owner = Me
                    ' The id goes to the editor both as its Tag and as its code field before
                    ' ShowDialog.
                    .Tag = lblCodigo.Text
                    .txtCodigo.Text = lblCodigo.Text
                    .ShowDialog()
                End With
            Else
                MsgBox("Desculpe, Você não tem acesso a essa opção", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
            End If
            ' The reload also runs when access was refused, which is harmless because it repeats
            ' the current query.
            CarregaDados()
        End If
    End Sub

    ''' <summary>
    ''' Loads the grid by status only; the column filter belongs to cmdFiltrar_Click. RECEBIDOS asks
    ''' for valorPago &gt; 0, A RECEBER for valorPago = 0, and anything else for valor &gt; 0. Every
    ''' query also carries the due-date range and the collection point. Any failure shows the
    ''' message and closes the form.
    ''' </summary>
    Private Sub CarregaDados()
        Dim objDs As New DataSet
        Dim obj As New clsDados
        Dim strSQL As New System.Text.StringBuilder
        Dim objCC As New clnContacorrente
        Try
            ' Selecting the first entry when none is chosen raises cboStatus_SelectedIndexChanged,
            ' which calls this method once more before this call carries on.
            If cboStatus.SelectedIndex = -1 Then cboStatus.SelectedIndex = 0
            ' With text in the search box the status choice is ignored and every row with valor
            ' above zero is loaded.
            If Not TxtBusca.Text.Trim = "" Then
                objDs = objCC.PesquisarAReceber("valor", ">", "0", "System.Integer", mskvencimentoinicial.Text, mskvencimentofinal.Text, lblidpostodecoleta.Text)
            Else
                Select Case cboStatus.Text.ToUpper
                    Case "RECEBIDOS"
                        objDs = objCC.PesquisarAReceber("valorPago", ">", "0", "System.Integer", mskvencimentoinicial.Text, mskvencimentofinal.Text, lblidpostodecoleta.Text)
                    Case "A RECEBER"
                        objDs = objCC.PesquisarAReceber("valorPago", "=", "0", "System.Integer", mskvencimentoinicial.Text, mskvencimentofinal.Text, lblidpostodecoleta.Text)
                    Case Else ' é TODOS
                        objDs = objCC.PesquisarAReceber("valor", ">", "0", "System.Integer", mskvencimentoinicial.Text, mskvencimentofinal.Text, lblidpostodecoleta.Text)
                End Select
            End If
            ' The grid is cleared first so that mostragridcontas can match grid row indexes to
            ' dataset row indexes.
            Dgv1.Rows.Clear()
            mostragridcontas(objDs)
        Catch ex As Exception
            MsgBox("Erro carregando os dados" & vbCr & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Text)
            Me.Close()
        End Try
    End Sub

    Private Sub cboStatus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStatus.GotFocus
        cboStatus.BackColor = vCorDestaqueCampo
        ' Each time the status box takes focus it goes back to the first entry, which reloads the
        ' grid if the index actually changed.
        cboStatus.SelectedIndex = 0
    End Sub

    Private Sub cboStatus_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStatus.LostFocus
        cboStatus.BackColor = vCorPadraoCampo
    End Sub

    Private Sub cboStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboStatus.SelectedIndexChanged
        ' Any status change reloads the grid immediately, without the column filter.
        CarregaDados()
    End Sub

    Private Sub cmbCampo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.GotFocus
        cmbCampo.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cmbCampo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.LostFocus
        cmbCampo.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>
    ''' Maps the chosen column to a type name, trimmed and compared in lower case, and rebuilds the
    ''' operator list to match. Picking nome gives System.String with =, Começa com, Termina em and
    ''' Contenha, with Contenha preselected. Picking valor gives six comparison operators with =
    ''' preselected. Names not listed give an empty type and only =.
    ''' </summary>
    Private Sub cmbCampo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.SelectedIndexChanged
        Dim ds As New DataSet
        tipo = ""
        Select Case cmbCampo.Text.Trim.ToLower
            Case "vencimento" : tipo = "System.DateTime"
            Case "datalancamento" : tipo = "System.DateTime"
            Case "datadoc" : tipo = "System.DateTime"
            Case "datapgamento" : tipo = "System.DateTime"
            Case "numerodoc" : tipo = "System.String"
            Case "tipodoc" : tipo = "System.String"
            Case "nome" : tipo = "System.String"
            Case "descricao" : tipo = "System.String"
            Case "cliente" : tipo = "System.String"
            Case "nomerazao" : tipo = "System.String"
            Case "referencia" : tipo = "System.String"
            Case "multa" : tipo = "System.Int32"
            Case "juros" : tipo = "System.Int32"
            Case "atualizacao" : tipo = "System.Int32"
            Case "valor" : tipo = "System.Int32"
            Case "valorpago" : tipo = "System.Int32"
            Case "parcela" : tipo = "System.Int32"
            Case Else
                tipo = ""
        End Select
        ' Numeric and date columns get the same six comparison operators.
        If tipo = "System.Int32" Then
            cmbParam.Items.Clear()
            cmbParam.Items.Add("=")
            cmbParam.Items.Add(">")
            cmbParam.Items.Add(">=")
            cmbParam.Items.Add("<")
            cmbParam.Items.Add("<=")
            cmbParam.Items.Add("<>")
            cmbParam.Text = "="
        End If
        If tipo = "System.DateTime" Then
            cmbParam.Items.Clear()
            cmbParam.Items.Add("=")
            cmbParam.Items.Add(">")
            cmbParam.Items.Add(">=")
            cmbParam.Items.Add("<")
            cmbParam.Items.Add("<=")
            cmbParam.Items.Add("<>")
            cmbParam.Text = "="
        End If
        If tipo = "System.String" Then
            cmbParam.Items.Clear()
            cmbParam.Items.Add("=")
            cmbParam.Items.Add("Começa com")
            cmbParam.Items.Add("Termina em")
            cmbParam.Items.Add("Contenha")
            cmbParam.Text = "Contenha"
        End If
        If tipo = "" Then
            cmbParam.Items.Clear()
            cmbParam.Items.Add("=")
            cmbParam.Text = "="
        End If
        ' Focus moves to the search box so the value can be typed right away.
        TxtBusca.Focus()
    End Sub

    Private Sub Dgv1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgv1.CellContentClick
    End Sub

    ''' <summary>
    ''' Whenever the current cell moves, lblCodigo follows the row. When there is no current row,
    ''' for example right after Rows.Clear, the exception path blanks it, which disables cmdOk_Click
    ''' and Enter on the grid.
    ''' </summary>
    Private Sub Dgv1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dgv1.CurrentCellChanged
        Dim x As Integer
        Try
            x = Dgv1.CurrentRow.Index

            mostraItem(x)
        Catch ex As Exception
            lblCodigo.Text = ""
        End Try
    End Sub

    Private Sub mostraItem(ByVal pLinha As Integer)
        ' Column 1 holds idcc, as placed by mostragridcontas.
        lblCodigo.Text = Dgv1.Rows(pLinha).Cells(1).Value.ToString
    End Sub

    Private Sub cmbParam_GotFocus(sender As Object, e As EventArgs) Handles cmbParam.GotFocus
        cmbParam.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cmbParam_LostFocus(sender As Object, e As EventArgs) Handles cmbParam.LostFocus
        cmbParam.BackColor = vCorPadraoCampo
    End Sub

    Private Sub cmbParam_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbParam.SelectedIndexChanged

    End Sub

    Private Sub TxtBusca_GotFocus(sender As Object, e As EventArgs) Handles TxtBusca.GotFocus
        TxtBusca.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub TxtBusca_LostFocus(sender As Object, e As EventArgs) Handles TxtBusca.LostFocus
        TxtBusca.BackColor = vCorPadraoCampo
    End Sub

    Private Sub TxtBusca_TextChanged(sender As Object, e As EventArgs) Handles TxtBusca.TextChanged

    End Sub

    ''' <summary>
    ''' Queries on one column, operator and value. If the text, the column or the operator is
    ''' missing, or the column is not one of cmbCampo's items, it falls back to CarregaDados
    ''' instead.
    ''' </summary>
    Private Sub cmdFiltrar_Click(sender As Object, e As EventArgs) Handles cmdFiltrar.Click
        If TxtBusca.Text.Trim = Nothing Or cmbCampo.Text = Nothing Or cmbParam.Text = Nothing Then
            CarregaDados()
        Else
            ' campoDaLista returns the item's own spelling, so a column typed in another case
            ' still reaches the query as listed.
            Dim vCampo As String = campoDaLista(cmbCampo.Text)
            If vCampo = "" Then
                CarregaDados()
                Exit Sub
            End If
            Dim vParam As String = cmbParam.Text
            Dim vText As String = TxtBusca.Text
            Dim objDs As New DataSet
            ' String values are escaped, then quoted and wrapped for LIKE. For the text ana,
            ' Contenha becomes operator "Like " with value '%ana%', Começa com gives 'ana%',
            ' Termina em gives '%ana', and = gives 'ana'.
            If tipo = "System.String" Or tipo = "System.Char" Then
                vText = EscapaTextoSQL(vText)
                If vParam = "Contenha" Then
                    vParam = "Like "
                    vText = "'%" & vText & "%'"
                End If
                If vParam = "=" Then
                    vText = "'" & vText & "'"
                End If
                If vParam = "Começa com" Then
                    vParam = "Like "
                    vText = "'" & vText & "%'"
                End If
                If vParam = "Termina em" Then
                    vParam = "Like "
                    vText = "'%" & vText & "'"
                End If
            Else
                ' For numeric columns a non-numeric entry becomes 0, so abc typed for valor
                ' searches valor = 0; date text passes through unchanged.
                If Not IsNumeric(vText) And tipo <> "System.DateTime" Then vText = "0"
            End If

            ' A date search needs at least ten characters forming a valid date, such as
            ' dd/mm/yyyy; otherwise the click does nothing and the grid keeps its rows.
            If tipo = "System.DateTime" And (vText.Length < 10 OrElse Not IsDate(vText)) Then Exit Sub
            ' Any text operator still unconverted at this point is replaced by equality.
            If vParam = "Começa com" Or vParam = "Termina em" Or vParam = "Contenha" Then vParam = " = "
            Dim objCC As New clnContacorrente
            ' tipo is passed so PesquisarAReceber can treat the value by its type; the due-date
            ' range and the collection point still apply.
            objDs = objCC.PesquisarAReceber(vCampo, vParam, vText, tipo, mskvencimentoinicial.Text, mskvencimentofinal.Text, lblidpostodecoleta.Text)
            Dgv1.Rows.Clear()
            mostragridcontas(objDs)
            ' Only this path refreshes the record count label; CarregaDados leaves it as it was.
            Dim totlinhas As Integer = Dgv1.RowCount
            lblTotRegistros.Text = "Total de Registros: " & totlinhas.ToString
        End If
    End Sub

    ''' <summary>
    ''' Returns the cmbCampo item that matches pCampo ignoring case and outer spaces, so " NOME "
    ''' gives nome. Nothing or no match gives an empty string, which the callers treat as no valid
    ''' column.
    ''' </summary>
    Private Function campoDaLista(ByVal pCampo As String) As String
        If pCampo Is Nothing Then Return ""
        For Each item As Object In cmbCampo.Items
            If String.Equals(item.ToString, pCampo.Trim, StringComparison.OrdinalIgnoreCase) Then Return item.ToString
        Next
        Return ""
    End Function

    ''' <summary>
    ''' Fills Dgv1 from the first table of pds, colors each row by status and rebuilds cmbCampo from
    ''' that table's columns. Callers clear the grid before calling.
    ''' </summary>
    Private Sub mostragridcontas(ByVal pds As DataSet)
        Dim img As Image = My.Resources.preto
        Dim desc As String
        Dim a As Integer
        Dim vValorTotal As Decimal
        Dim vvalorTotalGeral As Decimal
        For a = 0 To pds.Tables(0).Rows.Count - 1
            ' Total owed = valor + multa + juros − desconto; for 100, 2, 1 and 5 that is 98, shown
            ' with two decimals in the total column.
            vValorTotal = pds.Tables(0).Rows(a).Item("valor") + pds.Tables(0).Rows(a).Item("multa") + pds.Tables(0).Rows(a).Item("juros") - pds.Tables(0).Rows(a).Item("desconto")
            vvalorTotalGeral = vvalorTotalGeral + vValorTotal
            desc = pds.Tables(0).Rows(a).Item("referencia").ToString
            Dim x As String = ""
            ' Null dates become empty cells, and the others are shown in short date format.
            If Not IsDBNull(pds.Tables(0).Rows(a).Item("datadoc")) Then
                x = FormatDateTime(pds.Tables(0).Rows(a).Item("datadoc").ToString, 2)
            End If
            Dim y As String = ""
            If Not IsDBNull(pds.Tables(0).Rows(a).Item("vencimento")) Then
                y = FormatDateTime(pds.Tables(0).Rows(a).Item("vencimento").ToString, 2)
            End If
            Dim z As String = ""
            If Not IsDBNull(pds.Tables(0).Rows(a).Item("datapgamento")) Then
                z = FormatDateTime(pds.Tables(0).Rows(a).Item("datapgamento").ToString, 2)
            End If

            ' The argument order must match the grid's column order: the unticked selection box
            ' first, idcc second (read by mostraItem), the icon, then the remaining fields, with
            ' idcliente last. BtnSMS_Click reads several of these cells by column name.
            Dgv1.Rows.Add(False, pds.Tables(0).Rows(a).Item("idcc"), img, y, pds.Tables(0).Rows(a).Item("numerodoc").ToString, pds.Tables(0).Rows(a).Item("tipodoc").ToString, _
                          x, pds.Tables(0).Rows(a).Item("parcela").ToString, pds.Tables(0).Rows(a).Item("valor").ToString, pds.Tables(0).Rows(a).Item("nome").ToString, pds.Tables(0).Rows(a).Item("historico").ToString, _
                          pds.Tables(0).Rows(a).Item("descricao").ToString, desc, pds.Tables(0).Rows(a).Item("multa").ToString, pds.Tables(0).Rows(a).Item("juros").ToString, _
                          pds.Tables(0).Rows(a).Item("desconto").ToString, pds.Tables(0).Rows(a).Item("atualizacao").ToString, FormatNumber(vValorTotal, 2), pds.Tables(0).Rows(a).Item("valorpago").ToString, _
                          z, pds.Tables(0).Rows(a).Item("email").ToString, pds.Tables(0).Rows(a).Item("telefonecelular").ToString, pds.Tables(0).Rows(a).Item("idcliente"))
        Next
        Dim r As DataGridViewRow

        ' Unpaid rows are painted red when overdue, green when due later and gold when due today;
        ' any row with valorpago above zero is then painted in the paid color, overriding the
        ' rest. The dataset row is read at the grid row's index, which lines up because the rows
        ' were added in dataset order right after a clear.
        For Each r In Dgv1.Rows
            If Not (r.IsNewRow) Then
                If CDate(Dgv1.Rows(r.Index).Cells("vencimento").Value.ToString) < Date.Today And pds.Tables(0).Rows(r.Index).Item("valorpago") = 0 Then
                    Dgv1.Rows(r.Index).DefaultCellStyle.BackColor = vCorVencido
                Else
                    If CDate(Dgv1.Rows(r.Index).Cells("vencimento").Value.ToString) > Date.Today And pds.Tables(0).Rows(r.Index).Item("valorpago") = 0 Then
                        Dgv1.Rows(r.Index).DefaultCellStyle.BackColor = vCorAVencer
                    Else
                        If CDate(Dgv1.Rows(r.Index).Cells("vencimento").Value.ToString) = Date.Today And pds.Tables(0).Rows(r.Index).Item("valorpago") = 0 Then
                            Dgv1.Rows(r.Index).DefaultCellStyle.BackColor = vCorVenceHoje
                        End If
                    End If
                End If
                If Dgv1.Rows(r.Index).Cells("valorpago").Value > 0 Then
                    Dgv1.Rows(r.Index).DefaultCellStyle.BackColor = vCorPago
                End If
            End If
        Next

        ' cmbCampo is rebuilt from the returned columns on every load, so the searchable fields
        ' always match the query's columns, and nome is preselected.
        cmbCampo.Items.Clear()
        For b = 0 To pds.Tables(0).Columns.Count - 1
            cmbCampo.Items.Add(pds.Tables(0).Columns(b).ColumnName.ToString)
        Next
        cmbCampo.Text = "nome"
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        ' The wait cursor stays on while the preview is open, since imprimeContasAReceber returns
        ' only after the dialog closes.
        Me.Cursor = Cursors.WaitCursor
        imprimeContasAReceber()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnHoje_Click(sender As Object, e As EventArgs) Handles btnHoje.Click
        ' Both dates are set to today; the explicit reload also covers the case where the pickers
        ' already held today and raised no ValueChanged.
        mskvencimentoinicial.Text = Date.Today
        mskvencimentofinal.Text = Date.Today
        CarregaDados()
    End Sub

    Private Sub btn1Semana_Click(sender As Object, e As EventArgs) Handles btn1Semana.Click
        ' The shortcut buttons move only the end date and keep the start date; 30 days, for
        ' example, sets the end to today plus 30.
        mskvencimentofinal.Text = CStr(Date.Today.AddDays(7))
        CarregaDados()
    End Sub

    Private Sub btn15Dias_Click(sender As Object, e As EventArgs) Handles btn15Dias.Click
        mskvencimentofinal.Text = CStr(Date.Today.AddDays(15))
        CarregaDados()
    End Sub

    Private Sub btn30Dias_Click(sender As Object, e As EventArgs) Handles btn30Dias.Click
        mskvencimentofinal.Text = CStr(Date.Today.AddDays(30))
        CarregaDados()
    End Sub

    Private Sub btn90Dias_Click(sender As Object, e As EventArgs) Handles btn90Dias.Click
        mskvencimentofinal.Text = CStr(Date.Today.AddDays(90))
        CarregaDados()
    End Sub

    Private Sub btn180Dias_Click(sender As Object, e As EventArgs) Handles btn180Dias.Click
        mskvencimentofinal.Text = CStr(Date.Today.AddDays(180))
        CarregaDados()
    End Sub

    Private Sub btn1Ano_Click(sender As Object, e As EventArgs) Handles btn1Ano.Click
        mskvencimentofinal.Text = CStr(Date.Today.AddDays(365))
        CarregaDados()
    End Sub

    Private Sub mskvencimentoinicial_ValueChanged(sender As Object, e As EventArgs) Handles mskvencimentoinicial.ValueChanged
        ' Each picker change reloads the grid by status, dropping any column filter applied
        ' through cmdFiltrar_Click.
        CarregaDados()
    End Sub

    Private Sub mskvencimentofinal_ValueChanged(sender As Object, e As EventArgs) Handles mskvencimentofinal.ValueChanged
        CarregaDados()
    End Sub

    ''' <summary>
    ''' Opens the editor with the fixed code 999999 instead of a grid id, then reloads whether or
    ''' not access was granted.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        If PodeAcessar("frmContasAReceber") Then
            With frmContasAReceber
                .Owner = Me
                .Tag = "999999"
                .txtCodigo.Text = "999999"
                .ShowDialog()
            End With
        Else
            MsgBox("Desculpe, Você não tem acesso a essa opção", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
        End If
        CarregaDados()
    End Sub


    ''' <summary>
    ''' Builds the report query and opens a maximized preview. The default criterion idcc &gt; 0
    ''' selects every account in the range. With search text and a valid column, the same quoting as
    ''' cmdFiltrar_Click is applied, except that the text is always escaped and the type is always
    ''' passed as System.Integer. The status index and the collection point also go to
    ''' impressaoAReceber.
    ''' </summary>
    Private Sub imprimeContasAReceber()
        Dim vvStatus As Integer = cboStatus.SelectedIndex
        Dim vCampo As String = "idcc"
        Dim vParam As String = ">"
        Dim vText As String = "0"
        ' Counters are reset here and again by iniciaImpressao, so the first rendering starts
        ' clean either way.
        paginaAtual = 1
        registroAtualConta = 0
        vTotal = 0
        vTotalPago = 0
        vTotalD = 0
        vTotalPagoD = 0
        vSaldo = 0
        vSaldoAtual = 0
        vTitulo = "RELATÓRIO DE CONTAS A RECEBER - Período de " & mskvencimentoinicial.Text & " à " & mskvencimentofinal.Text
        If TxtBusca.Text <> "" And campoDaLista(cmbCampo.Text) <> "" Then
            vCampo = campoDaLista(cmbCampo.Text)
            vParam = cmbParam.Text
            vText = EscapaTextoSQL(TxtBusca.Text)
            If vParam = "Contenha" Then
                vParam = "Like "
                vText = "'%" & vText & "%'"
            End If
            If vParam = "=" Then
                vText = "'" & vText & "'"
            End If
            If vParam = "Começa com" Then
                vParam = "Like "
                vText = "'" & vText & "%'"
            End If
            If vParam = "Termina em" Then
                vParam = "Like "
                vText = "'%" & vText & "'"
            End If
        End If
        Dim objCC As New clnContacorrente
        dsPrint = objCC.impressaoAReceber(vCampo, vParam, vText, "System.Integer", mskvencimentoinicial.Text, mskvencimentofinal.Text, vvStatus, lblidpostodecoleta.Text)
        qtdRegistros = (dsPrint.Tables(0).Rows.Count)
        Try
            Dim doc As New PrintDocument
            doc.DefaultPageSettings.Landscape = True
            doc.DefaultPageSettings.Margins.Top = 50
            doc.DefaultPageSettings.Margins.Left = 30
            ' The preview drives printing: BeginPrint resets the state once per rendering, then
            ' PrintPage runs once per page until HasMorePages comes back False.
            AddHandler doc.PrintPage, AddressOf rptContasAReceber
            AddHandler doc.BeginPrint, AddressOf iniciaImpressao
            Dim ppreview1 As New PrintPreviewDialog()
            ppreview1.Document = doc
            ppreview1.PrintPreviewControl.Zoom = 1
            ppreview1.Text = vTitulo
            ppreview1.ShowIcon = 0
            ppreview1.WindowState = FormWindowState.Maximized
            ppreview1.ShowInTaskbar = True
            ppreview1.ShowDialog()
            ppreview1.Dispose()
            doc.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message & vbNewLine & ex.StackTrace, MsgBoxStyle.Critical, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs at the start of every rendering, including printing from the preview, so totals, page
    ''' number, row cursor and group key start fresh and a second pass does not add onto the first.
    ''' </summary>
    Private Sub iniciaImpressao(sender As Object, e As PrintEventArgs)
        vTotal = 0
        vTotalPago = 0
        vTotalD = 0
        vTotalPagoD = 0
        paginaAtual = 1
        registroAtualConta = 0
        vdataVencimento = New Date(1900, 1, 1)
    End Sub

    ''' <summary>
    ''' Draws the page header and returns the y of the rule under the title. With top margin 50 and
    ''' line height h, the four text lines sit at 50 to 50+3h, the title at 50+4h and the rule at
    ''' 50+5h. Text starts at half of the right margin plus 50.
    ''' </summary>
    Private Function Cabecalho(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, ByVal pTitulo As String) As Integer
        Relatorio.PageSettings.Landscape = True

        'Defino as margens
        Dim MargenEsquerda As Single = Relatorio.MarginBounds.Left
        Dim MargenSuperior As Single = Relatorio.MarginBounds.Top
        Dim MargenDireita As Single = Relatorio.MarginBounds.Right + 50
        Dim MargenInferior As Single = Relatorio.MarginBounds.Bottom
        'definindo as fontes
        Dim fonteNomeCooperativa1, FonteNomeCooperativa2, fonteNegrito As Font
        Dim fontComandaP, fonteComandaB As Font
        Dim vfontImpresso As String = "Verdana"
        Dim vFontProposta As String = "Arial"
        fonteNomeCooperativa1 = New Font(vFontProposta, 10, FontStyle.Bold)
        FonteNomeCooperativa2 = New Font(vfontImpresso, 8)
        fonteNormal = New Font(vfontImpresso, 10)
        fonteNegrito = New Font(vfontImpresso, 10, FontStyle.Bold)
        FonteNomeCooperativa2 = New Font(vfontImpresso, 8)
        fontComandaP = New Font(vfontImpresso, 8)
        fonteComandaB = New Font(vfontImpresso, 6)
        Dim vAltuLinha As Object = fonteNormal.GetHeight(Relatorio.Graphics)
        Dim pen3 As New Pen(System.Drawing.Color.Black, 1)
        Dim vngCooperativa As String = ""
        Dim vImpresso3 As String = ""
        Dim vEmailLab As String = ""
        Dim vSite As String = ""
        Dim vcnes As String = ""
        Dim vconselho As String = ""
        Dim vnumerocon As String = ""
        Dim vreqempresarial As String = ""
        Dim vlinhasagenda As Integer = 10
        Dim vimpresso4 As Boolean = False
        Dim vnomept2 As String = ""
        Dim vmedicort As String = ""
        Dim vcnae As String = ""

        ' Parameter row 1 supplies address, phone, site and registration numbers; since this runs
        ' for every page, these queries and the logo load repeat on each page.
        Dim objParametro As New clnParametros
        objParametro.Buscar("idparametro", 1)
        vcnes = objParametro.cnes
        vreqempresarial = objParametro.ufconselho
        vImpresso3 = objParametro.endereco
        vEmailLab = objParametro.telefone
        vnumerocon = objParametro.numeroconselho
        vSite = objParametro.siteweb
        vcnae = objParametro.cnae
        If Not IsDBNull(objParametro.idfuncionariort) Then ' se registrado procura o responsável técnico no cadastro
            Dim ObjFunc As New clnFuncionarios
            ObjFunc.Buscar("idfuncionario", objParametro.idfuncionariort)
            ' The technical manager is shown only when exactly one employee is found and that
            ' employee has a signature file; otherwise both fields stay blank.
            If ObjFunc.NumRegistros = 1 Then
                If Not ObjFunc.arquivoassinatura = "" Then
                    vnomept2 = ObjFunc.nome
                    vmedicort = ObjFunc.registrocompleto
                End If
            End If
            ObjFunc = Nothing
        End If
        Dim objConselho As New clnConselhos
        objConselho.Buscar("idconselho", objParametro.idconselho)
        If objConselho.NumRegistros = 1 Then
            vconselho = objConselho.descricao
        End If
        Dim vYAtual As Integer = CInt(MargenSuperior)
        '------- rotina de impressão da logo na cabecalho
        Dim objParamLogo As New clnParametros
        Dim vMemoryStream As MemoryStream = Nothing
        objParamLogo.Buscar("idparametro", 1)
        If objParamLogo.NumRegistros = 1 Then
            If Not objParamLogo.arquivofoto = "" Then
                Dim objDadosx As New clsDados
                vMemoryStream = objDadosx.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")
            End If
        End If
        objParamLogo = Nothing

        ' The logo is drawn at the global offsets vColunaLogo, from the left margin, and
        ' vLinhaLogo; the image and its stream are disposed right after drawing.
        If vMemoryStream IsNot Nothing Then
            Dim vLogo As Image = Image.FromStream(vMemoryStream)
            Relatorio.Graphics.DrawImage(vLogo, MargenEsquerda + CInt(vColunaLogo), CInt(vLinhaLogo)) ' coluna, linha
            vLogo.Dispose()
            vMemoryStream.Dispose()
        End If

        Relatorio.Graphics.DrawString(vImpresso3, FonteNomeCooperativa2, Brushes.Black, MargenDireita / 2, vYAtual, New StringFormat)
        Relatorio.Graphics.DrawString("Telefone: " & vEmailLab & " - " & vSite, FonteNomeCooperativa2, Brushes.Black, MargenDireita / 2, vYAtual + (1 * vAltuLinha), New StringFormat)
        Relatorio.Graphics.DrawString("RT: " & vnomept2 & " Registro: " & vmedicort, fonteComandaB, Brushes.Black, MargenDireita / 2, vYAtual + (2 * vAltuLinha), New StringFormat)
        Relatorio.Graphics.DrawString("Registro Laboratório: " & vconselho & " " & vnumerocon & " CNES Nº " & vcnes & "  CNAE Nº " & vcnae, fonteComandaB, Brushes.Black, MargenDireita / 2, vYAtual + (3 * vAltuLinha), New StringFormat)
        vYAtual = vYAtual + (4 * vAltuLinha)
        Relatorio.Graphics.DrawString(pTitulo, fonteNomeCooperativa1, Brushes.Black, MargenEsquerda, vYAtual, New StringFormat)
        vYAtual = vYAtual + vAltuLinha

        Relatorio.Graphics.DrawLine(pen3, MargenEsquerda, vYAtual, MargenDireita, vYAtual) ' caixa 1
        Return vYAtual
    End Function

    ''' <summary>
    ''' Footer: a rule and a timestamp 50 units below the bottom margin, with the page number near
    ''' the right end; it returns the bottom margin.
    ''' </summary>
    Private Function Rodape(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Relatorio.PageSettings.Landscape = True
        'Defino as margens
        Dim MargenEsquerda As Single = Relatorio.MarginBounds.Left
        Dim MargenSuperior As Single = Relatorio.MarginBounds.Top
        Dim MargenDireita As Single = Relatorio.MarginBounds.Right + 50
        Dim MargenInferior As Single = Relatorio.MarginBounds.Bottom
        Dim pen3 As New Pen(System.Drawing.Color.Black, 1)
        Dim vfontImpresso As String = "Verdana"
        Dim fontComandaP As Font
        fontComandaP = New Font(vfontImpresso, 7)
        Relatorio.Graphics.DrawLine(pen3, MargenEsquerda, MargenInferior + 50, MargenDireita, MargenInferior + 50) ' linha quadro observações
        ' imprime rodape
        Relatorio.Graphics.DrawString(DateTime.Now.ToString & " - " & "Jalnenex - Sistema para Laboratórios de Análises Clínicas - www.jalnenex.example", fontComandaP, Brushes.Black, MargenEsquerda, MargenInferior + 50, New StringFormat)
        ' paginaAtual is read before rptContasAReceber increments it, so each footer shows its own
        ' page.
        Relatorio.Graphics.DrawString("Pag. " & paginaAtual.ToString, fontComandaP, Brushes.Black, MargenDireita - 50, MargenInferior + 55, New StringFormat)
        Return MargenInferior
    End Function

    ''' <summary>
    ''' Column headings at fixed offsets from the left margin that detalhe, subTotal and totalGeral
    ''' reuse. Numeric headings use right-to-left direction so they end at the given x, lining up
    ''' with the figures below. Returns the y just under the heading rule, row height plus 10.
    ''' </summary>
    Private Function titulosColunas(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, pLinha As Integer) As Integer
        Relatorio.PageSettings.Landscape = True
        'Defino as margens
        Dim MargenEsquerda As Single = Relatorio.MarginBounds.Left
        Dim MargenSuperior As Single = Relatorio.MarginBounds.Top
        Dim MargenDireita As Single = Relatorio.MarginBounds.Right + 50
        Dim MargenInferior As Single = Relatorio.MarginBounds.Bottom

        Dim pen3 As New Pen(System.Drawing.Color.Black, 1)
        Dim SF As New StringFormat
        SF.FormatFlags = StringFormatFlags.DirectionRightToLeft
        Dim vfontImpresso As String = "Arial"

        fonteNormal = New Font(vfontImpresso, 10)
        Dim fontComandaB As Font = New Font(vfontImpresso, 8, FontStyle.Bold)
        ' This leaves fonteNormal as Arial 8, the font rptContasAReceber then uses for row
        ' spacing.
        fonteNormal = New Font(vfontImpresso, 8)
        Relatorio.Graphics.DrawString("Cliente", fonteNormal, Brushes.Black, MargenEsquerda, pLinha + 4, New StringFormat)
        Relatorio.Graphics.DrawString("Histórico", fonteNormal, Brushes.Black, MargenEsquerda + 250, pLinha + 4, New StringFormat)
        Relatorio.Graphics.DrawString("Cód.", fonteNormal, Brushes.Black, MargenEsquerda + 500, pLinha + 4, New StringFormat)
        Relatorio.Graphics.DrawString("Tipo Doc.", fonteNormal, Brushes.Black, MargenEsquerda + 530, pLinha + 4, New StringFormat)
        Relatorio.Graphics.DrawString("Nº Doc.", fonteNormal, Brushes.Black, MargenEsquerda + 600, pLinha + 4, New StringFormat)
        Relatorio.Graphics.DrawString("Parc.", fonteNormal, Brushes.Black, MargenEsquerda + 660, pLinha + 4, New StringFormat)
        Relatorio.Graphics.DrawString("Valor", fonteNormal, Brushes.Black, MargenEsquerda + 750, pLinha + 4, SF)
        Relatorio.Graphics.DrawString("Multa", fonteNormal, Brushes.Black, MargenEsquerda + 820, pLinha + 4, SF)
        Relatorio.Graphics.DrawString("Juros", fonteNormal, Brushes.Black, MargenEsquerda + 880, pLinha + 4, SF)
        Relatorio.Graphics.DrawString("Desc", fonteNormal, Brushes.Black, MargenEsquerda + 950, pLinha + 4, SF)
        Relatorio.Graphics.DrawString("Total", fonteNormal, Brushes.Black, MargenEsquerda + 1010, pLinha + 4, SF)
        Relatorio.Graphics.DrawString("Vl. Recebido", fonteNormal, Brushes.Black, MargenEsquerda + 1096, pLinha + 4, SF)
        pLinha = pLinha + fonteNormal.GetHeight(Relatorio.Graphics)
        Relatorio.Graphics.DrawLine(pen3, MargenEsquerda, pLinha + 8, MargenDireita, pLinha + 8)
        Return pLinha + 10
    End Function

    ''' <summary>
    ''' Grand totals two bold line heights below pLinha: total owed and amount received under their
    ''' columns, then their difference, so 1,500.00 owed and 900.00 received show 600.00 still to
    ''' receive. Returns pLinhaAtual + 2, the lines used.
    ''' </summary>
    Private Function totalGeral(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, ByVal pLinha As Integer, pRegistroAtual As Integer, ByVal pLinhaAtual As Integer) As Integer

        Relatorio.PageSettings.Landscape = True

        'Defino as margens
        Dim MargenEsquerda As Single = Relatorio.MarginBounds.Left
        Dim MargenSuperior As Single = Relatorio.MarginBounds.Top
        Dim MargenDireita As Single = Relatorio.MarginBounds.Right + 50
        Dim MargenInferior As Single = Relatorio.MarginBounds.Bottom
        Dim pen3 As New Pen(System.Drawing.Color.Black, 1)
        Dim vfontImpresso As String = "Arial"

        fonteNormal = New Font(vfontImpresso, 8)
        Dim fontComandaB As Font = New Font(vfontImpresso, 8, FontStyle.Bold)
        'Defino em que posição se inicia a impressão (Eixo Y)
        Dim lnx As Integer = 0
        Dim SF As New StringFormat
        SF.FormatFlags = StringFormatFlags.DirectionRightToLeft
        'Imprimo o texto
        lnx = lnx + 1
        pLinha = pLinha + (lnx * fontComandaB.GetHeight(Relatorio.Graphics))
        pLinha = pLinha + (lnx * fontComandaB.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawString("Totais: ", fonteNormal, Brushes.Black, MargenEsquerda + 850, pLinha, New StringFormat)
        Relatorio.Graphics.DrawString(FormatNumber(vTotal, 2), fontComandaB, Brushes.Black, MargenEsquerda + 1010, pLinha, SF)
        Relatorio.Graphics.DrawString(FormatNumber(vTotalPago, 2), fontComandaB, Brushes.Black, MargenEsquerda + 1090, pLinha, SF)
        pLinha = pLinha + (lnx * fontComandaB.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawString("A receber: ", fonteNormal, Brushes.Black, MargenEsquerda + 850, pLinha, New StringFormat)
        Relatorio.Graphics.DrawString(FormatNumber(vTotal - vTotalPago, 2), fontComandaB, Brushes.Black, MargenEsquerda + 1010, pLinha, SF)

        lnx = lnx + 1
        Return lnx + pLinhaAtual

    End Function

    ''' <summary>
    ''' Prints the current group's sums at pLinha (lnx is 0, so the two offsets add nothing), then
    ''' zeroes the group sums for the next due date and returns pLinhaAtual + 1.
    ''' </summary>
    Private Function subTotal(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, ByVal pLinha As Integer, pRegistroAtual As Integer, ByVal pLinhaAtual As Integer) As Integer
        Relatorio.PageSettings.Landscape = True

        'Defino as margens
        Dim MargenEsquerda As Single = Relatorio.MarginBounds.Left
        Dim MargenSuperior As Single = Relatorio.MarginBounds.Top
        Dim MargenDireita As Single = Relatorio.MarginBounds.Right + 50
        Dim MargenInferior As Single = Relatorio.MarginBounds.Bottom
        Dim pen3 As New Pen(System.Drawing.Color.Black, 1)
        Dim vfontImpresso As String = "Arial"

        fonteNormal = New Font(vfontImpresso, 8)
        Dim fontComandaB As Font = New Font(vfontImpresso, 8, FontStyle.Bold)
        'Defino em que posição se inicia a impressão (Eixo Y)
        Dim lnx As Integer = 0
        Dim SF As New StringFormat
        SF.FormatFlags = StringFormatFlags.DirectionRightToLeft
        'Imprimo o texto
        pLinha = pLinha + (lnx * fontComandaB.GetHeight(Relatorio.Graphics))
        pLinha = pLinha + (lnx * fontComandaB.GetHeight(Relatorio.Graphics))
        Relatorio.Graphics.DrawString("Subtotal: ", fonteNormal, Brushes.Black, MargenEsquerda + 850, pLinha, New StringFormat)
        Relatorio.Graphics.DrawString(FormatNumber(vTotalD, 2), fontComandaB, Brushes.Black, MargenEsquerda + 1010, pLinha, SF)
        Relatorio.Graphics.DrawString(FormatNumber(vTotalPagoD, 2), fontComandaB, Brushes.Black, MargenEsquerda + 1090, pLinha, SF)
        lnx = lnx + 1
        vTotalD = 0
        vTotalPagoD = 0
        Return lnx + pLinhaAtual
    End Function

    ''' <summary>
    ''' Prints one dsPrint row at pLinha and adds its total and received amounts to both the grand
    ''' and the group sums. When the row's due date differs from the group key, a heading with that
    ''' date comes first, the key is updated and the row moves down one line. The return is then
    ''' pLinhaAtual + 1, otherwise pLinhaAtual; the caller adds the row's own line.
    ''' </summary>
    Private Function detalhe(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, ByVal pLinha As Integer, pRegistroAtual As Integer, ByVal pLinhaAtual As Integer) As Integer

        Relatorio.PageSettings.Landscape = True
        'Defino as margens
        Dim MargenEsquerda As Single = Relatorio.MarginBounds.Left
        Dim MargenSuperior As Single = Relatorio.MarginBounds.Top
        Dim MargenDireita As Single = Relatorio.MarginBounds.Right + 50
        Dim MargenInferior As Single = Relatorio.MarginBounds.Bottom

        Dim pen3 As New Pen(System.Drawing.Color.Black, 1)
        Dim vfontImpresso As String = "Arial"

        fonteNormal = New Font(vfontImpresso, 8)
        Dim fontComandaB As Font = New Font(vfontImpresso, 8, FontStyle.Bold)
        'Defino em que posição se inicia a impressão (Eixo Y)
        Dim lnx As Integer = 0
        Dim SF As New StringFormat
        SF.FormatFlags = StringFormatFlags.DirectionRightToLeft
        'Imprimo o texto
        If Not dsPrint.Tables(0).Rows(pRegistroAtual).Item("vencimento") = vdataVencimento Then
            vdataVencimento = dsPrint.Tables(0).Rows(pRegistroAtual).Item("vencimento")
            Relatorio.Graphics.DrawString("Vencimento: " & vdataVencimento, fontComandaB, Brushes.Black, MargenEsquerda, pLinha, New StringFormat)
            lnx = lnx + 1
            pLinha = pLinha + fontComandaB.GetHeight(Relatorio.Graphics)
        End If
        ' Client and history are cut to 35 characters so they end before the next column.
        Relatorio.Graphics.DrawString(Mid(dsPrint.Tables(0).Rows(pRegistroAtual).Item("cliente"), 1, 35), fonteNormal, Brushes.Black, MargenEsquerda, pLinha, New StringFormat)
        Relatorio.Graphics.DrawString(Mid(dsPrint.Tables(0).Rows(pRegistroAtual).Item("historico"), 1, 35), fonteNormal, Brushes.Black, MargenEsquerda + 250, pLinha, New StringFormat)
        ' Code and installment are right-aligned at their x; the money columns use the same
        ' offsets as their headings in titulosColunas.
        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("idcc"), fonteNormal, Brushes.Black, MargenEsquerda + 520, pLinha, SF)
        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("tipodocumento"), fonteNormal, Brushes.Black, MargenEsquerda + 530, pLinha, New StringFormat)
        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("numerodoc"), fonteNormal, Brushes.Black, MargenEsquerda + 600, pLinha, New StringFormat)
        Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("parcela"), fonteNormal, Brushes.Black, MargenEsquerda + 680, pLinha, SF)
        Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(pRegistroAtual).Item("valor"), 2), fonteNormal, Brushes.Black, MargenEsquerda + 750, pLinha, SF)
        Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(pRegistroAtual).Item("multa"), 2), fonteNormal, Brushes.Black, MargenEsquerda + 820, pLinha, SF)
        Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(pRegistroAtual).Item("juros"), 2), fonteNormal, Brushes.Black, MargenEsquerda + 880, pLinha, SF)
        Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(pRegistroAtual).Item("desconto"), 2), fonteNormal, Brushes.Black, MargenEsquerda + 950, pLinha, SF)
        Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(pRegistroAtual).Item("total"), 2), fonteNormal, Brushes.Black, MargenEsquerda + 1010, pLinha, SF)
        Relatorio.Graphics.DrawString(FormatNumber(dsPrint.Tables(0).Rows(pRegistroAtual).Item("valorpago"), 2), fonteNormal, Brushes.Black, MargenEsquerda + 1090, pLinha, SF)
        vTotal = vTotal + dsPrint.Tables(0).Rows(pRegistroAtual).Item("total")
        vTotalPago = vTotalPago + dsPrint.Tables(0).Rows(pRegistroAtual).Item("valorpago")
        vTotalD = vTotalD + dsPrint.Tables(0).Rows(pRegistroAtual).Item("total")
        vTotalPagoD = vTotalPagoD + dsPrint.Tables(0).Rows(pRegistroAtual).Item("valorpago")
        Return lnx + pLinhaAtual

    End Function

    ''' <summary>
    ''' PrintPage handler. Each page gets the header and the column titles, then rows starting at
    ''' registroAtualConta, each drawn at the heading bottom plus LinhaAtual times the row height.
    ''' lnx counts the rows drawn on this page.
    ''' </summary>
    Private Sub rptContasAReceber(ByVal sender As Object, ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs)

        Relatorio.PageSettings.Landscape = True

        'Defino as margens
        Dim MargenEsquerda As Single = Relatorio.MarginBounds.Left
        Dim MargenSuperior As Single = Relatorio.MarginBounds.Top
        Dim MargenDireita As Single = Relatorio.MarginBounds.Right + 50
        Dim MargenInferior As Single = Relatorio.MarginBounds.Bottom
        Dim fonteImpresso, FonteImpressoBold, fonteCabecalho As Font
        Dim pen3 As New Pen(System.Drawing.Color.Black, 1)
        Dim LinhasPorPag As Integer = 1 ' quantas linhas cabem a partir do Margen superior até a margen inferior na página
        Dim registroAtual As Integer = 0
        Dim LinhaAtual As Integer = 0
        Dim LinhaPrintX As Integer = 0
        Dim vfontImpresso As String = "Arial"
        Dim lnx As Integer = 0

        fonteImpresso = New Font(vfontImpresso, 8)
        FonteImpressoBold = New Font(vfontImpresso, 8)
        fonteCabecalho = New Font(vfontImpresso, 10, FontStyle.Bold)
        LinhaPrintX = Cabecalho(Relatorio, vTitulo)
        LinhaPrintX = titulosColunas(Relatorio, LinhaPrintX)

        LinhasPorPag = (Relatorio.MarginBounds.Height) / fonteNormal.GetHeight(Relatorio.Graphics) - 10
        qtdRegistros = dsPrint.Tables(0).Rows.Count

        Dim LinhaPrint As Integer = 0

        ' The loop runs while rows remain and the last row drawn lies above the bottom margin.
        Do While lnx <= dsPrint.Tables(0).Rows.Count - 1 And LinhaPrint < MargenInferior

            LinhaPrint = LinhaPrintX + LinhaAtual * fonteNormal.GetHeight(Relatorio.Graphics)
            LinhaAtual = detalhe(Relatorio, LinhaPrint, registroAtualConta, LinhaAtual) ' imprime informações
            ' One more line for the row just drawn, on top of any heading line detalhe counted.
            LinhaAtual = LinhaAtual + 1

            registroAtualConta += 1
            ' After the final row come the last group's subtotal, the grand totals and the footer,
            ' and the cursor goes back to 0 so a later rendering starts over.
            If registroAtualConta > qtdRegistros - 1 Then
                LinhaPrint = LinhaPrintX + LinhaAtual * fonteNormal.GetHeight(Relatorio.Graphics)
                LinhaAtual = subTotal(Relatorio, LinhaPrint, registroAtualConta, LinhaAtual)
                LinhaPrint = LinhaPrintX + LinhaAtual * fonteNormal.GetHeight(Relatorio.Graphics)
                LinhaAtual = totalGeral(Relatorio, LinhaPrint, registroAtualConta, LinhaAtual)
                registroAtualConta = 0
                Rodape(Relatorio) ' return pagina do rodape
                Exit Sub
            End If
            ' A row reaching the bottom margin flags another page, draws the footer and advances
            ' the page number; the loop condition then ends this page and the next PrintPage
            ' resumes at registroAtualConta.
            If LinhaPrint >= MargenInferior Then
                Relatorio.HasMorePages = True
                Rodape(Relatorio) ' return página do rodape
                paginaAtual += 1
            Else
                Relatorio.HasMorePages = False
            End If

            lnx += 1 ' contador da leitura do Data set
            If registroAtualConta > qtdRegistros - 1 Then Exit Do ' não necessita testar mais se já leu todos os registros
            ' A subtotal is printed when the next row starts a new due date. Due dates A, A, B
            ' print heading A, two rows, a subtotal, heading B and one row, then the final
            ' subtotal and the totals.
            If Not dsPrint.Tables(0).Rows(registroAtualConta).Item("vencimento") = vdataVencimento Then
                LinhaPrint = LinhaPrintX + LinhaAtual * fonteNormal.GetHeight(Relatorio.Graphics)
                LinhaAtual = subTotal(Relatorio, LinhaPrint, registroAtualConta, LinhaAtual)
            End If
        Loop ' fim detalhe

    End Sub

    Private Sub cboidpostodecoleta_GotFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.GotFocus
        cboidpostodecoleta.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cboidpostodecoleta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidpostodecoleta.SelectedIndexChanged
        If Trim(cboidpostodecoleta.Text) = "" Or cboidpostodecoleta.Text = "TODOS" Then
            cboidpostodecoleta.Text = "TODOS"
            lblidpostodecoleta.Text = ""
            cmdFiltrar_Click(sender, e)
        Else
            If Not BuscaCodigoLabel(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta", 0) Then
                MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Text)
                cboidpostodecoleta.Text = ""
            Else
                cmdFiltrar_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same normalization when the box loses focus, using BuscaDescricao; a failed
    ''' lookup clears both box and label and returns focus, but does not reload.
    ''' </summary>
    Private Sub cboidpostodecoleta_LostFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.LostFocus
        cboidpostodecoleta.BackColor = vCorPadraoCampo
        If Trim(cboidpostodecoleta.Text) = "" Or cboidpostodecoleta.Text = "TODOS" Then
            cboidpostodecoleta.Text = "TODOS"
            lblidpostodecoleta.Text = ""
        Else
            If Not BuscaDescricao(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta") Then
                MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Text)
                cboidpostodecoleta.Text = ""
                lblidpostodecoleta.Text = ""
                cboidpostodecoleta.Focus()
            Else
            End If
        End If
    End Sub

    Private Sub Label98_Click(sender As Object, e As EventArgs) Handles Label98.Click

    End Sub

    Private Sub Lblidpostodecoleta_Click(sender As Object, e As EventArgs) Handles lblidpostodecoleta.Click

    End Sub

    ''' <summary>
    ''' Sends SMS for ticked rows after confirmation. Rows with invalid mobile numbers are listed in
    ''' strLog under a heading added once, and that list goes to geraLog at the end.
    ''' </summary>
    Private Sub BtnSMS_Click(sender As Object, e As EventArgs) Handles btnSMS.Click
        Dim strLog As New Text.StringBuilder
        If Dgv1.RowCount = 0 Then
            MsgBox("Não existem registros para enviar SMS", MsgBoxStyle.Exclamation, Text)
            Exit Sub
        End If
        If MsgBox("Deseja enviar SMS para os celulares dos clientes selecionados ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim objParam As New clnParametros
        Dim vTelefoneLab As String = ""
        Dim vintervalo As Integer = 0
        Dim Mensagem2 As String
        objParam.Buscar("idparametro", 1)
        vTelefoneLab = objParam.telefone
        ' The interval is stored in seconds and used in milliseconds, so 5 becomes 5000.
        vintervalo = objParam.intervalosms * 1000
        vPortaModemSMS = objParam.portasms
        Mensagem2 = objParam.smscobranca
        vmetodoenviosms = objParam.metodoenviosms
        pChave = ""


        pBar.Minimum = 1
        pBar.Step = 1
        ' The bar's maximum is the grid row count, but it advances only for ticked rows, so it can
        ' end short of full.
        pBar.Maximum = Dgv1.RowCount
        pBar.Visible = True


        Dim vtelefonecelular As String = ""
        Me.Cursor = Cursors.WaitCursor

        ' Method 0 sends through the serial modem; methods 1 to 3 call enviarSMSCobViaAPI, and
        ' only method 1 takes a key.
        Select Case vmetodoenviosms
            Case 0

                Dim vporta As Boolean = False

                ' If the port fails to open, the user can pick another through frmPortaModem and
                ' the open is retried with vPortaModemSMS. The question repeats after each attempt
                ' until answered No, and vporta records whether any attempt opened a port.
                If Not abrePorta(vPortaModemSMS) Then
                    Do While MsgBox("Porta para modem/celular não está aberta/não foi encontrada!" & Chr(10) & "Deseja informar outra porta?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Text) = MsgBoxResult.Yes
                        frmPortaModem.Owner = Nothing
                        frmPortaModem.Owner = Me
                        frmPortaModem.ShowDialog()
                        If abrePorta(vPortaModemSMS) Then vporta = True
                    Loop
                Else
                    vporta = True
                End If

                ' With no open port the method leaves before touching any row.
                If Not vporta Then

                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                Dim x As Integer
                For x = 0 To Dgv1.RowCount - 1
                    If Dgv1.Rows(x).Cells("selecao").Value = True Then

                        vtelefonecelular = Dgv1.Rows(x).Cells("telefonecelular").Value.ToString
                        ' An invalid number is logged and blanked, so the send below is skipped
                        ' for that row.
                        If Not isValidTelefoneCelular(vtelefonecelular) Then
                            If strLog.ToString = "" Then strLog.Append("Não foi possível tentar o envio de SMS para o(s) cliente(s) abaixo: ").Append(Environment.NewLine)
                            strLog.Append(Dgv1.Rows(x).Cells("cliente").Value & " - Nº de Celular inválido: " & vtelefonecelular).Append(Environment.NewLine)
                            vtelefonecelular = ""
                        End If


                        ' Modem sending also needs valor above zero; the selection test repeats
                        ' the outer one.
                        If Not vtelefonecelular = "" And Dgv1.Rows(x).Cells("selecao").Value = True And CDec(Dgv1.Rows(x).Cells("valor").Value) > 0 Then
                            enviarSMS(Dgv1.Rows(x).Cells("idcliente").Value, Dgv1.Rows(x).Cells("cliente").Value, vtelefonecelular, vPortaModemSMS, vintervalo, Mensagem2, Dgv1.Rows(x).Cells("valor").Value, _
                                      Dgv1.Rows(x).Cells("multa").Value, Dgv1.Rows(x).Cells("juros").Value, Dgv1.Rows(x).Cells("valoracobrar").Value, Dgv1.Rows(x).Cells("valorpago").Value, _
                                      Dgv1.Rows(x).Cells("vencimento").Value.ToString, Dgv1.Rows(x).Cells("idcc").Value, Dgv1.Rows(x).Cells("historico").Value, vTelefoneLab)
                        End If
                        pBar.PerformStep()
                        pBar.Refresh()

                    End If

                Next
            Case 1
                ' Method 1 uses the first stored key; methods 2 and 3 clear it, and
                ' enviarSMSCobViaAPI demands a key only for method 1.
                pChave = objParam.chavesms1
                Dim x As Integer
                For x = 0 To Dgv1.RowCount - 1
                    If Dgv1.Rows(x).Cells("selecao").Value = True Then
                        vtelefonecelular = Dgv1.Rows(x).Cells("telefonecelular").Value.ToString
                        If Not isValidTelefoneCelular(vtelefonecelular) Then
                            If strLog.ToString = "" Then strLog.Append("Não foi possível tentar o envio de SMS para o(s) cliente(s) abaixo: ").Append(Environment.NewLine)
                            strLog.Append(Dgv1.Rows(x).Cells("cliente").Value & " - Nº de Celular inválido: " & vtelefonecelular).Append(Environment.NewLine)
                            vtelefonecelular = ""
                        End If
                        Dim vz As String = ""
                        If Not vtelefonecelular = "" Then
                            vz = enviarSMSCobViaAPI(Dgv1.Rows(x).Cells("idcliente").Value, Dgv1.Rows(x).Cells("cliente").Value, vtelefonecelular, Dgv1.Rows(x).Cells("valor").Value, _
                                      Dgv1.Rows(x).Cells("multa").Value, Dgv1.Rows(x).Cells("juros").Value, Dgv1.Rows(x).Cells("valoracobrar").Value, Dgv1.Rows(x).Cells("valorpago").Value, Dgv1.Rows(x).Cells("vencimento").Value.ToString, Dgv1.Rows(x).Cells("idcc").Value, Dgv1.Rows(x).Cells("historico").Value, vTelefoneLab)
                        End If

                        pBar.PerformStep()
                        pBar.Refresh()
                        ' ERRO1-3 from the sender means there is no credit left; sending stops at
                        ' this row and the remaining rows stay unsent.
                        If vz = "ERRO1-3" Then
                            MsgBox(vz & " - " & "Não há saldo para envio de SMSs", MsgBoxStyle.Exclamation, Text)
                            Exit For
                        End If

                    End If

                Next
            Case 2
                pChave = ""
                Dim x As Integer
                For x = 0 To Dgv1.RowCount - 1
                    If Dgv1.Rows(x).Cells("selecao").Value = True Then
                        vtelefonecelular = Dgv1.Rows(x).Cells("telefonecelular").Value.ToString
                        If Not isValidTelefoneCelular(vtelefonecelular) Then
                            If strLog.ToString = "" Then strLog.Append("Não foi possível tentar o envio de SMS para o(s) cliente(s) abaixo: ").Append(Environment.NewLine)
                            strLog.Append(Dgv1.Rows(x).Cells("cliente").Value & " - Nº de Celular inválido: " & vtelefonecelular).Append(Environment.NewLine)
                            vtelefonecelular = ""
                        End If
                        Dim vz As String = ""
                        If Not vtelefonecelular = "" Then
                            vz = enviarSMSCobViaAPI(Dgv1.Rows(x).Cells("idcliente").Value, Dgv1.Rows(x).Cells("cliente").Value, vtelefonecelular, Dgv1.Rows(x).Cells("valor").Value, _
                                      Dgv1.Rows(x).Cells("multa").Value, Dgv1.Rows(x).Cells("juros").Value, Dgv1.Rows(x).Cells("valoracobrar").Value, Dgv1.Rows(x).Cells("valorpago").Value, Dgv1.Rows(x).Cells("vencimento").Value.ToString, Dgv1.Rows(x).Cells("idcc").Value, Dgv1.Rows(x).Cells("historico").Value, vTelefoneLab)
                        End If

                        pBar.PerformStep()
                        pBar.Refresh()
                        If vz = "ERRO1-3" Then
                            MsgBox(vz & " - " & "Não há saldo para envio de SMSs", MsgBoxStyle.Exclamation, Text)
                            Exit For
                        End If

                    End If

                Next
            Case 3
                pChave = ""
                Dim x As Integer
                For x = 0 To Dgv1.RowCount - 1
                    If Dgv1.Rows(x).Cells("selecao").Value = True Then
                        vtelefonecelular = Dgv1.Rows(x).Cells("telefonecelular").Value.ToString
                        If Not isValidTelefoneCelular(vtelefonecelular) Then
                            If strLog.ToString = "" Then strLog.Append("Não foi possível tentar o envio de SMS para o(s) cliente(s) abaixo: ").Append(Environment.NewLine)
                            strLog.Append(Dgv1.Rows(x).Cells("cliente").Value & " - Nº de Celular inválido: " & vtelefonecelular).Append(Environment.NewLine)
                            vtelefonecelular = ""
                        End If
                        Dim vz As String = ""
                        If Not vtelefonecelular = "" Then
                            vz = enviarSMSCobViaAPI(Dgv1.Rows(x).Cells("idcliente").Value, Dgv1.Rows(x).Cells("cliente").Value, vtelefonecelular, Dgv1.Rows(x).Cells("valor").Value, _
                                      Dgv1.Rows(x).Cells("multa").Value, Dgv1.Rows(x).Cells("juros").Value, Dgv1.Rows(x).Cells("valoracobrar").Value, Dgv1.Rows(x).Cells("valorpago").Value, Dgv1.Rows(x).Cells("vencimento").Value.ToString, Dgv1.Rows(x).Cells("idcc").Value, Dgv1.Rows(x).Cells("historico").Value, vTelefoneLab)
                        End If

                        pBar.PerformStep()
                        pBar.Refresh()
                        If vz = "ERRO1-3" Then
                            MsgBox(vz & " - " & "Não há saldo para envio de SMSs", MsgBoxStyle.Exclamation, Text)
                            Exit For
                        End If

                    End If

                Next
        End Select
        objParam = Nothing
        Me.Cursor = Cursors.Default
        pBar.Visible = False
        pBar.Minimum = 0
        ' The completion message appears even when a loop stopped early.
        MsgBox("Procedimento concluído!", MsgBoxStyle.Exclamation, Text)
        strLog.Append("")
        ' The log file is written only when at least one invalid number was recorded.
        If Not strLog.ToString = "" Then geraLog("sms_contas)", strLog.ToString)
    End Sub

    ''' <summary>
    ''' Closes the port first because SerialPort does not accept a new PortName while open, then
    ''' opens the given port. Any failure shows the error and returns False with the port left
    ''' closed.
    ''' </summary>
    Private Function abrePorta(ByVal pPorta As String) As Boolean
        If PortaSerialCR.IsOpen Then
            PortaSerialCR.Close()
        End If
        Try
            PortaSerialCR.PortName = pPorta
            PortaSerialCR.Open()
        Catch ex As Exception
            MsgBox("Erro tentando abrir a porta " & pPorta & vbCr & ex.Message, MsgBoxStyle.Exclamation, Text)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Builds and sends one message through the API method in vmetodoenviosms, logging it so that
    ''' the same text is not sent again today.
    ''' </summary>
    Private Function enviarSMSCobViaAPI(ByVal pIdCliente As String, ByVal pNomeCliente As String, ByVal ptelefonecelular As String, ByVal pValor As Decimal, ByVal pMulta As Decimal,
                                        ByVal pJuros As Decimal, ByVal pValorACobrar As Decimal, ByVal pValorPago As Decimal, ByVal pVencimento As String,
                                        ByVal pNumero As Integer, ByVal pHistorico As String, ByVal pTelefoneEmpresa As String) As String
        Dim vretorno As String = ""
        ' Parentheses, dashes and spaces are removed, so "(12) 3456-7890" becomes 1234567890.
        ptelefonecelular = Replace(Replace(Replace(Replace(ptelefonecelular, "(", ""), ")", ""), "-", ""), " ", "")
        Dim vmensagem As String = ""
        Dim tenviar As Boolean = True
        Dim vStrLog As String = ""
        vTextoModem = ""

        ' Rows with a payment get a thank-you and the others a reminder from geraMensagem. Both
        ' are cut to 160 characters, one SMS, before accents are removed, and vStrLog records the
        ' text, the destination and the amount.
        If pValorPago > 0 Then
            vmensagem = "Identificamos o pagamento no valor de " & FormatNumber(pValorPago, 2).Replace(vbLf, " ") & " reais. " & vNomeRazao & " agradece. " & vtelefonecelular
            vmensagem = Mid(vmensagem, 1, 160)
            vmensagem = TirarAcento(vmensagem)
            vStrLog = "Envio SMS - Agradecimento Pagamento " & Replace(vmensagem, vbCr, " ").Replace(vbLf, " ") & ". Para: " & vtelefonecelular & " Valor R$ " & FormatNumber(pValorPago, 2)
        Else
            vmensagem = geraMensagem(1, 1, pNomeCliente, pValorACobrar, pMulta, pJuros, pValorACobrar, pNumero, pVencimento, pHistorico, "", 0)
            vmensagem = Mid(vmensagem, 1, 160)
            vmensagem = TirarAcento(vmensagem)
            vStrLog = "Envio SMS - Lembrete de Cobrança vencto " & Replace(vmensagem, vbCr, " ").Replace(vbLf, " ") & ". Para: " & vtelefonecelular & " Valor R$ " & FormatNumber(pValorACobrar, 2)
        End If
        ' jaEnviouHoje matches on this log text, so the same message to the same client is skipped
        ' for the rest of the day; a changed amount produces a different text and is sent.
        tenviar = Not jaEnviouHoje(vStrLog, pIdCliente)
        Dim vfoiErro As Boolean = False
        Dim vestado As String = ""

        If Not ptelefonecelular = "" Then
            Try
                If tenviar Then
                    ' Only method 1 needs a key; with none set the user is warned and an empty
                    ' result returned.
                    If pChave = "" And Not vmetodoenviosms = 2 And Not vmetodoenviosms = 3 Then
                        MsgBox("Não existe chave definida para envio de SMS. Acerte isso na tela de parâmetros conforme o serviço de SMS que você assinou!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Text)
                        Return ""
                    End If
                    If vmetodoenviosms = 1 Then
                        vestado = enviarSMSVia_SMSbarato(ptelefonecelular, vmensagem, pChave)
                    ElseIf vmetodoenviosms = 2 Then
                        vestado = enviarSMSVia_SMSLegal(ptelefonecelular, vmensagem)
                    ElseIf vmetodoenviosms = 3 Then
                        vestado = enviarSMSVia_LocaSMS(ptelefonecelular, vmensagem, "msg")
                    End If
                End If
            Catch ex As Exception
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 6, "Envio SMS - Erro no envio para o telefone " & vtelefonecelular & ".", pIdCliente, vdadosoriginais, vdadosatuais, "", varCodUsuario)
                vfoiErro = True
            End Try
            ' The success entry is written only when a send was attempted without an exception; it
            ' is the entry jaEnviouHoje finds on later runs.
            If Not vfoiErro And tenviar Then
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 6, vStrLog, pIdCliente, vdadosoriginais, vdadosatuais, "", varCodUsuario)
            End If
        End If
        ' Method 1 reports only ERRO1-3, method 3 reports any state other than SUCESSO, and
        ' everything else returns an empty string; BtnSMS_Click reacts only to ERRO1-3.
        If vmetodoenviosms = 1 Then
            If vestado = "ERRO1-3" Then Return vestado
        ElseIf vmetodoenviosms = 3 Then
            If Not vestado = "SUCESSO" Then Return vestado
        End If

        Return vretorno
    End Function

    ''' <summary>
    ''' Modem counterpart of enviarSMSCobViaAPI, with the same message, truncation and
    ''' daily-duplicate rules. It always returns True.
    ''' </summary>
    Private Function enviarSMS(ByVal pIdCliente As String, ByVal pNomeCliente As String, ByVal ptelefonecelular As String, ByVal pPorta As String, ByVal pIntervalo As Integer,
                                ByVal pMensagemPadro As String, ByVal pValor As Decimal, ByVal pMulta As Decimal, ByVal pJuros As Decimal, ByVal pValorACobrar As Decimal, ByVal pValorPago As Decimal,
                                ByVal pVencimento As String, ByVal pNumero As Integer, ByVal pHistorico As String, ByVal pTelefoneEmpresa As String) As Boolean

        Dim ok As Boolean = True
        ptelefonecelular = Replace(Replace(Replace(Replace(ptelefonecelular, "(", ""), ")", ""), "-", ""), " ", "")
        Dim vmensagem As String = ""
        Dim tenviar As Boolean = True
        Dim vStrLog As String = ""
        vTextoModem = ""

        If pValorPago > 0 Then
            vmensagem = "Identificamos o pagamento no valor de " & FormatNumber(pValorPago, 2).Replace(vbLf, " ") & " reais. " & vNomeFantasia & " agradece. " & vtelefonecelular
            vmensagem = Mid(vmensagem, 1, 160)
            vmensagem = TirarAcento(vmensagem)
            vStrLog = "Envio SMS - Agradecimento Pagamento " & Replace(vmensagem, vbCr, " ").Replace(vbLf, " ") & ". Para: " & vtelefonecelular & " Valor R$ " & FormatNumber(pValorPago, 2)
        Else
            vmensagem = geraMensagem(1, 1, pNomeCliente, pValorACobrar, pMulta, pJuros, pValorACobrar, pNumero, pVencimento, pHistorico, "", 0)
            vmensagem = Mid(vmensagem, 1, 160)
            vmensagem = TirarAcento(vmensagem)
            vStrLog = "Envio SMS - Lembrete de Cobrança vencto " & Replace(vmensagem, vbCr, " ").Replace(vbLf, " ") & ". Para: " & vtelefonecelular & " Valor R$ " & FormatNumber(pValorACobrar, 2)
        End If

        tenviar = Not jaEnviouHoje(vStrLog, pIdCliente)
        Dim vfoiErro As Boolean = False


        If Not ptelefonecelular = "" Then
            Try
                If tenviar Then
                    ' abrePorta closes and reopens the port before each write sequence; a write on
                    ' a port that did not open throws and lands in the Catch below.
                    abrePorta(vPortaModemSMS)
                    enviarMensagem(ptelefonecelular, vmensagem)
                    abrePorta(vPortaModemSMS)
                    enviarMensagemRementente(vmensagem, ptelefonecelular)
                End If
            Catch ex As Exception
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 6, "Envio SMS - Erro no envio para o telefone " & vtelefonecelular & ".", pIdCliente, vdadosoriginais, vdadosatuais, "", varCodUsuario)
                vfoiErro = True
            End Try
            ' The pause after the attempt and the one at the end make a row with a phone wait
            ' twice the interval, 10 seconds for 5000 ms, while a row without one waits once.
            System.Threading.Thread.Sleep(pIntervalo)
            If Not vfoiErro And tenviar Then
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 6, vStrLog, pIdCliente, vdadosoriginais, vdadosatuais, "", varCodUsuario)
            End If
        End If

        System.Threading.Thread.Sleep(pIntervalo)
        Return ok
    End Function

    ''' <summary>
    ''' Sends a copy of the message to the company phone when copiasms is on and celularempresasms
    ''' is filled, appending " Para: " and the client's number. It writes to the port as it stands,
    ''' so the caller opens it first.
    ''' </summary>
    Private Sub enviarMensagemRementente(ByVal pMensagem As String, ByVal pTelefoneCliente As String)
        ' pega parametro
        Dim objParametro As New clnParametros
        Dim vTelefoneLab As String = ""
        objParametro.Buscar("idparametro", 1)
        If Not objParametro.copiasms Then Exit Sub

        ' envia copia do sms para o celular da empresa
        If IsDBNull(objParametro.celularempresasms) Then Exit Sub
        If objParametro.celularempresasms = "" Then Exit Sub
        vTelefoneLab = Replace(Replace(Replace(Replace(objParametro.celularempresasms, "(", ""), ")", ""), "-", ""), " ", "")
        System.Threading.Thread.Sleep(100) ' intervalo do sms
        enviarMensagem(vTelefoneLab, pMensagem & " Para: " & pTelefoneCliente)
    End Sub

    ''' <summary>
    ''' GSM text-mode send by AT commands: AT checks the link, AT&amp;F restores factory settings,
    ''' AT+CMGF=1 selects text mode, AT+CMGS gives the quoted destination, and Ctrl+Z (char 26) ends
    ''' and submits the message. The 100 ms pauses give the modem time between commands; no reply is
    ''' read.
    ''' </summary>
    Private Sub enviarMensagem(ByVal pNumeroDestino As String, ByVal pMensagem As String)
        vTextoModem = ""
        PortaSerialCR.Write("AT" & Chr(13) & Chr(10))
        System.Threading.Thread.Sleep(100)
        PortaSerialCR.Write("AT&F" & Chr(13) & Chr(10))
        System.Threading.Thread.Sleep(100)
        PortaSerialCR.Write("AT+CMGF=1" & Chr(13) & Chr(10))
        System.Threading.Thread.Sleep(100)
        PortaSerialCR.Write("AT+CMGS=" & Chr(34) & pNumeroDestino & Chr(34) & Chr(13) & Chr(10))
        System.Threading.Thread.Sleep(100)
        PortaSerialCR.Write(pMensagem & Chr(26)) ' CTRL + Z
    End Sub

    ''' <summary>
    ''' True when BuscarLogOutro finds at least one entry with this text for this client on today's
    ''' date, passed as the current culture's short date string.
    ''' </summary>
    Public Function jaEnviouHoje(ByVal pTexto As String, ByVal pIdCliente As String) As Boolean
        Dim retorno As Boolean = False
        Dim objLog As New clnLog
        objLog.BuscarLogOutro(pTexto, pIdCliente, Date.Today.ToShortDateString)
        If objLog.NumRegistros > 0 Then retorno = True
        Return retorno

    End Function
End Class
