''' <summary>
''' Records the delivery of an order's results: the layouts (tbpedidosexameslaudos) marked on the
''' grid get the delivery date, time and who received them.
''' </summary>
Public Class frmEntregar

    ''' <summary>
    ''' Load reads lblcliente and, through CarregaDados, lblidpedido, so the caller must fill both
    ''' labels before the form is shown. The time defaults to 24-hour HH:mm, for example 14:05.
    ''' </summary>
    Private Sub frmEntregar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        dtpdataentrega.Value = Date.Today
        mskhorarioentrega.Text = Format(Now, "HH:mm")
        txtentreguepara.Text = lblcliente.Text
        CarregaDados()
    End Sub

    Private Sub CarregaDados()
        ' Columns are cleared first so a reload does not stack a second checkbox column. Without a
        ' numeric order id the grid stays empty.
        Dgv1.Columns.Clear()
        If Not IsNumeric(lblidpedido.Text) Then Exit Sub
        Dim cDados As New clsDados
        Dim ds As DataSet = cDados.RetornarDataSet(
            "select l.idpedidoexamelaudo, e.descricao as exame, l.dataliberacao, l.dataentrega, l.entreguepara, l.selecionado " &
            "from jalnenex.tbpedidosexameslaudos l " &
            "inner join jalnenex.tbpedidosexames p on p.idpedidoexame = l.idpedidoexame " &
            "inner join jalnenex.tbexames e on e.idexame = p.idexame " &
            "where p.idpedido = @idpedido order by e.descricao",
            New MySql.Data.MySqlClient.MySqlParameter("@idpedido", CInt(lblidpedido.Text)))
        ' The unbound checkbox column is added before binding, so it stays first and the query
        ' columns follow it.
        Dim marcar As New DataGridViewCheckBoxColumn
        marcar.Name = "entregar"
        marcar.HeaderText = "Entregar"
        Dgv1.Columns.Add(marcar)
        Dgv1.DataSource = ds.Tables(0)
        For Each c As DataGridViewColumn In Dgv1.Columns
            ' Only the checkbox can be edited. The data columns are display only.
            c.ReadOnly = c.Name <> "entregar"
        Next
        ' Results not yet delivered come marked, of those the results screen left selected.
        For Each r As DataGridViewRow In Dgv1.Rows
            ' And does not short-circuit, so both sides are always evaluated. A null selecionado
            ' becomes "" through ToString, and Val turns it into 0. Example: dataentrega null with
            ' selecionado 1 gives a mark; a filled dataentrega gives no mark.
            r.Cells("entregar").Value = IsDBNull(r.Cells("dataentrega").Value) And Val(r.Cells("selecionado").Value.ToString) <> 0
        Next
    End Sub

    Private Sub chkTodos_CheckedChanged(sender As Object, e As EventArgs) Handles chkTodos.CheckedChanged
        For Each r As DataGridViewRow In Dgv1.Rows
            ' This overrides every row, including results already delivered.
            r.Cells("entregar").Value = chkTodos.Checked
        Next
    End Sub

    Private Sub campo_GotFocus(sender As Object, e As EventArgs) Handles txtentreguepara.GotFocus, mskhorarioentrega.GotFocus
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    Private Sub campo_LostFocus(sender As Object, e As EventArgs) Handles txtentreguepara.LostFocus, mskhorarioentrega.LostFocus
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

    Private Sub cmdGravar_Click(sender As Object, e As EventArgs) Handles cmdGravar.Click
        ' EndEdit commits a checkbox still being edited; without it the last click might not be
        ' read.
        Dgv1.EndEdit()
        If txtentreguepara.Text.Trim = "" Then
            MsgBox("Informe para quem o resultado foi entregue", MsgBoxStyle.Information, Me.Text)
            txtentreguepara.Focus()
            Exit Sub
        End If
        Dim cDados As New clsDados
        Dim vQtd As Integer = 0
        ' Each marked row is updated by its own command. If one fails, the earlier rows stay
        ' updated, the error is shown and the form stays open.
        Try
            For Each r As DataGridViewRow In Dgv1.Rows
                If r.Cells("entregar").Value = True Then
                    ' Every marked row gets the same date, time and recipient. The time is the
                    ' mask text as typed.
                    cDados.ExecutarComando("update jalnenex.tbpedidosexameslaudos set dataentrega = @data, horarioentrega = @horario, entreguepara = @para where idpedidoexamelaudo = @id",
                        New MySql.Data.MySqlClient.MySqlParameter("@data", dtpdataentrega.Value.Date),
                        New MySql.Data.MySqlClient.MySqlParameter("@horario", mskhorarioentrega.Text),
                        New MySql.Data.MySqlClient.MySqlParameter("@para", txtentreguepara.Text),
                        New MySql.Data.MySqlClient.MySqlParameter("@id", CInt(r.Cells("idpedidoexamelaudo").Value)))
                    vQtd += 1
                End If
            Next
        Catch ex As Exception
            MsgBox("Erro gravando a entrega: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        ' vQtd counts the updates made, so zero means no row was marked.
        If vQtd = 0 Then
            MsgBox("Marque os resultados entregues", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        Me.Close()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
