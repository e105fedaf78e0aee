Partial Public Class frmImpPedido
    Inherits System.Windows.Forms.Form

    Private Sub frmImpPedido_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' F12 runs the same print routine as the print button; every other key does nothing here.
        If e.KeyValue = Keys.F12 Then
            Call cmdImprimir_Click(sender, e)
        End If

        ' Every key, not only F12, is marked as handled.
        e.Handled = True

    End Sub

    Private Sub frmImpPedido_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ConfigForm(Me)

        ' The order id is left-padded with zeros to eight digits before formatting, so "123"
        ' becomes "00000123".
        lblCodBarra.Text = formataCodigoBarras(lblidpedidoexame.Text.PadLeft(8, "0"))
        lblNumero.Text = formataCodigoBarras(lblidpedidoexame.Text.PadLeft(8, "0"))

        With New clnParametros
            .Buscar("idparametro", 1)
            ' Settings apply only when exactly one parameter record is found; otherwise the
            ' current values stay.
            If .NumRegistros = 1 Then
                chkCupom.Checked = (.saidapadrao = 0)

                ' A stored width of 0 selects 36; any other value selects 52.
                If .larguracupom = 0 Then
                    vLarguraCupom = 36
                Else
                    vLarguraCupom = 52
                End If

                vMostrarCB = (.mostrarcod = 1)
            End If

        End With

    End Sub

    Private Sub chkinstrucoescoleta_CheckedChanged(sender As Object, e As EventArgs) Handles chkinstrucoescoleta.CheckedChanged
        ' The pending box can be changed only while collection instructions are checked.
        chkpendente.Enabled = chkinstrucoescoleta.Checked
    End Sub

End Class
