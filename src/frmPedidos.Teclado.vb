' Handles keyboard shortcuts and loading for the orders form. F3, F10, F11 and F12 click the
' search, add, edit and print buttons, but only when that button is enabled. Enter moves focus
' like Tab, and typing in another control while the code box is empty calls the add handler. On
' load the form fills its lookup combos, logs the opening under its Tag, and shows optional
' controls based on global flags.
Imports System.Data.SqlClient
Imports System.Windows

Partial Public Class frmPedidos
    Inherits System.Windows.Forms.Form

    Private Sub frmPedidos_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyValue
            Case Keys.F3
                If cmdPesquisar.Enabled Then cmdPesquisar_Click(sender, e)
            Case Keys.F10
                If cmdIncluir.Enabled Then cmdIncluir_Click(sender, e)
            Case Keys.F11
                If cmdAlterar.Enabled Then cmdAlterar_Click(sender, e)
            Case Keys.F12
                If cmdImprimir.Enabled Then cmdImprimir_Click(sender, e)
        End Select
    End Sub

    Private Sub frmPedidos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Character 13 is Enter. It is swallowed and replaced by a Tab keystroke, so Enter moves
        ' focus to the next control.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        Else
            ' When focus is outside txtCodigo and that box is blank, the add handler is called and
            ' the key goes no further, including the apostrophe check below.
            If Not Me.ActiveControl.Name = "txtCodigo" Then
                If txtCodigo.Text.Trim = "" Then
                    cmdAdd_Click(sender, e)
                    Exit Sub
                End If
            End If
        End If

        ' Character 39 is the apostrophe. It is swallowed and replaced by an End keystroke.
        If Asc(e.KeyChar) = 39 Then
            e.Handled = True
            SendKeys.Send("{END}")
        End If
    End Sub

#Region " Load "
    Private Sub frmPedidos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' gravaLog receives this table name in lower case as the form's identifier.
        Me.Tag = "TBPEDIDOS"

        cmdReceber.Visible = vperfil > 0

        ConfigForm(Me)

        Dgv2.ForeColor = Color.Black
        EncheComboCondicao(cboidpostodecoleta, "tbpostosdecoleta", "descricao", 0, 1, "ativo", "=", -1)
        EncheComboDesc(cboidrequisitante, "tbrequisitantes", "nome", "idrequisitante", "nome")
        EncheComboDesc(cboidinstituicao, "tbinstituicoes", "razaosocial", "idinstituicao", "razaosocial")
        EncheComboDesc(cboidcliente, "tbclientes", "nome", "idcliente", "nome")
        EncheComboDesc(cboidconvenio, "tbconvenios", "nome", "idconvenio", "nome")
        vvet = False
        EncheComboDescExamesComLeiaute(cboidexame, False)
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)

        btnSMS.Visible = vHabilitarSMS

        Label49.Visible = vUsarProtocolo
        txtprotocolo.Visible = vUsarProtocolo

        ' Both conditions must hold for the button to show.
        btnPedidosweb.Visible = vResultadoInternet And vMetodoArmazenamento = EnmMetodosArmazenamento.Versao2


        txtCodigo.Focus()

    End Sub

    Private Sub txtCodigo_GotFocus(sender As Object, e As System.EventArgs) Handles txtCodigo.GotFocus
        txtCodigo.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub txtCodigo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyUp
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            ' Mouse, Backspace, Shift and Space keys skip the digit filter below.
            Case Keys.LButton, Keys.RButton, Keys.MButton, Keys.Back, Keys.ShiftKey, Keys.Space
                Exit Sub
        End Select
        ' Only top-row digits (48–57), keypad digits (96–105) and Backspace (8) are kept. For any
        ' other key, every non-digit character is stripped from the whole text.
        If (e.KeyValue < 48 Or e.KeyValue > 57) And (e.KeyValue < 96 Or e.KeyValue > 105) And Not (e.KeyValue = 8) Then
            txtCodigo.Text = System.Text.RegularExpressions.Regex.Replace(txtCodigo.Text, "[^0-9]", "")
            ' Replacing Text resets the caret, so it is moved back to the end. For example, "12a3"
            ' becomes "123" with the caret at 3.
            txtCodigo.SelectionStart = Len(txtCodigo.Text)
        End If
    End Sub

#End Region

End Class
