Imports System.IO

''' <summary>
''' Form that dumps the configured database to a .sql file, records each dump in tbbackups and lists
''' the recorded dumps, newest first.
''' </summary>
Public Class frmBackup

    ' Reaberta (ShowDialog) pelo menu e pela saída do sistema: prepara a tela toda vez que aparece.
    Private Sub frmBackup_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged also fires when the form hides; leaving early then avoids reloading the
        ' list while it closes.
        If Not Me.Visible Then Exit Sub
        ConfigForm(Me)
        ' Without a configured backup folder, the user's Documents folder is suggested.
        txtpasta.Text = IIf(Trim(vPastaUtilBackup) <> "", vPastaUtilBackup, My.Computer.FileSystem.SpecialDirectories.MyDocuments)
        lblStatus.Text = ""
        CarregaBackups()
    End Sub

    Private Sub CarregaBackups()
        Dim vBkp As New clnBackups
        ' The third argument carries both the value and the ordering, so the result is every
        ' backup with id above 0, newest first.
        dgvBackups.DataSource = vBkp.Pesquisar("idbackup", ">", "0 order by idbackup desc", "").Tables(0)
    End Sub

    Private Sub btnPasta_Click(sender As Object, e As EventArgs) Handles btnPasta.Click
        Using vDlg As New FolderBrowserDialog
            vDlg.SelectedPath = txtpasta.Text
            If vDlg.ShowDialog(Me) = DialogResult.OK Then txtpasta.Text = vDlg.SelectedPath
        End Using
    End Sub

    ''' <summary>
    ''' Copia o banco com o mysqldump do servidor configurado para um arquivo .sql na pasta escolhida
    ''' e registra a cópia em tbbackups.
    ''' </summary>
    Private Sub cmdBackup_Click(sender As Object, e As EventArgs) Handles cmdBackup.Click
        If txtpasta.Text.Trim = "" OrElse Not Directory.Exists(txtpasta.Text.Trim) Then
            MsgBox("Informe uma pasta existente para a cópia", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' The name follows database_yyyyMMdd_HHmmss.sql. Two dumps in the same second would use
        ' the same file name.
        Dim vArquivo As String = Path.Combine(txtpasta.Text.Trim, vDataBaseName & "_" & Date.Now.ToString("yyyyMMdd_HHmmss") & ".sql")
        ' mysqldump is started by name only, so it must be found through the PATH.
        ' --single-transaction takes a consistent snapshot, --routines includes stored procedures
        ' and functions, and --result-file writes straight to the chosen file.
        Dim psi As New ProcessStartInfo("mysqldump", "--host=" & vIPServer & " --port=" & vPortaBase & " --user=" & vUserBanco & " --password=" & vPswBanco &
                                        " --routines --single-transaction --result-file=""" & vArquivo & """ " & vDataBaseName)
        psi.UseShellExecute = False
        psi.CreateNoWindow = True
        ' Standard error is redirected so its text can be shown. It is read to the end before
        ' WaitForExit, so the process cannot stall on a full pipe.
        psi.RedirectStandardError = True
        Dim vErro As String = ""
        Me.Cursor = Cursors.WaitCursor
        lblStatus.Text = "Copiando para " & vArquivo & " ..."
        lblStatus.Refresh()
        Try
            Using pr As Process = Process.Start(psi)
                vErro = pr.StandardError.ReadToEnd
                pr.WaitForExit()
                ' Only a non-zero exit code counts as a failure; any warning text from a
                ' successful run is discarded.
                If pr.ExitCode <> 0 Then vErro = "Código " & pr.ExitCode & ": " & vErro Else vErro = ""
            End Using
        Catch ex As Exception
            ' A failure to start, for example when mysqldump is not found, ends up here with the
            ' exception message.
            vErro = ex.Message
        End Try
        Me.Cursor = Cursors.Default
        If vErro <> "" Then
            lblStatus.Text = "A cópia falhou"
            MsgBox("Não foi possível fazer a cópia de segurança" & vbCr & vErro, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End If
        ' The backup is recorded only after a successful dump, and BuscarCod then supplies its id
        ' for the log entry.
        Dim vBkp As New clnBackups
        vBkp.data = Date.Today
        vBkp.localbackup = vArquivo
        vBkp.Gravar()
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 6, "Cópia de segurança", vBkp.BuscarCod, Nothing, Nothing, "tbbackups", varCodUsuario)
        lblStatus.Text = "Cópia gravada em " & vArquivo
        CarregaBackups()
        MsgBox("Cópia de segurança concluída" & vbCr & vArquivo, MsgBoxStyle.Information, Me.Text)
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
