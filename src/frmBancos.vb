''' <summary>
''' Register of bancos over clnBancos: the grid lists them all; a click or a code loads one.
''' </summary>
Public Class frmBancos

    Private vdadosoriginais As Array
    Private vdadosatuais As Array

    Private Sub frmBancos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        cmdCancelar_Click(sender, e)
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 1, "", 0, vdadosoriginais, vdadosatuais, "tbbancos", varCodUsuario)
    End Sub

    Private Sub frmBancos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub campo_GotFocus(sender As Object, e As EventArgs) Handles txtCodigo.GotFocus, txtnumbanco.GotFocus, txtdescricao.GotFocus
        sender.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub campo_LostFocus(sender As Object, e As EventArgs) Handles txtnumbanco.LostFocus, txtdescricao.LostFocus
        sender.BackColor = vCorPadraoCampo
    End Sub

    Private Sub txtCodigo_LostFocus(sender As Object, e As EventArgs) Handles txtCodigo.LostFocus
        txtCodigo.BackColor = vCorPadraoCampo
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim vReg As New clnBancos
        vReg.Buscar("idbanco", CInt(txtCodigo.Text))
        If vReg.NumRegistros = 0 Then
            cmdAdd_Click(sender, e)
            Exit Sub
        End If
        txtCodigo.Enabled = False
        txtnumbanco.Text = vReg.numbanco
        txtdescricao.Text = vReg.descricao
        ParaAlterar(GroupBox2)
        vdadosoriginais = dadosatuais(Me)
    End Sub

    Private Sub Dgv1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv1.CellClick
        If e.RowIndex < 0 Then Exit Sub
        txtCodigo.Enabled = True
        txtCodigo.Text = Dgv1.Rows(e.RowIndex).Cells(0).Value.ToString
        txtCodigo_LostFocus(sender, e)
    End Sub

    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        limpaCampos()
        txtCodigo.Text = "<AUT>"
        txtCodigo.Enabled = False
        ParaGravar(GroupBox2)
        txtnumbanco.Focus()
    End Sub

    Private Function preencheRegistro(vReg As clnBancos) As Boolean
        If txtdescricao.Text.Trim = "" Then
            MsgBox("Informe a descrição", MsgBoxStyle.Information, Me.Text)
            Return False
        End If
        vReg.numbanco = txtnumbanco.Text
        vReg.descricao = txtdescricao.Text
        Return True
    End Function

    Private Sub cmdIncluir_Click(sender As Object, e As EventArgs) Handles cmdIncluir.Click
        If Not PodeIncluir(Me.Name) Then
            MsgBox("Você não tem alçada para incluir", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        Dim vReg As New clnBancos
        If Not preencheRegistro(vReg) Then Exit Sub
        Try
            vReg.Gravar()
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 2, "", vReg.BuscarCod, vdadosoriginais, vdadosatuais, "tbbancos", varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        cmdCancelar_Click(sender, e)
    End Sub

    Private Sub cmdAlterar_Click(sender As Object, e As EventArgs) Handles cmdAlterar.Click
        If Not PodeAlterar(Me.Name) Then
            MsgBox("Você não tem alçada para alterar", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        Dim vReg As New clnBancos
        vReg.idbanco = CInt(txtCodigo.Text)
        If Not preencheRegistro(vReg) Then Exit Sub
        Try
            vReg.Editar()
            vdadosatuais = dadosatuais(Me)
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 3, "", vReg.idbanco, vdadosoriginais, vdadosatuais, "tbbancos", varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        cmdCancelar_Click(sender, e)
    End Sub

    Private Sub cmdExcluir_Click(sender As Object, e As EventArgs) Handles cmdExcluir.Click
        If Not PodeExcluir(Me.Name) Then
            MsgBox("Você não tem alçada para excluir", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(txtCodigo.Text) Then Exit Sub
        If MsgBox("Deseja excluir " & txtdescricao.Text & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.No Then Exit Sub
        Dim vReg As New clnBancos
        vReg.idbanco = CInt(txtCodigo.Text)
        Try
            vReg.Excluir()
            gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 4, "", vReg.idbanco, vdadosoriginais, vdadosatuais, "tbbancos", varCodUsuario)
        Catch ex As Exception
            MsgBox("Ocorreu o erro: " & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        cmdCancelar_Click(sender, e)
    End Sub

    Private Sub cmdCancelar_Click(sender As Object, e As EventArgs) Handles cmdCancelar.Click
        limpaCampos()
        Liberar(GroupBox2)
        cmdCancelar.Enabled = True
        Dgv1.DataSource = New clnBancos().Pesquisar("1", "=", "1", "").Tables(0)
        txtCodigo.Enabled = True
        txtCodigo.Focus()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub limpaCampos()
        txtCodigo.Text = ""
        txtnumbanco.Text = ""
        txtdescricao.Text = ""
    End Sub

End Class
