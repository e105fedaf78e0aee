Imports MySql.Data.MySqlClient

''' <summary>
''' Impressão da tabela de preços de exames (uma tabela ou todas), por convênio e plano, com a parte do
''' cliente e a do convênio, pela pré-visualização.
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
        Dim clnExames As New clnExames
        Dim dsPrecos As DataSet
        If cboidtabeladeprecos.Text = "TODOS" Then
            dsPrecos = clnExames.PesquisarTabelaDePrecos("preco.descricao", "<>", "''", "System.Integer")
        Else
            dsPrecos = clnExames.PesquisarTabelaDePrecos("preco.descricao", "=", "'" + MySqlHelper.EscapeString(cboidtabeladeprecos.Text) + "'", "System.Integer")
        End If
        If dsPrecos.Tables(0).Rows.Count = 0 Then
            MsgBox("Nenhum preço de exame cadastrado para " & cboidtabeladeprecos.Text, MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Dim lista As New clsImpressaoLista("TABELA DE PREÇOS DE EXAMES", "Tabela: " & cboidtabeladeprecos.Text, dsPrecos.Tables(0),
                                           New String() {"descpreco", "nomeconvenio", "descplano", "exame", "codamb", "ch", "valor", "totalcliente", "totalconvenio"},
                                           New String() {"Tabela", "Convênio", "Plano", "Exame", "AMB", "CH", "Valor", "Cliente", "Convênio"},
                                           New Integer() {80, 100, 70, 150, 60, 30, 60, 50, 50})
        lista.Visualizar(Me)
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
