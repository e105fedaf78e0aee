''' <summary>
''' Imports closed orders from the web database into the laboratory database for one collection
''' post. The user picks a post and a date range, and btnPesquisar lists that post's closed web
''' orders in dgv1. Clicking a row loads its exams into Dgv2. cmdAlterar sends each ticked row that
''' has no lab order yet through importaWeb, which calls incluirpedido; that in turn resolves the
''' client and requester and writes the order, its medications and its exams with their layout
''' links, and importaWeb then stores the new lab id back on the web order. All of these share the
''' global strConexao: each step that reads or writes web data switches it to strConexaoResultadoWeb
''' first and sets it back to strConexaoOriginal afterwards, so the lab-side calls run on the
''' original string.
''' </summary>
Public Class frmImportarPedidosPosto
    ''' <summary>
    ''' Captures the global connection string when the form is created; every handler and helper
    ''' writes it back into strConexao after using the web connection, and again when the form
    ''' closes.
    ''' </summary>
    Dim strConexaoOriginal As String = strConexao
    ''' <summary>
    ''' Built once when the form is created, from the global web server, user, password, database
    ''' and port values; later changes to those globals do not reach an open form.
    ''' </summary>
    Dim strConexaoResultadoWeb As String = "server=" & vIPServerWeb & ";User Id=" & vUserBancoWeb & ";password=" & vPswBancoWeb & ";Persist Security Info=True;database=" & vDataBaseNameWeb & ";port=" & vPortaBaseWeb & ""

    Private Sub frmImportarPedidosPosto_Load(sender As Object, e As EventArgs) Handles Me.Load
        ConfigForm(Me)
        dgv1.ForeColor = Color.Black
        Dgv2.ForeColor = Color.Black
        ' Resets to the lab connection before the combo is filled from tbpostosdecoleta, keeping
        ' only rows whose ativo column equals -1.
        strConexao = strConexaoOriginal
        EncheComboCondicao(cboidpostodecoleta, "tbpostosdecoleta", "descricao", 0, 1, "ativo", "=", -1)
        ' Both ends of the period default to today, so a search with no edits lists only today's
        ' closed orders.
        mskdata1.Text = Date.Today.ToShortDateString
        mskdata2.Text = Date.Today.ToShortDateString

    End Sub

    Private Sub cboidpostodecoleta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidpostodecoleta.SelectedIndexChanged
        ' An empty selection is ignored, so clearing the combo below does not raise a second
        ' message.
        If Trim(cboidpostodecoleta.Text) = "" Then Exit Sub

        strConexao = strConexaoOriginal
        ' On success the post id is written into lblidpostodecoleta, and btnPesquisar refuses to
        ' search until that label holds a number.
        If Not BuscaCodigoLabel(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta", 0) Then
            MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidpostodecoleta.Text = ""

            Exit Sub
        End If

    End Sub

    Private Sub cboidpostodecoleta_LostFocus(sender As Object, e As EventArgs) Handles cboidpostodecoleta.LostFocus
        cboidpostodecoleta.BackColor = vCorPadraoCampo
        strConexao = strConexaoOriginal

        If cboidpostodecoleta.Text.Trim = "" Then
            Exit Sub
        End If

        ' Rechecks typed text when the combo loses focus. If no post matches, both the combo and
        ' the id label are cleared and focus returns to the combo, which leaves btnPesquisar
        ' disabled in effect.
        If Not BuscaDescricao(lblidpostodecoleta, "tbpostosdecoleta", "descricao", cboidpostodecoleta.Text, "idpostodecoleta") Then
            MsgBox("Posto de coleta não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidpostodecoleta.Text = ""
            lblidpostodecoleta.Text = ""
            cboidpostodecoleta.Focus()
            Exit Sub
        End If

    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        strConexao = strConexaoOriginal
        Me.Close()
    End Sub

    Private Sub btnPesquisar_Click(sender As Object, e As EventArgs) Handles btnPesquisar.Click
        ' Without a resolved post id the search quietly does nothing.
        If Not IsNumeric(lblidpostodecoleta.Text) Then
            Exit Sub
        End If
        ' Each date must parse on its own; their order is not checked here.
        If Not IsDate(mskdata1.Text) Or Not IsDate(mskdata2.Text) Then
            MsgBox("Informe um período válido!", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim clPped As New clnPedidosWeb
        Dim pds As DataSet

        ' The closed-order query runs on the web database. The no-rows exit sets the connection
        ' back itself, and every other path, including the exception path, reaches the restore
        ' after the Try.
        strConexao = strConexaoResultadoWeb
        Try
            dgv1.Rows.Clear()
            ' Filters the web orders on idpostodecoleta = the post id, between the two typed
            ' dates.
            pds = clPped.PesquisarFechados("idpostodecoleta", "=", lblidpostodecoleta.Text, mskdata1.Text, mskdata2.Text)
            If pds.Tables(0).Rows.Count = 0 Then
                MsgBox("Não foram encontrados pedidos fechados no posto selecionado", 64, Me.Text)
                pds.Dispose()
                strConexao = strConexaoOriginal
                Exit Sub
            End If

            mostragridpedidos(pds)
            pds.Dispose()



        Catch ex As Exception
            MsgBox("Erro tentando obter os pedidos fechados no posto de coleta" & vbCr & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)

        End Try
        strConexao = strConexaoOriginal


    End Sub

    ''' <summary>
    ''' Fills dgv1 with one row per web order. The cell order must match the grid's columns: cell 0
    ''' is the selection checkbox, cell 1 the web order id read by mostraItem, and the last cell
    ''' idpedido_lab is read by name in cmdAlterar_Click.
    ''' </summary>
    Private Sub mostragridpedidos(pds As DataSet)
        Dim i As Integer
        Dim data As String
        Dim bBloqueada As Boolean = True

        dgv1.Rows.Clear()
        For i = 0 To pds.Tables(0).Rows.Count - 1
            data = ""
            ' A null order date is shown as an empty cell rather than failing the conversion.
            If Not IsDBNull(pds.Tables(0).Rows(i).Item("data")) Then
                data = CDate(pds.Tables(0).Rows(i).Item("data")).ToShortDateString
            End If

            ' A web order with idpedido_lab = 0 has not been imported yet, so its checkbox starts
            ' ticked. An order that already carries a lab id, for example 1532, starts unticked.
            bBloqueada = (pds.Tables(0).Rows(i).Item("idpedido_lab") = 0)

            '3) Preenchendo as linhas do grid
            dgv1.Rows.Add(bBloqueada, pds.Tables(0).Rows(i).Item("idpedido_p").ToString(), data, pds.Tables(0).Rows(i).Item("horario").ToString(), pds.Tables(0).Rows(i).Item("idcliente_p").ToString(), pds.Tables(0).Rows(i).Item("nome").ToString(), CDate(pds.Tables(0).Rows(i).Item("datanascimento")).ToShortDateString, pds.Tables(0).Rows(i).Item("nomerequisitante").ToString(), pds.Tables(0).Rows(i).Item("qtdexames"), pds.Tables(0).Rows(i).Item("idpedido_lab"))
        Next
    End Sub

    ''' <summary>
    ''' Closing and FormClosing both put the lab connection back, so other forms resume on it
    ''' however this one is closed.
    ''' </summary>
    Private Sub frmImportarPedidosPosto_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        strConexao = strConexaoOriginal
    End Sub


    Private Sub dgv1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellContentClick
        ' A click on the header row arrives with RowIndex -1 and is ignored.
        If e.RowIndex < 0 Then
            Exit Sub
        End If
        mostraItem(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Takes the web order id from cell 1 of the clicked row into lblidpedido_p; carregaGridExames
    ''' and mostragridexames both read it from there. Any exception, such as an empty cell, is
    ''' discarded and leaves the exam grid as it was.
    ''' </summary>
    Private Sub mostraItem(pLinha As Integer)
        Try

            lblidpedido_p.Text = dgv1.Rows(pLinha).Cells(1).Value.ToString()
            If IsNumeric(lblidpedido_p.Text) Then
                carregaGridExames()
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Loads the exams of the order in lblidpedido_p from the web database and passes them to
    ''' mostragridexames, then sets the connection back and disposes the DataSet.
    ''' </summary>
    Private Sub carregaGridExames()
        Dim ds As New DataSet
        Dim clPedex As New clnPedidosWeb

        strConexao = strConexaoResultadoWeb
        Try
            If IsNumeric(lblidpedido_p.Text) Then
                ds = clPedex.PesquisarGridExames("tbpedidosexames.idpedido_p", "=", lblidpedido_p.Text, "System.Integer")
            Else
                ' When the label is not numeric a fixed id is queried; mostragridexames clears
                ' Dgv2 and exits on the same test, so the grid ends up empty either way.
                ds = clPedex.PesquisarGridExames("tbpedidosexames.idpedido_p", "=", "99999990", "System.Integer")
            End If

            mostragridexames(ds)
        Catch ex As Exception
            MsgBox("Erro tentando listar exames do pré-pedido de exames" & vbCr & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.Text)
        End Try
        strConexao = strConexaoOriginal
        ds.Dispose()


    End Sub

    Private Sub mostragridexames(pds As DataSet)
        Dim i As Integer
        Dim valor, ch, percentual, valoracobrar, totadic, desconto, convenio, aCobrar As Double
        Dim prvEntrega, dataColeta, dataAutorizacao As String
        Dim acumValor As Double = 0 'r$
        Dim acumCH As Double = 0 'ch
        Dim acumCusto As Double = 0
        Dim acumDescontoConvenio As Double = 0
        Dim acumDesconto As Double = 0
        Dim acumTaxa As Double = 0
        Dim acumAdicional As Double = 0
        Dim acumprevisto As Double = 0
        Dim status As String = ""
        Dim idFuncionarioColeta As Integer = 0


        ' The grid is cleared before the id check, so a missing order id leaves Dgv2 empty instead
        ' of showing the previous order's exams.
        Dgv2.Rows.Clear()
        If Not IsNumeric(lblidpedido_p.Text) Then
            Exit Sub
        End If

        For i = 0 To pds.Tables(0).Rows.Count - 1
            ' Per-row values are reset on each pass, so a null field shows zero or an empty date
            ' instead of the previous exam's value.
            valor = 0
            ch = 0
            valoracobrar = 0
            prvEntrega = ""
            dataColeta = ""
            dataAutorizacao = ""
            percentual = 100
            acumprevisto = 0
            status = ""
            idFuncionarioColeta = 0

            '1) Obtendo os valores das variútveis
            If Not IsDBNull(pds.Tables(0).Rows(i).Item("valorreal")) Then
                valor = CDbl(pds.Tables(0).Rows(i).Item("valorreal"))
            End If

            If Not IsDBNull(pds.Tables(0).Rows(i).Item("qtdCh")) Then
                ch = CDbl(pds.Tables(0).Rows(i).Item("qtdCh"))
            End If

            If Not IsDBNull(pds.Tables(0).Rows(i).Item("percentualpagoconvenio")) Then
                percentual = CDbl(pds.Tables(0).Rows(i).Item("percentualpagoconvenio"))
            End If

            If Not IsDBNull(pds.Tables(0).Rows(i).Item("valoracobrar")) Then
                valoracobrar = CDbl(pds.Tables(0).Rows(i).Item("valoracobrar"))
            End If

            If Not IsDBNull(pds.Tables(0).Rows(i).Item("idfuncionariocoleta")) Then
                idFuncionarioColeta = CInt(pds.Tables(0).Rows(i).Item("idfuncionariocoleta"))
            End If

            acumprevisto = valoracobrar
            acumprevisto = acumprevisto

            acumValor = acumValor + ch
            acumCH = acumCH + valor
            acumCusto = acumCusto + (acumprevisto - (acumprevisto * percentual / 100))
            acumDesconto = acumDesconto + (acumprevisto - (acumprevisto - (acumprevisto * percentual / 100)))
            ' Dates are formatted in the current culture's short date pattern. The column name
            ' dataprevistaentreda is used exactly as the query returns it.
            If Not IsDBNull(pds.Tables(0).Rows(i).Item("dataprevistaentreda")) Then
                prvEntrega = FormatDateTime(CDate(pds.Tables(0).Rows(i).Item("dataprevistaentreda")), DateFormat.ShortDate)
            End If

            If Not IsDBNull(pds.Tables(0).Rows(i).Item("datacoleta")) Then
                dataColeta = FormatDateTime(CDate(pds.Tables(0).Rows(i).Item("datacoleta")), DateFormat.ShortDate)
            End If

            If Not IsDBNull(pds.Tables(0).Rows(i).Item("dataautorizacao")) Then
                dataAutorizacao = FormatDateTime(CDate(pds.Tables(0).Rows(i).Item("dataautorizacao")), DateFormat.ShortDate)
            End If
            ' Cell order must match the columns of Dgv2. Valor, CH and valor a cobrar are shown
            ' with two decimals, for example 37.5 becomes 37.50 in an en-US culture; enviaremail
            ' and necessitaautorizacao are passed through unconverted.
            Dgv2.Rows.Add(pds.Tables(0).Rows(i).Item("idpedidoexame_p").ToString(), pds.Tables(0).Rows(i).Item("idpedido_p").ToString(), pds.Tables(0).Rows(i).Item("idexame").ToString(), pds.Tables(0).Rows(i).Item("exame").ToString(), pds.Tables(0).Rows(i).Item("material").ToString(), dataColeta, FormatNumber(valor, 2), FormatNumber(ch, 2), FormatNumber(valoracobrar, 2), pds.Tables(0).Rows(i).Item("senhaautorizacaoconvenio").ToString(), dataAutorizacao, prvEntrega, pds.Tables(0).Rows(i).Item("enviaremail"), pds.Tables(0).Rows(i).Item("necessitaautorizacao"), status, idFuncionarioColeta)


        Next

    End Sub

    ''' <summary>
    ''' Sends a click on any cell, not only on cell content, to the same handler, so clicking
    ''' anywhere in a row loads its exams; an exception only sets the lab connection back.
    ''' </summary>
    Private Sub dgv1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv1.CellClick
        Try
            dgv1_CellContentClick(sender, e)
        Catch ex As Exception
            strConexao = strConexaoOriginal
        End Try
    End Sub

    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        ' With a Yes/No box, every answer other than No goes ahead with the import.
        If MsgBox("Confirma?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub

        Cursor = Cursors.WaitCursor
        Dim i As Integer
        For i = 0 To dgv1.Rows.Count - 1
            ' A row is imported only when it is ticked and its idpedido_lab is still 0, so ticking
            ' a row that already has a lab order never imports it twice. Each order runs on its
            ' own, and importaWeb swallows its failures, so the loop always goes on to the next
            ' row.
            If dgv1.Rows(i).Cells("selecionar").Value And dgv1.Rows(i).Cells("idpedido_lab").Value = 0 Then
                importaWeb(CInt(dgv1.Rows(i).Cells("idpedido_p").Value))
            End If
        Next

        ' The completion message appears whether or not each order was imported.
        MsgBox("Procedimento concluído!", MsgBoxStyle.Exclamation, Me.Text)
        Cursor = Cursors.Default
        ' Repeating the search reloads idpedido_lab from the web database, so orders imported now
        ' appear unticked with their new lab ids.
        btnPesquisar_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Imports one web order: reads it by idpedido_p from the web database, builds it in the lab
    ''' database through incluirpedido, and writes the lab id back to the web order only when that
    ''' id is positive.
    ''' </summary>
    Private Sub importaWeb(pidPedido_p As Integer)
        Dim ds As New DataSet
        Dim clPPdW As New clnPedidosWeb
        Dim idPedido As Integer
        'RECEBENDO O PEDIDO
        Try
            strConexao = strConexaoResultadoWeb
            ' The order id is passed with a type name, so the filter is treated as an integer.
            ds = clPPdW.Pesquisar("idpedido_p", "=", pidPedido_p, "System.Integer")
            idPedido = 0
            idPedido = incluirpedido(ds)

            ' incluirpedido finishes on the lab connection, so the web connection must be set
            ' again before the write-back.
            strConexao = strConexaoResultadoWeb
            If idPedido > 0 Then
                ' Storing the lab id on the web order makes cmdAlterar skip the order from now on;
                ' when incluirpedido returns 0 nothing is stored and the order can be imported
                ' again.
                clPPdW.EditarNumPedidoLaboratorio(pidPedido_p, idPedido)
            End If

        Catch ex As Exception

        End Try

        ds.Dispose()
        clPPdW = Nothing
        strConexao = strConexaoOriginal

    End Sub

    ''' <summary>
    ''' Uses only row 0 of the web order DataSet. It returns the new lab order id, or 0 when the
    ''' client or requester cannot be resolved or when saving the order raises an error.
    ''' </summary>
    Private Function incluirpedido(ds As DataSet) As Integer
        Dim Cod As Integer = 0
        Dim clsDados As New clsDados
        ' Lookups of the lab client and requester start on the lab connection; each helper
        ' switches to the web database only to read the web record and then switches back.
        strConexao = strConexaoOriginal
        Dim idcliente As Integer = buscarCliente(ds.Tables(0).Rows(0).Item("idcliente_p"), ds.Tables(0).Rows(0).Item("nome"), ds.Tables(0).Rows(0).Item("datanascimento"))
        ' A null council number becomes an empty string, so the requester lookup always gets a
        ' string.
        Dim numeronoconselho As String = IIf(IsDBNull(ds.Tables(0).Rows(0).Item("numeronoconselho")), "", ds.Tables(0).Rows(0).Item("numeronoconselho"))

        Dim idrequisitante As Integer = buscarRequisitante(ds.Tables(0).Rows(0).Item("idrequisitante_p"), ds.Tables(0).Rows(0).Item("nomerequisitante"), numeronoconselho)
        ' A zero client or requester id stops the import before anything is written to the order
        ' tables.
        If idcliente = 0 Then
            incluirpedido = 0
            Exit Function
        End If
        If idrequisitante = 0 Then
            incluirpedido = 0
            Exit Function
        End If

        Dim clPedido As New clnPedidos
        With clPedido
            .idcliente = idcliente
            .idrequisitante = idrequisitante
            .idusuario = varCodUsuario

            ' The lab order takes today's date, not the date on the web order.
            .data = Date.Today
            ' Takes characters 12 to 16 of the time-of-day string. With a value such as
            ' "01/01/0001 14:35:12" that gives "14:35"; the result depends on the culture's date
            ' and time format.
            .horario = Mid(TimeOfDay.ToString, 12, 5)
            ' Each field is copied only when it passes its IsNumeric, IsDate or IsDBNull check;
            ' otherwise the property keeps its default on the new clnPedidos.
            If IsNumeric(ds.Tables(0).Rows(0).Item("totalchs")) Then .totalchs = ds.Tables(0).Rows(0).Item("totalchs")
            If IsNumeric(ds.Tables(0).Rows(0).Item("totalreal")) Then .totalreal = ds.Tables(0).Rows(0).Item("totalreal")
            If IsNumeric(ds.Tables(0).Rows(0).Item("qtdexames")) Then .qtdexames = ds.Tables(0).Rows(0).Item("qtdexames")
            If IsNumeric(ds.Tables(0).Rows(0).Item("totaladicional")) Then .totaladicional = ds.Tables(0).Rows(0).Item("totaladicional")
            If IsNumeric(ds.Tables(0).Rows(0).Item("totaldesconto")) Then .totaldesconto = ds.Tables(0).Rows(0).Item("totaldesconto")
            If IsNumeric(ds.Tables(0).Rows(0).Item("totalconvenio")) Then .totalconvenio = ds.Tables(0).Rows(0).Item("totalconvenio")
            If IsNumeric(ds.Tables(0).Rows(0).Item("totalcliente")) Then .totalcliente = ds.Tables(0).Rows(0).Item("totalcliente")
            If IsNumeric(ds.Tables(0).Rows(0).Item("totaladiantamento")) Then .totaladiantamento = ds.Tables(0).Rows(0).Item("totaladiantamento")
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("numeroguiaautorizacao")) Then .numeroguiaautorizacao = ds.Tables(0).Rows(0).Item("numeroguiaautorizacao")
            If IsNumeric(ds.Tables(0).Rows(0).Item("pacienteinternado")) Then .pacienteinternado = ds.Tables(0).Rows(0).Item("pacienteinternado")
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("numeroguiaprincipal")) Then .numeroguiaprincipal = ds.Tables(0).Rows(0).Item("numeroguiaprincipal")
            If IsDate(ds.Tables(0).Rows(0).Item("dataautorizacao")) Then .dataautorizacao = ds.Tables(0).Rows(0).Item("dataautorizacao")
            If ds.Tables(0).Rows(0).Item("horaautorizacao") <> "" Then .horaautorizacao = ds.Tables(0).Rows(0).Item("horaautorizacao")
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("senhautorizacao")) Then .senhautorizacao = ds.Tables(0).Rows(0).Item("senhautorizacao")
            If IsDate(ds.Tables(0).Rows(0).Item("validadesenha")) Then .validadesenha = ds.Tables(0).Rows(0).Item("validadesenha")
            If IsDate(ds.Tables(0).Rows(0).Item("dataemissaoguia")) Then .dataemissaoguia = ds.Tables(0).Rows(0).Item("dataemissaoguia")
            ' Only the first character of caratersolicitacao is kept; tipodedoenca and
            ' undtempodoenca below are cut the same way.
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("caratersolicitacao")) Then .caratersolicitacao = Mid(ds.Tables(0).Rows(0).Item("caratersolicitacao"), 1, 1)
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("cid10")) Then .cid10 = ds.Tables(0).Rows(0).Item("cid10")
            ' Only values of zero or more are copied for indicacaoacidente and tipodesaida.
            If ds.Tables(0).Rows(0).Item("indicacaoacidente") >= 0 Then .indicacaoacidente = ds.Tables(0).Rows(0).Item("indicacaoacidente")
            If ds.Tables(0).Rows(0).Item("tipodesaida") >= 0 Then .tipodesaida = ds.Tables(0).Rows(0).Item("tipodesaida")
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("tipodedoenca")) Then .tipodedoenca = Mid(ds.Tables(0).Rows(0).Item("tipodedoenca"), 1, 1)
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("tempodedoenca")) Then .tempodedoenca = ds.Tables(0).Rows(0).Item("tempodedoenca")
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("undtempodoenca")) Then .undtempodoenca = Mid(ds.Tables(0).Rows(0).Item("undtempodoenca"), 1, 1)
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("indicacaoclinica")) Then .indicacaoclinica = ds.Tables(0).Rows(0).Item("indicacaoclinica")
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("observacoes")) Then .observacoes = ds.Tables(0).Rows(0).Item("observacoes")
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("numeroquarto")) Then .numeroquarto = ds.Tables(0).Rows(0).Item("numeroquarto")
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("localizacaopaciente")) Then .localizacaopaciente = ds.Tables(0).Rows(0).Item("localizacaopaciente")
            If IsNumeric(ds.Tables(0).Rows(0).Item("idpostodecoleta")) Then .idpostodecoleta = ds.Tables(0).Rows(0).Item("idpostodecoleta")
            If IsNumeric(ds.Tables(0).Rows(0).Item("idinstituicao")) Then .idinstituicao = ds.Tables(0).Rows(0).Item("idinstituicao")
            If IsNumeric(ds.Tables(0).Rows(0).Item("idconvenio")) Then .idconvenio = ds.Tables(0).Rows(0).Item("idconvenio")
            If IsNumeric(ds.Tables(0).Rows(0).Item("idconvenioplano")) Then .idconvenioplano = ds.Tables(0).Rows(0).Item("idconvenioplano")
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idadestr")) Then .idadestr = ds.Tables(0).Rows(0).Item("idadestr")
            If IsDate(ds.Tables(0).Rows(0).Item("previstaentrega")) Then .previstaentrega = ds.Tables(0).Rows(0).Item("previstaentrega")
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("horarioentrega")) Then .horarioentrega = ds.Tables(0).Rows(0).Item("horarioentrega")
            If IsDate(ds.Tables(0).Rows(0).Item("dum")) Then .dum = ds.Tables(0).Rows(0).Item("dum")
            ' The lab order keeps the web order id, which links the two records.
            If Not IsDBNull(ds.Tables(0).Rows(0).Item("idpedido_p")) Then .idpedido_p = ds.Tables(0).Rows(0).Item("idpedido_p")

            Try
                .Gravar()
                ' Cod becomes the lab id of the order just written, and the medications and exams
                ' below are attached to that id.
                Cod = .BuscarCod

                'gravando os medicamentos
                strConexao = strConexaoResultadoWeb
                ' Medications are read from the web schema by the web order id; gravaMedicamentos
                ' then switches to the lab connection itself before writing.
                Dim dsWeb As DataSet = clsDados.RetornarDataSetMy("select * from " & vNomeEsquemaWeb & ".tbpedidosmedicamento_p where idpedido_p = " & CInt(ds.Tables(0).Rows(0).Item("idpedido_p")) & ";")
                gravaMedicamentos(Cod, dsWeb)
                strConexao = strConexaoOriginal

                'INCLUINDO OS EXAMES
                strConexao = strConexaoResultadoWeb
                ' Exams are read from the web schema by the same web order id and written under
                ' Cod by gravaPedidoExames.
                Dim dex As DataSet = clsDados.RetornarDataSetMy("select * from " & vNomeEsquemaWeb & ".tbpedidosexames_p where idpedido_p = " & CInt(ds.Tables(0).Rows(0).Item("idpedido_p")) & ";")
                gravaPedidoExames(Cod, dex)
                strConexao = strConexaoOriginal


            Catch ex As Exception
                MsgBox("Ocorreu um erro tentando gravar o pedido: " & ex.Message)
                ' Returning 0 keeps importaWeb from marking the web order as imported, even when
                ' Gravar has already written the order.
                Cod = 0

            End Try

        End With

        incluirpedido = Cod

    End Function

    ''' <summary>
    ''' Finds the lab requester that matches the name and council number and returns its id. It
    ''' first looks up the lab match, then copies every non-null field of the web requester onto it,
    ''' then edits the match or creates a new record. Any exception returns 0, which stops the order
    ''' import.
    ''' </summary>
    Private Function buscarRequisitante(pidrequisitante_p As Integer, pnome As String, pnumeronoconselho As String) As Integer
        Dim Cod As Integer = 0
        Dim clsDados As New clsDados

        Try
            Dim clReq As New clnRequisitantes
            ' Runs on the lab connection set by incluirpedido. Its result is what NumRegistros and
            ' idrequisitante report below.
            clReq.BuscarNone(pnome, "numeronoconselho", pnumeronoconselho)
            strConexao = strConexaoResultadoWeb
            ' If the web requester row does not exist, nothing is copied and the lab record is
            ' edited or created from the lookup result alone.
            Dim ds As DataSet = clsDados.RetornarDataSetMy("select * from " & vNomeEsquemaWeb & ".tbrequisitantes_p where idrequisitante_p = " & pidrequisitante_p & ";")
            If ds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("nome")) Then clReq.nome = ds.Tables(0).Rows(0).Item("nome")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("idconselho")) Then clReq.idconselho = ds.Tables(0).Rows(0).Item("idconselho")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("numeronoconselho")) Then clReq.numeronoconselho = ds.Tables(0).Rows(0).Item("numeronoconselho")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("ufconselhodeclasse")) Then clReq.ufconselhodeclasse = ds.Tables(0).Rows(0).Item("ufconselhodeclasse")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("rg")) Then clReq.rg = ds.Tables(0).Rows(0).Item("rg")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("cpf")) Then clReq.cpf = ds.Tables(0).Rows(0).Item("cpf")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("datanascimento")) Then clReq.datanascimento = ds.Tables(0).Rows(0).Item("datanascimento")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("cep")) Then clReq.cep = ds.Tables(0).Rows(0).Item("cep")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("codmunibge")) Then clReq.codmunibge = ds.Tables(0).Rows(0).Item("codmunibge")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("bairro")) Then clReq.bairro = ds.Tables(0).Rows(0).Item("bairro")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("logradouro")) Then clReq.logradouro = ds.Tables(0).Rows(0).Item("logradouro")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("numero")) Then clReq.numero = ds.Tables(0).Rows(0).Item("numero")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("complemento")) Then clReq.complemento = ds.Tables(0).Rows(0).Item("complemento")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("uf")) Then clReq.uf = ds.Tables(0).Rows(0).Item("uf")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("dataatualizacao")) Then clReq.dataatualizacao = ds.Tables(0).Rows(0).Item("dataatualizacao")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("telefonefixo")) Then clReq.telefonefixo = ds.Tables(0).Rows(0).Item("telefonefixo")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("telefonecelular")) Then clReq.telefonecelular = ds.Tables(0).Rows(0).Item("telefonecelular")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("email")) Then clReq.email = ds.Tables(0).Rows(0).Item("email")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("idcbo")) Then clReq.idcbo = ds.Tables(0).Rows(0).Item("idcbo")

                ds.Dispose()
            End If

            strConexao = strConexaoOriginal

            ' A match keeps its own lab id and is updated with the web values; with no match a new
            ' requester is written.
            If clReq.NumRegistros > 0 Then
                Cod = clReq.idrequisitante
                clReq.idrequisitante = clReq.idrequisitante
                clReq.Editar()
            Else
                clReq.Gravar()
                ' Same id derivation as for the order: BuscarCod (the last id), read immediately
                ' after Gravar.
                Cod = clReq.BuscarCod

            End If


        Catch ex As Exception
            strConexao = strConexaoOriginal
        End Try
        buscarRequisitante = Cod


    End Function

    ''' <summary>
    ''' Matches a lab client by name plus birth date (as yyyy-MM-dd). Non-null web
    ''' fields are copied onto it before it is edited or created. Returns 0 on any exception, and
    ''' that aborts the order import.
    ''' </summary>
    Private Function buscarCliente(pidcliente_p As Integer, pnome As String, pdatanascimento As String) As Integer
        Dim Cod As Integer = 0
        Dim clsDados As New clsDados

        Try
            Dim clCli As New clnClientes
            ' The birth date is reformatted as ISO before matching, so a birth date of 7 March
            ' 1980 is searched as "1980-03-07". A value that CDate cannot parse raises an
            ' exception here, which returns 0.
            clCli.BuscarNome(pnome, "datanascimento", CDate(pdatanascimento).ToString("yyyy-MM-dd"))
            ' Only the web client read uses the web connection; it is set back before Editar or
            ' Gravar.
            strConexao = strConexaoResultadoWeb
            Dim ds As DataSet = clsDados.RetornarDataSetMy("select * from " & vNomeEsquemaWeb & ".tbclientes_p where idcliente_p = " & pidcliente_p & ";")
            If ds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("nome")) Then clCli.nome = ds.Tables(0).Rows(0).Item("nome")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("cpf")) Then clCli.cpf = ds.Tables(0).Rows(0).Item("cpf")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("rg")) Then clCli.rg = ds.Tables(0).Rows(0).Item("rg")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("numcartaonacional")) Then clCli.numcartaonacional = ds.Tables(0).Rows(0).Item("numcartaonacional")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("nomeresponsavel")) Then clCli.nomeresponsavel = ds.Tables(0).Rows(0).Item("nomeresponsavel")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("parentesco")) Then clCli.parentesco = ds.Tables(0).Rows(0).Item("parentesco")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("sexo")) Then clCli.sexo = ds.Tables(0).Rows(0).Item("sexo")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("telefonefixo")) Then clCli.telefonefixo = ds.Tables(0).Rows(0).Item("telefonefixo")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("telefonecelular")) Then clCli.telefonecelular = ds.Tables(0).Rows(0).Item("telefonecelular")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("email")) Then clCli.email = ds.Tables(0).Rows(0).Item("email")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("cep")) Then clCli.cep = ds.Tables(0).Rows(0).Item("cep")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("bairro")) Then clCli.bairro = ds.Tables(0).Rows(0).Item("bairro")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("logradouro")) Then clCli.logradouro = ds.Tables(0).Rows(0).Item("logradouro")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("numero")) Then clCli.numero = ds.Tables(0).Rows(0).Item("numero")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("complemento")) Then clCli.complemento = ds.Tables(0).Rows(0).Item("complemento")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("uf")) Then clCli.uf = ds.Tables(0).Rows(0).Item("uf")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("codmunibge")) Then clCli.codmunibge = ds.Tables(0).Rows(0).Item("codmunibge")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("datacadastro")) Then clCli.datacadastro = ds.Tables(0).Rows(0).Item("datacadastro")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("datanascimento")) Then clCli.datanascimento = ds.Tables(0).Rows(0).Item("datanascimento")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("fumante")) Then clCli.fumante = ds.Tables(0).Rows(0).Item("fumante")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("hipertenso")) Then clCli.hipertenso = ds.Tables(0).Rows(0).Item("hipertenso")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("diabetico")) Then clCli.diabetico = ds.Tables(0).Rows(0).Item("diabetico")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("idconvenio")) Then clCli.idconvenio = ds.Tables(0).Rows(0).Item("idconvenio")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("peso")) Then clCli.peso = ds.Tables(0).Rows(0).Item("peso")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("altura")) Then clCli.altura = ds.Tables(0).Rows(0).Item("altura")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("relacaoconvenio")) Then clCli.relacaoconvenio = ds.Tables(0).Rows(0).Item("relacaoconvenio")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("matriculaconvenio")) Then clCli.matriculaconvenio = ds.Tables(0).Rows(0).Item("matriculaconvenio")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("validadecartao")) Then clCli.validadecartao = ds.Tables(0).Rows(0).Item("validadecartao")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("senhaweb")) Then clCli.senhaweb = ds.Tables(0).Rows(0).Item("senhaweb")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("gruposanguineo")) Then clCli.gruposanguineo = ds.Tables(0).Rows(0).Item("gruposanguineo")
                If Not IsDBNull(ds.Tables(0).Rows(0).Item("fatorrh")) Then clCli.fatorrh = ds.Tables(0).Rows(0).Item("fatorrh")

                ds.Dispose()
            End If


            strConexao = strConexaoOriginal
            ' A lab client that already exists keeps its id and gets the web values; otherwise a
            ' new client is written and its id read right after Gravar.
            If Not clCli.NumRegistros = 0 Then
                Cod = clCli.idcliente
                clCli.idcliente = clCli.idcliente
                clCli.Editar()
            Else
                clCli.Gravar()
                Cod = clCli.BuscarCod

            End If


        Catch ex As Exception
            strConexao = strConexaoOriginal

        End Try

        buscarCliente = Cod


    End Function

    ''' <summary>
    ''' Replaces the medications of lab order pIdpedido with the web list. ExcluirPedido runs first,
    ''' so an import that runs again does not pile up copies.
    ''' </summary>
    Private Sub gravaMedicamentos(pIdpedido As Integer, ds As DataSet)
        strConexao = strConexaoOriginal
        Dim cm As New clnPedidosmedicamento

        cm.ExcluirPedido(pIdpedido)
        ' An empty web list leaves the order with no medications after the delete.
        If ds.Tables(0).Rows.Count = 0 Then Exit Sub
        For i = 0 To ds.Tables(0).Rows.Count - 1
            ' Each medication is looked up under the order by name; after the delete, only a name
            ' that repeats in the web list is found again and goes to Editar instead of Gravar.
            cm.Buscar(pIdpedido, "medicamento", ds.Tables(0).Rows(i).Item("medicamento"))
            cm.idpedido = pIdpedido
            cm.medicamento = ds.Tables(0).Rows(i).Item("medicamento")

            If cm.NumRegistros = 0 Then cm.Gravar() Else cm.Editar()
        Next
    End Sub

    ''' <summary>
    ''' Writes each web exam row as a lab exam of order pIdPedido. One clnPedidosexames instance is
    ''' reused for every row, and each row is followed by a layout link record.
    ''' </summary>
    Private Sub gravaPedidoExames(pIdPedido As Integer, ds As DataSet)
        strConexao = strConexaoOriginal
        Dim clPEx As New clnPedidosexames

        For i = 0 To ds.Tables(0).Rows.Count - 1
            clPEx.idpedido = pIdPedido
            ' Horário and data de coleta are set only when present; the other fields are assigned
            ' straight from the web row.
            If ds.Tables(0).Rows(i).Item("horariocoleta") <> "" Then clPEx.horariocoleta = ds.Tables(0).Rows(i).Item("horariocoleta")
            If IsDate(ds.Tables(0).Rows(i).Item("datacoleta")) Then clPEx.datacoleta = ds.Tables(0).Rows(i).Item("datacoleta")
            clPEx.materialpendente = ds.Tables(0).Rows(i).Item("materialpendente")
            clPEx.dataprevistaentreda = ds.Tables(0).Rows(i).Item("dataprevistaentreda")
            clPEx.percentualpagoconvenio = ds.Tables(0).Rows(i).Item("percentualpagoconvenio")
            clPEx.qtdch = ds.Tables(0).Rows(i).Item("qtdch")
            clPEx.valorreal = ds.Tables(0).Rows(i).Item("valorreal")
            clPEx.valoracobrar = ds.Tables(0).Rows(i).Item("valoracobrar")
            clPEx.valoradicionalacobrar = ds.Tables(0).Rows(i).Item("valoradicionalacobrar")
            clPEx.idpostodecoleta = ds.Tables(0).Rows(i).Item("idpostodecoleta")
            clPEx.valoracobrarcliente = ds.Tables(0).Rows(i).Item("valoracobrarcliente")

            If IsNumeric(ds.Tables(0).Rows(i).Item("idexame")) Then clPEx.idexame = CInt(ds.Tables(0).Rows(i).Item("idexame"))
            If IsNumeric(ds.Tables(0).Rows(i).Item("idmaterial")) Then clPEx.idmaterial = CInt(ds.Tables(0).Rows(i).Item("idmaterial"))

            clPEx.enviaremail = ds.Tables(0).Rows(i).Item("enviaremail")

            Try
                Dim clEL As New clnExameslaudos, Cod As Integer = 0
                'PESQUISAR SE EXISTE LEIAUTE ATIVO PARA O EXAME E MATERIAL ESCOLHIDO
                clEL.PesquisaLeiautesDisponiveis(ds.Tables(0).Rows(i).Item("idexame"), ds.Tables(0).Rows(i).Item("idmaterial"))
                ' When no layout exists, the message is shown and Exit For stops the remaining
                ' exams of this order. Exams saved earlier stay in place, and because no exception
                ' is raised, incluirpedido still returns the order id.
                If clEL.NumRegistros = 0 Then
                    clEL = Nothing
                    MsgBox("Não existem leiautes ativos disponíveiis para o exame com o MATERIAL selecionado" & Chr(13) & "Solicite ao administrador do sistema que providencie seu cadastramento, se for o caso.", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Me.Text)
                    Exit For
                End If

                ' The link uses the layout id that the lookup holds.
                Cod = clEL.Idexamelaudo 'pegando o id do leiaute do exame
                Dim clPELL As New clnPedidosexameslaudos
                clPELL.Idexamelaudo = Cod

                ' The layout is checked before the exam is saved, so an exam without a layout is
                ' never written. The link record then takes the exam id from BuscarCod (the last
                ' id), read right after Gravar.
                clPEx.Gravar()
                clPELL.idpedidoexame = clPEx.BuscarCod
                ' Writes the record that ties the saved exam to its layout.
                clPELL.GravarBasico()

            Catch ex As Exception
                strConexao = strConexaoOriginal
                MsgBox("Ocorreu um erro tentando gravar os exames do pedido: " & ex.Message)
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Second closing hook; it sets the same connection back as the Closing handler above.
    ''' </summary>
    Private Sub frmImportarPedidosPosto_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        strConexao = strConexaoOriginal
    End Sub

End Class
