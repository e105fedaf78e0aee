' Keyboard and load handling for the quote form. The form-level key handlers turn Enter into Tab
' and map F3, F10, F11 and F12 to the search, include, change and print buttons. Load sets the
' table tag, fills the combos, writes an opening log entry and shows admin and SMS buttons by
' flag. The code box is filtered to digits on key-up.
Imports System.Data.Common
Imports Microsoft.Reporting.WinForms
Imports MySql.Data.MySqlClient

Partial Public Class frmOrcamento
    Inherits System.Windows.Forms.Form

    Private Sub frmOrcamento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        Else
            ' If focus is outside txtCodigo and the code box is empty, any key other than Enter
            ' runs cmdAdd_Click and exits, skipping the check below.
            If Me.ActiveControl.Name <> "txtCodigo" Then
                If txtCodigo.Text.Trim = "" Then
                    cmdAdd_Click(sender, e)
                    Exit Sub
                End If
            End If
        End If
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Right) Then
            e.Handled = True
            SendKeys.Send("{END}")
        End If
    End Sub
    Private Sub frmOrcamento_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Each function key reaches its button's handler only while that button is enabled.
        Select Case e.KeyValue
            Case Windows.Forms.Keys.F3
                If cmdPesquisar.Enabled = True Then cmdPesquisar_Click(sender, e)
            Case Windows.Forms.Keys.F10
                If cmdIncluir.Enabled = True Then cmdIncluir_Click(sender, e)
            Case Windows.Forms.Keys.F11
                If cmdAlterar.Enabled = True Then cmdAlterar_Click(sender, e)
            Case Windows.Forms.Keys.F12
                If cmdImprimir.Enabled = True Then CmdImprimir_Click(sender, e)
        End Select

    End Sub
    Private Sub frmOrcamento_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The lowercased Tag is later passed to gravaLog as the table name, so it must be set
        ' before that call.
        Me.Tag = "TBORCAMENTOS"
        ' The log button shows only when vAdmin equals "3".
        btnlog.Visible = If(vAdmin = "3", True, False)
        ConfigForm(Me)
        EncheComboDesc(cboidpostodecoleta, "tbpostosdecoleta", "Descricao", "idpostodecoleta", "Descricao")
        EncheComboDesc(cboidcliente, "tbclientes", "nome", "idcliente", "nome")
        EncheComboDesc(cboidconvenio, "tbconvenios", "nome", "idconvenio", "nome")
        EncheComboDescExamesComLeiaute(cboidexame, False)

        ' Records the form opening with operation code 1.
        gravaLog(vUsuario, vOperador, Name, Text, 1, "", 0, vdadosoriginais, vdadosatuais, Tag.ToString.ToLower, varCodUsuario)
        btnSMS.Visible = vHabilitarSMS


    End Sub


    Private Sub txtCodigo_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCodigo.KeyUp
        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()
            ' Mouse buttons, Backspace, Shift and Space return here, so they skip the digit filter
            ' below.
            Case Keys.LButton, Keys.RButton, Keys.MButton, Keys.Back, Keys.ShiftKey, Keys.Space
                Exit Sub
        End Select
        ' Codes 48–57 are the top-row digit keys, 96–105 the numeric-keypad digits and 8 is
        ' Backspace. Any other key strips every non-digit from the box and puts the caret back at
        ' the end, so only digits stay.
        If (e.KeyValue < 48 Or e.KeyValue > 57) And (e.KeyValue < 96 Or e.KeyValue > 105) And e.KeyValue <> 8 Then
            txtCodigo.Text = System.Text.RegularExpressions.Regex.Replace(txtCodigo.Text, "[^0-9]", "")
            txtCodigo.SelectionStart = Len(txtCodigo.Text)
        End If



    End Sub

End Class
