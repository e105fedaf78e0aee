Imports System.Drawing.Printing

''' <summary>
''' Recibo avulso: nome, endereço, valor e histórico informados na tela, impresso com o valor por extenso
''' e a data, pela pré-visualização.
''' </summary>
Public Class frmImpRecibo
    ''' <summary>
    ''' Preview renders this document by raising its PrintPage event, which pdoc_PrintPage handles
    ''' through the WithEvents binding.
    ''' </summary>
    Private WithEvents pdoc As New PrintDocument

    Private Sub frmImpRecibo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modJalnenex.ConfigForm(Me)
    End Sub

    Private Sub frmImpRecibo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is turned into Tab, moving focus on, except while txtHistorico has focus, where
        ' the key is left to that control.
        If e.KeyChar = Convert.ToChar(13) And Not txtHistorico.Focused Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four input fields. The color is set through the late-bound sender.
    ''' </summary>
    Private Sub Campo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNome.GotFocus, txtEndereco.GotFocus, mskValor.GotFocus, txtHistorico.GotFocus
        sender.BackColor = vCorDestaqueCampo
    End Sub

    Private Sub Campo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNome.LostFocus, txtEndereco.LostFocus, mskValor.LostFocus, txtHistorico.LostFocus
        sender.BackColor = vCorPadraoCampo
    End Sub

    ''' <summary>
    ''' Both this and Campo_LostFocus run when mskValor loses focus. Numeric text is rewritten with
    ''' exactly two decimals, and text that is not numeric is left as typed.
    ''' </summary>
    Private Sub mskValor_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskValor.LostFocus
        If IsNumeric(mskValor.Text) Then mskValor.Text = FormatNumber(CDec(mskValor.Text), 2)
    End Sub

    Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImprimir.Click
        If txtNome.Text.Trim = "" Then
            MsgBox("Informe o nome de quem pagou", MsgBoxStyle.Exclamation, Me.Text)
            txtNome.Focus()
            Exit Sub
        End If
        ' OrElse skips CDec when the text is not numeric, so a bad value shows the message instead
        ' of throwing.
        If Not IsNumeric(mskValor.Text) OrElse CDec(mskValor.Text) <= 0 Then
            MsgBox("Informe um valor maior que zero", MsgBoxStyle.Exclamation, Me.Text)
            mskValor.Focus()
            Exit Sub
        End If
        ' Using disposes the dialog after it closes, while pdoc stays alive for the next print.
        Using dlg As New PrintPreviewDialog
            dlg.Document = pdoc
            dlg.WindowState = FormWindowState.Maximized
            dlg.ShowDialog(Me)
        End Using
    End Sub

    Private Sub pdoc_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles pdoc.PrintPage
        Dim fonteTitulo As New Font("Arial", 16, FontStyle.Bold)
        Dim fonteNormal As New Font("Arial", 11)
        Dim fonteNegrito As New Font("Arial", 11, FontStyle.Bold)
        Dim esquerda As Single = e.MarginBounds.Left
        Dim largura As Single = e.MarginBounds.Width
        Dim y As Single = e.MarginBounds.Top
        ' The amount is read again at print time and relies on the checks in cmdImprimir_Click
        ' having passed.
        Dim vValor As Decimal = CDec(mskValor.Text)

        e.Graphics.DrawString(vNomeFantasia, fonteNegrito, Brushes.Black, esquerda, y)
        y += fonteNegrito.GetHeight(e.Graphics) * 2
        e.Graphics.DrawString("RECIBO", fonteTitulo, Brushes.Black, esquerda, y)
        Dim vTextoValor As String = "R$ " & FormatNumber(vValor, 2)
        ' Right-aligns the amount: x is the right margin minus the measured text width.
        e.Graphics.DrawString(vTextoValor, fonteTitulo, Brushes.Black, esquerda + largura - e.Graphics.MeasureString(vTextoValor, fonteTitulo).Width, y)
        y += fonteTitulo.GetHeight(e.Graphics) * 2

        Dim vTexto As String = "Recebemos de " & txtNome.Text.Trim
        If txtEndereco.Text.Trim <> "" Then vTexto &= ", " & txtEndereco.Text.Trim
        vTexto &= ", a quantia de R$ " & FormatNumber(vValor, 2) & " (" & Extenso(vValor) & ")"
        If txtHistorico.Text.Trim <> "" Then vTexto &= ", referente a " & txtHistorico.Text.Trim
        vTexto &= "."
        ' The height is measured with wrapping at the margin width, so the rectangle holds the
        ' whole paragraph however many lines it takes.
        Dim vAltura As Single = e.Graphics.MeasureString(vTexto, fonteNormal, CInt(largura)).Height
        e.Graphics.DrawString(vTexto, fonteNormal, Brushes.Black, New RectangleF(esquerda, y, largura, vAltura))
        y += vAltura + fonteNormal.GetHeight(e.Graphics) * 2

        ' The quoted 'de' stays literal and the month name follows the current culture. The city
        ' and comma appear only when vCidadePadrao is not empty.
        e.Graphics.DrawString(IIf(vCidadePadrao <> "", vCidadePadrao & ", ", "") & Format(Today, "dd 'de' MMMM 'de' yyyy") & ".", fonteNormal, Brushes.Black, esquerda, y)
        y += fonteNormal.GetHeight(e.Graphics) * 4
        ' The signature line covers the right half of the margin area, with vNomeRazao printed
        ' just below it.
        e.Graphics.DrawLine(Pens.Black, esquerda + largura / 2, y, esquerda + largura, y)
        e.Graphics.DrawString(vNomeRazao, fonteNormal, Brushes.Black, esquerda + largura / 2, y + 2)
        e.HasMorePages = False
    End Sub

    Private Sub btnSair_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
