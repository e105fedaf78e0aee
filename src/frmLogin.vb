Public Class frmLogin

    Dim vTentativas As Integer

    ' A mesma janela é reaberta (ShowDialog) a cada troca de usuário: limpa os campos toda vez que aparece.
    Private Sub frmLogin_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then Exit Sub
        txtUsuario.Text = ""
        txtSenha.Text = ""
        vTentativas = 0
        txtUsuario.Focus()
    End Sub

    ''' <summary>
    ''' Confere usuário e senha em tbusuarios: a senha digitada tem de ser igual a senhausuario e o
    ''' usuário não pode estar bloqueado. Três tentativas erradas encerram o sistema.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If txtUsuario.Text.Trim = "" Then
            MsgBox("Informe o usuário", MsgBoxStyle.Exclamation, Me.Text)
            txtUsuario.Focus()
            Exit Sub
        End If

        Dim vUsu As New clnUsuarios
        Try
            vUsu.Buscar("usuario", txtUsuario.Text.Trim)
        Catch ex As Exception
            MsgBox("Não foi possível conectar ao servidor de dados" & vbCr & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try

        If vUsu.NumRegistros = 0 OrElse vUsu.senhausuario <> txtSenha.Text Then
            vTentativas = vTentativas + 1
            If vTentativas >= 3 Then
                MsgBox("Usuário ou senha inválidos" & vbCr & "O sistema será encerrado", MsgBoxStyle.Critical, Me.Text)
                End
            End If
            MsgBox("Usuário ou senha inválidos", MsgBoxStyle.Exclamation, Me.Text)
            txtSenha.Text = ""
            txtSenha.Focus()
            Exit Sub
        End If

        If vUsu.databloqueio.Year > 1 AndAlso vUsu.databloqueio <= Date.Today Then
            MsgBox("Usuário bloqueado desde " & vUsu.databloqueio.ToShortDateString & vbCr & vUsu.motivobloqueio, MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If

        varCodUsuario = vUsu.idusuario
        vUsuario = vUsu.usuario
        vOperador = vUsu.nome
        vAdmin = vUsu.perfilsistema.ToString
        vSenha = txtSenha.Text

        carregaparametros()
        vRunAtServer = (vIPServer.ToUpper = "LOCALHOST" Or vIPServer = "127.0.0.1" Or vIPServer.ToUpper = ObtemIP.ObtemHostName.ToUpper)

        LoginSis = True
        Me.Close()
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        ' Sem usuário conectado o sistema não continua.
        If Not LoginSis Then End
        Me.Close()
    End Sub

    Private Sub txtUsuario_GotFocus(sender As Object, e As EventArgs) Handles txtUsuario.GotFocus, txtSenha.GotFocus
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    Private Sub txtUsuario_LostFocus(sender As Object, e As EventArgs) Handles txtUsuario.LostFocus, txtSenha.LostFocus
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

End Class
