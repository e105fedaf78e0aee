''' <summary>
''' Lets the user report a licence payment to support by e-mail. On load, the laboratory name,
''' product key and validity come from clnParametros record 1, and the payment fields get their
''' defaults. cmdEnviar_Click checks the form of payment, the date and a positive amount, joining
''' every failed check into one message. It then builds the mail body from the screen and sends it
''' through enviaEmailSuporte. The form closes only after a send that reports success, so a failed
''' send leaves the data on screen for another try.
''' </summary>
Public Class frmInformaPgto

    Private Sub frmInformaPgto_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        Dim p As New clnParametros
        p.Buscar("idparametro", 1)
        txtnomerazao.Text = p.nomerazao
        lbllicenca.Text = p.chaveproduto
        lblvalidade.Text = FormatDateTime(p.validade, DateFormat.ShortDate)
        cboformapagamento.Items.Clear()
        cboformapagamento.Items.Add("Boleto")
        cboformapagamento.Items.Add("Depósito/transferência")
        cboformapagamento.Items.Add("Cartão")
        cboformapagamento.Items.Add("Outro")
        ' DropDownList limits the choice to the four items just added.
        cboformapagamento.DropDownStyle = ComboBoxStyle.DropDownList
        mskdatapagamento.Text = Date.Today.ToShortDateString
        ' The starting "0,00" fails the positive-amount check until the user enters the value
        ' paid.
        mskvalor.Text = "0,00"
        txtobservacao.Text = ""
    End Sub

    ''' <summary>Envia ao suporte os dados do pagamento, para que a nova chave de licença seja emitida.</summary>
    Private Sub cmdEnviar_Click(sender As Object, e As EventArgs) Handles cmdEnviar.Click
        Dim vErro As New System.Text.StringBuilder
        If cboformapagamento.SelectedIndex < 0 Then vErro.Append("Informe a forma de pagamento").Append(vbCr)
        If Not IsDate(mskdatapagamento.Text) Then vErro.Append("Informe uma data de pagamento válida").Append(vbCr)
        ' OrElse keeps CDec from running on text that is not numeric.
        If Not IsNumeric(mskvalor.Text) OrElse CDec(mskvalor.Text) <= 0 Then vErro.Append("Informe o valor pago").Append(vbCr)
        If vErro.ToString <> "" Then
            MsgBox(vErro.ToString, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim vCorpo As String = "Laboratório: " & txtnomerazao.Text & vbCrLf &
                               "Licença: " & lbllicenca.Text & " (validade " & lblvalidade.Text & ")" & vbCrLf &
                               "Forma de pagamento: " & cboformapagamento.Text & vbCrLf &
                               "Data do pagamento: " & mskdatapagamento.Text & vbCrLf &
                               "Valor pago: " & FormatNumber(CDec(mskvalor.Text), 2) & vbCrLf &
                               "Informado por: " & vOperador & vbCrLf & vbCrLf &
                               txtobservacao.Text
        Me.Cursor = Cursors.WaitCursor
        Dim vEnviou As Boolean = enviaEmailSuporte("Pagamento de licença: " & txtnomerazao.Text, vCorpo, "")
        Me.Cursor = Cursors.Default
        If vEnviou Then
            MsgBox("Pagamento informado. A nova chave será enviada para o registro do sistema", MsgBoxStyle.Information, Me.Text)
            Me.Close()
        End If
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves all four fields by casting the sender.
    ''' </summary>
    Private Sub Campos_GotFocus(sender As Object, e As EventArgs) Handles cboformapagamento.GotFocus, mskdatapagamento.GotFocus, mskvalor.GotFocus, txtobservacao.GotFocus
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campos_LostFocus(sender As Object, e As EventArgs) Handles cboformapagamento.LostFocus, mskdatapagamento.LostFocus, mskvalor.LostFocus, txtobservacao.LostFocus
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

End Class
