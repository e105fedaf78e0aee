''' <summary>
''' Lets the user edit the connection settings for two databases: the system's own server and a
''' second set of fields for a web server. Load copies ten values from My.Settings into the text
''' boxes. Gravar checks the main server fields, writes all ten back, saves them with
''' My.Settings.Save and then calls CarregaDadosServidor before closing. The only state shared with
''' the rest of the program is My.Settings. The two focus handlers change the color of whichever box
''' gains or loses focus.
''' </summary>
Public Class frmDadosSGBD

    Private Sub frmDadosSGBD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        txtIPServer.Text = My.Settings.IPServer
        txtPortaBase.Text = My.Settings.PortaBase
        txtUserBanco.Text = My.Settings.UserBanco
        txtPswBanco.Text = My.Settings.PswBanco
        txtDataBaseName.Text = My.Settings.DataBaseName
        txtIPServerWeb.Text = My.Settings.IPServerWeb
        txtPortaBaseWeb.Text = My.Settings.PortaBaseWeb
        txtUserBancoWeb.Text = My.Settings.UserBancoWeb
        txtPswBancoWeb.Text = My.Settings.PswBancoWeb
        txtDataBaseNameWeb.Text = My.Settings.DataBaseNameWeb
    End Sub

    ''' <summary>Grava os dados em My.Settings e refaz a conexão (CarregaDadosServidor).</summary>
    Private Sub cmdGravar_Click(sender As Object, e As EventArgs) Handles cmdGravar.Click
        ' Only the main server, user and database are required. Every web field, and both
        ' passwords, may be left empty and are saved that way.
        If txtIPServer.Text.Trim = "" Or txtUserBanco.Text.Trim = "" Or txtDataBaseName.Text.Trim = "" Then
            MsgBox("Informe servidor, usuário e banco de dados do sistema", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' Only the main port is checked, and the web port is stored unchecked. For example, "3306"
        ' passes, while "abc" or an empty box fails and sends focus back to the port field.
        If Not IsNumeric(txtPortaBase.Text) Then
            MsgBox("Informe uma porta válida", MsgBoxStyle.Exclamation, Me.Text)
            txtPortaBase.Focus()
            Exit Sub
        End If
        My.Settings.IPServer = txtIPServer.Text.Trim
        My.Settings.PortaBase = txtPortaBase.Text.Trim
        My.Settings.UserBanco = txtUserBanco.Text.Trim
        ' Passwords are stored exactly as typed, without Trim, so any leading or trailing spaces
        ' stay part of the value.
        My.Settings.PswBanco = txtPswBanco.Text
        My.Settings.DataBaseName = txtDataBaseName.Text.Trim
        My.Settings.IPServerWeb = txtIPServerWeb.Text.Trim
        My.Settings.PortaBaseWeb = txtPortaBaseWeb.Text.Trim
        My.Settings.UserBancoWeb = txtUserBancoWeb.Text.Trim
        My.Settings.PswBancoWeb = txtPswBancoWeb.Text
        My.Settings.DataBaseNameWeb = txtDataBaseNameWeb.Text.Trim
        ' Save runs before CarregaDadosServidor, so the new values are already persisted even if
        ' that call throws.
        My.Settings.Save()
        CarregaDadosServidor()
        MsgBox("Dados de acesso gravados", MsgBoxStyle.Information, Me.Text)
        Me.Close()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' One handler serves all ten boxes by casting sender. A new field needs adding to both this
    ''' Handles list and the LostFocus list.
    ''' </summary>
    Private Sub Campos_GotFocus(sender As Object, e As EventArgs) Handles txtIPServer.GotFocus, txtPortaBase.GotFocus, txtUserBanco.GotFocus, txtPswBanco.GotFocus, txtDataBaseName.GotFocus, txtIPServerWeb.GotFocus, txtPortaBaseWeb.GotFocus, txtUserBancoWeb.GotFocus, txtPswBancoWeb.GotFocus, txtDataBaseNameWeb.GotFocus
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campos_LostFocus(sender As Object, e As EventArgs) Handles txtIPServer.LostFocus, txtPortaBase.LostFocus, txtUserBanco.LostFocus, txtPswBanco.LostFocus, txtDataBaseName.LostFocus, txtIPServerWeb.LostFocus, txtPortaBaseWeb.LostFocus, txtUserBancoWeb.LostFocus, txtPswBancoWeb.LostFocus, txtDataBaseNameWeb.LostFocus
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

End Class
