''' <summary>
''' Prints the sample labels of an order: one label per exam line (times the number asked), with
''' the client's name, the order number, the exam and its material.
''' </summary>
Public Class frmImpEtiqPedido

    ''' <summary>
    ''' Each entry is one label as four strings (client name, order number, exam, material).
    ''' cmdImprimir_Click fills it and rpEtiqueta reads it in order.
    ''' </summary>
    Dim vEtiquetas As New List(Of String())
    ''' <summary>
    ''' Index of the next label to draw. It carries over between PrintPage calls, so each new page
    ''' resumes where the previous one stopped.
    ''' </summary>
    Dim vProxima As Integer

    Private Sub frmImpEtiqPedido_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ConfigForm(Me)
        ' The exam grid is loaded only when lblidpedido holds a number. Otherwise it stays empty
        ' and cmdImprimir_Click exits at once.
        If Not IsNumeric(lblidpedido.Text) Then Exit Sub
        Dim n As New clnPedidos
        Dgv1.DataSource = n.PesquisarGridExames("tbpedidosexames.idpedido", "=", CInt(lblidpedido.Text), "System.Integer").Tables(0)
    End Sub

    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        If Dgv1.Rows.Count = 0 Then Exit Sub
        Dim vNome As String = ""
        If IsNumeric(lblidcliente.Text) Then
            Dim fCliente As New clnClientes
            fCliente.Buscar("idcliente", CInt(lblidcliente.Text))
            If fCliente.NumRegistros > 0 Then vNome = fCliente.nome
        End If
        vEtiquetas.Clear()
        For Each r As DataGridViewRow In Dgv1.Rows
            ' An empty, non-numeric or zero quantity still gives one label per exam row. A
            ' quantity of 3 gives three identical labels for each row.
            For i As Integer = 1 To Math.Max(1, CInt(Val(mskqtd.Text)))
                ' The order number is zero-padded to eight characters, e.g. 123 becomes
                ' "00000123".
                vEtiquetas.Add(New String() {vNome, lblidpedido.Text.PadLeft(8, "0"c), r.Cells("exame").Value.ToString, r.Cells("material").Value.ToString})
            Next
        Next
        ' Reset before the preview so the document starts at the first label.
        vProxima = 0
        Dim printEt As New Printing.PrintDocument
        AddHandler printEt.PrintPage, AddressOf rpEtiqueta
        Dim vpreview As New PrintPreviewDialog
        vpreview.Document = printEt
        vpreview.Text = "Etiquetas"
        vpreview.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lays the labels out one under the other, 25 mm high, starting a new page when the page is
    ''' full.
    ''' </summary>
    Private Sub rpEtiqueta(sender As Object, e As Printing.PrintPageEventArgs)
        Dim fonte As New Font("Arial", 8)
        Dim fonteCod As New Font("Courier New", 12, FontStyle.Bold)
        Dim y As Single = e.MarginBounds.Top
        While vProxima < vEtiquetas.Count
            ' Each label takes 100 units. When the next one would pass the bottom margin, the page
            ' ends and PrintPage is raised again for the rest.
            If y + 100 > e.MarginBounds.Bottom Then
                e.HasMorePages = True
                Exit Sub
            End If
            Dim et() As String = vEtiquetas(vProxima)
            e.Graphics.DrawString(et(0), fonte, Brushes.Black, e.MarginBounds.Left, y)
            e.Graphics.DrawString("*" & et(1) & "*", fonteCod, Brushes.Black, e.MarginBounds.Left, y + 16)
            e.Graphics.DrawString(et(2) & " - " & et(3), fonte, Brushes.Black, e.MarginBounds.Left, y + 40)
            y += 100
            vProxima += 1
        End While
        e.HasMorePages = False
        ' Reset after the last page so a second run of the same document, such as printing from
        ' the preview, starts again at the first label.
        vProxima = 0
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

End Class
