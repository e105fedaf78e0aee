Partial Public Class frmResultados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The result shown on the grid for a typed layout: the first printed field of the layout
    ''' with a value (number, short text or date, by its tipodado).
    ''' </summary>
    Private Function retornaResultado(pidpedidoexamelaudo As Integer, pidexamelaudo As Integer) As String
        Dim c As New clnPedidosexameslaudosresultados
        Dim ds As DataSet = c.PesquisarGridResultados("tbpedidosexameslaudos.idpedidoexamelaudo", "=", CStr(pidpedidoexamelaudo), "System.Integer")
        For Each r As DataRow In ds.Tables(0).Rows
            If Val(r("imprimir").ToString) = 0 Then Continue For
            Select Case Val(r("tipodado").ToString)
                Case 0
                    Dim vcampo As String = IIf(Val(r("usaformula").ToString) <> 0, "resultadoformula", "resultadonumerico")
                    If Not IsDBNull(r(vcampo)) Then Return r(vcampo).ToString & " " & r("sigla").ToString
                Case 1
                    If r("resultadotextopequeno").ToString.Trim <> "" Then Return r("resultadotextopequeno").ToString
                Case 2
                    If Not IsDBNull(r("resultadodata")) Then Return CDate(r("resultadodata")).ToShortDateString
            End Select
        Next
        Return ""
    End Function

    ''' <summary>
    ''' A six-character password for the client to see the results on the internet, made from the
    ''' date, the time and the client's id.
    ''' </summary>
    Private Function geraSenhaResultadoInternet(pData As String, pHora As String, pIdCliente As Integer) As String
        Using md5 As System.Security.Cryptography.MD5 = System.Security.Cryptography.MD5.Create()
            Dim vHash() As Byte = md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(pData & pHora & pIdCliente))
            Return BitConverter.ToString(vHash).Replace("-", "").Substring(0, 6).ToLower
        End Using
    End Function

    ''' <summary>
    ''' Releases at once every selected exam of the order that has its results typed and is not
    ''' released yet.
    ''' </summary>
    Private Sub liberarExames()
        Dim vQtd As Integer = 0
        For Each r As DataGridViewRow In Dgv2.Rows
            If Not CBool(r.Cells("selecao").Value) Then Continue For
            If Not IsNumeric(r.Cells("idpedidoexamelaudo").Value) Then Continue For
            If Not IsDate(r.Cells("datadigitacao").Value) Then Continue For
            If IsDate(r.Cells("dataliberacao").Value) Then Continue For
            LiberarLaudo(CInt(r.Cells("idpedidoexamelaudo").Value), True)
            vQtd += 1
        Next
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 5, "Liberação de " & vQtd & " exame(s). Pedido: " & txtCodigo.Text, txtCodigo.Text, vdadosoriginais, vdadosatuais, "tbpedidosexameslaudos", varCodUsuario)
        carregaGridExames()
        If vQtd = 0 Then MsgBox("Nenhum exame digitado e ainda não liberado foi selecionado", MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub frmResultados_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtCodigo.Focus()
    End Sub

    Private Sub Dgv2_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv2.CellDoubleClick
        If e.RowIndex < 0 Then Exit Sub
        mostraItem(e.RowIndex)
        If btDigitar.Enabled Then btDigitar_Click(sender, e)
    End Sub

    Private Sub chkTodos_CheckedChanged(sender As Object, e As EventArgs) Handles chkTodos.CheckedChanged
        For Each r As DataGridViewRow In Dgv2.Rows
            r.Cells("selecao").Value = chkTodos.Checked
        Next
        selecionaregistroS()
    End Sub

    Private Sub txtIdExame_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtIdExame.KeyPress
        ' Only digits and Backspace reach the exam code.
        If Not Char.IsDigit(e.KeyChar) And e.KeyChar <> ChrW(8) And e.KeyChar <> ChrW(13) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Sends the selected results to the client's e-mail or to the archive folder, as PDF files
    ''' made by frmImpLaudos.
    ''' </summary>
    Private Sub enviaLaudos(pArquivar As Boolean, pEmail As Boolean)
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If Not PodeMovimentarPosto(lblidpostodecoleta.Text) Then
            MsgBox("Você não tem permissão para atualizar registros desse Posto/Local de Coleta", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        criticaSelecao(IIf(pEmail, "Email", "Arquivamento"))
        If Not PodeAcessar("IMPRESSAO") Then
            MsgBox("Desculpe, Você não tem acesso a essa opção", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            Exit Sub
        End If
        frmImpLaudos.Owner = Me
        frmImpLaudos.chkInternet.Checked = False
        frmImpLaudos.chkArquivar.Checked = pArquivar
        frmImpLaudos.chkEmail.Checked = pEmail
        frmImpLaudos.chkSomenteParciais.Checked = False
        frmImpLaudos.lblidcliente.Text = lblcliente.Text
        frmImpLaudos.lblemail.Text = lblemail.Text
        frmImpLaudos.lblidrequisitante.Text = lblidrequisitante.Text
        frmImpLaudos.lblidpedidoexamelaudo.Text = lblidpedidoexamelaudo.Text
        frmImpLaudos.lblidexamelaudo.Text = lblidexamelaudo.Text
        frmImpLaudos.lblIdPedidoExame.Text = txtCodigo.Text
        frmImpLaudos.lblidpedido.Text = txtCodigo.Text
        frmImpLaudos.ShowDialog()
        carregaGridExames()
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 5, IIf(pEmail, "Enviou por e-mail", "Arquivou") & " Resultados de Exame. Pedido: " & txtCodigo.Text, CInt(txtCodigo.Text), vdadosoriginais, vdadosatuais, "tbpedidosexameslaudos", varCodUsuario)
    End Sub

    Private Sub btmEmail_Click(sender As Object, e As EventArgs) Handles btmEmail.Click
        enviaLaudos(False, True)
    End Sub

    Private Sub btnArquivar_Click(sender As Object, e As EventArgs) Handles btnArquivar.Click
        enviaLaudos(True, False)
    End Sub

    ''' <summary>
    ''' The user's choice of confirming the printer is kept for the next print screen, which reads
    ''' it at Load; changes made by the code (Load, entering print mode) are not kept.
    ''' </summary>
    Private Sub chkSolicitaImpressora_CheckedChanged(sender As Object, e As EventArgs) Handles chkSolicitaImpressora.CheckedChanged
        If Not chkSolicitaImpressora.Focused Then Exit Sub
        My.Settings.confirmarimpressora = chkSolicitaImpressora.Checked
        My.Settings.Save()
    End Sub

    Private Sub btnInternetParciais_Click(sender As Object, e As EventArgs) Handles btnInternetParciais.Click
        chkSomenteParciais.Checked = True
        btnInternet_Click(sender, e)
    End Sub

End Class
