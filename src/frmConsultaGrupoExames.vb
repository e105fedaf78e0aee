''' <summary>
''' Lets staff pick an exam group and add its ticked exams to the order open in frmPedidos, or,
''' when opened from frmOrcamento, to the quote open there. Order totals are refreshed afterwards.
''' </summary>
Public Class frmConsultaGrupoExames
    ''' <summary>
    ''' Set once on load to the default instance of the owning screen. cmdConfirmar only tests its
    ''' type, to choose between adding exams to the quote and writing them into the order.
    ''' </summary>
    Dim formAtual As Form

    Private Sub frmConsultaGrupoExames_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        ' Fills the group combo with the Descricao column of tbgrupoexames. The lookup handlers
        ' below later resolve the matching idgrupoexame into lblidgrupoexame.
        EncheComboDesc(cboidgrupoexame, "tbgrupoexames", "Descricao", "idgrupoexame", "Descricao")
        ' The form must be shown with an owner, because Me.Owner is read directly and a missing
        ' owner throws here. Any owner not named exactly "frmPedidos" goes to the quote screen, so
        ' opening this form from any other screen still sends exams to frmOrcamento.
        If Me.Owner.Name = "frmPedidos" Then
            formAtual = frmPedidos
        Else
            formAtual = frmOrcamento
        End If

    End Sub

    ''' <summary>
    ''' Enter is swallowed and turned into a Tab, so the operator can move from field to field with
    ''' Enter. An apostrophe is swallowed and turned into End, which keeps it out of the text and
    ''' moves the caret to the end of the field.
    ''' </summary>
    Private Sub frmConsultaGrupoExames_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
        If e.KeyChar = Convert.ToChar(39) Then  'apóstrofe
            e.Handled = True
            SendKeys.Send("{END}")
        End If
    End Sub

    Private Sub cboidgrupoexame_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidgrupoexame.SelectedIndexChanged
        ' A blank combo text is ignored here. The LostFocus handler is what clears the label in
        ' that case.
        If Trim(cboidgrupoexame.Text) = "" Then Exit Sub
        ' BuscaCodigoLabel writes the found idgrupoexame into lblidgrupoexame and returns False
        ' when the description is not in tbgrupoexames.
        If Not BuscaCodigoLabel(lblidgrupoexame, "tbgrupoexames", "Descricao", cboidgrupoexame.Text, "idgrupoexame", 0) Then
            MsgBox("Grupo não cadastrado", MsgBoxStyle.Information, Me.Text)
            ' If clearing the text raises this event again, the blank test at the top returns at
            ' once, so no second message appears.
            cboidgrupoexame.Text = ""
        Else
            ' The grid loads only when the label holds a numeric id, so a failed lookup leaves the
            ' rows already shown in place.
            If IsNumeric(lblidgrupoexame.Text) Then carregaGridtbgrupoexamesexames()
        End If
    End Sub

    ''' <summary>
    ''' Handles the same combo as the selection handler, so picking a group and then leaving the
    ''' combo loads the grid twice. Each load ticks every row again.
    ''' </summary>
    Private Sub cbogrupoexames_LostFocus(sender As Object, e As EventArgs) Handles cboidgrupoexame.LostFocus
        cboidgrupoexame.BackColor = vCorPadraoCampo
        ' Clearing the label when the combo is blank stops a stale group id from surviving, which
        ' the grid loader would otherwise still use.
        If cboidgrupoexame.Text.Trim = "" Then
            lblidgrupoexame.Text = ""
            Exit Sub
        End If

        If Not BuscaDescricao(lblidgrupoexame, "tbgrupoexames", "Descricao", cboidgrupoexame.Text, "idgrupoexame") Then
            MsgBox("Grupo não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidgrupoexame.Text = ""
            lblidgrupoexame.Text = ""
            ' Focus returns to the combo so the operator must pick a valid group before moving on.
            cboidgrupoexame.Focus()
        Else
            If IsNumeric(lblidgrupoexame.Text) Then carregaGridtbgrupoexamesexames()
        End If
    End Sub
    ''' <summary>
    ''' Reloads the exam list for the group id held in lblidgrupoexame. The ds result is the only
    ''' local that matters; objdados and strsql take no part.
    ''' </summary>
    Private Sub carregaGridtbgrupoexamesexames()
        Dim ds As New DataSet
        Dim objdados As New clsDados
        Dim strsql As New System.Text.StringBuilder
        Dim cln As New clnGrupoexamesexames
        If IsNumeric(lblidgrupoexame.Text) Then
            ' The filter is given as column, operator, value and the value's type name, and
            ' Pesquisar uses these to build its search.
            ds = cln.Pesquisar("a.idgrupoexame", " = ", lblidgrupoexame.Text, "System.Integer")
        Else
            'se for novo não busca nada
            ds = cln.Pesquisar("a.idgrupoexame", " = ", "99999990", "System.Integer")
        End If

        ' Existing rows are removed first, so switching groups replaces the list instead of
        ' appending to it.
        dgvtbgrupoexamesexames.Rows.Clear()
        mostragridtbgrupoexamesexames(ds)

    End Sub
    ''' <summary>
    ''' Adds one grid row per data row. Values are placed by position, so their order must match the
    ''' grid's column order: link id, group id, exam id, tick, description.
    ''' </summary>
    Private Sub mostragridtbgrupoexamesexames(pds As DataSet)
        Dim i As Integer
        ' Every loaded row starts ticked, whatever chkTodos shows. The operator unticks the exams
        ' to leave out.
        Dim chkSelecaO = True
        For i = 0 To pds.Tables(0).Rows.Count - 1
            dgvtbgrupoexamesexames.Rows.Add(pds.Tables(0).Rows(i).Item("idgrupoexameexame"),
                                            pds.Tables(0).Rows(i).Item("idgrupoexame").ToString,
                                            pds.Tables(0).Rows(i).Item("idexame").ToString,
                                            chkSelecaO,
                                            pds.Tables(0).Rows(i).Item("descricao").ToString
                                            )
        Next
    End Sub

    ''' <summary>
    ''' Sets the tick of every current row to the check box state, so ticks set one by one before
    ''' are lost either way.
    ''' </summary>
    Private Sub chkTodos_CheckedChanged(sender As Object, e As EventArgs) Handles chkTodos.CheckedChanged
        Dim j As Integer
        For j = 0 To Me.dgvtbgrupoexamesexames.RowCount - 1
            Me.dgvtbgrupoexamesexames.Rows(j).Cells("selecionado").Value = Me.chkTodos.Checked
        Next
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        ' cmdConfirmar calls this handler directly to close the form after both of its branches.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each ticked row is checked, and its problems are added to one shared message list that is
    ''' never cleared between rows. Each write below tests only the messages added for its own row,
    ''' so a problem in one row does not stop later rows.
    ''' </summary>
    Private Sub cmdConfirmar_Click(sender As Object, e As EventArgs) Handles cmdConfirmar.Click
        ' Collects the messages of all rows and is shown once at the end. Each row's checks
        ' compare its length with the position saved at the start of that row.
        Dim strmensagem As New System.Text.StringBuilder
        Dim intidpedidoexame As Integer = 0
        Dim intidmaterial As Integer = 0
        Dim intsubgrupo As Integer = 0
        Dim intinicio As Integer = 0
        ' The collection date and time are taken once for the whole batch, so every exam written
        ' by this click gets the same values.
        Dim strdata As String = Date.Today.ToShortDateString
        ' Takes five characters starting at position 12 of TimeOfDay's text. Which characters
        ' these are depends on the current culture's date and time format.
        Dim strhora As String = Mid(TimeOfDay.ToString, 12, 5)
        Dim strdescricao As String = ""
        Dim objexames As New clnExames
        Dim i As Integer
        Dim objpedidoexames As clnPedidosexames
        ' Opened from the quote screen, each ticked exam goes to the quote open there, with the
        ' exam's first material, through that screen's own add.
        If TypeOf formAtual Is frmOrcamento Then
            ' Only rows that are ticked and have a numeric exam id are sent to the quote. None of
            ' the price, plan, layout or date checks below run for quotes.
            For i = 0 To dgvtbgrupoexamesexames.RowCount - 1
                If dgvtbgrupoexamesexames.Rows(i).Cells("selecionado").Value = True And IsNumeric(dgvtbgrupoexamesexames.Rows(i).Cells("idexame").Value) Then
                    Dim dsmateriais As DataSet = objexames.PesquisarMateriais("tbexames.idexame", "=", CStr(dgvtbgrupoexamesexames.Rows(i).Cells("idexame").Value), "System.Integer")
                    ' The quote screen's labels are filled before its add handler runs, because
                    ' that handler reads the exam and the material from them. These three steps
                    ' must stay in this order.
                    frmOrcamento.lblidexame.Text = dgvtbgrupoexamesexames.Rows(i).Cells("idexame").Value
                    ' An exam with no materials is sent with an empty material label. An exam with
                    ' several materials is sent with the first row returned.
                    frmOrcamento.lblidmaterial.Text = If(dsmateriais.Tables(0).Rows.Count = 0, "", dsmateriais.Tables(0).Rows(0).Item("idmaterial").ToString)
                    frmOrcamento.btnAddtborcamentosexames_Click(sender, e)
                End If
            Next
            ' Closes this form and leaves, so the order branch below never runs for a quote.
            Me.btnSair_Click(sender, e)
            Exit Sub
        End If
        For i = 0 To dgvtbgrupoexamesexames.RowCount - 1
            ' Per-row state is reset here. intidmaterial is not reset, but every path that reaches
            ' a write sets it again first.
            intsubgrupo = 0
            intidpedidoexame = 0
            ' Remembers where this row's messages begin. If the length is unchanged at a later
            ' test, this row raised no problem, even if earlier rows did. For example, if row 1
            ' added two lines, row 2 starts from that length and is still written when it adds
            ' nothing.
            intinicio = strmensagem.Length
            If dgvtbgrupoexamesexames.Rows(i).Cells("selecionado").Value = True And IsNumeric(dgvtbgrupoexamesexames.Rows(i).Cells("idexame").Value) Then
                intsubgrupo = CInt(dgvtbgrupoexamesexames.Rows(i).Cells("idexame").Value)
                ' Buscar loads the exam's fields into objexames and exactly one match is required.
                ' A missing exam only adds a message for this row.
                objexames.Buscar("idexame", intsubgrupo, "", "", False)
                If objexames.NumRegistros = 1 Then
                    ' strdescricao keeps the description of the last exam found, and the final
                    ' message box uses it as the prefix of its text.
                    strdescricao = objexames.descricao
                    ' For a saved order, an exam already on it is reused. Its idpedidoexame and
                    ' material are kept, so the entry is updated rather than added a second time.
                    If IsNumeric(frmPedidos.txtCodigo.Text) Then
                        objpedidoexames = New clnPedidosexames
                        objpedidoexames.BuscarExame(frmPedidos.txtCodigo.Text, intsubgrupo)
                        If objpedidoexames.NumRegistros > 0 Then
                            'se já existe grava ID
                            intidpedidoexame = objpedidoexames.idpedidoexame
                            intidmaterial = objpedidoexames.idmaterial
                        Else
                            'senão faz idpedidoexame=zero e será novo lançamento
                            intidpedidoexame = 0
                        End If
                        objpedidoexames = Nothing
                    End If
                    ' A new entry gets the exam's first registered material. A missing material
                    ' adds a message, which blocks this row's write later.
                    If intidpedidoexame = 0 Then
                        'selecionar subgrupo e descrição do elemento para pegar o material certo
                        intidmaterial = 0
                        Dim ds As DataSet
                        ds = objexames.PesquisarMateriais("tbexames.idexame", "=", CStr(intsubgrupo), "System.Integer")
                        If ds.Tables(0).Rows.Count = 0 Then
                            strmensagem.Append("Não existem materiais cadastrados para este exame").AppendLine()
                        Else
                            intidmaterial = ds.Tables(0).Rows(0).Item("idmaterial")
                        End If

                    End If

                    '...se a pessoa alterou o convenio para Particular, usa o convenio 99988
                    If Not IsNumeric(frmPedidos.lblidconvenio.Text) Then
                        ' This writes into the order screen itself, so the change shows there and
                        ' is used by planoOk and by the price lookups below.
                        frmPedidos.lblidconvenio.Text = "99988"
                    End If
                    'Testa convenio
                    Dim objconvenios1 As New clnConvenios
                    ' The convênio found here supplies the idtabeladeprecos used by the price
                    ' lookup just below.
                    objconvenios1.Buscar("idconvenio", frmPedidos.lblidconvenio.Text)
                    If objconvenios1.NumRegistros = 0 Then
                        strmensagem.Append("Informe um convênio válido").AppendLine()
                    End If
                    Dim objexamepreco As New clnExamepreco
                    'o parametro teria que ser idtabeladeprecos...não tem como buscar pela idtabeladaprecos do pedido pois pode já ter sido alterado...
                    'o certo será buscar pela idtabeladeprecos do convenio que está em labelconvenio
                    objexamepreco.BuscarPreco("idtabeladeprecos", objconvenios1.idtabeladeprecos, intsubgrupo)
                    ' Each price check only appends a message and carries on, so one row can
                    ' collect several messages before the write test.
                    If objexamepreco.NumRegistros = 0 Then
                        strmensagem.Append("Exame sem preço definido!" & vbCr & "Verifique a tabela de Exames e informe uma tabela de preços padrão válida para o convênio selecionado").AppendLine()
                    End If
                    'se for marcado  o campo vigência da tabelaexamepreco
                    If Not objexamepreco.emvigencia Then
                        strmensagem.Append("A tabela de preços para este exame está fora do prazo de vigência." & vbCr & "Verifique a validade da tabela de preços.").AppendLine()
                    End If

                    Dim objconveioexamepreco As New clnConveioexamepreco
                    ' The convênio's own setting for the exam is keyed by idexamepreco, so it
                    ' depends on the price row found just above.
                    objconveioexamepreco.Buscar("idexamepreco", objexamepreco.idexamepreco)
                    If objconveioexamepreco.NumRegistros = 0 Then
                        strmensagem.Append("Não existe um valor cadastrado para esse exame nesse convênio" & vbCr & "Entre no Cadastro do Convênio " & frmPedidos.cboidconvenio.Text & vbCr & "E atualize os parâmetros deste exame para este convênio").AppendLine()
                    End If
                    ' A non-zero naocobre means the convênio does not cover the exam, and it
                    ' blocks the write for this row.
                    If objconveioexamepreco.naocobre <> 0 Then
                        strmensagem.Append("Este exame não é coberto pelo convênio/plano").AppendLine()
                    End If

                    objexamepreco = Nothing
                    objconvenios1 = Nothing
                    objconveioexamepreco = Nothing
                    ' planoOk does more than test. On success it sets lblidconvenioplano on the
                    ' order screen and recalculates the order totals, and it runs once for every
                    ' ticked row that gets this far.
                    If Not planoOk() Then
                        strmensagem.Append("O plano informado não faz parte do convênio selecionado").AppendLine()
                    End If

                    'PEGAR IDLEIAUTEEXAMEAQUI
                    Dim objexameslaudos As New clnExameslaudos
                    Dim intidexameleiaute As Integer = 0
                    ' Layouts are searched for the exam together with the material chosen above,
                    ' which is passed as text. The material must therefore be settled before this
                    ' call.
                    objexameslaudos.PesquisaLeiautesDisponiveis(intsubgrupo, intidmaterial.ToString)
                    If objexameslaudos.NumRegistros = 0 Then
                        strmensagem.Append("Não existem leiautes ativos disponíveiis para o exame com o MATERIAL selecionado" & vbCr & "Solicite ao administrador do sistema que providencie seu cadastramento, se for o caso.").AppendLine()
                    End If
                    ' Idexamelaudo is read even when no layout was found. In that case the row
                    ' already carries a message, so it is not written.
                    intidexameleiaute = objexameslaudos.Idexamelaudo
                    objexameslaudos = Nothing
                    'Calcular Data provável de entrega
                    'Se não for sabado, domingo, vespera de feriado ou dia de feriado
                    Dim datadia As Date
                    datadia = Date.Today
                    Dim objexames1 As New clnExames
                    Dim intdias As Integer = 0
                    Dim intdiadasemana As Integer = Date.Today.DayOfWeek
                    ' The exam is read again into a separate object for its delivery settings. If
                    ' that read fails, the whole click ends here: later rows are skipped, the
                    ' messages gathered so far are not shown and the form stays open.
                    objexames1.Buscar("idexame", intsubgrupo, "", "", False)
                    If objexames1.NumRegistros = 1 Then
                        'Pegar prazo geral de entrega, se tiver
                        If objexames1.tipoprazoentrega = 0 Then
                            ' When tipoprazoentrega is 0, the delivery date comes from
                            ' calculaDataEntrega, given rotina, prazominentrega, today's date and
                            ' the order date text. Any other type starts from today.
                            datadia = calculaDataEntrega(objexames1.rotina, objexames1.prazominentrega, strdata, frmPedidos.dtpdata.Text)
                        Else
                            datadia = Date.Today()
                        End If

                        'Testar ate encontrar el que não é de feriado ou véspera de feriado
                        Dim loopData As Boolean = True
                        ' Any shift repeats the check. A weekend shift happens in the same
                        ' pass: a Saturday with neither weekend day worked moves to Sunday and
                        ' then to Monday. If Sundays are worked, it stops on Sunday.
                        Do While loopData
                            ' Cleared at the start of each pass and set again by any shift. The
                            ' loop therefore ends only on a date that is neither a holiday nor an
                            ' unworked weekend day.
                            loopData = False
                            Dim objferiado As clnFeriados
                            objferiado = New clnFeriados
                            ' A holiday moves the date on one day and skips the weekend tests in
                            ' that pass, so the next day is checked from the top. For example, a
                            ' Friday holiday with no weekend work goes to Saturday. The next pass
                            ' moves it to Sunday and then to Monday, and Monday is checked for a
                            ' holiday once more.
                            objferiado.BuscarFeriado(datadia)
                            If objferiado.NumRegistros > 0 Then
                                loopData = True
                                datadia = datadia.AddDays(1)
                            Else
                                ' DayOfWeek values follow System.DayOfWeek, where Saturday is 6
                                ' and Sunday is 0. vTrabSabados and vTrabDomingos are global
                                ' settings.
                                If datadia.DayOfWeek = 6 Then ' se sabado
                                    If vTrabSabados = False Then
                                        datadia = datadia.AddDays(1)
                                        loopData = True
                                    End If
                                End If
                                If datadia.DayOfWeek = 0 Then ' se domingo
                                    If vTrabDomingos = False Then
                                        datadia = datadia.AddDays(1)
                                        loopData = True
                                    End If
                                End If
                            End If
                            objferiado = Nothing
                        Loop
                    Else
                        MsgBox("O exame selecionado foi excluído", MsgBoxStyle.Critical, Me.Text)
                        Exit Sub
                    End If

                    ' The write happens only when this row added no message. All the checks above
                    ' run first, so every problem in the row is reported together.
                    If strmensagem.Length = intinicio Then
                        'inclui exames
                        'qtd original de cH
                        Dim valorchs As Double = 0
                        Dim valorrealchs As Double = 0
                        Dim valoracobrardochconvenio As Double = 0
                        Dim percentualpago As Double = 0
                        Dim objpedidosexames As New clnPedidosexames
                        Dim objconvenioplanos As New clnConvenioplanos

                        ' The plan's paid percentage comes from the plan id that planoOk has just
                        ' set on the order screen.
                        objconvenioplanos.Buscar("idconvenioplano", frmPedidos.lblidconvenioplano.Text)
                        percentualpago = objconvenioplanos.percentualpagoconvenio

                        ' The three calls differ only in the last argument. Their results become
                        ' the qtdch, valorreal and valoracobrar of the exam entry.
                        valorchs = objpedidosexames.PrecoDoExame(intsubgrupo, frmPedidos.lblidconvenio.Text, frmPedidos.lblidconvenioplano.Text, 3)
                        valorrealchs = objpedidosexames.PrecoDoExame(intsubgrupo, frmPedidos.lblidconvenio.Text, frmPedidos.lblidconvenioplano.Text, 2)
                        valoracobrardochconvenio = objpedidosexames.PrecoDoExame(intsubgrupo, frmPedidos.lblidconvenio.Text, frmPedidos.lblidconvenioplano.Text, 1)

                        Dim valortotalCliente As Double
                        ' The client's share is the part the plan does not pay. For example,
                        ' valoracobrar 200 with percentualpagoconvenio 80 gives 200 - 160 = 40 for
                        ' the client.
                        valortotalCliente = valoracobrardochconvenio - (valoracobrardochconvenio * percentualpago / 100)

                        'Preenche e grava dados complementares do pedido
                        objpedidosexames.idpedido = CInt(frmPedidos.txtCodigo.Text)
                        objpedidosexames.horariocoleta = strhora
                        objpedidosexames.datacoleta = strdata
                        objpedidosexames.materialpendente = 0
                        ' This is the date left by the holiday and weekend loop above.
                        objpedidosexames.dataprevistaentreda = datadia
                        objpedidosexames.percentualpagoconvenio = percentualpago
                        objpedidosexames.qtdch = valorchs 'Pego do cadastro do exame
                        objpedidosexames.valorreal = valorrealchs 'Pego do cadastro do exame
                        objpedidosexames.valoracobrar = valoracobrardochconvenio
                        objpedidosexames.valoradicionalacobrar = 0
                        objpedidosexames.idpostodecoleta = frmPedidos.lblidpostodecoleta.Text
                        objpedidosexames.valoracobrarcliente = valortotalCliente 'Idem valoracobrar - (valoracobrar * (percentualpago / 100))
                        If IsNumeric(intsubgrupo) Then
                            objpedidosexames.idexame = intsubgrupo
                        End If
                        If IsNumeric(intidmaterial) Then
                            objpedidosexames.idmaterial = intidmaterial
                        End If
                        Dim objpexameslaudos As clnPedidosexameslaudos
                        Try
                            objpexameslaudos = New clnPedidosexameslaudos
                            ' The layout id is set before the branch, so both the existing entry
                            ' and the new one link to the same layout.
                            objpexameslaudos.Idexamelaudo = intidexameleiaute 'IdEXAMELAUDO ACIMA
                            If Not intidpedidoexame = 0 Then
                                'Lançamento existente completa
                                objpexameslaudos.idpedidoexame = intidpedidoexame
                                ' Looks for a link row that has this exam entry and this layout.
                                ' If none is found, the layout is added to the existing entry.
                                objpexameslaudos.Buscar2("idpedidoexame", intidpedidoexame, "Idexamelaudo", intidexameleiaute)
                                If objpexameslaudos.NumRegistros = 0 Then
                                    'Completa EXAMESLAUDOS,quando Entrada multipla 
                                    objpexameslaudos.GravarBasico()
                                Else
                                    ' A year after 1900 counts as a real delivery or release date.
                                    ' Either one appends a message, which stops the update of this
                                    ' entry below.
                                    If Not IsDBNull(objpexameslaudos.dataentrega) Then
                                        If objpexameslaudos.dataentrega.Year > 1900 Then
                                            strmensagem.Append("Este exame já foi entregue em " & objpexameslaudos.dataentrega & " e não deve ser alterado").AppendLine
                                        End If
                                    End If
                                    If Not IsDBNull(objpexameslaudos.dataliberacao) Then
                                        If objpexameslaudos.dataliberacao.Year > 1900 Then
                                            strmensagem.Append("Este exame já foi liberado pelo Responsável Técnico  em " & objpexameslaudos.dataliberacao & " e não deve ser alterado").AppendLine
                                        End If
                                    End If
                                End If
                                objpedidosexames.idpedidoexame = intidpedidoexame
                                If IsNumeric(frmPedidos.lblidfuncionariocoleta.Text) Then
                                    objpedidosexames.idfuncionariocoleta = CInt(frmPedidos.lblidfuncionariocoleta.Text)
                                End If
                                ' Updates only when no message was added for this row, including
                                ' the delivery and release checks just above.
                                If strmensagem.Length = intinicio Then
                                    objpedidosexames.EditarBasico()
                                End If
                            Else
                                'Neste caso NÃO EXISTE NO PEDIDO   
                                If strmensagem.Length = intinicio Then
                                    ' Only new entries set enviaremail, and they set it to 1.
                                    objpedidosexames.enviaremail = 1
                                    objpedidosexames.Gravar()
                                    ' The link row takes BuscarCod (the last id) as the id of the exam
                                    ' just written by Gravar, so nothing may be inserted between
                                    ' these two calls.
                                    objpexameslaudos.idpedidoexame = objpedidosexames.BuscarCod
                                    'Grava  EXAMESLAUDOS,quando Entrada multipla 
                                    objpexameslaudos.GravarBasico()
                                End If
                            End If
                            ' After each row that reaches this point, the order's latest delivery
                            ' date is read back and saved on the order, along with the time from
                            ' mskhorarioentrega. This runs even when the row's write was skipped,
                            ' and a failure here becomes a message for this row.
                            frmPedidos.dtpdataprevistaentreda.Text = objpedidosexames.BuscarUltimaDataEntrega("idpedido", frmPedidos.txtCodigo.Text)
                            Dim objpedidos As New clnPedidos
                            objpedidos.previstaentrega = CDate(frmPedidos.dtpdataprevistaentreda.Text)
                            objpedidos.horarioentrega = frmPedidos.mskhorarioentrega.Text
                            objpedidos.AtualizarDataEntrega(frmPedidos.txtCodigo.Text)
                        Catch ex As Exception
                            ' Any exception in the write or the date update becomes a message for
                            ' this row only, so later rows are still processed.
                            strmensagem.Append("Ocorreu o erro: " & ex.Message).AppendLine
                        End Try

                    End If
                Else
                    ' Reached when the grid's exam id has no record. This row is skipped and later
                    ' rows carry on.
                    strmensagem.Append("Exame não cadastrado!!!!").AppendLine()
                End If
            End If
        Next
        ' A single box lists the messages of all rows. It is prefixed with the description of the
        ' last exam found, which is not necessarily the exam each message is about.
        If Not strmensagem.ToString = "" Then
            MsgBox(strdescricao & ": " & vbCr & strmensagem.ToString, MsgBoxStyle.Exclamation, Me.Text)
        End If
        ' The form closes whether or not any row failed, so rows that were reported must be picked
        ' again to retry them.
        Me.btnSair_Click(sender, e)

    End Sub
    ''' <summary>
    ''' Returns True when the exam applies to both sexes (2), or when it matches the patient's sex
    ''' text on the order screen: 0 with "Masculino", 1 with "Feminino". And binds tighter than Or
    ''' in VB, so each value is paired with its own text.
    ''' </summary>
    Private Function checaSexoExame(psexoaqueseaplica As Integer) As Boolean
        Dim sexook As Boolean = psexoaqueseaplica = 0 And frmPedidos.lblSexo.Text = "Masculino" Or psexoaqueseaplica = 1 And frmPedidos.lblSexo.Text = "Feminino" Or psexoaqueseaplica = 2
        If sexook = False Then
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Succeeds only when the order screen has a numeric convênio id and BuscarPlano finds exactly
    ''' one plan with the combo's text in that convênio.
    ''' </summary>
    Private Function planoOk() As Boolean
        Dim result As Boolean = False
        If Not IsNumeric(frmPedidos.lblidconvenio.Text) Then Return result

        Dim objplano As New clnConvenioplanos
        objplano.BuscarPlano(frmPedidos.cboidconvenioplano.Text, frmPedidos.lblidconvenio.Text)
        If objplano.NumRegistros = 1 And IsNumeric(frmPedidos.lblidconvenio.Text) Then
            ' On success the plan id is written to the order screen and the totals are recomputed.
            ' A saved order uses calculaValores. Otherwise atualizaValores runs, which calls
            ' planoOk again for every row it prices.
            frmPedidos.lblidconvenioplano.Text = objplano.idconvenioplano
            result = True
            If IsNumeric(frmPedidos.txtCodigo.Text) Then
                calculaValores()
            Else
                'limpa informações do grid
                Me.atualizaValores()
            End If
        End If
        objplano = Nothing
        Return result
    End Function


    ''' <summary>
    ''' Reprices every exam on the order from the convênio's current price table and saves each
    ''' exam's values. It then totals the order, splits additions and discounts between client and
    ''' convênio, saves the totals for a saved order and shows them on the order screen. Returns the
    ''' last problem found, or an empty string; a later problem replaces an earlier one.
    ''' </summary>
    Private Function atualizaValores() As String
        Dim resposta As String = ""
        ' Without numeric convênio and plan ids, nothing changes and an empty string is returned.
        If Not IsNumeric(frmPedidos.lblidconvenio.Text) Or Not IsNumeric(frmPedidos.lblidconvenioplano.Text) Then Return ""
        'Atualiza valores dos exames e do pedido de todos os exames...chamar rotina que chama quando coloca ou troca CONVENIO
        Dim i As Integer
        Dim valorChs As Double
        Dim chsAPagar As Double
        Dim valorChsCobrar As Double
        Dim percentualPago As Double
        Dim totalChs As Double = 0
        Dim totalReal As Double = 0
        Dim totalAdicional As Double = 0
        Dim totalClienteAdicional As Double = 0
        Dim totalConvenioAdicional As Double = 0
        Dim totalDesconto As Double = 0
        Dim totalClienteDesconto As Double = 0
        Dim totalConvenioDesconto As Double = 0
        Dim totalConvenio As Double = 0
        Dim totalCliente As Double = 0
        Dim valorCobrarCliente As Double = 0
        Dim valorPago As Double = 0
        Dim valorAdiantado As Double = 0

        Dim ds As New DataSet
        Dim objdados As New clsDados
        Dim strsql As New System.Text.StringBuilder
        Dim cln As New clnPedidos
        If IsNumeric(frmPedidos.txtCodigo.Text) Then
            ds = cln.PesquisarGridExames("tbpedidosexames.idpedido", "=", frmPedidos.txtCodigo.Text, "System.Integer")
        Else
            'se for novo não busca nada
            ds = cln.PesquisarGridExames("tbpedidosexames.idpedido", "=", "99999990", "System.Integer")
        End If
        ' The exam count shown is the number of rows the grid query returns.
        frmPedidos.mskqtdexames.Text = ds.Tables(0).Rows.Count
        ' The advance, addition and discount are taken from the screen fields as entered. A
        ' non-numeric field counts as 0.
        If IsNumeric(frmPedidos.mskadiantamento.Text) Then valorAdiantado = CDbl(frmPedidos.mskadiantamento.Text)
        If IsNumeric(frmPedidos.msktotaladicional.Text) Then totalAdicional = CDbl(frmPedidos.msktotaladicional.Text)

        If IsNumeric(frmPedidos.msktotaldesconto.Text) Then totalDesconto = CDbl(frmPedidos.msktotaldesconto.Text)
        For i = 0 To ds.Tables(0).Rows.Count - 1
            valorChs = 0
            chsAPagar = 0
            valorChsCobrar = 0
            ' Each row starts at 100 percent paid by the plan. A row whose plan lookup fails keeps
            ' that value, so its client share becomes 0.
            percentualPago = 100
            valorPago = 0
            Dim objconvenios1 As New clnConvenios
            objconvenios1.Buscar("idconvenio", frmPedidos.lblidconvenio.Text)
            If objconvenios1.NumRegistros = 0 Then
                resposta = "Informe um convênio válido"
            End If

            Dim objexamepreco As New clnExamepreco
            ' The price row is looked up through the convênio's price table, not the table stored
            ' on the order, so changing the convênio reprices every exam.
            objexamepreco.BuscarPreco("idtabeladeprecos", objconvenios1.idtabeladeprecos, ds.Tables(0).Rows(i).Item("idexame"))
            If objexamepreco.NumRegistros = 1 Then
                Dim objconveioexamepreco As New clnConveioexamepreco
                objconveioexamepreco.Buscar("idexamepreco", objexamepreco.idexamepreco)
                If objconveioexamepreco.NumRegistros = 1 Then
                    ' When the exam is not covered, or no convênio setting exists for it, both
                    ' values stay 0 and the exam adds nothing to the totals.
                    If objconveioexamepreco.naocobre = 0 Then
                        valorChs = objexamepreco.valorreal
                        chsAPagar = objexamepreco.qtdch
                    End If
                Else
                    'Se não achar o exame 
                    Dim objexame As New clnExames
                    objexame.Buscar("idexame", ds.Tables(0).Rows(i).Item("idexame"), "", "", False)
                    If objexame.NumRegistros = 1 Then
                        resposta = "O exame " & objexame.descricao.ToString.Trim & " não consta na tabela de preços para este plano"
                    Else
                        resposta = "ERRO! O exame código " & ds.Tables(0).Rows(i).Item("idexame") & " não consta mais na tabela de exames"
                    End If
                End If

                If planoOk() Then
                    ' Calcule os totais considerado o convenio pelo qual o pedido vai ser acertado
                    'percentual_paga_convenio é o percentual que o plano do pedido paga. Este desconto será aplicado 
                    'somente ao valor total acertado do pedidoexames.
                    Dim objconvenioplano As New clnConvenioplanos
                    objconvenioplano.Buscar("idconvenioplano", frmPedidos.lblidconvenioplano.Text)
                    If objconvenioplano.NumRegistros = 1 Then
                        percentualPago = objconvenioplano.percentualpagoconvenio
                    End If
                End If
            End If
            'esta BASE é o valor a ser pago pelo convenio e/ou cliente totalmente e aí aplica-se o percentual pago pelo convenio
            If objconvenios1.tipovalor = 0 Then
                valorPago = valorChs
            Else
                valorPago = chsAPagar * CDbl(objconvenios1.valordoch)
            End If
            ' The client pays the part the plan does not cover. With a base of 40 at 80 percent,
            ' the client pays 40 - 32 = 8.
            valorCobrarCliente = valorPago - (valorPago * percentualPago / 100)
            totalChs = totalChs + chsAPagar
            totalReal = totalReal + valorChs
            valorChsCobrar = valorPago
            totalCliente = totalCliente + (valorPago - (valorPago * percentualPago / 100))
            ' This reduces to base times percentage over 100, the plan's part: 32 in the example
            ' above. Client plus convênio therefore always equals the base.
            totalConvenio = totalConvenio + (valorPago - (valorPago - (valorPago * percentualPago / 100)))
            Dim objpedidosexames As New clnPedidosexames
            Try
                objpedidosexames.idpedidoexame = ds.Tables(0).Rows(i).Item("idpedidoexame")
                objpedidosexames.valoracobrar = valorChsCobrar
                objpedidosexames.valoradicionalacobrar = 0
                objpedidosexames.valorreal = valorChs 'Qtd de Chs *R$ do ch do convenio
                objpedidosexames.qtdch = chsAPagar ' Pego do cadastro do convenio qtd de Chs para o exame caso esteja coberto
                objpedidosexames.percentualpagoconvenio = percentualPago
                ' valorpago is copied back from the row unchanged, so EditarValores keeps it.
                objpedidosexames.valorpago = ds.Tables(0).Rows(i).Item("valorpago") 'NÃO USO PARA CALCULO
                objpedidosexames.valoracobrarcliente = valorCobrarCliente
                ' Each exam is saved on its own. A failing row records a message and the loop
                ' moves on to the next row.
                objpedidosexames.EditarValores()
            Catch ex As Exception
                resposta = "Erro atualizando valores dos exames: " & vbCr & ex.Message
            End Try
        Next
        ' Additions and discounts are split using percentualPago as the last row left it; with no
        ' rows it stays 0 and the client takes all. For example, an addition of 10 at 80 percent
        ' gives 2 to the client and 8 to the convênio.
        totalClienteAdicional = totalAdicional - (totalAdicional * percentualPago / 100)
        totalConvenioAdicional = totalAdicional - totalClienteAdicional

        totalClienteDesconto = totalDesconto - (totalDesconto * percentualPago / 100)
        totalConvenioDesconto = totalDesconto - totalClienteDesconto

        ' The convênio and client totals include their share of the addition and are reduced by
        ' their share of the discount.
        totalConvenio = totalConvenio + totalConvenioAdicional - totalConvenioDesconto
        totalCliente = totalCliente + totalClienteAdicional - totalClienteDesconto


        ' Totals are saved only for an order with a numeric code. The screen fields below are
        ' filled in either case.
        If IsNumeric(frmPedidos.txtCodigo.Text) Then
            Try
                cln.idpedido = frmPedidos.txtCodigo.Text
                cln.qtdexames = frmPedidos.mskqtdexames.Text
                cln.totalchs = totalChs
                cln.totalcliente = totalCliente
                cln.totalconvenio = totalConvenio
                cln.totaldesconto = totalDesconto
                cln.totalreal = totalReal
                cln.totaladicional = totalAdicional
                cln.totaladiantamento = valorAdiantado
                cln.totaladicionalclie = totalClienteAdicional
                cln.totaladicionalconv = totalConvenioAdicional
                cln.totaldescontoclie = totalClienteDesconto
                cln.totaldescontoconv = totalConvenioDesconto
                'Atenção pode dar conflito como o AtribBusca action_enter que atualiza estas informações na telaquando acontencem alterações
                'porque não só em calculaValores
                cln.EditarValores()
            Catch ex As Exception
                resposta = "Erro atualizando valores totais do pedido: " & vbCr & ex.Message
            End Try

        End If

        ' Values go back as text with two decimals. The next recalculation reads the addition,
        ' discount and advance back from these same fields.
        frmPedidos.msktotalchs.Text = FormatNumber(totalChs, 2)
        frmPedidos.msktotalreal.Text = FormatNumber(totalReal, 2)
        frmPedidos.msktotaladicional.Text = FormatNumber(totalAdicional, 2)
        frmPedidos.msktotaldesconto.Text = FormatNumber(totalDesconto, 2)
        frmPedidos.msktotalconvenio.Text = FormatNumber(totalConvenio, 2)
        frmPedidos.msktotalcliente.Text = FormatNumber(totalCliente, 2)
        frmPedidos.mskadiantamento.Text = FormatNumber(valorAdiantado, 2)
        frmPedidos.msktotaladicionalclie.Text = FormatNumber(totalClienteAdicional, 2)
        frmPedidos.msktotaladicionalconv.Text = FormatNumber(totalConvenioAdicional, 2)
        frmPedidos.msktotaldescontoclie.Text = FormatNumber(totalClienteDesconto, 2)
        frmPedidos.msktotaldescontoconv.Text = FormatNumber(totalConvenioDesconto, 2)
        Return resposta
    End Function
    ''' <summary>
    ''' Recomputes the order totals from the values already saved on each exam row. Nothing is
    ''' repriced or saved; only the order screen fields change.
    ''' </summary>
    Private Function calculaValores() As String
        Dim resposta As String = ""
        If Not IsNumeric(frmPedidos.lblidconvenio.Text) Or Not IsNumeric(frmPedidos.lblidconvenioplano.Text) Then Return ""
        'Atualiza valores dos exames e do pedido de todos os exames...chamar rotina que chama quando coloca ou troca CONVENIO
        Dim i As Integer
        Dim valorChs As Decimal
        Dim chsAPagar As Decimal
        Dim valorChsCobrar As Decimal
        Dim percentualPago As Decimal
        Dim totalChs As New Decimal(0)
        Dim totalReal As New Decimal(0)
        Dim totalAdicional As New Decimal(0)
        Dim totalClienteAdicional As Double = 0
        Dim totalConvenioAdicional As Double = 0
        Dim totalDesconto As Double = 0
        Dim totalClienteDesconto As Double = 0
        Dim totalConvenioDesconto As Double = 0
        Dim totalConvenio As New Decimal(0)
        Dim totalCliente As New Decimal(0)
        Dim valorPago As New Decimal(0)
        Dim valorAdiantado As New Decimal(0)
        ' The advance field is first set from this order's cash movements and then read back
        ' below, so any value typed there is replaced.
        frmPedidos.mskadiantamento.Text = FormatNumber(lancadoCaixa(), 2)
        Dim ds As New DataSet
        Dim objdados As New clsDados
        Dim strsql As New System.Text.StringBuilder
        Dim cln As New clnPedidos
        If IsNumeric(frmPedidos.txtCodigo.Text) Then
            ds = cln.PesquisarGridExames("tbpedidosexames.idpedido", "=", frmPedidos.txtCodigo.Text, "System.Integer")
        Else
            'se for novo não busca nada
            ds = cln.PesquisarGridExames("tbpedidosexames.idpedido", "=", "99999990", "System.Integer")
        End If
        frmPedidos.mskqtdexames.Text = ds.Tables(0).Rows.Count
        If IsNumeric(frmPedidos.mskadiantamento.Text) Then valorAdiantado = CDbl(frmPedidos.mskadiantamento.Text)
        If IsNumeric(frmPedidos.msktotaladicional.Text) Then totalAdicional = CDbl(frmPedidos.msktotaladicional.Text)
        If IsNumeric(frmPedidos.msktotaldesconto.Text) Then totalDesconto = CDbl(frmPedidos.msktotaldesconto.Text)
        For i = 0 To ds.Tables(0).Rows.Count - 1
            ' Each row's saved real value, CH, charge and plan percentage are used as they stand.
            ' They were set when the exam was written or last repriced.
            valorChs = CDec(ds.Tables(0).Rows(i).Item("valorReal"))
            chsAPagar = CDec(ds.Tables(0).Rows(i).Item("qtdCh"))
            valorChsCobrar = CDec(ds.Tables(0).Rows(i).Item("valoracobrar"))
            percentualPago = CDec(ds.Tables(0).Rows(i).Item("percentualpagoconvenio"))
            'esta BASE é o valor a ser pago pelo convenio e/ou cliente totalmente e aí aplica-se o percentual pago pelo convenio
            valorPago = valorChsCobrar
            totalChs = totalChs + chsAPagar
            totalReal = totalReal + valorChs
            valorChsCobrar = valorPago
            totalCliente = totalCliente + (valorPago - (valorPago * percentualPago / 100))
            totalConvenio = totalConvenio + (valorPago - (valorPago - (valorPago * percentualPago / 100)))

            'Via AtribBusca Enter esta sub não é chamada, mas sim, atualiza valores()
        Next
        'Na edição em tela não muda nada aqui
        totalClienteAdicional = totalAdicional - (totalAdicional * percentualPago / 100)
        totalConvenioAdicional = totalAdicional - totalClienteAdicional

        totalClienteDesconto = totalDesconto - (totalDesconto * percentualPago / 100)
        totalConvenioDesconto = totalDesconto - totalClienteDesconto

        totalCliente = totalCliente + totalClienteAdicional - totalClienteDesconto
        totalConvenio = totalConvenio + totalConvenioAdicional - totalConvenioDesconto


        frmPedidos.msktotalchs.Text = FormatNumber(totalChs, 2)
        frmPedidos.msktotalreal.Text = FormatNumber(totalReal, 2)
        frmPedidos.msktotaladicional.Text = FormatNumber(totalAdicional, 2)
        frmPedidos.msktotaldesconto.Text = FormatNumber(totalDesconto, 2)
        frmPedidos.msktotalconvenio.Text = FormatNumber(totalConvenio, 2)
        frmPedidos.msktotalcliente.Text = FormatNumber(totalCliente, 2)
        frmPedidos.mskadiantamento.Text = FormatNumber(valorAdiantado, 2)
        frmPedidos.msktotaladicionalclie.Text = FormatNumber(totalClienteAdicional, 2)
        frmPedidos.msktotaladicionalconv.Text = FormatNumber(totalConvenioAdicional, 2)
        frmPedidos.msktotaldescontoclie.Text = FormatNumber(totalClienteDesconto, 2)
        frmPedidos.msktotaldescontoconv.Text = FormatNumber(totalConvenioDesconto, 2)
        Return resposta
    End Function

    ''' <summary>
    ''' Returns the total already paid for the order, as reported by clnCaixamovimento.TotalPago for
    ''' the order code on screen.
    ''' </summary>
    Private Function lancadoCaixa() As Double
        Dim vjadiantado As Double = 0
        Dim crec As New clnCaixamovimento
        vjadiantado = crec.TotalPago(frmPedidos.txtCodigo.Text)
        crec = Nothing
        Return vjadiantado
    End Function

End Class
