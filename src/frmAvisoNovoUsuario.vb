Public Class frmAvisoNovoUsuario

    ' Reaberta (ShowDialog) a cada novo login: prepara o texto toda vez que aparece.
    Private Sub frmAvisoNovoUsuario_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ConfigForm(Me)
        chkLido.Checked = False
        rtbAviso.Text = "Olá, " & vOperador & "." & vbCrLf & vbCrLf &
            "Este é o seu primeiro acesso ao sistema." & vbCrLf & vbCrLf &
            "- Cada tela abre conforme as permissões do seu usuário, dadas pelo administrador em Manutenção > Controle de acesso." & vbCrLf &
            "- Inclusões, alterações e exclusões ficam registradas na auditoria com o seu usuário e a sua estação." & vbCrLf &
            "- Não compartilhe a sua senha; use Trocar usuário ao deixar a estação." & vbCrLf &
            "- Dúvidas: Ajuda > Solicitação de suporte."
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If Not chkLido.Checked Then
            MsgBox("Marque que leu as orientações para continuar", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' O registro na auditoria marca o aviso como lido: o menu principal só o mostra a quem não tem registros.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 6, "Leu o aviso de novo usuário", 0, Nothing, Nothing, "tbusuarios", varCodUsuario)
        Me.Close()
    End Sub

End Class
