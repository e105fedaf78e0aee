' Checks which marked exam rows in the grid Dgv2 may go through an action (Entrega, Impressão,
' Internet, Email, Liberação, Digitação), opens the delivery and internet-sending dialogs, and
' lets a typed exam id jump straight to typing that exam's result. criticaSelecao is the gate that
' btnEntregar_Click and btnInternet_Click run before showing their dialogs. It writes 1 or 0 back
' into each marked row's "selecao" cell and calls MarcarSelecao for that row. It also sets the
' shared flag vConsiderarNaoLiberados, which btnInternet_Click passes on to frmImpLaudos.
' txtIdExame's LostFocus queues editarExame through BeginInvoke, and both button handlers reload
' the grid with carregaGridExames near their end.
Partial Public Class frmResultados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This field and vdadosatuais are only read in this file, as the before/after arguments of
    ''' every gravaLog call.
    ''' </summary>
    Dim vdadosoriginais As Array
    Dim vdadosatuais As Array

    ''' <summary>
    ''' Starts by resetting vConsiderarNaoLiberados, so an override confirmed in an earlier call
    ''' never carries over; it becomes True only when the user confirms an unreleased exam for an
    ''' outbound action. If the user may not move records of this collection site, the method exits
    ''' before any row is touched.
    ''' </summary>
    Private Sub criticaSelecao(pAcao As String)
        vConsiderarNaoLiberados = False
        If Not PodeMovimentarPosto(lblidpostodecoleta.Text) Then
            MsgBox("Você não tem permissão para atualizar registros desse Posto/Local de Coleta", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' One clnPedidosexameslaudos object is reused for every row. selecionado is reset to 1 at
        ' each marked row, and any failing check sets it to 0. The checks do not stop early, so a
        ' row that already failed still runs the later checks and can raise several messages.
        Dim len As New clnPedidosexameslaudos
        For i As Integer = 0 To Dgv2.RowCount - 1
            ' Only marked rows are examined; unmarked rows keep their cell value and are not
            ' passed to MarcarSelecao.
            If CBool(Dgv2.Rows(i).Cells("selecao").Value) Then
                len.selecionado = 1
                ' When the patient owes the guide, a user with the "frmResultados" extra
                ' permission may confirm, and the override is logged with type 5. Anyone else gets
                ' a message and the row is dropped.
                If Dgv2.Rows(i).Cells("deveguia").Value Then
                    If PodeOutro("frmResultados") Then
                        If MsgBox("Paciente está devendo a guia para o exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & vbCr & "Confirma a " & pAcao & " deste exame mesmo assim?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> vbYes Then
                            len.selecionado = 0
                        Else
                            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 5, pAcao & " de exame mesmo com pendência de guia. Pedido: " & txtCodigo.Text & " Exame: " & Dgv2.Rows(i).Cells("exame").Value, txtCodigo.Text, vdadosoriginais, vdadosatuais, "tbpedidosexameslaudos", varCodUsuario)
                        End If
                    Else
                        MsgBox("Paciente está devendo a guia. Você não tem alçada para " & pAcao & " do exame.", MsgBoxStyle.Information, Me.Text)
                        len.selecionado = 0
                    End If
                End If
                ' A delivery date with a year after 1900 means the exam was already delivered; a
                ' year of 1900 or earlier counts as empty. For example, 01/01/1900 gives Year
                ' 1900, which is not > 1900, so the row is treated as undelivered. A value that is
                ' not a date skips this check entirely.
                If pAcao = "Entrega" Then
                    If IsDate(Dgv2.Rows(i).Cells("dataentrega").Value) Then
                        If Year(Dgv2.Rows(i).Cells("dataentrega").Value) > 1900 Then
                            If PodeOutro("frmResultados") Then
                                If MsgBox("O exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " já foi entregue anteriormente" & vbCr & "Entregar novamente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> vbYes Then
                                    len.selecionado = 0
                                Else
                                    gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 5, "Entrega de exame já entregue anteriormente. Pedido: " & txtCodigo.Text & " Exame: " & Dgv2.Rows(i).Cells("exame").Value, txtCodigo.Text, vdadosoriginais, vdadosatuais, "tbpedidosexameslaudos", varCodUsuario)
                                End If
                            Else
                                MsgBox("O exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " já foi entregue anteriormente. Você não tem alçada para entrega do exame.", MsgBoxStyle.Information, Me.Text)
                                len.selecionado = 0
                            End If
                        End If
                    Else
                        'dataentrega não é data. Não trata
                    End If
                End If
                ' Unlike dataentrega, a missing or non-date dataimpressao blocks delivery here,
                ' just like a year at or before 1900.
                If pAcao = "Entrega" Then
                    If IsDate(Dgv2.Rows(i).Cells("dataimpressao").Value) Then
                        If Year(Dgv2.Rows(i).Cells("dataimpressao").Value) <= 1900 Then
                            MsgBox("O exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " não foi impresso", MsgBoxStyle.Information, Me.Text)
                            len.selecionado = 0
                        End If
                    Else
                        MsgBox("O exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " não foi impresso", MsgBoxStyle.Information, Me.Text)
                        len.selecionado = 0
                    End If
                End If
                ' Read once per row; it decides whether an unreleased exam can be forced through
                ' with a Yes/No prompt instead of being dropped.
                Dim w_podeoutro As Boolean = False
                w_podeoutro = PodeOutro("LIBERACAO")
                ' In normal mode, a dataliberacao that is missing or has a year of 1900 or earlier
                ' counts as unreleased for all four outbound actions. Both of those cases follow
                ' the same permission and prompt path.
                If pAcao = "Entrega" Or pAcao = "Impressão" Or pAcao = "Internet" Or pAcao = "Email" Then
                    If Not vModoSimplificado Then
                        If IsDate(Dgv2.Rows(i).Cells("dataliberacao").Value) Then
                            If Year(Dgv2.Rows(i).Cells("dataliberacao").Value) <= 1900 Then
                                If Not w_podeoutro Then
                                    MsgBox("O exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " não foi liberado", MsgBoxStyle.Information, Me.Text)
                                    len.selecionado = 0
                                Else
                                    If MsgBox("O exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " não foi liberado. " & vbCr & "Enviar mesmo assim?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> vbYes Then
                                        len.selecionado = 0
                                    Else
                                        vConsiderarNaoLiberados = True
                                    End If
                                End If
                            End If
                        Else
                            If Not w_podeoutro Then
                                MsgBox("O exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " não foi liberado", MsgBoxStyle.Information, Me.Text)
                                len.selecionado = 0
                            Else
                                If MsgBox("O exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " não foi liberado. " & vbCr & "Enviar mesmo assim?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> vbYes Then
                                    len.selecionado = 0
                                Else
                                    vConsiderarNaoLiberados = True
                                End If
                            End If
                        End If
                    Else
                        ' In simplified mode, only Email and Internet are checked, and only a
                        ' non-date dataliberacao counts as unreleased. A date in 1900 or earlier
                        ' passes here, and Entrega and Impressão skip the release check
                        ' altogether.
                        If pAcao = "Email" Or pAcao = "Internet" Then
                            If Not IsDate(Dgv2.Rows(i).Cells("dataliberacao").Value) Then
                                If Not w_podeoutro Then
                                    MsgBox("O exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " não foi liberado/assinado eletronicamente", MsgBoxStyle.Information, Me.Text)
                                    len.selecionado = 0
                                Else
                                    If MsgBox("O exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " não foi liberado/assinado eletronicamente" & vbCr & "Enviar mesmo assim?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) <> vbYes Then
                                        len.selecionado = 0
                                    Else
                                        vConsiderarNaoLiberados = True
                                    End If
                                End If
                            End If
                            ' The per-exam e-mail flag is consulted only in this simplified-mode
                            ' branch; in normal mode it is not checked for Email.
                            If Not Dgv2.Rows(i).Cells("enviaremail").Value And pAcao = "Email" Then
                                MsgBox("O exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " não aceita envio por e-mail", MsgBoxStyle.Information, Me.Text)
                                len.selecionado = 0
                            End If
                        End If
                    End If
                End If
                ' Typing must be done before delivery, printing or release, and there is no
                ' override. Internet and Email are not in this list.
                If pAcao = "Entrega" Or pAcao = "Impressão" Or pAcao = "Liberação" Then
                    If IsDate(Dgv2.Rows(i).Cells("datadigitacao").Value) Then
                        If Year(Dgv2.Rows(i).Cells("datadigitacao").Value) <= 1900 Then
                            MsgBox("O exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " ainda não foi digitado", MsgBoxStyle.Information, Me.Text)
                            len.selecionado = 0
                        End If
                    Else
                        MsgBox("O exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " ainda não foi digitado", MsgBoxStyle.Information, Me.Text)
                        len.selecionado = 0
                    End If
                End If
                ' Collection is required for the widest set of actions, including Digitação, again
                ' with no override.
                If pAcao = "Entrega" Or pAcao = "Impressão" Or pAcao = "Liberação" Or pAcao = "Digitação" Then
                    If IsDate(Dgv2.Rows(i).Cells("coleta").Value) Then
                        If Year(Dgv2.Rows(i).Cells("coleta").Value) <= 1900 Then
                            MsgBox("O material para o exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " ainda não foi coletado", MsgBoxStyle.Information, Me.Text)
                            len.selecionado = 0
                        End If
                    Else
                        MsgBox("O material para o exame " & Dgv2.Rows(i).Cells("exame").Value.ToString.Trim & " ainda não foi coletado", MsgBoxStyle.Information, Me.Text)
                        len.selecionado = 0
                    End If
                End If
                ' Writing the outcome back to the grid leaves only the rows that passed marked;
                ' MarcarSelecao then receives the row's idpedidoexamelaudo while selecionado still
                ' holds that row's result.
                Dgv2.Rows(i).Cells("selecao").Value = len.selecionado
                len.MarcarSelecao("idpedidoexamelaudo", Dgv2.Rows(i).Cells("idpedidoexamelaudo").Value)
            End If
        Next
        len = Nothing
    End Sub

    ''' <summary>
    ''' Runs criticaSelecao("Entrega") before checking that txtCodigo holds a numeric order id. Rows
    ''' can therefore be unmarked even when the dialog is never opened.
    ''' </summary>
    Private Sub btnEntregar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEntregar.Click
        If Not PodeMovimentarPosto(lblidpostodecoleta.Text) Then
            MsgBox("Você não tem permissão para atualizar registros desse Posto/Local de Coleta", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        criticaSelecao("Entrega")
        If Not IsNumeric(txtCodigo.Text) Then
            Exit Sub
        End If
        ' frmEntregar is filled with the client name, order id and client id and shown modally.
        ' The log entry is written after it closes, whatever the user did inside it.
        If PodeAcessar("frmEntregar") Then
            frmEntregar.Owner = Me
            frmEntregar.lblcliente.Text = Me.lblcliente.Text
            frmEntregar.lblidpedido.Text = txtCodigo.Text
            frmEntregar.lblidcliente.Text = Me.lblidcliente.Text
            frmEntregar.ShowDialog()
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 5, "Entrega de Resultado de Exame. Pedido: " & txtCodigo.Text, txtCodigo.Text, vdadosoriginais, vdadosatuais, "tbpedidosexameslaudos", varCodUsuario)
        Else
            MsgBox("Desculpe, Você não tem acesso a essa opção", MsgBoxStyle.Exclamation, Me.Text)
        End If
        ' Also runs when access to frmEntregar was denied, so the grid always reflects the current
        ' database state.
        carregaGridExames()
    End Sub

    Private Sub txtIdExame_KeyUp(sender As Object, e As KeyEventArgs) Handles txtIdExame.KeyUp
        ' 48–57 are the top-row digit keys, 96–105 the numeric keypad digits, and 8 is Backspace.
        ' For any other key, every non-digit character is removed from the text.
        If (e.KeyValue < 48 Or e.KeyValue > 57) And (e.KeyValue < 96 Or e.KeyValue > 105) And e.KeyValue <> 8 Then
            ' Replacing Text moves the caret, so it is put back at the end. For example, typing
            ' "12a" sends KeyValue 65, and the text becomes "12" with the caret at position 2.
            txtIdExame.Text = System.Text.RegularExpressions.Regex.Replace(txtIdExame.Text, "[^0-9]", "")
            txtIdExame.SelectionStart = Len(txtIdExame.Text)
        End If
    End Sub

    ''' <summary>
    ''' Compares each row's idexame as text with the typed value, so "012" does not match 12. The
    ''' loop has no Exit For, so every matching row is shown and sent to typing in turn. Exceptions
    ''' from btDigitar_Click are shown as messages, and the loop goes on.
    ''' </summary>
    Private Sub editarExame(psender As Object, pe As EventArgs)
        Dim vachou As Boolean = False
        ' Empty or non-numeric text does nothing and shows no message.
        If IsNumeric(txtIdExame.Text) Then
            For Each linha As DataGridViewRow In Dgv2.Rows
                If Dgv2.Rows(linha.Index).Cells("idexame").Value.ToString = txtIdExame.Text Then
                    vachou = True
                    mostraItem(Dgv2.Rows(linha.Index).Index)
                    Try
                        ' When typing is enabled, it proceeds unless vAbortarDigitacao is set.
                        ' When disabled, simplified mode still forces typing; otherwise the user
                        ' is warned, the box is cleared and the search stops.
                        If btDigitar.Enabled Then
                            If Not vAbortarDigitacao Then
                                btDigitar_Click(psender, pe)
                            End If
                        Else
                            If vModoSimplificado Then
                                btDigitar_Click(psender, pe)
                            Else
                                MsgBox("Este exame não está apto para digitação. Verifique o Status do mesmo", MsgBoxStyle.Exclamation, Me.Text)
                                txtIdExame.Text = ""
                                Exit Sub
                            End If
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
                    End Try
                End If
            Next
            ' The "not registered" message appears only when no row matched at all.
            If Not vachou Then
                MsgBox("Exame não cadastrado para este cliente", MsgBoxStyle.Information, Me.Text)
            End If
        End If
    End Sub

    Private Sub txtIdExame_LostFocus(sender As Object, e As EventArgs) Handles txtIdExame.LostFocus
        ' BeginInvoke posts editarExame to the message queue, so this handler returns and the
        ' focus change finishes before any message box or typing dialog opens.
        BeginInvoke(New MethodInvoker(Sub() editarExame(sender, e)))
    End Sub

    Private Sub txtIdExame_TextChanged(sender As Object, e As EventArgs) Handles txtIdExame.TextChanged
    End Sub

    ''' <summary>
    ''' Checks run in this order: numeric order id, collection-site permission, a non-blocking
    ''' Windows version warning, the PDF driver, the internet connection, and finally the user's
    ''' confirmation. Any blocking check exits before rows are touched.
    ''' </summary>
    Private Sub btnInternet_Click(sender As Object, e As EventArgs) Handles btnInternet.Click
        If Not IsNumeric(txtCodigo.Text) Then
            Exit Sub
        End If
        If Not PodeMovimentarPosto(lblidpostodecoleta.Text) Then
            MsgBox("Você não tem permissão para atualizar registros desse Posto/Local de Coleta", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If Not windowsntousuperior() Then
            MsgBox("Atenção!! Essa operação só funciona corretamente com o Windows 10 ou superior" & vbCr & "Poderá ser enviado um arquivo vazio para o site!", MsgBoxStyle.Exclamation, Me.Text)
        End If
        ' ToUpper makes the driver name comparison case-insensitive; any other driver stops the
        ' send.
        If vDriverPdf.ToUpper <> "MICROSOFT PRINT TO PDF" Then
            MsgBox("Atenção!! Essa operação só funciona corretamente no Windows 10 ou superior e Driver de impressão: " & vbCr & "Microsoft Print to PDF" & vbCr & "Selecione o driver correto na tela de parâmetros do Jalnenex, opção: " & vbCr & "Driver PDF para geração e envio de resultados por e-mail", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If Not ExisteConexaoInternetNew() Then
            MsgBox("Sem conexão com o destino" & vbCr & "Verifique se seu computador está conectado à internet" & vbCr & "Caso haja conexão, o destino pode estar com problemas. Tente mais tarde", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If MsgBox("Confirma o envio dos resultados LIBERADOS para Internet?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Envio de resultados para internet") <> vbYes Then
            Exit Sub
        End If
        Dim wret As Boolean
        ' Marks every row whose dataliberacao is a date after 1900, and never unmarks a row. Rows
        ' the user marked by hand stay marked and go through criticaSelecao as well. For example,
        ' DBNull is skipped by IsDBNull, and 01/01/1900 fails Year > 1900, so neither row is
        ' marked.
        For i As Integer = 0 To Dgv2.RowCount - 1
            If Not IsDBNull(Dgv2.Rows(i).Cells("dataliberacao").Value) Then
                If IsDate(Dgv2.Rows(i).Cells("dataliberacao").Value) Then
                    If Year(Dgv2.Rows(i).Cells("dataliberacao").Value) > 1900 Then
                        Dgv2.Rows(i).Cells("selecao").Value = True
                    End If
                End If
            End If
        Next
        selecionaregistroS()
        Cursor = Cursors.WaitCursor
        ' May set vConsiderarNaoLiberados, which is forwarded to frmImpLaudos below.
        criticaSelecao("Internet")

        ' Internet sending goes through the report dialog frmImpLaudos with only chkInternet on;
        ' archiving and e-mail are switched off.
        If PodeAcessar("IMPRESSAO") Then
            ' Only the partials button sends the partial results alone; the row's own mark is put back after.
            Dim vSomenteParciais As Boolean = chkSomenteParciais.Checked
            chkSomenteParciais.Checked = sender Is btnInternetParciais
            frmImpLaudos.Owner = Me
            frmImpLaudos.chkInternet.Checked = True
            frmImpLaudos.chkArquivar.Checked = False
            frmImpLaudos.chkEmail.Checked = False
            frmImpLaudos.chkNaoMostrarMsg.Checked = False
            frmImpLaudos.lblidcliente.Text = Me.lblcliente.Text
            frmImpLaudos.lblidrequisitante.Text = Me.lblidrequisitante.Text
            frmImpLaudos.lblidpedidoexamelaudo.Text = Me.lblidpedidoexamelaudo.Text
            frmImpLaudos.lblidexamelaudo.Text = Me.lblidexamelaudo.Text
            frmImpLaudos.lblIdPedidoExame.Text = Me.txtCodigo.Text
            frmImpLaudos.lblidpedido.Text = Me.txtCodigo.Text
            frmImpLaudos.lblidclienteint.Text = Me.lblidcliente.Text
            frmImpLaudos.lbldatapedido.Text = Me.lbldata.Text
            frmImpLaudos.lblidadestr.Text = ""
            ' Tells the dialog to include the unreleased exams the user confirmed in
            ' criticaSelecao.
            frmImpLaudos.chkNaoLiberados.Checked = vConsiderarNaoLiberados
            frmImpLaudos.chkSomenteParciais.Checked = chkSomenteParciais.Checked
            frmImpLaudos.ShowDialog()
            ' Runs after the modal dialog closes, restoring the user's own choice.
            chkSomenteParciais.Checked = vSomenteParciais
        Else
            MsgBox("Desculpe, Você não tem acesso a essa opção", MsgBoxStyle.Exclamation, Me.Text)
            Cursor = Cursors.Default
            Exit Sub
        End If
        ' Parameter record 1 decides the storage method. For any method other than Versao2,
        ' results are synchronised here for lblidpedidoexame and logged with type 6. A failure
        ' shows an error and writes a second log entry against "tbpedidos". With Versao2, this
        ' method only reports completion.
        Dim lcp As New clnParametros
        lcp.Buscar("idparametro", 1)
        If lcp.metodoarmazenamento <> EnmMetodosArmazenamento.Versao2 Then
            wret = sincronizarResultadosInternet(lblidpedidoexame.Text, lblidcliente.Text, Me, True)
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 6, "Enviou Resultados de Exame para internet. Pedido: " & txtCodigo.Text, txtCodigo.Text, vdadosoriginais, vdadosatuais, "tbpedidosexameslaudos", varCodUsuario)
            If Not wret Then
                MsgBox("Ocorreu erro no envio de pelo menos um registro do pedido " & txtCodigo.Text & ". Por favor, repita a operação!" & vbCr & "Revise o cadastro do cliente antes.", MsgBoxStyle.Exclamation, "Enviar resultados para internet")
                gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 6, "Foi alertado de erro no envio de pelo menos um resultado. Pedido: " & txtCodigo.Text, txtCodigo.Text, vdadosoriginais, vdadosatuais, "tbpedidos", varCodUsuario)
            Else
                MsgBox("Concluído", MsgBoxStyle.Information, "Enviar resultados para internet")
            End If
        Else
            MsgBox("Concluído", MsgBoxStyle.Information, "Enviar resultados para internet")
        End If
        ' Reached on both storage branches; the no-access branch restores the cursor itself before
        ' exiting.
        carregaGridExames()
        Cursor = Cursors.Default
    End Sub

End Class
