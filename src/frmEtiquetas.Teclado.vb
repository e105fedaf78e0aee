' Handles keyboard input for the labels form. Enter moves focus onward as Tab, an apostrophe jumps
' to the end, and any other key typed outside txtCodigo while it is blank runs cmdAdd_Click. Load
' tags the form, sets control states and writes a log entry, while txtCodigo's KeyUp handler keeps
' the code digits-only.
Partial Public Class frmEtiquetas
    Inherits System.Windows.Forms.Form

    Private Sub frmEtiquetas_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        Else

            ' This branch exits before the apostrophe check, so an apostrophe typed outside a
            ' blank txtCodigo starts an add instead of sending End.
            If Me.ActiveControl.Name <> "txtCodigo" Then
                If txtCodigo.Text.Trim = "" Then
                    cmdAdd_Click(sender, e)
                    Exit Sub
                End If
            End If
        End If

        If e.KeyChar = Convert.ToChar(39) Then
            e.Handled = True
            SendKeys.Send("{END}")
            Exit Sub
        End If
    End Sub

    Private Sub frmEtiquetas_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The tag must be set before gravaLog, which receives it lowercased.
        Me.Tag = "TBETIQUETAS"
        ' The log button shows only when vAdmin is "3".
        btnLog.Visible = vAdmin = "3"
        ConfigForm(Me)
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, Me.Tag.ToString.ToLower, varCodUsuario)

        chkweb.Enabled = vimportarprepedidos

    End Sub

    Private Sub txtCodigo_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtCodigo.KeyUp

        Select Case e.KeyCode
            Case Keys.Escape
                Me.Close()

            ' These keys return before filtering, so they never strip the text.
            Case Keys.LButton, Keys.RButton, Keys.MButton, Keys.Back, Keys.ShiftKey, Keys.Space
                Exit Sub
        End Select

        ' Key codes 48–57 are the top-row digits, 96–105 the keypad digits, and 8 is Backspace.
        ' Any other key strips every non-digit character from the text, so "12a3" becomes "123".
        ' The caret then goes back to the end.
        If (e.KeyValue < 48 Or e.KeyValue > 57) And (e.KeyValue < 96 Or e.KeyValue > 105) And e.KeyValue <> 8 Then
            txtCodigo.Text = System.Text.RegularExpressions.Regex.Replace(txtCodigo.Text, "[^0-9]", "")
            txtCodigo.SelectionStart = Len(txtCodigo.Text)
        End If
    End Sub

End Class
