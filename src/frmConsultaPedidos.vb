' Lists orders in a paged grid so the user can pick one; the chosen code is written into the code
' box of the owner form. Load sets the page state and runs a first query for every order (id > 0),
' and that result's column names fill the field list. Choosing a field sets the operators for its
' column type. Each key release in the search box reruns the query from page 1. The paging buttons
' and the track bar change vNumPagina and reload. The owner's name selects both the query used and
' the form that receives the code, so the form must be opened with an owner.
Imports System.Text
Imports System.Math
Public Class frmConsultaPedidos

    ''' <summary>
    ''' Current page, 1-based, sent to each paged query.
    ''' </summary>
    Dim vNumPagina As Integer
    ''' <summary>
    ''' Total page count from the last count query; 0 until a count has run, and reset to 0 before
    ''' each new filter.
    ''' </summary>
    Dim vUltimaPagina As Integer
    ''' <summary>
    ''' Value type of the grid column chosen in cmbCampo; it decides the operator list.
    ''' </summary>
    Dim tipoCampo As Type
    ''' <summary>
    ''' Stays True until the first load finishes; while True, CarregaDados ignores the typed filter
    ''' and rebuilds the field list.
    ''' </summary>
    Dim NumRegs As Integer, qtdReg As Integer, vprimeiraconsulta As Boolean

    Private Sub frmConsultaPedidos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Dgv1C.ForeColor = Color.Black        ' Traz fonte dos dados em preto.
        Me.BackColor = vcorFundoFormPesq
        Me.btnAnterior.BackColor = Color.Black
        Me.Button2.BackColor = Color.Black
        Me.btnProximo.BackColor = Color.Red
        Me.Button1.BackColor = Color.Red
        Me.TxtBusca.Focus()
        Me.Dgv1C.RowTemplate.Height = 22

        vprimeiraconsulta = True

        ' A missing or unreadable setting falls back to 20 rows per page.
        Try
            mskRegistrosPorPagina.Text = My.MySettings.Default.qtdregpgpedidos
        Catch ex As Exception
        
            mskRegistrosPorPagina.Text = "20"
         
        End Try
        ' Start on page 1 with no known last page, so the track bar has no range until the count
        ' comes back.
        vNumPagina = 1
        vUltimaPagina = 0
        Me.TrackBar1.Minimum = 0
        Me.TrackBar1.Maximum = 0
        CarregaDados()
    End Sub

    ''' <summary>
    ''' Enter acts as Tab on every control except the grid. In the grid, it confirms the selection
    ''' if a numeric code has been picked.
    ''' </summary>
    Private Sub frmConsultaPedidos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            If Not Me.ActiveControl.Name = "Dgv1C" Then
                e.Handled = True
                SendKeys.Send("{TAB}")
            Else

                If IsNumeric(lblCodigo.Text) Then
                    cmdOk_Click(sender, e)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' The owner's name decides the target: an owner named frmPedidos gets the code in
    ''' frmPedidos.txtCodigo, and any other owner sends it to frmResultados.txtCodigo. The code is
    ''' only written when that box is enabled and the label holds a number. Any exception is
    ''' swallowed and the form stays open.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try

            If Me.Owner.Name.ToUpper = "FRMPEDIDOS" Then
                If frmPedidos.txtCodigo.Enabled And IsNumeric(lblCodigo.Text) Then
                    frmPedidos.txtCodigo.Text = lblCodigo.Text
                End If
            Else
                If frmResultados.txtCodigo.Enabled And IsNumeric(lblCodigo.Text) Then
                    frmResultados.txtCodigo.Text = lblCodigo.Text
                End If
            End If

            Me.TxtBusca.Text = ""
            SendKeys.Send("{TAB}")
            Me.Close()


        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    'Carrega dados dos pedidos na tabela
    Private Sub CarregaDados()
        ' Reads the field, operator and text, turns them into the three values the paged query
        ' takes (field, operator, value), loads one page, and works out the page count.
        Dim dt As New DataSet
        Dim cDados As New clsDados
        Dim sSQL As New StringBuilder
        Dim vTotPaginas As Double
        Dim vTotRegistros As Integer
        Dim vCampo As String = cmbCampo.Text
        Dim vParam As String = cmbParam.Text
        Dim vBusca As String = TxtBusca.Text
        Dim vTipoBusca As String = "System.String"

        ' After the first load, a search runs only if the field text matches a listed column,
        ' ignoring case. Free text typed into the combo never reaches the query.
        If Not vprimeiraconsulta AndAlso Not CampoListado(vCampo) Then
            Exit Sub
        End If

        ' These three field names are swapped for table-qualified description columns before the
        ' query is called.
        If vCampo = "leiaute" Then
            vCampo = "tbexameslaudos.descricao"
        End If
        If vCampo = "material" Then
            vCampo = "tbmateriais.descricao"
        End If
        If vCampo = "exame" Then
            vCampo = "tbexames.descricao"
        End If

        ' vBusca is a String, so its type name stays System.String; only the field "data" switches
        ' the search to date handling.
        If vBusca <> "" Then vTipoBusca = vBusca.GetType.ToString
        If vCampo = "data" Then vTipoBusca = "System.DateTime"

        ' Text search: the operator is mapped to SQL. For example, "ana" with Contenha becomes
        ' Like '%ana%', Começa com gives Like 'ana%', and = gives 'ana'.
        If vTipoBusca = "System.String" Or vTipoBusca = "System.Char" Then
            ' Backslashes and quotes are doubled before the value is wrapped in quotes below.
            vBusca = EscapaTextoSQL(vBusca)

            If vParam = "Contenha" Then
                vParam = "Like "
                vBusca = "'%" & vBusca & "%'"

            End If

            If vParam = "=" Then
                vBusca = "'" & vBusca & "'"
            End If

            If vParam = "Começa com" Then
                vParam = "Like "
                vBusca = "'" & vBusca & "%'"

            End If
            If vParam = "Termina em" Then
                vParam = "Like "
                vBusca = "'%" & vBusca & "'"

            End If

            ' Any other operator, such as > taken from a numeric field's list, needs a number.
            ' Non-numeric text there becomes 0.
            If vParam <> "Like " And vParam <> "=" Then
                If Not IsNumeric(vBusca) Then
                    vBusca = "0"
                End If
            End If
        Else
            ' For non-text searches, anything that is neither numeric nor a date becomes 0.
            If Not IsNumeric(vBusca) And Not vTipoBusca = "System.DateTime" Then
                vBusca = "0"
            End If
        End If

        ' A date search waits until at least ten characters are typed, so partial dates typed key
        ' by key don't query.
        If vTipoBusca = "System.DateTime" And vBusca.Length < 10 Then
            Exit Sub
        End If

        ' The text operators reach this point unmapped only on the date path, where they fall back
        ' to equality.
        If vParam = "Começa com" Or vParam = "Termina em" Or vParam = "Contenha" Then
            vParam = " = "
        End If

        If vTipoBusca = "System.DateTime" Then
            vBusca = FormatoDataSql(vBusca)
        End If

        ' The first load overrides the filter to fetch every order (idpedido > 0), which also
        ' supplies the column names.
        If vprimeiraconsulta Then
            vCampo = "tbpedidos.idpedido"
            vParam = ">"
            vBusca = "0"
        End If

        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()

        sSQL.Append("")


        Me.Cursor = Cursors.WaitCursor
        Me.Text = "Pesquisa. Aguarde, carregando dados..."
        Me.Refresh()

        Dim cPed As New clnPedidosexameslaudos

        ' An owner named frmPedidos gets the order query with 7 columns; any other owner gets the
        ' monitoring query with 23 columns. Header indexes follow the column order each query
        ' returns.
        If Me.Owner.Name.ToUpper = "FRMPEDIDOS" Then
            dt = cPed.PesquisaPedidoPg(vCampo, vParam, vBusca, mskRegistrosPorPagina.Text, vNumPagina)
            If CInt(mskRegistrosPorPagina.Text) > 0 Then
                vTotRegistros = cPed.PesquisaPedidoPgNumRegistros(vCampo, vParam, vBusca, mskRegistrosPorPagina.Text, vNumPagina)
                ' The quotient is rounded into an Integer, and the difference from the exact
                ' quotient adds a page when positive. This gives the ceiling. With 20 per page, 45
                ' records give 2.25, which rounds to 2 with 0.25 left over, so 3 pages. 55 records
                ' give 2.75, which rounds to 3 with -0.25, so 3 pages. 40 records give exactly 2
                ' pages.
                vUltimaPagina = vTotRegistros / CInt(mskRegistrosPorPagina.Text)
                vTotPaginas = (vTotRegistros / CInt(mskRegistrosPorPagina.Text)) - vUltimaPagina
                If vTotPaginas > 0 Then vUltimaPagina = vUltimaPagina + 1
            End If

            Dgv1C.AutoGenerateColumns = True

            Dgv1C.DataSource = dt.Tables(0)

            Dgv1C.Columns(0).HeaderText = "Código" ' Cabeçalho Código
            Dgv1C.Columns(1).HeaderText = "Cliente"
            Dgv1C.Columns(2).HeaderText = "Nº Cartão Nacional"
            Dgv1C.Columns(3).HeaderText = "Responsável"
            Dgv1C.Columns(4).HeaderText = "Data Pedido"
            Dgv1C.Columns(5).HeaderText = "Nº Guia Principal"
            Dgv1C.Columns(6).HeaderText = "Senha Autorização"
            ' When vidSUS equals vidconveniopadrao, column 6 is relabelled Nº FAA.
            If vidSUS = vidconveniopadrao Then
                Dgv1C.Columns(6).HeaderText = "Nº FAA"
            End If

        Else
            dt = cPed.PesquisaMonitoramentoPg(vCampo, vParam, vBusca, mskRegistrosPorPagina.Text, vNumPagina)
            If CInt(mskRegistrosPorPagina.Text) > 0 Then
                vTotRegistros = cPed.PesquisaMonitoramentoPgNumRegistros(vCampo, vParam, vBusca, mskRegistrosPorPagina.Text, vNumPagina)
                vUltimaPagina = vTotRegistros / CInt(mskRegistrosPorPagina.Text)
                vTotPaginas = (vTotRegistros / CInt(mskRegistrosPorPagina.Text)) - vUltimaPagina
                If vTotPaginas > 0 Then vUltimaPagina = vUltimaPagina + 1
            End If

            Dgv1C.AutoGenerateColumns = True
            Dgv1C.DataSource = dt.Tables(0)
            Dgv1C.Columns(0).HeaderText = "Código" ' Cabeçalho Código
            Dgv1C.Columns(1).HeaderText = "Cliente"
            Dgv1C.Columns(2).HeaderText = "Exame"
            Dgv1C.Columns(3).HeaderText = "Nº Cartão Nacional"
            Dgv1C.Columns(4).HeaderText = "Responsável"
            Dgv1C.Columns(5).HeaderText = "Data Pedido"
            Dgv1C.Columns(6).HeaderText = "Material"
            Dgv1C.Columns(7).HeaderText = "Data Coleta"
            Dgv1C.Columns(8).HeaderText = "Data Digitação"
            Dgv1C.Columns(9).HeaderText = "Data Alteração"
            Dgv1C.Columns(10).HeaderText = "Data Liberação"
            Dgv1C.Columns(11).HeaderText = "Horário Liberação"
            Dgv1C.Columns(12).HeaderText = "Data Impressão"
            Dgv1C.Columns(13).HeaderText = "Data Reimpressão"
            Dgv1C.Columns(14).HeaderText = "Data Entrega"
            Dgv1C.Columns(15).HeaderText = "Horário Entrega"
            Dgv1C.Columns(16).HeaderText = "Senha Aut. Convênio"
            Dgv1C.Columns(17).HeaderText = "Data Autorização"
            Dgv1C.Columns(18).HeaderText = "Previsão Entrega"
            Dgv1C.Columns(19).HeaderText = "Valor R$"
            Dgv1C.Columns(20).HeaderText = "Qtd. CHs"
            Dgv1C.Columns(21).HeaderText = "Valor a Cobrar R$"
            Dgv1C.Columns(22).HeaderText = "Nome Leiaute do Exame"

        End If


        ' Only after the first load: columns whose names start with FOTO, LOGO, PSW or SENHA (any
        ' case) are left out of the field list. The defaults become Contenha on "nome".
        If vprimeiraconsulta Then
            vprimeiraconsulta = False
            Me.cmbCampo.Items.Clear()
            For i As Integer = 0 To dt.Tables(0).Columns.Count - 1
                'Exibe os nomes das colunas 
                If Mid(dt.Tables(0).Columns(i).ColumnName.ToString.ToUpper, 1, 4) <> "FOTO" And Mid(dt.Tables(0).Columns(i).ColumnName.ToString.ToUpper, 1, 4) <> "LOGO" And Mid(dt.Tables(0).Columns(i).ColumnName.ToString.ToUpper, 1, 3) <> "PSW" And Mid(dt.Tables(0).Columns(i).ColumnName.ToString.ToUpper, 1, 5) <> "SENHA" Then
                    Me.cmbCampo.Items.Add(dt.Tables(0).Columns(i).ColumnName.ToString)
                End If
            Next
            Me.cmbParam.Text = "Contenha"
            Me.cmbCampo.Text = "nome"
        End If

        Me.Cursor = Cursors.Default
        Me.Text = "Pesquisa"

        ' Row count of the page just shown.
        qtdReg = Dgv1C.RowCount

        ' The track bar runs from 1 to the last page when there are pages, and stays 0..0 when the
        ' count is zero.
        Me.TrackBar1.Minimum = IIf(vUltimaPagina > 0, 1, 0)
        Me.TrackBar1.Maximum = vUltimaPagina
        Me.lblTotRegistros.Text = "Pág.: " & vNumPagina.ToString() & "/" & vUltimaPagina.ToString()

        Me.Cursor = Cursors.Default
        Me.Refresh()
        Me.TxtBusca.Focus()
    End Sub

    ''' <summary>
    ''' Case-insensitive match of a field name against the listed columns; an empty list gives
    ''' False.
    ''' </summary>
    Private Function CampoListado(ByVal pCampo As String) As Boolean
        For Each item As Object In cmbCampo.Items
            If String.Equals(item.ToString(), pCampo, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Copies the row's first two cells to the labels. lblCodigo is the value cmdOk later sends to
    ''' the owner.
    ''' </summary>
    Private Sub mostraItem(ByVal pLinha As Integer)
        Me.lblCodigo.Text = Dgv1C.Rows.Item(pLinha).Cells.Item(0).Value.ToString
        Me.lbldescricao.Text = Dgv1C.Rows.Item(pLinha).Cells.Item(1).Value.ToString
    End Sub

    Private Sub TxtBusca_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBusca.GotFocus
        Me.TxtBusca.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub TxtBusca_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtBusca.KeyPress
    End Sub

    ''' <summary>
    ''' Every key release refilters from page 1, so each keystroke runs both the page query and the
    ''' count query.
    ''' </summary>
    Private Sub TxtBusca_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtBusca.KeyUp
        cmdFiltrar_Click(sender, e)
    End Sub

    Private Sub TxtBusca_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBusca.LostFocus
        Me.TxtBusca.BackColor = vCorPadraoCampo
    End Sub

    Private Sub TxtBusca_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBusca.TextChanged
    End Sub

    Private Sub cmbParam_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbParam.GotFocus
        Me.cmbParam.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cmbParam_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbParam.LostFocus
        Me.cmbParam.BackColor = vCorPadraoCampo
    End Sub

    Private Sub cmbParam_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbParam.SelectedIndexChanged
    End Sub

    Private Sub Dgv1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgv1C.CellClick
        Dgv1_CellContentClick(sender, e)
    End Sub

    ''' <summary>
    ''' Header clicks have a negative row index and are ignored. A data cell click shows the row and
    ''' makes that cell's column the search field, which in turn resets the operator list.
    ''' </summary>
    Private Sub Dgv1_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Dgv1C.CellContentClick
        If Not (e.RowIndex < 0) Then
            mostraItem(e.RowIndex)
            Me.cmbCampo.Text = Dgv1C.Rows.Item(e.RowIndex).Cells(e.ColumnIndex).OwningColumn.Name.ToString
        End If
    End Sub

    ''' <summary>
    ''' A new filter always restarts at page 1 and clears the known page count until the query
    ''' recounts.
    ''' </summary>
    Private Sub cmdFiltrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFiltrar.Click
        vNumPagina = 1
        vUltimaPagina = 0
        CarregaDados()
    End Sub

    Private Sub cmbCampo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.GotFocus
        cmbCampo.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cmbCampo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.LostFocus
        cmbCampo.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>
    ''' Int32 and DateTime columns get comparison operators, and String columns get = plus the three
    ''' text matches. Columns of other types leave the previous list in place.
    ''' </summary>
    Private Sub cmbCampo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCampo.SelectedIndexChanged
        Dim dt As New DataSet
        ' The grid column is found by the field's name, since the list leaves some columns out.
        Me.tipoCampo = Me.Dgv1C.Columns(cmbCampo.Text).ValueType
        If Me.tipoCampo.ToString.Trim = "System.Int32" Then
            Me.cmbParam.Items.Clear()
            Me.cmbParam.Items.Add("=")
            Me.cmbParam.Items.Add(">")
            Me.cmbParam.Items.Add(">=")
            Me.cmbParam.Items.Add("<")
            Me.cmbParam.Items.Add("<=")
            Me.cmbParam.Items.Add("<>")
            Me.cmbParam.Text = "="
        End If

        'Se o campo for DateTime, a comparação também será "maior que".
        If Me.tipoCampo.ToString() = "System.DateTime" Then
            Me.cmbParam.Items.Clear()
            Me.cmbParam.Items.Add("=")
            Me.cmbParam.Items.Add(">")
            Me.cmbParam.Items.Add(">=")
            Me.cmbParam.Items.Add("<")
            Me.cmbParam.Items.Add("<=")
            Me.cmbParam.Items.Add("<>")
            Me.cmbParam.Text = "="
        End If

        'Se o campo for Text, a comparação será por início, igualdade, final de igualdade.
        If Me.tipoCampo.ToString() = "System.String" Then
            Me.cmbParam.Items.Clear()
            Me.cmbParam.Items.Add("=")
            Me.cmbParam.Items.Add("Começa com")
            Me.cmbParam.Items.Add("Termina em")
            Me.cmbParam.Items.Add("Contenha")
            Me.cmbParam.Text = "Contenha"
        End If
        Me.TxtBusca.Focus()
    End Sub

    ''' <summary>
    ''' Jumps to page 1 and keeps the current filter and page count.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        '< | primeira
        vNumPagina = 1
        CarregaDados()
    End Sub

    Private Sub btnAnterior_Click(sender As Object, e As EventArgs) Handles btnAnterior.Click
        ' Stops at page 1 and tells the user instead of going below it.
        If vNumPagina > 1 Then
            vNumPagina -= 1
            CarregaDados()
        Else
            vNumPagina = 1
            MsgBox("Primeira página!", MsgBoxStyle.Information, Me.Text)
        End If
    End Sub

    Private Sub btnProximo_Click(sender As Object, e As EventArgs) Handles btnProximo.Click
        ' The row count is compared with the page-size text. Only a full page leads to the next
        ' one, and a shorter page is treated as the last.
        If Dgv1C.RowCount = mskRegistrosPorPagina.Text Then
            vNumPagina += 1
            CarregaDados()
        Else
            MsgBox("ùltima página!", MsgBoxStyle.Information, Me.Text)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' última |>
        vNumPagina = vUltimaPagina
        CarregaDados()
    End Sub

    Private Sub mskRegistrosPorPagina_MaskInputRejected(sender As Object, e As MaskInputRejectedEventArgs) Handles mskRegistrosPorPagina.MaskInputRejected

    End Sub

    ''' <summary>
    ''' Text that isn't a number, or is zero or less, becomes 20 rows. The list reloads from page 1,
    ''' and the size is then saved to user settings; a save failure is reported to the user.
    ''' </summary>
    Private Sub mskRegistrosPorPagina_LostFocus(sender As Object, e As EventArgs) Handles mskRegistrosPorPagina.LostFocus
        If Not (IsNumeric(mskRegistrosPorPagina.Text)) Then
            mskRegistrosPorPagina.Text = "20"
        Else
            If CInt(mskRegistrosPorPagina.Text) <= 0 Then
                mskRegistrosPorPagina.Text = "20"
            End If
        End If
        vNumPagina = 1
        CarregaDados()

        Try

            My.MySettings.Default.qtdregpgpedidos = mskRegistrosPorPagina.Text
            My.MySettings.Default.Save()
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message & "Gravando o arquivo de configuração no Windows ", MsgBoxStyle.Critical, Me.Text)
        End Try

    End Sub

    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Moving the track bar loads the page matching its value and keeps the current filter.
    ''' </summary>
    Private Sub TrackBar1_Scroll_1(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        vNumPagina = Me.TrackBar1.Value
        CarregaDados()
    End Sub
End Class
