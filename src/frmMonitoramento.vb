Imports MySql.Data.MySqlClient

''' <summary>
''' Monitoramento dos resultados liberados no período (só os ainda não impressos, se marcado): o laudo
''' escolhido na grade é impresso por frmImpLaudos, que lê lblidexamelaudo desta tela.
''' </summary>
Public Class frmMonitoramento
    Inherits frmResultadosPeriodo

    Public Sub New()
        Name = "frmMonitoramento"
        Text = "Monitoramento de Resultados"
        chkOpcao.Text = "Somente não impressos"
        btnAcao.Text = "&Imprimir"
    End Sub

    Protected Overrides Sub Pesquisar()
        Dim vSql As String = "Select pel.idpedidoexamelaudo, pe.idpedido, p.data, c.idcliente, c.nome as cliente, c.email, p.idrequisitante, " &
            "e.descricao as exame, el.descricao as leiaute, pel.idexamelaudo, pel.dataliberacao, pel.dataimpressao " &
            "From tbpedidosexameslaudos pel " &
            "inner join tbpedidosexames pe on pe.idpedidoexame = pel.idpedidoexame " &
            "inner join tbpedidos p on p.idpedido = pe.idpedido " &
            "inner join tbclientes c on c.idcliente = p.idcliente " &
            "inner join tbexames e on e.idexame = pe.idexame " &
            "inner join tbexameslaudos el on el.idexamelaudo = pel.idexamelaudo " &
            "Where pel.dataliberacao between @data1 and @data2 "
        ' Not printed means no print date or a placeholder at or before 1900-01-01; the clause
        ' begins with "and", so it must be appended after the where clause and before the order
        ' by.
        If chkOpcao.Checked Then vSql &= "and (pel.dataimpressao is null or pel.dataimpressao <= '1900-01-01') "
        vSql &= "order by pel.dataliberacao, pe.idpedido"
        Dim cDados As New clsDados
        ' Both pickers are cut to .Date, so each bound is midnight of the chosen day; only the
        ' first table of the data set is bound.
        dgvLaudos.DataSource = cDados.RetornarDataSet(vSql, New MySqlParameter("@data1", dtpdata1.Value.Date), New MySqlParameter("@data2", dtpdata2.Value.Date)).Tables(0)
        ' These columns stay in the grid's data but hidden, because dgvLaudos_SelectionChanged and
        ' btnAcao_Click read them from the current row by name.
        For Each coluna As String In New String() {"idpedidoexamelaudo", "idcliente", "email", "idrequisitante", "idexamelaudo"}
            dgvLaudos.Columns(coluna).Visible = False
        Next
        ' Cleared first so an empty result leaves no old id to pass btnAcao_Click's IsNumeric
        ' check.
        lblidexamelaudo.Text = ""
        lblidpedido.Text = ""
        ' Fills the labels from the current row right away instead of waiting for a
        ' SelectionChanged event.
        If dgvLaudos.Rows.Count > 0 Then dgvLaudos_SelectionChanged(dgvLaudos, EventArgs.Empty)
    End Sub

    Private Sub dgvLaudos_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvLaudos.SelectionChanged
        If dgvLaudos.CurrentRow Is Nothing Then Exit Sub
        lblidexamelaudo.Text = dgvLaudos.CurrentRow.Cells("idexamelaudo").Value.ToString
        lblidpedido.Text = dgvLaudos.CurrentRow.Cells("idpedido").Value.ToString
    End Sub

    Private Sub btnAcao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcao.Click
        If dgvLaudos.CurrentRow Is Nothing Or Not IsNumeric(lblidexamelaudo.Text) Then
            MsgBox("Selecione um resultado na lista", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If Not PodeAcessar("IMPRESSAO") Then
            MsgBox("Desculpe, Você não tem acesso a essa opção", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
            Exit Sub
        End If
        Dim linha As DataGridViewRow = dgvLaudos.CurrentRow
        ' frmImpLaudos is the default form instance and can keep values from an earlier showing,
        ' so the three options are reset every time; note lblidcliente gets the client name and
        ' both lblIdPedidoExame and lblidpedido get the order id.
        frmImpLaudos.Owner = Me
        frmImpLaudos.chkInternet.Checked = False
        frmImpLaudos.chkArquivar.Checked = False
        frmImpLaudos.chkEmail.Checked = False
        frmImpLaudos.lblidcliente.Text = linha.Cells("cliente").Value.ToString
        frmImpLaudos.lblidclienteint.Text = linha.Cells("idcliente").Value.ToString
        frmImpLaudos.lblemail.Text = linha.Cells("email").Value.ToString
        frmImpLaudos.lblidrequisitante.Text = linha.Cells("idrequisitante").Value.ToString
        frmImpLaudos.lblidpedidoexamelaudo.Text = linha.Cells("idpedidoexamelaudo").Value.ToString
        frmImpLaudos.lblidexamelaudo.Text = lblidexamelaudo.Text
        frmImpLaudos.lblIdPedidoExame.Text = lblidpedido.Text
        frmImpLaudos.lblidpedido.Text = lblidpedido.Text
        frmImpLaudos.lbldatapedido.Text = linha.Cells("data").Value.ToString
        frmImpLaudos.ShowDialog()
        ' Searches again after the dialog closes so the grid shows whatever print date is now
        ' stored.
        Pesquisar()
    End Sub

End Class
