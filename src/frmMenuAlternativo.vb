''' <summary>
''' Side panel of shortcut buttons that drives the main MDI form rather than opening screens itself:
''' each click handler calls PerformClick on one item of mdiMenuPrinJalnenex, so whatever that
''' item's Click handler does is what the button does. The Load handler also reads the main form's
''' client height and menu strip, so this panel depends on mdiMenuPrinJalnenex already being built
''' and laid out.
''' </summary>
Public Class frmMenuAlternativo

    ''' <summary>Botões do menu alternativo: cada um aciona a opção equivalente do menu principal.</summary>
    Private Sub frmMenuAlternativo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Paints the form with the red, green and blue parts of the shared background color
        ' vCorFundoFormulario.
        aplicarCor(Me, vCorFundoFormulario.R, vCorFundoFormulario.G, vCorFundoFormulario.B)
        ' Fits the panel below the main menu strip with a 40-pixel margin, e.g. a 700-pixel client
        ' area and a 24-pixel strip give 700 - 24 - 40 = 636.
        Me.Height = mdiMenuPrinJalnenex.ClientSize.Height - mdiMenuPrinJalnenex.MenuStrip.Height - 40
    End Sub

    Private Sub btnPedidos_Click(sender As Object, e As EventArgs) Handles btnPedidos.Click
        ' Same pattern for every button below: only the main menu item is triggered, so a change
        ' there changes this button too.
        mdiMenuPrinJalnenex.pedidosMenu.PerformClick()
    End Sub

    Private Sub btnResultados_Click(sender As Object, e As EventArgs) Handles btnResultados.Click
        mdiMenuPrinJalnenex.DigitaçãoDeResultadosToolStripMenuItem.PerformClick()
    End Sub

    Private Sub btnImpressao_Click(sender As Object, e As EventArgs) Handles btnImpressao.Click
        mdiMenuPrinJalnenex.impressaoExameMenu.PerformClick()
    End Sub

    Private Sub btnClientes_Click(sender As Object, e As EventArgs) Handles btnClientes.Click
        mdiMenuPrinJalnenex.clientesMenu.PerformClick()
    End Sub

    Private Sub btnOrcamentos_Click(sender As Object, e As EventArgs) Handles btnOrcamentos.Click
        mdiMenuPrinJalnenex.OrçamentosDeExamesToolStripMenuItem.PerformClick()
    End Sub

    Private Sub btnRequisitantes_Click(sender As Object, e As EventArgs) Handles btnRequisitantes.Click
        mdiMenuPrinJalnenex.requisitantesMenu.PerformClick()
    End Sub

    Private Sub btnCaixa_Click(sender As Object, e As EventArgs) Handles btnCaixa.Click
        mdiMenuPrinJalnenex.MovimentaçãoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub btnLogOff_Click(sender As Object, e As EventArgs) Handles btnLogOff.Click
        mdiMenuPrinJalnenex.btnLogOffMenu.PerformClick()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        mdiMenuPrinJalnenex.ExitToolStripMenuItem.PerformClick()
    End Sub

End Class
