''' <summary>
''' Records the collection of one order item (tbpedidosexames): material, date and time, who
''' collected it and whether the material is still pending. frmResultados fills the id labels.
''' </summary>
Public Class frmColeta

    Private Sub frmColeta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        ' The material text set by the caller is saved before the list is cleared and restored
        ' after refilling, so it survives the reload.
        Dim vMaterial As String = cboidmaterial.Text
        cboidmaterial.Items.Clear()
        ' Without an exam id the material list stays empty, and only typed text remains.
        If IsNumeric(lblidexame.Text) Then
            Dim fExames As New clnExames
            Dim ds As DataSet = fExames.PesquisarMateriais("tbexames.idexame", "=", lblidexame.Text, "System.Integer")
            For Each r As DataRow In ds.Tables(0).Rows
                cboidmaterial.Items.Add(r("descricao"))
            Next
        End If
        cboidmaterial.Text = vMaterial
        EncheComboDesc(cboidfuncionariocoleta, "tbfuncionarios", "nome", "idfuncionario", "nome")

        ' Today and the current time are defaults, replaced below by any values already stored for
        ' the item.
        dtpdatacoleta.Value = Date.Today
        mskhorariocoleta.Text = Format(Now, "HH:mm")
        If Not IsNumeric(lblidpedidoexame.Text) Then Exit Sub
        Dim fItem As New clnPedidosexames
        fItem.Buscar("idpedidoexame", CInt(lblidpedidoexame.Text))
        If fItem.NumRegistros = 0 Then Exit Sub
        ' A year of 1900 or earlier counts as no collection date, so the default stays.
        If fItem.datacoleta.Year > 1900 Then dtpdatacoleta.Value = fItem.datacoleta
        If fItem.horariocoleta <> "" Then mskhorariocoleta.Text = fItem.horariocoleta
        ' Any nonzero value counts as pending.
        chkmaterialpendente.Checked = fItem.materialpendente <> 0
        If fItem.idfuncionariocoleta > 0 Then
            lblidfuncionariocoleta.Text = fItem.idfuncionariocoleta
            BuscaDescricao(cboidfuncionariocoleta, "tbfuncionarios", "idfuncionario", fItem.idfuncionariocoleta, "nome")
        End If
    End Sub

    Private Sub cboidmaterial_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidmaterial.SelectedIndexChanged
        BuscaCodigoLabel(lblidmaterial, "tbmateriais", "descricao", cboidmaterial.Text, "idmaterial", 0)
    End Sub

    Private Sub cboidfuncionariocoleta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidfuncionariocoleta.SelectedIndexChanged
        BuscaCodigoLabel(lblidfuncionariocoleta, "tbfuncionarios", "nome", cboidfuncionariocoleta.Text, "idfuncionario", 0)
    End Sub

    Private Sub campo_GotFocus(sender As Object, e As EventArgs) Handles cboidmaterial.GotFocus, mskhorariocoleta.GotFocus, cboidfuncionariocoleta.GotFocus
        CType(sender, Control).BackColor = vCorDestaqueCampo
    End Sub

    Private Sub campo_LostFocus(sender As Object, e As EventArgs) Handles cboidmaterial.LostFocus, mskhorariocoleta.LostFocus, cboidfuncionariocoleta.LostFocus
        CType(sender, Control).BackColor = vCorPadraoCampo
    End Sub

    Private Sub cmdGravar_Click(sender As Object, e As EventArgs) Handles cmdGravar.Click
        ' Without an item id nothing is saved and no message is shown.
        If Not IsNumeric(lblidpedidoexame.Text) Then Exit Sub
        ' Material is optional, but typed text must match a tbmateriais description; the check
        ' also refreshes lblidmaterial.
        If cboidmaterial.Text.Trim <> "" Then
            If Not BuscaCodigoLabel(lblidmaterial, "tbmateriais", "descricao", cboidmaterial.Text, "idmaterial", 0) Then
                MsgBox("Material biológico não cadastrado", MsgBoxStyle.Information, Me.Text)
                Exit Sub
            End If
        End If
        ' An empty employee combo clears its label, so Val below gives 0.
        If cboidfuncionariocoleta.Text.Trim = "" Then lblidfuncionariocoleta.Text = ""
        Dim fItem As New clnPedidosexames
        ' The item is read again first, so fields not set below keep the values just read.
        fItem.Buscar("idpedidoexame", CInt(lblidpedidoexame.Text))
        If fItem.NumRegistros = 0 Then
            MsgBox("Exame do pedido não encontrado", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        fItem.idpedidoexame = CInt(lblidpedidoexame.Text)
        If IsNumeric(lblidmaterial.Text) Then fItem.idmaterial = CInt(lblidmaterial.Text)
        fItem.datacoleta = dtpdatacoleta.Value.Date
        fItem.horariocoleta = mskhorariocoleta.Text
        fItem.materialpendente = IIf(chkmaterialpendente.Checked, 1, 0)
        fItem.idfuncionariocoleta = Val(lblidfuncionariocoleta.Text)
        Try
            fItem.EditarBasico()
        Catch ex As Exception
            MsgBox("Erro gravando a coleta: " & Chr(13) & ex.Message, MsgBoxStyle.Critical, Me.Text)
            Exit Sub
        End Try
        ' The log is written only after a successful save, with the order id as record and the
        ' order and exam in its text.
        gravaLog(vUsuario, vOperador, Me.Name, Me.Text, 5, "Coleta. Pedido: " & lblidpedido.Text & " Exame: " & lblDescExame.Text, Val(lblidpedido.Text), Nothing, Nothing, "tbpedidosexames", varCodUsuario)
        Me.Close()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
