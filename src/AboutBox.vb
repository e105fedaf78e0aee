Public Class AboutBox

    Private Sub AboutBox_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        lblProduto.Text = My.Application.Info.ProductName
        lblVersao.Text = "Versão " & My.Application.Info.Version.ToString & "  (sistema " & vVersao & ")"
        lblCopyright.Text = My.Application.Info.Copyright
        lblEmpresa.Text = "Licenciado para: " & vNomeRazao
        txtDescricao.Text = My.Application.Info.Description
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Me.Close()
    End Sub

End Class
