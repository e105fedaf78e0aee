' Sets the form's keyboard behaviour and startup. Enter moves focus to the next control, and other
' keys can start a new entry. On load the lookup combos are filled and a numeric Tag is loaded
' into the code box through its lost-focus handler, then a log entry is written. The code box
' accepts only digits.
Partial Public Class frmContasAPagar
    Inherits System.Windows.Forms.Form

	Private Sub frmContasAPagar_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
		' Enter is swallowed and replaced by Tab, so Enter moves focus between fields.
		If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
			e.Handled = True
			SendKeys.Send("{TAB}")
		Else
			' Any other key typed outside the code box while the code is blank calls the add
			' handler and returns, so the apostrophe check below is skipped.
			If Me.ActiveControl.Name <> "txtCodigo" Then
				If txtCodigo.Text.Trim = "" Then
					cmdAdd_Click(sender, e)
					Exit Sub
				End If
			End If
		End If

		' Character 39 is the apostrophe; it is suppressed and End is sent instead.
		If (e.KeyChar = Convert.ToChar(39)) Then
			e.Handled = True
			SendKeys.Send("{END}")
		End If
	End Sub
	Private Sub frmContasAPagar_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
		modJalnenex.ConfigForm(Me)

		EncheComboCondicao(cboIdContabil, "tbcodcontabil", "descricao", 0, 1, "tipo", "=", "'D '")
		modJalnenex.EncheComboDesc(Me.cboidbanco, "tbbancos", "descricao", "idbanco", "descricao")
		modJalnenex.EncheComboDesc(Me.cbocodfornecedor, "tbfornecedores", "nomerazao", "idfornecedor", "nomerazao")
		modJalnenex.EncheCombo(Me.cboespecie, "tbespecies", "descricao", 0, 1)
		modJalnenex.EncheComboDesc(Me.cboidpostodecoleta, "tbpostosdecoleta", "descricao", "idpostodecoleta", "descricao")

		If IsNumeric(Me.Tag) Then
			Me.txtCodigo.Text = Me.Tag
			Me.txtCodigo.Focus()
			txtCodigo_LostFocus(sender, e)
		End If
		gravaLog(vUsuario, vOperador, Me.Name, Text, 1, "", 0, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)
	End Sub

	Private Sub txtCodigo_GotFocus(sender As Object, e As System.EventArgs) Handles txtCodigo.GotFocus
	End Sub

	Private Sub txtCodigo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyUp
		Select Case e.KeyCode
			Case Keys.Escape
				Me.Close()
			Case Keys.Back, Keys.Space, Keys.Delete, Keys.Left, Keys.Right, Keys.ShiftKey
				Exit Sub
		End Select
		' Key codes 48–57 are top-row digits and 96–105 are keypad digits; any other key removes
		' every non-digit from the text.
		If (e.KeyValue < 48 Or e.KeyValue > 57) And (e.KeyValue < 96 Or e.KeyValue > 105) Then
			If e.KeyValue <> 8 Then
				txtCodigo.Text = System.Text.RegularExpressions.Regex.Replace(txtCodigo.Text, "[^0-9]", "")
				' Rewriting the text resets the caret, so it is moved back to the end.
				txtCodigo.SelectionStart = Len(txtCodigo.Text)
			End If
		End If
	End Sub

End Class
