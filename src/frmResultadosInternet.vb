Imports MySql.Data.MySqlClient

''' <summary>
''' Pedidos com resultados liberados no período e ainda não enviados à internet: os marcados na grade
''' são enviados um a um por frmImpLaudos (FTP ou base web, conforme os parâmetros; também por e-mail se
''' marcado).
''' </summary>
Public Class frmResultadosInternet
    Inherits frmResultadosPeriodo

    ''' <summary>
    ''' The constructor only relabels the inherited controls. The base form's Load sets a seven-day
    ''' range and calls Pesquisar, so the query below runs as soon as the screen opens.
    ''' </summary>
    Public Sub New()
        Name = "frmResultadosInternet"
        Text = "Enviar Resultados para a Internet"
        chkOpcao.Text = "Enviar também por e-mail"
        chkOpcao.Checked = False
        btnAcao.Text = "&Enviar"
    End Sub

    ''' <summary>
    ''' Returns one row per order that has results released between the two dates with a send status
    ''' that is null or 0. count(*) gives how many such results the order has, and min() picks the
    ''' lowest result id, which is handed to frmImpLaudos.
    ''' </summary>
    Protected Overrides Sub Pesquisar()
        Dim cDados As New clsDados
        Dim ds As DataSet = cDados.RetornarDataSet("Select pe.idpedido, p.data, c.idcliente, c.nome as cliente, c.email, p.idrequisitante, min(pel.idpedidoexamelaudo) as idpedidoexamelaudo, count(*) as resultados " &
            "From tbpedidosexameslaudos pel " &
            "inner join tbpedidosexames pe on pe.idpedidoexame = pel.idpedidoexame " &
            "inner join tbpedidos p on p.idpedido = pe.idpedido " &
            "inner join tbclientes c on c.idcliente = p.idcliente " &
            "Where pel.dataliberacao between @data1 and @data2 and ifnull(pel.statusenviointernet, 0) = 0 " &
            "group by pe.idpedido, p.data, c.idcliente, c.nome, c.email, p.idrequisitante order by pe.idpedido",
            New MySqlParameter("@data1", dtpdata1.Value.Date), New MySqlParameter("@data2", dtpdata2.Value.Date))
        ' The check column is inserted in front (ordinal 0) and ticked on every row, so every
        ' listed order is sent unless it is unticked.
        ds.Tables(0).Columns.Add("enviar", GetType(Boolean)).SetOrdinal(0)
        For Each linha As DataRow In ds.Tables(0).Rows
            linha("enviar") = True
        Next
        dgvLaudos.DataSource = ds.Tables(0)
        ' The id columns stay in the table because btnAcao_Click reads them from the row cells;
        ' they are only hidden.
        For Each coluna As String In New String() {"idcliente", "idrequisitante", "idpedidoexamelaudo"}
            dgvLaudos.Columns(coluna).Visible = False
        Next
        ' Only the enviar check box is editable; every other column is read-only.
        For Each coluna As DataGridViewColumn In dgvLaudos.Columns
            coluna.ReadOnly = (coluna.Name <> "enviar")
        Next
    End Sub

    ''' <summary>
    ''' Walks the grid in its current order and opens one modal frmImpLaudos dialog per checked
    ''' order.
    ''' </summary>
    Private Sub btnAcao_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAcao.Click
        If Not PodeAcessar("IMPRESSAO") Then
            MsgBox("Desculpe, Você não tem acesso a essa opção", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' EndEdit commits a check box that is still being edited; without it the last click could
        ' be missed by the loop.
        dgvLaudos.EndEdit()
        Dim vEnviados As Integer = 0
        Dim cDados As New clsDados
        For Each linha As DataGridViewRow In dgvLaudos.Rows
            If Not CBool(linha.Cells("enviar").Value) Then Continue For
            ' lblidpedido holds the current order id, which is parsed for the update and copied
            ' into frmImpLaudos below.
            lblidpedido.Text = linha.Cells("idpedido").Value.ToString
            ' Ficam selecionados, para o envio, os resultados liberados do pedido ainda não enviados.
            cDados.ExecutarComando("update tbpedidosexameslaudos pel inner join tbpedidosexames pe on pe.idpedidoexame = pel.idpedidoexame " &
                                   "set pel.selecionado = (pel.dataliberacao > '1900-01-01' and ifnull(pel.statusenviointernet, 0) = 0) where pe.idpedido = @idpedido",
                                   New MySqlParameter("@idpedido", CInt(lblidpedido.Text)))
            ' Every field frmImpLaudos reads is assigned again for each row, so no value from the
            ' previous order carries over.
            frmImpLaudos.Owner = Me
            frmImpLaudos.chkInternet.Checked = True
            frmImpLaudos.chkArquivar.Checked = False
            ' E-mail is ticked only when the option is checked and the client's address is not
            ' blank.
            frmImpLaudos.chkEmail.Checked = chkOpcao.Checked And linha.Cells("email").Value.ToString.Trim <> ""
            frmImpLaudos.chkNaoMostrarMsg.Checked = True
            frmImpLaudos.lblemail.Text = linha.Cells("email").Value.ToString
            frmImpLaudos.lblidcliente.Text = linha.Cells("cliente").Value.ToString
            frmImpLaudos.lblidclienteint.Text = linha.Cells("idcliente").Value.ToString
            frmImpLaudos.lblidrequisitante.Text = linha.Cells("idrequisitante").Value.ToString
            frmImpLaudos.lblidpedidoexamelaudo.Text = linha.Cells("idpedidoexamelaudo").Value.ToString
            frmImpLaudos.lblIdPedidoExame.Text = lblidpedido.Text
            frmImpLaudos.lblidpedido.Text = lblidpedido.Text
            frmImpLaudos.lbldatapedido.Text = linha.Cells("data").Value.ToString
            frmImpLaudos.lblidadestr.Text = ""
            frmImpLaudos.ShowDialog()
            ' Counts orders whose dialog was shown, whatever the dialog did.
            vEnviados += 1
        Next
        ' Zero means no row was ticked. Otherwise the query runs again, so the list reflects the
        ' send status as it is after the dialogs.
        If vEnviados = 0 Then
            MsgBox("Marque ao menos um pedido para enviar", MsgBoxStyle.Exclamation, Me.Text)
        Else
            MsgBox(vEnviados & " pedido(s) processado(s) para envio à internet", MsgBoxStyle.Information, Me.Text)
            Pesquisar()
        End If
    End Sub

End Class
