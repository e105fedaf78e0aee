''' <summary>
''' Shows the system and database versions stored in parameter record 1 beside the running program's
''' version, with a hint on how to update the database.
''' </summary>
Public Class frmNotasVersao

    Private Sub frmNotasVersao_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        Dim p As New clnParametros
        ' Only the row whose idparametro is 1 is read for both stored versions.
        p.Buscar("idparametro", 1)
        rtbNotas.Text = "Versão do sistema: " & p.versaosistema & vbCrLf &
                        "Versão do banco de dados: " & p.versaobanco & vbCrLf &
                        "Versão do programa: " & Application.ProductVersion & vbCrLf & vbCrLf &
                        "Para atualizar o banco de dados use Manutenção > Atualizar versão do banco de dados."
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
