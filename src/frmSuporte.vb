''' <summary>
''' Collects a support request, checks it and sends it by e-mail with the laboratory name, licence
''' and version placed before the text. Load fills the name with the current operator and clears the
''' other fields. The send button gathers every validation error into one message before trying to
''' send. It closes the form only when enviaEmailSuporte returns True, so a failed send keeps what
''' was typed. The focus handlers highlight the field being edited.
''' </summary>
Public Class frmSuporte

    Private Sub frmSuporte_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        txtnome.Text = vOperador
        txtemail.Text = ""
        txttelefone.Text = ""
        txtassunto.Text = ""
        txtmensagem.Text = ""
    End Sub

    Private Sub cmdEnviar_Click(sender As Object, e As EventArgs) Handles cmdEnviar.Click
        Dim vErro As New System.Text.StringBuilder
        If txtnome.Text.Trim = "" Then vErro.Append("Informe o nome").Append(vbCr)
        ' Either contact is enough. An e-mail that is given must also pass validEmail.
        If txtemail.Text.Trim = "" And txttelefone.Text.Trim = "" Then vErro.Append("Informe um e-mail ou telefone para retorno").Append(vbCr)
        If txtemail.Text.Trim <> "" AndAlso Not validEmail(txtemail.Text.Trim) Then vErro.Append("Informe um e-mail válido").Append(vbCr)
        If txtassunto.Text.Trim = "" Then vErro.Append("Informe o assunto").Append(vbCr)
        If txtmensagem.Text.Trim = "" Then vErro.Append("Descreva a solicitação").Append(vbCr)
        ' Any appended error makes the text non-empty, so all problems are shown together and
        ' nothing is sent.
        If vErro.ToString <> "" Then
            MsgBox(vErro.ToString, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' The header lines use trimmed values and global settings. The message body follows a
        ' blank line and is not trimmed.
        Dim vCorpo As String = "Laboratório: " & vNomeRazao & vbCrLf &
                               "Licença: " & vLicenca & vbCrLf &
                               "Versão: " & vVersao & vbCrLf &
                               "Nome: " & txtnome.Text.Trim & vbCrLf &
                               "E-mail: " & txtemail.Text.Trim & vbCrLf &
                               "Telefone: " & txttelefone.Text.Trim & vbCrLf & vbCrLf &
                               txtmensagem.Text
        Me.Cursor = Cursors.WaitCursor
        Dim vEnviou As Boolean = enviaEmailSuporte("Suporte: " & txtassunto.Text.Trim, vCorpo, txtemail.Text.Trim)
        Me.Cursor = Cursors.Default
        ' On failure the form stays open with its contents.
        If vEnviou Then
            MsgBox("Solicitação enviada", MsgBoxStyle.Information, Me.Text)
            Me.Close()
        End If
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub Campos_GotFocus(sender As Object, e As EventArgs) Handles txtnome.GotFocus, txtemail.GotFocus, txttelefone.GotFocus, txtassunto.GotFocus, txtmensagem.GotFocus
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campos_LostFocus(sender As Object, e As EventArgs) Handles txtnome.LostFocus, txtemail.LostFocus, txttelefone.LostFocus, txtassunto.LostFocus, txtmensagem.LostFocus
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

End Class
