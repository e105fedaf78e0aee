' Prints material for one client, either as label sheets laid out from a stored label definition
' or by handing the client code to frmImp for the client card or the exam-order history. Load
' fills the item list from label definitions and the printer list; picking an item looks up its
' definition and shows the label options when one exists. The print button builds a QR image, then
' either fills a temporary label table and drives a PrintDocument whose PrintPage handler
' rpEtiqueta draws the label grid, or opens frmImp. dsPrint and registroAtual carry the rows and
' the next row to draw across PrintPage calls, so both must be set before printing starts.
' vTamFonteLinha and vLargFonteLinha pass the current slot's font metrics from rpEtiqueta to
' tamanhoMaxString through retornaConteudo.
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Data.SqlClient
Imports System.Text
Imports System.IO
Imports System.Drawing.Imaging

Public Class frmImpClientes

    ''' <summary>
    ''' Index of the next dsPrint row to draw. It persists between PrintPage calls so each page
    ''' continues where the last one stopped, and rpEtiqueta wraps it back to 0 once it reaches the
    ''' row count.
    ''' </summary>
    Dim registroAtual As Integer = 0
    ''' <summary>
    ''' Rows filled by imprimeEtiquetas and read by rpEtiqueta and retornaConteudo, one row per
    ''' label.
    ''' </summary>
    Dim dsPrint As DataSet
    Dim qtdRegistros As Integer
    ''' <summary>
    ''' Reset to 1 by imprimeEtiquetas and raised by rpEtiqueta once per label row it processes.
    ''' </summary>
    Dim paginaAtual As Integer = 1
    Dim RelatorioTitulo As String
    ''' <summary>
    ''' Point size of the slot being filled. rpEtiqueta sets it just before calling retornaConteudo,
    ''' and tamanhoMaxString reads it.
    ''' </summary>
    Dim vTamFonteLinha As Decimal
    ''' <summary>
    ''' Line height in page units (millimetres) of the slot's font, set together with vTamFonteLinha
    ''' and used by tamanhoMaxString to fit text to the label width.
    ''' </summary>
    Dim vLargFonteLinha As Decimal
    Dim WithEvents pdoc As New PrintDocument
    Dim vidEtiqueta As Integer
    Private Sub frmImpClientes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts at definition 1. Once the item list is filled, selecting its first entry runs
        ' buscaetiq, which replaces these values with the selected definition's id.
        vidEtiqueta = 1
        lblidetiqueta.Text = "1"
        carregaEtiquetas()
        carregaImpressoras()
    End Sub

    Private Sub btnSair_Click(sender As Object, e As EventArgs) Handles btnSair.Click
        Me.Close()
    End Sub

    Private Sub cmdImprimir_Click(sender As Object, e As EventArgs) Handles cmdImprimir.Click
        ' Both checks run before anything is printed. A client id that is not numeric would break
        ' the CInt conversions in imprimeEtiquetas and gerabarras.
        If cboItens.SelectedIndex < 0 Then
            MsgBox("Escolha um item para impressão", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        If Not IsNumeric(lblidcliente.Text) Then
            MsgBox("Escolha um cliente para impressão", MsgBoxStyle.Exclamation, Me.Text)
            Exit Sub
        End If
        ' A quantity that is not numeric falls back to one copy so the loop in imprimeEtiquetas
        ' always has a count.
        If Not IsNumeric(txtqtd.Text) Then
            txtqtd.Text = "1"
        End If
        ' Builds the QR image from the fields of frmClientes before any print path runs.
        GerarQRCode()

        cmdImprimir.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' GroupBox2 is visible only when buscaetiq found a stored label definition for the chosen
        ' item. Otherwise the chosen text must match one of the two fixed items that
        ' carregaEtiquetas appends. Any other text prints nothing.
        If GroupBox2.Visible Then
            imprimeEtiquetas()
        Else
            If cboItens.Text = "Carteirinha do Cliente" Then
                imprimeCarteirinha()
            ElseIf cboItens.Text = "Histórico de Pedidos de Exames" Then
                imprimeHistorico()
            End If
        End If
        Me.Cursor = Cursors.Default
        cmdImprimir.Enabled = True
        ' The form closes after every print attempt, whichever path ran.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Passes the client code to frmImp through lblCod1 and opens it modally, with the title naming
    ''' the report.
    ''' </summary>
    Private Sub imprimeCarteirinha()
        frmImp.lblCod1.Text = lblidcliente.Text
        frmImp.Owner = Me
        frmImp.Text = "Carteirinha do Cliente"
        frmImp.ShowDialog()
    End Sub

    Private Sub imprimeHistorico()
        ' Puts the client code barcode into picBarras before frmImp opens modally with the client
        ' code and report title.
        gerabarras(lblidcliente.Text)
        frmImp.lblCod1.Text = lblidcliente.Text
        frmImp.Text = "Histórico de Pedidos de Exames"
        frmImp.Owner = Me
        frmImp.ShowDialog()
    End Sub

    ''' <summary>
    ''' Fills the item list with the descriptions of label definitions whose uso field is 1, then
    ''' appends the two fixed non-label items.
    ''' </summary>
    Private Sub carregaEtiquetas()
        Dim clEtiquetas As New clnEtiquetas
        Dim ds As DataSet

        ds = clEtiquetas.Pesquisar("uso", "=", 1, "")
        cboItens.Items.Clear()
        For i = 0 To ds.Tables(0).Rows.Count - 1
            cboItens.Items.Add(ds.Tables(0).Rows(i).Item("descricao"))
        Next

        If ds.Tables(0).Rows.Count > 0 Then
            ' Setting the index fires SelectedIndexChanged, so buscaetiq runs for the first
            ' definition before the fixed items exist. With no definitions, nothing is selected
            ' and the user must choose an item.
            cboItens.SelectedIndex = 0
        End If
        ds.Dispose()
        cboItens.Items.Add("Carteirinha do Cliente")
        cboItens.Items.Add("Histórico de Pedidos de Exames")

        clEtiquetas = Nothing
    End Sub

    ''' <summary>
    ''' Draws a Code 39 barcode of the client code into picBarras. Callers pass label text, which is
    ''' converted to Integer on the call.
    ''' </summary>
    Private Sub gerabarras(ByVal pCodigo As Integer)
        Try
            Dim strCodigo As String
            ' Pads to seven digits. For example, 42 becomes "0000042".
            strCodigo = pCodigo.ToString("0000000")

            Dim oCode39_Bar As New BarCode.Code39(strCodigo)

            ' The picture is cleared first, so if building or painting the barcode throws, the
            ' empty Catch leaves picBarras with no image rather than an older barcode.
            picBarras.Image = Nothing
            picBarras.Refresh()
            picBarras.Image = oCode39_Bar.Paint()
            picBarras.Refresh()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Prepares the rows for the chosen client and sends them to a PrintDocument, either straight
    ''' to a printer chosen in a dialog or to a maximised preview.
    ''' </summary>
    Private Sub imprimeEtiquetas()
        paginaAtual = 1
        Dim cEtiq As New clnClientes
        ' Clears the temporary label table, then calls geraetiquetastemp once per requested copy
        ' for this client. The rows read back by client id are what rpEtiqueta prints.
        cEtiq.apagatiquetastemp()
        For i = 1 To CInt(txtqtd.Text)
            cEtiq.geraetiquetastemp(0, 0, CInt(lblidcliente.Text), 1)
        Next
        dsPrint = cEtiq.PesquisarEtique("idcliente", "=", lblidcliente.Text, "")

        ' With no rows there is nothing to lay out. The form shows a message, releases the set and
        ' closes without printing.
        If dsPrint.Tables(0).Rows.Count = 0 Then
            MsgBox("Não há registros para imprimir", MsgBoxStyle.Exclamation, Me.Text)
            dsPrint.Dispose()
            Me.Close()
            Exit Sub
        End If
        Dim nomeimp As String
        nomeimp = cboimpressoraetiqueta.Text
        Try
            Dim printEt As New PrintDocument

            ' Printing always starts from the first row. rpEtiqueta then reads the start row and
            ' column boxes only while this index is 0.
            registroAtual = 0
            ' An empty printer name keeps the system default printer.
            If nomeimp <> "" Then
                printEt.PrinterSettings.PrinterName = nomeimp
            End If
            AddHandler printEt.PrintPage, AddressOf rpEtiqueta
            Dim clPapel As New clnEtiquetas
            clPapel.Buscar("idetiqueta", lblidetiqueta.Text)
            ' The paper size is set only when the definition exists and has positive dimensions.
            ' The stored values are treated as centimetres and converted to hundredths of an inch,
            ' the unit PaperSize uses. For example, a width of 10 gives 10 / 2.54 * 100 = 393.7,
            ' rounded to 394.
            If clPapel.NumRegistros > 0 AndAlso clPapel.largurapapel > 0 AndAlso clPapel.alturapapel > 0 Then
                printEt.DefaultPageSettings.PaperSize = New PaperSize("Etiqueta", CInt(clPapel.largurapapel / 2.54 * 100), CInt(clPapel.alturapapel / 2.54 * 100))
            End If

            ' When checked, the print dialog decides whether to print. Otherwise the preview
            ' renders every page through rpEtiqueta, and printing from the preview runs the
            ' handler again from row 0 because of the wrap-around at its start.
            If chkImpressora.Checked Then
                Dim dialog As New PrintDialog

                dialog.Document = printEt
                Dim rt As DialogResult = dialog.ShowDialog

                If rt = Windows.Forms.DialogResult.OK Then
                    printEt.Print()
                End If
            Else
                Dim vpreview As New PrintPreviewDialog
                vpreview.Document = printEt
                vpreview.PrintPreviewControl.Zoom = 1 ' Zoom de 100%
                vpreview.Text = "Etiquetas"
                vpreview.ShowIcon = False
                vpreview.WindowState = FormWindowState.Maximized
                vpreview.ShowInTaskbar = True
                vpreview.ShowDialog()
            End If
        Catch ex As Exception
            MsgBox(ex.Message + vbNewLine + ex.StackTrace, MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one page of labels as a grid of linhasporpagina rows by etiquetaporlinha columns. Each
    ''' label holds up to six slots, and the definition maps each slot to a kind of content.
    ''' </summary>
    Private Sub rpEtiqueta(sender As Object, Relatorio As PrintPageEventArgs)
        ' All coordinates below are in millimetres. Definition distances are multiplied by 10 so
        ' that values stored in centimetres land in this unit.
        Relatorio.Graphics.PageUnit = GraphicsUnit.Millimeter
        Dim format As New StringFormat()

        format.FormatFlags = StringFormatFlags.DirectionRightToLeft

        Dim fontEmpresa As Font, fontLinha1 As Font
        Dim fontLinha2 As Font, fontLinha3 As Font
        Dim fontLinha4 As Font, fontLinha5 As Font
        ' Light grey outline, 0.2 mm wide, drawn around each printed label.
        Dim pen As New Pen(Color.LightGray, 0.2)
        Dim totregistros As Integer = 1
        Dim registrospag As Integer = 0
        Dim etiquetasholizontal As Integer = 0
        Dim nf1 As String = "Arial Narrow"
        Dim nf2 As String = "Arial Narrow"
        Dim nf3 As String = "Arial Narrow"
        Dim nf4 As String = "Arial Narrow"
        Dim nf5 As String = "Arial Narrow"
        Dim nf6 As String = "Arial Narrow"

        ' A finished earlier run, such as a preview, leaves the index at the end. Resetting it
        ' here lets the same document print again from the first row.
        If registroAtual >= dsPrint.Tables(0).Rows.Count Then

            registroAtual = 0
        End If

        Dim conteudoli1c1 As String = ""
        Dim conteudoli1c2 As String = ""
        Dim conteudoli1c3 As String = ""
        Dim conteudoli1c4 As String = ""
        Dim conteudoli1c5 As String = ""
        Dim conteudoli1c6 As String = ""

        Dim etiquetaporlinha As Integer = 0
        Dim linhasporpagina As Integer = 0
        Dim distanciahorizontal As Decimal = 0
        Dim distanciavertical As Decimal = 0
        Dim margemlateral As Decimal = 0
        Dim margemsuperior As Decimal = 0
        Dim larguraetiqueta As Decimal = 0
        Dim alturaetiqueta As Decimal = 0
        Dim tf1 As Single = 8
        Dim tf2 As Single = 8
        Dim tf3 As Single = 8
        Dim tf4 As Single = 8
        Dim tf5 As Single = 8
        Dim tf6 As Single = 8
        Dim uso As Integer = 0
        Dim alturacb As Decimal = 12
        Dim larguracb As Decimal = 200

        'Buscar parametros cadastrados
        Dim clEtiquetas As New clnEtiquetas
        ' The definition is read again on every page. If it is missing, the page ends without
        ' setting HasMorePages, so printing stops.
        clEtiquetas.Buscar("idetiqueta", lblidetiqueta.Text)
        If clEtiquetas.NumRegistros = 0 Then
            MsgBox("A etiqueta selecionada não foi encontrada", MsgBoxStyle.Information, Me.Text)
            Exit Sub
        End If
        uso = clEtiquetas.uso
        alturacb = clEtiquetas.alturacb
        larguracb = clEtiquetas.larguracb
        ' End 'Buscar parametros cadastrados
        'Configurando papel
        Relatorio.PageSettings.PaperSize = New PaperSize("Etiqueta", CInt(clEtiquetas.largurapapel * 10), CInt(clEtiquetas.alturapapel * 10))
        Relatorio.PageSettings.PaperSize.Height = CInt(clEtiquetas.alturapapel * 10)
        Relatorio.PageSettings.PaperSize.Width = CInt(clEtiquetas.largurapapel * 10)
        'End Configurando papel

        'definições

        Dim topoLinha1 As Single = 0.2
        ' Each of the six slots sits at a fixed offset from the label top, 4 mm apart, from 0.2 mm
        ' down to 20.2 mm.
        Dim topoLinha2 As Single = 4.2
        Dim topoLinha3 As Single = 8.2
        Dim topoLinha4 As Single = 12.2
        Dim topoLinha5 As Single = 16.2
        Dim topoLinha6 As Single = 20.2

        'end definições
        etiquetaporlinha = clEtiquetas.etiquetaporlinha
        linhasporpagina = clEtiquetas.linhasporpagina
        ' For example, a stored vertical distance of 2.5 becomes 25 mm between label rows.
        distanciahorizontal = clEtiquetas.distanciahorizontal * 10
        distanciavertical = clEtiquetas.distanciavertical * 10
        margemlateral = clEtiquetas.margemlateral * 10
        margemsuperior = clEtiquetas.margemsuperior * 10
        larguraetiqueta = clEtiquetas.larguradaetiqueta * 10
        alturaetiqueta = clEtiquetas.alturadaetiqueta * 10

        ' Each slot keeps Arial Narrow unless the definition stores a font name.
        If Not IsDBNull(clEtiquetas.nf1) Then
            nf1 = clEtiquetas.nf1
        End If
        If Not IsDBNull(clEtiquetas.nf2) Then
            nf2 = clEtiquetas.nf2
        End If
        If Not IsDBNull(clEtiquetas.nf3) Then
            nf3 = clEtiquetas.nf3
        End If
        If Not IsDBNull(clEtiquetas.nf4) Then
            nf4 = clEtiquetas.nf4
        End If
        If Not IsDBNull(clEtiquetas.nf5) Then
            nf5 = clEtiquetas.nf5
        End If
        If Not IsDBNull(clEtiquetas.nf6) Then
            nf6 = clEtiquetas.nf6
        End If

        ' A size of zero or less keeps the 8-point default.
        If clEtiquetas.tf1 > 0 Then
            tf1 = clEtiquetas.tf1
        End If
        If clEtiquetas.tf2 > 0 Then
            tf2 = clEtiquetas.tf2
        End If
        If clEtiquetas.tf3 > 0 Then
            tf3 = clEtiquetas.tf3
        End If
        If clEtiquetas.tf4 > 0 Then
            tf4 = clEtiquetas.tf4
        End If
        If clEtiquetas.tf5 > 0 Then
            tf5 = clEtiquetas.tf5
        End If
        If clEtiquetas.tf6 > 0 Then
            tf6 = clEtiquetas.tf6
        End If


        Dim fb1 As FontStyle = Nothing
        fb1 = FontStyle.Regular
        ' Any nonzero flag makes the slot bold. Otherwise the slot stays regular.
        If clEtiquetas.bf1 <> 0 Then
            fb1 = FontStyle.Bold
        End If

        Dim fb2 As FontStyle = Nothing
        fb2 = FontStyle.Regular
        If clEtiquetas.bf2 <> 0 Then
            fb2 = FontStyle.Bold
        End If

        Dim fb3 As FontStyle = Nothing
        fb3 = FontStyle.Regular
        If clEtiquetas.bf3 <> 0 Then
            fb3 = FontStyle.Bold
        End If

        Dim fb4 As FontStyle = Nothing
        fb4 = FontStyle.Regular
        If clEtiquetas.bf4 <> 0 Then
            fb4 = FontStyle.Bold
        End If

        Dim fb5 As FontStyle = Nothing
        fb5 = FontStyle.Regular
        If clEtiquetas.bf5 <> 0 Then
            fb5 = FontStyle.Bold
        End If

        Dim fb6 As FontStyle = Nothing
        fb6 = FontStyle.Regular
        If clEtiquetas.bf6 <> 0 Then
            fb6 = FontStyle.Bold
        End If

        ' The fonts are shifted by one: fontEmpresa serves slot 1, fontLinha1 serves slot 2, and
        ' so on up to fontLinha5 for slot 6.
        fontEmpresa = New Font(nf1, tf1, fb1)
        fontLinha1 = New Font(nf2, tf2, fb2)
        fontLinha2 = New Font(nf3, tf3, fb3)
        fontLinha3 = New Font(nf4, tf4, fb4)
        fontLinha4 = New Font(nf5, tf5, fb5)
        fontLinha5 = New Font(nf6, tf6, fb6)

        If distanciavertical <> 0 Then
            totregistros = CInt(Relatorio.MarginBounds.Height / distanciavertical)
        End If

        qtdRegistros = dsPrint.Tables(0).Rows.Count
        Dim posY As Decimal = margemsuperior
        Dim contLinha As Integer = 0
        Dim linhainicial As Integer = 1
        Dim colunainicial As Integer = 1
        ' Remembers where this page started, so HasMorePages can tell whether this page drew
        ' anything.
        Dim registroInicioPagina As Integer = registroAtual

        ' The start row and column apply only to the first page, which allows printing on a partly
        ' used sheet.
        If registroAtual = 0 Then
            If IsNumeric(txtLinhaInicial.Text) Then
                linhainicial = CInt(txtLinhaInicial.Text)
            End If

            If IsNumeric(txtColunaInicial.Text) Then
                colunainicial = CInt(txtColunaInicial.Text)
            End If
        End If

        ' A row still advances posY even when it is skipped. For example, with linhainicial 3,
        ' rows 1 and 2 are left blank and labels begin on row 3, 2 × distanciavertical below the
        ' top margin.
        Do While contLinha < linhasporpagina AndAlso registroAtual <= qtdRegistros - 1
            Dim postx As Decimal = margemlateral
            contLinha = contLinha + 1
            If contLinha >= linhainicial Then
                ' After the first printed row, every later row and column starts from 1.
                linhainicial = 1
                'Colunas
                Dim contColuna As Integer = 1
                Do While contColuna <= etiquetaporlinha
                    ' Skipped columns still move postx, so with colunainicial 2 the first label
                    ' lands in the second position of its row.
                    If contColuna >= colunainicial Then
                        colunainicial = 1
                        Dim rectEtiq = New Rectangle(CInt(postx), CInt(posY), CInt(larguraetiqueta), CInt(alturaetiqueta))


                        ' In the last row, positions past the final record are skipped.
                        ' registroAtual still advances below.
                        If registroAtual <= qtdRegistros - 1 Then 'pode imprimir

                            Relatorio.Graphics.DrawRectangle(pen, rectEtiq)

                            If clEtiquetas.c1 > 0 Then
                                vTamFonteLinha = tf1
                                vLargFonteLinha = fontEmpresa.GetHeight(Relatorio.Graphics)
                                ' The font metrics are set just before the call because
                                ' tamanhoMaxString reads them to cut the text to the label width.
                                conteudoli1c1 = retornaConteudo(clEtiquetas.uso, clEtiquetas.c1, registroAtual, CInt(clEtiquetas.larguradaetiqueta))
                                ' Plain text is drawn at the slot offset. The BARRASCLIE marker
                                ' draws a caption 1 mm above the slot and the client barcode
                                ' scaled to larguracb by alturacb. The QRCODE branch draws
                                ' picQrCode.Image with the order number from the idpedido column
                                ' to its right.
                                If conteudoli1c1 <> "BARRAS" And conteudoli1c1 <> "BARRASCLIE" And conteudoli1c1 <> "QRCODE" Then


                                    Relatorio.Graphics.DrawString(conteudoli1c1, fontEmpresa, Brushes.Black,
                                                                            CSng(postx + 0.5), CSng(posY) + topoLinha1, New StringFormat())
                                ElseIf conteudoli1c1 = "BARRASCLIE" Then
                                    gerabarras(lblidcliente.Text)
                                    Relatorio.Graphics.DrawString("Código Cliente", fontEmpresa, Brushes.Black,
                                             CSng(postx + 0.5), CSng(posY) + topoLinha1 - 1, New StringFormat())
                                    Dim rec1 = New Rectangle(postx + 0.5, CSng(posY) + topoLinha1, CInt(larguracb), CInt(alturacb))

                                    Relatorio.Graphics.DrawImage(picBarras.Image, rec1)
                                ElseIf conteudoli1c1 = "QRCODE" Then
                                    Dim rec1 = New Rectangle(postx + 0.5, CSng(posY) + topoLinha1, CInt(larguracb), CInt(alturacb))
                                    Relatorio.Graphics.DrawImage(picQrCode.Image, rec1)
                                    ' The order number is padded to six digits. For example, 123
                                    ' becomes "000123".
                                    Relatorio.Graphics.DrawString(CInt(dsPrint.Tables(0).Rows(registroAtual).Item("idpedido")).ToString("000000"), fontEmpresa, Brushes.Black,
                                            postx + 0.5 + (CDbl(larguracb) + 0.5), CSng(posY) + CSng(topoLinha1 * 10), New StringFormat())
                                End If
                            End If

                            ' Slots 2 to 6 repeat the slot 1 logic with their own font, metrics
                            ' and vertical offset.
                            If clEtiquetas.c2 > 0 Then
                                vTamFonteLinha = tf2
                                vLargFonteLinha = fontLinha1.GetHeight(Relatorio.Graphics)
                                conteudoli1c2 = retornaConteudo(clEtiquetas.uso, clEtiquetas.c2, registroAtual, CInt(clEtiquetas.larguradaetiqueta))
                                If conteudoli1c2 <> "BARRAS" And conteudoli1c2 <> "BARRASCLIE" And conteudoli1c2 <> "QRCODE" Then
                                    Relatorio.Graphics.DrawString(conteudoli1c2, fontLinha1, Brushes.Black,
                                                                        CSng(postx + 0.5), CSng(posY) + topoLinha2, New StringFormat())
                                ElseIf conteudoli1c2 = "BARRASCLIE" Then
                                    gerabarras(lblidcliente.Text)
                                    Relatorio.Graphics.DrawString("Código Cliente", fontLinha1, Brushes.Black,
                                             CSng(postx + 0.5), CSng(posY) + topoLinha2 - 1, New StringFormat())
                                    Dim rec1 = New Rectangle(postx + 0.5, CSng(posY) + topoLinha2, larguracb, alturacb)
                                    Relatorio.Graphics.DrawImage(picBarras.Image, rec1)
                                ElseIf conteudoli1c2 = "QRCODE" Then
                                    Dim rec1 = New Rectangle(postx + 0.5, CSng(posY) + topoLinha2, CInt(larguracb), CInt(alturacb))
                                    Relatorio.Graphics.DrawImage(picQrCode.Image, rec1)
                                End If
                            End If

                            If clEtiquetas.c3 > 0 Then
                                vTamFonteLinha = tf3
                                vLargFonteLinha = fontLinha2.GetHeight(Relatorio.Graphics)
                                conteudoli1c3 = retornaConteudo(clEtiquetas.uso, clEtiquetas.c3, registroAtual, CInt(clEtiquetas.larguradaetiqueta))
                                If conteudoli1c3 <> "BARRAS" And conteudoli1c3 <> "BARRASCLIE" And conteudoli1c3 <> "QRCODE" Then
                                    Relatorio.Graphics.DrawString(conteudoli1c3, fontLinha2, Brushes.Black,
                                                                          CSng(postx + 0.5), CSng(posY) + topoLinha3, New StringFormat())
                                ElseIf conteudoli1c3 = "BARRASCLIE" Then
                                    gerabarras(lblidcliente.Text)
                                    Relatorio.Graphics.DrawString("Código Cliente", fontLinha2, Brushes.Black,
                                             CSng(postx + 0.5), CSng(posY) + topoLinha3 - 1, New StringFormat())
                                    Dim rec1 = New Rectangle(postx + 0.5, CSng(posY) + topoLinha3, larguracb, alturacb)

                                    Relatorio.Graphics.DrawImage(picBarras.Image, rec1)
                                ElseIf conteudoli1c3 = "QRCODE" Then
                                    Dim rec1 = New Rectangle(postx + 0.5, CSng(posY) + topoLinha3, CInt(larguracb), CInt(alturacb))
                                    Relatorio.Graphics.DrawImage(picQrCode.Image, rec1)
                                End If
                            End If

                            If clEtiquetas.c4 > 0 Then
                                vTamFonteLinha = tf4
                                vLargFonteLinha = fontLinha3.GetHeight(Relatorio.Graphics)
                                conteudoli1c4 = retornaConteudo(clEtiquetas.uso, clEtiquetas.c4, registroAtual, CInt(clEtiquetas.larguradaetiqueta))
                                If conteudoli1c4 <> "BARRAS" And conteudoli1c4 <> "BARRASCLIE" And conteudoli1c4 <> "QRCODE" Then
                                    Relatorio.Graphics.DrawString(conteudoli1c4, fontLinha3, Brushes.Black,
                                                                            CSng(postx + 0.5), CSng(posY) + topoLinha4, New StringFormat())
                                ElseIf conteudoli1c4 = "BARRASCLIE" Then
                                    gerabarras(lblidcliente.Text)
                                    Relatorio.Graphics.DrawString("Código Cliente", fontLinha3, Brushes.Black,
                                             CSng(postx + 0.5), CSng(posY) + topoLinha4 - 1, New StringFormat())
                                    Dim rec1 = New Rectangle(postx + 0.5, CSng(posY) + topoLinha4, larguracb, alturacb)

                                    Relatorio.Graphics.DrawImage(picBarras.Image, rec1)
                                ElseIf conteudoli1c4 = "QRCODE" Then
                                    Dim rec1 = New Rectangle(postx + 0.5, CSng(posY) + topoLinha4, CInt(larguracb), CInt(alturacb))
                                    Relatorio.Graphics.DrawImage(picQrCode.Image, rec1)
                                End If
                            End If

                            If clEtiquetas.c5 > 0 Then
                                vTamFonteLinha = tf5
                                vLargFonteLinha = fontLinha4.GetHeight(Relatorio.Graphics)
                                conteudoli1c5 = retornaConteudo(clEtiquetas.uso, clEtiquetas.c5, registroAtual, CInt(clEtiquetas.larguradaetiqueta))
                                If conteudoli1c5 <> "BARRAS" And conteudoli1c5 <> "BARRASCLIE" And conteudoli1c5 <> "QRCODE" Then
                                    Relatorio.Graphics.DrawString(conteudoli1c5, fontLinha4, Brushes.Black,
                                                                            CSng(postx + 0.5), CSng(posY) + topoLinha5, New StringFormat())
                                ElseIf conteudoli1c5 = "BARRASCLIE" Then
                                    gerabarras(lblidcliente.Text)
                                    Relatorio.Graphics.DrawString("Código Cliente", fontLinha4, Brushes.Black,
                                             CSng(postx + 0.5), CSng(posY) + topoLinha5 - 1, New StringFormat())
                                    Dim rec1 = New Rectangle(postx + 0.5, CSng(posY) + topoLinha5, larguracb, alturacb)

                                    Relatorio.Graphics.DrawImage(picBarras.Image, rec1)
                                ElseIf conteudoli1c5 = "QRCODE" Then
                                    Dim rec1 = New Rectangle(postx + 0.5, CSng(posY) + topoLinha5, CInt(larguracb), CInt(alturacb))
                                    Relatorio.Graphics.DrawImage(picQrCode.Image, rec1)
                                End If
                            End If

                            If clEtiquetas.c6 > 0 Then
                                vTamFonteLinha = tf6
                                vLargFonteLinha = fontLinha5.GetHeight(Relatorio.Graphics)
                                conteudoli1c6 = retornaConteudo(clEtiquetas.uso, clEtiquetas.c6, registroAtual, CInt(clEtiquetas.larguradaetiqueta))
                                If conteudoli1c6 <> "BARRAS" And conteudoli1c6 <> "BARRASCLIE" And conteudoli1c6 <> "QRCODE" Then
                                    Relatorio.Graphics.DrawString(conteudoli1c6, fontLinha5, Brushes.Black,
                                                                            CSng(postx + 0.5), CSng(posY) + topoLinha6, New StringFormat())
                                ElseIf conteudoli1c6 = "BARRASCLIE" Then
                                    gerabarras(lblidcliente.Text)
                                    Relatorio.Graphics.DrawString("Código Cliente", fontLinha5, Brushes.Black,
                                             CSng(postx + 0.5), CSng(posY) + topoLinha6 - 1, New StringFormat())
                                    Dim rec1 = New Rectangle(postx + 0.5, CSng(posY) + topoLinha6, larguracb, alturacb)
                                    Relatorio.Graphics.DrawImage(picBarras.Image, rec1)
                                ElseIf conteudoli1c6 = "QRCODE" Then
                                    Dim rec1 = New Rectangle(postx + 0.5, CSng(posY) + topoLinha6, CInt(larguracb), CInt(alturacb))
                                    Relatorio.Graphics.DrawImage(picQrCode.Image, rec1)
                                End If
                            End If

                        End If
                        registroAtual += 1
                    End If
                    postx += distanciahorizontal
                    contColuna += 1
                Loop
            End If
            posY += distanciavertical
            paginaAtual += 1

            ' More pages are requested only if this page filled every row, rows remain, and at
            ' least one record was consumed on this page. The last condition stops an endless run
            ' of blank pages. The value from the final row decides.
            If contLinha >= linhasporpagina And registroAtual <= (qtdRegistros - 1) And registroAtual > registroInicioPagina Then
                Relatorio.HasMorePages = True
            Else
                Relatorio.HasMorePages = False
            End If
        Loop
    End Sub


    ''' <summary>
    ''' Returns the text for one slot of row pregistroAtual. A return of "BARRASCLIE" marks the
    ''' client barcode. Unknown codes and missing values give an empty string, so the slot prints
    ''' blank.
    ''' </summary>
    Private Function retornaConteudo(ByVal pUso As Integer, ByVal pConteudo As Integer,
                                     ByVal pregistroAtual As Integer, ByVal pLarguraEtiqueta As Integer) As String
        retornaConteudo = ""
        Dim ptexto As String = ""
        Dim vlrCode As String = ""
        Dim vlrSigla As String = ""
        If pConteudo = 1 Then
            'Nome  
            If Not IsDBNull(dsPrint.Tables(0).Rows(pregistroAtual).Item("nome")) Then
                ptexto = dsPrint.Tables(0).Rows(pregistroAtual).Item("nome")
            End If

        ElseIf pConteudo = 2 Then
            'Endereço
            If Not IsDBNull(dsPrint.Tables(0).Rows(pregistroAtual).Item("logradouro")) Then
                ptexto = dsPrint.Tables(0).Rows(pregistroAtual).Item("logradouro")
            End If
            If Not IsDBNull(dsPrint.Tables(0).Rows(pregistroAtual).Item("numero")) Then
                ptexto = ptexto & " " & dsPrint.Tables(0).Rows(pregistroAtual).Item("numero")
            End If

        ElseIf pConteudo = 3 Then
            'Bairro / Cidade
            If Not IsDBNull(dsPrint.Tables(0).Rows(pregistroAtual).Item("bairro")) Then
                ptexto = dsPrint.Tables(0).Rows(pregistroAtual).Item("bairro")
            End If

            ' When both codmunibge and UF are present and the municipality lookup finds exactly
            ' one match, "city/UF" replaces the bairro text instead of being added to it.
            If Not IsDBNull(dsPrint.Tables(0).Rows(pregistroAtual).Item("codmunibge")) And Not IsDBNull(dsPrint.Tables(0).Rows(pregistroAtual).Item("UF")) Then
                Dim clmun As New clnMunicipio
                clmun.buscarMunicipio("codmunibge", dsPrint.Tables(0).Rows(pregistroAtual).Item("codmunibge"), dsPrint.Tables(0).Rows(pregistroAtual).Item("UF"))
                If clmun.NumRegistros = 1 Then
                    ptexto = clmun.descricao.Trim & "/" & dsPrint.Tables(0).Rows(pregistroAtual).Item("uf")
                End If
                clmun = Nothing
            End If
        ElseIf pConteudo = 4 Then
            'CEP
            If Not IsDBNull(dsPrint.Tables(0).Rows(pregistroAtual).Item("cep")) Then
                ptexto = "CEP: " & dsPrint.Tables(0).Rows(pregistroAtual).Item("cep")
            End If
        ElseIf pConteudo = 5 Then
            'Código de barras do cliente
            ptexto = "BARRASCLIE"
        ElseIf pConteudo = 6 Then
            'Grupo sanguíneo / fator RH
            Dim vGrupoSanguineo As String = ""
            Dim vFatorRh As String = ""
            ' The blood group is quoted. The RH factor is spelled out only for "-" or "+". Without
            ' a blood group the whole slot is empty, even when an RH factor exists.
            If Not IsDBNull(dsPrint.Tables(0).Rows(pregistroAtual).Item("gruposanguineo")) Then
                vGrupoSanguineo = """" & dsPrint.Tables(0).Rows(pregistroAtual).Item("gruposanguineo") & """"
            End If
            If Not IsDBNull(dsPrint.Tables(0).Rows(pregistroAtual).Item("fatorrh")) Then
                If dsPrint.Tables(0).Rows(pregistroAtual).Item("fatorrh") = "-" Then
                    vFatorRh = "NEGATIVO(-)"
                ElseIf dsPrint.Tables(0).Rows(pregistroAtual).Item("fatorrh") = "+" Then
                    vFatorRh = "POSITIVO(+)"
                End If
            End If

            ptexto = IIf(vGrupoSanguineo <> "", "Grupo Sanguíneo/Fator RH: " + vGrupoSanguineo + " " + vFatorRh, "")
        End If

        ' Text is truncated to the label width. The "BARRASCLIE" marker is kept whole so that it
        ' still matches the checks in rpEtiqueta.
        If ptexto <> "" And ptexto <> "BARRASCLIE" Then
            ' Mid keeps the whole string when the limit exceeds its length. For example, a
            ' 30-character name with a limit of 50 is unchanged.
            ptexto = Mid(ptexto, 1, tamanhoMaxString(ptexto, pLarguraEtiqueta))
        End If

        Return ptexto

    End Function


    ''' <summary>
    ''' Estimates how many characters fit across pLargura. charTam always works out to 20 because
    ''' the font size cancels itself out, so the limit is pLargura * 20 / line height. For example,
    ''' a width of 10 and a line height of 4 allow 50 characters.
    ''' </summary>
    Private Function tamanhoMaxString(ByVal pString As String, ByVal pLargura As Integer) As Integer
        Dim charTam As Integer
        Dim tamanho As Integer
        charTam = CInt(vTamFonteLinha * 20 / vTamFonteLinha)


        tamanho = pString.Length

        tamanho = CInt(pLargura * charTam / vLargFonteLinha)

        Return tamanho


    End Function

    ''' <summary>
    ''' Builds the QR text from the client fields open in frmClientes. It gives login details when a
    ''' results website name is set, or client identification otherwise. The encoded bitmap is
    ''' stored in picBarras.
    ''' </summary>
    Private Sub GerarQRCode()
        Dim objtextomontado As StringBuilder = New StringBuilder

        If vNomeWebSiteResultados <> "" Then
            objtextomontado.Append(" CIP: " + frmClientes.txtCodigo.Text)
            objtextomontado.Append(" Senha: " + frmClientes.txtsenhaweb.Text)
            objtextomontado.Append(" Resultados: " + vNomeWebSiteResultados)

        Else
            objtextomontado.Append("Identificação do Cliente")
            objtextomontado.Append(" Código: " + frmClientes.txtCodigo.Text)
            objtextomontado.Append(" Nome: " + frmClientes.txtnome.Text)
            objtextomontado.Append(" Data de Nascimento: " + frmClientes.mskdatanascimento.Text)


        End If
        ' The text always carries its fixed captions, so this check passes whenever the text is
        ' built.
        If Not String.IsNullOrWhiteSpace(objtextomontado.ToString) Then
            Try
                Dim textQRCode As String = objtextomontado.ToString

                Dim Obj As New MessagingToolkit.QRCode.Codec.QRCodeEncoder
                Dim BM_QRCode As Bitmap = Obj.Encode(textQRCode)

                picBarras.Image = DirectCast(BM_QRCode, Image)

            Catch ex As Exception
                MessageBox.Show("Erro : " + ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("Informe uma texto para gerar o QRCode", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Lets the user save the image in picBarras to a file, starting in the temporary folder, and
    ''' reports an error instead of throwing.
    ''' </summary>
    Private Sub SalvarQRCode()
        If Not IsNothing(picBarras.Image) Then
            Try
                Dim Sfd As New SaveFileDialog
                Sfd.InitialDirectory = Path.GetTempPath
                Sfd.Filter = "PNG | *.png| JPEG| *.jpg | BMP| *.bmp"
                If Sfd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    picBarras.Image.Save(Sfd.FileName)
                End If

            Catch ex As Exception
                MessageBox.Show("Erro : " + ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            MessageBox.Show("Não existem imagem QRCode", "Aviso", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


    End Sub
    ''' <summary>
    ''' Loads a user-chosen image file into picBarras through ImageLocation.
    ''' </summary>
    Private Sub CarregarQRCode()
        Try
            Dim ofd As New OpenFileDialog
            ofd.InitialDirectory = Path.GetTempPath

            If ofd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                picBarras.ImageLocation = ofd.FileName
            End If
        Catch ex As Exception
            MessageBox.Show("Erro : " + ex.Message, "Erro", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub cboItens_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboItens.SelectedIndexChanged
        buscaetiq()
    End Sub
    ''' <summary>
    ''' Looks up the selected item's label definition by description. An empty selection is ignored.
    ''' </summary>
    Private Sub buscaetiq()
        If cboItens.Text = "" Then
            Exit Sub
        End If
        'Buscar parametros cadastrados
        Dim clEtiquetas As New clnEtiquetas
        clEtiquetas.Buscar("descricao", cboItens.Text)
        ' The id is updated only for exactly one match. The label controls show for any match, so
        ' with several matches the earlier id stays in use.
        If clEtiquetas.NumRegistros = 1 Then
            lblidetiqueta.Text = clEtiquetas.idetiqueta
            vidEtiqueta = clEtiquetas.idetiqueta
        End If
        ' The fixed items have no definition, which hides these controls and sends
        ' cmdImprimir_Click down the non-label path.
        GroupBox2.Visible = clEtiquetas.NumRegistros > 0
        Label103.Visible = clEtiquetas.NumRegistros > 0
        cboimpressoraetiqueta.Visible = clEtiquetas.NumRegistros > 0

        clEtiquetas = Nothing
    End Sub
    ''' <summary>
    ''' Lists the installed printers for the label printer choice and selects the first one.
    ''' </summary>
    Private Sub carregaImpressoras()
        Dim tamImps As Integer
        Dim cont As Integer
        Dim selPadrao As Integer
        Dim pdoc As New PrintDocument

        cboimpressoraetiqueta.Items.Clear()

        Try
            tamImps = PrinterSettings.InstalledPrinters.Count
            For cont = 0 To tamImps - 1
                cboimpressoraetiqueta.Items.Add(PrinterSettings.InstalledPrinters(cont))
            Next
            ' selPadrao is never assigned, so this selects index 0. With no printers installed the
            ' assignment throws, the empty Catch absorbs it, and the list stays empty, so labels
            ' go to the default printer.
            cboimpressoraetiqueta.SelectedIndex = selPadrao
        Catch ex As Exception

        End Try
        pdoc.Dispose()
    End Sub

End Class
