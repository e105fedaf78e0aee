''' <summary>
''' Saves the trimmed name and registration key into the parameter row with idparametro 1, then
''' copies name, key and validity into the global values and logs the change. Each field must be
''' non-blank and the row must exist; otherwise a message shows and the form stays open with nothing
''' written. Both text boxes share focus handlers that switch between the highlight and default
''' colours.
''' </summary>
Public Class frmRegistro

    ''' <summary>
    ''' Grava na linha de parâmetros (idparametro 1) a razão social e a chave informadas; validade,
    ''' estações e perfil ficam como estão. Quem confere a licença é checaLicenca, no menu principal.
    ''' </summary>
    Private Sub cmdRegistrar_Click(sender As Object, e As EventArgs) Handles cmdRegistrar.Click
        If txtnomerazao.Text.Trim = "" Then
            MsgBox("Informe o nome/razão social", MsgBoxStyle.Exclamation, Me.Text)
            txtnomerazao.Focus()
            Exit Sub
        End If
        If txtchaveproduto.Text.Trim = "" Then
            MsgBox("Informe a chave de registro", MsgBoxStyle.Exclamation, Me.Text)
            txtchaveproduto.Focus()
            Exit Sub
        End If
        Dim p As New clnParametros
        p.Buscar("idparametro", 1)
        ' NumRegistros of 0 means Buscar found no row with idparametro 1, so no field is set or
        ' saved.
        If p.NumRegistros = 0 Then
            MsgBox("Parâmetros do sistema não encontrados", MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End If
        p.nomerazao = txtnomerazao.Text.Trim
        p.chaveproduto = txtchaveproduto.Text.Trim
        p.atualizarRegistro()
        vNomeRazao = p.nomerazao
        vLicenca = p.chaveproduto
        ' The validity is not edited on this form; its global copy is reread from the row as a
        ' short date.
        vValidadeCopia = FormatDateTime(p.validade, DateFormat.ShortDate)
        ' Logged as operation 6 against tbparametros, with no before or after data.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 6, "Registro do sistema", 1, Nothing, Nothing, "tbparametros", varCodUsuario)
        MsgBox("Registro gravado", MsgBoxStyle.Information, Me.Text)
        Me.Close()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub Campos_GotFocus(sender As Object, e As EventArgs) Handles txtnomerazao.GotFocus, txtchaveproduto.GotFocus
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campos_LostFocus(sender As Object, e As EventArgs) Handles txtnomerazao.LostFocus, txtchaveproduto.LostFocus
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

End Class
