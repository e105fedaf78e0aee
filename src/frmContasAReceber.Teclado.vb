' Handles the keyboard and the load step for the receivables form. On load, four combos are
' filled, a numeric Tag is put in txtCodigo and loaded by calling its LostFocus handler, and the
' opening is logged. On a key press, Enter moves focus as Tab does. A key pressed outside an empty
' txtCodigo calls cmdAdd_Click. On key up in txtCodigo, Escape closes the form, and other keys
' strip non-digits from the code.
Partial Public Class frmContasAReceber
    Inherits System.Windows.Forms.Form

    Private Sub frmContasAReceber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Setting Handled stops the Enter character so that only the sent Tab takes effect, moving
        ' focus to the next control.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        ElseIf Me.ActiveControl.Name <> "txtCodigo" Then
            ' Exit Sub skips the later key check once cmdAdd_Click has run.
            If Me.txtCodigo.Text.Trim = "" Then
                cmdAdd_Click(sender, e)
                Exit Sub
            End If
        End If
        If e.KeyChar = Convert.ToChar(Keys.Right) Then
            e.Handled = True
            SendKeys.Send("{END}")
        End If
    End Sub

    Private Sub frmContasAReceber_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        EncheComboCondicao(cboCodContabil, "tbcodcontabil", "descricao", 0, 1, "tipo", "=", "'1'")
        EncheComboDesc(cboidbanco, "tbbancos", "descricao", "idbanco", "descricao")
        EncheCombo(cboespecie, "tbespecies", "descricao", 0, 1)
        EncheComboDesc(Me.cboidpostodecoleta, "tbpostosdecoleta", "descricao", "idpostodecoleta", "descricao")
        ' The LostFocus handler is called directly because setting focus alone does not trigger
        ' it.
        If IsNumeric(Me.Tag) Then
            txtCodigo.Text = Me.Tag
            txtCodigo.Focus()
            txtCodigo_LostFocus(sender, e)
        End If
        ' Tag must not be Nothing here, since ToString is called on it.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, tipoOperacao.Abertura, "Abertura Tela", 0, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
    End Sub

    Private Sub txtCodigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigo.GotFocus
    End Sub

    Private Sub txtCodigo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyUp
        Select Case e.KeyCode
            Case Keys.Next, Keys.Down

            Case Keys.Prior, Keys.Up

            Case Keys.Escape
                Me.Close()
            ' These keys leave the text unchanged, because Exit Sub skips the digit filter below.
            Case Keys.LButton, Keys.RButton, Keys.MButton, Keys.Back, Keys.ShiftKey, Keys.Space
                Exit Sub
            Case Keys.Left, Keys.Right
            Case Keys.Delete
            Case Keys.Shift
            Case Keys.Space
        End Select

        ' Digits are kept from both key rows (48-57 top row, 96-105 keypad), and Backspace (8) is
        ' kept too. Any other key strips every non-digit character (e.g. a typed "a" or ".").
        If ((e.KeyValue < 48) Or (e.KeyValue > 57)) And ((e.KeyValue < 96) Or (e.KeyValue > 105)) And (e.KeyValue <> 8) Then
            txtCodigo.Text = System.Text.RegularExpressions.Regex.Replace(txtCodigo.Text, "[^0-9]", "")
            ' Replacing the text moves the caret, so it is put back at the end.
            txtCodigo.SelectionStart = Len(txtCodigo.Text)
        End If

    End Sub

End Class
