Imports System.IO

Public Class frmRestore

    Private Sub frmRestore_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        txtarquivo.Text = ""
        lblStatus.Text = ""
        Dim vBkp As New clnBackups
        ' Fills the list of recorded backups with the newest ones on top. Clicking a row copies
        ' its path into txtarquivo.
        dgvBackups.DataSource = vBkp.Pesquisar("idbackup", ">", "0 order by idbackup desc", "").Tables(0)
    End Sub

    Private Sub dgvBackups_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvBackups.CellClick
        If e.RowIndex < 0 Then Exit Sub
        ' tbbackups guarda o caminho com "/"; volta ao separador desta máquina.
        txtarquivo.Text = dgvBackups.Rows(e.RowIndex).Cells("localbackup").Value.ToString.Replace("/", Path.DirectorySeparatorChar).Replace("\", Path.DirectorySeparatorChar)
    End Sub

    Private Sub btnArquivo_Click(sender As Object, e As EventArgs) Handles btnArquivo.Click
        Using vDlg As New OpenFileDialog
            ' The first filter shows .sql files, and the second allows any file.
            vDlg.Filter = "Cópias de segurança (*.sql)|*.sql|Todos os arquivos|*.*"
            If vDlg.ShowDialog(Me) = DialogResult.OK Then txtarquivo.Text = vDlg.FileName
        End Using
    End Sub

    ''' <summary>Executa o arquivo de cópia no banco do servidor configurado com o cliente mysql.</summary>
    Private Sub cmdRestaurar_Click(sender As Object, e As EventArgs) Handles cmdRestaurar.Click
        ' Trimmed text is used here and when the file is opened below, so surrounding spaces do
        ' not matter.
        If txtarquivo.Text.Trim = "" OrElse Not File.Exists(txtarquivo.Text.Trim) Then
            MsgBox("Informe um arquivo de cópia existente", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' With YesNo buttons, only an explicit No cancels.
        If MsgBox("Os dados atuais serão SUBSTITUÍDOS pelos do arquivo" & vbCr & txtarquivo.Text & vbCr & "Confirma a restauração?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Me.Text) = MsgBoxResult.No Then Exit Sub
        ' Runs the mysql client, found by name on the PATH, against the configured server, port,
        ' user and database.
        Dim psi As New ProcessStartInfo("mysql", "--host=" & vIPServer & " --port=" & vPortaBase & " --user=" & vUserBanco & " --password=" & vPswBanco & " " & vDataBaseName)
        ' Redirecting the process streams requires UseShellExecute set to False.
        psi.UseShellExecute = False
        psi.CreateNoWindow = True
        psi.RedirectStandardInput = True
        psi.RedirectStandardError = True
        Dim vErro As String = ""
        Me.Cursor = Cursors.WaitCursor
        lblStatus.Text = "Restaurando " & txtarquivo.Text & " ..."
        lblStatus.Refresh()
        Try
            Using pr As Process = Process.Start(psi)
                ' The backup file is passed to the client's standard input one line at a time.
                Using vEntrada As New StreamReader(txtarquivo.Text.Trim)
                    Dim vLinha As String = vEntrada.ReadLine
                    While vLinha IsNot Nothing
                        pr.StandardInput.WriteLine(vLinha)
                        vLinha = vEntrada.ReadLine
                    End While
                End Using
                ' Closing standard input tells mysql the script has ended. Without it the process
                ' keeps waiting for input and WaitForExit never returns.
                pr.StandardInput.Close()
                ' Standard output is not redirected, so only the error text is collected.
                vErro = pr.StandardError.ReadToEnd
                pr.WaitForExit()
                ' Only a nonzero exit code counts as failure, and its text is prefixed with the
                ' code. On exit code 0, any text written to standard error is discarded.
                If pr.ExitCode <> 0 Then vErro = "Código " & pr.ExitCode & ": " & vErro Else vErro = ""
            End Using
        Catch ex As Exception
            ' Errors such as mysql not being found, or the file not being readable, are also
            ' reported through vErro.
            vErro = ex.Message
        End Try
        Me.Cursor = Cursors.Default
        If vErro <> "" Then
            lblStatus.Text = "A restauração falhou"
            MsgBox("Não foi possível restaurar a cópia" & vbCr & vErro, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End If
        ' The restore is logged only after it succeeds.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 6, "Restaurou cópia de segurança", 0, Nothing, Nothing, "tbbackups", varCodUsuario)
        lblStatus.Text = "Restauração concluída"
        MsgBox("Restauração concluída" & vbCr & "Entre novamente no sistema", MsgBoxStyle.Information, Me.Text)
        ' The form closes after the user is told to log in again.
        Me.Close()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
