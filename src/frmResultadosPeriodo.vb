''' <summary>
''' Base das telas de resultados liberados num período (frmMonitoramento, frmResultadosInternet): datas,
''' uma opção (chkOpcao), a grade, o botão da tela (btnAcao) e Sair. Cada tela diz a pesquisa e o botão.
''' </summary>
Public Class frmResultadosPeriodo

    Private Sub frmResultadosPeriodo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modJalnenex.ConfigForm(Me)
        dtpdata1.Value = Today.AddDays(-7)
        dtpdata2.Value = Today
        Pesquisar()
    End Sub

    Protected Overridable Sub Pesquisar()
    End Sub

    Private Sub btnPesquisar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPesquisar.Click
        Pesquisar()
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
