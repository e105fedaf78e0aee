Public Class frmConsultaLog

    ''' <summary>
    ''' Tag traz o nome da tela que abriu a consulta; o código do registro vem do txtCodigo dela.
    ''' Sem tela dona, mostra os últimos registros de toda a auditoria. Carrega a cada vez que aparece,
    ''' pois as telas reabrem a mesma janela (ShowDialog).
    ''' </summary>
    Private Sub frmConsultaLog_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then Exit Sub
        ConfigForm(Me)
        Dim vLog As New clnLog
        Dim vTela As String = IIf(Me.Tag Is Nothing, "", Me.Tag)
        Dim vCodigo As String = ""
        If Me.Owner IsNot Nothing Then
            Dim vAchados As Control() = Me.Owner.Controls.Find("txtCodigo", True)
            If vAchados.Length > 0 Then vCodigo = vAchados(0).Text
        End If
        If vTela <> "" And IsNumeric(vCodigo) Then
            lblTitulo.Text = "Auditoria do registro " & vCodigo & " (" & vTela & ")"
            dgvLog.DataSource = vLog.Buscar2(vTela, "idregistro", CInt(vCodigo), 500).Tables(0)
        Else
            lblTitulo.Text = "Auditoria: últimos registros"
            dgvLog.DataSource = vLog.Buscar2("TODOS", "1", 1, 500).Tables(0)
        End If
        dgvLogRegistro.DataSource = Nothing
    End Sub

    Private Sub dgvLog_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLog.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Dim vReg As New clnLogregistro
        dgvLogRegistro.DataSource = vReg.Pesquisar("idlog", "=", CInt(dgvLog.Rows(e.RowIndex).Cells("idlog").Value).ToString, "").Tables(0)
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub frmConsultaLog_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Tag = Nothing
    End Sub

End Class
