''' <summary>
''' Impressão da tabela de preços de exames (uma tabela ou todas), por convênio e plano, com a parte do
''' cliente e a do convênio, pelo relatório rel_tabprecos de frmImp.
''' </summary>
Public Class frmImpTabelaDePrecos

    Private Sub frmImpTabelaDePrecos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modJalnenex.ConfigForm(Me)
        Dim cDados As New clsDados
        Dim ds As DataSet = cDados.RetornarDataSet("Select descricao From tbtabeladeprecos order by descricao")
        cboidtabeladeprecos.Items.Clear()
        cboidtabeladeprecos.Items.Add("TODOS")
        For Each linha As DataRow In ds.Tables(0).Rows
            cboidtabeladeprecos.Items.Add(linha("descricao").ToString)
        Next
        cboidtabeladeprecos.SelectedIndex = 0
    End Sub

    Private Sub cboidtabeladeprecos_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidtabeladeprecos.GotFocus
        cboidtabeladeprecos.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub cboidtabeladeprecos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboidtabeladeprecos.LostFocus
        cboidtabeladeprecos.BackColor = vCorPadraoCampo
    End Sub

    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        ' frmImp escolhe o relatório pelo título e a tabela (ou TODOS) por lblCod1.
        frmImp.lblCod1.Text = cboidtabeladeprecos.Text
        frmImp.Text = "TABELA DE PREÇOS DE EXAMES"
        frmImp.Owner = Me
        frmImp.ShowDialog()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
