Partial Public Class frmImpPedidos
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Handles one PrintPage event: draws the header, then consumes rows from registroAtualLaudo
    ''' until the data ends, the section changes (when page-per-section is on) or the bottom margin
    ''' is reached.
    ''' </summary>
    Private Sub rptPedidosMapa(sender As Object, Relatorio As System.Drawing.Printing.PrintPageEventArgs)
        Relatorio.PageSettings.Landscape = pLandscape
        ' Drawing spans 60 units past the left and right margins (MarginBounds is in hundredths of
        ' an inch, so 0.6 inch on each side). Rows stop at the bottom margin itself.
        Dim Margem As Single = Relatorio.MarginBounds.Left - 60
        Dim Topo As Single = Relatorio.MarginBounds.Top - 60
        Dim Direita As Single = Relatorio.MarginBounds.Right + 60
        Dim Rodape As Single = Relatorio.MarginBounds.Bottom
        Dim LinhaG As Pen
        Dim vFonteNetoLogo As Font
        Dim FonteNetoDetalheB As Font
        Dim vFonte2 As Font
        LinhaG = New Pen(Color.Black, 1)
        ' Both line cursors restart on every page, but registroAtualLaudo does not, which is how a
        ' new page resumes at the row where the previous one stopped.
        linhaAtual = 0
        Dim FonteYrsa As String = "Liberation Sans Narrow"
        Dim FonteArl As String = "Arial"
        Dim qtd As Integer = 0
        posicaoDaLinha = 0
        vFonteNetoLogo = New Font(FonteYrsa, 8)
        FonteNetoDetalheB = New Font(FonteYrsa, 8)
        vFonte2 = New Font(FonteYrsa, 10, FontStyle.Bold)
        vValorACobrar = 0
        vTotalCliente = 0
        vTotalConvenio = 0

        Dim vUnid As String = ""
        Dim vMaterial As String = ""
        Dim vProgramadaEntrega As String = ""
        Dim vConcluidaEntrega As String = ""

        ' Cabecalho and titulosColunas each return a y position that becomes the base for the
        ' rows, so line n of the page sits at posicaoLinhaCab + n × line height.
        posicaoLinhaCab = Cabecalho(Relatorio, vTitulo, pLandscape)

        posicaoLinhaCab = titulosColunas(Relatorio, posicaoLinhaCab)
        ' For example, a margin height of 1000 and a line height of 20 give 1000 / 20 − 10 = 40
        ' lines.
        linhasPorPagina = CInt(Relatorio.MarginBounds.Height / fonteNormal.GetHeight(Relatorio.Graphics) - 10)
        qtdRegistros = dsPrint.Tables(0).Rows.Count
        Dim vQuebra = False
        ' qtd counts detalheMapa calls on this page, and each call may consume several rows, so
        ' the real stops are the returns below and posicaoDaLinha reaching the bottom margin.
        While qtd <= dsPrint.Tables(0).Rows.Count - 1 And posicaoDaLinha < Rodape
            posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
            vreg += 1
            ' detalheMapa advances linhaAtual and posicaoDaLinha itself and leaves
            ' registroAtualLaudo on the last row it used; the increment below then steps to the
            ' first unused row.
            detalheMapa(Relatorio, posicaoDaLinha, registroAtualLaudo)
            linhaAtual += 1
            registroAtualLaudo += 1
            ' Past the last row, the cursor and page counter go back to their start values, and
            ' the method returns with HasMorePages false, so another run of the same document (for
            ' example, printing from the preview window) starts again at row 0.
            If registroAtualLaudo > qtdRegistros - 1 Then
                registroAtualLaudo = 0
                ' Me. is needed because the local Rodape, the bottom margin, hides the footer
                ' method of the same name.
                Me.Rodape(Relatorio)
                vreg = 0
                paginaAtual = 1
                Return
            End If
            ' With page-per-section on, a different section in the next row ends the page.
            ' vRepeteNome makes detalheMapa redraw the order header at the top of the new page
            ' even when the order is unchanged.
            If vPularPaginaSecao = True Then
                If vSecao <> dsPrint.Tables(0).Rows(registroAtualLaudo).Item("secao") Then
                    Relatorio.HasMorePages = True
                    Me.Rodape(Relatorio)
                    paginaAtual += 1
                    vRepeteNome = True
                    Exit Sub
                End If
            End If
            ' detalheMapa may have pushed posicaoDaLinha past the bottom; another page is then
            ' requested and the While condition ends the loop. Otherwise HasMorePages is set false
            ' again on each pass.
            If posicaoDaLinha >= Rodape Then
                Relatorio.HasMorePages = True
                Me.Rodape(Relatorio)
                paginaAtual += 1
            Else
                Relatorio.HasMorePages = False
            End If
            qtd += 1
        End While
    End Sub
    ''' <summary>
    ''' Resets the cursors and header trackers shared with rptPedidosMapa and detalheMapa, so each
    ''' run starts at the first row on page 1.
    ''' </summary>
    Private Sub imprimePedidosMapa(pRelatorio As String)
        paginaAtual = 1
        registroAtualLaudo = 0
        vreg = 0
        vNomeCliente = ""
        vNomePosto = ""
        vMesAno = ""
        vSecao = ""
        vPedido = ""
        qtdExames = 0
        If chktodos.Checked = True Then
            vEscolha = "Todos "
        End If
        pLandscape = True
        ' The convênio id label must hold a number; otherwise nothing is queried or printed.
        If Not IsNumeric(lblidconvenio.Text) Then
            MsgBox("Selecione um convênio", vbExclamation, Me.Text)
            Exit Sub
        End If
        vTitulo = "MAPA DE EXAME POR PERÍODO - " & cboidconvenio.Text & " - Status: " & vEscolha & " - (" & mskdata1.Text & " à " & mskdata2.Text & ")"

        Dim objPed As New clnPedidos

        ' qtdRegistros, taken from this result, is the bound that every row index in the page
        ' handlers is checked against.
        dsPrint = objPed.PesquisarControleMapa(mskdata1.Text, mskdata2.Text, lblidconvenio.Text, vCampoParametro, chktodos.Checked, "", "", 0)
        qtdRegistros = dsPrint.Tables(0).Rows.Count
        pLandscape = False
        vPularPaginaSecao = chkSaltarPagina.Checked
        Try
            Dim doc As New System.Drawing.Printing.PrintDocument
            doc.DefaultPageSettings.Landscape = pLandscape
            ' The print system raises PrintPage once per page until a handler leaves HasMorePages
            ' false.
            AddHandler doc.PrintPage, AddressOf rptPedidosMapa
            Dim chkPrinter As Boolean
            chkPrinter = True

            ' With the printer box checked, the user picks a printer and the document prints only
            ' on OK. Otherwise a maximized preview runs the same page handler for display.
            If chkImpressora.Checked = True Then
                If chkPrinter Then
                    Dim ThePrinterDialog As PrintDialog = New PrintDialog
                    ThePrinterDialog.Document = doc

                    Dim aa As DialogResult
                    aa = ThePrinterDialog.ShowDialog

                    If aa = DialogResult.OK Then
                        doc.Print()
                    End If
                    ThePrinterDialog.Dispose()
                Else
                    doc.PrinterSettings.PrinterName = "Microsoft Print to PDF"
                    doc.PrinterSettings.PrintFileName = "c:\backup\mapa3.pdf"
                    doc.PrinterSettings.PrintToFile = True
                    doc.Print()
                End If
            Else
                Dim oPrintPreviewDialog As PrintPreviewDialog

                oPrintPreviewDialog = New PrintPreviewDialog
                oPrintPreviewDialog.Document = doc
                oPrintPreviewDialog.PrintPreviewControl.Zoom = 1
                oPrintPreviewDialog.Text = vTitulo
                oPrintPreviewDialog.ShowIcon = False
                oPrintPreviewDialog.WindowState = FormWindowState.Maximized
                oPrintPreviewDialog.ShowInTaskbar = True

                oPrintPreviewDialog.ShowDialog()
                oPrintPreviewDialog.Dispose()
            End If
            doc.Dispose()

        Catch caught As Exception
            ' Any failure while printing or previewing is shown with its stack trace instead of
            ' propagating.
            MsgBox(caught.Message & vbCrLf & caught.StackTrace, vbCritical)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the block that starts at row pRegistroAtual: a section header if the section changed,
    ''' an order header if the order changed, then the exam line and its grid of abbreviations. On
    ''' every exit, a page break inside the grid included, registroAtualLaudo is left on the last row
    ''' consumed.
    ''' </summary>
    Private Function detalheMapa(ByVal Relatorio As System.Drawing.Printing.PrintPageEventArgs, ByVal pLinha As Integer, ByVal pRegistroAtual As Integer) As Integer

        Dim Margem As Single = Relatorio.MarginBounds.Left - 60
        Dim Topo As Single = Relatorio.MarginBounds.Top - 60
        Dim Direita As Single = Relatorio.MarginBounds.Right + 60
        Dim Rodape As Single = Relatorio.MarginBounds.Bottom

        Dim LinhaG As Pen

        LinhaG = New Pen(Color.Gray, 0.5)
        Dim FonteArial As String = "Liberation Sans Narrow"
        ' fonteNormal is shared with rptPedidosMapa, which measures line height with it. It is
        ' switched back to the regular face before every position computed here.
        fonteNormal = New Font(FonteArial, 10)
        Dim vCodBarra As String
        Dim vUnid As String = ""
        Dim vMaterial As String = ""
        Dim vProgramadaEntrega As String = ""
        Dim vConcluidaEntrega As String = ""
        vCodBarra = ""
        Dim vdescricaoexame As String = ""

        Dim vCodamb As String = ""
        Dim vFonte As Font
        Dim vFonteE As String = "Arial Narrow"
        vFonte = New Font(vFonteE, 8)

        fonteNormal = New Font(FonteArial, 10)
        If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("codamb")) Then
            vCodamb = dsPrint.Tables(0).Rows(pRegistroAtual).Item("codamb").ToString.Trim
        End If
        'Secao
        If vSecao <> dsPrint.Tables(0).Rows(registroAtualLaudo).Item("secao") Then
            fonteNormal = New Font(FonteArial, 10, FontStyle.Bold)
            Relatorio.Graphics.DrawString("[" & dsPrint.Tables(0).Rows(registroAtualLaudo).Item("secao") & "]", fonteNormal, Brushes.Black, Margem, posicaoDaLinha, New StringFormat())
            fonteNormal = New Font(FonteArial, 10, FontStyle.Regular)
            vSecao = dsPrint.Tables(0).Rows(registroAtualLaudo).Item("secao")
            linhaAtual += 1
            posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
            pLinha = posicaoDaLinha
        End If
        ' The order header is drawn for a new idpedido, or after a page break set vRepeteNome. It
        ' takes two lines: a separator 5 units above the id, name, age text and expected delivery,
        ' then the diabetic, smoker, D.U.M. and inpatient fields. The += 2 below adds one blank
        ' line after them.
        If vPedido <> dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString Or vRepeteNome = True Then
            vPedido = dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString
            linhaAtual += 1
            posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
            pLinha = posicaoDaLinha
            Relatorio.Graphics.DrawLine(LinhaG, Margem, pLinha - 5, Direita, pLinha - 5)
            fonteNormal = New Font(FonteArial, 10, FontStyle.Bold)

            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido"), fonteNormal, Brushes.Black, Margem, pLinha, New StringFormat())
            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente"), fonteNormal, Brushes.Black, Margem + 50, pLinha, New StringFormat())
            vNomeCliente = dsPrint.Tables(0).Rows(pRegistroAtual).Item("nomecliente")
            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("idadestr"), fonteNormal, Brushes.Black, Margem + 420, pLinha, New StringFormat())
            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("previstaentrega"), fonteNormal, Brushes.Black, Margem + 665, pLinha, New StringFormat())

            fonteNormal = New Font(FonteArial, 10, FontStyle.Regular)
            linhaAtual += 1
            posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("diabetico"), fonteNormal, Brushes.Black, Margem, posicaoDaLinha, New StringFormat())

            If dsPrint.Tables(0).Rows(pRegistroAtual).Item("sexostr") = "Feminino" Then
                ' D.U.M. is printed only for Feminino rows whose date is present and falls after
                ' the year 1900.
                If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("dum")) Then
                    If Year(dsPrint.Tables(0).Rows(pRegistroAtual).Item("dum")) > 1900 Then
                        Relatorio.Graphics.DrawString("D.U.M.: " & dsPrint.Tables(0).Rows(pRegistroAtual).Item("dum"), fonteNormal, Brushes.Black, Direita - 345, posicaoDaLinha, New StringFormat())
                    End If
                End If
            End If
            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("fumante"), fonteNormal, Brushes.Black, Direita - 425, posicaoDaLinha, New StringFormat())
            Relatorio.Graphics.DrawString(dsPrint.Tables(0).Rows(pRegistroAtual).Item("internado"), fonteNormal, Brushes.Black, Direita - 125, posicaoDaLinha, New StringFormat())

            linhaAtual += 2
            pLinha = posicaoDaLinha
            vRepeteNome = False
        End If

        vUnid = ""
        If Not IsDBNull(dsPrint.Tables(0).Rows(pRegistroAtual).Item("descmaterial")) Then
            vUnid = dsPrint.Tables(0).Rows(pRegistroAtual).Item("descmaterial")
        End If

        vProgramadaEntrega = dsPrint.Tables(0).Rows(pRegistroAtual).Item("datacoleta") & " " & dsPrint.Tables(0).Rows(pRegistroAtual).Item("horariocoleta")
        Dim vXd1 As Integer
        Dim vXd2 As Integer
        Dim vXdX As Integer
        vXd1 = 8
        vXd2 = 0
        vXdX = 65
        ' vdescricaoexame is local and starts empty on every call, so any row with a description
        ' gets its exam heading and grid drawn.
        If vdescricaoexame <> dsPrint.Tables(0).Rows(pRegistroAtual).Item("descricaoexame") Then
            vdescricaoexame = dsPrint.Tables(0).Rows(pRegistroAtual).Item("descricaoexame")
            posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
            linhaAtual += 1
            Relatorio.Graphics.DrawString(vdescricaoexame & " (" & vUnid & ") - Coleta: " & vProgramadaEntrega & " - Pedido: " & vPedido, fonteNormal, Brushes.Black, Margem, posicaoDaLinha, New StringFormat())

            linhaAtual += 1
            posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
            Dim vImprime As String = ""
            Dim x = 0
            Dim z As Integer

            ' Draws one abbreviation per row in 8-point type, 70 units apart, with a bar 65 units
            ' after each. With 20 rows, x = 1 to 9 fill the first line (the ninth sits at offset
            ' 560 with no bar), x = 10 to 17 the second and x = 18 to 20 the third.
            While vdescricaoexame = dsPrint.Tables(0).Rows(pRegistroAtual).Item("descricaoexame")
                x += 1
                If pRegistroAtual <= qtdRegistros - 1 Then
                    vImprime = dsPrint.Tables(0).Rows(pRegistroAtual).Item("abrev")
                    Relatorio.Graphics.DrawString(vImprime, vFonte, Brushes.Black, Margem + vXd2, posicaoDaLinha, New StringFormat())
                    If pRegistroAtual + x <= qtdRegistros - 1 Then
                        If vImprime <> dsPrint.Tables(0).Rows(pRegistroAtual + x).Item("abrev") Then
                            vImprime = "xxx"
                        End If
                    End If
                End If
                ' When a line is full, the next line gets eight bars at offsets 65, 135 … 555, the
                ' abbreviations continue on the line below it, and the wrap threshold grows by 8.
                If x > vXd1 Then
                    linhaAtual += 1
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                    vXd2 = 0
                    vXd1 += 8
                    z = 0
                    Dim w As Integer = 0
                    Do
                        Relatorio.Graphics.DrawString("|", vFonte, Brushes.Black, Margem + z + vXdX, posicaoDaLinha, New StringFormat())
                        z += 70
                        w += 1
                    Loop While w <= 7
                    linhaAtual += 1
                    posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
                Else
                    Relatorio.Graphics.DrawLine(LinhaG, Margem, posicaoDaLinha + 2, Direita, posicaoDaLinha + 2)
                    Relatorio.Graphics.DrawString("|", vFonte, Brushes.Black, Margem + vXd2 + vXdX, posicaoDaLinha, New StringFormat())
                    vXd2 = vXd2 + 70
                End If
                vImprime = dsPrint.Tables(0).Rows(pRegistroAtual).Item("abrev")
                pRegistroAtual += 1
                ' The grid stops after the last row or when the order changes, so one grid never
                ' mixes orders. A change of description alone ends it through the While condition.
                If pRegistroAtual > qtdRegistros - 1 Then
                    Exit While
                End If
                If vPedido <> dsPrint.Tables(0).Rows(pRegistroAtual).Item("idpedido").ToString Then
                    Exit While
                End If
                ' When the page is full, the method returns in the middle of the grid, leaving
                ' registroAtualLaudo on the last row drawn, so the next page resumes the grid at
                ' the first row not drawn.
                If posicaoDaLinha >= Rodape Then
                    pLinha = posicaoDaLinha
                    registroAtualLaudo = pRegistroAtual - 1
                    Return pLinha
                End If
            End While
            ' Steps back to the last row drawn, because the loop ends one row past it; a closing
            ' line of eight bars and a separator follow.
            pRegistroAtual = pRegistroAtual - 1
            linhaAtual += 1
            posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))

            Dim vXdD As Integer = 0
            Dim vXdD2 As Integer = 0

            Do
                Relatorio.Graphics.DrawString("|", vFonte, Brushes.Black, Margem + vXdD + vXdX, posicaoDaLinha, New StringFormat())
                vXdD += 70
                vXdD2 += 1
            Loop While vXdD2 <= 7
            linhaAtual += 1
            posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))

            Relatorio.Graphics.DrawLine(LinhaG, Margem, posicaoDaLinha + 2, Direita, posicaoDaLinha + 2)
            linhaAtual += 1
            posicaoDaLinha = posicaoLinhaCab + (linhaAtual * fonteNormal.GetHeight(Relatorio.Graphics))
        End If

        pLinha = posicaoDaLinha

        ' The +1 and −1 leave registroAtualLaudo equal to pRegistroAtual, the last row consumed;
        ' rptPedidosMapa adds the step to the next row.
        pRegistroAtual += 1
        registroAtualLaudo = pRegistroAtual - 1
        pLinha = pLinha + 1
        Return pLinha
    End Function

    Private Sub cboidrequisitante_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidrequisitante.SelectedIndexChanged
        If Trim(cboidrequisitante.Text) = "" Or cboidrequisitante.Text = "TODOS" Then
            cboidrequisitante.Text = "TODOS"
            Exit Sub
        End If
        If BuscaCodigoLabel(lblidrequisitante, "tbrequisitantes", "nome", cboidrequisitante.Text, "idrequisitante", 0) = False Then
            MsgBox("Médico não cadastrado", MsgBoxStyle.Information, Me.Text)
            cboidrequisitante.Text = ""
            Exit Sub
        End If
    End Sub
    Private Sub cboidrequisitante_LostFocus(sender As Object, e As EventArgs) Handles cboidrequisitante.LostFocus
        cboidrequisitante.BackColor = vCorPadraoCampo
        If cboidrequisitante.Text.Trim = "" Or cboidrequisitante.Text = "TODOS" Then
            lblidrequisitante.Text = "0"
            Exit Sub
        End If
        If BuscaDescricao(lblidrequisitante, "tbrequisitantes", "nome", cboidrequisitante.Text, "idrequisitante") = False Then
            If MsgBox("Médico não cadastrado" & Chr(13) & "Deseja cadastrá-lo agora?", vbQuestion + vbYesNo, Me.Text) = vbNo Then
                cboidrequisitante.Text = ""
                lblidrequisitante.Text = ""
                cboidrequisitante.Focus()
                Exit Sub
            End If
        End If


    End Sub

    ''' <summary>
    ''' Same flow as the requester combo, using TODAS and tbinstituicoes.
    ''' </summary>
    Private Sub cboidinstituicao_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboidinstituicao.SelectedIndexChanged
        If Trim(cboidinstituicao.Text) = "" Or cboidinstituicao.Text = "TODAS" Then
            cboidinstituicao.Text = "TODAS"
            Exit Sub
        End If
        If BuscaCodigoLabel(lblidinstituicao, "tbinstituicoes", "razaosocial", cboidinstituicao.Text, "idinstituicao", 0) = False Then
            MsgBox("Instituição não cadastrada", MsgBoxStyle.Information, Me.Text)
            cboidinstituicao.Text = ""
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Unlike the requester field, an unknown institution is always cleared and refocused, with no
    ''' prompt.
    ''' </summary>
    Private Sub cboidinstituicao_LostFocus(sender As Object, e As EventArgs) Handles cboidinstituicao.LostFocus
        cboidinstituicao.BackColor = vCorPadraoCampo
        If cboidinstituicao.Text.Trim() = "" Or cboidinstituicao.Text = "TODAS" Then
            lblidinstituicao.Text = "0"
            Exit Sub
        End If
        If BuscaDescricao(lblidinstituicao, "tbinstituicoes", "razaosocial", cboidinstituicao.Text, "idinstituicao") = False Then
            MsgBox("Instituição não cadastrada", MsgBoxStyle.Exclamation, Me.Text)
            cboidinstituicao.Text = ""
            lblidinstituicao.Text = ""
            cboidinstituicao.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub cboidinstituicao_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboidinstituicao.KeyPress
        ' Enter is consumed and sent on as Tab, so it moves focus to the next control.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            SendKeys.Send("{TAB}")
        End If
    End Sub

End Class
