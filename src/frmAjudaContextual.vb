''' <summary>
''' A contextual help window whose only action is closing itself.
''' </summary>
Public Class frmAjudaContextual


    Private Sub FrmAjudaContextual_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    Private Sub BtnFechar_Click(sender As Object, e As EventArgs) Handles btnFechar.Click
        Me.Close()
    End Sub
End Class
