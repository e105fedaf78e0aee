' Handles the exam items of an order form: it loads a selected exam line from the Dgv2 grid into
' the edit fields, saves authorization data typed into the grid, prices each exam to fill the grid
' and its totals, and validates the order before saving. Grid selection drives the flow:
' CurrentCellChanged calls mostraItem, which puts the row's id into lblidpedidoexame and calls
' buscaPedido. CellEndEdit later relies on that label to know which record to update. planoOk is
' shared by critica and mostragridexamesBKP, and it also recalculates values as a side effect.
' Several buttons open other forms and re-read the client afterwards.
Imports Jalnenex.DadosCompartilhados
Imports System.Text
Imports Jalnenex.LogSystem
Imports System.Data
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.Drawing
Imports Jalnenex.PessoasCompartilhados

Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads one order-exam record by the id in lblidpedidoexame and copies it into the edit
    ''' controls. Nothing changes unless exactly one record matches, so btnRemover keeps its
    ''' previous state when the lookup finds zero or several records. Each id label is set only when
    ''' BuscaDescricao returns True for its combo and is blanked otherwise, so the label and combo
    ''' come from the same lookup.
    ''' </summary>
    Private Sub buscaPedido()
        Dim fPedidosexames As New clnPedidosexames
        fPedidosexames.Buscar("idpedidoexame", lblidpedidoexame.Text)
        If fPedidosexames.NumRegistros = 1 Then
            If BuscaDescricao(cboidexame, "tbexames", "idexame", fPedidosexames.idexame, "descricao") Then
                lblidexame.Text = fPedidosexames.idexame
            Else
                lblidexame.Text = ""
            End If
            mskdatacoleta.Text = fPedidosexames.datacoleta
            chkmaterialpendente.Checked = fPedidosexames.materialpendente
            mskhorariocoleta.Text = fPedidosexames.horariocoleta
            If BuscaDescricao(cboidmaterial, "tbmateriais", "idmaterial", fPedidosexames.idmaterial, "descricao") Then
                lblidmaterial.Text = fPedidosexames.idmaterial
            Else
                lblidmaterial.Text = ""
            End If
            lblidfuncionariocoleta.Text = fPedidosexames.idfuncionariocoleta

            fPedidosexames = Nothing
            material = Nothing
            ' Removal is enabled only after a record has actually been loaded.
            btnRemover.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Column 0 of the row holds idpedidoexame, the first value added in mostragridexamesBKP. The
    ''' IsNumeric guard stops an empty or non-numeric cell from triggering a lookup. A cell whose
    ''' Value is Nothing throws on ToString; the CurrentCellChanged caller swallows that exception.
    ''' </summary>
    Private Sub mostraItem(ByVal pLinha As Integer)
        lblidpedidoexame.Text = Dgv2.Rows(pLinha).Cells(0).Value.ToString
        If IsNumeric(lblidpedidoexame.Text) Then
            buscaPedido()
        End If

    End Sub

    ''' <summary>
    ''' Saves only when the label holds a numeric id, which means a row was loaded through
    ''' mostraItem first. The edited row's cells supply the values, but the record id comes from the
    ''' label.
    ''' </summary>
    Private Sub Dgv2_CellEndEdit(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles Dgv2.CellEndEdit
        If Not IsNumeric(lblidpedidoexame.Text) Then Return
        editaPedidoExame(e.RowIndex)
    End Sub

    ''' <summary>
    ''' Builds a partial record with only the authorization date, the e-mail flag and the
    ''' authorization password, then calls EditarAutorizacao with the id from the label. A parseable
    ''' date with a year above 1900 is sent. A parseable date at or before 1900 is left unset and
    ''' the save continues. Non-empty text that is not a date, such as "abc", shows a message,
    ''' clears the cell and returns without saving. An empty cell saves with no date.
    ''' </summary>
    Private Sub editaPedidoExame(ByVal pLinha As Integer)
        Dim fPedidosexames As New clnPedidosexames
        If IsDate(Dgv2.Rows(pLinha).Cells("dataautorizacao").Value) Then
            If Year(Dgv2.Rows(pLinha).Cells("dataautorizacao").Value) > 1900 Then
                fPedidosexames.dataautorizacao = Dgv2.Rows(pLinha).Cells("dataautorizacao").Value
            End If
        Else
            If Not Dgv2.Rows(pLinha).Cells("dataautorizacao").Value = "" Then
                MsgBox("Informe uma data válida", MsgBoxStyle.Information, Text)
                Dgv2.Rows(pLinha).Cells("dataautorizacao").Value = ""
                fPedidosexames = Nothing
                Exit Sub
            End If
        End If

        fPedidosexames.enviaremail = Dgv2.Rows(pLinha).Cells("enviaremail").Value
        fPedidosexames.senhaautorizacaoconvenio = Dgv2.Rows(pLinha).Cells("senhaautorizacaoconvenio").Value
        fPedidosexames.idpedidoexame = lblidpedidoexame.Text
        ' If the save fails, the error is only reported; the grid cell keeps the value the user
        ' typed.
        Try
            fPedidosexames.EditarAutorizacao()
        Catch ex As Exception
            MsgBox("Erro gravando informações de autorização para o pedido de exame: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Text)
            Exit Sub
        End Try
        fPedidosexames = Nothing
    End Sub

    ''' <summary>
    ''' Marks cells in rows where the exam needs authorization but no authorization password is
    ''' filled. The two BackColor assignments run in sequence, so Red is the color that takes
    ''' effect. Any exception, such as a missing column or a DBNull in the comparison, is ignored so
    ''' the grid keeps painting.
    ''' </summary>
    Private Sub Dgv2_CellFormatting(ByVal sender As Object,
    ByVal e As DataGridViewCellFormattingEventArgs) Handles Dgv2.CellFormatting
        Try
            If (Dgv2.Rows(e.RowIndex).Cells("necessitaautorizacao").Value = True) And
                (Dgv2.Rows(e.RowIndex).Cells("senhaautorizacaoconvenio").Value = "") Then
                e.CellStyle.BackColor = Color.Yellow
                e.CellStyle.BackColor = Color.Red
            End If
        Catch exc As Exception

        End Try
    End Sub

    Private Sub Dgv2_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles Dgv2.CellMouseUp

    End Sub

    Private Sub Dgv2_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles Dgv2.CellValidating
        If Dgv2.Columns(e.ColumnIndex).Name = "dataautorizacao" Then
        End If
    End Sub

    ''' <summary>
    ''' Rows.Clear in mostragridexamesBKP also raises this event with CurrentRow set to Nothing. The
    ''' empty Catch absorbs the resulting exception instead of loading a row.
    ''' </summary>
    Private Sub Dgv2_CurrentCellChanged(sender As Object, e As EventArgs) Handles Dgv2.CurrentCellChanged
        Try
            mostraItem(Dgv2.CurrentRow.Index)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub lblidpedidoexame_Click(sender As Object, e As EventArgs) Handles lblidpedidoexame.Click

    End Sub

    Private Sub lblidpedidoexame_TextChanged(sender As Object, e As EventArgs) Handles lblidpedidoexame.TextChanged

    End Sub

    ''' <summary>
    ''' Returns True only when lblidconvenio is numeric and BuscarPlano finds exactly one plan
    ''' matching the combo text for that agreement. Every other path, including the early exit,
    ''' returns the Boolean default False. On success it stores the plan id in lblidconvenioplano
    ''' and recalculates values: atualizaValores when txtCodigo is not numeric, calculaValores
    ''' otherwise. Any caller therefore triggers a recalculation.
    ''' </summary>
    Private Function planoOk() As Boolean
        If Not IsNumeric(lblidconvenio.Text) Then
            Exit Function
        End If
        Dim fConvenioplanos As New clnConvenioplanos
        fConvenioplanos.BuscarPlano(cboidconvenioplano.Text, lblidconvenio.Text)
        If fConvenioplanos.NumRegistros = 1 And
            IsNumeric(lblidconvenio.Text) Then 'só acontece se o conv tb estiver associado ao plano
            lblidconvenioplano.Text = fConvenioplanos.idconvenioplano
            planoOk = True
            If Not IsNumeric(txtCodigo.Text) Then
                atualizaValores()
            Else
                calculaValores()
            End If

        End If
        fConvenioplanos = Nothing

    End Function

    ''' <summary>
    ''' Refills Dgv2 from the first table of pds, one row per exam. Each exam is priced through a
    ''' chain: agreement, then its price table, then the exam price, which must be in force, then
    ''' the agreement-specific price, which must exist and not be marked naocobre. Any failed step
    ''' shows a message and exits. The grid is then left partly filled and the total fields are not
    ''' updated. The grid is cleared before the txtCodigo check, so without a numeric code it ends
    ''' empty.
    ''' </summary>
    Private Sub mostragridexamesBKP(ByVal pds As DataSet)
        Dim vlin As Integer

        Dim valorreal As Double = 0
        Dim valortotal As Double = 0
        Dim valoradicional, valortotalcliente, percentualcliente As Double
        Dim dataprevistaentrega As String
        Dim datacoleta As String
        Dim dataautorizacao As String
        Dim totalchs As Double = 0
        Dim totalreal As Double = 0
        Dim totaladicional As Double = 0
        Dim totaldesconto As Double = 0
        Dim totalconvenio As Double = 0
        Dim totalcliente As Double = 0

        Dgv2.Rows.Clear()

        If Not IsNumeric(txtCodigo.Text) Then Exit Sub

        ' The exam count shown here is the full row count of the dataset, written before any row
        ' is priced.
        mskqtdexames.Text = pds.Tables(0).Rows.Count
        For vlin = 0 To pds.Tables(0).Rows.Count - 1
            valorreal = 0
            valortotal = 0
            valoradicional = 0
            dataprevistaentrega = ""
            datacoleta = ""
            dataautorizacao = ""
            percentualcliente = 100
            valortotalcliente = 0
            ' The agreement is fetched again on every iteration using the same lblidconvenio
            ' value.
            Dim fConvenios As New clnConvenios
            fConvenios.Buscar("idconvenio", lblidconvenio.Text)
            If fConvenios.NumRegistros = 0 Then
                MsgBox("Informe um convênio válido", MsgBoxStyle.Critical, Text)
                Exit Sub
            End If

            Dim fExamepreco As New clnExamepreco
            fExamepreco.BuscarPreco("idtabeladeprecos", fConvenios.idtabeladeprecos, pds.Tables(0).Rows(vlin)("idexame"))
            If fExamepreco.NumRegistros = 0 Then
                MsgBox("Verifique a tabela de Convênio e informe uma tabela de preços válida para o convênio selecionado" & Chr(13) &
                      "Certifique-se que o exame solicitado esteja nessa tabela.", MsgBoxStyle.Critical, Text)
                Exit Sub
            End If
            If Not fExamepreco.emvigencia Then 'se não está em vigência
                MsgBox("A tabela de preços para este exame está fora do prazo de vigência." & Chr(13) &
                      "Verifique a validade da tabela de preços.", MsgBoxStyle.Critical, Text)
                Exit Sub
            End If
            Dim fConveioexamepreco As New clnConveioexamepreco
            fConveioexamepreco.Buscar("idexamepreco", fExamepreco.idexamepreco)
            If fConveioexamepreco.NumRegistros = 0 Then
                MsgBox("Não existe um valor cadastrado para esse exame nesse convênio", MsgBoxStyle.Critical, Text)
                Exit Sub
            End If
            If fConveioexamepreco.naocobre Then
                MsgBox("Não existe um valor cadastrado para esse exame nesse convênio", MsgBoxStyle.Critical, Text)
                Exit Sub
            End If
            valorreal = CDbl(fExamepreco.valorreal)
            ' valortotal receives the CH quantity (qtdch), not a money value; totalchs sums it
            ' below.
            valortotal = CDbl(fExamepreco.qtdch)
            ' planoOk runs once per exam, so its recalculation side effect repeats for each row.
            If Not planoOk() Then
                MsgBox("O plano informado não faz parte do convênio selecionado", MsgBoxStyle.Critical, Text)
                Exit Sub
            End If

            Dim fConvenioplanos As New clnConvenioplanos
            fConvenioplanos.Buscar("idconvenioplano", lblidconvenioplano.Text)
            ' percentualcliente receives the agreement's paid percentage. Example: an item value
            ' of 80 with 75 percent gives 60 to totalconvenio and 20 to totalcliente.
            percentualcliente = CDbl(fConvenioplanos.percentualpagoconvenio)
            ' With tipovalor 0 the item value is the price table's money value. Otherwise it is
            ' the CH quantity times the agreement's CH value, for example 30 CH at 0.5 gives 15.
            If fConvenios.tipovalor = 0 Then 'Se plano usar valor monetário
                valortotalcliente = valorreal
            Else                           'Se plano usar qtdch
                valortotalcliente = valortotal * CDbl(fConvenios.valordoch)
            End If
            ' The additional column shows the full item value. Both adjustment totals are reset to
            ' zero on every row, so the next line leaves valortotalcliente unchanged and both
            ' totals display 0.
            valoradicional = valortotalcliente
            totaladicional = 0
            totaldesconto = 0
            valortotalcliente = valortotalcliente + totaladicional - totaldesconto

            totalchs += valortotal
            totalreal += valorreal
            totalcliente += valortotalcliente - (valortotalcliente * percentualcliente / 100)
            totalconvenio += valortotalcliente * percentualcliente / 100
            ' Each date column is read by the name shown; a DBNull date leaves an empty string in
            ' the grid.
            If Not IsDBNull(pds.Tables(0).Rows(vlin)("dataprevistaentreda")) Then
                dataprevistaentrega = FormatDateTime(CDate(pds.Tables(0).Rows(vlin)("dataprevistaentreda")), DateFormat.ShortDate)
            End If
            If Not IsDBNull(pds.Tables(0).Rows(vlin)("datacoleta")) Then
                datacoleta = FormatDateTime(CDate(pds.Tables(0).Rows(vlin)("datacoleta")), DateFormat.ShortDate)
            End If
            If Not IsDBNull(pds.Tables(0).Rows(vlin)("dataautorizacao")) Then
                dataautorizacao = FormatDateTime(CDate(pds.Tables(0).Rows(vlin)("dataautorizacao")), DateFormat.ShortDate)
            End If

            ' The value order must follow the grid's column order. mostraItem reads position 0 as
            ' the item id, and editaPedidoExame reads dataautorizacao, senhaautorizacaoconvenio
            ' and enviaremail back by column name.
            Dgv2.Rows.Add({pds.Tables(0).Rows(vlin)("idpedidoexame").ToString(),
                               pds.Tables(0).Rows(vlin)("idpedido").ToString(),
                               pds.Tables(0).Rows(vlin)("idexame").ToString(),
                               pds.Tables(0).Rows(vlin)("exame").ToString(),
                               pds.Tables(0).Rows(vlin)("material").ToString(),
                               datacoleta,
                               FormatNumber(valorreal, 2),
                               FormatNumber(valortotal, 2),
                               FormatNumber(valoradicional, 2),
                               pds.Tables(0).Rows(vlin)("senhaautorizacaoconvenio").ToString,
                               dataautorizacao,
                               dataprevistaentrega,
                               pds.Tables(0).Rows(vlin)("enviaremail")
                }
                             )

        Next
        ' The totals are written only when every row priced successfully, because each failure
        ' exits before this point.
        msktotalchs.Text = FormatNumber(totalchs, 2)
        msktotalreal.Text = FormatNumber(totalreal, 2)
        msktotaladicional.Text = FormatNumber(totaladicional, 2)
        msktotaldesconto.Text = FormatNumber(totaldesconto, 2)
        msktotalconvenio.Text = FormatNumber(totalconvenio, 2)
        msktotalcliente.Text = FormatNumber(totalcliente, 2)
    End Sub

    Private Sub lblidconvenio_Click(sender As Object, e As EventArgs) Handles lblidconvenio.Click

    End Sub


    ''' <summary>
    ''' Returns True when the order must not be saved and False when it passes. A missing code or a
    ''' missing client shows an immediate message and returns at once; the missing code also puts
    ''' "99999" into txtCodigo. Every other problem is appended to sb and reported in one message at
    ''' the end.
    ''' </summary>
    Private Function critica() As Boolean
        Dim sb As New StringBuilder
        ' Appending an empty string keeps sb empty, so the later sb.ToString = "" test means no
        ' problems were found.
        sb.Append("")
        If txtCodigo.Text.Trim = Nothing Then
            MsgBox("Necessário informar o Código", MsgBoxStyle.Critical, "Erro")
            txtCodigo.Text = "99999"
            If txtCodigo.Enabled = True Then
                txtCodigo.Focus()
            End If
            Return True
        End If

        If cboidpostodecoleta.Text.Trim = "" Then
            sb.Append(" Posto/Local de coleta é obrigatório")
            sb.Append(Chr(13))
        Else
            ' The permission check on the collection site runs only when a site name has been
            ' entered.
            If Not PodeMovimentarPosto(cboidpostodecoleta.Text) Then
                sb.Append(" Você não tem permissão para atualizar registros desse Posto/Local de coleta")
                sb.Append(Chr(13))
            End If
        End If
        If Not IsNumeric(lblidcliente.Text) Then
            MsgBox("Necessário informar um cliente", MsgBoxStyle.Critical, "Erro")
            Return True
        End If
        If cboidrequisitante.Text.Trim = "" Then
            sb.Append(" Médico/Requisitante é obrigatório")
            sb.Append(Chr(13))
        End If

        If cboidconvenio.Text.Trim = "" Then
            sb.Append(" Convenio é obrigatório")
            sb.Append(Chr(13))
        End If
        If lblidconvenioplano.Text.Trim = "" Then
            sb.Append(" Plano do Convênio é obrigatório")
            sb.Append(Chr(13))
        Else
            ' The plan is validated only when a plan id is already present. This call also
            ' recalculates the order values.
            If Not planoOk() Then
                sb.Append(" O Plano informado não pertence ao Convênio informado")
                sb.Append(Chr(13))
            End If
        End If

        Dim vConvenioObrigaCPF As Boolean = False
        Dim vConvenioObrigaEndereco As Boolean = False

        Dim fConvenios As New clnConvenios
        ' The agreement is looked up by the combo text. If it is not found, the client checks are
        ' skipped, but the validity-date checks below still read fConvenios.
        fConvenios.Buscar("nome", cboidconvenio.Text)
        If fConvenios.NumRegistros = 0 Then
            sb.Append(" Convênio não cadastrado")
            sb.Append(Chr(13))
        Else
            vConvenioObrigaCPF = fConvenios.obrigarcpf
            vConvenioObrigaEndereco = fConvenios.obrigarendereco
            Dim fclientes As New clnClientes
            fclientes.Buscar("idcliente", lblidcliente.Text)
            If fclientes.NumRegistros = 1 Then

                'Faz as verificações necessárias apenas se não for particular e se o convênio requerer cartão
                If Not fConvenios.idconvenio = vidconveniopadrao And fConvenios.solicitarnumcartao Then
                    If Not IsDBNull(fclientes.validadecartao) Then
                        If fclientes.validadecartao < Date.Today Then
                            sb.Append(" Cartão do convênio está vencido: " & fclientes.validadecartao)
                            sb.Append(Chr(13))
                        End If
                    Else
                        sb.Append(" Não consta a data de validade do cartão do cliente em seu cadastro.")
                        sb.Append(Chr(13))
                    End If
                End If
                ' CPF and address are required only when both the global setting and the
                ' agreement's own flag are set. An empty CEP, neighborhood or street fails the
                ' address check.
                If vObrigarCPF And vConvenioObrigaCPF Then
                    If Not ValidaCPF(fclientes.cpf) Then
                        sb.Append("CPF Inválido. O número do CPF é obrigatório para esse convênio!").Append(Environment.NewLine)
                    End If
                End If

                If vObrigarEndereco And vConvenioObrigaEndereco Then
                    If fclientes.cep = "" Or fclientes.bairro = "" Or fclientes.logradouro = "" Then
                        sb.Append("O endereço é obrigatório para esse convênio!").Append(Environment.NewLine)
                    End If
                End If
            Else
                sb.Append(" ERRO: Cliente não encontrado!! Certifique-se que ele não tenha sido excluído em outra estação.")
                sb.Append(Chr(13))
            End If
            fclientes = Nothing
        End If
        ' Validity dates that are DBNull or have a year of 1900 or earlier are treated as unset. A
        ' start date in the future or an end date already past is reported as ATENÇÃO, but it
        ' still makes critica return True. The default agreement is exempt from both checks.
        If Not IsDBNull(fConvenios.iniciovigencia) And _
            Not fConvenios.idconvenio = vidconveniopadrao Then
            If Year(fConvenios.iniciovigencia) > 1900 Then
                If fConvenios.iniciovigencia > Date.Today Then
                    sb.Append(" ATENÇÃO: Convênio ainda não vigente: " & fConvenios.iniciovigencia.ToShortDateString)
                    sb.Append(Chr(13))
                End If
            End If
        End If
        If Not IsDBNull(fConvenios.finalvigencia) Then
            If Year(fConvenios.finalvigencia) > 1900 Then
                If fConvenios.finalvigencia < Date.Today And
                   Not fConvenios.idconvenio = vidconveniopadrao Then
                    sb.Append(" ATENÇÃO: Convênio não está vigente. Venceu em : " & fConvenios.finalvigencia.ToShortDateString)
                    sb.Append(Chr(13))
                End If
            End If
        End If


        ' The advance is compared only when both fields are numeric. For example, an advance of
        ' 150 against a client total of 120 blocks the save.
        If IsNumeric(mskadiantamento.Text) Then
            If IsNumeric(msktotalcliente.Text) Then
                If CDbl(mskadiantamento.Text) > CDbl(msktotalcliente.Text) Then
                    sb.Append(" O valor adiantado não pode ser superior ao valor a pagar pelo cliente")
                    sb.Append(Chr(13))
                End If
            End If
        End If

        If vUsarProtocolo And txtprotocolo.Text = "" Then
            sb.Append(" O número do protocolo está configurado para ser solicitado!").Append(Environment.NewLine)
        End If
        ' The authorization and TISS checks run only when nothing earlier failed. The user sees
        ' them only after fixing the basic problems.
        If sb.ToString = "" Then
            'CONVÊNIO
            If vPedirAutorizacao Then
                ' When PodeOutro allows it, a missing guide number or guide date can be accepted
                ' by answering Yes. Otherwise the guide number is required first, and the guide
                ' date is checked only once a number exists.
                If PodeOutro("frmPedidos") Then
                    If txtnumeroguiaautorizacao.Text.Trim = "" Or
               Not IsDate(mskdataemissaoguia.Text) Then
                        Dim vesc As MsgBoxResult
                        vesc = MsgBox("Convênio: Confirma a falta de Guia de Autorização/Informação da Data da Guia?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text)
                        If vesc = MsgBoxResult.Yes Then
                        Else

                            sb.Append(" Falta Guia de Autorização e/ou Informação da Data da Guia")
                            sb.Append(Chr(13))
                        End If
                    End If
                Else
                    If txtnumeroguiaautorizacao.Text.Trim = "" Then
                        sb.Append("Convênio: Informe o número da guia de autorização")
                        sb.Append(Chr(13))
                    Else
                        If Not IsDate(mskdataemissaoguia.Text) Then
                            sb.Append("Convênio: Informe a data da guia de autorização")
                            sb.Append(Chr(13))
                        End If
                    End If
                End If
            End If
            'TISS
            If vPedirDadosTiss Then
                If Not cbocaratersolicitacao.Text = "" Then
                Else
                    sb.Append("TISS: Informe o caráter da solicitação")
                    sb.Append(Chr(13))
                End If
                If txtcid10.Text.Trim = "" Then
                    sb.Append("TISS: Informe o CID")
                    sb.Append(Chr(13))
                End If
                If cboindicacaoacidente.Text.Trim = "" Then
                    sb.Append("TISS: Informe a indicação de incidente")
                    sb.Append(Chr(13))
                End If
                If cbotipodesaida.Text.Trim = "" Then
                    sb.Append("TISS: Informe o tipo de saída")
                    sb.Append(Chr(13))
                End If

                If cbotipodedoenca.Text.Trim = "" Then
                    sb.Append("TISS: Informe o tipo de doença")
                    sb.Append(Chr(13))
                End If

                If msktempodedoenca.Text.Trim = "" Or txtundtempodoenca.Text = "" Then
                    sb.Append("TISS: Informe o tempo de doença")
                    sb.Append(Chr(13))
                End If

                If txtindicacaoclinica.Text.Trim = "" Then
                    sb.Append("TISS: Informe a indicação clínica")
                    sb.Append(Chr(13))
                End If
            End If
        End If
        ' All accumulated problems are shown in a single message box, one per line.
        If sb.ToString <> "" Then
            MsgBox(sb.ToString, MsgBoxStyle.Information, Me.Text)
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' The highlight color is applied on focus and restored on LostFocus. SelectAll lets typing
    ''' replace the whole masked time.
    ''' </summary>
    Private Sub mskhorariocoleta_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles mskhorariocoleta.GotFocus
        mskhorariocoleta.BackColor = vCorDestaqueCampo
        mskhorariocoleta.SelectAll()
    End Sub

    Private Sub mskhorariocoleta_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles mskhorariocoleta.LostFocus
        mskhorariocoleta.BackColor = vCorPadraoCampo
    End Sub

    Private Sub mskhorariocoleta_MaskInputRejected(ByVal sender As Object, ByVal e As MaskInputRejectedEventArgs) Handles mskhorariocoleta.MaskInputRejected

    End Sub


    ''' <summary>
    ''' Fills cboidmaterial with the materials of the exam in lblidexame and selects the first one.
    ''' lblidmaterial is cleared first so it never keeps the previous exam's material id. When no
    ''' materials exist, it shows a message, focuses the empty combo and returns False.
    ''' </summary>
    Private Function buscamateriaisexame() As Boolean
        Dim fExames As New clnExames

        lblidmaterial.Text = ""


        ' The comparison operator and type string are passed through to PesquisarMateriais as they
        ' stand.
        Dim vds As DataSet = fExames.PesquisarMateriais("tbexames.idexame", "=", lblidexame.Text, "System.Integer")
        cboidmaterial.Items.Clear()
        If vds.Tables(0).Rows.Count = 0 Then
            cboidmaterial.Text = ""
        End If

        Dim i As Integer
        For i = 0 To vds.Tables(0).Rows.Count - 1
            cboidmaterial.Items.Add(vds.Tables(0).Rows(i)("descricao"))


        Next
        If vds.Tables(0).Rows.Count = 0 Then
            MsgBox("Não existem materiais e/ou leiautes cadastrados para este exame", MsgBoxStyle.Information, Me.Text)
            cboidmaterial.Focus()
            Return False
        End If
        vds.Dispose()
        vds = Nothing
        If cboidmaterial.Items.Count > 0 Then cboidmaterial.SelectedIndex = 0

        Return True


    End Function

    ''' <summary>
    ''' If there is no order code yet, cmdAdd_Click runs first. Any open MDI instance of frmClientes
    ''' is closed so the default instance can be shown modally with this form as Owner, starting
    ''' from the fixed code. lblidcliente is cleared beforehand, so the client id afterwards comes
    ''' only from what buscacliente finds.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If txtCodigo.Text = "" Then
            cmdAdd_Click(sender, e)
        End If

        For Each f As Form In mdiMenuPrinJalnenex.MdiChildren
            If f.Name = "frmClientes" Then
                f.Close()
            End If
        Next
        frmClientes.Owner = Nothing
        frmClientes.Owner = Me
        lblidcliente.Text = ""
        frmClientes.txtCodigo.Text = "999999"
        frmClientes.ShowDialog()
        frmClientes.Owner = Nothing
        buscacliente()

    End Sub

    ''' <summary>
    ''' The search dialog gets the client table name and the current combo text through Tag. After
    ''' the modal dialog closes, buscacliente re-reads the client.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        frmConsultaPessoas.Owner = Me
        frmConsultaPessoas.Text = "Pesquisa"
        frmConsultaPessoas.Tag = cboidcliente.Text
        frmConsultaPessoas.lblTabela.Text = "tbclientes"
        frmConsultaPessoas.ShowDialog()
        buscacliente()
    End Sub

    ''' <summary>
    ''' Opens the requisitante form as a non-modal MDI child after closing any open instance. It
    ''' passes the current id only when that id is numeric and the combo is not empty; otherwise it
    ''' passes the fixed code. Because Show does not block, nothing is re-read here.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        For Each f As Form In mdiMenuPrinJalnenex.MdiChildren
            If f.Name = "frmRequisitantes" Then
                f.Close()
            End If
        Next
        frmRequisitantes.MdiParent = mdiMenuPrinJalnenex

        If IsNumeric(lblidrequisitante.Text) And cboidrequisitante.Text <> "" Then
            frmRequisitantes.txtCodigo.Text = lblidrequisitante.Text
        Else
            frmRequisitantes.txtCodigo.Text = "999999"
        End If

        frmRequisitantes.Show()
    End Sub

    ''' <summary>
    ''' Clears the exam fields and refills the exam combo from vvet before returning focus to it.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        limpaexames()
        cboidexame.Items.Clear()
        EncheComboDescExamesComLeiaute(cboidexame, vvet)
        cboidexame.Focus()
    End Sub

    ''' <summary>
    ''' Delegates to the cmdPesquisar_Click handler with the same sender and arguments.
    ''' </summary>
    Private Sub cmdPesquisa_Click(sender As Object, e As EventArgs) Handles cmdPesquisa.Click
        cmdPesquisar_Click(sender, e)
    End Sub
End Class
