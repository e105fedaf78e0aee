''' <summary>
''' Runs a table update on demand, picking one of two routines by the storage method and reporting
''' success or error in a message box. The btnInternet handler resets the progress bar and hands
''' lblAtual to the update routine, and every change to that label's text advances the bar. The
''' shared strConexao value is saved when the form is built and restored when it closes.
''' </summary>
Public Class frmAtualizaTabelasWeb
    ''' <summary>
    ''' Captured at construction, so any change to strConexao made while the form is open is undone
    ''' on close.
    ''' </summary>
    Dim strConexaoOriginal As String = strConexao

    Private Sub frmAtualizaTabelasWeb_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()

    End Sub

    Private Sub btnInternet_Click(sender As Object, e As EventArgs) Handles btnInternet.Click
        Me.Cursor = Cursors.WaitCursor
        ProgressBar1.Visible = False
        ProgressBar1.Minimum = 0
        ' Twelve changes to lblAtual's text fill the bar, and further steps stay at the maximum.
        ProgressBar1.Maximum = 12
        ProgressBar1.Step = 1
        ' Only Versao2 takes the first branch, and every other storage method goes through
        ' atualizaTabelasWeb.
        If vMetodoArmazenamento = EnmMetodosArmazenamento.Versao2 Then
            If sincronizarExamesJalnenexMonitor(Me, 0) = True Then
                Me.Cursor = Cursors.Default
                MsgBox("Concluído", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            Else
                Me.Cursor = Cursors.Default
                MsgBox("Erro na execução", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            End If

        Else
            If atualizaTabelasWeb(lblAtual) = True Then
                Me.Cursor = Cursors.Default
                MsgBox("Concluído", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            Else
                Me.Cursor = Cursors.Default
                MsgBox("Erro na execução", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            End If
        End If
    End Sub

    Private Sub lblAtual_Click(sender As Object, e As EventArgs) Handles lblAtual.Click

    End Sub

    Private Sub lblAtual_TextChanged(sender As Object, e As EventArgs) Handles lblAtual.TextChanged
        ' One step for each text change of lblAtual.
        ProgressBar1.PerformStep()
    End Sub

    Private Sub frmAtualizaTabelasWeb_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Puts back the value saved in strConexaoOriginal.
        strConexao = strConexaoOriginal

    End Sub
End Class
