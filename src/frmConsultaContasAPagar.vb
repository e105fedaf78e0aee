Imports System.Drawing.Printing

Public Class frmConsultaContasAPagar
    ''' <summary>
    ''' Row status colours. The same four values colour the legend labels in the Load handler and
    ''' the grid rows in mostragridcontas, so changing one here changes both at once.
    ''' </summary>
    Dim vCorPago As System.Drawing.Color = Color.LightSeaGreen
    Dim vCorVencido As System.Drawing.Color = Color.Red
    Dim vCorAVencer As System.Drawing.Color = Color.SpringGreen
    Dim vCorVenceHoje As System.Drawing.Color = Color.Gold
    Private WithEvents pdoc As New PrintDocument
    ''' <summary>
    ''' Data set for the printed report. imprimeContasAPagar fills it, and detalhe and
    ''' rptContasAPagar read it across every PrintPage event of a print pass.
    ''' </summary>
    Private dsPrint As DataSet
    ''' <summary>
    ''' Row count of dsPrint. rptContasAPagar compares it with registroAtualConta to detect the last
    ''' record and recomputes it on every page.
    ''' </summary>
    Private qtdRegistros As Integer
    ''' <summary>
    ''' Page number drawn by Rodape. It is reset to 1 before each print pass and raised by one
    ''' whenever rptContasAPagar ends a page with more pages to follow.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    Dim RelatorioTitulo As String
    Dim vTabela As String
    Private vTitulo As String
    Private registroAtualTabela As Integer = 0
    ''' <summary>
    ''' Index of the next dsPrint row to print. It lives outside rptContasAPagar so each PrintPage
    ''' call resumes where the previous page stopped. BeginPrint resets it, and so does the end of
    ''' the last page.
    ''' </summary>
    Private registroAtualConta As Integer = 0
    ''' <summary>
    ''' Shared font that Cabecalho, titulosColunas, totalGeral, subTotal, detalhe and
    ''' rptContasAPagar each reassign. rptContasAPagar measures row spacing with it after
    ''' titulosColunas has left it at Arial 8.
    ''' </summary>
    Private fonteNormal As Font
    Private vidatual As Integer
    ''' <summary>
    ''' Due date of the last row printed. detalhe starts a new "Vencimento" group heading whenever a
    ''' row's due date differs from it. The far-past starting value makes the first row always open
    ''' a group.
    ''' </summary>
    Private vdataVencimento As Date = "01/01/1900"
    ''' <summary>
    ''' vTotal and vTotalPago accumulate the whole report. vTotalD and vTotalPagoD accumulate only
    ''' the current due-date group, and subTotal zeroes them after drawing them.
    ''' </summary>
    Private vTotal As Double = 0
    Private vTotalPago As Double = 0
    Private vTotalD As Double = 0
    Private vTotalPagoD As Double = 0
    Private vSaldo As Double = 0
    Private vSaldoAtual As Double = 0
    Private tipoCampo As Type
    ''' <summary>
    ''' Type label set by cmbCampo_SelectedIndexChanged for the chosen field. cmdFiltrar_Click reads
    ''' it later to decide between quoting with LIKE patterns and numeric or date handling, so it
    ''' must be set before a filter runs.
    ''' </summary>
    Private tipo As String

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter behaves like Tab on every control except the grid. In the grid, Enter opens the
    ''' selected record through cmdOk_Click.
    ''' </summary>
    Private Sub frmConsultaContasAPagar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then

            ' The grid is recognised by its control name, so renaming Dgv1 in the designer changes
            ' this behaviour.
            If Me.ActiveControl.Name <> "Dgv1" Then

                e.Handled = True
                SendKeys.Send("{TAB}")
            Else
                'busca direto
                If IsNumeric(lblCodigo.Text) = True Then

                    ' lblCodigo holds the idcc of the current grid row, put there by mostraItem. A
                    ' blank or non-numeric value means no row is selected, and nothing opens.
                    cmdOk_Click(sender, e)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the grid first and then sets a due-date window from one year back to one year ahead.
    ''' Changing a date can raise its ValueChanged handler, which reloads the grid with the new
    ''' range.
    ''' </summary>
    Private Sub frmConsultaContasAPagar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        Me.BackColor = vcorFundoFormPesq
        Dgv1.ForeColor = Color.Black
        CarregaDados()
        mskvencimentoinicial.Text = Date.Today.AddDays(-365)
        mskvencimentofinal.Text = Date.Today.AddDays(365)
        ' The legend labels use the same colour fields as the grid rows, so the legend always
        ' matches the row colouring.
        LabelvAvencer.BackColor = vCorAVencer
        labelvVencido.BackColor = vCorVencido
        LabelvVenceHoje.BackColor = vCorVenceHoje
        labelvPago.BackColor = vCorPago
        EncheComboDesc(cboidpostodecoleta, "tbpostosdecoleta", "descricao", "idpostodecoleta", "descricao")
        cboidpostodecoleta.Items.Add("TODOS")
        cboidpostodecoleta.Text = "TODOS"

    End Sub

    ''' <summary>
    ''' Opens the record editor modally for the selected idcc, then reloads the grid after it
    ''' closes. The reload also runs when access is refused.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' A blank or non-numeric code means no grid row is current, so nothing is opened.
        If IsNumeric(lblCodigo.Text) = False Then Exit Sub

        If PodeAcessar("frmContasAPagar") = True Then
            With frmContasAPagar
                .Owner = Me
                .txtCodigo.Text = lblCodigo.Text
                ' The same code is passed both in Tag and in the editor's txtCodigo.
                .Tag = lblCodigo.Text
                .ShowDialog()
            End With
        Else
            MsgBox("Desculpe, Você não tem acesso a essa opção", MsgBoxStyle.Exclamation, Me.Text)
        End If

        Call CarregaDados()
    End Sub
    ''' <summary>
    ''' Picks one query from the status combo. Every query is limited to the due-date range and the
    ''' collection point in lblidpostodecoleta. The result is handed to mostragridcontas.
    ''' </summary>
    Private Sub CarregaDados()
        Dim ds As New DataSet
        Dim cls As New clsDados
        Dim sql As New Text.StringBuilder
        Dim cl As New clnContacorrente

        Try
            ' With no status chosen, the first entry is forced, so the Select Case below always
            ' has a status to match.
            If cboStatus.SelectedIndex = -1 Then cboStatus.SelectedIndex = 0

            ' When search text is present, the dates are passed empty and only valor > 0 applies.
            ' The search text itself is not used here; cmdFiltrar_Click is what applies it.
            If TxtBusca.Text.Trim <> "" Then
                ds = cl.PesquisarAPagar("valor", ">", "0", "System.Integer", "", "", lblidpostodecoleta.Text)
            Else


                ' "PAGAS" selects rows with valorPago > 0 and "A PAGAR" rows with valorPago = 0.
                ' Any other status selects every row with valor > 0.
                Select Case cboStatus.Text.ToUpper
                    Case "PAGAS"
                        ds = cl.PesquisarAPagar("valorPago", ">", "0", "System.Integer", mskvencimentoinicial.Text, mskvencimentofinal.Text, lblidpostodecoleta.Text)
                    Case "A PAGAR"
                        ds = cl.PesquisarAPagar("valorPago", "=", "0", "System.Integer", mskvencimentoinicial.Text, mskvencimentofinal.Text, lblidpostodecoleta.Text)
                    Case Else
                        ds = cl.PesquisarAPagar("valor", ">", "0", "System.Integer", mskvencimentoinicial.Text, mskvencimentofinal.Text, lblidpostodecoleta.Text)
                End Select
            End If

            ' mostragridcontas only appends rows, so the grid must be emptied first. Its colouring
            ' also assumes that grid row N matches data set row N.
            Dgv1.Rows.Clear()
            Call mostragridcontas(ds)
        Catch ex As Exception
            ' Any failure while querying or filling the grid shows the message and closes the
            ' form.
            MsgBox("Erro carregando os dados" & vbCr & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Me.Close()
        End Try

    End Sub

    Private Sub cboStatus_GotFocus(sender As Object, e As EventArgs) Handles cboStatus.GotFocus
        cboStatus.BackColor = vCorDestaqueCampo
        ' Entering the combo always resets it to its first status.
        cboStatus.SelectedIndex = 0

    End Sub

    Private Sub cboStatus_LostFocus(sender As Object, e As EventArgs) Handles cboStatus.LostFocus
        cboStatus.BackColor = vCorPadraoCampo


    End Sub


    Private Sub cmbCampo_GotFocus(sender As Object, e As EventArgs) Handles cmbCampo.GotFocus
        cmbCampo.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub cmbCampo_LostFocus(sender As Object, e As EventArgs) Handles cmbCampo.LostFocus
        cmbCampo.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>
    ''' Maps the chosen column name to a type label and fills the operator list to match. Date
    ''' columns and numeric columns get comparison operators, and text columns get text-matching
    ''' operators. A column not listed here leaves tipo empty and offers only "=".
    ''' </summary>
    Private Sub cmbCampo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCampo.SelectedIndexChanged
        Dim ds As New DataSet

        tipo = ""
        Select Case cmbCampo.Text.Trim.ToLower
            Case "vencimento", "datalancamento", "datadoc", "datapgamento"
                tipo = "System.DateTime"
            Case "numerodoc", "tipodoc", "nome", "descricao", "descricao", "fornecedor"
                tipo = "System.String"
            Case "nomerazao", "cliente", "referencia"
                tipo = "System.String"
            ' Money and instalment columns are labelled System.Int32. cmdFiltrar_Click only checks
            ' that the argument is numeric and does not require whole numbers.
            Case "multa", "juros", "atualizacao", "valor", "valorpago", "parcela"
                tipo = "System.Int32"

        End Select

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
        ' Text fields default to "Contenha", which cmdFiltrar_Click turns into LIKE '%text%'.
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

        ' Moves focus to the search text, since a field and an operator are now chosen.
        TxtBusca.Focus()
    End Sub

    Private Sub Dgv1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv1.CellContentClick

    End Sub

    ''' <summary>
    ''' CurrentRow can be Nothing, for example while the grid is being cleared. The exception that
    ''' follows is caught and the code is blanked, so cmdOk_Click then does nothing.
    ''' </summary>
    Private Sub Dgv1_CurrentCellChanged(sender As Object, e As EventArgs) Handles Dgv1.CurrentCellChanged
        Try
            mostraItem(Dgv1.CurrentRow.Index)

        Catch ex As Exception
            lblCodigo.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Cell 0 holds idcc, because mostragridcontas adds it as the first value of each row.
    ''' </summary>
    Private Sub mostraItem(pLinha As Integer)
        lblCodigo.Text = Dgv1.Rows(pLinha).Cells(0).Value.ToString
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
    ''' Builds a field/operator/argument condition from the search controls and runs it through
    ''' PesquisarAPagar with the current date range and collection point. If any of the three inputs
    ''' is empty, it falls back to the plain status load.
    ''' </summary>
    Private Sub cmdFiltrar_Click(sender As Object, e As EventArgs) Handles cmdFiltrar.Click

        If TxtBusca.Text.Trim = Nothing Or cmbCampo.Text = Nothing Or cmbParam.Text = Nothing Then

            CarregaDados()
            Exit Sub
        End If

        Dim tCampo As String = cmbCampo.Text
        Dim tParam As String = cmbParam.Text
        ' Escapes the text before quotes and LIKE wildcards are added around it.
        Dim tArg As String = EscapaTextoSQL(TxtBusca.Text)
        Dim tipoOrig As String
        Dim ds As New DataSet

        ' Text operators become LIKE patterns. For example, "abc" with "Contenha" becomes Like
        ' '%abc%', with "Começa com" becomes Like 'abc%', with "Termina em" becomes Like '%abc',
        ' and with "=" becomes 'abc'.
        If tipo = "System.String" Or tipo = "System.Char" Then 'System.String
            If tParam = "Contenha" Then
                tParam = "Like "
                tArg = "'%" & tArg & "%'"
            End If
            If tParam = "=" Then
                tArg = "'" & tArg & "'"
            End If
            If tParam = "Começa com" Then
                tParam = "Like "
                tArg = "'" & tArg & "%'"
            End If
            If tParam = "Termina em" Then
                tParam = "Like "
                tArg = "'%" & tArg & "'"
            End If
        Else
            ' For numeric fields, a non-numeric argument is replaced by "0". Typing "abc" against
            ' valor with "=" therefore searches valor = 0.
            If IsNumeric(tArg) = False And tipo <> "System.DateTime" Then
                tArg = "0"
            End If

        End If

        ' A date argument shorter than 10 characters, such as a half-typed date, ends the method
        ' without searching or reloading.
        If tipo = "System.DateTime" Then
            If tArg.Length < 10 Then
                Exit Sub
            End If
        End If

        ' Any text operator name that was not turned into LIKE above is reduced to plain equality.
        If tParam = "Começa com" Or tParam = "Termina em" Or tParam = "Contenha" Then
            tParam = " = "
        End If

        ' "fornecedor" is searched through the nomerazao column.
        If tCampo = "fornecedor" Then
            tCampo = "nomerazao"
        End If

        ' The field and the operator must both be entries of their combos. A value typed freely
        ' into either combo falls back to the unfiltered load instead of reaching the query.
        If Not cmbCampo.Items.Contains(tCampo) OrElse Not cmbParam.Items.Contains(cmbParam.Text) Then
            CarregaDados()
            Exit Sub
        End If

        Dim cl As New clnContacorrente
        ' tipo goes along as the type hint, so the query layer receives the same classification
        ' used for quoting above.
        ds = cl.PesquisarAPagar(tCampo, tParam, tArg, tipo, mskvencimentoinicial.Text, mskvencimentofinal.Text, lblidpostodecoleta.Text)

        Dgv1.Rows.Clear()
        mostragridcontas(ds)
        ' The record count label is updated only on this filtered path. CarregaDados does not
        ' change it.
        Dim tRows As Integer = Dgv1.RowCount
        lblTotRegistros.Text = "Total de Registros: " & tRows.ToString

    End Sub

    ''' <summary>
    ''' Appends one grid row per data set row in the grid's column order. It then colours each row
    ''' by payment status and due date, and finally rebuilds the field combo from the data set's
    ''' columns.
    ''' </summary>
    Private Sub mostragridcontas(pds As DataSet)
        ' The same image is placed in the second column of every row.
        Dim imagem As Image = My.Resources.preto

        Dim strRef As String
        Dim strDatadoc As String
        Dim strVencimento As String
        Dim strDatapagto As String

        Dim r As Integer
        Dim c As Integer

        For r = 0 To pds.Tables(0).Rows.Count - 1
            strRef = pds.Tables(0).Rows(r).Item("referencia").ToString

            ' A null date shows as an empty cell. Other dates are shown in the short date format
            ' of the current culture.
            strDatadoc = ""
            If Not IsDBNull(pds.Tables(0).Rows(r).Item("datadoc")) Then
                strDatadoc = FormatDateTime(CDate(pds.Tables(0).Rows(r).Item("datadoc").ToString), vbShortDate)
            End If

            strVencimento = ""
            If Not IsDBNull(pds.Tables(0).Rows(r).Item("vencimento")) Then
                strVencimento = FormatDateTime(CDate(pds.Tables(0).Rows(r).Item("vencimento").ToString), vbShortDate)
            End If

            strDatapagto = ""
            If Not IsDBNull(pds.Tables(0).Rows(r).Item("datapgamento")) Then
                strDatapagto = FormatDateTime(CDate(pds.Tables(0).Rows(r).Item("datapgamento").ToString), vbShortDate)
            End If

            ' The argument order must match the grid's column order. idcc goes first because
            ' mostraItem reads cell 0.
            Dgv1.Rows.Add(pds.Tables(0).Rows(r).Item("idcc"), imagem, strVencimento,
                          pds.Tables(0).Rows(r).Item("numerodoc").ToString,
                          pds.Tables(0).Rows(r).Item("tipodoc").ToString,
                          strDatadoc, pds.Tables(0).Rows(r).Item("parcela").ToString,
                          pds.Tables(0).Rows(r).Item("valor").ToString,
                          pds.Tables(0).Rows(r).Item("nomerazao").ToString,
                          pds.Tables(0).Rows(r).Item("historico").ToString,
                          pds.Tables(0).Rows(r).Item("descricao").ToString, strRef,
                          pds.Tables(0).Rows(r).Item("multa").ToString,
                          pds.Tables(0).Rows(r).Item("juros").ToString,
                          pds.Tables(0).Rows(r).Item("desconto").ToString,
                          pds.Tables(0).Rows(r).Item("atualizacao").ToString,
                          pds.Tables(0).Rows(r).Item("valorpago").ToString, strDatapagto)
        Next


        ' Colouring reads data set row row.Index next to grid row row.Index. This works only
        ' because the grid was cleared before the rows were added, which keeps both indexes
        ' aligned.
        For Each row As DataGridViewRow In Dgv1.Rows
            If Not row.IsNewRow Then
                ' Only unpaid rows (valorpago 0) get a due-date colour. If today is the 10th, an
                ' unpaid row due on the 9th is overdue red, one due on the 11th is green and one
                ' due on the 10th is gold.
                If CDate(Dgv1.Rows(row.Index).Cells("vencimento").Value.ToString) < Date.Today And pds.Tables(0).Rows(row.Index).Item("valorpago") = 0 Then
                    Dgv1.Rows(row.Index).DefaultCellStyle.BackColor = vCorVencido
                Else
                    If CDate(Dgv1.Rows(row.Index).Cells("vencimento").Value.ToString) > Date.Today And pds.Tables(0).Rows(row.Index).Item("valorpago") = 0 Then
                        Dgv1.Rows(row.Index).DefaultCellStyle.BackColor = vCorAVencer
                    Else
                        If CDate(Dgv1.Rows(row.Index).Cells("vencimento").Value.ToString) = Date.Today And pds.Tables(0).Rows(row.Index).Item("valorpago") = 0 Then
                            Dgv1.Rows(row.Index).DefaultCellStyle.BackColor = vCorVenceHoje
                        End If
                    End If
                End If
                ' Any paid amount above zero overrides the due-date colour with the paid colour,
                ' whatever the due date is.
                If Dgv1.Rows(row.Index).Cells("valorpago").Value > 0 Then
                    Dgv1.Rows(row.Index).DefaultCellStyle.BackColor = vCorPago
                End If

            End If
        Next

        ' The field list is rebuilt from the result columns on every load, so its names are always
        ' real column names. Setting "nomerazao" can raise SelectedIndexChanged, which sets tipo
        ' and the operator list again.
        cmbCampo.Items.Clear()
        For c = 0 To pds.Tables(0).Columns.Count - 1
            cmbCampo.Items.Add(pds.Tables(0).Columns(c).ColumnName.ToString)
        Next
        cmbCampo.Text = "nomerazao"


    End Sub

    ''' <summary>
    ''' The preview dialog is modal, so the wait cursor stays on through the query and until the
    ''' preview is closed.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Me.Cursor = Windows.Forms.Cursors.WaitCursor
        imprimeContasAPagar()
        Me.Cursor = Windows.Forms.Cursors.Default

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click

    End Sub

    Private Sub lblCodigo_Click(sender As Object, e As EventArgs) Handles lblCodigo.Click

    End Sub


    Private Sub btnHoje_Click(sender As Object, e As EventArgs) Handles btnHoje.Click
        ' "Hoje" narrows both ends of the range to today. The other range buttons move only the
        ' end date and keep the current start.
        mskvencimentoinicial.Text = Date.Today
        mskvencimentofinal.Text = Date.Today
        CarregaDados()
    End Sub


    Private Sub btn1Semana_Click(sender As Object, e As EventArgs) Handles btn1Semana.Click
        ' The end date becomes today plus the given number of days. Each button reloads
        ' explicitly, in addition to any reload raised by ValueChanged.
        mskvencimentofinal.Text = Date.Today.AddDays(7)
        CarregaDados()
    End Sub

    Private Sub btn15Dias_Click(sender As Object, e As EventArgs) Handles btn15Dias.Click
        mskvencimentofinal.Text = Date.Today.AddDays(15)
        CarregaDados()
    End Sub

    Private Sub btn30Dias_Click(sender As Object, e As EventArgs) Handles btn30Dias.Click
        mskvencimentofinal.Text = Date.Today.AddDays(30)
        CarregaDados()
    End Sub

    Private Sub btn90Dias_Click(sender As Object, e As EventArgs) Handles btn90Dias.Click
        mskvencimentofinal.Text = Date.Today.AddDays(90)
        CarregaDados()
    End Sub

    Private Sub btn180Dias_Click(sender As Object, e As EventArgs) Handles btn180Dias.Click
        mskvencimentofinal.Text = Date.Today.AddDays(180)
        CarregaDados()
    End Sub

    Private Sub btn1Ano_Click(sender As Object, e As EventArgs) Handles btn1Ano.Click
        mskvencimentofinal.Text = Date.Today.AddDays(365)
        CarregaDados()
    End Sub

    ''' <summary>
    ''' Every change to either date reloads the grid with the status query. Any active text filter
    ''' is dropped.
    ''' </summary>
    Private Sub mskvencimentoinicial_ValueChanged(sender As Object, e As EventArgs) Handles mskvencimentoinicial.ValueChanged
        CarregaDados()
    End Sub

    Private Sub mskvencimentofinal_ValueChanged(sender As Object, e As EventArgs) Handles mskvencimentofinal.ValueChanged
        CarregaDados()
    End Sub

    ''' <summary>
    ''' Opens the same editor as cmdOk_Click, with the fixed code 999999 in both Tag and txtCodigo,
    ''' and then reloads the grid.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        If PodeAcessar("frmContasAPagar") = True Then
            With frmContasAPagar
                .Owner = Me
                .Tag = "999999"
                .txtCodigo.Text = "999999"
                .ShowDialog()
            End With
        Else
            MsgBox("Desculpe, Você não tem acesso a essa opção", MsgBoxStyle.Exclamation, Me.Text)
        End If


        Call CarregaDados()
    End Sub

    ''' <summary>
    ''' Resets the report accumulators, builds the title from the date range, and builds an optional
    ''' condition from the search controls. It then fetches dsPrint and opens a print preview, whose
    ''' events draw the pages through rptContasAPagar.
    ''' </summary>
    Private Sub imprimeContasAPagar()

        ' The status combo's index, not its text, goes to impressaoAPagar.
        Dim vStatus As Integer
        Dim vStatusTexto As String
        ' Without a search, the defaults produce the condition idcc > 0.
        Dim vCampoOpag As String = "idcc"
        Dim vArgOpag As String = "0"
        Dim vCompOpag As String = ">"
        Dim vDataIni As String
        Dim vDataFim As String

        vStatus = cboStatus.SelectedIndex

        vTotal = 0
        vTotalPago = 0
        vTotalD = 0
        vTotalPagoD = 0
        vSaldo = 0
        vSaldoAtual = 0
        paginaAtual = 1
        registroAtualConta = 0

        vTitulo = "RELATÓRIO DE CONTAS A PAGAR" & " - " & "Período de " & mskvencimentoinicial.Text & " à " & mskvencimentofinal.Text


        ' The search controls apply only when text is present and both the field and the operator
        ' are entries of their combos. The translation mirrors cmdFiltrar_Click, but here "="
        ' always quotes its argument and the type hint is always System.Integer.
        If TxtBusca.Text <> "" AndAlso cmbCampo.Items.Contains(cmbCampo.Text) AndAlso cmbParam.Items.Contains(cmbParam.Text) Then
            vCampoOpag = cmbCampo.Text
            vCompOpag = cmbParam.Text
            vArgOpag = EscapaTextoSQL(TxtBusca.Text)

            If vCompOpag = "Contenha" Then
                vCompOpag = "Like "
                vArgOpag = "'%" & vArgOpag & "%'"
            End If
            If vCompOpag = "=" Then
                vArgOpag = "'" & vArgOpag & "'"
            End If
            If vCompOpag = "Começa com" Then
                vCompOpag = "Like "
                vArgOpag = "'" & vArgOpag & "%'"
            End If
            If vCompOpag = "Termina em" Then
                vCompOpag = "Like "
                vArgOpag = "'%" & vArgOpag & "'"
            End If
        End If

        Dim cl As New clnContacorrente
        dsPrint = cl.impressaoAPagar(vCampoOpag, vCompOpag, vArgOpag, "System.Integer", mskvencimentoinicial.Text, mskvencimentofinal.Text, vStatus, lblidpostodecoleta.Text)

        ' Set here so the count is known before the first page. rptContasAPagar reads it again on
        ' every page.
        qtdRegistros = dsPrint.Tables(0).Rows.Count

        ' The preview runs one print pass to render the pages, and printing from the preview
        ' window runs another. BeginPrint is therefore wired to iniciaImpressao so each pass
        ' restarts from the first record with zeroed totals.
        Try
            'Defino o objeto que será impresso
            Dim pdoc As New PrintDocument

            'Estipulo a orientação da página
            pdoc.DefaultPageSettings.Landscape = True
            ' PrintDocument margins are in hundredths of an inch: half an inch at the top and
            ' about a third of an inch on the left.
            pdoc.DefaultPageSettings.Margins.Top = 50
            pdoc.DefaultPageSettings.Margins.Left = 30

            'Seto o evento da impressao da pagina
            AddHandler pdoc.PrintPage, AddressOf rptContasAPagar
            AddHandler pdoc.BeginPrint, AddressOf iniciaImpressao

            'Visualiza resultado da impressao
            Dim ppv As New PrintPreviewDialog

            'Associo o objeto de impressao
            ppv.Document = pdoc

            'Seto o zoom ao abrir a tela de impressao
            ppv.PrintPreviewControl.Zoom = 1

            'Seto o titulo da tela de impressao
            ppv.Text = vTitulo

            ppv.ShowIcon = False

            'Maximizo a tela ao abrir
            ppv.WindowState = FormWindowState.Maximized

            ppv.ShowInTaskbar = True

            'Apresenta o dialogo
            ppv.ShowDialog()

            ' Disposed only after the modal preview has closed, since the dialog renders pages
            ' from this document.
            ppv.Dispose()
            pdoc.Dispose()

        Catch ex As Exception
            ' The message box shows the stack trace alongside the error message.
            MsgBox(ex.Message + vbCrLf + ex.StackTrace, MsgBoxStyle.Critical)

        End Try

    End Sub

    ''' <summary>
    ''' Runs at the start of each print pass. It returns the page number, the record index, the
    ''' totals and the group date to their starting values, so a second pass prints the same pages
    ''' as the first.
    ''' </summary>
    Private Sub iniciaImpressao(sender As Object, e As PrintEventArgs)
        vTotal = 0
        vTotalPago = 0
        vTotalD = 0
        vTotalPagoD = 0
        paginaAtual = 1
        registroAtualConta = 0
        ' Resetting to the same far-past date as the field's initial value makes the first printed
        ' row open a due-date group again.
        vdataVencimento = New Date(1900, 1, 1)
    End Sub

    ''' <summary>
    ''' Draws the page header: the optional logo, four lines of laboratory data on the right half of
    ''' the page, the report title and a rule. It returns the rule's y position, which
    ''' titulosColunas uses as its starting line.
    ''' </summary>
    Private Function Cabecalho(Relatorio As System.Drawing.Printing.PrintPageEventArgs, pTitulo As String) As Integer

        'Propriedades da pagina
        Relatorio.PageSettings.Landscape = True
        Dim pLeft As Single = Relatorio.MarginBounds.Left
        Dim pTop As Single = Relatorio.MarginBounds.Top
        ' Every page helper extends the right edge 50 units past the margin, so rules and footer
        ' span the same width.
        Dim pRight As Single = Relatorio.MarginBounds.Right + 50
        Dim pBottom As Single = Relatorio.MarginBounds.Bottom

        'Determina o tamanho medio da caixa de texto
        Dim tamY

        'Fontes e caneta para impressao
        Dim FonteTitulo As Font
        Dim FonteSubtitulo As Font
        Dim FonteCabecalhoNegrito As Font
        Dim FonteEndereco As Font
        Dim FonteEndereco4 As Font
        Dim FonteEndereco5 As Font


        Dim fonteArial As String = "Verdana"
        Dim FonteArial2 As String = "Arial"
        FonteTitulo = New System.Drawing.Font(FonteArial2, 10, FontStyle.Bold)
        FonteEndereco = New System.Drawing.Font(fonteArial, 8)

        fonteNormal = New System.Drawing.Font(fonteArial, 10, FontStyle.Regular)
        FonteCabecalhoNegrito = New System.Drawing.Font(fonteArial, 10, FontStyle.Bold)
        FonteEndereco = New System.Drawing.Font(fonteArial, 8)
        FonteEndereco4 = New System.Drawing.Font(fonteArial, 8)
        FonteEndereco5 = New System.Drawing.Font(fonteArial, 6)


        ' tamY is the Verdana 10 line height and spaces the four header lines.
        tamY = fonteNormal.GetHeight(Relatorio.Graphics)

        Dim CanetaF As New System.Drawing.Pen(System.Drawing.Color.Black, 1)

        Dim Endereco As String = ""
        Dim Endereco3 As String = ""
        Dim Endereco5 As String = ""
        Dim Endereco4 As String = ""
        Dim CNES As String = ""
        Dim UFConselho As String = ""
        Dim pconselhodescricao As String = ""
        Dim pconselhonumero As String = ""
        Dim pCnae As String = ""

        Dim vxLogo As Integer = 10

        Dim vJaExiste As Boolean = False

        Dim vnomeRT As String = ""
        Dim vregistroRT As String = ""

        ' Header data comes from parameter record 1.
        Dim vDadosLab As New clnParametros
        With vDadosLab
            .Buscar("idparametro", 1)
            CNES = vDadosLab.cnes
            UFConselho = vDadosLab.ufconselho
            Endereco = vDadosLab.endereco
            Endereco3 = vDadosLab.telefone
            pconselhonumero = vDadosLab.numeroconselho
            Endereco5 = vDadosLab.siteweb

            pCnae = vDadosLab.cnae

            ' The technical lead's name and registration are filled only when exactly one employee
            ' matches and that employee has a signature file. Otherwise the "RT:" line prints with
            ' blanks.
            If Not IsDBNull(.idfuncionariort) Then
                Dim fu As New clnFuncionarios
                fu.Buscar("idfuncionario", .idfuncionariort)
                If fu.NumRegistros = 1 Then

                    If fu.arquivoassinatura <> "" Then
                        vnomeRT = fu.nome
                        vregistroRT = fu.registrocompleto
                    End If
                End If

                fu = Nothing

            End If


            ''Buscando o nome do conselho
            Dim vdadosconselho As New clnConselhos
            ' The council description is used only when exactly one council matches.
            vdadosconselho.Buscar("idconselho", .idconselho)
            If vdadosconselho.NumRegistros = 1 Then
                pconselhodescricao = vdadosconselho.descricao

            End If

            'posicionamento top da impressão
            Dim vSoma As Integer = pTop
            'linha 1
            Dim vLogo As Image
            ' The logo is read from the "logo" blob of tbparametros, and only when arquivofoto is
            ' set. Without it, no image is drawn and the text layout is unchanged.
            Dim stream As IO.MemoryStream = Nothing
            Dim foto As New clnParametros
            foto.Buscar("idparametro", 1)
            If foto.NumRegistros = 1 Then
                If foto.arquivofoto <> "" Then
                    Dim dados As New clsDados


                    stream = dados.retornaBlobDeArquivoMyEmStream("tbparametros", "idparametro", 1, "logo", "")

                End If
            End If

            foto = Nothing


            If stream IsNot Nothing Then

                vLogo = Image.FromStream(stream)
                ' The logo's position comes from vColunaLogo and vLinhaLogo, offset from the left
                ' margin.
                Relatorio.Graphics.DrawImage(vLogo, pLeft + CInt(vColunaLogo), CInt(vLinhaLogo))
                vLogo.Dispose()
                stream.Dispose()
            End If


            ' The text lines start at half of pRight and step down one tamY each.
            Relatorio.Graphics.DrawString(Endereco, FonteEndereco, Brushes.Black, pRight / 2, vSoma, New StringFormat())

            'linha2
            Relatorio.Graphics.DrawString("Telefone: " & Endereco3 & " - " & Endereco5, FonteEndereco, Brushes.Black, pRight / 2, vSoma + (1 * tamY), New StringFormat())

            'linha3
            Relatorio.Graphics.DrawString("RT: " & vnomeRT & " Registro: " & vregistroRT, FonteEndereco5, Brushes.Black, pRight / 2, vSoma + (2 * tamY), New StringFormat())

            Relatorio.Graphics.DrawString("Registro Laboratório: " & pconselhodescricao & " " & pconselhonumero & " CNES Nº " & CNES & "   CNAE Nº " & pCnae, FonteEndereco5, Brushes.Black, pRight / 2, vSoma + (3 * tamY), New StringFormat())

            ' The title goes below the four header lines, and the rule goes one more line down.
            ' With pTop 50 and a tamY of 16, the title lands at 114 and the rule at 130.
            vSoma = vSoma + (4 * tamY)

            Relatorio.Graphics.DrawString(pTitulo, FonteTitulo, Brushes.Black, pLeft, vSoma, New StringFormat())

            vSoma = vSoma + tamY

            'Linha
            Relatorio.Graphics.DrawLine(CanetaF, pLeft, vSoma, pRight, vSoma)

            Return vSoma
        End With

    End Function

    ''' <summary>
    ''' Draws the footer rule and text 50 units below the bottom margin line, with the page number
    ''' at the right. The returned bottom value is not used by rptContasAPagar.
    ''' </summary>
    Private Function Rodape(Relatorio As System.Drawing.Printing.PrintPageEventArgs) As Integer
        Relatorio.PageSettings.Landscape = True

        'Propriedades da pagina
        Dim pLeft As Single = Relatorio.MarginBounds.Left
        Dim pTop As Single = Relatorio.MarginBounds.Top
        Dim pRight As Single = Relatorio.MarginBounds.Right + 50
        Dim pBottom As Single = Relatorio.MarginBounds.Bottom

        Dim CanetaF As New System.Drawing.Pen(System.Drawing.Color.Black, 1)

        Dim FonteRodape As Font

        Dim fonteArial As String = "Verdana"
        FonteRodape = New System.Drawing.Font(fonteArial, 7)

        Relatorio.Graphics.DrawLine(CanetaF, pLeft, pBottom + 50, pRight, pBottom + 50)

        Relatorio.Graphics.DrawString(DateTime.Now.ToString & " - Jalnenex - Sistema para Laboratórios de Análises Clínicas - www.fornecedor.example/jalnenex", FonteRodape, Brushes.Black, pLeft, pBottom + 50, New StringFormat())

        'Imprime o numero da pagina
        Relatorio.Graphics.DrawString("Pag. " & paginaAtual.ToString, FonteRodape, Brushes.Black, pRight - 50, pBottom + 55, New StringFormat())

        Return pBottom
    End Function

    ''' <summary>
    ''' Draws the column headings at fixed offsets from the left margin. Amount columns use
    ''' right-to-left format, so their text ends at the given x; detalhe uses the same x values so
    ''' the amounts line up under these headings. It returns the y where the first detail row
    ''' starts.
    ''' </summary>
    Private Function titulosColunas(Relatorio As System.Drawing.Printing.PrintPageEventArgs, pLinha As Integer) As Integer

        Relatorio.PageSettings.Landscape = True

        'Propriedades da pagina
        Dim pLeft As Single = Relatorio.MarginBounds.Left
        Dim pTop As Single = Relatorio.MarginBounds.Top
        Dim pRight As Single = Relatorio.MarginBounds.Right + 50
        Dim pBottom As Single = Relatorio.MarginBounds.Bottom

        Dim CanetaF As New System.Drawing.Pen(System.Drawing.Color.Black, 1)

        Dim FonteDireita As New StringFormat
        Dim FonteCabecalhoNegrito As Font

        ' With DirectionRightToLeft, text drawn at a point extends to the left of it, which
        ' right-aligns the amount columns on that x.
        FonteDireita.FormatFlags = StringFormatFlags.DirectionRightToLeft

        Dim fonteArial As String = "Arial"
        fonteNormal = New System.Drawing.Font(fonteArial, 10, FontStyle.Regular)
        FonteCabecalhoNegrito = New System.Drawing.Font(fonteArial, 8, FontStyle.Bold)
        ' fonteNormal ends as Arial 8, the font whose height rptContasAPagar uses for row spacing.
        fonteNormal = New System.Drawing.Font(fonteArial, 8, FontStyle.Regular)

        'titulos das colunas
        Relatorio.Graphics.DrawString("Fornecedor", fonteNormal, Brushes.Black, pLeft, pLinha + 4, New StringFormat())
        Relatorio.Graphics.DrawString("Histórico", fonteNormal, Brushes.Black, pLeft + 250, pLinha + 4, New StringFormat())
        Relatorio.Graphics.DrawString("Cód.", fonteNormal, Brushes.Black, pLeft + 500, pLinha + 4, New StringFormat())
        Relatorio.Graphics.DrawString("Tipo Doc.", fonteNormal, Brushes.Black, pLeft + 530, pLinha + 4, New StringFormat())
        Relatorio.Graphics.DrawString("Nº Doc.", fonteNormal, Brushes.Black, pLeft + 600, pLinha + 4, New StringFormat())
        Relatorio.Graphics.DrawString("Parc.", fonteNormal, Brushes.Black, pLeft + 660, pLinha + 4, New StringFormat())
        Relatorio.Graphics.DrawString("Valor", fonteNormal, Brushes.Black, pLeft + 750, pLinha + 4, FonteDireita)
        Relatorio.Graphics.DrawString("Multa", fonteNormal, Brushes.Black, pLeft + 820, pLinha + 4, FonteDireita)
        Relatorio.Graphics.DrawString("Juros", fonteNormal, Brushes.Black, pLeft + 880, pLinha + 4, FonteDireita)
        Relatorio.Graphics.DrawString("Desc", fonteNormal, Brushes.Black, pLeft + 950, pLinha + 4, FonteDireita)
        Relatorio.Graphics.DrawString("Total", fonteNormal, Brushes.Black, pLeft + 1010, pLinha + 4, FonteDireita)
        Relatorio.Graphics.DrawString("Valor Pago", fonteNormal, Brushes.Black, pLeft + 1090, pLinha + 4, FonteDireita)

        'pego o ponto  e altura da linha
        pLinha += fonteNormal.GetHeight(Relatorio.Graphics)

        Relatorio.Graphics.DrawLine(CanetaF, pLeft, pLinha + 8, pRight, pLinha + 8)

        ' Rows start 10 units below the heading baseline, just under the rule drawn 8 units below
        ' it.
        Return pLinha + 10

    End Function

    ''' <summary>
    ''' Draws the grand totals two bold line heights below pLinha. The first line has vTotal and
    ''' vTotalPago, and the next has the balance vTotal - vTotalPago. For example, 1500 total and
    ''' 600 paid prints "A pagar: 900,00". It returns pLinhaAtual + 2.
    ''' </summary>
    Private Function totalGeral(Relatorio As System.Drawing.Printing.PrintPageEventArgs, pLinha As Integer, pRegistroAtual As Integer, pLinhaAtual As Integer) As Integer


        Relatorio.PageSettings.Landscape = True

        'Propriedades da pagina
        Dim pLeft As Single = Relatorio.MarginBounds.Left
        Dim pTop As Single = Relatorio.MarginBounds.Top
        Dim pRight As Single = Relatorio.MarginBounds.Right + 50
        Dim pBottom As Single = Relatorio.MarginBounds.Bottom

        Dim CanetaF As New System.Drawing.Pen(System.Drawing.Color.Black, 1)

        Dim fonteArial As String = "Arial"
        fonteNormal = New System.Drawing.Font(fonteArial, 8, FontStyle.Regular)
        Dim FonteCab As Font = New System.Drawing.Font(fonteArial, 8, FontStyle.Bold)

        Dim nLinhas As Integer = 0

        Dim FonteDireita As New StringFormat

        FonteDireita.FormatFlags = StringFormatFlags.DirectionRightToLeft
        nLinhas += 1

        ' nLinhas is 1 here, so each of the two steps moves down one bold line height.
        pLinha += nLinhas * (FonteCab.GetHeight(Relatorio.Graphics))


        pLinha = pLinha + nLinhas * FonteCab.GetHeight(Relatorio.Graphics)

        Relatorio.Graphics.DrawString("Totais: ", fonteNormal, Brushes.Black, pLeft + 850, pLinha, New StringFormat())


        Relatorio.Graphics.DrawString(FormatNumber(vTotal, 2), FonteCab, Brushes.Black, pLeft + 1010, pLinha, FonteDireita)
        Relatorio.Graphics.DrawString(FormatNumber(vTotalPago, 2), FonteCab, Brushes.Black, pLeft + 1090, pLinha, FonteDireita)

        pLinha += nLinhas * (FonteCab.GetHeight(Relatorio.Graphics))

        Relatorio.Graphics.DrawString("A pagar: ", fonteNormal, Brushes.Black, pLeft + 850, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(FormatNumber(vTotal - vTotalPago, 2), FonteCab, Brushes.Black, pLeft + 1010, pLinha, FonteDireita)


        nLinhas += 1


        Return nLinhas + pLinhaAtual

    End Function

    ''' <summary>
    ''' Draws the current group's total and paid sums at pLinha, then zeroes the group accumulators
    ''' so the next due date starts from zero. It returns pLinhaAtual + 1.
    ''' </summary>
    Private Function subTotal(Relatorio As System.Drawing.Printing.PrintPageEventArgs, pLinha As Integer, pRegistroAtual As Integer, pLinhaAtual As Integer) As Integer


        Relatorio.PageSettings.Landscape = True

        'Propriedades da pagina
        Dim pLeft As Single = Relatorio.MarginBounds.Left
        Dim pTop As Single = Relatorio.MarginBounds.Top
        Dim pRight As Single = Relatorio.MarginBounds.Right + 50
        Dim pBottom As Single = Relatorio.MarginBounds.Bottom

        Dim CanetaF As New System.Drawing.Pen(System.Drawing.Color.Black, 1)

        Dim fonteArial As String = "Arial"
        fonteNormal = New System.Drawing.Font(fonteArial, 8, FontStyle.Regular)
        Dim FonteCab As Font = New System.Drawing.Font(fonteArial, 8, FontStyle.Bold)

        Dim nLinhas As Integer = 0

        Dim FonteDireita As New StringFormat

        FonteDireita.FormatFlags = StringFormatFlags.DirectionRightToLeft

        ' nLinhas is still 0, so these two steps leave pLinha unchanged and the subtotal is drawn
        ' at the position passed in.
        pLinha = pLinha + nLinhas * FonteCab.GetHeight(Relatorio.Graphics)

        pLinha = pLinha + nLinhas * FonteCab.GetHeight(Relatorio.Graphics)


        Relatorio.Graphics.DrawString("Subtotal: ", fonteNormal, Brushes.Black, pLeft + 850, pLinha, New StringFormat())


        Relatorio.Graphics.DrawString(FormatNumber(vTotalD, 2), FonteCab, Brushes.Black, pLeft + 1010, pLinha, FonteDireita)
        Relatorio.Graphics.DrawString(FormatNumber(vTotalPagoD, 2), FonteCab, Brushes.Black, pLeft + 1090, pLinha, FonteDireita)

        nLinhas += 1


        vTotalD = 0
        vTotalPagoD = 0


        Return nLinhas + pLinhaAtual

    End Function
    ''' <summary>
    ''' Draws one dsPrint row at pLinha. When its due date differs from the previous row's, a
    ''' "Vencimento" heading is drawn first and the row moves down one line. The row's amounts are
    ''' added to both the report totals and the group totals. It returns pLinhaAtual plus 1 when a
    ''' heading was drawn, or plus 0 when not.
    ''' </summary>
    Private Function detalhe(Relatorio As System.Drawing.Printing.PrintPageEventArgs, pLinha As Integer, pRegistroAtual As Integer, pLinhaAtual As Integer) As Integer


        Relatorio.PageSettings.Landscape = True

        'Propriedades da pagina
        Dim pLeft As Single = Relatorio.MarginBounds.Left
        Dim pTop As Single = Relatorio.MarginBounds.Top
        Dim pRight As Single = Relatorio.MarginBounds.Right + 50
        Dim pBottom As Single = Relatorio.MarginBounds.Bottom

        Dim CanetaF As New System.Drawing.Pen(System.Drawing.Color.Black, 1)

        Dim fonteArial As String = "Arial"
        fonteNormal = New System.Drawing.Font(fonteArial, 8, FontStyle.Regular)
        Dim FonteCab As Font = New System.Drawing.Font(fonteArial, 8, FontStyle.Bold)

        Dim nLinhas As Integer = 0

        Dim FonteDireita As New StringFormat

        FonteDireita.FormatFlags = StringFormatFlags.DirectionRightToLeft

        ' This comparison against the previous row's due date is what splits the report into
        ' due-date groups. It assumes impressaoAPagar returns rows ordered by vencimento.
        If dsPrint.Tables(0).Rows(pRegistroAtual).Item("vencimento") <> vdataVencimento Then
            vdataVencimento = CDate(dsPrint.Tables(0).Rows(pRegistroAtual).Item("vencimento"))
            Relatorio.Graphics.DrawString("Vencimento: " & CStr(vdataVencimento), FonteCab, Brushes.Black, pLeft, pLinha, New StringFormat())
            nLinhas += 1

            pLinha += FonteCab.GetHeight(Relatorio.Graphics)
        End If


        ' The print query uses its own column names (fornecedor, tipodocumento, total), which
        ' differ from the grid query's.
        Relatorio.Graphics.DrawString(CStr(Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("fornecedor")), fonteNormal, Brushes.Black, pLeft, pLinha, New StringFormat())
        ' The history text is cut to its first 35 characters so it stays inside its column, before
        ' Cód. at +500.
        Relatorio.Graphics.DrawString(Mid(CStr(Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("historico")), 1, 35), fonteNormal, Brushes.Black, pLeft + 250, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(CStr(Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("idcc")), fonteNormal, Brushes.Black, pLeft + 520, pLinha, FonteDireita)
        Relatorio.Graphics.DrawString(CStr(Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("tipodocumento")), fonteNormal, Brushes.Black, pLeft + 530, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(CStr(Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("numerodoc")), fonteNormal, Brushes.Black, pLeft + 600, pLinha, New StringFormat())
        Relatorio.Graphics.DrawString(CStr(Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("parcela")), fonteNormal, Brushes.Black, pLeft + 680, pLinha, FonteDireita)

        Relatorio.Graphics.DrawString(FormatNumber(Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("valor"), 2), fonteNormal, Brushes.Black, pLeft + 750, pLinha, FonteDireita)
        Relatorio.Graphics.DrawString(FormatNumber(Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("multa"), 2), fonteNormal, Brushes.Black, pLeft + 820, pLinha, FonteDireita)
        Relatorio.Graphics.DrawString(FormatNumber(Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("juros"), 2), fonteNormal, Brushes.Black, pLeft + 880, pLinha, FonteDireita)
        Relatorio.Graphics.DrawString(FormatNumber(Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("desconto"), 2), fonteNormal, Brushes.Black, pLeft + 950, pLinha, FonteDireita)
        Relatorio.Graphics.DrawString(FormatNumber(Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("total"), 2), fonteNormal, Brushes.Black, pLeft + 1010, pLinha, FonteDireita)

        Relatorio.Graphics.DrawString(FormatNumber(Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("valorpago"), 2), fonteNormal, Brushes.Black, pLeft + 1090, pLinha, FonteDireita)

        ' Totals add the "total" column, not "valor", so they match the Total column of each row.
        vTotal = vTotal + Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("total")
        vTotalPago = vTotalPago + Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("valorpago")

        vTotalD = vTotalD + Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("total")
        vTotalPagoD = vTotalPagoD + Me.dsPrint.Tables(0).Rows(pRegistroAtual).Item("valorpago")

        Return nLinhas + pLinhaAtual
    End Function

    ''' <summary>
    ''' PrintPage handler, called once per page. Each call draws the header and column titles, then
    ''' prints rows from registroAtualConta until the data ends or the row position reaches the
    ''' bottom margin. Subtotals are inserted between due-date groups, and the totals and footer are
    ''' added after the last row.
    ''' </summary>
    Private Sub rptContasAPagar(sender As Object, Relatorio As System.Drawing.Printing.PrintPageEventArgs)

        Relatorio.PageSettings.Landscape = True

        'Propriedades da pagina  
        Dim pLeft As Single = Relatorio.MarginBounds.Left
        Dim pTop As Single = Relatorio.MarginBounds.Top
        Dim pRight As Single = Relatorio.MarginBounds.Right + 50
        Dim pBottom As Single = Relatorio.MarginBounds.Bottom

        'Declarações para impressão
        Dim FonteConta As Font
        Dim FonteValor As Font
        Dim FonteTotal As Font
        Dim CanetaF As New System.Drawing.Pen(System.Drawing.Color.Black, 1)

        'Variaveis para paginação
        Dim QtLinhas As Integer = 1 'recebe a quantidade de linhas por página
        Dim nLinhas As Integer = 0 'linha por impressão
        Dim Incremento As Integer = 0 'incremento da caixa de texto
        Dim fonteArial As String = "Arial"
        Dim contpag As Integer = 0

        fonteNormal = New System.Drawing.Font(fonteArial, 8, FontStyle.Regular)
        FonteConta = New System.Drawing.Font(fonteArial, 8, FontStyle.Regular)
        FonteTotal = New System.Drawing.Font(fonteArial, 10, FontStyle.Bold)


        Dim pLinha


        'Loop para cabeçalho
        pLinha = Cabecalho(Relatorio, vTitulo)

        'Rotina de impressão do cabeçalho
        pLinha = titulosColunas(Relatorio, pLinha)

        'Calcula a quantidade de linhas para caber na pagina
        QtLinhas = Relatorio.MarginBounds.Height / (fonteNormal.GetHeight(Relatorio.Graphics)) - 10
        ' Recounted on every page from the same dsPrint filled before the preview opened.
        qtdRegistros = dsPrint.Tables(0).Rows.Count


        'Loop para apresentar os dados
        Dim i As Integer = 0
        ' i counts the rows printed on this page. Incremento is the y of the row just placed and
        ' ends the page once it reaches pBottom.
        Do While i <= dsPrint.Tables(0).Rows.Count - 1 And Incremento < pBottom

            ' Each row's y is the first row line plus nLinhas row heights. nLinhas counts every
            ' line already used on the page, including group headings and subtotals. With pLinha
            ' 160, a height of 13 and nLinhas 3, the row goes at 199.
            Incremento = pLinha + nLinhas * fonteNormal.GetHeight(Relatorio.Graphics)
            'Rotina de impressão
            nLinhas = detalhe(Relatorio, Incremento, registroAtualConta, nLinhas)
            'Contador de registros
            nLinhas = nLinhas + 1
            registroAtualConta += 1


            ' After the last record: the final group's subtotal, then the grand totals, the footer
            ' and a reset of the record index. HasMorePages keeps its false default here unless an
            ' earlier row on this page set it, which ends the document.
            If registroAtualConta > qtdRegistros - 1 Then
                Incremento = pLinha + nLinhas * fonteNormal.GetHeight(Relatorio.Graphics)
                nLinhas = subTotal(Relatorio, Incremento, registroAtualConta, nLinhas)
                Incremento = pLinha + nLinhas * fonteNormal.GetHeight(Relatorio.Graphics)
                nLinhas = totalGeral(Relatorio, Incremento, registroAtualConta, nLinhas)

                registroAtualConta = 0
                Rodape(Relatorio)
                Exit Sub
            End If

            ' A row reaching the bottom margin closes the page: the footer is drawn, the page
            ' number advances and HasMorePages asks for another page. The loop condition then
            ' stops, and the next call resumes at registroAtualConta.
            If Incremento >= pBottom Then

                Relatorio.HasMorePages = True
                'Rotina de paginação
                Rodape(Relatorio)
                paginaAtual += 1

            Else
                Relatorio.HasMorePages = False
            End If

            i = i + 1

            ' Stops when no records are left, so the due-date lookup below never reads past the
            ' last row.
            If registroAtualConta > qtdRegistros - 1 Then Exit Sub

            ' If the next row has a new due date, the finished group's subtotal is drawn before
            ' detalhe prints the new heading. For example, after the last row due on the 5th, the
            ' 5th's subtotal is drawn, and the next row opens the 6th's group.
            If dsPrint.Tables(0).Rows(registroAtualConta).Item("vencimento") <> vdataVencimento Then
                Incremento = pLinha + nLinhas * fonteNormal.GetHeight(Relatorio.Graphics)
                nLinhas = subTotal(Relatorio, Incremento, registroAtualConta, nLinhas)

            End If

        Loop

    End Sub

    Private Sub cboidpostodecoleta_GotFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.GotFocus
        cboidpostodecoleta.BackColor = vCorDestaqueCampo
    End Sub
    Private Sub cboidpostodecoleta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidpostodecoleta.SelectedIndexChanged
        If Trim(cboidpostodecoleta.Text) = "" Or cboidpostodecoleta.Text = "TODOS" Then

            cboidpostodecoleta.Text = "TODOS"
            lblidpostodecoleta.Text = ""

            cmdFiltrar_Click(sender, e)
            Exit Sub

        Else

            ' An unknown name shows a message and clears the combo without reloading. The grid
            ' keeps the previous collection point's rows.
            If BuscaCodigoLabel(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta", 0) = False Then
                MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
                cboidpostodecoleta.Text = ""
                Exit Sub
            End If
            cmdFiltrar_Click(sender, e)

        End If

    End Sub
    ''' <summary>
    ''' Repeats the collection point validation when focus leaves, this time through BuscaDescricao.
    ''' It does not reload the grid, and on failure it clears both the combo and the label and sends
    ''' focus back to the combo.
    ''' </summary>
    Private Sub cboidpostodecoleta_LostFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.LostFocus
        cboidpostodecoleta.BackColor = vCorPadraoCampo
        If Trim(cboidpostodecoleta.Text) = "" Or cboidpostodecoleta.Text = "TODOS" Then
            cboidpostodecoleta.Text = "TODOS"
            lblidpostodecoleta.Text = ""
        Else
            If BuscaDescricao(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta") = False Then
                MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
                cboidpostodecoleta.Text = ""
                lblidpostodecoleta.Text = ""
                cboidpostodecoleta.Focus()
                Exit Sub
            End If

        End If
    End Sub


End Class
